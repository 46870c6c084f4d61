''' <summary>
''' Resizes the default Form1 instance: guan sets its height to 597, and kai sets it 30 higher, to
''' 627.
''' </summary>
Module Module1

    Sub guan()

        Form1.Height = 597

    End Sub
    Sub kai()
        Form1.Height = 627
    End Sub

End Module
