' Reads a text file through a shared FileStream and StreamReader, retrying the open for a short
' time and flagging the reader INV when the file is missing or cannot be opened. Once INV is set,
' EOF reports True and the read methods return empty results without touching the stream. Analyze
' samples the start of the file to pick a column delimiter, a column count and the number
' separators, rewinding with Seek_Start after each pass. Read_Point then uses those fields to
' parse one line at a time into a point. Option Strict Off lets the Char and String fields be
' assigned from each other.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Namespace Calleza
Public Class Textfile_Reader
    Implements IDisposable

    Public FilePath As String = "" 'Dateiname
    Public FileEncoding As TextEncoding 'Encoding
    Private FS As FileStream
    Private SR As StreamReader
    ''' <summary>
    ''' Set by the constructor or by Open and never cleared here; Seek_Start can set it through Open
    ''' but cannot reset it.
    ''' </summary>
    Public INV As Boolean = False 'invalid?
    Public Delimiter As String = "" 'Limiter
    Public ColumnCount As Integer = 0 '2D/3D Toolpath?
    Public DecimalSeparator As Char = Nothing '(,/.)
    Public ThousandsSeparator As Char = Nothing 'Tausendertrennzeichen
    Public Setup As Boolean = False 'CSV/XML Settings

    Public Sub New(D As String,
                   Optional E As TextEncoding = TextEncoding.ASCII)
        'Properties
        Me.FilePath = D
        Me.FileEncoding = E
        If Not File_Exists(D) Then
            INV = True
        Else
            Open()
        End If
    End Sub

    Private Sub Open()
        'Datei Lese öffnen
        Dim S As DateTime = Now()
        Do
            Try
                ' FileShare.ReadWrite lets other processes keep the file open for writing while it
                ' is read.
                FS = New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                SR = New StreamReader(FS, Get_ENC(FileEncoding))
                Exit Do
            Catch ex As Exception
                ' Close releases a FileStream that opened before the StreamReader failed, so the
                ' next attempt does not hold a stale handle.
                Close()
                ' Retries every 100 ms while S.Sekunden stays below 5 and Prog_Is_Closing is
                ' False; after that the reader gives up.
                If S.Sekunden < 5 AndAlso Not Prog_Is_Closing Then
                    DoEvents_Sleep(100)
                Else
                    Me.INV = True
                    Dontsave(FilePath)
                    Exit Do
                End If
            End Try
        Loop
    End Sub

    Public Sub Close()
        'Lesedatei schließen
        Try
            ' SR and FS keep their references after closing, so EOF or Read_Line on a closed
            ' reader reach a disposed StreamReader and throw ObjectDisposedException; call
            ' Seek_Start before reading again.
            If SR IsNot Nothing Then SR.Close()
            If FS IsNot Nothing Then FS.Close()
        Catch ex As Exception
        End Try
    End Sub

#Region "IDisposable Support"
    Protected Overridable Sub Dispose(Disposing As Boolean)
        If Disposing Then
            Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' The INV check keeps SR from being touched when Open never created it.
    ''' </summary>
    Public Function EOF() As Boolean
        'Dateiende prüfen
        If INV Then
            EOF = True
        Else
            Return SR.EndOfStream
        End If
    End Function

    Public Function Read_Line() As String
        'Zeile einlesen
        If EOF() Then
            ' End of file and a blank line both come back as an empty string.
            Return ""
        Else
            Return SR.ReadLine()
        End If
    End Function

    Public Function Read_Complete() As String
        'Komplette Datei einlesen und Datei schließen
        Dim RS As String = ""
        If Not EOF() Then
            ' ReadToEnd reads from the current position, so lines already taken by Read_Line are
            ' not included.
            RS = SR.ReadToEnd()
        End If
        ' The reader is closed even when nothing was read.
        Close()
        Return RS
    End Function

    Public Sub Seek_Start()
        'Zeiger verschieben
        Close()
        Open()
    End Sub

    Public Sub Analyze()
        'Limiter suchen
        Dim bc As Integer = 0
        ' Ten lines are sampled (bc 0 to 9), and each later line that matches a candidate
        ' overwrites Delimiter and ColumnCount, so the last matching line decides.
        Do
            Dim RS As String = Read_Line()
            ' A settings file is recognised by this marker text and leaves Delimiter empty, which
            ' also skips the separator search.
            If Enthält(RS, "Setting type=") Then
                Setup = True
                Seek_Start()
                Exit Sub
            End If
            ' Candidates are tried in this order and the first match on a line wins: a split CNT
            ' of 2 selects three columns, a CNT of 1 selects two.
            For Each l As Char In {vbTab, ";", " ", ":", "|", ","}
                If RS.Split(l).CNT = 2 Then
                    Delimiter = l
                    ColumnCount = 3
                    Exit For
                ElseIf RS.Split(l).CNT = 1 Then
                    Delimiter = l
                    ColumnCount = 2
                    Exit For
                End If
            Next
            bc += 1
        Loop Until bc > 9
        Seek_Start()
        If Delimiter = "" Then Exit Sub
        ' A comma delimiter cannot also be the decimal mark, so the point is taken without
        ' scanning.
        If Delimiter = "," Then
            DecimalSeparator = "."
        Else
            'Tausender- & Dezimaltrennzeichen suchen
            For iz As Integer = 0 To 999
                ' Up to 1000 lines are scanned. A field with only one mark sets DecimalSeparator,
                ' the comma check running last, and the final such field seen wins.
                Dim W() As String = Read_Line().Split(Delimiter)
                For Each s As String In W
                    If s.IndexOf(".") > -1 Then DecimalSeparator = "."
                    If s.IndexOf(",") > -1 Then DecimalSeparator = ","
                    ' A field with both marks settles both separators by which comes last:
                    ' "1,234.5" gives decimal "." and thousands ",", "1.234,5" the reverse. The
                    ' search then stops.
                    If s.IndexOf(".") > -1 AndAlso s.IndexOf(",") > -1 Then
                        If s.IndexOf(".") > s.IndexOf(",") Then
                            DecimalSeparator = "."
                            ThousandsSeparator = ","
                        Else
                            DecimalSeparator = ","
                            ThousandsSeparator = "."
                        End If
                        Seek_Start()
                        Exit Sub
                    End If
                Next
            Next
        End If

        Seek_Start()
    End Sub

    Public Function Read_Point() As _Punkt.Point4D
        'Punkte aus Textdatei auslesen
        Dim P As New _Punkt.Point4D(Double.MinValue, Double.MinValue, 0, 0)
        Dim L As String = Read_Line()
        If L = "" Then Return P
        'Tausendertrennzeichen entfernen
        If ThousandsSeparator <> "" Then L = Strings.Remove(L, ThousandsSeparator)
        ' With the thousands marks already removed, a decimal comma becomes a point: "1.234,5"
        ' becomes "1234,5" and then "1234.5".
        If DecimalSeparator = "," Then L = L.Replace(",", ".")
        'Zeilen einlesen
        Dim FI() As String = L.Split(Delimiter)
        Try
            ' Val reads only "." as a decimal mark and returns 0 for text that does not start with
            ' a number, hence the conversion above.
            If FI.CNT >= 0 Then P.X = Val(FI(0))
            If FI.CNT >= 1 Then P.Y = Val(FI(1))
            If FI.CNT >= 2 Then P.Z = Val(FI(2))
            ' Very large negative Z values are treated as absent and set to 0.
            If P.Z < -1000000 Then P.Z = 0
        Catch ex As Exception
        End Try
        Return P
    End Function

End Class
End Namespace
