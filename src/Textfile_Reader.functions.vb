' Reads and writes whole text files by wrapping Textfile_Reader and Textfile_Writer, with Get_ENC
' turning the TextEncoding choice into a .NET Encoding for both classes. Read_Textdatei_Lines
' builds on Read_Textdatei. Append_Textdatei and Remove_Textdateiline load the file, change the
' text or the line list, and rewrite the entire file through Write_Textdatei in UTF-8. Both
' Write_Textdatei overloads swallow exceptions and return the path they were given, so their
' result does not show whether anything was written.
Imports System.Text

Namespace Calleza
Public Module Textfiles

    Public Function Get_ENC(
            ByVal ENC As TextEncoding
               ) As Encoding
        Select Case ENC
            Case TextEncoding.ASCII
                Return Encoding.ASCII
            Case TextEncoding.UTF7
                Return Encoding.UTF7
            Case TextEncoding.UTF8
                Return Encoding.UTF8
            Case TextEncoding.UTF32
                Return Encoding.UTF32
            ' Any value not listed here falls back to ASCII, the same encoding as the explicit
            ' ASCII case.
            Case Else
                Return Encoding.ASCII
        End Select
    End Function

    Public Function Read_Textdatei(
            ByVal D As String,
            Optional ByVal E As TextEncoding = TextEncoding.UTF8,
            Optional ByVal To_Upper As Boolean = False
               ) As String
        'Datei einlesen
        Dim R As Textfile_Reader = New Textfile_Reader(D, E)
        ' A missing or unopenable file leaves the reader flagged INV, and Read_Complete then
        ' returns an empty string instead of throwing.
        Dim T As String = R.Read_Complete
        Return If(To_Upper, T.ToUpperInvariant(), T)
    End Function

    Public Function Read_Textdatei_Lines(
            ByVal D As String,
            Optional ByVal E As TextEncoding = TextEncoding.UTF8,
            Optional ByVal To_Upper As Boolean = False,
            Optional ByVal Trim As Boolean = False,
            Optional ByVal Add_Empty_Line As Boolean = False,
            Optional ByVal Ignore_Empty_Lines As Boolean = False,
            Optional ByVal Remove_Comments As Boolean = False,
            Optional ByVal Comment_Starter As Char = Nothing
                          ) As List(Of String)
        Dim R As List(Of String) = New List(Of String)
        ' vbCrLf is listed first so a Windows line break counts as one separator: "a" & vbCrLf &
        ' "b" gives {"a", "b"} rather than an extra empty line between them.
        For Each ZE As String In Read_Textdatei(D, E, To_Upper).Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
            ' Comment cutting runs before trimming, so whitespace left in front of a comment is
            ' removed when Trim is set.
            If Comment_Starter <> "" Then
                ZE = ZE.Bis_First(Comment_Starter, False)
            End If
            If Trim Then ZE = ZE.Trim()
            If Not (Ignore_Empty_Lines AndAlso ZE = "") Then R.Add(ZE)
        Next
        ' Trailing empty lines are dropped whatever Ignore_Empty_Lines says, so a file ending in a
        ' line break yields no final blank entry; leading and inner blanks stay unless
        ' Ignore_Empty_Lines is set.
        For z As Integer = R.Count - 1 To 0 Step -1
            If R(z) <> "" Then Exit For
            R.RemoveAt(z)
        Next
        ' With Add_Empty_Line exactly one empty entry ends the list, e.g. lines {"a", "b"} become
        ' {"a", "b", ""}.
        If Add_Empty_Line Then R.Add("")
        Return R
    End Function
    Public Function Write_Textdatei(
            ByVal D As String,
            ByVal S As String,
            Optional ByVal E As TextEncoding = TextEncoding.UTF8
                             ) As String
        'String in Textdatei ausgeben
        Try
            ' Textfile_Writer opens with FileMode.Create, so existing content is replaced, and
            ' WriteLine adds a line break after S.
            Dim W As Textfile_Writer = New Textfile_Writer(D, E)
            W.WriteLine(S)
            W.Close()
        Catch ex As Exception
        End Try
        ' D is returned whether or not the write succeeded.
        Return D
    End Function
    Public Function Write_Textdatei(
            ByVal D As String,
            ByVal L As List(Of String),
            Optional ByVal E As TextEncoding = TextEncoding.UTF8
                             ) As String
        'String in Textdatei ausgeben
        Try
            Dim W As Textfile_Writer = New Textfile_Writer(D, E)
            ' Each list element becomes one line followed by a line break, the last one included.
            For Each Z As String In L
                W.WriteLine(Z)
            Next
            W.Close()
        Catch ex As Exception
        End Try
        Return D
    End Function

    Public Function Append_Textdatei(
            ByVal D As String,
            ByVal S As String,
            Optional ByVal Check_Dublicates As Boolean = False,
            Optional ByVal Newline As Boolean = True
                                    ) As Boolean
        ' Reading and rewriting both use UTF-8, whatever encoding the file actually has.
        Dim T As String = Read_Textdatei(D, TextEncoding.UTF8, False)
        ' The duplicate test is a substring search over the whole text, so S also counts as
        ' present when it appears inside a longer line.
        If Check_Dublicates AndAlso T.Contains(S) Then Return False
        ' Trim strips whitespace at both ends of the existing text before S is added: "x" & vbCrLf
        ' with S "y" is written as "x", vbCrLf, "y" plus the final line break; on an empty or
        ' missing file the result starts with the line break.
        Write_Textdatei(D, T.Trim() & SelectText(Newline, vbCrLf, "") & S, TextEncoding.UTF8)
        Return True
    End Function

    Public Sub Remove_Textdateiline(
            ByVal D As String,
            ByVal S As String
                                   )
        Dim L As List(Of String) = Read_Textdatei_Lines(D, TextEncoding.UTF8, False, False, False, False, False, Nothing)
        ' Walking backwards keeps RemoveAt from shifting lines that have not been checked yet.
        For x As Integer = L.Count - 1 To 0 Step -1
            If L(x).Begins_With(S, False) Then L.RemoveAt(x)
        Next
        ' The rewritten file has lost any trailing empty lines, since Read_Textdatei_Lines drops
        ' them.
        Write_Textdatei(D, L, TextEncoding.UTF8)
    End Sub

End Module
End Namespace
