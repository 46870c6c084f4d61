''' <summary>
''' Defines a form whose Load handler is empty, so loading it runs no extra setup.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
