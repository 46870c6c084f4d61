' Downloads web pages as text, cuts text out between two markers, and starts a background thread
' after the splash screen appears. It also switches which embedded browser is visible when the
' user clicks a ribbon page. Tool_Top_Click records the current category in dangqianfenlei, so
' clicking the page that is already selected does not rebuild the view. Load posts the thread
' start through BeginInvoke, and 界面 lets that thread run control changes back on the window's
' thread.
Imports DevExpress
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository

Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function LobDotCn(ByVal url_Link As String, ByVal IsGb2312 As Boolean) As String
        ' Any failing step is skipped, so a bad URL or network error returns whatever temp holds,
        ' which is Nothing if no text was read.
        On Error Resume Next
        ' DoEvents is only pumped on the window's thread; calls from the worker thread skip it.
        If Not InvokeRequired Then Application.DoEvents()
        Dim GetHtml As Object
        Dim ResponseBody As Object
        Dim temp As String
        GetHtml = CreateObject("Microsoft.XMLHttp")
        ' The False argument makes the request synchronous, so Send blocks until the whole
        ' response has arrived.
        GetHtml.Open("GET", url_Link, False)
        GetHtml.Send()
        If IsGb2312 = True Then
            ResponseBody = GetHtml.ResponseBody
            ' The raw bytes are decoded with the system's default code page, so GB2312 text reads
            ' correctly only where that is the default.
            temp = System.Text.Encoding.Default.GetString(ResponseBody)
        Else
            ' ResponseText relies on the request object's own charset handling instead of the
            ' default code page.
            ResponseBody = GetHtml.ResponseText
            temp = ResponseBody.ToString
        End If
        GetHtml = Nothing
        Return temp
    End Function
    Public Function GetString(ByVal PostString As String, ByVal StartString As String, ByVal EndString As String) As String
        Dim StartPos, EndPos As Integer
        If Not InvokeRequired Then Application.DoEvents()
        StartPos = InStr(PostString, StartString)
        ' The end marker is searched only after the start marker. For "a[bc]d" with "[" and "]":
        ' StartPos 2, EndPos 5, and Mid from 3 for 5-2-1=2 characters gives "bc".
        EndPos = InStr(StartPos + Len(StartString), PostString, EndString)
        If StartPos <> 0 And EndPos <> 0 Then
            GetString = Mid(PostString, StartPos + Len(StartString), EndPos - StartPos - Len(StartString))
        Else
            ' A missing start or end marker gives an empty string, never Nothing.
            GetString = ""
        End If
    End Function
    Private Sub RibbonForm1_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SplashScreen1.Show()

        Dim jiazai As New System.Threading.Thread(AddressOf kaishi) '定义个线程
        ' Started from the message queue, once the window has recorded its thread: under Mono, Load comes first.
        Me.BeginInvoke(New MethodInvoker(AddressOf jiazai.Start))  '开始线程

    End Sub

    ''' <summary>Runs a change to the window's controls on the window's own thread.</summary>
    Private Sub 界面(ByVal gai As MethodInvoker)
        ' Invoke blocks the calling thread until the delegate has finished on the window's thread.
        Invoke(gai)
    End Sub

    Private WithEvents ad As Timer
    Private Sub 官方()

        ' The rename runs only while the page still has its first title, so RibbonPageGroup10 is
        ' shown on the first switch only.
        If RibbonPage9.Text = "官方公告" Then
            RibbonPage9.Text = "地图详情"
            RibbonPageGroup10.Visible = True
        End If
        WebBrowser9.Visible = True
    End Sub
    Private Sub Tool_Top_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonControl.Click

        If RibbonControl.SelectedPage.Text = "最新地图" Then
            ' Reselecting the same category leaves the current browser as it is.
            If dangqianfenlei <> "1" Then

                下载地址关闭()
                隐藏web()
                WebBrowser1.Visible = True
                官方()
            End If
            dangqianfenlei = "1"
        End If
        If RibbonControl.SelectedPage.Text = "防守地图" Then
            If dangqianfenlei <> "2" Then

                下载地址关闭()
                隐藏web()
                WebBrowser2.Visible = True
                官方()
            End If
            dangqianfenlei = "2"
        End If

        If RibbonControl.SelectedPage.Text = "对抗地图" Then
            If dangqianfenlei <> "3" Then

                下载地址关闭()
                隐藏web()
                WebBrowser3.Visible = True
                官方()
            End If
            dangqianfenlei = "3"
        End If
        If RibbonControl.SelectedPage.Text = "TD塔类" Then
            If dangqianfenlei <> "4" Then

                下载地址关闭()
                隐藏web()
                WebBrowser4.Visible = True
                官方()
            End If
            dangqianfenlei = "4"
        End If
        If RibbonControl.SelectedPage.Text = "角色扮演" Then
            If dangqianfenlei <> "5" Then

                下载地址关闭()
                隐藏web()
                WebBrowser5.Visible = True
                官方()
            End If
            dangqianfenlei = "5"
        End If
        If RibbonControl.SelectedPage.Text = "标准战役" Then
            If dangqianfenlei <> "6" Then

                下载地址关闭()
                隐藏web()
                WebBrowser6.Visible = True
                官方()
            End If
            dangqianfenlei = "6"
        End If


        ' The search page does not check or set dangqianfenlei, so every click here hides the other browsers
        ' again.
        If RibbonControl.SelectedPage.Text = "地图搜索" Then

            隐藏web()
            WebBrowser8.Visible = True
            官方()

        End If

        If RibbonControl.SelectedPage.Text = "地图详情" Then


        End If


    End Sub
    ''' <summary>
    ''' WithEvents is what lets Tool_Top_Click bind to this control's Click event through Handles.
    ''' </summary>
    Public WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl


End Class
