' Stand-in for the Windows COM object Microsoft.XMLHttp, which this machine lacks. It is compiled into
' the main program, where CreateObject finds it by its ProgId, and it does a real HTTP GET.
Imports System.Runtime.InteropServices

<ProgId("Microsoft.XMLHttp")>
Public Class XMLHttp
    Private address As String
    Public ResponseBody As Byte()

    Public Sub Open(ByVal method As String, ByVal url As String, ByVal async As Boolean)
        address = url
    End Sub

    Public Sub Send()
        ResponseBody = New System.Net.WebClient().DownloadData(address)
    End Sub

    Public ReadOnly Property ResponseText As String
        Get
            Return System.Text.Encoding.UTF8.GetString(ResponseBody)
        End Get
    End Property
End Class
