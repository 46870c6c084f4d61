<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tz = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.xinwen = New System.Windows.Forms.TextBox
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.XtraTabPage9 = New DevExpress.XtraTab.XtraTabPage
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.bzxia = New DevExpress.XtraEditors.SimpleButton
        Me.bzshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser6 = New System.Windows.Forms.WebBrowser
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.jsxia = New DevExpress.XtraEditors.SimpleButton
        Me.jshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser5 = New System.Windows.Forms.WebBrowser
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.tdxia = New DevExpress.XtraEditors.SimpleButton
        Me.tdshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser4 = New System.Windows.Forms.WebBrowser
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.dkxia = New DevExpress.XtraEditors.SimpleButton
        Me.dkshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.fsxia = New DevExpress.XtraEditors.SimpleButton
        Me.fsshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.zxxia = New DevExpress.XtraEditors.SimpleButton
        Me.zxshang = New DevExpress.XtraEditors.SimpleButton
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.jilu = New System.Windows.Forms.TextBox
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.WebBrowser7 = New System.Windows.Forms.WebBrowser
        Me.xxk = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage7.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.xxk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xxk.SuspendLayout()
        Me.XtraTabPage8.SuspendLayout()
        Me.SuspendLayout()
        '
        'tz
        '
        Me.tz.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tz.Location = New System.Drawing.Point(5, 515)
        Me.tz.Multiline = True
        Me.tz.Name = "tz"
        Me.tz.ReadOnly = True
        Me.tz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tz.Size = New System.Drawing.Size(983, 58)
        Me.tz.TabIndex = 3
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(765, 528)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(200, 38)
        Me.TextBox6.TabIndex = 0
        '
        'xinwen
        '
        Me.xinwen.Location = New System.Drawing.Point(676, 537)
        Me.xinwen.Name = "xinwen"
        Me.xinwen.Size = New System.Drawing.Size(47, 21)
        Me.xinwen.TabIndex = 1
        '
        'MarqueeProgressBarControl1
        '
        Me.MarqueeProgressBarControl1.EditValue = 0
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(5, 574)
        Me.MarqueeProgressBarControl1.Name = "MarqueeProgressBarControl1"
        Me.MarqueeProgressBarControl1.Properties.MarqueeAnimationSpeed = 70
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(985, 25)
        Me.MarqueeProgressBarControl1.TabIndex = 4
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(540, 539)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 21)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "<table width=""772"" border=""0"" cellpadding=""0"" cellspacing=""0"" bordercolor=""#EFEF" & _
            "EF"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    <th width=""102"" scope=""col"">"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Enabled = False
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 55)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(59, 23)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "下一页"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Enabled = False
        Me.SimpleButton2.Location = New System.Drawing.Point(5, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(59, 23)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "上一页"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Enabled = False
        Me.SimpleButton3.Location = New System.Drawing.Point(5, 55)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(59, 23)
        Me.SimpleButton3.TabIndex = 1
        Me.SimpleButton3.Text = "下一页"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Enabled = False
        Me.SimpleButton4.Location = New System.Drawing.Point(5, 26)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(59, 23)
        Me.SimpleButton4.TabIndex = 0
        Me.SimpleButton4.Text = "上一页"
        '
        'XtraTabPage9
        '
        Me.XtraTabPage9.Name = "XtraTabPage9"
        Me.XtraTabPage9.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage9.Text = "   地图详情   "
        '
        'XtraTabPage7
        '
        Me.XtraTabPage7.Controls.Add(Me.GroupControl6)
        Me.XtraTabPage7.Controls.Add(Me.WebBrowser6)
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage7.Text = "   标准战役   "
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.bzxia)
        Me.GroupControl6.Controls.Add(Me.bzshang)
        Me.GroupControl6.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl6.TabIndex = 4
        Me.GroupControl6.Text = " 第1页"
        '
        'bzxia
        '
        Me.bzxia.Enabled = False
        Me.bzxia.Location = New System.Drawing.Point(5, 55)
        Me.bzxia.Name = "bzxia"
        Me.bzxia.Size = New System.Drawing.Size(59, 23)
        Me.bzxia.TabIndex = 1
        Me.bzxia.Text = "下一页"
        '
        'bzshang
        '
        Me.bzshang.Enabled = False
        Me.bzshang.Location = New System.Drawing.Point(5, 26)
        Me.bzshang.Name = "bzshang"
        Me.bzshang.Size = New System.Drawing.Size(59, 23)
        Me.bzshang.TabIndex = 0
        Me.bzshang.Text = "上一页"
        '
        'WebBrowser6
        '
        Me.WebBrowser6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser6.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser6.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser6.Name = "WebBrowser6"
        Me.WebBrowser6.ScriptErrorsSuppressed = True
        Me.WebBrowser6.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser6.TabIndex = 0
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.GroupControl5)
        Me.XtraTabPage6.Controls.Add(Me.WebBrowser5)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage6.Text = "   角色扮演   "
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.jsxia)
        Me.GroupControl5.Controls.Add(Me.jshang)
        Me.GroupControl5.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl5.TabIndex = 4
        Me.GroupControl5.Text = " 第1页"
        '
        'jsxia
        '
        Me.jsxia.Enabled = False
        Me.jsxia.Location = New System.Drawing.Point(5, 55)
        Me.jsxia.Name = "jsxia"
        Me.jsxia.Size = New System.Drawing.Size(59, 23)
        Me.jsxia.TabIndex = 1
        Me.jsxia.Text = "下一页"
        '
        'jshang
        '
        Me.jshang.Enabled = False
        Me.jshang.Location = New System.Drawing.Point(5, 26)
        Me.jshang.Name = "jshang"
        Me.jshang.Size = New System.Drawing.Size(59, 23)
        Me.jshang.TabIndex = 0
        Me.jshang.Text = "上一页"
        '
        'WebBrowser5
        '
        Me.WebBrowser5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser5.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser5.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser5.Name = "WebBrowser5"
        Me.WebBrowser5.ScriptErrorsSuppressed = True
        Me.WebBrowser5.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser5.TabIndex = 0
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.GroupControl4)
        Me.XtraTabPage5.Controls.Add(Me.WebBrowser4)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage5.Text = "   TD塔类   "
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.tdxia)
        Me.GroupControl4.Controls.Add(Me.tdshang)
        Me.GroupControl4.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl4.TabIndex = 4
        Me.GroupControl4.Text = " 第1页"
        '
        'tdxia
        '
        Me.tdxia.Enabled = False
        Me.tdxia.Location = New System.Drawing.Point(5, 55)
        Me.tdxia.Name = "tdxia"
        Me.tdxia.Size = New System.Drawing.Size(59, 23)
        Me.tdxia.TabIndex = 1
        Me.tdxia.Text = "下一页"
        '
        'tdshang
        '
        Me.tdshang.Enabled = False
        Me.tdshang.Location = New System.Drawing.Point(5, 26)
        Me.tdshang.Name = "tdshang"
        Me.tdshang.Size = New System.Drawing.Size(59, 23)
        Me.tdshang.TabIndex = 0
        Me.tdshang.Text = "上一页"
        '
        'WebBrowser4
        '
        Me.WebBrowser4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser4.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser4.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser4.Name = "WebBrowser4"
        Me.WebBrowser4.ScriptErrorsSuppressed = True
        Me.WebBrowser4.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser4.TabIndex = 0
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.GroupControl3)
        Me.XtraTabPage4.Controls.Add(Me.WebBrowser3)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage4.Text = "   对抗地图   "
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.dkxia)
        Me.GroupControl3.Controls.Add(Me.dkshang)
        Me.GroupControl3.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl3.TabIndex = 4
        Me.GroupControl3.Text = " 第1页"
        '
        'dkxia
        '
        Me.dkxia.Enabled = False
        Me.dkxia.Location = New System.Drawing.Point(5, 55)
        Me.dkxia.Name = "dkxia"
        Me.dkxia.Size = New System.Drawing.Size(59, 23)
        Me.dkxia.TabIndex = 1
        Me.dkxia.Text = "下一页"
        '
        'dkshang
        '
        Me.dkshang.Enabled = False
        Me.dkshang.Location = New System.Drawing.Point(5, 26)
        Me.dkshang.Name = "dkshang"
        Me.dkshang.Size = New System.Drawing.Size(59, 23)
        Me.dkshang.TabIndex = 0
        Me.dkshang.Text = "上一页"
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser3.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser3.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.ScriptErrorsSuppressed = True
        Me.WebBrowser3.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser3.TabIndex = 0
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage3.Controls.Add(Me.WebBrowser2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage3.Text = "   防守地图   "
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.fsxia)
        Me.GroupControl2.Controls.Add(Me.fsshang)
        Me.GroupControl2.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl2.TabIndex = 3
        Me.GroupControl2.Text = " 第1页"
        '
        'fsxia
        '
        Me.fsxia.Enabled = False
        Me.fsxia.Location = New System.Drawing.Point(5, 55)
        Me.fsxia.Name = "fsxia"
        Me.fsxia.Size = New System.Drawing.Size(59, 23)
        Me.fsxia.TabIndex = 1
        Me.fsxia.Text = "下一页"
        '
        'fsshang
        '
        Me.fsshang.Enabled = False
        Me.fsshang.Location = New System.Drawing.Point(5, 26)
        Me.fsshang.Name = "fsshang"
        Me.fsshang.Size = New System.Drawing.Size(59, 23)
        Me.fsshang.TabIndex = 0
        Me.fsshang.Text = "上一页"
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser2.TabIndex = 0
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage2.Controls.Add(Me.WebBrowser1)
        Me.XtraTabPage2.Controls.Add(Me.jilu)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage2.Text = "   最新地图   "
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.zxxia)
        Me.GroupControl1.Controls.Add(Me.zxshang)
        Me.GroupControl1.Location = New System.Drawing.Point(890, 395)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(69, 82)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = " 第1页"
        '
        'zxxia
        '
        Me.zxxia.Enabled = False
        Me.zxxia.Location = New System.Drawing.Point(5, 55)
        Me.zxxia.Name = "zxxia"
        Me.zxxia.Size = New System.Drawing.Size(59, 23)
        Me.zxxia.TabIndex = 1
        Me.zxxia.Text = "下一页"
        '
        'zxshang
        '
        Me.zxshang.Enabled = False
        Me.zxshang.Location = New System.Drawing.Point(5, 26)
        Me.zxshang.Name = "zxshang"
        Me.zxshang.Size = New System.Drawing.Size(59, 23)
        Me.zxshang.TabIndex = 0
        Me.zxshang.Text = "上一页"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(978, 480)
        Me.WebBrowser1.TabIndex = 1
        '
        'jilu
        '
        Me.jilu.Location = New System.Drawing.Point(697, 86)
        Me.jilu.Name = "jilu"
        Me.jilu.Size = New System.Drawing.Size(100, 29)
        Me.jilu.TabIndex = 0
        Me.jilu.WordWrap = False
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.WebBrowser7)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(983, 485)
        Me.XtraTabPage1.Text = "      首页      "
        '
        'WebBrowser7
        '
        Me.WebBrowser7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser7.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser7.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser7.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser7.Name = "WebBrowser7"
        Me.WebBrowser7.ScriptErrorsSuppressed = True
        Me.WebBrowser7.Size = New System.Drawing.Size(983, 485)
        Me.WebBrowser7.TabIndex = 0
        '
        'xxk
        '
        Me.xxk.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xxk.Location = New System.Drawing.Point(4, 4)
        Me.xxk.Name = "xxk"
        Me.xxk.SelectedTabPage = Me.XtraTabPage1
        Me.xxk.Size = New System.Drawing.Size(985, 510)
        Me.xxk.TabIndex = 0
        Me.xxk.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8, Me.XtraTabPage9})
        '
        'XtraTabPage8
        '
        Me.XtraTabPage8.Controls.Add(Me.TextBox1)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Size = New System.Drawing.Size(978, 480)
        Me.XtraTabPage8.Text = "   地图搜索   "
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(565, 117)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 29)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        Me.TextBox1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 599)
        Me.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.Controls.Add(Me.xinwen)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.xxk)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.tz)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "魔兽地图下载工具2.0"
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage7.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.xxk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xxk.ResumeLayout(False)
        Me.XtraTabPage8.ResumeLayout(False)
        Me.XtraTabPage8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tz As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents xinwen As System.Windows.Forms.TextBox
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabPage9 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents bzxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bzshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser6 As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents jsxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents jshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser5 As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tdxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tdshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dkxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dkshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents fsxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents fsshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents zxxia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents zxshang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents jilu As System.Windows.Forms.TextBox
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents WebBrowser7 As System.Windows.Forms.WebBrowser
    Friend WithEvents xxk As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
