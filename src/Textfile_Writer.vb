' Creates or overwrites a text file for exclusive writing and offers plain write calls plus HTML
' helpers built on them. Every HTML helper ends in WriteText or WriteLine, which do nothing when
' no stream is open, so a failed writer silently drops output. HTML_OUT passes text through
' HTML_Format, which turns bracket markers, umlauts and the "|" quote placeholder into HTML.
' Open_Tags is state shared by HTML_Tag_Open, HTML_Tag_Close and HTML_List_Item, which together
' emit nested ul/li lists such as the topic overview.
Imports System.IO
Imports System.Text

Namespace Calleza
Public Class Textfile_Writer
    Implements IDisposable

    Private FS As FileStream
    Private SW As StreamWriter
    Public Invalid As Boolean = False
    Public Datei As String = ""
    ''' <summary>
    ''' Names of the tags opened by HTML_Tag_Open, newest last; HTML_Tag_Close writes and removes
    ''' them from the end.
    ''' </summary>
    Private Open_Tags As List(Of String) = New List(Of String)

    Public Sub New(
          ByVal D As String,
          Optional ByVal Enc As TextEncoding = TextEncoding.ASCII
                  )
        Datei = D
        ' An empty path leaves SW Nothing without setting Invalid, so later writes are skipped
        ' quietly.
        If D = "" Then Exit Sub
        'Datei Schreiben öffnen
        Dim S As DateTime = Now()
        Do
            Try
                ' FileMode.Create truncates an existing file, and FileShare.None keeps other
                ' processes out until Close.
                FS = New FileStream(D, FileMode.Create, FileAccess.Write, FileShare.None)
                SW = New StreamWriter(FS, Get_ENC(Enc))
                Exit Do
            Catch ex As Exception
                Close()
                ' Same retry rule as Textfile_Reader.Open: 100 ms pauses while S.Sekunden is below
                ' 5 and the program is not closing, after which Invalid is set.
                If S.Sekunden < 5 AndAlso Not Prog_Is_Closing Then
                    DoEvents_Sleep(100)
                Else
                    Invalid = True
                    Dontsave(D)
                    Exit Do
                End If
            End Try
        Loop
    End Sub

    Public Sub Close()
        'Schreibdatei schließen
        Try
            ' Closing SW first flushes buffered text into FS before the stream itself is closed.
            If SW IsNot Nothing Then SW.Close()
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

    Public Sub WriteText(
            ByVal S As String
                )
        'Zeichen schreiben
        If Invalid OrElse SW Is Nothing Then Exit Sub
        SW.Write(S)
    End Sub

    Public Sub WriteLine(
            Optional ByVal S As String = ""
                 )
        'String+NewLine schreiben
        If Invalid OrElse SW Is Nothing Then Exit Sub
        SW.WriteLine(S)
    End Sub
    Public Sub WriteLines(
            ByVal S() As String
                 )
        For Each Z As String In S
            WriteLine(Z)
        Next
    End Sub

    Public Sub HTML_INC(S As String)
        WriteLine("<?php include " & Quote(S) & ";?>")
    End Sub

    Public Sub HTML_TAG(ByVal T As String,
                          ByVal S As String)
        HTML_TAG({T}, S)
    End Sub

    Public Sub HTML_TAG(ByVal T() As String,
                         ByVal S As String)
        Dim ZE As String = ""
        ' Opening tags are written in array order and closed in reverse, so {"p", "b"} with "x"
        ' gives <p><b>x</b></p>; the tag names also pass through HTML_Format.
        For i As Integer = 0 To T.CNT
            ZE &= "<" & T(i) & ">"
        Next
        ZE &= S
        For i As Integer = T.CNT To 0 Step -1
            ZE &= "</" & T(i) & ">"
        Next
        HTML_OUT(ZE, True)
    End Sub

    Public Sub HTML_OUT(ByVal S As String,
                        Optional ByVal NL As Boolean = False)
        'String einschreiben + vordefinierte Token ersetzen
        S = HTML_Format(S)
        If NL Then
            WriteLine(S)
        Else
            WriteText(S)
        End If
    End Sub

    Public Function HTML_Format(ByVal S As String
                               ) As String
        'String einschreiben + vordefinierte Token ersetzen
        If S.Count(Function(x) x = "[") <> S.Count(Function(x) x = "]") Then Debugging.Write("Bold marker count mismatch!", "", "", "", "", "", "", "", "", "", "", "")
        ' The coloured markers are replaced before the plain "[" so their bracket does not become
        ' a bare <b>: "[! Stop]" gives <b class="red">Stop</b>. An unequal bracket count is only
        ' logged.
        S = S.Replace("[! ", "<b class=""red"">")
        S = S.Replace("[G ", "<b class=""green"">")
        S = S.Replace("[Y ", "<b style=""color:#FDD017"">")
        S = S.Replace("[", "<b>")
        S = S.Replace("]", "</b>")
        ' The two arrays pair each character with its HTML entity by position.
        S = Strings.Replace(S, New String() {"ä", "ö", "ü", "Ä", "Ö", "Ü", "ß", "°"}, New String() {"&auml;", "&ouml;", "&uuml;", "&Auml;", "&Ouml;", "&Uuml;", "&szlig;", "&deg;"})
        ' Callers write "|" wherever a double quote is needed in attributes, as in HTML_Link_Self,
        ' so a literal "|" cannot be output through this method.
        S = S.Replace("|", """")
        Return S
    End Function
    Public Sub HTML_Topic_Overview(ByVal L As List(Of String),
                                   ByVal DE As Boolean)
        ' Anchor "I" is the target that HTML_Topic_Back links to.
        HTML_Anchor("I")
        HTML_TAG("h2", SelectText(DE, "Übersicht", "Overview"))

        ' N gets an empty entry at both ends so every topic has a previous and a next neighbour;
        ' an empty string has level -1, the same as an unindented topic.
        Dim N As List(Of String) = New List(Of String) From {""}

        For x As Integer = 0 To L.CNT
            ' Each topic links to an anchor named by its index x and is prefixed with tabs
            ' according to HTML_List_Level; the "-" is the character HTML_List_Item cuts off after
            ' trimming.
            N.Add(IntHelper.Repeat_Char(HTML_List_Level(L(x)) + 1, ControlChars.Tab) & "-<a href=|#" & x & "| class=|bluelink|>" & L(x).Trim & "</a>")
        Next
        N.Add("")

        For x As Integer = 1 To N.Count - 2
            HTML_List_Item(N(x), N(x - 1), N(x + 1))
        Next

        ' Closes whatever ul and li tags the list items left open.
        HTML_Tag_Close(True, True)
    End Sub

    Public Sub HTML_Topic_Back(DE As Boolean)
        HTML_Link_Self("I", SelectText(DE, "Zurück zur Übersicht", "Back to overview"), True)
    End Sub

    Public Sub HTML_Anchor(ByVal S As String)
        WriteLine("<a ID=" & Quote(S) & "></a>")
    End Sub

    Public Sub HTML_Tag_Open(ByVal T() As String,
                             Optional ByVal NL As Boolean = False)
        For x As Integer = 0 To T.CNT
            HTML_Tag_Open(T(x), NL AndAlso x = T.CNT)
        Next
    End Sub
    Public Sub HTML_Tag_Open(ByVal T As String,
                             Optional ByVal NL As Boolean = False)
        Open_Tags.Add(T)
        HTML_OUT("<" & T & ">", NL)
    End Sub

    Public Sub HTML_Tag_Close(Optional ByVal All As Boolean = False,
                              Optional ByVal NL As Boolean = False)
        If Open_Tags.Count = 0 Then Exit Sub
        For x As Integer = Open_Tags.CNT To 0 Step -1
            ' The closing tag is written without HTML_Format, unlike the opening tag from
            ' HTML_Tag_Open.
            WriteText("</" & Open_Tags.Last() & ">")
            Open_Tags.RemoveAt(x)
            If Not All Then Exit For
        Next
        If NL Then WriteLine()
    End Sub

    ''' <summary>
    ''' SA is the current entry, SL the previous one and SN the next, and their tab levels decide
    ''' the nesting. Example with "-a" then a tab and "-b": a opens ul and li and, since b is
    ''' deeper, a nested ul; b writes one tab and a closed li; the final close-all then writes
    ''' &lt;/ul&gt;&lt;/li&gt;&lt;/ul&gt;.
    ''' </summary>
    Public Sub HTML_List_Item(ByVal SA As String, ByVal SL As String, ByVal SN As String)
        Dim A As Integer = HTML_List_Level(SA)
        Dim L As Integer = HTML_List_Level(SL)
        Dim N As Integer = HTML_List_Level(SN)
        ' The first item opens the outer ul.
        If Open_Tags.Count = 0 Then HTML_Tag_Open("ul", True)
        ' When the previous item was deeper, each level climbed closes the nested ul and then its
        ' parent li, one indented line per level.
        If L > A Then
            For x As Integer = 0 To L - A - 1
                HTML_Einrücken(A - x + 1)
                HTML_Tag_Close()
                HTML_Tag_Close(False, True)
            Next
        End If
        HTML_Einrücken(A)
        HTML_Tag_Open("li")
        ' Trim and Substring(1) drop the leading marker character, the "-" added by
        ' HTML_Topic_Overview.
        HTML_OUT(SA.Trim.Substring(1))
        ' A deeper next item opens a nested ul inside this li and leaves the li open; otherwise
        ' the li is closed at once.
        If A < N Then
            HTML_Tag_Open("ul", True)
        Else
            HTML_Tag_Close(False, True)
        End If
    End Sub

    Public Sub HTML_Link_Self(ByVal ID As String, ByVal S As String, Optional ByVal NL As Boolean = False)
        HTML_OUT("<a href=|#" & ID & "| class=|bluelink|>" & S & "</a>", NL)
    End Sub

    Public Sub HTML_HR()
        WriteLine("")
    End Sub

    Public Function HTML_List_Level(ByVal S As String) As Integer
        For x As Integer = 0 To S.Length - 1
            ' Returns the count of leading tabs minus one: two tabs before "-x" give 1, while "-x"
            ' and "" give -1.
            If S(x) <> vbTab Then Return x - 1
        Next
        Return -1
    End Function

    Public Sub HTML_Einrücken(ByVal I As Integer)
        ' Writes I + 1 tabs, so level -1 gets none and level 0 gets one.
        For x As Integer = 0 To I
            WriteText(vbTab)
        Next
    End Sub

End Class
End Namespace
