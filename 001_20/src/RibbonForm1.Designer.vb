Partial Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RibbonForm1))
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.ApplicationMenu1 = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.tz = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.zxshang = New DevExpress.XtraBars.BarButtonItem()
        Me.zxxia = New DevExpress.XtraBars.BarButtonItem()
        Me.fsshang = New DevExpress.XtraBars.BarButtonItem()
        Me.fsxia = New DevExpress.XtraBars.BarButtonItem()
        Me.dkshang = New DevExpress.XtraBars.BarButtonItem()
        Me.dkxia = New DevExpress.XtraBars.BarButtonItem()
        Me.tdshang = New DevExpress.XtraBars.BarButtonItem()
        Me.tdxia = New DevExpress.XtraBars.BarButtonItem()
        Me.jsshang = New DevExpress.XtraBars.BarButtonItem()
        Me.jsxia = New DevExpress.XtraBars.BarButtonItem()
        Me.bzshang = New DevExpress.XtraBars.BarButtonItem()
        Me.bzxia = New DevExpress.XtraBars.BarButtonItem()
        Me.soushuotext = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.soushuobatton = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage3 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage4 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage5 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage6 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage7 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage8 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage9 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup10 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.down = New System.Windows.Forms.WebBrowser()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.WebBrowser7 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser6 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser5 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser4 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser8 = New System.Windows.Forms.WebBrowser()
        Me.tz2 = New DevExpress.XtraBars.BarEditItem()
        Me.zxshang2 = New DevExpress.XtraBars.BarButtonItem()
        Me.zxxia2 = New DevExpress.XtraBars.BarButtonItem()
        Me.fsxia2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.DefaultBarAndDockingController1 = New DevExpress.XtraBars.DefaultBarAndDockingController(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.WebBrowser9 = New System.Windows.Forms.WebBrowser()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ad = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "  第1页  "
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "  第1页  "
        '
        'RibbonControl
        '
        Me.RibbonControl.AllowMinimizeRibbon = False
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.ApplicationMenu1
        Me.RibbonControl.ApplicationButtonText = Nothing
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.Enabled = False
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.tz, Me.zxshang, Me.zxxia, Me.fsshang, Me.fsxia, Me.dkshang, Me.dkxia, Me.tdshang, Me.tdxia, Me.jsshang, Me.jsxia, Me.bzshang, Me.bzxia, Me.soushuotext, Me.soushuobatton, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarEditItem1, Me.BarButtonItem5, Me.BarButtonItem14, Me.BarButtonItem15})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 77
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage2, Me.RibbonPage3, Me.RibbonPage4, Me.RibbonPage5, Me.RibbonPage6, Me.RibbonPage7, Me.RibbonPage8, Me.RibbonPage9})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemHyperLinkEdit1, Me.RepositoryItemCheckEdit1})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2007
        Me.RibbonControl.SelectedPage = Me.RibbonPage9
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Size = New System.Drawing.Size(872, 152)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.Toolbar.ItemLinks.Add(Me.BarButtonItem15)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ApplicationMenu1
        '
        Me.ApplicationMenu1.BottomPaneControlContainer = Nothing
        Me.ApplicationMenu1.Name = "ApplicationMenu1"
        Me.ApplicationMenu1.Ribbon = Me.RibbonControl
        Me.ApplicationMenu1.RightPaneControlContainer = Nothing
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "   上一页   "
        Me.BarButtonItem1.Id = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "   下一页   "
        Me.BarButtonItem2.Id = 2
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "     首页    "
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'tz
        '
        Me.tz.Edit = Me.RepositoryItemTextEdit2
        Me.tz.EditValue = ""
        Me.tz.Id = 23
        Me.tz.Name = "tz"
        Me.tz.Width = 0
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'zxshang
        '
        Me.zxshang.Caption = "上一页"
        Me.zxshang.Enabled = False
        Me.zxshang.Glyph = My.Resources.Resources.shang
        Me.zxshang.Id = 26
        Me.zxshang.Name = "zxshang"
        '
        'zxxia
        '
        Me.zxxia.Caption = "下一页"
        Me.zxxia.Enabled = False
        Me.zxxia.Glyph = My.Resources.Resources.xia
        Me.zxxia.Id = 27
        Me.zxxia.Name = "zxxia"
        '
        'fsshang
        '
        Me.fsshang.Caption = "上一页"
        Me.fsshang.Enabled = False
        Me.fsshang.Glyph = My.Resources.Resources.shang
        Me.fsshang.Id = 29
        Me.fsshang.Name = "fsshang"
        '
        'fsxia
        '
        Me.fsxia.Caption = "下一页"
        Me.fsxia.Enabled = False
        Me.fsxia.Glyph = My.Resources.Resources.xia
        Me.fsxia.Id = 30
        Me.fsxia.Name = "fsxia"
        '
        'dkshang
        '
        Me.dkshang.Caption = "上一页"
        Me.dkshang.Enabled = False
        Me.dkshang.Glyph = My.Resources.Resources.shang
        Me.dkshang.Id = 32
        Me.dkshang.Name = "dkshang"
        '
        'dkxia
        '
        Me.dkxia.Caption = "下一页"
        Me.dkxia.Enabled = False
        Me.dkxia.Glyph = My.Resources.Resources.xia
        Me.dkxia.Id = 33
        Me.dkxia.Name = "dkxia"
        '
        'tdshang
        '
        Me.tdshang.Caption = "上一页"
        Me.tdshang.Enabled = False
        Me.tdshang.Glyph = My.Resources.Resources.shang
        Me.tdshang.Id = 35
        Me.tdshang.Name = "tdshang"
        '
        'tdxia
        '
        Me.tdxia.Caption = "下一页"
        Me.tdxia.Enabled = False
        Me.tdxia.Glyph = My.Resources.Resources.xia
        Me.tdxia.Id = 36
        Me.tdxia.Name = "tdxia"
        '
        'jsshang
        '
        Me.jsshang.Caption = "上一页"
        Me.jsshang.Enabled = False
        Me.jsshang.Glyph = My.Resources.Resources.shang
        Me.jsshang.Id = 38
        Me.jsshang.Name = "jsshang"
        '
        'jsxia
        '
        Me.jsxia.Caption = "下一页"
        Me.jsxia.Enabled = False
        Me.jsxia.Glyph = My.Resources.Resources.xia
        Me.jsxia.Id = 39
        Me.jsxia.Name = "jsxia"
        '
        'bzshang
        '
        Me.bzshang.Caption = "上一页"
        Me.bzshang.Enabled = False
        Me.bzshang.Glyph = My.Resources.Resources.shang
        Me.bzshang.Id = 41
        Me.bzshang.Name = "bzshang"
        '
        'bzxia
        '
        Me.bzxia.Caption = "下一页"
        Me.bzxia.Enabled = False
        Me.bzxia.Glyph = My.Resources.Resources.xia
        Me.bzxia.Id = 42
        Me.bzxia.Name = "bzxia"
        '
        'soushuotext
        '
        Me.soushuotext.Edit = Me.RepositoryItemTextEdit3
        Me.soushuotext.EditValue = ""
        Me.soushuotext.Id = 43
        Me.soushuotext.Name = "soushuotext"
        Me.soushuotext.Tag = ""
        Me.soushuotext.Width = 85
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'soushuobatton
        '
        Me.soushuobatton.Caption = "搜索地图    "
        Me.soushuobatton.Glyph = CType(resources.GetObject("soushuobatton.Glyph"), System.Drawing.Image)
        Me.soushuobatton.Id = 44
        Me.soushuobatton.Name = "soushuobatton"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "                        官方网站"
        Me.BarButtonItem6.Id = 51
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "           官方网站"
        Me.BarButtonItem7.Id = 52
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "迅雷高速下载"
        Me.BarButtonItem8.Enabled = False
        Me.BarButtonItem8.Glyph = My.Resources.Resources._40
        Me.BarButtonItem8.Id = 53
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "  IE普通下载"
        Me.BarButtonItem9.Enabled = False
        Me.BarButtonItem9.Glyph = My.Resources.Resources._50
        Me.BarButtonItem9.Id = 54
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "内置电信下载"
        Me.BarButtonItem10.Enabled = False
        Me.BarButtonItem10.Glyph = My.Resources.Resources._30
        Me.BarButtonItem10.Id = 55
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "快车高速下载"
        Me.BarButtonItem11.Enabled = False
        Me.BarButtonItem11.Glyph = My.Resources.Resources._40
        Me.BarButtonItem11.Id = 56
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "查看地图介绍"
        Me.BarButtonItem12.Enabled = False
        Me.BarButtonItem12.Glyph = My.Resources.Resources._123123
        Me.BarButtonItem12.Id = 57
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "内置网通下载"
        Me.BarButtonItem13.Enabled = False
        Me.BarButtonItem13.Glyph = My.Resources.Resources._30
        Me.BarButtonItem13.Id = 58
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarEditItem1.Caption = "访问示例网络 www.mapsite.example"
        Me.BarEditItem1.Edit = Me.RepositoryItemHyperLinkEdit1
        Me.BarEditItem1.Id = 64
        Me.BarEditItem1.Name = "BarEditItem1"
        Me.BarEditItem1.Width = 0
        '
        'RepositoryItemHyperLinkEdit1
        '
        Me.RepositoryItemHyperLinkEdit1.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit1.Name = "RepositoryItemHyperLinkEdit1"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "          联系方式"
        Me.BarButtonItem5.Id = 65
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "           联系作者"
        Me.BarButtonItem14.Id = 66
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "BarButtonItem15"
        Me.BarButtonItem15.Id = 69
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "最新地图"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.zxshang)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.zxxia)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = " 第1页"
        '
        'RibbonPage3
        '
        Me.RibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4})
        Me.RibbonPage3.Name = "RibbonPage3"
        Me.RibbonPage3.Text = "防守地图"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.fsshang)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.fsxia)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = " 第1页"
        '
        'RibbonPage4
        '
        Me.RibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5})
        Me.RibbonPage4.Name = "RibbonPage4"
        Me.RibbonPage4.Text = "对抗地图"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.dkshang)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.dkxia)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = " 第1页"
        '
        'RibbonPage5
        '
        Me.RibbonPage5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup6})
        Me.RibbonPage5.Name = "RibbonPage5"
        Me.RibbonPage5.Text = "TD塔类"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.tdshang)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.tdxia)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = " 第1页"
        '
        'RibbonPage6
        '
        Me.RibbonPage6.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup7})
        Me.RibbonPage6.Name = "RibbonPage6"
        Me.RibbonPage6.Text = "角色扮演"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.ItemLinks.Add(Me.jsshang)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.jsxia)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.Text = " 第1页"
        '
        'RibbonPage7
        '
        Me.RibbonPage7.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup8})
        Me.RibbonPage7.Name = "RibbonPage7"
        Me.RibbonPage7.Text = "标准战役"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bzshang)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bzxia)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.Text = " 第1页"
        '
        'RibbonPage8
        '
        Me.RibbonPage8.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup9})
        Me.RibbonPage8.Name = "RibbonPage8"
        Me.RibbonPage8.Text = "地图搜索"
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.ItemLinks.Add(Me.soushuotext)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.soushuobatton)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.Text = "地图搜索"
        '
        'RibbonPage9
        '
        Me.RibbonPage9.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup10})
        Me.RibbonPage9.Name = "RibbonPage9"
        Me.RibbonPage9.Text = "官方公告"
        '
        'RibbonPageGroup10
        '
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem10)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem11)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem13)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.BarButtonItem12)
        Me.RibbonPageGroup10.Name = "RibbonPageGroup10"
        Me.RibbonPageGroup10.Text = "下载地址"
        Me.RibbonPageGroup10.Visible = False
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.tz)
        Me.RibbonStatusBar.ItemLinks.Add(Me.BarEditItem1)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 559)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(872, 24)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(706, 77)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(600, 77)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 22)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "<table width=""772"" border=""0"" cellpadding=""0"" cellspacing=""0"" bordercolor=""#EFEFEF"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    <th width=""102"" scope=""col"">"
        Me.TextBox2.Visible = False
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.ClientPanel.Controls.Add(Me.down)
        Me.ClientPanel.Controls.Add(Me.TextBox3)
        Me.ClientPanel.Controls.Add(Me.WebBrowser7)
        Me.ClientPanel.Controls.Add(Me.WebBrowser6)
        Me.ClientPanel.Controls.Add(Me.WebBrowser5)
        Me.ClientPanel.Controls.Add(Me.WebBrowser4)
        Me.ClientPanel.Controls.Add(Me.WebBrowser3)
        Me.ClientPanel.Controls.Add(Me.WebBrowser2)
        Me.ClientPanel.Controls.Add(Me.WebBrowser1)
        Me.ClientPanel.Controls.Add(Me.WebBrowser8)
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 152)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(872, 407)
        Me.ClientPanel.TabIndex = 2
        '
        'down
        '
        Me.down.Location = New System.Drawing.Point(258, 58)
        Me.down.MinimumSize = New System.Drawing.Size(20, 20)
        Me.down.Name = "down"
        Me.down.Size = New System.Drawing.Size(424, 22)
        Me.down.TabIndex = 11
        Me.down.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(451, 98)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(276, 133)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.Visible = False
        '
        'WebBrowser7
        '
        Me.WebBrowser7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser7.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser7.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser7.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser7.Name = "WebBrowser7"
        Me.WebBrowser7.ScriptErrorsSuppressed = True
        Me.WebBrowser7.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser7.TabIndex = 6
        '
        'WebBrowser6
        '
        Me.WebBrowser6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser6.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser6.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser6.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser6.Name = "WebBrowser6"
        Me.WebBrowser6.ScriptErrorsSuppressed = True
        Me.WebBrowser6.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser6.TabIndex = 5
        '
        'WebBrowser5
        '
        Me.WebBrowser5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser5.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser5.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser5.Name = "WebBrowser5"
        Me.WebBrowser5.ScriptErrorsSuppressed = True
        Me.WebBrowser5.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser5.TabIndex = 4
        '
        'WebBrowser4
        '
        Me.WebBrowser4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser4.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser4.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser4.Name = "WebBrowser4"
        Me.WebBrowser4.ScriptErrorsSuppressed = True
        Me.WebBrowser4.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser4.TabIndex = 3
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser3.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser3.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.ScriptErrorsSuppressed = True
        Me.WebBrowser3.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser3.TabIndex = 2
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser2.TabIndex = 1
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser1.TabIndex = 0
        '
        'WebBrowser8
        '
        Me.WebBrowser8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser8.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser8.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser8.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser8.Name = "WebBrowser8"
        Me.WebBrowser8.ScriptErrorsSuppressed = True
        Me.WebBrowser8.Size = New System.Drawing.Size(872, 407)
        Me.WebBrowser8.TabIndex = 8
        '
        'tz2
        '
        Me.tz2.Edit = Me.RepositoryItemTextEdit1
        Me.tz2.Id = 16
        Me.tz2.Name = "tz2"
        '
        'zxshang2
        '
        Me.zxshang2.Caption = "     上一页     "
        Me.zxshang2.Enabled = False
        Me.zxshang2.Id = 5
        Me.zxshang2.Name = "zxshang2"
        '
        'zxxia2
        '
        Me.zxxia2.Caption = "     下一页     "
        Me.zxxia2.Enabled = False
        Me.zxxia2.Id = 6
        Me.zxxia2.Name = "zxxia2"
        '
        'fsxia2
        '
        Me.fsxia2.Caption = "     下一页     "
        Me.fsxia2.Enabled = False
        Me.fsxia2.Id = 9
        Me.fsxia2.Name = "fsxia2"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "       首页      "
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(668, 105)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 22)
        Me.TextBox4.TabIndex = 20
        Me.TextBox4.Text = resources.GetString("TextBox4.Text")
        Me.TextBox4.Visible = False
        '
        'DefaultBarAndDockingController1
        '
        Me.DefaultBarAndDockingController1.Controller.PaintStyleName = "OfficeXP"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Black"
        Me.DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        '
        'WebBrowser9
        '
        Me.WebBrowser9.Location = New System.Drawing.Point(745, 55)
        Me.WebBrowser9.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser9.Name = "WebBrowser9"
        Me.WebBrowser9.ScriptErrorsSuppressed = True
        Me.WebBrowser9.ScrollBarsEnabled = False
        Me.WebBrowser9.Size = New System.Drawing.Size(119, 20)
        Me.WebBrowser9.TabIndex = 17
        Me.WebBrowser9.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Image = My.Resources.Resources.LB1
        Me.Label1.Location = New System.Drawing.Point(537, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Image = My.Resources.Resources.LB2
        Me.Label2.Location = New System.Drawing.Point(537, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 14)
        Me.Label2.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Image = My.Resources.Resources.LB3
        Me.Label3.Location = New System.Drawing.Point(537, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 14)
        Me.Label3.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Image = My.Resources.Resources.LBB4
        Me.Label4.Location = New System.Drawing.Point(537, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 14)
        Me.Label4.TabIndex = 32
        '
        'ad
        '
        Me.ad.Enabled = True
        Me.ad.Interval = 10000
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'RibbonForm1
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 583)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.WebBrowser9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "RibbonForm1"
        Me.Opacity = 0.0R
        Me.Ribbon = Me.RibbonControl
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "魔兽地图下载工具2.1正式版"
        Me.TopMost = True
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
