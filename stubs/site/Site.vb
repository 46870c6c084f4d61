' Stand-in for the web sites the programs reach: the map site war3.uuu9.com with its download hosts,
' the news page on blog.example and the sites opened through explorer.exe. The programs reach it as
' their HTTP proxy (http_proxy), so no address in their code changes. Its pages are computed from
' maps.txt and served in UTF-8; what it doesn't know gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Answers HTTP proxy requests on a loopback port with pages built from the lines of maps.txt, each
''' split on "|" and reversed so the last line comes first. Main loads that list once before it
''' accepts any connection, then hands each connection to Serve on a pool thread, and the threads
''' only read the list. Serve sends /war3/ files for maps with a nonzero size field as FileBytes
''' output, in 32 KB chunks with a pause between them. Everything else goes through Answer, whose
''' Nothing becomes a 404. A numbered list address counts pages from the oldest end, so its page 1
''' is the last newest-first page.
''' </summary>
Module Site
    Const PageSize As Integer = 3
    Const Host As String = "http://war3.uuu9.com"
    ReadOnly Categories As New Dictionary(Of String, String) From {{"22", "最新地图"}, {"1", "防守地图"}, {"2", "对抗地图"}, {"5", "TD塔类"}, {"3", "角色扮演"}, {"4", "标准战役"}}
    Dim maps As New List(Of String())

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8086)
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "maps.txt"), Encoding.UTF8)
            If line <> "" AndAlso Not line.StartsWith("#") Then maps.Add(line.Split("|"c))
        Next
        maps.Reverse()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("site stand-in on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Sub

    ''' <summary>Answers one proxied request: GET http://host/path HTTP/1.1, then the headers.</summary>
    Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim request As String = reader.ReadLine()
                If request Is Nothing Then Return
                Dim target As String = request.Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim address As New Uri(target)
                Dim body As Byte() = Nothing
                Dim type As String = "text/html; charset=utf-8"
                Dim file As String() = If(address.AbsolutePath.ToLower().StartsWith("/war3/"), Find(address.Segments.Last().Split("."c)(0)), Nothing)
                If file IsNot Nothing AndAlso file(5) <> "0" Then
                    body = FileBytes(file)
                    type = "application/zip"
                Else
                    Dim page As String = Answer(address.Host.ToLower(), address.AbsolutePath.ToLower(), address.Query)
                    If page IsNot Nothing Then body = Encoding.UTF8.GetBytes(page)
                End If
                Dim head As String = If(body Is Nothing, "HTTP/1.0 404 Not Found", "HTTP/1.0 200 OK") & vbCrLf &
                    "Content-Type: " & type & vbCrLf & "Content-Length: " & If(body Is Nothing, 0, body.Length) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                stream.Write(Encoding.ASCII.GetBytes(head), 0, head.Length)
                If body Is Nothing Then Return
                ' Files come at a download host's pace, so a download shows its progress.
                For offset As Integer = 0 To body.Length - 1 Step 32768
                    stream.Write(body, offset, Math.Min(32768, body.Length - offset))
                    If type = "application/zip" Then Thread.Sleep(100)
                Next
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Function Answer(ByVal hostName As String, ByVal path As String, ByVal query As String) As String
        If hostName = "blog.example" AndAlso path = "/item/news.html" Then Return News()
        If hostName = "blog.example" AndAlso path = "/item/banner.html" Then Return "<html><body>最新地图推荐</body></html>"
        If hostName.StartsWith("www.") AndAlso hostName.EndsWith(".example") Then Return "<html><body><h1>" & hostName & "</h1></body></html>"
        If hostName <> "war3.uuu9.com" OrElse Not path.StartsWith("/soft/") Then Return Nothing
        Dim name As String = path.Substring(6)
        If name = "search.asp" Then
            Dim keyword As String = Uri.UnescapeDataString(query.Substring(query.IndexOf("=") + 1).Replace("+", " "))
            Return List(maps.FindAll(Function(m) m(2).Contains(keyword)), 1)
        End If
        If name.StartsWith("list_") Then
            Dim parts As String() = name.Replace(".shtml", "").Split("_"c)
            If Not Categories.ContainsKey(parts(1)) Then Return Nothing
            Dim inCategory As List(Of String()) = maps.FindAll(Function(m) parts(1) = "22" OrElse m(1) = parts(1))
            Dim pages As Integer = (inCategory.Count + PageSize - 1) \ PageSize
            Dim pageNumber As Integer = If(parts.Length = 2, 1, pages + 1 - CInt(parts(2)))
            If pageNumber < 1 OrElse pageNumber > pages Then Return Nothing
            Return List(inCategory, pageNumber)
        End If
        Dim map As String() = Find(name.Replace("intro_", "").Replace("down_", "").Replace(".html", ""))
        If map Is Nothing Then Return Nothing
        If name.StartsWith("intro_") Then
            If map(6) = "" Then Return Nothing
            Return "<html><body><div class=""content""><!-- 以下是正文 --><p><strong>地图介绍：</strong>" & map(6) & "<br /></p></div></body></html>"
        End If
        If name.StartsWith("down_") Then
            If map(5) = "0" Then Return "<html><body><ul><li>暂无下载地址</li></ul></body></html>"
            Return "<html><body><ul><li>迅雷高速下载三 <a href=""http://down.uuu9.com/war3/" & map(0) & ".zip"" target=""_blank"">点击下载</a></li>" &
                "<li>电信下载一 <a href=""http://wt.uuu9.com/war3/" & map(0) & ".zip"" target=""_blank"">点击下载</a></li></ul></body></html>"
        End If
        Dim html As New StringBuilder("<html><head><meta charset=""utf-8""><title>" & map(2) & "</title></head><body>")
        html.Append("<div class=""nav"">您的位置：<a href=""" & Host & "/"">首页</a> &gt; <a href=""" & Host & "/Soft/List_" & map(1) & ".shtml"">" & Categories(map(1)) & "</a> &gt; " & map(2) & "</div>")
        html.Append("<ul class=""props""><li>地图名称：" & map(2) & "</li><li>地图分类：" & Categories(map(1)) & "</li><li>文件大小：" & (CInt(map(5)) \ 1024) & " KB</li><li>支持人数：" & map(3) & "-" & map(4) & "</li></ul>")
        html.Append("<a href=""#download"">下载地址</a>")
        If map(6) <> "" Then html.Append("<p class=""intro""><a href=""" & Host & "/Soft/Intro_" & map(0) & ".html"" target=""_blank"">查看地图介绍</a></p>")
        html.Append("<a name=""download""></a><iframe marginheight=""0"" id=""iframe"" src=""" & Host & "/Soft/Down_" & map(0) & ".html"" frameborder=""0""></iframe></body></html>")
        Return html.ToString()
    End Function

    Function Find(ByVal id As String) As String()
        Return maps.Find(Function(m) m(0) = id)
    End Function

    ''' <summary>Page pageNumber of a list, in the site's list form; the newest maps come first.</summary>
    Function List(ByVal found As List(Of String()), ByVal pageNumber As Integer) As String
        Dim pages As Integer = Math.Max(1, (found.Count + PageSize - 1) \ PageSize)
        Dim html As New StringBuilder("<html><head><meta charset=""utf-8""></head><body><div class=""main""><h2>下载列表</h2>" & vbLf)
        For Each map As String() In found.Skip((pageNumber - 1) * PageSize).Take(PageSize)
            Dim link As String = "<a href=""" & Host & "/Soft/" & map(0) & ".html"" target=""_blank"">"
            html.Append("<div class=""picbox"">" & link & "<img src=""" & Host & "/UploadPic/" & map(0) & ".jpg"" border=""0"" /></a></div>" & vbLf)
            html.Append("<div class=""namebox"">" & link & map(2) & "</a></div>" & vbLf)
            html.Append("<div class=""textbox""><p>地 图 简 介：" & map(6) & "</p><p>支持人数：" & map(3) & "-" & map(4) & "</p></div>" & vbLf)
        Next
        html.Append("<div class=""bottomtext"">本栏目共 " & found.Count & " 条记录 页次:" & pageNumber & "/" & pages & " 每页" & PageSize & "条 <script type=""text/javascript"">showpage(" & pageNumber & "," & pages & ")</script></div>" & vbLf)
        html.Append("<div class=""minbar""></div></div></body></html>")
        Return html.ToString()
    End Function

    ''' <summary>The news page: the home page, the banner's address and the ad entries, between the markers the tool reads.</summary>
    Function News() As String
        Dim html As New StringBuilder("<html><body>[[[[[<h3>最新地图</h3><ul>")
        For Each map As String() In maps.Take(5)
            html.Append("<li>" & map(2) & "：" & map(6) & "</li>")
        Next
        html.Append("</ul>]]]]]" & vbLf & "&lt;&lt;&lt;&lt;http://blog.example/item/banner.html&gt;&gt;&gt;&gt;" & vbLf & "{{{{{" & vbLf)
        For Each map As String() In maps.Take(6)
            html.Append(map(2) & "|" & Host & "/Soft/" & map(0) & ".html" & vbLf)
        Next
        Return html.Append("}}}}}</body></html>").ToString()
    End Function

    ''' <summary>A map's file: as many bytes as maps.txt gives, the same on every request.</summary>
    Function FileBytes(ByVal map As String()) As Byte()
        Dim bytes(CInt(map(5)) - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = CByte((i * 7 + CInt(map(0))) Mod 256)
        Next
        Return bytes
    End Function
End Module
