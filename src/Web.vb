Imports System.Text
Imports Calleza.Str_Gen

Namespace Calleza
Public Class Web

    Public Shared Web_Page As String = Str_Gen.Decode(New Int32() {45, 97, 378, 479, 864, 134, 166, 378, 771, 793, 832, 190, 337, 429, 658, 970, 247, 443, 467, 641, 143, 287, 784})
    Public Shared Forum_Page As String = Str_Gen.Decode(New Int32() {45, 97, 378, 479, 864, 134, 166, 378, 710, 775, 30, 52, 106, 258, 283, 433, 784})
    Public Shared Donate_Page As String = Str_Gen.Decode(New Int32() {45, 97, 378, 479, 864, 134, 166, 378, 710, 775, 30, 52, 106, 164, 192, 764, 772, 855, 858, 219, 533, 607, 831, 864, 250, 857, 319})

    Public Shared SPAM_List As List(Of String) = New List(Of String)
    Private Shared S_M As Int32 = 0
    Public Shared Function Available() As Boolean
        Try
            Return My.Computer.Network.IsAvailable
        Catch ex As Exception
        End Try
    End Function

    Public Shared Function Online() As Boolean
        If Not Available() Then Return False
        Return Str_Web(Str_Gen.Decode(New Int32() {255, 857, 858, 872, 917, 247, 764, 889, 970, 117}), 2000) = Str_Gen.Decode(New Int32() {255, 857, 858, 872, 917, 247})
    End Function

    Public Shared Sub Browse(S As String)
        Try
            Process.Start(S)
        Catch
        End Try
    End Sub

    Public Shared Function Is_SPAM(D As String) As Boolean
        Return SPAM_List.Contains(m_Hash_Functions.H_File(D))
    End Function

    Public Shared Function Send_File(D As String, F As String, S As String, Optional I As String = "", Optional Del As Boolean = False) As String
        If Not IO_funktionen.File_Exists(D) OrElse IO_funktionen.File_Size(D) > 1024 * 1024 * 10 Then Return ""
        If Is_SPAM(D) Then Return Str_Gen.Decode(New Int32() {123, 132})
        Try
            If F = "" Then F = Strings.Ab_Last(D, CChar(Str_Gen.Decode(New Int32() {306})), False)
            Dim Client As New TimeoutWebClient(5000, True)
            Dim Result As String = System.Text.Encoding.ASCII.GetString(Client.UploadFile(New Uri(Web_Page & S & Str_Gen.Decode(New Int32() {371, 455, 760, 899, 986, 114, 326, 857, 914}) & Version.Number_Str & Str_Gen.Decode(New Int32() {165, 710, 1019, 102, 378, 784}) & CStr(S_M * CDbl(3.ToString())) & Str_Gen.Decode(New Int32() {165, 439, 562, 685}) & I & Str_Gen.Decode(New Int32() {165, 303, 323, 479, 831, 877}) & F), D))
            If Not Strings.Gleich(Result, Str_Gen.Decode(New Int32() {123, 132})) Then Return ""
            If Del Then IO_funktionen.File_Delete(D)
            SPAM_List.Add(m_Hash_Functions.H_File(D))
            Return Result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function Str_Web(ByVal S As String, Optional T As Int32 = 500) As String
        Return New TimeoutWebClient(T).Str(S)
    End Function

    Public Shared Sub Start(ByVal S As String)
        Try
            If Strings.Leer(S) Then Exit Sub
            If Strings.Enthält(S, Str_Gen.Decode(New Int32() {51, 97, 443, 797, 899, 166, 366, 428, 498, 607, 672, 745, 889, 970, 117})) Then
                If Hilfsfunktionen.SET_FTDI_Latency(2, True) Then Exit Sub
                Browse(Web_Page & S)
                Exit Sub
            End If
            If Strings.Enthält(S, Str_Gen.Decode(New Int32() {488, 33, 117, 192, 546, 562, 752})) Then
                Process.Start(S)
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {85, 134}), True) Then
                Browse(Forum_Page & S)
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {55, 157}), True) Then
                Browse(Donate_Page & S)
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {89, 722}), True) Then
                Browse(Strings.Remove_IgnoreCase(S, Str_Gen.Decode(New Int32() {89, 722})))
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {354, 397}), True) Then
                Browse(Web_Page & Str_Gen.Decode(New Int32() {354, 972, 117, 247, 443, 864, 937, 192, 343, 540}) & S)
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {155, 313}), True) Then
                Dim T = Dateidialoge.DLG_Save(FileFormat.EXT, "", Strings.File_Name(S), Strings.File_Ext(S), Nothing)
                If T Then
                    IO_funktionen.File_Copy(AppPaths.Dirs.StartupDir & S, Dateidialoge.D_Save.FileName)
                End If
                Exit Sub
            End If
            If Strings.Begins_With(S, Str_Gen.Decode(New Int32() {169, 228}), True) Then
                Dim Client As New TimeoutWebClient()
                Client.DownloadFile(Web_Page & Str_Gen.Decode(New Int32() {354, 972, 117, 247, 443, 864, 937, 192, 343, 540, 672, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Decode(New Int32() {215, 337, 366, 907}), AppPaths.Dirs.TempDir & Str_Gen.Decode(New Int32() {56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Decode(New Int32() {215, 337, 366, 907}))
                Process.Start(AppPaths.Dirs.TempDir & Str_Gen.Decode(New Int32() {56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Decode(New Int32() {215, 337, 366, 907}))
                Application.Exit()
                Exit Sub
            End If
            If Strings.Gleich(S, Str_Gen.Decode(New Int32() {51, 249, 273, 416, 558, 593, 831, 864, 970})) Then Browse(Web_Page & Str_Gen.Decode(New Int32() {51, 249, 273, 416, 558, 593, 831, 864, 970, 134, 364, 386, 546})) : Exit Sub
            Browse(Web_Page & S)
        Catch
        End Try

    End Sub

End Class
End Namespace
