Namespace Calleza

    ''' <summary>
    ''' Requests to the licence server, which is reached under the program's web page (a hidden
    ''' address). An answer that can't be had comes back empty.
    ''' </summary>
    Public Module Lizenz_Server

        Public Function Verbindung_Vorhanden() As Boolean
            Return Web.Available()
        End Function

        Public Function Erreichbar() As Boolean
            Return Web.Online()
        End Function

        Public Function Anfrage(Abfrage As String, Timeout As Integer) As String
            Using Client As New TimeoutWebClient(Timeout, False)
                Return Client.Str(Abfrage)
            End Using
        End Function

    End Module

End Namespace
