' Stand-in for the licence / web server (the real address is hidden in Web.Web_Page). A test
' starts it inside its own process on 127.0.0.1 and points Web.Web_Page at Address; it keeps
' every request it gets and ALWAYS refuses it (HTTP 403, empty body). Never used by the program.
Namespace Tests
    Public Class Licence_Server
        Implements IDisposable

        Public ReadOnly Address As String
        ''' <summary>Each request as its path and query, then a line break and the body.</summary>
        Public ReadOnly Requests As New List(Of String)
        Private ReadOnly L As New Net.HttpListener

        Public Sub New()
            Dim T As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            T.Start()
            Dim Port As Integer = CType(T.LocalEndpoint, Net.IPEndPoint).Port
            T.Stop()
            Address = "http://127.0.0.1:" & Port & "/"
            L.Prefixes.Add(Address)
            L.Start()
            L.BeginGetContext(AddressOf Answer, Nothing)
        End Sub

        Private Sub Answer(R As IAsyncResult)
            Try
                Dim C = L.EndGetContext(R)
                L.BeginGetContext(AddressOf Answer, Nothing)
                Using S As New IO.StreamReader(C.Request.InputStream, Text.Encoding.UTF8)
                    SyncLock Requests
                        Requests.Add(Uri.UnescapeDataString(C.Request.Url.PathAndQuery) & vbLf & S.ReadToEnd)
                    End SyncLock
                End Using
                C.Response.StatusCode = 403
                C.Response.Close()
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            L.Close()
        End Sub
    End Class
End Namespace
