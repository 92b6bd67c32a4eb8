Option Infer On

Namespace Calleza
Module M_Matheval
    ''' <summary>
    ''' Variable names match case-insensitively, independent of culture.
    ''' </summary>
    Public Math_Vars As Dictionary(Of String, Double) = New Dictionary(Of String, Double)(StringComparer.InvariantCultureIgnoreCase)

    'so wird der Parameterstring übergeben:  Matheval("3+4*2/2", Unit2.None, 0)
    Public Function Matheval(S As String, Optional U As Unit2 = Unit2.None, Optional Def As Double = 0, Optional Save_Fractions As Boolean = False) As Double
        ' The result starts as Def, so empty input and any exception caught below both return the
        ' default.
        Dim ErgD As Double = Def
        Try
            ' Variables are substituted first, so a field holding only "<name>" is evaluated like
            ' typed text.
            Insert_Vars(S)
            If S Is Nothing OrElse S = "" Then Return ErgD
            S = Remove(S, Globale_Variablen.EH.Name_S(U))
            If S = "" Then Return ErgD
            ' The search starts at index 1, so a leading sign such as "-5" is read as a plain
            ' number, not as a formula.
            If S.IndexOfAny({"*"c, "/"c, "+"c, "-"c, " "c}, 1) = -1 Then Return S2D(S, U, ErgD)

            ' "3 4" becomes "3p4", which adds the numbers. This must happen before cleaning,
            ' because cleaning drops spaces.
            Dim Math_String As String = Clean_Math_Str(Space_2_Plus(S))
            'Falls die Formel ungültig ist, so etwa weil Klammern unausgewogen
            'sind, so wird der Vorgabewert zurückgegeben.
            If Count_Char(Math_String, "("c) <> Count_Char(Math_String, ")"c) Then Return ErgD

            'Zuerst Klammerterme ausrechnen, innerste Klammer als erstes
            Do While Math_String.Contains("(") 'maximal so oft, wie Klammerterme vorliegen
                ' The last "(" is the innermost one. The first ")" after it closes it.
                Dim K1 As Integer = Math_String.LastIndexOf("("c)
                Dim K2 As Integer = Math_String.IndexOf(")"c, K1)
                ' Equal counts can still be misordered, as in ")3(", which is caught here.
                If K2 = -1 Then Return ErgD 'Unausgewogene Klammerausdrücke
                'Innerstes Klammerteil ausrechnen und statt Klammer einsetzen, 
                'z.B.: 10-(3+4*3)/2+1 wird zu 10-15/2+1
                Insert_Result(Math_String, K1, K2, CStr(Eval_Me(Math_String.Substring(K1 + 1, K2 - K1 - 1))))
            Loop

            ' The unit conversion applies once to the whole result, not to each operand.
            ErgD = Globale_Variablen.EH.To_Base(Eval_Me(Math_String), U)

            If Save_Fractions Then
                ' Only a single fraction such as "1/3" with no other operator is recorded. The
                ' stored value includes the 1e-10 added here.
                If Count_Char(S, "/"c) = 1 AndAlso S.IndexOfAny({"*"c, "+"c, "-"c}) = -1 Then
                    ErgD += 0.0000000001
                    Globale_Variablen.Known_Fractions.Add(S, ErgD, U)
                End If
            End If
        Catch ex As Exception
        End Try
        Return ErgD
    End Function

    ''' <summary>
    ''' Each "&lt;name&gt;" is replaced by its value from Math_Vars. Unknown names become 0.
    ''' </summary>
    Public Sub Insert_Vars(ByRef S As String)
        'Variablen einsetzen
        While Enthält_Alle(S, "<", ">")
            Dim VN As String = Zwischen(S, "<", ">", 0, 0)
            Replace_Me(S, "<" & VN & ">", CStr(GetValueOrDefault(Math_Vars, VN, 0)))
        End While
    End Sub

    'Leerzeichen zwischen zwei Zahlen durch p ersetzen
    Private Function Space_2_Plus(S As String) As String
        ' S must not be empty. The caller checks this.
        Dim ErgS As String = S(0)
        For i As Integer = 1 To S.Length - 1
            ' When "p" is inserted, ErgS already has i+1 characters, so the space itself is
            ' skipped. Other spaces are removed later by Clean_Math_Str.
            If i < S.Length - 1 AndAlso S(i) = " "c AndAlso S(i + 1).Is_Number AndAlso S(i - 1).Is_Number Then ErgS &= "p"
            If ErgS.Length < i + 1 Then ErgS &= S(i)
        Next
        Return ErgS
    End Function

    Private Function Clean_Math_Str(S As String) As String
        Dim ErgS As String = ""
        'Nur gewünschte Zeichen zulassen
        For Each c As Char In S
            Select Case c
                ' "p" must stay, because it marks the additions inserted by Space_2_Plus.
                Case "0"c To "9"c, "."c, ","c, "+"c, "-"c, "*"c, "/"c, "("c, ")"c, "p"c : ErgS &= c
            End Select
        Next
        Return ErgS
    End Function

    'Minustermvorzeichen durch m ersetzen, Plusvorzeichen durch p ersetzen, damit keine Plus und Minuszeichen als Trenner genutzt werden
    Private Function Replace_Plusminus(S As String) As String
        Dim ErgS As String = S(0)
        For i As Integer = 1 To S.Length - 1
            ' A sign directly after an operator stays "+" or "-" and is read as part of the
            ' following number, as in "3*-2". The first and last characters are never converted.
            If S(i) = "+"c AndAlso i < S.Length - 1 AndAlso (S(i + 1).Is_Operator OrElse Not S(i - 1).Is_Operator) Then ErgS &= "p"
            If S(i) = "-"c AndAlso i < S.Length - 1 AndAlso (S(i + 1).Is_Operator OrElse Not S(i - 1).Is_Operator) Then ErgS &= "m"
            If ErgS.Length < i + 1 Then
                ErgS &= S(i)
            End If
        Next

        Return ErgS
    End Function

    Private Sub Insert_Result(ByRef S As String, A As Integer, B As Integer, Result As String)
        ' Positions A through B inclusive are replaced by Result.
        S = S.Substring(0, A) & Result & S.Substring(B + 1, S.Length - B - 1)
    End Sub

    Private Function Eval_Me(S As String) As Double
        S = Replace_Plusminus(S)
        ' Multiplication and division run before p and m. Each runs left to right, e.g.
        ' "10m15/2p1" becomes "10m7.5p1", then "2.5p1", then "3.5".
        Do While Calc(S, {"/"c, "*"c}) : Loop
        Do While Calc(S, {"p"c, "m"c}) : Loop

        Return S2D(S, Unit2.None, 0)
    End Function

    Private Function Calc(ByRef S As String, OPS As Char()) As Boolean
        Dim O1 As Integer = S.IndexOfAny(OPS, 1)
        If O1 = -1 Then Return False
        'Erste Zahl suchen und Start ermitteln
        Dim S1 As Integer = O1
        Do While S1 > 0 AndAlso S(S1 - 1).Is_Number : S1 -= 1 : Loop

        Dim T1 As Double = S2D(S.Substring(S1, O1 - S1), Unit2.None, 0)
        'Zweite Zahl suchen und Ende ermitteln
        Dim S2 As Integer = O1
        Do While S2 < S.Length - 1 AndAlso S(S2 + 1).Is_Number : S2 += 1 : Loop
        Dim T2 As Double = S2D(S.Substring(O1 + 1, S2 - O1), Unit2.None, 0)

        Dim R As Double = 0
        Select Case S(O1)
            Case "*"c ' Multiplikation
                R = T1 * T2
            Case "/"c ' Division
                ' Division by zero yields 0, not infinity.
                If T2 <> 0 Then R = T1 / T2
            Case "p"c ' Plus 
                R = T1 + T2
            Case "m"c ' Minus
                R = T1 - T2
        End Select

        'Das Ergebnis der Rechnung wird einfach statt der beiden Operanden eingesetzt, somit kann danach die weitere Rechnung erfolgen.
        Insert_Result(S, S1, S2, CStr(R))

        Return True
    End Function
End Module
End Namespace
