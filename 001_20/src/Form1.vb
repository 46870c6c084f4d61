Imports System
Imports System.Runtime.InteropServices.Marshal
Imports System.Timers
Imports System.Text.RegularExpressions
Public Class Form1
    Dim touming As Integer = 0
    ''' <summary>
    ''' Raw HTML of the most recently fetched page; it is overwritten by each load.
    ''' </summary>
    Dim shuju As String
    ''' <summary>
    ''' Extracted list section of the current page. 内页地图处理 rewrites it in place, and it is then
    ''' written to disk, so each load resets it to "" first.
    ''' </summary>
    Dim shuju_zuixing As String

    Dim url As String
    Dim downurl As String
    Dim ditusx As String
    Dim pingluurl As String
    Dim jianjieurl As String

    Dim xunlei As String
    Dim kuaiche As String
    Public dx As String
    Public wt As String
    Public tongyong As String
    Public panduan As String
    ''' <summary>
    ''' Per-category page counters that count down as the user moves forward: the page shown is
    ''' (total + 1 - counter). They start at 1 so that 下一页全开 keeps every next-page button disabled
    ''' until kaishi stores the real totals.
    ''' </summary>
    Dim zxys As Integer = 1
    Dim fsys As Integer = 1
    Dim dkys As Integer = 1
    Dim tdys As Integer = 1
    Dim jsys As Integer = 1
    Dim bzys As Integer = 1

    ''' <summary>
    ''' Total page counts read from the first page of each category. A page-1 load is recognised
    ''' when the matching counter equals its total.
    ''' </summary>
    Dim zxys2 As Integer
    Dim fsys2 As Integer
    Dim dkys2 As Integer
    Dim tdys2 As Integer
    Dim jsys2 As Integer
    Dim bzys2 As Integer

    ''' <summary>
    ''' Performs a synchronous GET through the COM XMLHttp object. With IsGb2312 the raw bytes are
    ''' decoded with the system's default ANSI code page; otherwise the object's own ResponseText is
    ''' used. Because of On Error Resume Next, a failed request yields an empty string instead of an
    ''' exception.
    ''' </summary>
    Public Function LobDotCn(ByVal url_Link As String, ByVal IsGb2312 As Boolean) As String
        On Error Resume Next
        ' DoEvents runs only on the UI thread, which keeps the window responsive during
        ' button-driven loads. On kaishi's worker thread it is skipped.
        If Not InvokeRequired Then Application.DoEvents()
        Dim ResponseBody, temp
        Dim GetHtml
        GetHtml = CreateObject("Microsoft.XMLHttp")
        With GetHtml
            .Open("GET", url_Link, False)
            .Send()
            If IsGb2312 Then
                ResponseBody = .ResponseBody
                temp = System.Text.Encoding.Default.GetString(ResponseBody)
            Else
                ResponseBody = .ResponseText
                temp = ResponseBody.ToString
            End If
        End With
        GetHtml = Nothing
        ' Appending "" turns a never-assigned temp into an empty string.
        LobDotCn = temp & ""
    End Function
    ''' <summary>
    ''' Returns the text between the first StartString and the first EndString after it, or "" if
    ''' either is missing. Example: "a[x]b" with "[" and "]" gives str1=2 and str2=4, so Mid takes
    ''' 4-2-1=1 character from position 3, which is "x".
    ''' </summary>
    Public Function GetString(ByVal PostString As String, ByVal StartString As String, ByVal EndString As String) As String
        If Not InvokeRequired Then Application.DoEvents()
        Dim Str1 As Integer, str2 As Integer
        str1 = InStr(PostString, StartString)
        str2 = InStr(str1 + Len(StartString), PostString, EndString)
        If str1 <> 0 And str2 <> 0 Then
            GetString = Mid(PostString, str1 + Len(StartString), str2 - str1 - Len(StartString))
        Else
            GetString = ""
        End If
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The network work runs off the UI thread so that Load returns and the window appears
        ' while pages download.
        Dim jiazai As New System.Threading.Thread(AddressOf kaishi)
        ' Started from the message queue, once the window has recorded its thread: under Mono, Load comes first.
        Me.BeginInvoke(New MethodInvoker(AddressOf jiazai.Start))
    End Sub

    ''' <summary>Runs a change to the window's controls on the window's own thread.</summary>
    Private Sub 界面(ByVal gai As MethodInvoker)
        ' Invoke is synchronous, so the worker waits for each UI change. This keeps status text
        ' and its log copy in order.
        Invoke(gai)
    End Sub

    ''' <summary>
    ''' Loads six map categories in a fixed sequence. For each one it fetches the first list page,
    ''' extracts the list section, stores the page total, reformats the section, saves it with the
    ''' TextBox1 prefix to a local HTML file and opens that file in the matching browser. It then
    ''' loads the news page, enlarges the form and enables the next-page buttons.
    ''' </summary>
    Private Sub kaishi()
        ' A single Try wraps the whole sequence, so an exception in one category skips every step
        ' after it.
        Try
            界面(Sub() tz.Text = "开始初始化内页-最新地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            ' Two marker pairs are tried, an uppercase layout first and a lowercase one as the
            ' fallback.
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If

            ' Val reads the leading digits after "页次:1/", so "页次:1/37 " gives 37. If the marker is
            ' missing, Val("") gives 0, which leaves that category's next button disabled.
            zxys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            zxys = zxys2
            内页地图处理()
            ' Passing False overwrites the file. TextBox1.Text is placed before the section as its
            ' page header.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "内页最新地图加载完毕，开始初始化内页_防守地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            ' Every remaining category repeats the first category's steps with its own list URL,
            ' counter pair, output file and browser.
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_1.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            fsys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            fsys = fsys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "内页防守地图加载完毕，开始初始化内页_对抗地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_2.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            dkys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            dkys = dkys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "内页对抗地图加载完毕，开始初始化内页_TD塔类地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_5.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            tdys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            tdys = tdys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_TD塔类.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser4.Navigate(Application.StartupPath & "\内页_TD塔类.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "内页TD塔类加载完毕，开始初始化内页_角色扮演地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_3.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            jsys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            jsys = jsys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_角色扮演.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser5.Navigate(Application.StartupPath & "\内页_角色扮演.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "内页角色扮演加载完毕，开始初始化内页_标准战役地图。")
            界面(AddressOf 文字滚动处理)
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_4.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            bzys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            bzys = bzys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_标准战役.html", TextBox1.Text & shuju_zuixing, False)
            界面(Sub() WebBrowser6.Navigate(Application.StartupPath & "\内页_标准战役.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "正在加载官方新闻。")
            界面(AddressOf 文字滚动处理)
            Dim xinwenshuju As String
            ' The news page is read as text, not GB2312, and only the part between the
            ' five-bracket markers is kept. If they are absent, the file holds only the prefix.
            xinwenshuju = LobDotCn("http://blog.example/s/news.html", False)
            xinwenshuju = GetString(xinwenshuju, "[[[[[", "]]]]]")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\首页.html", TextBox1.Text & xinwenshuju, False)
            界面(Sub() WebBrowser7.Navigate(Application.StartupPath & "\首页.html"))

            界面(Sub() tz.Text = jilu.Text & vbCrLf & "所有数据加载完毕。")
            界面(AddressOf 文字滚动处理)
            界面(Sub() Me.Height = 597)
            界面(AddressOf 下一页全开)
        Catch ex As Exception
            界面(Sub() MsgBox(ex.ToString))
            界面(Sub() tz.Text = ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the site's div-based list into table markup, one table per map, with a grey rule after
    ''' each. The steps must run in this order because later patterns depend on what earlier ones
    ''' removed.
    ''' </summary>
    Private Sub 内页地图处理()
        ' An empty section is left as it is, so a failed fetch still produces a file containing
        ' only the prefix.
        If shuju_zuixing = "" Then Exit Sub
        ' This pattern is case-sensitive, so it strips only uppercase DIV class tags. The
        ' lowercase picbox, namebox and textbox divs from the fallback layout survive to be
        ' replaced below.
        shuju_zuixing = Regex.Replace(shuju_zuixing, "<DIV class=\S*>", "")
        shuju_zuixing = Replace(shuju_zuixing, "</DIV>", "")
        shuju_zuixing = Replace(shuju_zuixing, "地 图 简 介", "地图简介")
        shuju_zuixing = Replace(shuju_zuixing, "<div class=""picbox"">", TextBox2.Text)

        shuju_zuixing = Replace(shuju_zuixing, "<div class=""namebox"">", "</th>" & vbCrLf & "<th width=""1200"" align=""left"" valign=""middle"" scope=""col""><h3><span class=""STYLE1"">")
        shuju_zuixing = Replace(shuju_zuixing, "<div class=""textbox"">", "<th width=""280"" align=""left"" valign=""top"" scope=""col""><p class=""STYLE1"">")
        ' The range form (for example "支持人数：2-8") must be replaced before the single-number form.
        ' Otherwise the next pattern would match "支持人数：2" and leave "-8" behind.
        shuju_zuixing = Regex.Replace(shuju_zuixing, "<p>支持人数：\d*-\d*", "</th>" & vbCrLf & "</tr>" & vbCrLf & "</table><font color=#cccccc>---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------</font>")
        shuju_zuixing = Regex.Replace(shuju_zuixing, "<p>支持人数：\d*", "</th>" & vbCrLf & "</tr>" & vbCrLf & "</table><font color=#cccccc>---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------</font>")
        ' This runs after the support-count paragraphs have been consumed, so only the remaining
        ' paragraphs get the style class.
        shuju_zuixing = Replace(shuju_zuixing, "<p>", "<p class=""STYLE1"">")
        ' Removes full-width spaces.
        shuju_zuixing = Replace(shuju_zuixing, "　", "")

        ' The lazy match removes from "共" through the first "</script>" after "条", which drops the
        ' pager block while leaving later content intact.
        shuju_zuixing = Regex.Replace(shuju_zuixing, "共[\s\S]+?条[\s\S]+?</script>", "")
    End Sub
    ''' <summary>
    ''' Stops links in the first browser from opening a separate window.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True
    End Sub

    Private Sub 数据处理()
        tz.Text = jilu.Text & vbCrLf & "正在分析地图数据..."
        文字滚动处理()
    End Sub
    ''' <summary>
    ''' Because counters count down, a value above 1 means at least one later page exists.
    ''' </summary>
    Private Sub 下一页全开()
        zxxia.Enabled = (zxys > 1)
        fsxia.Enabled = (fsys > 1)
        dkxia.Enabled = (dkys > 1)
        tdxia.Enabled = (tdys > 1)
        jsxia.Enabled = (jsys > 1)
        bzxia.Enabled = (bzys > 1)
    End Sub

    ''' <summary>
    ''' Moves forward one page. The button is disabled first because DoEvents inside LobDotCn could
    ''' otherwise let a second click re-enter during the load.
    ''' </summary>
    Private Sub zxxia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zxxia.Click
        zxxia.Enabled = False
        ' Decrementing moves forward. With a total of 37, the first click sets zxys=36, which
        ' shows page 2.
        zxys = zxys - 1
        ' Page 1 uses the base list URL with no page suffix.
        If (zxys2 + 1 - zxys) = 1 Then
            tz.Text = jilu.Text & vbCrLf & "正在加载最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据..."
            文字滚动处理()
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            ' The group caption shows the page number computed from the counters.
            GroupControl1.Text = " 第" & (zxys2 + 1 - zxys).ToString & "页"
            tz.Text = jilu.Text & vbCrLf & "最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据加载完毕"
            文字滚动处理()
            ' Forward navigation stays available until zxys reaches 1, which is the last page.
            zxxia.Enabled = (zxys > 1)
            zxshang.Enabled = True
        Else
            tz.Text = jilu.Text & vbCrLf & "正在加载最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据..."
            文字滚动处理()
            shuju_zuixing = ""
            ' Later pages are numbered in reverse on the site: page 2 of 37 is List_22_36.shtml.
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22_" + zxys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            GroupControl1.Text = " 第" & (zxys2 + 1 - zxys).ToString & "页"
            tz.Text = jilu.Text & vbCrLf & "最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据加载完毕"
            文字滚动处理()
            zxxia.Enabled = (zxys > 1)
            zxshang.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Scrolls the status box to its end and copies it into jilu. Each status line is built as jilu
    ''' plus the new text, so skipping this call would drop the previous message from the log.
    ''' </summary>
    Private Sub 文字滚动处理()
        tz.SelectionStart = tz.Text.Length
        tz.ScrollToCaret()
        jilu.Text = tz.Text
    End Sub

    ''' <summary>
    ''' Moves back one page by incrementing the counter. Reaching zxys=zxys2 means page 1, whose URL
    ''' has no suffix.
    ''' </summary>
    Private Sub zxshang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zxshang.Click
        zxys = zxys + 1
        If (zxys2 + 1 - zxys) = 1 Then
            zxshang.Enabled = False
            tz.Text = jilu.Text & vbCrLf & "正在加载最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据..."
            文字滚动处理()
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            GroupControl1.Text = " 第" & (zxys2 + 1 - zxys).ToString & "页"
            tz.Text = jilu.Text & vbCrLf & "最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据加载完毕"
            文字滚动处理()
            ' Moving back always leaves a later page, so forward navigation is re-enabled.
            zxxia.Enabled = True
            If zxys = zxys2 Then
                zxshang.Enabled = False
            Else
                zxshang.Enabled = True
            End If
        Else
            ' Disabled during the load and re-enabled below unless page 1 has been reached.
            zxshang.Enabled = False
            tz.Text = jilu.Text & vbCrLf & "正在加载最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据..."
            文字滚动处理()
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22_" + zxys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            GroupControl1.Text = " 第" & (zxys2 + 1 - zxys).ToString & "页"
            tz.Text = jilu.Text & vbCrLf & "最新地图第" & (zxys2 + 1 - zxys).ToString & "页数据加载完毕"
            文字滚动处理()
            zxxia.Enabled = True
            If zxys = zxys2 Then
                zxshang.Enabled = False
            Else
                zxshang.Enabled = True
            End If
        End If
    End Sub
End Class
