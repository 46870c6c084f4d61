''' <summary>
''' The splash that RibbonForm1 shows while its first load runs; the fade-in closes it.
''' </summary>
Public Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ClientSize = New System.Drawing.Size(360, 120)
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "魔兽地图下载工具正在加载数据，请稍候...", .Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.MiddleCenter})
    End Sub
End Class
