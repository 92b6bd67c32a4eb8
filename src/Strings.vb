' Provides shared string helpers for the rest of the program: case-insensitive search and prefix
' tests, splitting into lists, reading fields and name=value pairs from delimited records, cutting
' text before or after markers, numeric parsing from hex, binary and marker text, numbered
' placeholder templates, and file-path pieces. Most search and compare helpers use
' OrdinalIgnoreCase, while the Replace-based removal helpers match case exactly. FieldAt is built
' on Split_Str and is reused by LineField, FieldDouble, FieldInt and FieldBool; Format funnels
' into Var_Insert; Zwischen and the Ab_/Bis_ helpers feed the path and G-code helpers. Several
' ByRef overloads write the trimmed or shortened text back into the caller's variable. The last
' members overload the same names for Double, Enum, Pen, Brush and Contour2 values.
Namespace Calleza
Module Strings

    Public Const NewLine = vbCrLf
    Public Const DoubleQuote = """"
    ''' <summary>
    ''' Two line breaks, then 80 underscores, then one more line break, because "".PadLeft(80, "_")
    ''' pads an empty string with underscores.
    ''' </summary>
    Public Separatorline As String = NewLine & NewLine & "".PadLeft(80, "_") & NewLine


    ''' <summary>
    ''' An empty T returns False here, whereas String.IndexOf would report a match at index 0.
    ''' Nothing passed as the start index becomes 0, so the whole of S is searched.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Enthält(ByVal S As String, ByVal T As String) As Boolean
        If T = "" Then Return False
        Return S.IndexOf(T, Nothing, StringComparison.OrdinalIgnoreCase) > -1
    End Function
    ''' <summary>
    ''' Returns True on the first entry found anywhere in S; if none matches, the function ends
    ''' without a Return and yields False. This overload has no empty check, so an empty entry in T
    ''' matches any S.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Enthält(ByVal S As String, ByVal ParamArray T() As String) As Boolean
        For Each s1 As String In T
            If S.IndexOf(s1, Nothing, StringComparison.OrdinalIgnoreCase) > -1 Then Return True
        Next
    End Function
    ''' <summary>
    ''' The first loop builds SK from the characters of S that are in TK. The second loop strips
    ''' adjacent matching pairs in list order for up to 100 rounds. Example: an SK of "([])" keeps
    ''' "()" after round 1, because "()" is tested before "[]" is removed, and becomes empty in
    ''' round 2, so the result is False. A lone "(" never reduces, so the result is True. A string
    ''' with none of these characters gives an empty SK and returns False.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Enthält_offene_Klammern(ByVal S As String) As Boolean
        Dim TK() As Char = {"("c, ")"c, "["c, "]"c, "<"c, ">"c, "'"c, """"c}
        Dim SK As String = ""
        For Each KK As Char In S
            SK &= Boolean_Extensions.SelectText(Char_Extensions.ContainsChar(KK, TK), KK, "")
        Next
        For i = 0 To 99
            SK = Remove(SK, {"()", "[]", "<>", "''", """"""})
            If SK = "" Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Every entry of T must occur somewhere in S, ignoring case. An empty T array returns True.
    ''' </summary>
    Public Function Enthält_Alle(ByVal S As String, ByVal ParamArray T() As String) As Boolean
        For Each s1 As String In T
            If Not S.IndexOf(s1, Nothing, StringComparison.OrdinalIgnoreCase) > -1 Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' By String.Equals, two Nothing values count as equal, but Nothing and "" do not.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Gleich(ByVal S As String, ByVal T As String) As Boolean
        Return String.Equals(S, T, StringComparison.OrdinalIgnoreCase)
    End Function
    Public Function Ungleich(ByVal S As String, ByVal T As String) As Boolean
        Return Not Gleich(S, T)
    End Function
    ''' <summary>
    ''' Compares whole strings, not substrings. ContainsAny("nc", {"nc", "tap"}) is True, but "nc2"
    ''' is False.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function ContainsAny(ByVal S As String, ByVal ParamArray T() As String) As Boolean
        Return T.Any(Function(x) Gleich(x, S))
    End Function
    ''' <summary>
    ''' Only the enum type of E is used. Its current value does not affect the result.
    ''' </summary>
    Public Function ContainsEnumName(ByVal S As String, ByVal E As [Enum]) As Boolean
        Return [Enum].GetNames(E.GetType).Any(Function(x) Gleich(x, S))
    End Function
    Public Function ContainsNone(ByVal S As String, ByVal ParamArray T() As String) As Boolean
        Return Not ContainsAny(S, T)
    End Function


    ''' <summary>
    ''' With Remove set, the matched prefix is cut from the caller's variable. A case-insensitive
    ''' ordinal match has the same length as T, so T.Length cuts exactly the matched part.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Begins_With(ByRef S As String, ByVal T As String, Optional ByVal Remove As Boolean = False) As Boolean
        Dim N As Boolean = S.StartsWith(T, StringComparison.OrdinalIgnoreCase)
        If N Then
            If Remove Then S = S.Substring(T.Length)
        End If
        Return N
    End Function

    ''' <summary>
    ''' Returns False when no prefix matches, because the function ends without a Return.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Begins_With(ByVal S As String, ByVal T() As String) As Boolean
        For Each str As String In T
            If S.StartsWith(str, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
    End Function
    ''' <summary>
    ''' Returns the first prefix in array order, so a shorter entry listed before a longer one wins.
    ''' Remove = -1 leaves S alone. Remove &gt;= 0 cuts the prefix plus that many further
    ''' characters, or empties S if it is too short. Example: S = "G01X5", T = {"G01"}, Remove = 1
    ''' gives S = "5" and returns "G01".
    ''' </summary>
    Public Function Begins_With_S(ByRef S As String, ByVal T() As String, Optional ByVal Remove As Integer = -1) As String
        For Each str As String In T
            If S.StartsWith(str, StringComparison.OrdinalIgnoreCase) Then
                If Remove > -1 Then If S.Length >= str.Length + Remove Then S = S.Substring(str.Length + Remove) Else S = ""
                Return str
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returns False when no suffix matches, because the function ends without a Return.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Ends_With(ByVal S As String, ByVal T() As String) As Boolean
        For Each str As String In T
            If S.EndsWith(str, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
    End Function

    <Runtime.CompilerServices.Extension> Public Function Ends_With(ByVal S As String, ByVal T As String) As Boolean
        Return S.EndsWith(T, StringComparison.OrdinalIgnoreCase)
    End Function

    <Runtime.CompilerServices.Extension> Public Sub SetIfTrue(ByRef S As String, ByVal B As Boolean, ByVal T As String)
        If B Then S = T
    End Sub

    ''' <summary>
    ''' Keeps a running maximum and its label together. M and S change only on a strictly greater V,
    ''' so on a tie the first label stays.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub SetIfHigher(ByRef S As String, ByVal V As Integer, ByRef M As Integer, ByVal T As String)
        If V > M Then
            M = V
            S = T
        End If
    End Sub


    ''' <summary>
    ''' Counterpart for a running minimum, with the extra gate B. M and S change only when B holds
    ''' and V is strictly smaller, so on a tie the earlier label stays.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub SITL(ByRef S As String, ByVal B As Boolean, ByVal V As Double, ByRef M As Double, ByVal T As String)
        If B AndAlso V < M Then
            M = V
            S = T
        End If
    End Sub


    ''' <summary>
    ''' Flattens all pieces of every list item, in order, into one list. A Nothing list gives an
    ''' empty list.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Split_Str(ByVal S As List(Of String), Optional ByVal LIM As String = NewLine, Optional ByVal UPC As Boolean = False, Optional ByVal TRM As Boolean = False, Optional ByVal Empty As Boolean = False) As List(Of String)
        Dim D As New List(Of String)
        If S Is Nothing Then Return D
        For Each a In S
            D.AddRange(Split_Str(a, LIM, UPC, TRM, Empty))
        Next
        Return D
    End Function

    ''' <summary>
    ''' Splits on the whole LIM string, which is CRLF by default. Empty pieces are dropped only when
    ''' TRM is set; whitespace-only pieces are trimmed first and then dropped. The Empty flag only
    ''' makes an input of "" return an empty list; otherwise "" gives [""]. Example with LIM ";":
    ''' "a; b;;" gives ["a", "b"] with TRM, and ["a", " b", "", ""] without it.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Split_Str(ByVal S As String, Optional ByVal LIM As String = NewLine, Optional ByVal UPC As Boolean = False, Optional ByVal TRM As Boolean = False, Optional ByVal Empty As Boolean = False) As List(Of String)
        Dim D As New List(Of String)
        If S Is Nothing Then Return D
        If Empty AndAlso S = "" Then Return D
        For Each V As String In S.Split({LIM}, StringSplitOptions.None)
            If TRM Then V = V.Trim()
            If UPC Then V = V.ToUpperInvariant
            If V = "" AndAlso TRM Then Continue For
            D.Add(V)
        Next
        Return D
    End Function

    ''' <summary>
    ''' Starts a new piece before each delimiter character, so each delimiter stays at the front of
    ''' its piece. Example: "X10Y20" with {"X"c, "Y"c} gives ["X10", "Y20"]. A delimiter at the very
    ''' start does not produce an empty piece, because SL is still "".
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Split_Str(ByVal S As String, ByVal LIM() As Char) As List(Of String)
        Dim D As New List(Of String), SL As String = ""
        If Leer(S) Then Return D
        For i = 0 To CNT(S)
            If Char_Extensions.ContainsChar(S(i), LIM) AndAlso SL <> "" Then D.Add(SL) : SL = ""
            SL &= S(i)
        Next
        If SL <> "" Then D.Add(SL)
        Return D
    End Function


    ''' <summary>
    ''' Splits on spaces, but each "[...]" run stays one token, spaces and brackets included. A
    ''' space met while FW is empty is appended instead of splitting, so a word after "]" or after a
    ''' double space keeps a leading space. Example: "G1 [a b]" gives ["G1", "[a b]"].
    ''' </summary>
    Public Function Split_Words(ByVal S As String) As List(Of String)
        Dim D As New List(Of String)
        If S Is Nothing Then Return D
        Dim FW As String = ""
        Dim B As Boolean = False
        For Each K As Char In S
            Select Case K
                Case "["c
                    Lists.AddIf(D, FW <> "", FW)
                    FW = K
                    B = True
                Case "]"c
                    D.Add(FW & K)
                    FW = ""
                    B = False
                Case " "c
                    If FW <> "" AndAlso B = False Then Lists.AddIf(D, FW <> "", FW) : FW = "" Else FW &= " "

                Case Else
                    FW &= K
            End Select
        Next
        If FW <> "" Then D.Add(FW)
        Return D
    End Function


    ''' <summary>
    ''' Removes every case-insensitive occurrence of T and searches again from the start after each
    ''' cut. Text that forms T after a removal is removed as well. Example: "aBCbc" without "bc"
    ''' becomes "abc" and then "a".
    ''' </summary>
    Public Function Remove_IgnoreCase(ByVal S As String, ByVal T As String) As String
        If Leer(S) Then Return ""
        If Leer(T) Then Return S
        Dim D As String = ""
        Do
            Dim N As Integer = S.IndexOf(T, StringComparison.OrdinalIgnoreCase)
            If N = -1 Then Exit Do
            If N > -1 Then D = S.Substring(0, N)
            ' The tail is appended only when something follows the match. D has just been reset to
            ' the head on the line above.
            If N + T.Length < S.Length Then D &= S.Substring(N + T.Length)
            S = D
        Loop
        Return S
    End Function

    ''' <summary>
    ''' Case-sensitive, single pass. A Nothing S gives "".
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Remove(ByVal S As String, ByVal T As String) As String
        If Leer(S) Then Return ""
        If Leer(T) Then Return S
        Return S.Replace(T, "")
    End Function

    ''' <summary>
    ''' Removes entries in order. Empty entries are skipped, because String.Replace rejects an empty
    ''' search string.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Remove(ByVal S As String, ByVal ParamArray T() As String) As String
        For Each Z As String In T
            If (Z) <> "" Then S = S.Replace(Z, "")
        Next
        Return S
    End Function

    ''' <summary>
    ''' Repeats until no double space is left, so any run of spaces becomes one space.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Remove_Double_Spaces(ByVal S As String) As String
        Do While S.Contains("  ") : S = S.Replace("  ", " ") : Loop
        Return S
    End Function

    ''' <summary>
    ''' Repeats until neither " T" nor "T " remains, so several spaces on either side are removed.
    ''' Example: "a  =  b" with "=" becomes "a=b".
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Remove_Space_Around(ByVal S As String, ByVal T As String) As String
        Do While Enthält(S, {" " & T, T & " "}) : S = Replace(S, {" " & T, T & " "}, {T, T}) : Loop
        Return S
    End Function

    ''' <summary>
    ''' Applies the pairs T(i) to U(i) one after another, so a later pair can rewrite text written
    ''' by an earlier one. U needs at least as many entries as T.
    ''' </summary>
    Public Function Replace(ByVal S As String, ByVal T() As String, ByVal U() As String) As String
        For Z As Integer = 0 To UBound(T)
            S = S.Replace(T(Z), U(Z))
        Next
        Return S
    End Function

    <Runtime.CompilerServices.Extension> Public Sub Replace_Me(ByRef S As String, ByVal T As String, ByVal U As String)
        S = S.Replace(T, U)
    End Sub

    ''' <summary>
    ''' Replaces only the first case-insensitive match. Sub_Str builds the head and the tail, and
    ''' T.Count is the length of T.
    ''' </summary>
    Public Sub Replace_Me_Invariant_First(ByRef S As String, ByVal T As String, ByVal U As String)
        Dim N As Integer = S.IndexOf(T, Nothing, StringComparison.OrdinalIgnoreCase)
        If N > -1 Then S = Sub_Str(S, 0, N) & U & Sub_Str(S, N + T.Count, S.Length - N - T.Count)
    End Sub

    Public Sub Ersetze_Me(ByRef S As String, ByVal T As String, ByVal U As String)
        Do
            Dim N As Integer = S.IndexOf(T, Nothing, StringComparison.OrdinalIgnoreCase)
            ' Each pass searches again from index 0, so the text inserted as U is searched too.
            If N > -1 Then S = Sub_Str(S, 0, N) & U & Sub_Str(S, N + T.Count, S.Length - N - T.Count) Else Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Each pass finds the first remaining K and puts the value from IntHelper.Post_Inc(AA, ...),
    ''' with AA starting at 1, after K's first character. Once numbered, that occurrence no longer
    ''' matches K, so the next pass finds the next one. The result is also written back to the
    ''' caller's S.
    ''' </summary>
    Public Function Klammern_Nummerieren(ByRef S As String, Optional ByVal K As String = "<>") As String
        Dim AA As Integer = 1
        Do
            Dim ST As Integer = S.IndexOf(K)
            If ST = -1 Then Return S
            S = S.Substring(0, ST + 1) & IntHelper.Post_Inc(AA, 1, Integer.MaxValue) & S.Substring(ST + 1)
        Loop
    End Function
    ''' <summary>
    ''' Numbers the bare "&lt;&gt;" placeholders in the same way as Klammern_Nummerieren, then
    ''' replaces "&lt;i+1&gt;" with P(i). Placeholders that were already numbered are filled as
    ''' well. Example: "Datei &lt;1&gt; in &lt;2&gt;" with {"a", "b"} becomes "Datei a in b".
    ''' </summary>
    Public Function Var_Insert(ByVal S As String, ByVal P As String()) As String
        Dim AA As Integer = 1
        Do
            Dim ST As Integer = S.IndexOf("<>")
            If ST = -1 Then Exit Do
            S = S.Substring(0, ST + 1) & IntHelper.Post_Inc(AA, 1, Integer.MaxValue) & S.Substring(ST + 1)
        Loop
        If P IsNot Nothing Then
            For i = 0 To Array_Extensions.CNT(P)
                S = S.Replace("<" & i + 1 & ">", P(i))
            Next
        End If
        Return S
    End Function

    Public Function Format(ByVal S As String, Optional ByVal P As String = "") As String
        ' Wraps the single value in an array so both overloads share one path.
        Return Format(S, {P})
    End Function

    Public Function Format(ByVal S As String, ByVal P As String()) As String
        ' "<nl>" becomes CRLF and "[]" becomes a quoted "<>" before numbering, so "[]"
        ' placeholders are numbered and filled together with plain "<>" ones.
        S = S.Replace("<nl>", NewLine).Replace("[]", """<>""")
        Return Var_Insert(S, P)
    End Function

    Public Sub Exchange(ByRef S As String, ByVal T As String, ByVal U As String)
        If S = T Then S = U
    End Sub

    Public Sub Set_IE(ByRef S As String, ByVal T As String)
        ' VB's = treats Nothing like "", so a Nothing S is replaced as well.
        If S = "" Then S = T
    End Sub


    <Runtime.CompilerServices.Extension> Public Function FieldAt(ByVal V As String, ByVal I As Integer, Optional ByVal Lim As Char = ";"c, Optional ByVal DEF As String = "") As String
        Dim L As List(Of String) = Split_Str(V, Lim)
        If IntHelper.I_Range(I, L) Then
            Return L.Item(I)
        Else
            Return DEF
        End If
    End Function

    Public Function LineField(ByVal V As String, ByVal A As Integer, ByVal B As Integer, Optional ByVal Lim As Char = ControlChars.Tab) As String
        ' Drops CRs, takes line A from the LF split, then field B from that line, split on Lim (a
        ' tab by default). Example: "x" & vbTab & "y" & vbCrLf & "z" & vbTab & "w" with A = 1 and
        ' B = 1 gives "w".
        Return FieldAt(FieldAt(Remove(V, vbCr), A, ControlChars.Lf, ""), B, Lim, "")
    End Function

    Public Function FieldDouble(ByVal V As String, ByVal I As Integer, Optional ByVal Lim As Char = ";"c, Optional ByVal Def As Double = 0) As Double
        Return S2D(FieldAt(V, I, Lim), Nothing, Def)
    End Function

    Public Function FieldInt(ByVal V As String, ByVal J As Integer, Optional ByVal Lim As Char = ";"c, Optional ByVal [Def] As Double = 0) As Integer
        ' Def is a Double but is converted with CInt, which rounds to the nearest even number, so
        ' 2.5 becomes 2.
        Return S2I(FieldAt(V, J, Lim), CInt([Def]))
    End Function

    ''' <summary>
    ''' An empty V gives an empty list. Each ";" field goes through S2D with a default of 0.
    ''' </summary>
    Public Function ParseDoubleList(ByVal V As String) As List(Of Double)
        Dim DD As New List(Of Double)
        If V <> "" Then
            For Each s1 As String In Split_Str(V, ";")
                DD.Add(S2D(s1, Nothing, 0))
            Next
        End If
        Return DD
    End Function

    ''' <summary>
    ''' A missing or empty field gives Def. Otherwise To_B decides, which is True for any text
    ''' without an "n", such as "ja" or "0", and False for "nein".
    ''' </summary>
    Public Function FieldBool(ByVal V As String, ByVal I As Integer, Optional ByVal Lim As Char = ";"c, Optional ByVal Def As Boolean = False) As Boolean
        Dim S As String = FieldAt(V, I, Lim)
        If S = "" Then Return Def
        Return To_B(S)
    End Function

    Public Function ParamValue(V As String, ByVal P As String, Optional ByVal Lim As Char = ";"c) As String
        ' Takes the first field that starts with "P=" and removes every "P=" in it. If no field
        ' matches, FirstOrDefault gives Nothing and Remove returns "". Example: "x=1;y=2" with "y"
        ' gives "2".
        Return Remove(Split_Str(V, Lim).FirstOrDefault(Function(x) x.StartsWith(P & "=")), P & "=")
    End Function

    Public Function ParamDouble(V As String, ByVal P As String, Optional ByVal Lim As Char = ";"c, Optional ByVal Def As Double = 0) As Double
        Return S2D(ParamValue(V, P, Lim), Nothing, Def)
    End Function

    Public Function ParseNumberAfter(ByVal V As String, ByVal P As String, Optional [Def] As Double = Double.MinValue) As Double
        ' A missing P gives Def, which defaults to Double.MinValue.
        Dim L As Integer = V.IndexOf(P)
        If L = -1 Then Return Def
        Dim Z As String = "" ' Zahl
        ' Scanning starts one character after the start of P, so for a one-character P it reads
        ' right after the marker. Example: "X12Y3" with "X" collects "12" and stops at "Y".
        For i As Integer = L + 1 To V.Count - 1
            If Char_Extensions.Is_Number(V(i)) Then
                Z &= V(i)
            Else
                Exit For
            End If
        Next
        Return S2D(Z, Nothing, [Def])
    End Function

    Public Function ParamBool(ByVal V As String, ByVal P As String, Optional ByVal Lim As Char = ";"c, Optional ByVal Def As Boolean = False) As Boolean
        Dim J As String = ParamValue(V, P, Lim)
        Return To_B(J, Def)
    End Function

    ''' <summary>
    ''' Each field is trimmed and upper-cased, and T is upper-cased too, so this is a
    ''' case-insensitive whole-field match. Example: "a; B ;c" with "b" is True. Returns False when
    ''' nothing matches, because the function ends without a Return.
    ''' </summary>
    Public Function Any_Para(ByVal S As String, ByVal T As String, Optional ByVal Lim As String = ";") As Boolean
        If S Is Nothing Then Return False
        T = T.ToUpperInvariant
        For Each FL In Split_Str(S, Lim, True, True)
            If FL = T Then Return True
        Next
    End Function

    ''' <summary>
    ''' For i from 1 to 20, the next bare "&lt;&gt;" in the local copy is numbered "&lt;i&gt;", and
    ''' i is counted if "&lt;i&gt;" is present. Example: "&lt;&gt; and &lt;&gt;" gives 2. "&lt;1&gt;
    ''' &lt;&gt;" gives 1, because the bare one also becomes "&lt;1&gt;". "&lt;3&gt;" alone gives 1.
    ''' </summary>
    Public Function Count_Var_Inserts(ByVal S As String) As Integer
        Dim AN As Integer = 0
        For i = 1 To 20
            If Enthält(S, "<>") Then Replace_Me_Invariant_First(S, "<>", "<" & i & ">")
            If Enthält(S, "<" & i & ">") Then AN += 1
        Next
        Return AN
    End Function

    <Runtime.CompilerServices.Extension> Public Function Count_Char(ByVal S As String, ByVal C As Char) As Integer
        Return S.Count(Function(x) x = C)
    End Function

    ''' <summary>
    ''' Length of the run of the last character at the end of S. Example: "abccc" gives 3. Strings
    ''' shorter than 2, and strings of one repeated character, return their full length.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Count_Last_Char(ByVal S As String) As Integer
        If S.Length < 2 Then Return S.Length
        Dim C As Char = S(S.Length - 1)
        For i = S.Length - 2 To 0 Step -1
            If S(i) <> C Then Return S.Length - i - 1
        Next
        Return S.Length
    End Function

    <Runtime.CompilerServices.Extension> Public Function Alt(ByVal S As String, ByVal T As String) As String
        If S Is Nothing OrElse S = "" Then Return T
        Return S
    End Function

    ''' <summary>
    ''' Copies T into S and reports whether it changed. Because VB's = treats Nothing and "" as
    ''' equal, that change counts as no difference.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Was_Diff(ByRef S As String, ByVal T As String) As Boolean
        If S = T Then Return False
        S = T
        Return True
    End Function

    ''' <summary>
    ''' Same copy as Was_Diff, with the result inverted: True means the value was already equal.
    ''' </summary>
    Public Function IS_Same(ByRef S As String, ByVal T As String) As Boolean
        If S <> T Then S = T : Return False
        Return True
    End Function

    Public Function Count_Start_Tabs(ByVal S As String) As Integer
        If S Is Nothing Then Return 0
        For i = 0 To S.Length - 1
            If S(i) <> vbTab Then Return i
        Next
        Return S.Length
    End Function

    <Runtime.CompilerServices.Extension> Public Function Set_Last_Char(ByVal S As String, ByVal C As Char) As String
        ' An empty or Nothing S becomes just C. Otherwise C is appended only if it is not already
        ' the last character.
        If S Is Nothing OrElse S = "" Then Return C
        If S(S.Length - 1) <> C Then S &= C
        Return S
    End Function

    Public Function Ab_First(ByVal S As String, ByVal C As Char, Optional ByVal Return_Empty As Boolean = False) As String
        ' Returns the text after the first C. Without C, S comes back unchanged, or "" when
        ' Return_Empty is set. Example: "key=val" with "="c gives "val".
        If S Is Nothing OrElse Not S.Contains(C) Then Return If(Return_Empty, "", S)
        Return S.Substring(S.IndexOf(C) + 1)
    End Function

    ''' <summary>
    ''' Markers are tried in array order and the first one present wins, even if another marker
    ''' occurs earlier in S. The match ignores case.
    ''' </summary>
    Public Function Ab_First(ByVal S As String, ByVal C As String(), Optional ByVal Return_Empty As Boolean = False) As String
        If Leer(S) Then Return ""
        For Each Y As String In C
            If Enthält(S, Y) Then Return S.Substring(S.IndexOf(Y, Nothing, StringComparison.OrdinalIgnoreCase) + Y.Length)
        Next
        If Return_Empty Then Return ""
        Return S
    End Function

    <Runtime.CompilerServices.Extension> Public Function Ab_Last(ByVal S As String, ByVal C As Char, Optional ByVal Return_Empty As Boolean = False) As String
        ' Example: "C:\a\b.txt" with "\"c gives "b.txt".
        If S Is Nothing OrElse Not S.Contains(C) Then Return If(Return_Empty, "", S)
        Return S.Substring(S.LastIndexOf(C) + 1)
    End Function

    Public Function CMD_Extract_ARG(ByRef S As String, ByVal A As String, Optional ByVal Remove As Boolean = True) As String
        ' Extrahiert ARG A aus S, auch wenn der Wert in Anführungszeichen steht
        Dim L As Integer = S.IndexOf(A & "=", StringComparison.OrdinalIgnoreCase)
        If L = -1 Then Return ""
        Dim R As String = "" ' Erg
        Dim AK As Integer = 0 ' Anzahl Anföhrungszeichen
        Dim AP As Integer = 0 ' Anzahl Apostroph
        Dim AH As String = "" ' Anführungszeichen des Wertes
        For i As Integer = L + A.Length + 1 To S.Count - 1
            R &= S(i)
            If S(i) = """"c Then
                AK += 1
                If AH = "" Then AH = S(i)
            End If
            If S(i) = "'"c Then
                AP += 1
                If AH = "" Then AH = S(i)
            End If
            ' An "=" ends the value only when quotes and apostrophes are both paired, so an "="
            ' inside a quoted value is kept.
            If S(i) = "="c AndAlso AK Mod 2 = 0 AndAlso AP Mod 2 = 0 Then Exit For
        Next
        ' The loop stopped at the next argument's "=". Walking back over letters and "=" removes
        ' that argument's name from R.
        If R.EndsWith("=") Then
            For i As Integer = R.Count - 2 To 0 Step -1
                Select Case UCase(R(i))
                    Case "A"c To "Z"c, "="c
                        R = R.Remove(i)
                    Case Else
                        Exit For
                End Select
            Next
        End If
        ' The removed length covers "A=" plus the raw value, including surrounding spaces, before
        ' R is trimmed.
        If Remove Then S = Remove_Double_Spaces(S.Remove(L, R.Length + A.Length + 1)).Trim
        R = R.Trim
        ' Quotes are stripped only when R starts with the first quote character seen; the last
        ' character is dropped on the assumption that it is the closing quote.
        If AH <> "" AndAlso R.StartsWith(AH) Then R = R.Substring(1, R.Length - 2).Trim
        Return R
    End Function

    <Runtime.CompilerServices.Extension> Public Function Bis_First(ByVal S As String, Optional ByVal C As Char = ";"c, Optional ByVal Return_Empty As Boolean = False) As String
        If S Is Nothing OrElse Not S.Contains(C) Then Return If(Return_Empty, "", S)
        ' Example: "a;b;c" gives "a". Without C, S comes back unchanged, or "" with Return_Empty.
        Return S.Substring(0, S.IndexOf(C))
    End Function

    Public Function Bis_First_S(ByVal S As String, ByVal C As String, Optional ByVal Return_Empty As Boolean = False) As String
        If S Is Nothing OrElse Not S.Contains(C) Then Return If(Return_Empty, "", S)
        Return S.Substring(0, S.IndexOf(C))
    End Function

    Public Function Bis_Last(ByVal S As String, ByVal C As Char, Optional ByVal Return_Empty As Boolean = False) As String
        If S Is Nothing OrElse Not S.Contains(C) Then Return If(Return_Empty, "", S)
        Return S.Substring(0, S.LastIndexOf(C))
    End Function

    Public Function Bis_One_Of(ByVal S As String, ByVal C As Char(), Optional ByVal Return_Empty As Boolean = False) As String
        If S Is Nothing Then Return ""
        ' Cuts at the earliest of the given characters. Unlike Bis_First, a Nothing S gives ""
        ' whatever Return_Empty is.
        Dim I As Integer = S.IndexOfAny(C)
        If I = -1 Then Return If(Return_Empty, "", S)
        Return S.Substring(0, I)
    End Function

    <Runtime.CompilerServices.Extension> Public Function Zwischen(ByVal S As String, ByVal Von As String, ByVal Bis As String, Optional ByVal Start As Integer = 0, Optional ByVal Number As Integer = 0) As String
        If S Is Nothing Then Return ""
        ' Number skips that many further occurrences of Von. Bis is searched from one character
        ' after the chosen Von. Example: "a<1>b<2>" with "<", ">", 0, 1 gives "2". If either
        ' marker is missing, the result is "".
        Dim I As Integer = S.IndexOf(Von, Start)         ' extracts Value between Strings
        If I = -1 Then Return ""
        For i1 As Integer = 0 To Number - 1
            I = S.IndexOf(Von, I + 1)
        Next
        Dim J As Integer = S.IndexOf(Bis, I + 1)
        If I = -1 OrElse J = -1 Then Return ""
        Return S.Substring(I + Von.Length, J - I - Von.Length)
    End Function

    ''' <summary>
    ''' Drops everything from Von through Bis, markers included. There is no nesting count, so any
    ''' Bis resumes output, and a stray Bis is dropped too. Example: "a[b]c" gives "ac".
    ''' </summary>
    Public Function Remove_Zwischen(ByVal S As String, Optional Von As Char = "["c, Optional Bis As Char = "]"c) As String
        Dim D As Boolean = True, K As String = ""
        For Each o As Char In S
            Select Case o
                Case Von
                    D = False
                Case Bis
                    D = True
                Case Else
                    If D Then K &= o
            End Select
        Next
        Return K
    End Function

    <Runtime.CompilerServices.Extension> Public Function Sub_Str(ByRef S As String, ByVal Start As Integer, ByVal Länge As Integer) As String
        ' The length is clamped to what remains, so Sub_Str("abc", 1, 10) gives "bc". A length
        ' below 1, or a start at or past the end, gives "".
        If Länge < 1 Then Return ""
        If Start >= S.Length Then Return ""
        Return S.Substring(Start, mathematik.Min(Länge, S.Length - Start))
    End Function

    Public Function Shorten_Start(ByRef S As String, ByVal L As Integer, Optional ByVal Prefix As String = "") As String
        ' Keeps the last L characters behind Prefix. Example: "C:\long\path" with 4 and "..."
        ' gives "...path".
        If S.Length > L Then Return Prefix & S.Substring(S.Count - L, L) Else Return S
    End Function

    Public Function Shorten_End(ByRef S As String, ByVal L As Integer) As String
        ' Drops the last L characters. Text of length L or less gives "". Example: "A + B + " with
        ' 3 gives "A + B".
        If S.Length > L Then Return S.Substring(0, S.Count - L) Else Return ""
    End Function

    Public Function File_Name_Ext(ByVal S As String) As String
        Return Ab_Last(S, "\"c)
    End Function

    Public Function File_Name(ByVal S As String) As String
        ' Cuts at the last dot, then after the last backslash. Example: "C:\d\x.tar.gz" gives
        ' "x.tar".
        Return (Ab_Last(Bis_Last(S, "."c), "\"c))
    End Function

    Public Function File_Ext(ByVal S As String) As String
        ' Text without a dot comes back whole, in lower case.
        Return Ab_Last(S, "."c).ToLowerInvariant
    End Function

    Public Function File_Dir(ByVal S As String) As String
        ' Without a backslash, the whole S gets "\" appended.
        Return Bis_Last(S, "\"c) & "\"
    End Function

    Public Function IS_Drawing(ByVal S As String) As String
        ' Whole-extension match that ignores case. The Boolean from ContainsAny is returned
        ' through the declared String type.
        Return ContainsAny(File_Ext(S), {"dxf", "svg", "plt", "gbr", "drl"})
    End Function

    Public Function IS_CNC(ByVal S As String) As String
        Return ContainsAny(File_Ext(S), {"nc", "tap", "din", "ngc", "cnc", PP.Endung})
    End Function

    Public Function To_B(ByRef S As String, Optional ByVal D As Boolean = False) As Boolean
        If S Is Nothing OrElse S = "" Then Return D
        ' Examples: "ja", "1" and "0" give True; "Nein" gives False, because the text is
        ' lower-cased first.
        Return Not S.ToLowerInvariant.Contains("n"c) ' Alles andere als *n*ein
    End Function

    Public Function To_I(ByRef S As String, Optional ByVal Min As Integer = Integer.MinValue, Optional ByVal Max As Integer = Integer.MaxValue) As Integer
        ' Non-numeric text becomes 0 through S2I and is then clamped into Min..Max.
        Return mathematik.Clamp(S2I(S, 0), Min, Max)
    End Function

    <Runtime.CompilerServices.Extension> Public Function To_E(ByVal S As String, ByVal DEF As [Enum]) As [Enum]
        If S Is Nothing Then Return DEF
        S = S.Trim
        If S = "" Then Return DEF
        Try
            ' Accepts either the member name or the enum type's name followed by S, both ignoring
            ' case. Example: for an enum Mode with member ModeFast, "fast" matches. If nothing
            ' matches, Enum.Parse receives Nothing and throws, which is logged and turned into
            ' DEF.
            Return CType([Enum].Parse(DEF.GetType, [Enum].GetNames(DEF.GetType).FirstOrDefault(Function(x) Gleich(x, S) OrElse Gleich(x, DEF.GetType.Name & S))), [Enum])
        Catch ex As Exception
            Debugging.Write("EX! To_E", S, DEF.ToString, "", "", "", "", "", "", "", "", "")
            Return DEF
        End Try
    End Function

    ''' <summary>
    ''' Exact, case-sensitive lookup in parallel arrays. E needs at least as many entries as A.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Translate(ByVal S As String, ByVal A() As String, ByVal E() As [Enum], ByVal DEF As [Enum]) As [Enum]
        For i As Integer = 0 To UBound(A)
            If S = A(i) Then Return E(i)
        Next
        Return DEF
    End Function

    Public Function BinaryToInt(ByRef S As String) As Integer
        ' Convert.ToInt32 throws on characters other than 0 and 1.
        Return Convert.ToInt32(S, 2)
    End Function

    Public Function Hex2I(ByRef S As String, Optional ByVal Min As Integer = Integer.MinValue, Optional ByVal Max As Integer = Integer.MaxValue) As Integer
        ' The caller's S is upper-cased and trimmed in place. An empty S, or any non-hex
        ' character, returns Min, not 0. Convert.ToInt32 reads 8 digits as two's complement, so
        ' "FFFFFFFF" gives -1 before clamping.
        S = S.ToUpperInvariant.Trim
        If S = "" Then Return Min
        For Each K As Char In S
            Select Case K
                Case "A"c To "F"c, "0"c To "9"c
                Case Else : Return Min
            End Select
        Next
        Return mathematik.Clamp(Convert.ToInt32(S, 16), Min, Max)
    End Function

    Public Function HEX2BA(ByRef S As String) As Byte()
        S = Remove(S, " ")
        ' Spaces are removed from the caller's string too. Odd length is logged and gives Nothing.
        ' Example: "0A FF" gives {10, 255}.
        If S.Count Mod 2 <> 0 Then Debugging.Write("HEX_2_BA ERROR", "", "", "", "", "", "", "", "", "", "", "") : Return Nothing
        Dim FH(S.Length / 2 - 1) As Byte
        For i = 0 To Array_Extensions.CNT(FH)
            Dim V As Integer = Hex2I(Sub_Str(S, i * 2, 2), Integer.MinValue, Integer.MaxValue)
            ' Integer.MinValue is passed as Min, so it serves as the failure value for an invalid
            ' pair.
            If V = Integer.MinValue Then Debugging.Write("HEX_2_BA ERROR", "", "", "", "", "", "", "", "", "", "", "") : Return Nothing
            FH(i) = CByte(V)
        Next
        Return FH
    End Function

    Public Function Hex2UI64(ByRef S As String) As UInt64
        Return Convert.ToUInt64(S, 16)
    End Function

    Public Function ParseUInt64(ByRef S As String) As UInt64
        S = Remove(S.ToUpperInvariant.Trim, " ")
        ' The markers are tested in the order H, D, B. Any hex text that contains the digit D, B or C
        ' must carry an H, or it is read as decimal, binary or bit commands. Text with no marker is
        ' read as hex.
        If Enthält(S, {"HEX", "H"}) Then Return Convert.ToUInt64(Remove(S, {"HEX", "H"}), 16)
        If Enthält(S, {"DEC", "D"}) Then Return Convert.ToUInt64(Remove(S, {"DEC", "D"}), 10)
        If Enthält(S, {"BIN", "B"}) Then Return Convert.ToUInt64(Remove(S, {"BIN", "B"}), 2)
        ' Pieces start at each M, S or C and are applied left to right. M sets all bits, so a
        ' later M undoes earlier S and C pieces.
        If Enthält(S, {"M", "S", "C"}) Then
            Dim R As UInt64 = 0
            For Each T In Split_Str(S, {"M"c, "S"c, "C"c})
                If Enthält(T, "M") Then R = UInt64.MaxValue
                If Enthält(T, "S") Then UInt64Extensions.SetBit(R, CByte(S2I(T, 0)), True)
                If Enthält(T, "C") Then UInt64Extensions.ClearBit(R, CByte(S2I(T, 0)), True)
            Next
            Return R
        End If
        ' Text with no marker is parsed as plain hex.
        Return Convert.ToUInt64(S, 16)
    End Function

    Public Function Extract_Hex(ByRef S As String, ByVal Start As Integer, ByVal Länge As Integer) As Integer
        Return Hex2I(Sub_Str(S, Start, Länge), Integer.MinValue, Integer.MaxValue)
    End Function

    Public Function SVG_Color(ByVal S As String) As Drawing.Color
        S = Remove(S, "#")
        ' Three-digit shorthand is doubled, so "f80" becomes "ff8800". Lower case is fine because
        ' Hex2I upper-cases. An invalid pair gives Integer.MinValue, which Color.FromArgb rejects
        ' with an exception.
        If S.Length = 3 Then S = S(0) & S(0) & S(1) & S(1) & S(2) & S(2)
        Dim R As Integer = Hex2I(Sub_Str(S, 0, 2), Integer.MinValue, Integer.MaxValue)
        Dim G As Integer = Hex2I(Sub_Str(S, 2, 2), Integer.MinValue, Integer.MaxValue)
        Dim B As Integer = Hex2I(Sub_Str(S, 4, 2), Integer.MinValue, Integer.MaxValue)
        Return Drawing.Color.FromArgb(R, G, B)
    End Function
    Public Function Compressed_Date(ByVal S As String) As DateTime
        Try
            ' Fills up to seven two-digit groups: year after 2000, month, day, hour, minute,
            ' second, millisecond. Groups beyond the text length stay 0. A text shorter than 6
            ' digits leaves month or day at 0, so the constructor throws and the default DateTime
            ' is returned.
            Dim DV(6) As Integer
            For i = 0 To 6
                If i * 2 + 2 <= S.Length Then DV(i) = CInt(Sub_Str(S, i * 2, 2))
            Next
            Return New DateTime(2000 + DV(0), DV(1), DV(2), DV(3), DV(4), DV(5), DV(6))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a plain key by keeping A-Z and digits, writing the German umlauts and ß as two
    ''' letters, and mapping other accented capitals to their base letter. Everything else, spaces
    ''' included, is dropped. The umlaut cases come before the ranges that contain them, so Ä gives
    ''' "AE", not "A". Example: "Über 5 m" gives "UEBER5M".
    ''' </summary>
    Public Function Easykey_Str(S As String) As String
        S = S.ToUpperInvariant
        Dim N As String = ""
        For Each K As Char In S
            Select Case K
                Case "A"c To "Z"c
                    N &= K
                Case "0"c To "9"c
                    N &= K
                Case "Ä"c
                    N &= "AE"
                Case "Ö"c
                    N &= "OE"
                Case "Ü"c
                    N &= "UE"
                Case "ß"c
                    N &= "SS"
                Case "À"c To "Æ"c
                    N &= "A"
                Case "È"c To "Ë"c
                    N &= "E"
                Case "Ì"c To "Ï"c
                    N &= "I"
                Case "Ò"c To "Ö"c
                    N &= "O"
                Case "Ù"c To "Ü"c
                    N &= "U"
                Case "Ç"c
                    N &= "C"
                Case "Ð"c
                    N &= "D"
                Case "Ñ"c
                    N &= "N"
                Case "Ý"c
                    N &= "Y"
            End Select
        Next
        Return N
    End Function

    ''' <summary>
    ''' Characters accepted by Char_Extensions.Is_Math go to CC, all others to KK. When a non-math
    ''' character follows collected math characters and KK is not blank, the pair (KK, CC) is
    ''' emitted and KK restarts with that character. Before the first math character, everything
    ''' piles into KK. The last pair is added even if CC is empty.
    ''' </summary>
    Public Function Split_CMD(ByVal S As String) As List(Of CommandValue)
        Dim D As New List(Of CommandValue)
        Dim BG As Boolean = True
        Dim KK As String = ""
        Dim CC As String = ""
        For Each K In S
            If Char_Extensions.Is_Math(K) Then BG = False : CC &= K
            If Not Char_Extensions.Is_Math(K) Then
                If Not BG AndAlso CC <> "" AndAlso KK.Trim <> "" Then
                    D.Add(New CommandValue(KK, CC))
                    KK = K
                    CC = ""
                Else
                    KK &= K
                End If

            End If
        Next
        If KK.Trim <> "" Then D.Add(New CommandValue(KK, CC))
        Return D
    End Function

    <Runtime.CompilerServices.Extension> Public Sub ADD(ByRef S As String, ByVal T As String, Optional ByVal Lim As String = ";")
        ' The first item goes in without a separator.
        If S = "" Then S = T : Exit Sub
        S &= Lim & T
    End Sub

    Public Sub AddIfTrue(ByRef S As String, ByVal B As Boolean, ByVal T As String, Optional ByVal Lim As String = ";")
        ' Both statements after the inner Then belong to the inner If, so an empty S is set to T
        ' and the sub exits. A non-empty S falls through to the append on the next line.
        If B Then If S = "" Then S = T : Exit Sub
        If B Then S &= Lim & T
    End Sub

    Public Sub Add_Line(ByRef S As String, ByVal T As String)
        ' A CRLF is inserted only between text, so an empty S or one already ending in CRLF gets
        ' none.
        If Not S.EndsWith(NewLine) AndAlso S <> "" Then S &= NewLine
        S &= T
    End Sub

    ''' <summary>
    ''' Each round cuts from the last CRLF onward, so a trailing CRLF counts as an empty line.
    ''' Example: "a" &amp; vbCrLf &amp; "b" &amp; vbCrLf with Count 1 gives "a" &amp; vbCrLf &amp;
    ''' "b". With no CRLF left, the result is "".
    ''' </summary>
    Public Function Remove_Line(ByVal S As String, Optional ByVal Count As Integer = 1) As String
        For i = 0 To Count - 1
            Dim L As Integer = S.LastIndexOf(NewLine)
            If L > -1 Then S = S.Substring(0, L) Else Return ""
        Next
        Return S
    End Function

    ''' <summary>
    ''' Splits on A and keeps, from each piece that contains B, the text before its first B.
    ''' Example: "x{a}y{b}" gives ["a", "b"].
    ''' </summary>
    Public Function List_Klammern(ByVal S As String, Optional ByVal A As Char = "{"c, Optional ByVal B As Char = "}"c) As List(Of String)
        Dim D As New List(Of String)
        For Each l In S.Split(A)
            Lists.AddIf(D, l.Contains(B), Bis_First(l, B))
        Next
        Return D
    End Function

    ''' <summary>
    ''' Appends A, a number from IntHelper.Pre_Inc(J, 1) and B to S, and rescans L from the start
    ''' after each rename. A name is accepted only once no entry of L equals it, compared
    ''' case-sensitively.
    ''' </summary>
    Public Function Make_Unique(ByVal S As String, ByVal L As List(Of String), Optional ByVal A As String = " (", Optional ByVal B As String = ")") As String
        If L Is Nothing OrElse L.Count = 0 Then Return S
        Dim D As String = S, J As Integer = 1
        Do
            For Each T In L
                If T = D Then D = S & A & IntHelper.Pre_Inc(J, 1) & B : Continue Do
            Next
            Exit Do
        Loop
        Return D
    End Function

    ''' <summary>
    ''' Keeps only text inside brackets, using C as a stack of open brackets. An opening bracket is
    ''' pushed before it is added, and a closing one is added before it is popped, so both
    ''' delimiters appear. Example: "a[b]c" gives "[b]". A closing bracket that does not match the
    ''' top of the stack is only logged.
    ''' </summary>
    Public Function Structure_Only(ByVal S As String) As String
        Dim D As String = ""
        Dim A As String = "[<{"
        Dim B As String = "]>}"
        Dim C As String = ""
        For Each K In S
            If A.Contains(K) Then C &= K
            If C.Length > 0 Then D &= K
            If K = vbCr Then D &= NewLine
            If B.Contains(K) Then If C.Length > 0 AndAlso B.IndexOf(K) = A.IndexOf(C.Last) Then C = C.Substring(0, C.Length - 1) Else Debugging.Write("String.Strucure_Only String bracket structure is wrong!", "", "", "", "", "", "", "", "", "", "", "")
        Next
        Return D
    End Function

    Public Function Serienbrief_Zeile(ByVal S As String) As Integer
        Return S2I(Zwischen(S, "<", ">"), 1)
    End Function

    Public Function Serienbrief_Spalte(ByVal S As String) As Integer
        ' The column letters between "<" and ">" become a number, at least 1.
        Return mathematik.Max(ColumnLettersToNumber(Zwischen(S, "<", ">")), 1)
    End Function

    ''' <summary>
    ''' Base-26 column letters: "A" is 1, "Z" is 26, and "AB" is 1 * 26 + 2 = 28. Characters outside
    ''' A-Z leave D unchanged.
    ''' </summary>
    Public Function ColumnLettersToNumber(ByVal S As String) As Integer
        Dim D As Integer = 0
        For Each K In S.ToUpperInvariant
            Dim AC As Integer = Asc(K)
            IntHelper.SetIfTrue(D, AC >= 65 AndAlso AC <= 90, D * 26 + AC - 64)
        Next
        Return D
    End Function

    Public Function AxisToIndex(ByVal S As String) As Integer
        Select Case S.ToUpperInvariant
            Case "X" : Return 0
            Case "Y" : Return 1
            Case "Z" : Return 2
            Case Else : Return -1
        End Select
    End Function

    Public Function To_Date(ByVal S As String, Optional ByVal F As String = "yyMMdd") As Date
        If Leer(S) Then Return Nothing
        Try
            ' A Nothing format provider means the current culture. A parse failure or empty text
            ' gives the default Date.
            Return DateTime.ParseExact(S.Trim, F, Nothing)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    <Runtime.CompilerServices.Extension> Public Function Leer(ByVal S As String) As Boolean
        Return S Is Nothing OrElse S = ""
    End Function

    <Runtime.CompilerServices.Extension> Public Function To_Byte(ByVal S As String) As Byte()
        Dim D(S.Length - 1) As Byte
        For i = 0 To S.Length - 1
            ' One byte per character, from Asc.
            D(i) = Asc(S(i))
        Next
        Return D
    End Function

    <Runtime.CompilerServices.Extension> Public Function Quote(ByVal S As String) As String
        Return """" & S & """"
    End Function
    Public Function Bracket(ByVal S As String, Optional ByVal A As String = "(", Optional ByVal B As String = ")") As String
        Return A & S & B
    End Function

    ''' <summary>
    ''' Replaces the leading run of A with B and copies the rest unchanged. Example: "000123" with
    ''' "0"c and " "c gives "   123".
    ''' </summary>
    Public Function Replace_Leading_Character(ByVal S As String, ByVal A As Char, ByVal B As Char) As String
        Dim R As String = ""
        For i As Integer = 0 To CNT(S)
            If S(i) = A Then R &= B Else R &= S.Substring(i) : Exit For
        Next
        Return R
    End Function

    <Runtime.CompilerServices.Extension> Public Function To_Hotkey(ByVal S As String) As String
        Dim C As String = ""
        For Each k In S.Split("+"c)
            ' Each "+"-separated part is read as a hex key code with Min 0, so invalid parts give
            ' 0 and are skipped. Example: "11+41" looks up codes 17 and 65.
            Dim i As UInt32 = Hex2I(k, 0)
            If i > 0 AndAlso i < 256 Then
                Dim KC As String = KEY_Props(i).GermanName
                ' When there is no German name, the Keys enum name is used, followed by the
                ' original hex text in quotes.
                If KC = "" Then KC = CType(i, Keys).ToString & Quote(k)
                C &= KC & " + "
            End If
        Next
        If C = "" Then Return ""
        ' Removes the trailing " + " left by the loop.
        Return Shorten_End(C, 3)
    End Function


    ' GCode

    Public Function Klammer(ByVal S As String, ByVal A As String) As String                   ' (setter ...)
        ' Takes the text between "A(" and the next ")", then whatever follows its last "(" and
        ' comes before its last ")". Example: "M3 T(5)" with "T" gives "5". Without "A(", the
        ' result is "".
        If S.Contains(A & "(") Then Return Bis_Last(Ab_Last(Zwischen(S, A & "(", ")"), "("c), ")"c) Else Return ""
    End Function

    Public Function AINE(ByVal S As String, ByVal A As String) As String              ' add_if_not_empty
        If S <> "" Then Return S & A Else Return ""
    End Function

    Public Sub FW_HEX(ByVal S As String, ByVal B() As Byte)
        For Each x In Split_Str(S)
            ' Only lines of at least 13 characters whose characters 7 and 8 are "00" are used.
            If x.Length < 13 Then Continue For
            If Sub_Str(x, 7, 2) = "00" Then
                ' Four hex digits from position 3 give the start address in B. The data runs from
                ' position 9 to two characters before the end of the line.
                Dim A As Integer = Extract_Hex(x, 3, 4)
                ' The data is padded to 32 hex digits with "F", so a short line fills its
                ' remaining bytes with 255. B needs room for A + 16 bytes.
                x = Sub_Str(x, 9, x.Length - 11).PadRight(32, "F"c)
                For i = 0 To 15
                    B(A + i) = Extract_Hex(x, i * 2, 2)
                Next
            End If
        Next
    End Sub


''' <summary>
''' Inclusive tolerance: 2.0 and 2.5 with T = 0.5 count as equal.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Gleich(ByVal D As Double, ByVal A As Double, ByVal T As Double) As Boolean
    Return Math.Abs(D - A) <= T
End Function

    ''' <summary>
    ''' K's hash string is computed once and compared with each element's. Returns False when none
    ''' matches, because the function ends without a Return.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Enthält(L As List(Of Contour2), K As Contour2) As Boolean
        Dim HS As String = K.Hash_Str

        For Each OK As Contour2 In L
            If OK.Hash_Str = HS Then
                Return True
            End If
        Next

    End Function

Public Sub AddIfTrue(ByRef D As Double, ByVal B As Boolean, ByVal V As Double)

    If B Then D += V

End Sub

''' <summary>
''' Exact comparison with no tolerance. V is copied into D only when it differs.
''' </summary>
<Runtime.CompilerServices.Extension> Function Was_Diff(ByRef D As Double, ByVal V As Double) As Boolean

    If D = V Then Return False

    D = V
    Was_Diff = True

End Function

''' <summary>
''' Compares by name text, so members with the same name in different enum types count as equal.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Was_Diff(ByRef E As [Enum], ByVal V As [Enum]) As Boolean

    If E.ToString = V.ToString Then Return False

    E = V
    Was_Diff = True

End Function

''' <summary>
''' Unlike the String Alt, B is preferred here and A is the fallback when B is Nothing.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Alt(A As Pen, B As Pen) As Pen
    If B Is Nothing Then Return A
    Return B
End Function

''' <summary>
''' Same order as the Pen overload: B is preferred, and A is used only when B is Nothing.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Alt(A As Brush, B As Brush) As Brush
    If B Is Nothing Then Return A
    Return B
End Function

<Runtime.CompilerServices.Extension> Public Function Quote(ByVal C As Char) As String
    Return """" & C & """"
End Function

    Public Sub Replace(ByRef I As Integer, ByVal A As Integer, ByVal N As Integer)

        If I = A Then I = N

    End Sub
End Module
End Namespace
