Namespace Calleza
''' <summary>
''' One SVG transform function as the affine matrix (a b c d e f): x' = a x + c y + e, y' = b x + d y + f.
''' Angles are in degrees, as in SVG.
''' </summary>
Public Class c_SVG_Matrix
    Private A As Double = 1, B As Double = 0, C As Double = 0, D As Double = 1, E As Double = 0, F As Double = 0

    Public Sub New(Name As String, Optional Werte As IEnumerable(Of Double) = Nothing)
        Dim V() As Double = If(Werte Is Nothing, New Double() {}, Werte.ToArray)
        Dim W As Func(Of Integer, Double, Double) = Function(I, Def) If(V.Length > I, V(I), Def)
        Select Case Name
            Case "matrix"
                If V.Length >= 6 Then A = V(0) : B = V(1) : C = V(2) : D = V(3) : E = V(4) : F = V(5)
            Case "translate"
                E = W(0, 0) : F = W(1, 0)
            Case "scale"
                A = W(0, 1) : D = W(1, A)
            Case "rotate"
                ' rotate(a, cx, cy) turns about (cx, cy): translate(cx, cy) rotate(a) translate(-cx, -cy).
                Dim CX As Double = W(1, 0), CY As Double = W(2, 0)
                A = Cos(W(0, 0)) : B = Sin(W(0, 0)) : C = -B : D = A
                E = CX - A * CX - C * CY
                F = CY - B * CX - D * CY
            Case "skewx"
                C = Math.Tan(DegreesToRadians(W(0, 0)))
            Case "skewy"
                B = Math.Tan(DegreesToRadians(W(0, 0)))
        End Select
    End Sub

    Public Function Transform(P As _Punkt.Point4D) As _Punkt.Point4D
        Return New _Punkt.Point4D(A * P.X + C * P.Y + E, B * P.X + D * P.Y + F, P.Z, P.R)
    End Function

    Public Sub Transform_Me(ByRef L As _Linie.Segment2)
        L.Start = Transform(L.Start)
        L.End = Transform(L.End)
    End Sub
End Class
End Namespace
