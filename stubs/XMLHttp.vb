' Stand-in for the COM object Microsoft.XMLHttp that denglvbufen.chaxunpost makes with
' CreateObject: there is no COM on Mono, so CreateObject finds this class of the program by its
' ProgId. Open, Send, ResponseBody and ResponseText over .NET's own HTTP client.
Imports System.Runtime.InteropServices

<ProgId("Microsoft.XMLHttp")>
Public Class XMLHttp
    Private fangfa As String
    Private dizhi As String
    Private huida As Byte()

    Public Sub Open(ByVal method As String, ByVal url As String, Optional ByVal async As Boolean = False)
        fangfa = method
        dizhi = url
    End Sub

    Public Sub Send(Optional ByVal body As Object = Nothing)
        Using kehu As New System.Net.WebClient
            If fangfa = "GET" Then
                huida = kehu.DownloadData(dizhi)
            Else
                huida = kehu.UploadData(dizhi, fangfa, If(body Is Nothing, New Byte() {}, System.Text.Encoding.UTF8.GetBytes(body.ToString)))
            End If
        End Using
    End Sub

    Public ReadOnly Property ResponseBody As Byte()
        Get
            Return huida
        End Get
    End Property

    Public ReadOnly Property ResponseText As String
        Get
            Return System.Text.Encoding.UTF8.GetString(huida)
        End Get
    End Property
End Class
