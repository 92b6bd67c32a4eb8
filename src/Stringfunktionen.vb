' Converts text to numbers and back with unit handling, and supplies small helpers for joining,
' counting up, times and identifiers. Parsing first strips the text with Clean_Number_Str, which
' turns ',' into '.', then reads it with EN_US and Numberstyle. D2S formats with a fixed decimal
' count from Format_Strs or with the unit's own format.
Namespace Calleza
Module Stringfunktionen
    Public Format_Strs() As String = {"0", "0.0", "0.00", "0.000", "0.0000", "0.00000", "0.000000", "0.0000000", "0.00000000", "0.000000000",
                   "0.0000000000"}

    ''' <summary>
    ''' The literal tokens "D_MAX" and "N_DEF" map to those constants. Otherwise "12,5" is cleaned
    ''' to "12.5" and parsed, while "1.234,5" becomes "1.234.5", fails and returns DEF. A parsed
    ''' value is passed through EH.To_Base unless U is None.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function S2D(ByVal S As String, Optional ByVal U As Unit2 = Unit2.None, Optional ByVal DEF As Double = 0) As Double
        If S = "D_MAX" Then Return D_MAX
        If S = "N_DEF" Then Return N_DEF
        If Not Double.TryParse(Clean_Number_Str(S), Numberstyle, EN_US, S2D) Then Return DEF
        If U = Unit2.None Then Return S2D
        Return EH.To_Base(S2D, U)
    End Function

    <Runtime.CompilerServices.Extension> Public Function S2D(ByVal S As List(Of String)) As List(Of Double)
        S2D = New List(Of Double)
        For Each i In S
            S2D.Add(S2D(i))
        Next
    End Function

    ''' <summary>
    ''' With Exp False, e and E are dropped like every other letter, so "12 px" parses as 12. Float
    ''' allows a decimal point, but Int32.TryParse still fails unless the fraction is zero.
    ''' </summary>
    Public Function S2I(ByVal S As String, Optional ByVal DEF As Integer = 0) As Integer
        If Not Int32.TryParse(Clean_Number_Str(S, False), Numberstyle, EN_US, S2I) Then Return DEF
    End Function

    ''' <summary>
    ''' N_DEF yields the Auto text, and Custom skips unit handling. Otherwise V goes through
    ''' EH.To_Unit, Known_Fractions is consulted only when Fractions is set and U is Inch or ft, and
    ''' Plusminus prefixes "+" to zero and positive values.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function D2S(ByVal V As Double, Optional ByVal U As Unit2 = Unit2.None, Optional ByVal Auto As String = "", Optional ByVal Append_Unit As Boolean = True, Optional ByVal Stellen As Integer = -1, Optional ByVal Fractions As Boolean = False, Optional ByVal Plusminus As Boolean = False, Optional ByVal Custom_Format As String = "") As String
        Try
            If V = N_DEF Then Return Auto
            If U = Unit2.Custom Then Return Microsoft.VisualBasic.Strings.Format(V, Custom_Format)

            U = EH.Translate_Unit(U)
            If Not Stellen = -1 Then
                D2S = Microsoft.VisualBasic.Strings.Format(EH.To_Unit(V, U), Format_Strs(Stellen))
            Else
                D2S = Microsoft.VisualBasic.Strings.Format(EH.To_Unit(V, U), EH.L(U).Format)
            End If
            If Fractions AndAlso IsInArray(U, New [Enum]() {Unit2.Inch, Unit2.ft}) Then D2S = Alt(Known_Fractions.Check(V, U), D2S)
            If Append_Unit Then D2S += EH.L(U).Name_S
            If Plusminus AndAlso V >= 0 Then D2S = "+" + D2S
        Catch ex As Exception
            Return V.ToString
        End Try
    End Function

    ''' <summary>
    ''' Drops every character except digits, '.', '-', ',' and, when Exp is set, e/E, so "-1,5e3 mm"
    ''' becomes "-1.5e3". A '+' sign is removed as well.
    ''' </summary>
    Public Function Clean_Number_Str(ByVal S As String, Optional ByVal Exp As Boolean = True) As String
        Clean_Number_Str = ""
        For Each c In S
            Select Case c
                Case "0"c To "9"c, "."c, "-"c : Clean_Number_Str += c
                Case ","c : Clean_Number_Str += "."
                Case "e"c, "E"c : If Exp Then Clean_Number_Str += c
            End Select
        Next
    End Function

    ''' <summary>
    ''' After removing CMD and trimming, only the leading run of digits, signs, '.' and ',' is read,
    ''' so remaining text "1200 S100" gives 1200. If no number leads, Zahl stays empty and DEF is
    ''' returned.
    ''' </summary>
    Public Function Number_After_CMD(ByVal S As String, ByVal CMD As String, ByVal DEF As Double) As Double
        S = S.Remove(CMD).Trim
        Dim Zahl As String = ""
        For Each c In S
            Select Case c
                Case "0"c To "9"c, "."c, ","c, "-"c, "+"c : Zahl += c
                Case Else : Exit For
            End Select
        Next
        Return S2D(Zahl, , DEF)
    End Function


    Public Function Make_GUID() As String
        Return Guid.NewGuid.ToString("N").ToUpperInvariant
    End Function

    Public Function Remove_Doppelleerzeichen(ByVal S As String) As String
        While True
            If Not S.Contains("  ") Then Return S
            S = S.Replace("  ", " ")
        End While
    End Function

    ''' <summary>
    ''' Seconds become a fraction of a day for an OA date, printed as HH:mm:ss, so 3725 gives
    ''' "01:02:05". Anything of one day or more wraps, e.g. 90000 gives "01:00:00".
    ''' </summary>
    Public Function Zeit_Str(ByVal Sekunden As Double) As String
        If Double.IsNaN(Sekunden) OrElse Sekunden > 100000000 Then Return ""
        Return Microsoft.VisualBasic.Format(Date.FromOADate(Sekunden / c_Day_s), "HH:mm:ss")
    End Function

    ''' <summary>
    ''' Indices 0 to ED are joined inclusively. Entries equal to "" are skipped when Empty is False,
    ''' and the trailing Lim is cut off, so with ED 2, {"a","","b"} and Empty False give "a;b".
    ''' </summary>
    Public Function Verketten(ByVal S() As String, Optional ByVal Lim As String = ";", Optional ByVal Prefix As String = "", Optional ByVal Suffix As String = "", Optional ByVal Empty As Boolean = True, Optional ByVal ED As Integer = -1) As String
        If S Is Nothing Then Return ""
        Verketten = ""
        If ED = -1 Then ED = S.CNT
        For i = 0 To ED
            If Empty OrElse Not S(i) = "" Then Verketten += Prefix + S(i) + Suffix + Lim
        Next
        If Verketten = "" Then Return Verketten
        Return Verketten.Substring(0, Verketten.Length - Lim.Length)
    End Function

    Public Function Verketten(ByVal S As List(Of String), Optional ByVal Lim As String = ";", Optional ByVal Prefix As String = "", Optional ByVal Suffix As String = "", Optional ByVal Empty As Boolean = True, Optional ByVal ED As Integer = -1) As String
        Return Verketten(S.ToArray, Lim, Prefix, Suffix, Empty, ED)
    End Function

    ''' <summary>
    ''' Von 2 and Bis 4 give "2;3;4", and Von greater than Bis gives "".
    ''' </summary>
    Public Function Aufzählen(ByVal Von As Integer, ByVal Bis As Integer, Optional ByVal T As String = ";") As String
        If Von > Bis Then Return ""
        Aufzählen = Von.ToString
        For i = Von + 1 To Bis
            Aufzählen += T + i.ToString
        Next
    End Function
End Module
End Namespace
