Imports System
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO.Packaging
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Docking
Imports System.Data.OleDb
Imports System.Threading
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '-----------防守-对抗-TD页数控制--------------

    Private Sub fsshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles fsshang.ItemClick
        '-----------防守-上一页-----------
        fsys = fsys + 1
        ' The page shown is fsys2 + 1 - fsys. fsys starts equal to fsys2 (the page count), which
        ' is page 1, and drops by one on each next-page step, so raising it here moves back one
        ' page. Example: with fsys2 = 10, fsys going from 9 to 10 returns to page 1, which takes
        ' the URL without a numeric suffix.
        If (fsys2 + 1 - fsys) = 1 Then

            ' The button stays off while the page loads and comes back at the end only if an
            ' earlier page remains.
            fsshang.Enabled = False
            tz.Caption = "正在加载防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_1.shtml", True)
            ' The list block is first cut between the uppercase heading and the closing divs. If
            ' that gives an empty string, the lowercase heading and the minbar div are tried as a
            ' second marker pair.
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            ' TextBox1.Text is written ahead of the processed list. The False argument overwrites
            ' whatever page was saved to this file before.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html")
            RibbonPageGroup4.Text = " 第" + (fsys2 + 1 - fsys).ToString + "页"
            tz.Caption = "防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据加载完毕"
            fsxia.Enabled = True
            ' On page 1, fsys equals fsys2, so there is no earlier page to go to.
            If fsys = fsys2 Then
                fsshang.Enabled = False
            Else
                fsshang.Enabled = True
            End If

        Else

            fsshang.Enabled = False
            tz.Caption = "正在加载防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据..."
            shuju_zuixing = ""
            ' Pages after the first use the counter itself as the URL suffix, so suffixes count
            ' down as pages go up. Example: with fsys2 = 10, page 3 has fsys = 8 and loads
            ' List_1_8.
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_1_" + fsys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html")
            RibbonPageGroup4.Text = " 第" + (fsys2 + 1 - fsys).ToString + "页"
            tz.Caption = "防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据加载完毕"
            fsxia.Enabled = True
            If fsys = fsys2 Then
                fsshang.Enabled = False
            Else
                fsshang.Enabled = True
            End If


        End If
    End Sub

    Private Sub dkxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles dkxia.ItemClick
        '-----------对抗-下一页-----------
        dkxia.Enabled = False
        ' Next page lowers dkys, so the page number dkys2 + 1 - dkys rises. Example: with dkys2 =
        ' 5, dkys going from 5 to 4 shows page 2, loaded from List_2_4.
        dkys = dkys - 1

        If (dkys2 + 1 - dkys) = 1 Then


            tz.Caption = "正在加载对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_2.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html")
            RibbonPageGroup5.Text = " 第" + (dkys2 + 1 - dkys).ToString + "页"
            tz.Caption = "对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据加载完毕"
            ' Next stays available while dkys is above 1. At dkys = 1 the last page, number dkys2,
            ' is on screen. Previous is turned on because the page is now past the first.
            dkxia.Enabled = (dkys > 1)
            dkshang.Enabled = True

        Else

            tz.Caption = "正在加载对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据..."
            shuju_zuixing = ""
            ' Same count-down suffix rule as the 防守 list, under list number 2.
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_2_" + dkys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html")
            RibbonPageGroup5.Text = " 第" + (dkys2 + 1 - dkys).ToString + "页"
            tz.Caption = "对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据加载完毕"
            dkxia.Enabled = (dkys > 1)
            dkshang.Enabled = True

        End If
    End Sub

    Private Sub dkshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles dkshang.ItemClick
        '-----------对抗-上一页-----------
        dkys = dkys + 1
        ' Previous raises dkys. When it reaches dkys2 the page is 1 and the unsuffixed list URL is
        ' used.
        If (dkys2 + 1 - dkys) = 1 Then


            dkshang.Enabled = False
            tz.Caption = "正在加载对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_2.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html")
            RibbonPageGroup5.Text = " 第" + (dkys2 + 1 - dkys).ToString + "页"
            tz.Caption = "对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据加载完毕"
            dkxia.Enabled = True
            ' The button turns off once dkys is back at dkys2, so it cannot move before page 1.
            If dkys = dkys2 Then
                dkshang.Enabled = False
            Else
                dkshang.Enabled = True
            End If


        Else

            dkshang.Enabled = False
            tz.Caption = "正在加载对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_2_" + dkys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html")
            RibbonPageGroup5.Text = " 第" + (dkys2 + 1 - dkys).ToString + "页"
            tz.Caption = "对抗地图第" + (dkys2 + 1 - dkys).ToString + "页数据加载完毕"
            dkxia.Enabled = True
            If dkys = dkys2 Then
                dkshang.Enabled = False
            Else
                dkshang.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' The popup a clicked link would open is cancelled. Instead, the sender's StatusText, read
    ''' late-bound as the link address, goes to LobDotCn, and the result is kept in shuju for
    ''' 地图数据处理.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub
    ''' <summary>
    ''' Same flow as WebBrowser1_NewWindow, for the search-result browser that soushuobatton fills.
    ''' </summary>
    Private Sub WebBrowser8_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser8.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub

    ''' <summary>
    ''' Same flow, for the 标准战役 list browser.
    ''' </summary>
    Private Sub WebBrowser6_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser6.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub

    ''' <summary>
    ''' Same flow, for the 角色扮演 list browser.
    ''' </summary>
    Private Sub WebBrowser5_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser5.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub

    ''' <summary>
    ''' Same flow, for the TD塔类 list browser.
    ''' </summary>
    Private Sub WebBrowser4_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser4.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub

    ''' <summary>
    ''' Same flow, for the 对抗 list browser.
    ''' </summary>
    Private Sub WebBrowser3_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser3.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub

    ''' <summary>
    ''' Same flow, for the 防守 list browser.
    ''' </summary>
    Private Sub WebBrowser2_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser2.NewWindow
        e.Cancel = True

        tz.Caption = "正在分析地图数据..."
        shuju = LobDotCn(sender.StatusText.ToString, True)
        地图数据处理()
        WebBrowser9.Visible = False


    End Sub
    ''' <summary>
    ''' Plain markers replace known fragments of the detail page in shuju so GetString can cut
    ''' between them. The attribute section is shown in WebBrowser7. A second request fetches the
    ''' iframe page that holds the download links. dx, wt and the two encoded links are then filled
    ''' for the download buttons.
    ''' </summary>
    Private Sub 地图数据处理()
        隐藏web()
        下载地址关闭()
        jiesao = ""
        ' Regex.Replace swaps every lazy match for a plain marker. AAAAA then marks the start of
        ' the attribute block, and BBBBB marks its end at the #download anchor.
        shuju = Regex.Replace(shuju, "您的位置[\s\S]+?</div>", "AAAAA")
        shuju = Regex.Replace(shuju, "<[aA] href=""#download""", "BBBBB")
        ' 介绍开始 lands just before a paragraph link's href value. GetString therefore takes
        ' everything up to the next double quote, which is the link target 获取介绍 later fetches.
        shuju = Regex.Replace(shuju, "<p class=[\s\S]+?><a href=""", "介绍开始")
        jiesao = GetString(shuju, "介绍开始", """")
        ' The file is overwritten on every detail view. Only the text between AAAAA and BBBBB is
        ' written after the TextBox1.Text head.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\地图属性.html", TextBox1.Text & GetString(shuju, "AAAAA", "BBBBB"), False)
        WebBrowser7.Navigate(Application.StartupPath & "\地图属性.html")
        ' The match ends at the first quote after id="iframe", so DDDDD sits where the next
        ' attribute value begins. That value, read up to its closing quote, is requested as a
        ' second page.
        shuju = Regex.Replace(shuju, "<iframe marginheight=""0"" id=""iframe""[\s\S]+?""", "DDDDD")
        shuju_zuixing = LobDotCn(GetString(shuju, "DDDDD", """"), True)
        ' AAAAA and BBBBB are reused in this second string. They now mark the href values that
        ' follow the two link labels: dx is read from the first and wt from the second.
        shuju_zuixing = Regex.Replace(shuju_zuixing, "迅雷高速下载三[\s\S]+?href=""", "AAAAA")
        shuju_zuixing = Regex.Replace(shuju_zuixing, "电信下载一[\s\S]+?href=""", "BBBBB")
        TextBox3.Text = shuju
        dx = GetString(shuju_zuixing, "AAAAA", """")
        wt = GetString(shuju_zuixing, "BBBBB", """")
        xunlei = "thunder://" & Convert.ToBase64String(Encoding.Default.GetBytes("AA" & dx & "ZZ"))
        kuaiche = "flashget://" & Convert.ToBase64String(Encoding.UTF8.GetBytes("[FLASHGET]" & dx & "[FLASHGET]"))

        WebBrowser7.Visible = True
        ' An empty dx means the first link label was not found, so the buttons keep the disabled
        ' state set at the start.
        If dx = "" Then
            MsgBox("获取下载地址失败，请联系作者更新软件，联系QQ12345678。")
        Else
            下载地址全开()
        End If
        ' The ribbon switches to RibbonPage9 whether or not an address was found.
        RibbonControl.SelectedPage = RibbonPage9
        tz.Caption = "完毕"
    End Sub
    ''' <summary>
    ''' Enables the six download buttons, 8 through 13, together. 下载地址关闭 below disables exactly the
    ''' same six.
    ''' </summary>
    Private Sub 下载地址全开()
        BarButtonItem8.Enabled = True
        BarButtonItem9.Enabled = True
        BarButtonItem10.Enabled = True
        BarButtonItem11.Enabled = True
        BarButtonItem12.Enabled = True
        BarButtonItem13.Enabled = True
    End Sub
    Private Sub 下载地址关闭()
        BarButtonItem8.Enabled = False
        BarButtonItem9.Enabled = False
        BarButtonItem10.Enabled = False
        BarButtonItem11.Enabled = False
        BarButtonItem12.Enabled = False
        BarButtonItem13.Enabled = False
    End Sub
    Private Sub BarButtonItem14_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick


    End Sub

    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        Shell("explorer.exe http://www.mapforum.example")
    End Sub

    Private Sub BarButtonItem9_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick

        ' The plain address dx is handed straight to the down browser.
        down.Navigate(dx)
    End Sub

    Private Sub BarButtonItem12_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        ' The link is read again from the marked-up shuju and passed to a new thread, so the
        ' second fetch in 获取介绍 does not run on the calling thread.
        jiesao = GetString(shuju, "介绍开始", """")
        Dim 开始查找 As New ParameterizedThreadStart(AddressOf 获取介绍)
        Dim 线程开始 As New Thread(开始查找)
        线程开始.Start(jiesao)

    End Sub
    ''' <summary>
    ''' The parameter shadows the jiesao field. Because it is a ByVal String, the rewrites below
    ''' change only the local copy, and the field keeps the link address. Both message boxes go
    ''' through 界面 rather than being shown directly from this worker.
    ''' </summary>
    Private Sub 获取介绍(ByVal jiesao As String)
        If jiesao = "" Then
            界面(Sub() MessageBox.Show("无法获取到正确的数据，请联系作者更新软件，联系QQ12345678", "数据错误", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1))
        Else
            jiesao = LobDotCn(jiesao, False)
            ' Only the text between the body-start comment and the first </div> after it is kept
            ' before the tags are stripped.
            jiesao = GetString(jiesao, "<!-- 以下是正文 -->", "</div>")
            jiesao = Regex.Replace(jiesao, "<img[\s\S]+?>", "")
            ' <\S*span> removes the bare <span> and </span> tags. Spans with attributes are
            ' removed last by <span[\s\S]+?>.
            jiesao = Regex.Replace(jiesao, "<\S*span>", "")
            jiesao = Regex.Replace(jiesao, "<\S*strong>", "")
            jiesao = Regex.Replace(jiesao, "<font color=[\s\S]+?>", "")
            jiesao = Regex.Replace(jiesao, "</font>", "")
            ' Bare <p> and </p> go first, so the later <p[\s\S]+?> pattern only meets paragraph
            ' tags that carry attributes.
            jiesao = Regex.Replace(jiesao, "<p>", "")
            jiesao = Regex.Replace(jiesao, "<br />", "")
            ' Everything from 官方网站 up to the next occurrence of com is replaced by 无.
            jiesao = Regex.Replace(jiesao, "官方网站[\s\S]+?com", "无")
            jiesao = Regex.Replace(jiesao, "</p>", "")
            jiesao = Regex.Replace(jiesao, "<p[\s\S]+?>", "")
            ' Every entity such as &nbsp; is dropped rather than decoded.
            jiesao = Regex.Replace(jiesao, "&[\s\S]+?;", "")
            ' Whole anchors are removed together with their link text.
            jiesao = Regex.Replace(jiesao, "<a[\s\S]+?</a>", "")
            jiesao = Regex.Replace(jiesao, "隐藏英雄密码\S*", "")
            jiesao = Regex.Replace(jiesao, "<span[\s\S]+?>", "")
            jiesao = jiesao.Trim
            界面(Sub() MessageBox.Show(jiesao, "地图介绍", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1))

        End If
    End Sub

    Private Sub BarButtonItem8_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        down.Navigate(xunlei)
    End Sub

    Private Sub BarButtonItem11_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        down.Navigate(kuaiche)
    End Sub


    Private Sub BarButtonItem10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        ' The external downloader must be in the startup folder. Without it, the click only shows
        ' a message.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\魔兽地图内置下载器.exe") = False Then
            MsgBox("""魔兽地图内置下载器.exe""不存在，请不要删除或更改此文件！")
            Exit Sub
        Else
            ' downurl.ini is overwritten with one DownUrl[...]Title[...]Name[...] line, with dx as
            ' both the address and the name. The exe is started after the write, and the path is
            ' quoted so a startup folder containing spaces stays one command.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\downurl.ini", "DownUrl[" & dx & "]Title[电信下载点]Name[" & dx & "]", False)
            Shell("""" & Application.StartupPath & "\魔兽地图内置下载器.exe""", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub BarButtonItem13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\魔兽地图内置下载器.exe") = False Then
            MsgBox("""魔兽地图内置下载器.exe""不存在，请不要删除或更改此文件！")
            Exit Sub
        Else
            ' Same handoff as BarButtonItem10, except wt is the address while dx stays the name.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\downurl.ini", "DownUrl[" & wt & "]Title[网通下载点]Name[" & dx & "]", False)
            Shell("""" & Application.StartupPath & "\魔兽地图内置下载器.exe""", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub tdxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tdxia.ItemClick
        '-----------TD塔类下一页-----------
        tdxia.Enabled = False
        ' Next page lowers tdys, so the page number tdys2 + 1 - tdys rises. Pages after the first
        ' load List_5 with tdys as the suffix.
        tdys = tdys - 1
        If (tdys2 + 1 - tdys) = 1 Then


            tz.Caption = "正在加载TD塔类第" + (tdys2 + 1 - tdys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_5.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_TD塔类.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser4.Navigate(Application.StartupPath & "\内页_TD塔类.html")
            RibbonPageGroup6.Text = " 第" + (tdys2 + 1 - tdys).ToString + "页"
            tz.Caption = "TD塔类第" + (tdys2 + 1 - tdys).ToString + "页数据加载完毕"
            ' Next stops at tdys = 1, the last page. Previous is turned on because the page is
            ' past the first.
            tdxia.Enabled = (tdys > 1)
            tdshang.Enabled = True

        Else

            tz.Caption = "正在加载TD塔类第" + (tdys2 + 1 - tdys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_5_" + tdys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_TD塔类.html", TextBox1.Text & shuju_zuixing, False)
            WebBrowser4.Navigate(Application.StartupPath & "\内页_TD塔类.html")
            RibbonPageGroup6.Text = " 第" + (tdys2 + 1 - tdys).ToString + "页"
            tz.Caption = "TD塔类第" + (tdys2 + 1 - tdys).ToString + "页数据加载完毕"
            tdxia.Enabled = (tdys > 1)
            tdshang.Enabled = True

        End If
    End Sub

    Private Sub tdshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tdshang.ItemClick
        '-----------TD塔类上一页-----------
        tdys = tdys + 1
        ' The counter changes before the call, because 分类翻页 takes ys by value and cannot update
        ' tdys itself.
        tdshang.Enabled = False
        分类翻页("TD塔类", "5", "内页_TD塔类.html", tdys, tdys2, WebBrowser4, RibbonPageGroup6)
        tdxia.Enabled = True
        ' Previous stays on until tdys is back at tdys2, which is page 1.
        tdshang.Enabled = (tdys <> tdys2)
    End Sub

    Private Sub jsxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles jsxia.ItemClick
        '-----------角色扮演下一页-----------
        jsxia.Enabled = False
        ' jsys must drop before 分类翻页 runs, because the helper only reads its copy to build the
        ' page number and URL.
        jsys = jsys - 1
        分类翻页("角色扮演", "3", "内页_角色扮演.html", jsys, jsys2, WebBrowser5, RibbonPageGroup7)
        ' Stays enabled while jsys is above 1. At jsys = 1 the page is jsys2, the last one.
        jsxia.Enabled = (jsys > 1)
        jsshang.Enabled = True
    End Sub

    Private Sub jsshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles jsshang.ItemClick
        '-----------角色扮演上一页-----------
        jsys = jsys + 1
        jsshang.Enabled = False
        分类翻页("角色扮演", "3", "内页_角色扮演.html", jsys, jsys2, WebBrowser5, RibbonPageGroup7)
        jsxia.Enabled = True
        ' At jsys = jsys2 the first page is shown, and previous turns off.
        jsshang.Enabled = (jsys <> jsys2)
    End Sub

    Private Sub bzxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bzxia.ItemClick
        '-----------标准战役下一页-----------
        bzxia.Enabled = False
        ' Same count-down scheme for 标准战役, list number 4.
        bzys = bzys - 1
        分类翻页("标准战役", "4", "内页_标准战役.html", bzys, bzys2, WebBrowser6, RibbonPageGroup8)
        bzxia.Enabled = (bzys > 1)
        bzshang.Enabled = True
    End Sub

    Private Sub bzshang_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bzshang.ItemClick
        '-----------标准战役上一页-----------
        bzys = bzys + 1
        bzshang.Enabled = False
        分类翻页("标准战役", "4", "内页_标准战役.html", bzys, bzys2, WebBrowser6, RibbonPageGroup8)
        bzxia.Enabled = True
        ' Off once bzys is back at bzys2, which is page 1.
        bzshang.Enabled = (bzys <> bzys2)
    End Sub

    ''' <summary>
    ''' Loads page ys2 + 1 - ys of list List_bianhao, as the paging handlers above do: page 1 is
    ''' List_bianhao.shtml, any other page List_bianhao_ys.shtml.
    ''' </summary>
    Private Sub 分类翻页(ByVal mingcheng As String, ByVal bianhao As String, ByVal wenjian As String, ByVal ys As Integer, ByVal ys2 As Integer, ByVal liulanqi As WebBrowser, ByVal zu As DevExpress.XtraBars.Ribbon.RibbonPageGroup)
        ' Example: with ys2 = 12 and ys = 10, yeshu is 3 and the URL suffix is _10. With ys = 12,
        ' yeshu is 1 and the unsuffixed URL is used.
        Dim yeshu As Integer = ys2 + 1 - ys
        tz.Caption = "正在加载" + mingcheng + "第" + yeshu.ToString + "页数据..."
        If yeshu = 1 Then
            内页加载("http://war3.uuu9.com/Soft/List_" + bianhao + ".shtml", wenjian, liulanqi)
        Else
            内页加载("http://war3.uuu9.com/Soft/List_" + bianhao + "_" + ys.ToString + ".shtml", wenjian, liulanqi)
        End If
        zu.Text = " 第" + yeshu.ToString + "页"
        tz.Caption = mingcheng + "第" + yeshu.ToString + "页数据加载完毕"
    End Sub

    ''' <summary>
    ''' Shared loader for 分类翻页 and search. It fetches dizhi and cuts the list block with the same
    ''' two marker pairs as the inline handlers. It then reformats the block with 内页地图处理, writes it
    ''' after TextBox1.Text to wenjian in the startup folder, and points liulanqi at that file.
    ''' </summary>
    Private Sub 内页加载(ByVal dizhi As String, ByVal wenjian As String, ByVal liulanqi As WebBrowser)
        shuju_zuixing = ""
        shuju = LobDotCn(dizhi, True)
        shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
        If shuju_zuixing = "" Then
            shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
        End If
        内页地图处理()
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & wenjian, TextBox1.Text & shuju_zuixing, False)
        liulanqi.Navigate(Application.StartupPath & "\" & wenjian)
    End Sub

    Private Sub soushuobatton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles soushuobatton.ItemClick
        ' Concatenating with an empty string turns a Nothing EditValue into "", so an untouched
        ' box is caught here too.
        If soushuotext.EditValue & "" = "" Then
            MsgBox("请输入要搜索的地图名称。")
            Exit Sub
        End If
        tz.Caption = "正在搜索地图..."
        内页加载("http://war3.uuu9.com/Soft/Search.asp?Keyword=" + Uri.EscapeDataString(soushuotext.EditValue.ToString), "内页_地图搜索.html", WebBrowser8)
        tz.Caption = "地图搜索完毕"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '-----------窗口淡入-----------
        touming = touming + 5
        Me.Opacity = touming / 100
        If touming >= 100 Then
            Timer1.Stop()
            SplashScreen1.Close()
        End If
    End Sub

    Private Sub ad_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ad.Tick
        '-----------广告轮换，每次四条-----------
        Dim tiaomu As New List(Of String)
        ' gg holds the ad lines. Carriage returns are removed before splitting on line feeds, so
        ' CRLF and LF text split alike. Only lines containing | count as entries.
        For Each hang As String In Split(Replace(gg & "", vbCr, ""), vbLf)
            If InStr(hang, "|") > 0 Then tiaomu.Add(hang)
        Next
        If tiaomu.Count = 0 Then Exit Sub
        ' pd is the index of the first entry shown and wraps to 0 once it passes the end. Example:
        ' with six entries, the labels show entries 0 to 3, then 4 and 5 with two blank labels,
        ' then pd = 8 wraps back to 0.
        If pd >= tiaomu.Count Then pd = 0
        Dim biaoqian() As Label = {Label1, Label2, Label3, Label4}
        For i As Integer = 0 To biaoqian.Length - 1
            If pd + i < tiaomu.Count Then
                ' The text before the first | becomes the label text, and the part after it
                ' becomes the Tag. Any further |-separated parts are ignored.
                Dim tiao() As String = Split(tiaomu(pd + i), "|")
                biaoqian(i).Text = tiao(0)
                biaoqian(i).Tag = tiao(1)
            Else
                biaoqian(i).Text = ""
                ' A Nothing Tag makes Label1_Click ignore clicks on blank labels.
                biaoqian(i).Tag = Nothing
            End If
            ' Mono leaves some of the labels under the ribbon until they are raised.
            biaoqian(i).BringToFront()
        Next
        ' pd always advances by the label count, four, even when fewer entries were shown. The
        ' wrap check at the top absorbs the overrun on the next tick.
        pd = pd + biaoqian.Length
    End Sub

    ''' <summary>
    ''' One handler serves all four ad labels. sender.Tag is read late-bound and holds the address
    ''' set by ad_Tick.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click, Label2.Click, Label3.Click, Label4.Click
        If sender.Tag IsNot Nothing Then Shell("explorer.exe " & sender.Tag)
    End Sub

    Private Sub BarEditItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarEditItem1.ItemClick
        Shell("explorer.exe http://www.mapsite.example")
    End Sub
End Class
