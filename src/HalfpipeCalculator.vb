Namespace Calleza
''' <summary>
''' Ball-nose paths for a halfpipe: the outline lies in the axis frame (X along the axis from 0,
''' Y across it, symmetric about 0). At each X the cross-section is a half circle through the
''' outline's half width; inside the hex ranges it is half a hexagon with its corners there.
''' Depths are sampled on a raster of Res across the axis.
''' </summary>
Public Class HalfpipeCalculator

    Private Res As Double = 0.1
    Private W_Max As Double = 0

    ''' <summary>Axis frame to raster cells.</summary>
    Public Function P2B(P As Point4D) As Point4D
        Return New Point4D(P.X / Res, (P.Y + W_Max) / Res, P.Z, P.R)
    End Function

    ''' <summary>Largest |Y| of the outline at X.</summary>
    Private Shared Function Halbbreite(K As Contour2, X As Double) As Double
        Dim W As Double = 0
        For I = 0 To K.Count - 2
            Dim A = K.Points(I), B = K.Points(I + 1)
            If (A.X - X) * (B.X - X) > 0 OrElse A.X = B.X Then Continue For
            W = Math.Max(W, Math.Abs(A.Y + (X - A.X) / (B.X - A.X) * (B.Y - A.Y)))
        Next
        Return W
    End Function

    ''' <summary>Depth of the section at Y for half width W.</summary>
    Private Shared Function Profil(W As Double, Y As Double, Hex As Boolean) As Double
        Dim A = Math.Abs(Y)
        If A >= W Then Return 0
        If Not Hex Then Return Math.Sqrt(W * W - A * A)
        Return Math.Min(W * Math.Sqrt(3) / 2, (W - A) * Math.Sqrt(3))
    End Function

    ''' <summary>Deepest tip of a ball of radius R at Y that stays inside the section.</summary>
    Private Function Spitze(W As Double, Y As Double, R As Double, Hex As Boolean) As Double
        Dim Z = Double.MaxValue
        For S = Y - R To Y + R + Res / 2 Step Res
            Dim DS = Math.Min(Math.Abs(S - Y), R)
            Z = Math.Min(Z, Profil(W, S, Hex) - Math.Sqrt(R * R - DS * DS) + R)
        Next
        Return Math.Max(Z, 0)
    End Function

    ''' <summary>
    ''' One path per X step of Stepover. Offset above 0 gives rough paths from the edge (+Y) to the
    ''' axis, lifted by Offset; Offset 0 gives finish paths across the whole width.
    ''' </summary>
    Public Function Calc_Halfpipe(K As Contour2, T As String, Stepover As Double, Offset As Double, Hex_ST As List(Of Double), Hex_ED As List(Of Double)) As List(Of Contour2)
        Dim L As New List(Of Contour2)
        Dim R = T_R(T)
        Dim B As New BoundingBox(K, True)
        W_Max = Math.Max(B.MaxPoint.Y, -B.MinPoint.Y)
        If Stepover <= 0 Then Return L
        Res = Math.Max(R / 20, 0.01)
        For X = B.MinPoint.X + R To B.MaxPoint.X - R + Stepover / 2 Step Stepover
            Dim XI = Math.Min(X, B.MaxPoint.X - R)
            Dim W = Halbbreite(K, XI)
            Dim Hex = Enumerable.Range(0, Hex_ST.Count).Any(Function(i) XI >= Hex_ST(i) AndAlso XI <= Hex_ED(i))
            Dim P As New Contour2
            Dim Ende = SelectDouble(Offset > 0, 0, -W)
            For YI = W To Ende - Res / 2 Step -Res
                P.Add(New Point4D(XI, YI, Math.Max(Spitze(W, YI, R, Hex) - Offset, 0)))
            Next
            If P.Count > 0 Then L.Add(P)
        Next
        Return L
    End Function

End Class
End Namespace
