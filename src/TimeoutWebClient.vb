Imports System.Net
Imports System.Threading

Namespace Calleza
Public Class TimeoutWebClient
    Inherits WebClient

    Private Timeout As Int32 = 5000

    Public Sub New(Optional Timeout As Int32 = 5000, Optional Filetransfer As Boolean = False)
        Me.Timeout = Timeout
        If Filetransfer Then Headers.Add(Str_Gen.Decode(New Int32() {439, 628, 857, 30, 214, 229, 326, 338, 613, 650, 693, 848}), Str_Gen.Decode(New Int32() {86, 345, 811, 993, 295, 345, 561, 566, 33, 295, 428, 717, 258, 461, 658, 814, 993, 132, 395}))
    End Sub

    Protected Overrides Function GetWebRequest(URL As Uri) As WebRequest
        Dim R As WebRequest = MyBase.GetWebRequest(URL)
        R.Timeout = Timeout
        Return R
    End Function

    Private Sub Win7()
        ServicePointManager.Expect100Continue = True
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
    End Sub

    Private Sub Add_Header()
        Headers.Add(Str_Gen.Decode(New Int32() {61, 443, 797, 899, 923, 283, 326, 443, 498, 30}), Str_Gen.Decode(New Int32() {158, 222, 336, 360, 433, 563, 607, 624, 811, 991, 250, 446, 546, 602, 855, 858, 864, 1019, 118, 166, 273, 282, 558, 825, 1006, 315, 326, 570, 743, 194, 672, 970, 250, 336, 377, 455, 510, 811, 114, 336, 546, 743, 200, 215, 326, 403, 444, 558, 804, 871, 1006, 429, 638, 693, 717, 186, 559, 871, 30, 463, 640, 872, 250, 443, 811, 968, 73, 249, 326, 535}))
    End Sub

    Public Function Str(S As String) As String
        If Not Web.Available() Then Return ""
        Try
            Add_Header()
            Return DownloadString(Web.Web_Page & S)
        Catch ex As Exception
            Try
                Win7()
                Return DownloadString(Web.Web_Page & S)
            Catch
            End Try
        End Try
        Return ""
    End Function

    Private Async_S As String = ""
    Private Async_H As Action(Of String) = Nothing
    Private Async_F As Thread

    Public Sub Str_Async(S As String, Handler As Action(Of String))
        If Not Web.Available() Then Exit Sub
        Try
            Async_S = S
            Async_H = Handler
            Async_F = New Thread(AddressOf Async_Q)
            Async_F.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Async_Q()
        Try
            Add_Header()
            DownloadStringAsync(New Uri(Web.Web_Page & Async_S))
        Catch ex As Exception
            Try
                Win7()
                DownloadStringAsync(New Uri(Web.Web_Page & Async_S))
            Catch
            End Try
        End Try
    End Sub

    Private Sub Async_R(O As Object, E As DownloadStringCompletedEventArgs) Handles Me.DownloadStringCompleted
        Try
            If E.Error Is Nothing AndAlso Not E.Cancelled Then
                Async_H(E.Result)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
