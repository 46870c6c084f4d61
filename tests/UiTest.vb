Imports System.Reflection

''' <summary>
''' Drives the forms as a user and the browser engine would: pumps the message loop, clicks the
''' controls the ribbon draws, answers each message box and dialog with OK as it opens and keeps its text.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable
    Protected Shared ReadOnly Folder As String = Application.StartupPath
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly closer As New Timer With {.Interval = 100}
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Protected Sub New()
        ' A control changed from a thread other than its own then throws, and the job fails.
        Control.CheckForIllegalCrossThreadCalls = True
        Directory.SetCurrentDirectory(Folder)
        Environment.SetEnvironmentVariable("EXPLORER_LOG", Path.Combine(Folder, "explorer.log"))
        File.Delete(Path.Combine(Folder, "explorer.log"))
        AddHandler closer.Tick, AddressOf CloseDialogs
        closer.Start()
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog.GetType().Assembly IsNot GetType(Form).Assembly Then Continue For
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", Hidden)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
            ' OK, as a user who has chosen in the dialog.
            dialog.AcceptButton.PerformClick()
        Next
    End Sub

    ''' <summary>Pumps the message loop until the condition holds; False if it never did in time.</summary>
    Protected Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Protected Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Hidden).GetValue(target)
    End Function

    ''' <summary>Calls a form's own event handler, as the event it handles would.</summary>
    Protected Shared Sub Raise(ByVal target As Object, ByVal handler As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(handler, Hidden).Invoke(target, args)
    End Sub

    ''' <summary>A mouse click on a control: its own OnClick, or OnMouseDoubleClick when double.</summary>
    Protected Shared Sub UserClick(ByVal control As Control, Optional ByVal twice As Boolean = False)
        If twice Then
            GetType(Control).GetMethod("OnMouseDoubleClick", Hidden).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)})
        Else
            GetType(Control).GetMethod("OnClick", Hidden).Invoke(control, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Clicks the shown button whose caption is text, the way a user finds it on screen.</summary>
    Protected Shared Sub ClickButton(ByVal parent As Control, ByVal text As String)
        Dim button As Button = Shown(Of Button)(parent).First(Function(b) b.Text.Trim() = text)
        Assert.True(button.Enabled, text & " is disabled")
        button.PerformClick()
    End Sub

    Protected Shared Function Shown(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If Not child.Visible Then Continue For
            If TypeOf child Is T Then found.Add(CType(child, T))
            found.AddRange(Shown(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>The addresses explorer.exe was asked to open since the test began.</summary>
    Protected Shared Function Opened() As String
        Dim log As String = Path.Combine(Folder, "explorer.log")
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
    End Sub
End Class
