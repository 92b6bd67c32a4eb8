' Fills a template with a Point4D. Each part in angle brackets is replaced by one coordinate,
' picked by the first of X, Y, Z or R it contains, and the coordinate is formatted with those
' letters turned into digit placeholders.
Imports System


Namespace Calleza
Module Print
<System.Diagnostics.DebuggerStepThrough()>
    Public Function To_Str(P As _Punkt.Point4D, Optional F As String = "<XXXX.XX> <YYYY.YY> <ZZZZ.ZZ> <RRRR.RR>") As String
        Dim VRu As String = F

        For Each A As String In List_Klammern(F, "<"c, ">"c)
            Dim W As Double
            If Enthält(A, "X") Then
                W = P.X
            ElseIf Enthält(A, "Y") Then
                W = P.Y
            ElseIf Enthält(A, "Z") Then
                W = P.Z
            ElseIf Enthält(A, "R") Then
                W = P.R
            End If
            ' For example, <XXXX.XX> becomes the pattern 0000.00, so 12.5 formats as 0012.50
            ' before the leading characters are replaced.
            Dim Wert As String = Microsoft.VisualBasic.Format(W, Replace(Remove(A, {"P", "Q"}), {"X", "Y", "Z", "R"}, {"0", "0", "0", "0"}))
            VRu = VRu.Replace("<" + A + ">", Replace_Leading_Character(Wert, "0"c, " "c))

        Next
        Return VRu

    End Function
End Module
End Namespace
