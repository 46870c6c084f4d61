Imports 魔兽地图内置下载器

''' <summary>The built-in downloader's jobs, through Form4 itself and the site stand-in's download host.</summary>
Public Class DownloaderTests
    Inherits UiTest
    ''' <summary>
    ''' Prepare uses this address by default; its last segment gives the "101.zip" the form shows
    ''' and the "_101.zip" ending of the saved file.
    ''' </summary>
    Private Const Address As String = "http://down.uuu9.com/war3/101.zip"
    ''' <summary>
    ''' The main window leaves this file for the downloader, and Form4 deletes it once it has read
    ''' it (checked at 205 and 514).
    ''' </summary>
    Private Shared ReadOnly Downurl As String = Path.Combine(Folder, "downurl.ini")
    Private Shared ReadOnly DataIni As String = Path.Combine(Folder, "data.ini")

    ''' <summary>What the main window leaves before it starts the downloader, and the kept settings.</summary>
    Private Shared Sub Prepare(Optional ByVal address As String = Address, Optional ByVal settings As String = Nothing)
        ' This is the DownUrl[...]Title[...]Name[...] form that MainWindowTests expects from the
        ' main window. The test at 202 to 204 shows where each part goes: Title becomes the
        ' caption, DownUrl goes into TextBox10, and the last path segment goes into TextBox2.
        File.WriteAllText(Downurl, "DownUrl[" & address & "]Title[电信下载点]Name[" & address & "]")
        ' With no settings given, data.ini is removed so the form starts from its defaults.
        ' Otherwise the text is written exactly as given.
        If settings Is Nothing Then File.Delete(DataIni) Else File.WriteAllText(DataIni, settings)
    End Sub

    Private Shared Function Settings(ByVal folder As String, ByVal auto As Boolean, ByVal close As Boolean, ByVal top As Boolean, ByVal extract As String, ByVal unpack As Boolean) As String
        ' Booleans join as "True" or "False". The test at 237 compares this text with the file
        ' Form4 writes, so the key order and the CRLF separators must stay exactly as they are.
        Return "Directory[" & folder & "]" & vbCrLf & "Auto[" & auto & "]" & vbCrLf & "Exit[" & close & "]" & vbCrLf & "Top[" & top & "]" & vbCrLf & "Jy[" & extract & "]" & vbCrLf & "Jysz[" & unpack & "]"
    End Function

    Private Shared Function NewFolder() As String
        ' Each call makes a new folder named by a GUID, so tests never find each other's
        ' downloads.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
    End Function

    Private Shared Function Open() As Form4
        Dim form As New Form4
        form.Show()
        Return form
    End Function

    ''' <summary>The downloader as its own process: it ends the whole process when its window closes.</summary>
    Private Shared Function StartDownloader(ByVal workingFolder As String) As Process
        ' The working folder decides where the downloader looks for downurl.ini. The test at 214
        ' passes an empty folder so it finds none, and the test at 290 passes Folder, where
        ' Prepare wrote it.
        Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Folder, "魔兽地图内置下载器.exe") & """") With {.WorkingDirectory = workingFolder, .UseShellExecute = False})
    End Function

    Private Shared Function Xdotool(ByVal args As String) As String
        Using run As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit, so a full output pipe cannot block the
            ' child while the test waits for it.
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output
        End Using
    End Function

    Private Shared Function WindowTitled(ByVal title As String) As String
        ' "search --name ." matches every window with a non-empty name. Each id then costs one
        ' more xdotool run to read its name, and the result is Nothing when no name matches.
        Return Xdotool("search --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(id) Xdotool("getwindowname " & id).Trim() = title)
    End Function

    <Fact>
    Public Sub StartReadsAndDeletesDownurlAndLoadsTheSettings()
        ' The trailing backslash is kept because the form's own browse buttons add one (see 233).
        Dim chosen As String = NewFolder() & "\"
        ' Auto False, Exit True, Top True and Jysz True come back at 207 as CheckBox1 to CheckBox4
        ' reading False, True, True, True. So CheckBox1 to CheckBox4 follow Auto, Exit, Top and
        ' Jysz in that order.
        Prepare(settings:=Settings(chosen, False, True, True, chosen, True))
        Dim form As Form4 = Open()
        Assert.Equal("电信下载点", form.Text)
        Assert.Equal(Address, form.TextBox10.Text)
        Assert.Equal("101.zip", form.TextBox2.Text)
        Assert.False(File.Exists(Downurl))
        Assert.Equal({chosen, chosen}, {form.TextBox1.Text, form.TextBox5.Text})
        Assert.Equal({False, True, True, True}, {form.CheckBox1.Checked, form.CheckBox2.Checked, form.CheckBox3.Checked, form.CheckBox4.Checked})
        Assert.True(form.TopMost)
    End Sub

    <Fact>
    Public Sub StartedAloneItSaysTheSettingsFileIsMissingAndCloses()
        ' With no downurl.ini, the downloader started alone must show its warning box.
        File.Delete(Downurl)
        Using downloader As Process = StartDownloader(NewFolder())
            Dim box As String = Nothing
            Assert.True(WaitFor(Function()
                                    ' The id is kept outside the lambda so that the key press can
                                    ' target that box.
                                    box = WindowTitled("请不要单独运行")
                                    Return box IsNot Nothing
                                End Function))
            ' Pressing Return dismisses the box, and the process must then end by itself.
            Xdotool("windowfocus " & box & " key Return")
            Assert.True(downloader.WaitForExit(20000))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseChoosesTheFoldersAndDataIniKeepsThemWithTheOptions()
        Prepare()
        Dim form As Form4 = Open()
        Dim chosen As String = NewFolder()
        ' The dialog's closer clicks OK, so both browse buttons return this preset path.
        form.FolderBrowserDialog1.SelectedPath = chosen
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        Assert.Equal({chosen & "\", chosen & "\"}, {form.TextBox1.Text, form.TextBox5.Text})
        ' data.ini was deleted, so these clicks turn Exit and Top from off to on. TopMost follows
        ' at once.
        UserClick(form.CheckBox2)
        UserClick(form.CheckBox3)
        Assert.True(form.TopMost)
        ' data.ini is rewritten as options change, without closing the form. Auto and Jysz stay
        ' False because their boxes were never touched.
        Assert.Equal(Settings(chosen & "\", False, True, True, chosen & "\", False), File.ReadAllText(DataIni))
        form.Dispose()
        ' Feeding the saved text back to a new form checks that the settings survive a reload.
        Prepare(settings:=File.ReadAllText(DataIni))
        form = Open()
        Assert.Equal({chosen & "\", chosen & "\"}, {form.TextBox1.Text, form.TextBox5.Text})
        Assert.True(form.CheckBox2.Checked AndAlso form.CheckBox3.Checked AndAlso form.TopMost)
    End Sub

    <Fact>
    Public Sub DownloadSavesTheServersBytesWhileShowingItsProgress()
        ' The site sends files 32768 bytes every 100 ms. A 784 KB file (about 802816 bytes) takes
        ' about 25 chunks, roughly 2.5 seconds, which leaves the progress readings time to show.
        Dim larger As String = "http://down.uuu9.com/war3/114.zip"
        Prepare(larger)
        Dim form As Form4 = Open()
        ' With TextBox1 still empty, the click only shows a message and leaves Button3 enabled.
        form.Button3.PerformClick()
        Assert.Equal({"请指定下载目录"}, Messages)
        Assert.True(form.Button3.Enabled)
        Dim chosen As String = NewFolder()
        form.TextBox1.Text = chosen & "\"
        ' A failed download shows its error and leaves the window ready for another try.
        form.TextBox10.Text = "http://down.uuu9.com/war3/999.zip"
        form.Button3.PerformClick()
        ' TextBox1 is disabled during a download, so its Enabled state coming back shows the
        ' failed job has been fully undone.
        Assert.True(WaitFor(Function() form.zt.ForeColor = Color.Red AndAlso form.Button3.Enabled AndAlso form.TextBox1.Enabled))
        form.TextBox10.Text = larger
        form.Button3.PerformClick()
        Assert.True(WaitFor(Function() form.zt.Text.StartsWith("正在下载文件，已经用时") AndAlso form.Label3.Text.EndsWith("KB/S")))
        ' If the wait times out, the status text is used as the failure message.
        Assert.True(WaitFor(Function() form.Button3.Enabled, 60), form.zt.Text)
        ' FileBytes gives the same bytes on every request, so a second fetch is the expected
        ' content. The saved name is a fixed prefix plus the server's file name.
        Assert.Equal(New Net.WebClient().DownloadData(larger), File.ReadAllBytes(Path.Combine(chosen, "dralarex.org提供下载_114.zip")))
        Assert.Equal({"文件大小：784KB", "已经下载：784KB", "下载完成"}, {form.Label1.Text, form.Label2.Text, form.Label3.Text})
        Assert.StartsWith("文件下载结束，共用时 ", form.zt.Text)
        Assert.Equal(1000, form.ProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub TheSpeedIsTheAverageOfTheLastFiveSamples()
        Prepare()
        Dim form As Form4 = Open()
        ' fpath is Shared, so it is set through the type. An empty part file gives a current size
        ' of 0.
        Form4.fpath = Path.Combine(NewFolder(), "part")
        File.WriteAllBytes(Form4.fpath, {})
        form.zongdaxiao = 1000
        form.s1 = 409600
        ' The five samples average (0+409600+0+0+0)/5 = 81920 bytes a second, and 81920/1024 = 80
        ' KB/S.
        form.daxiao()
        ' Samples, newest first: 0, 409600, 0, 0, 0.
        Assert.Equal("下载速度：80KB/S", form.Label3.Text)
    End Sub

    <Fact>
    Public Sub AutoDownloadStartsOnOpenAndAutoCloseEndsTheDownloader()
        ' Started while the window is still loading, the download changes the controls on the window's thread.
        Prepare(settings:=Settings(NewFolder() & "\", True, False, False, "", False))
        Dim form As Form4 = Open()
        Assert.True(WaitFor(Function() form.Label3.Text = "下载完成", 60), form.zt.Text)
        Dim chosen As String = NewFolder()
        ' Exit is now on, so the separate process must end itself when it finishes.
        Prepare(settings:=Settings(chosen & "\", True, True, False, "", False))
        Using downloader As Process = StartDownloader(Folder)
            Assert.True(downloader.WaitForExit(60000))
        End Using
        ' 412000 bytes is the length the site serves for map 101.
        Assert.Equal(412000, New FileInfo(Path.Combine(chosen, "dralarex.org提供下载_101.zip")).Length)
    End Sub

    <Fact>
    Public Sub AutoExtractWritesTheSevenZipBatch()
        Prepare()
        Dim form As Form4 = Open()
        Dim chosen As String = NewFolder() & "\"
        Dim extract As String = NewFolder() & "\"
        form.TextBox1.Text = chosen
        form.TextBox5.Text = extract
        ' CheckBox4 is Jysz, the automatic extraction option, as the mapping at 207 shows.
        UserClick(form.CheckBox4)
        Dim batch As String = Path.Combine(Folder, "7z.bat")
        ' The old batch is removed so that its existence at 308 proves this download wrote it.
        File.Delete(batch)
        form.Button3.PerformClick()
        Assert.True(WaitFor(Function() File.Exists(batch), 60))
        ' The test waits for Button3 so that the download has fully ended before the batch is
        ' read.
        Assert.True(WaitFor(Function() form.Button3.Enabled))
        Dim archive As String = """" & chosen & "dralarex.org提供下载_101.zip"""
        ' "-aos" makes 7-Zip skip files that already exist. "*.w3?" takes only the map files, with
        ' any one character after ".w3", and the archive is deleted afterwards.
        Assert.Equal("@echo off" & vbCrLf & "cls" & vbCrLf & "title 自动解压地图文件" & vbCrLf & "7-Zip\7z x -aos " & archive & " -o""" & extract & """ *.w3?" & vbCrLf & "del /q/s/f " & archive, File.ReadAllText(batch))
    End Sub

    <Fact>
    Public Sub DoubleClickingTheAddressCopiesIt()
        Prepare()
        Dim form As Form4 = Open()
        ' Only the form's double-click handler runs; nothing is typed into or selected in the box.
        UserClick(form.TextBox10, twice:=True)
        Assert.Equal({"复制成功！下载地址:" & vbCrLf & Address}, Messages)
        Assert.Equal(Address, Clipboard.GetText())
    End Sub
End Class
