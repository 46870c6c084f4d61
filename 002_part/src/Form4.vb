Imports System.Threading

Public Class Form4
    ''' <summary>
    ''' Shared full path of the file being downloaded. xiazaifun sets it before the transfer starts,
    ''' and daxiao reads that file's length on every Timer1 tick.
    ''' </summary>
    Public Shared fpath As String
    ''' <summary>
    ''' Byte length seen at the previous Timer1 tick. daxiao subtracts it from the current length to
    ''' get the bytes added since then, and jishikaishi resets it to 0.
    ''' </summary>
    Public dangqian As Long = 0
    Public fsize As Long
    ''' <summary>
    ''' s1 to s5 hold the last five per-tick byte deltas, with s1 the newest. Until five ticks have
    ''' passed, the zeroed older slots pull the average down: a first delta of 5000 shows as 1000.
    ''' </summary>
    Public s1 As Integer
    Public s2 As Integer
    Public s3 As Integer
    Public s4 As Integer
    Public s5 As Integer
    ''' <summary>
    ''' Counter advanced once per Timer2 tick. It appears in the running status text and in the
    ''' final "finished" message.
    ''' </summary>
    Public miao As Integer = 0
    ''' <summary>
    ''' Total length taken from the response's ContentLength. WebResponse reports -1 when the server
    ''' sends no length, and daxiao then clamps the progress value to 0.
    ''' </summary>
    Public zongdaxiao As Long
    Private timerClose As System.Threading.Timer

    Public Delegate Sub MyInvoke()

    ''' <summary>
    ''' Returns the text between the first StartString and the next EndString after it, or "" when
    ''' either is missing. For "Title[Map]" with "Title[" and "]": kaishi=1, the search starts at 7,
    ''' jieds=10, and Mid takes 10-1-6=3 characters, giving "Map".
    ''' </summary>
    Public Function GetString(ByVal PostString As String, ByVal StartString As String, ByVal EndString As String) As String
        ' Pumps pending window messages before parsing, so this must run on the UI thread.
        Application.DoEvents()
        Dim jieds As Integer
        Dim kaishi As Integer = InStr(PostString, StartString)
        jieds = InStr(kaishi + Len(StartString), PostString, EndString)
        If kaishi <> 0 And jieds <> 0 Then
            GetString = Mid(PostString, kaishi + Len(StartString), jieds - kaishi - Len(StartString))
        Else
            GetString = ""
        End If
    End Function
    ''' <summary>
    ''' Timer1 drives progress sampling. It is enabled by jishikaishi and disabled by jishijieshu
    ''' and by the finally block in xiazaifun.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        daxiao()
    End Sub
    ''' <summary>
    ''' Reads downurl.ini for the title and URL, derives the file name, consumes the file, then
    ''' restores saved settings from data.ini. If Auto was saved as True, it starts the download at
    ''' once.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Without downurl.ini the form shows an error and closes immediately.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\downurl.ini") = False Then
                MessageBox.Show("未找到配置文件", "请不要单独运行", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Me.Close()
                Exit Sub
            End If
            shujuchunfang.Text = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\downurl.ini")
            ' Values are stored as Key[value] anywhere in the text; a missing key leaves the field
            ' empty.
            Me.Text = GetString(shujuchunfang.Text, "Title[", "]")
            TextBox10.Text = GetString(shujuchunfang.Text, "DownUrl[", "]")


            TextBox2.Text = Replace(TextBox10.Text, "http://", "")
            TextBox2.Text = Replace(TextBox2.Text, "/", "")
            TextBox2.Text = Replace(TextBox2.Text, "\", "")
            TextBox2.Text = Replace(TextBox2.Text, "?", "")
            TextBox2.Text = Replace(TextBox2.Text, "<", "")
            TextBox2.Text = Replace(TextBox2.Text, ">", "")
            TextBox2.Text = Replace(TextBox2.Text, ":", "")
            TextBox2.Text = Replace(TextBox2.Text, "*", "")
            TextBox2.Text = Replace(TextBox2.Text, "|", "")
            TextBox2.Text = Replace(TextBox2.Text, "=", "")
            TextBox2.Text = Replace(TextBox2.Text, "&", "")
            TextBox2.Text = Replace(TextBox2.Text, "war3", "")
            TextBox2.Text = Replace(TextBox2.Text, "203.0.113.43", "")
            TextBox2.Text = Replace(TextBox2.Text, "203.0.113.10", "")
            TextBox2.Text = Replace(TextBox2.Text, "down.uuu9.com", "")
            Me.Opacity = 1.0
            ' Setting TopMost on and then off raises the window above others once without keeping
            ' it pinned there.
            Me.TopMost = True
            Me.TopMost = False
            ' Deleting the file makes each downurl.ini serve a single launch; opening the form
            ' again without a new one reaches the missing-file message.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\downurl.ini")
            ' A missing or unreadable data.ini only skips restoring settings; the form still
            ' opens.
            Try
                Dim ntext As String = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\data.ini")
                Dim auto As String = GetString(ntext, "Auto[", "]")
                Dim exit1 As String = GetString(ntext, "Exit[", "]")
                TextBox1.Text = GetString(ntext, "Directory[", "]")
                TextBox5.Text = GetString(ntext, "Jy[", "]")
                ' Each Checked assignment fires its CheckedChanged handler, which rewrites
                ' data.ini from the controls. ntext was already read, so the restore reads no
                ' overwritten values.
                If exit1 = "True" Then CheckBox2.Checked = True
                If auto = "True" Then
                    CheckBox1.Checked = True
                    ' The download starts here, before Top and Jysz are restored. The worker reads
                    ' CheckBox4 only after the transfer ends.
                    Button3_Click(e, e)
                End If
                Dim top1 As String = GetString(ntext, "Top[", "]")
                If top1 = "True" Then CheckBox3.Checked = True : Me.TopMost = True
                Dim Jysz As String = GetString(ntext, "Jysz[", "]")
                If Jysz = "True" Then CheckBox4.Checked = True
            Catch ex1 As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes TextBox2 from the current TextBox10 using the same replacement chain as
    ''' Form4_Load.
    ''' </summary>
    Private Sub shujudel()
        TextBox2.Text = Replace(TextBox10.Text, "http://", "")
        TextBox2.Text = Replace(TextBox2.Text, "/", "")
        TextBox2.Text = Replace(TextBox2.Text, "\", "")
        TextBox2.Text = Replace(TextBox2.Text, "?", "")
        TextBox2.Text = Replace(TextBox2.Text, "<", "")
        TextBox2.Text = Replace(TextBox2.Text, ">", "")
        TextBox2.Text = Replace(TextBox2.Text, ":", "")
        TextBox2.Text = Replace(TextBox2.Text, "*", "")
        TextBox2.Text = Replace(TextBox2.Text, "|", "")
        TextBox2.Text = Replace(TextBox2.Text, "=", "")
        TextBox2.Text = Replace(TextBox2.Text, "&", "")
        TextBox2.Text = Replace(TextBox2.Text, "war3", "")
        TextBox2.Text = Replace(TextBox2.Text, "203.0.113.43", "")
        TextBox2.Text = Replace(TextBox2.Text, "203.0.113.10", "")
        TextBox2.Text = Replace(TextBox2.Text, "down.uuu9.com", "")
    End Sub
    ''' <summary>
    ''' Runs on the worker thread started by Button3_Click. It saves settings, reads the length,
    ''' starts the timers, downloads while blocking, then optionally runs the updater, extracts the
    ''' archive and closes. Every control change goes through jiemian.
    ''' </summary>
    Public Sub xiazaifun()
        Try


            ' Writes the same six Key[value] lines that Form4_Load parses, so the chosen directory
            ' is saved even when no checkbox changed.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)


            My.Computer.FileSystem.CreateDirectory(TextBox1.Text)
            ' TextBox1 ends in "\" when picked with Button1, so the prefixed name lands inside the
            ' folder. A typed path without the backslash joins the prefix onto the folder name
            ' instead.
            fpath = TextBox1.Text & "dralarex.org提供下载_" & TextBox2.Text
            jiemian(Sub() TextBox3.Text = fpath)

            jiemian(Sub() Label4.Text = "保存路径：")


            jiemian(Sub() zt.Text = "正在获取文件大小...")
            Dim request As System.Net.WebRequest
            ' This separate request is made only to read ContentLength. Its response is closed
            ' before WebClient opens its own connection.
            request = System.Net.WebRequest.Create(TextBox10.Text)
            Dim response As System.Net.WebResponse = request.GetResponse
            zongdaxiao = response.ContentLength
            response.Close()
            jiemian(Sub() Label1.Text = "文件大小：" & danwei(zongdaxiao))
            jiemian(Sub() zt.Text = "开始下载文件...")

            ' BeginInvoke does not wait. The timers are started on the UI thread while this thread
            ' goes straight on into the blocking DownloadFile.
            Dim shikaishi As New MyInvoke(AddressOf jishikaishi)
            Me.BeginInvoke(shikaishi)
            Dim fr As New Net.WebClient()
            ' Blocks until the whole body is written to fpath; meanwhile daxiao polls the growing
            ' file.
            fr.DownloadFile(TextBox10.Text, fpath)
            jiemian(Sub() Label2.Text = "已经下载：" & danwei(zongdaxiao))
            jiemian(Sub() ProgressBar1.Value = 100)
            ' miao is read while Timer2 may still be running, because jishijieshu is only queued
            ' after this line.
            Dim news As String = "文件下载结束，共用时 " & miao & " 秒"
            jiemian(Sub() zt.Text = news)
            Dim shijieshu As New MyInvoke(AddressOf jishijieshu)

            Me.BeginInvoke(shijieshu)
            jiemian(Sub() Label3.Text = "下载完成")
            jiemian(Sub() ProgressBar1.Value = ProgressBar1.Maximum)
            ' When panduan holds "gengxin", the updater executable in the startup folder is
            ' launched after the download.
            If panduan.Text = "gengxin" Then
                Shell("""" & Application.StartupPath & "\dralarex.org提供下载_更新.exe""")
            End If
            If CheckBox4.Checked = True Then
                ' The batch uses 7z x with -aos, which skips files that already exist. It extracts
                ' only entries matching *.w3? into the TextBox5 folder, then deletes the archive.
                Dim batArchive As String = BatchQuoted(TextBox1.Text & "dralarex.org提供下载_" & TextBox2.Text)
                Dim batTarget As String = BatchQuoted(TextBox5.Text)
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\7z.bat", "@echo off" & vbCrLf & "cls" & vbCrLf & "title 自动解压地图文件" & vbCrLf & "7-Zip\7z x -aos " & batArchive & " -o" & batTarget & " *.w3?" & vbCrLf & "del /q/s/f " & batArchive, False, System.Text.Encoding.Default)
                Shell("""" & Application.StartupPath & "\7z.bat""")
            End If
            If CheckBox2.Checked = True Then
                ' Close has to run on the UI thread, so it is passed through jiemian like the
                ' other control changes.
                jiemian(AddressOf Me.Close)
            End If
        Catch ex1 As Exception
            ' This is nested because jiemian itself throws if the form no longer has a window
            ' handle.
            Try
                jiemian(Sub() zt.Text = ex1.Message)
                jiemian(Sub() zt.ForeColor = Color.Red)
            Catch ex11 As Exception

            End Try

        Finally
            ' Runs after success, failure or the close request. It re-enables the controls
            ' disabled in Button3_Click and stops both timers.
            jiemian(Sub()
                        Button3.Enabled = True
                        Button1.Enabled = True
                        TextBox1.Enabled = True
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        TextBox2.Enabled = True
                        TextBox5.Enabled = True
                        Button2.Enabled = True
                    End Sub)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a change to the window's controls on the window's own thread, and waits for it. Not Invoke:
    ''' under Mono, Invoke runs it on the calling thread until the window has recorded its own, after Load.
    ''' </summary>
    Private Sub jiemian(ByVal gai As MyInvoke)
        Me.EndInvoke(Me.BeginInvoke(gai))
    End Sub
    ''' <summary>
    ''' Removes double quotes and line breaks, which would split or end the batch argument, and
    ''' doubles % so cmd keeps it literal. For example, C:\100%\ becomes "C:\100%%\".
    ''' </summary>
    Private Shared Function BatchQuoted(ByVal value As String) As String
        Dim text As String = value.Replace(Chr(34), "").Replace(vbCr, "").Replace(vbLf, "").Replace("%", "%%")
        Return Chr(34) & text & Chr(34)
    End Function
    ''' <summary>
    ''' Queued to the UI thread by xiazaifun. Clearing the counters keeps a second download from
    ''' inheriting the first one's speed history and elapsed count.
    ''' </summary>
    Public Sub jishikaishi()
        miao = 0 : dangqian = 0 : s1 = 0 : s2 = 0 : s3 = 0 : s4 = 0 : s5 = 0
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub
    Public Sub jishijieshu()
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs on the UI thread at each Timer1 tick. Until the file exists it changes nothing.
    ''' </summary>
    Public Sub daxiao()
        Try

            Dim fileInfo As System.IO.FileInfo
            fileInfo = New System.IO.FileInfo(fpath)
            Dim ktime As Double

            If fileInfo.Exists Then
                fsize = fileInfo.Length
                Label2.Text = "已经下载：" & danwei(fsize)
                s5 = s4
                s4 = s3
                s3 = s2
                s2 = s1
                ' Bytes added since the previous tick.
                s1 = fsize - dangqian
                ' The Double average is rounded when stored into a Long. Deltas of 3,0,0,0,0 give
                ' 0.6, which rounds to 1.
                Dim avgSpeed As Long = (s1 + s2 + s3 + s4 + s5) / 5
                Label3.Text = "下载速度：" & danwei(avgSpeed) & "/S"
                dangqian = fsize
                ' Scales fsize to the bar's range. With Maximum 100 and a total of 2,000,000, a
                ' 500,000-byte file gives 500000/20000 = 25. FormatNumber rounds to a whole
                ' number, and the result is converted back to Double.
                ktime = FormatNumber(fsize / (zongdaxiao / ProgressBar1.Maximum), 0)
                If ktime > ProgressBar1.Maximum Then ktime = ProgressBar1.Maximum
                If ktime < 0 Then ktime = 0
                ProgressBar1.Value = ktime
            End If
        Catch ex As Exception
            Try
                zt.Text = ex.Message
                zt.ForeColor = Color.Red
            Catch ex1 As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Shows MB with one decimal only above 1024 KB, otherwise whole KB. 1,572,864 bytes is 1536
    ''' KB, shown as 1.5MB, while exactly 1,048,576 bytes stays in KB.
    ''' </summary>
    Public Function danwei(ByVal daxiaos As Long) As String
        If (daxiaos / 1024) > 1024 Then danwei = FormatNumber(daxiaos / 1024 / 1024, 1) & "MB" Else danwei = FormatNumber(daxiaos / 1024, 0) & "KB"
    End Function
    ''' <summary>
    ''' Every checkbox change and folder pick rewrites all six keys from the current controls.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)

    End Sub

    ''' <summary>
    ''' The trailing "\" lets xiazaifun append the file name directly.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            TextBox1.Text = FolderBrowserDialog1.SelectedPath & "\"
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Counts Timer2 ticks for the running status text.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        miao = miao + 1
        zt.Text = "正在下载文件，已经用时" & miao & "秒..."
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)
    End Sub

    ''' <summary>
    ''' Checks that a directory and a URL are set, then starts xiazaifun on a new thread. The inputs
    ''' stay disabled until that method's finally block re-enables them.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            zt.ForeColor = Color.Black
            If TextBox1.Text = "" Then MsgBox("请指定下载目录", MsgBoxStyle.Exclamation) : Exit Sub
            If TextBox10.Text = "" Then MsgBox("获取下载地址失败。", MsgBoxStyle.Exclamation) : Exit Sub
            ProgressBar1.Value = 0
            Dim xiazaid As New Thread(AddressOf xiazaifun)
            xiazaid.Start()
            Button3.Enabled = False
            TextBox1.Enabled = False
            Button1.Enabled = False
            TextBox2.Enabled = False
            TextBox5.Enabled = False
            Button2.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

    ''' <summary>
    ''' Double-clicking copies the URL to the clipboard; a clipboard failure is reported instead of
    ''' thrown.
    ''' </summary>
    Private Sub TextBox10_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox10.MouseDoubleClick
        Try
            Clipboard.SetText(TextBox10.Text)
            MsgBox("复制成功！下载地址:" & vbCrLf & TextBox10.Text, MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("访问剪切板失败", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The Top setting is saved and applied to the window immediately.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)
        If CheckBox3.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    Private Sub Form4_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Picks the extraction folder used by the 7-Zip batch in xiazaifun.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            TextBox5.Text = FolderBrowserDialog1.SelectedPath & "\"
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\data.ini", "Directory[" & TextBox1.Text & "]" & vbCrLf & "Auto[" & CheckBox1.Checked.ToString & "]" & vbCrLf & "Exit[" & CheckBox2.Checked.ToString & "]" & vbCrLf & "Top[" & CheckBox3.Checked.ToString & "]" & vbCrLf & "Jy[" & TextBox5.Text & "]" & vbCrLf & "Jysz[" & CheckBox4.Checked.ToString & "]", False)

    End Sub

    ''' <summary>
    ''' End stops the whole process right after closing, including a download thread that is still
    ''' running.
    ''' </summary>
    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Close()
        End
    End Sub
End Class
