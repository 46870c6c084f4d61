Imports System.Text
Imports DevExpress.XtraBars.Ribbon
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Startup content is loaded in a fixed order. Each of the six category lists is fetched, its
    ''' page count recorded, reformatted, written to its local file and shown in its browser. The
    ''' news page then supplies the home page, the WebBrowser9 address and the ad lines. Every
    ''' control access goes through 界面, and the final Timer1.Start is posted with BeginInvoke, so
    ''' the fade-in starts after loading whether it succeeded or threw.
    ''' </summary>
    Private Sub kaishi()
        Try
            界面(Sub() tz.Caption = "开始初始化内页-最新地图。")
            ' shuju and shuju_zuixing are form fields shared with the paging and detail handlers,
            ' so each section clears and refills them in turn.
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            ' The page count N is read from the pager text 页次:1/N before 内页地图处理 rewrites the
            ' block. Val gives 0 when nothing numeric follows. Starting zxys at zxys2 makes the
            ' shown page, zxys2 + 1 - zxys, equal 1.
            zxys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            zxys = zxys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html"))
            界面(Sub() tz.Caption = "内页最新地图加载完毕，开始初始化内页_防守地图。")
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_1.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            ' Same count read for 防守. The following sections repeat it for the 对抗, TD, 角色扮演 and
            ' 标准战役 counters.
            fsys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            fsys = fsys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html"))
            界面(Sub() tz.Caption = "内页防守地图加载完毕，开始初始化内页_对抗地图。")
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_2.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            dkys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            dkys = dkys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_对抗地图.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser3.Navigate(Application.StartupPath & "\内页_对抗地图.html"))
            界面(Sub() tz.Caption = "内页对抗地图加载完毕，开始初始化内页_TD塔类地图。")
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_5.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            tdys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            tdys = tdys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_TD塔类.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser4.Navigate(Application.StartupPath & "\内页_TD塔类.html"))
            界面(Sub() tz.Caption = "内页TD塔类加载完毕，开始初始化内页_角色扮演地图。")
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_3.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            jsys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            jsys = jsys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_角色扮演.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser5.Navigate(Application.StartupPath & "\内页_角色扮演.html"))
            界面(Sub() tz.Caption = "内页角色扮演加载完毕，开始初始化内页_标准战役地图。")
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/soft/List_4.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            bzys2 = Val(GetString(shuju_zuixing, "页次:1/", " "))
            bzys = bzys2
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_标准战役.html", TextBox1.Text + shuju_zuixing, False)
            界面(Sub() WebBrowser6.Navigate(Application.StartupPath & "\内页_标准战役.html"))
            界面(Sub() tz.Caption = "正在加载官方新闻。")
            ' The news fetch also serves as a check. An empty result shows a warning and opens the
            ' site in the shell, but loading then continues with the empty text.
            gfxw = LobDotCn("http://blog.example/item/news.html", False)
            If gfxw = "" Then
                界面(Sub() MessageBox.Show("获取官方新闻失败，无法确保正常版本，将会弹出官方网站。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1))
                Shell("explorer.exe http://www.maptool.example", AppWinStyle.MinimizedFocus)
            End If
            ' The news text is cut with three marker pairs. The [[[[[ ]]]]] pair holds the home
            ' page HTML. The escaped <<<< >>>> pair holds the address that WebBrowser9 navigates
            ' to. The {{{{{ }}}}} pair holds the ad lines that ad_Tick rotates.
            gfxw2 = GetString(gfxw, "[[[[[", "]]]]]")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\首页.html", TextBox1.Text + gfxw2, False)
            界面(Sub() WebBrowser7.Navigate(Application.StartupPath & "\首页.html"))
            ' gfxw2 is reused and now holds the WebBrowser9 address instead of the home page HTML.
            gfxw2 = GetString(gfxw, "&lt;&lt;&lt;&lt;", "&gt;&gt;&gt;&gt;")
            gg = GetString(gfxw, "{{{{{", "}}}}}")
            界面(Sub() TextBox3.Text = gg)
            界面(Sub() WebBrowser9.Navigate(gfxw2))
            界面(Sub() tz.Caption = "所有数据加载完毕。")
            界面(AddressOf 下一页全开)
            界面(Sub() RibbonControl.Enabled = True)

        Catch ex As Exception
            界面(Sub() tz.Caption = ex.Message)
        End Try
        ' This sits outside the Try, so the fade-in and the splash close still happen after an
        ' exception. In that case only the message reaches tz, and RibbonControl is not enabled by
        ' this method.
        Me.BeginInvoke(New MethodInvoker(AddressOf Timer1.Start))
    End Sub
    ''' <summary>
    ''' Reshapes the raw list block into table markup, in place on shuju_zuixing. An empty block
    ''' returns at once, so a failed extraction leaves only the TextBox1.Text head in the written
    ''' file.
    ''' </summary>
    Private Sub 内页地图处理()
        If shuju_zuixing = "" Then Exit Sub
        ' Uppercase <DIV class=...> wrappers and every </DIV> are dropped. VB Replace compares
        ' case-sensitively by default, so the lowercase item divs are left for the rules below.
        shuju_zuixing = System.Text.RegularExpressions.Regex.Replace(shuju_zuixing, "<DIV class=\S*>", "")
        shuju_zuixing = Replace(shuju_zuixing, "</DIV>", "")
        shuju_zuixing = Replace(shuju_zuixing, "地 图 简 介", "地图简介")
        ' Each item's lowercase boxes become table cells. picbox becomes the TextBox2.Text
        ' fragment. namebox closes the previous cell and opens a 1200-wide header cell. textbox
        ' opens a 280-wide, top-aligned cell.
        shuju_zuixing = Replace(shuju_zuixing, "<div class=""picbox"">", TextBox2.Text)
        shuju_zuixing = Replace(shuju_zuixing, "<div class=""namebox"">", "</th>" + vbNewLine + "<th width=""1200"" align=""left"" valign=""middle"" scope=""col""><h3><span class=""STYLE1"">")
        shuju_zuixing = Replace(shuju_zuixing, "<div class=""textbox"">", "<th width=""280"" align=""left"" valign=""top"" scope=""col""><p class=""STYLE1"">")
        ' The range form must run before the single-number form. For <p>支持人数：2-8, the shorter
        ' pattern would take only the 2 and leave -8 in the page. Either match closes the row and
        ' table and adds a grey dashed separator.
        shuju_zuixing = System.Text.RegularExpressions.Regex.Replace(shuju_zuixing, "<p>支持人数：\d*-\d*", "</th>" + vbNewLine + "</tr>" + vbNewLine + "</table><font color=#cccccc>---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------</font>")
        shuju_zuixing = System.Text.RegularExpressions.Regex.Replace(shuju_zuixing, "<p>支持人数：\d*", "</th>" + vbNewLine + "</tr>" + vbNewLine + "</table><font color=#cccccc>---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------</font>")
        ' Only paragraphs still bare after the 支持人数 rules receive the STYLE1 class.
        shuju_zuixing = Replace(shuju_zuixing, "<p>", "<p class=""STYLE1"">")
        shuju_zuixing = Replace(shuju_zuixing, "　", "")
        ' The footer block is removed, from the bottomtext div through the first </script> after
        ' its 共...条 text.
        shuju_zuixing = System.Text.RegularExpressions.Regex.Replace(shuju_zuixing, "<div class=""bottomtext"">[\s\S]+?共[\s\S]+?条[\s\S]+?</script>", "")
    End Sub
    Private Sub 数据处理()
        tz.Caption = "正在分析地图数据..."

    End Sub
    ''' <summary>
    ''' Each next-page button is enabled only when its counter is above 1, meaning the list has more
    ''' than one page. A count of 0 from Val leaves the button off.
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
    ''' Same count-down paging as the other lists: zxys starts at zxys2, the page number is zxys2 +
    ''' 1 - zxys, and pages after the first load List_22 with zxys as the suffix.
    ''' </summary>
    Private Sub zxxia_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zxxia.ItemClick
        zxxia.Enabled = False
        zxys = zxys - 1
        If (zxys2 + 1 - zxys) = 1 Then

            tz.Caption = "正在加载最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            RibbonPageGroup3.Text = " 第" + (zxys2 + 1 - zxys).ToString + "页"
            tz.Caption = "最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据加载完毕"
            ' Off at zxys = 1, the last page. Previous is turned on because the page is past the
            ' first.
            zxxia.Enabled = (zxys > 1)
            zxshang.Enabled = True
        Else
            tz.Caption = "正在加载最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22_" + zxys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            RibbonPageGroup3.Text = " 第" + (zxys2 + 1 - zxys).ToString + "页"
            tz.Caption = "最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据加载完毕"
            zxxia.Enabled = (zxys > 1)
            zxshang.Enabled = True
        End If
    End Sub
    Private Sub zxshang_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zxshang.ItemClick
        ' Previous raises zxys. Reaching zxys2 means page 1, which uses the unsuffixed URL.
        zxys = zxys + 1
        If (zxys2 + 1 - zxys) = 1 Then
            zxshang.Enabled = False
            tz.Caption = "正在加载最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            RibbonPageGroup3.Text = " 第" + (zxys2 + 1 - zxys).ToString + "页"
            tz.Caption = "最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据加载完毕"
            zxxia.Enabled = True
            ' At page 1 there is nothing earlier to load, so previous stays off.
            If zxys = zxys2 Then
                zxshang.Enabled = False
            Else
                zxshang.Enabled = True
            End If


        Else

            zxshang.Enabled = False
            tz.Caption = "正在加载最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_22_" + zxys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_最新地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser1.Navigate(Application.StartupPath & "\内页_最新地图.html")
            RibbonPageGroup3.Text = " 第" + (zxys2 + 1 - zxys).ToString + "页"
            tz.Caption = "最新地图第" + (zxys2 + 1 - zxys).ToString + "页数据加载完毕"
            zxxia.Enabled = True
            If zxys = zxys2 Then
                zxshang.Enabled = False
            Else
                zxshang.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only switches visibility. The 最新地图 page was already written and loaded by kaishi or by
    ''' paging.
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载最新地图..."
        隐藏web()
        WebBrowser1.Visible = True
        ' zxxia is enabled here without the zxys > 1 check that 下一页全开 applies.
        zxxia.Enabled = True
        tz.Caption = "最新地图加载完毕"
    End Sub
    ''' <summary>
    ''' Hides WebBrowser1 through WebBrowser8, leaves WebBrowser9 as it is, and sets dangqianfenlei
    ''' to "99". Callers then make visible the one browser they need.
    ''' </summary>
    Private Sub 隐藏web()
        WebBrowser1.Visible = False
        WebBrowser2.Visible = False
        WebBrowser3.Visible = False
        WebBrowser4.Visible = False
        WebBrowser5.Visible = False
        WebBrowser6.Visible = False
        WebBrowser7.Visible = False
        WebBrowser8.Visible = False
        dangqianfenlei = "99"
    End Sub
    Private Sub BarButtonItem8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载防守地图..."
        隐藏web()
        WebBrowser2.Visible = True
        ' As in the other category handlers, the next-page button is enabled without checking the
        ' page count.
        fsxia.Enabled = True
        tz.Caption = "防守地图加载完毕"
    End Sub
    Private Sub BarButtonItem11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载对抗地图..."
        隐藏web()
        WebBrowser3.Visible = True
        dkxia.Enabled = True
        tz.Caption = "对抗地图加载完毕"
    End Sub
    Private Sub BarButtonItem14_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载TD地图..."
        隐藏web()
        WebBrowser4.Visible = True
        tdxia.Enabled = True
        tz.Caption = "TD类型地图加载完毕"
    End Sub
    Private Sub BarButtonItem17_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载角色扮演地图..."
        隐藏web()
        WebBrowser5.Visible = True
        jsxia.Enabled = True
        tz.Caption = "角色扮演地图加载完毕"
    End Sub
    Private Sub BarButtonItem20_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        tz.Caption = "正在加载标准战役地图..."
        隐藏web()
        WebBrowser6.Visible = True
        bzxia.Enabled = True
        tz.Caption = "标准战役地图加载完毕"
    End Sub

    Private Sub fsxia_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles fsxia.ItemClick
        ' Next page for 防守: fsys drops by one and the page number rises. Example: with fsys2 = 10,
        ' fsys going from 10 to 9 shows page 2, loaded from List_1_9.
        fsxia.Enabled = False
        fsys = fsys - 1
        If (fsys2 + 1 - fsys) = 1 Then

            tz.Caption = "正在加载防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_1.shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html")
            RibbonPageGroup4.Text = " 第" + (fsys2 + 1 - fsys).ToString + "页"
            tz.Caption = "防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据加载完毕"
            ' Stops at fsys = 1, where page fsys2 is shown. Previous comes back on because the
            ' page is past the first.
            fsxia.Enabled = (fsys > 1)
            fsshang.Enabled = True
        Else
            tz.Caption = "正在加载防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据..."
            shuju_zuixing = ""
            shuju = LobDotCn("http://war3.uuu9.com/Soft/List_1_" + fsys.ToString + ".shtml", True)
            shuju_zuixing = GetString(shuju, "<H2>下载列表</H2></DIV>", "</DIV></DIV></DIV></DIV>")
            If shuju_zuixing = "" Then
                shuju_zuixing = GetString(shuju, "<h2>下载列表</h2>", "<div class=""minbar"">")
            End If
            内页地图处理()
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\内页_防守地图.html", TextBox1.Text + shuju_zuixing, False)
            WebBrowser2.Navigate(Application.StartupPath & "\内页_防守地图.html")
            RibbonPageGroup4.Text = " 第" + (fsys2 + 1 - fsys).ToString + "页"
            tz.Caption = "防守地图第" + (fsys2 + 1 - fsys).ToString + "页数据加载完毕"
            fsxia.Enabled = (fsys > 1)
            fsshang.Enabled = True
        End If
    End Sub

End Class
