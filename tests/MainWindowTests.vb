Imports System.ComponentModel
Imports 魔兽地图下载工具2._0

''' <summary>The main window's jobs, through its own handlers and the site stand-in.</summary>
Public Class MainWindowTests
    Inherits UiTest

    ''' <summary>What the browser engine hands the NewWindow handlers: the link under the mouse.</summary>
    Public Class Link
        ''' <summary>
        ''' The handlers receive this object as the sender, so it only needs to carry the property
        ''' they read the link from.
        ''' </summary>
        Public Property StatusText As String
    End Class

    Private Shared Function Page(ByVal name As String) As String
        ' These pages are the ones the main window saves into its own folder.
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    Private Function Open() As RibbonForm1
        Dim form As New RibbonForm1
        form.Show()
        ' The fade-in finishes only after loading ends (363 to 364). If the wait fails, the status
        ' caption is reported instead.
        Assert.True(WaitFor(Function() form.Opacity = 1), form.tz.Caption)
        Return form
    End Function

    Private Sub OpenMap(ByVal form As RibbonForm1, ByVal id As Integer, Optional ByVal handler As String = "WebBrowser2_NewWindow")
        Raise(form, handler, New Link With {.StatusText = "http://war3.uuu9.com/Soft/" & id & ".html"}, New CancelEventArgs)
    End Sub

    <Fact>
    Public Sub FirstLoadWritesEachListAndTheHomePageThenFadesIn()
        Dim form As New RibbonForm1
        ' A busy machine: the window's thread is slow to get out of Load. The loading thread must not change a control meanwhile.
        Dim before As String = form.tz.Caption, meanwhile As String = Nothing
        ' This handler runs inside Load on the window's thread. While it sleeps, any update the
        ' loading thread sends through that thread must wait, so the caption must not change.
        AddHandler form.Load, Sub()
                                  Threading.Thread.Sleep(500)
                                  meanwhile = form.tz.Caption
                              End Sub
        form.Show()
        Assert.Equal(before, meanwhile)
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is SplashScreen1)
        ' WaitFor pumps the message loop, which lets the queued updates land.
        Assert.True(WaitFor(Function() form.Opacity = 1))
        Assert.Equal("所有数据加载完毕。", form.tz.Caption)
        Assert.True(form.RibbonControl.Enabled)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is SplashScreen1)
        ' Each list is the newest page, three maps long. The site reverses maps.txt, so its last
        ' lines come first.
        Dim lists As New Dictionary(Of String, String()) From {
            {"最新地图", {"西岭之战", "星辰之旅", "迷雾塔防"}}, {"防守地图", {"守护神树", "最后的哨站", "边境防线"}},
            {"对抗地图", {"王座争夺", "峡谷激战", "三岛争霸"}}, {"TD塔类", {"迷雾塔防", "冰火双塔", "宝石迷宫TD"}},
            {"角色扮演", {"星辰之旅", "龙之谷", "遗迹探险"}}, {"标准战役", {"西岭之战", "东海之战", "南方远征"}}}
        For Each list In lists
            Dim html As String = Page("内页_" & list.Key & ".html")
            ' Every saved list page begins with the text held in TextBox1.
            Assert.StartsWith(form.TextBox1.Text, html)
            ' Marked as from the Internet, so the browser runs the site's page in that zone.
            Assert.StartsWith("<!-- saved from url=(0014)about:internet -->", html)
            ' Splitting on the row marker gives one more piece than there are rows, so subtracting
            ' 1 counts the rows: three, one per map.
            Assert.Equal(3, html.Split({"<th width=""1200"""}, StringSplitOptions.None).Length - 1)
            For Each map As String In list.Value
                Assert.Contains(">" & map & "</a>", html)
            Next
            ' The site's paging footer, which holds this text, is not kept in the saved page.
            Assert.DoesNotContain("页次", html)
        Next
        ' The private fields are read by name through reflection, one for each of the six lists in
        ' the order above.
        Assert.Equal({7, 2, 2, 2, 2, 2}, {"zxys2", "fsys2", "dkys2", "tdys2", "jsys2", "bzys2"}.Select(Function(n) CInt(Field(form, n))))
        Assert.Contains("<li>西岭之战：在西岭山脉阻击来犯之敌。</li>", Page("首页.html"))
        ' The load above ran with the cross-thread check on, so the loading thread changed no control itself.
        Assert.True(Control.CheckForIllegalCrossThreadCalls)
    End Sub

    <Fact>
    Public Sub AListThatCannotBeReadLeavesTheOtherListsAndTheNewsLoading()
        Dim site As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Only addresses holding "List_22" go to port 1, so that one list fails while every other
        ' request still reaches the site. The match is case-sensitive.
        Net.WebRequest.DefaultWebProxy = New SiteDown With {.Site = site, .Down = "List_22"}
        ' The home page reappearing shows that the news was still fetched after the list failed.
        File.Delete(Path.Combine(Folder, "首页.html"))
        Try
            Dim form As RibbonForm1 = Open()
            Assert.Equal("所有数据加载完毕。", form.tz.Caption)
            Assert.True(form.RibbonControl.Enabled)
            Assert.Contains("<li>西岭之战：在西岭山脉阻击来犯之敌。</li>", Page("首页.html"))
        Finally
            Net.WebRequest.DefaultWebProxy = site
        End Try
    End Sub

    <Fact>
    Public Sub ClickingAPageHeaderShowsItsListAndTurnsTheNoticeIntoDetails()
        Dim form As RibbonForm1 = Open()
        ' Shown walks the controls depth-first, taking each parent before its children, so Take(8)
        ' gives the first eight visible buttons in that order.
        Assert.Equal({"最新地图", "防守地图", "对抗地图", "TD塔类", "角色扮演", "标准战役", "地图搜索", "官方公告"},
                     Shown(Of Button)(form.RibbonControl).Select(Function(b) b.Text).Take(8))
        ClickButton(form.RibbonControl, "最新地图")
        Assert.Same(form.RibbonPage2, form.RibbonControl.SelectedPage)
        Assert.True(form.WebBrowser1.Visible)
        Assert.False(form.WebBrowser2.Visible)
        ' Clicking a list header renames the notice page to the details page and shows its group.
        Assert.Equal("地图详情", form.RibbonPage9.Text)
        Assert.True(form.RibbonPageGroup10.Visible)
        Assert.Contains(Shown(Of Button)(form.RibbonControl), Function(b) b.Text = "地图详情")
    End Sub

    <Fact>
    Public Sub PagingForwardAndBackShowsEachPageOfACategory()
        Dim form As RibbonForm1 = Open()
        ' TD塔类's handlers were missing; 防守地图's were written with the first version.
        For Each category In {New With {.Name = "TD塔类", .Back = form.tdshang, .Group = form.RibbonPageGroup6, .First = "迷雾塔防", .Second = "元素之塔"},
                              New With {.Name = "防守地图", .Back = form.fsshang, .Group = form.RibbonPageGroup4, .First = "守护神树", .Second = "山城守卫战"}}
            ' ClickButton takes the first visible button with a caption. Opening the category
            ' first leaves its own pager buttons as the ones found.
            ClickButton(form.RibbonControl, category.Name)
            ClickButton(form.RibbonControl, "下一页")
            Assert.Equal(" 第2页", category.Group.Text)
            Assert.Contains(">" & category.Second & "</a>", Page("内页_" & category.Name & ".html"))
            Assert.DoesNotContain(">" & category.First & "</a>", Page("内页_" & category.Name & ".html"))
            ' The back button is enabled only away from page 1.
            Assert.True(category.Back.Enabled)
            ClickButton(form.RibbonControl, "上一页")
            Assert.Equal(" 第1页", category.Group.Text)
            Assert.Contains(">" & category.First & "</a>", Page("内页_" & category.Name & ".html"))
            Assert.False(category.Back.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub SearchListsTheMapsWhoseNamesHoldTheKeyword()
        Dim form As RibbonForm1 = Open()
        Dim results As String = Path.Combine(Folder, "内页_地图搜索.html")
        ' Deleting the results first lets 444 show that an empty search writes nothing.
        File.Delete(results)
        ClickButton(form.RibbonControl, "地图搜索")
        ClickButton(form.RibbonControl, "搜索地图")
        Assert.Equal({"请输入要搜索的地图名称。"}, Messages)
        Assert.False(File.Exists(results))
        ' Single throws unless the search box is the only visible text box in the ribbon.
        Shown(Of TextBox)(form.RibbonControl).Single().Text = "塔"
        ClickButton(form.RibbonControl, "搜索地图")
        ' The site's search matches names containing the keyword across all categories but returns
        ' only page 1. That means at most three maps, and here all three appear.
        For Each map As String In {"迷雾塔防", "冰火双塔", "元素之塔"}
            Assert.Contains(">" & map & "</a>", Page("内页_地图搜索.html"))
        Next
        Assert.DoesNotContain("山城守卫战", Page("内页_地图搜索.html"))
        Assert.True(form.WebBrowser8.Visible)
    End Sub

    <Fact>
    Public Sub AMapOpenedFromAListOrTheSearchShowsItsDetailsAndAddresses()
        Dim form As RibbonForm1 = Open()
        ' Maps opened from the lists and from the search must be handled alike.
        For Each handler As String In {"WebBrowser2_NewWindow", "WebBrowser8_NewWindow"}
            ' The page is deleted on each pass so that 460 proves that pass wrote it.
            File.Delete(Path.Combine(Folder, "地图属性.html"))
            OpenMap(form, 101, handler)
            Assert.Contains("<li>地图名称：山城守卫战</li>", Page("地图属性.html"))
            ' dx and wt come from the first and second links on the map's download page, in that
            ' order.
            Assert.Equal("http://down.uuu9.com/war3/101.zip", form.dx)
            Assert.Equal("http://wt.uuu9.com/war3/101.zip", form.wt)
            Assert.True(form.BarButtonItem10.Enabled)
            Assert.Same(form.RibbonPage9, form.RibbonControl.SelectedPage)
            Assert.True(form.WebBrowser7.Visible)
        Next
        Assert.Empty(Messages)
        ' Opening a map whose download page gives no address shows the failure message and
        ' disables BarButtonItem8.
        OpenMap(form, 120)
        Assert.Equal({"获取下载地址失败，请联系作者更新软件，联系QQ12345678。"}, Messages)
        Assert.False(form.BarButtonItem8.Enabled)
    End Sub

    <Fact>
    Public Sub TheIntroShowsItsCleanedTextOrSaysItIsMissing()
        Dim form As RibbonForm1 = Open()
        ClickButton(form.RibbonControl, "防守地图")
        OpenMap(form, 101)
        ClickButton(form.RibbonControl, "查看地图介绍")
        ' The intro is fetched in the background, and its text arrives as a message box that the
        ' closer records.
        Assert.True(WaitFor(Function() Messages.Count > 0))
        ' The site wraps the intro in markup with a label and a line break; only the text itself
        ' is shown.
        Assert.Equal("五名英雄守住山城的城门，抵挡二十波进攻。", Messages(0))
        ' The site answers 404 for the intro of a map that has none.
        OpenMap(form, 119)
        ClickButton(form.RibbonControl, "查看地图介绍")
        Assert.True(WaitFor(Function() Messages.Count > 1))
        Assert.Equal("无法获取到正确的数据，请联系作者更新软件，联系QQ12345678", Messages(1))
    End Sub

    <Fact>
    Public Sub TheDownloadButtonsHandTheirLinksToTheHiddenBrowser()
        Dim form As RibbonForm1 = Open()
        ClickButton(form.RibbonControl, "防守地图")
        OpenMap(form, 101)
        Dim address As String = "http://down.uuu9.com/war3/101.zip"
        ClickButton(form.RibbonControl, "迅雷高速下载")
        ' The two link schemes wrap the same address differently: the first adds AA and ZZ and
        ' encodes with the system default encoding, the second adds [FLASHGET] tags and encodes
        ' with UTF-8.
        Assert.Equal("thunder://" & Convert.ToBase64String(Text.Encoding.Default.GetBytes("AA" & address & "ZZ")), Field(form, "xunlei"))
        ClickButton(form.RibbonControl, "快车高速下载")
        Assert.Equal("flashget://" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("[FLASHGET]" & address & "[FLASHGET]")), Field(form, "kuaiche"))
        ClickButton(form.RibbonControl, "IE普通下载")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub TheBuiltInDownloadsWriteDownurlAndStartTheDownloader()
        Dim form As RibbonForm1 = Open()
        ClickButton(form.RibbonControl, "防守地图")
        OpenMap(form, 101)
        Dim downurl As String = Path.Combine(Folder, "downurl.ini")
        ' Without data.ini, the downloader starts with no auto option, so it waits until pkill
        ' ends it.
        File.Delete(Path.Combine(Folder, "data.ini"))
        Try
            For Each button In {New With {.Caption = "内置电信下载", .Address = form.dx, .Title = "电信下载点"},
                                New With {.Caption = "内置网通下载", .Address = form.wt, .Title = "网通下载点"}}
                ClickButton(form.RibbonControl, button.Caption)
                ' Name always carries dx, even when DownUrl holds wt.
                Assert.Equal("DownUrl[" & button.Address & "]Title[" & button.Title & "]Name[" & form.dx & "]", File.ReadAllText(downurl))
                ' The downloader deletes downurl.ini once it has read it.
                Assert.True(WaitFor(Function() Not File.Exists(downurl), 30))
            Next
        Finally
            ' pkill -f matches the whole command line, which is how downloaders started through
            ' mono are found.
            Process.Start("pkill", "-f 魔兽地图内置下载器.exe").WaitForExit()
        End Try
        Dim downloader As String = Path.Combine(Folder, "魔兽地图内置下载器.exe")
        ' Renaming the exe hides the downloader, and the Finally block puts it back so later tests
        ' still find it.
        File.Move(downloader, downloader & ".bak")
        Try
            ClickButton(form.RibbonControl, "内置电信下载")
        Finally
            File.Move(downloader & ".bak", downloader)
        End Try
        Assert.Equal({"""魔兽地图内置下载器.exe""不存在，请不要删除或更改此文件！"}, Messages)
        ' When the downloader is missing, no downurl.ini is left behind.
        Assert.False(File.Exists(downurl))
    End Sub

    <Fact>
    Public Sub TheAdsShowFourEntriesATimeAndOpenTheirAddress()
        Dim form As RibbonForm1 = Open()
        ' The tick is raised directly instead of waiting for the timer. Each tick shows the next
        ' four of the news page's six ad entries, so the second tick shows two entries and two
        ' blanks.
        Raise(form, "ad_Tick", form, EventArgs.Empty)
        Assert.Equal({"西岭之战", "星辰之旅", "迷雾塔防", "王座争夺"}, {form.Label1, form.Label2, form.Label3, form.Label4}.Select(Function(l) l.Text))
        Raise(form, "ad_Tick", form, EventArgs.Empty)
        Assert.Equal({"守护神树", "东海之战", "", ""}, {form.Label1, form.Label2, form.Label3, form.Label4}.Select(Function(l) l.Text))
        UserClick(form.Label2)
        ' Each address given to explorer.exe is appended to the log named by EXPLORER_LOG, which
        ' UiTest sets and clears.
        Assert.True(WaitFor(Function() Opened() = "http://war3.uuu9.com/Soft/115.html" & vbLf))
    End Sub

    <Fact>
    Public Sub TheStatusBarLinkOpensTheSite()
        Dim form As RibbonForm1 = Open()
        ' Single throws unless exactly one visible status bar label has this caption.
        UserClick(Shown(Of Label)(form.RibbonStatusBar).Single(Function(l) l.Text = "访问示例网络 www.mapsite.example"))
        Assert.True(WaitFor(Function() Opened() = "http://www.mapsite.example" & vbLf))
    End Sub

    ''' <summary>A proxy that reaches the site stand-in, but nothing for the addresses that hold Down.</summary>
    Private Class SiteDown
        Implements Net.IWebProxy
        Public Site As Net.IWebProxy
        Public Down As String
        Public Property Credentials As Net.ICredentials Implements Net.IWebProxy.Credentials

        Public Function GetProxy(ByVal destination As Uri) As Uri Implements Net.IWebProxy.GetProxy
            ' Nothing is expected to listen on port 1 of the loopback address, so those requests
            ' fail while the rest go through the inner proxy.
            Return If(destination.AbsoluteUri.Contains(Down), New Uri("http://127.0.0.1:1"), Site.GetProxy(destination))
        End Function

        Public Function IsBypassed(ByVal host As Uri) As Boolean Implements Net.IWebProxy.IsBypassed
            ' Returning False sends every address, loopback included, through GetProxy.
            Return False
        End Function
    End Class

    <Fact>
    Public Sub WithoutTheNewsTheWarningShowsAndTheOfficialSiteOpens()
        Dim site As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' This address part matches only the news and banner pages.
        Net.WebRequest.DefaultWebProxy = New SiteDown With {.Site = site, .Down = "//blog.example/"}
        Try
            Dim form As RibbonForm1 = Open()
            Assert.Equal({"获取官方新闻失败，无法确保正常版本，将会弹出官方网站。"}, Messages)
            ' When the news is missing, the official site is opened through explorer.exe, and
            ' loading still completes.
            Assert.True(WaitFor(Function() Opened() = "http://www.maptool.example" & vbLf))
            Assert.Equal("所有数据加载完毕。", form.tz.Caption)
        Finally
            Net.WebRequest.DefaultWebProxy = site
        End Try
    End Sub
End Class
