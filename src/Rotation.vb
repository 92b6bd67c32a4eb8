' Rotates points, segments and contours about a fixed centre. Rotation2D turns X and Y by one
' angle, and Rotation3D turns by three axis angles. Each constructor computes the trigonometric
' terms once, so every Rotate call only multiplies and adds. Rotation2D passes Z through
' unchanged, and both classes pass R through unchanged. The contour and list overloads return new
' objects point by point, while RotateInPlace writes results back into the caller's values.
Namespace Calleza
Public Class Rotation2D

    ''' <summary>
    ''' Cached cosine and sine of Angle, kept in step with it by the constructors and Update.
    ''' </summary>
    Dim C, S As Double
    Dim D As _Punkt.Point4D
    Public Angle As Double = 0

    Public Sub New(A As Double)
        Me.Angle = A
        C = Cos(A)
        S = Sin(A)
    End Sub

    Public Sub New(A As Double, D As _Punkt.Point4D)
        Me.D = D
        Me.Angle = A
        C = Cos(A)
        S = Sin(A)
    End Sub

    ''' <summary>
    ''' D is replaced on every call, but the trigonometry is recomputed only when the angle actually
    ''' changes.
    ''' </summary>
    Public Sub Update(A As Double, D As _Punkt.Point4D)
        Me.D = D
        If Me.Angle <> A Then
            Me.Angle = A
            C = Cos(A)
            S = Sin(A)
        End If
    End Sub

    ''' <summary>
    ''' Turns counter-clockwise by Angle, in radians, about D. With Angle π/2 and D at the origin,
    ''' (1, 0) becomes (0, 1). With Shift_Back False the result stays relative to D.
    ''' </summary>
    Public Function Rotate(P As _Punkt.Point4D, Optional Shift_Back As Boolean = True) As _Punkt.Point4D
        P -= D
        Rotate.X = +P.X * C + P.Y * -S
        Rotate.Y = +P.X * S + P.Y * C
        Rotate.Z = P.Z
        Rotate.R = P.R
        If Shift_Back Then Rotate += D
    End Function

    ''' <summary>
    ''' Applies the transposed matrix, which undoes Rotate. Here Shift_Back only decides whether D
    ''' is subtracted first; D is added back in every case.
    ''' </summary>
    Public Function InverseRotate(P As _Punkt.Point4D, Optional Shift_Back As Boolean = True) As _Punkt.Point4D
        If Shift_Back Then P -= D
        InverseRotate.X = +P.X * C + P.Y * S
        InverseRotate.Y = +P.X * -S + P.Y * C
        InverseRotate.Z = P.Z
        InverseRotate.R = P.R
        InverseRotate += D
    End Function

    Public Function Rotate(L As _Linie.Segment2, Optional Shift_Back As Boolean = True) As _Linie.Segment2
        Return New _Linie.Segment2(Rotate(L.Start, Shift_Back), Rotate(L.[End], Shift_Back))
    End Function

    Public Function InverseRotate(L As _Linie.Segment2, Optional Shift_Back As Boolean = True) As _Linie.Segment2
        Return New _Linie.Segment2(InverseRotate(L.Start, Shift_Back), InverseRotate(L.[End], Shift_Back))
    End Function

    Public Function Rotate(ByRef K As Contour2) As Contour2
        Rotate = New Contour2
        For I = 0 To K.Count - 1
            Rotate.Add(Rotate(K.Points(I)))
        Next
    End Function

    Public Function InverseRotate(ByRef K As Contour2) As Contour2
        InverseRotate = New Contour2
        For I = 0 To K.Count - 1
            InverseRotate.Add(InverseRotate(K.Points(I)))
        Next
    End Function

    Public Function Rotate(ByRef K As List(Of Contour2)) As List(Of Contour2)
        Rotate = New List(Of Contour2)
        For Each U In K
            Rotate.Add(Rotate(U))
        Next
    End Function

    Public Sub RotateInPlace(ByRef P As _Punkt.Point4D)
        P = Rotate(P)
    End Sub

    Public Sub RotateInPlace(ByRef L As _Linie.Segment2)
        L.Start = Rotate(L.Start)
        L.[End] = Rotate(L.[End])
    End Sub

    Public Sub RotateInPlace(ByRef K As Contour2)
        For I = 0 To K.Count - 1
            RotateInPlace(K.Points(I))
        Next
    End Sub

    Public Sub RotateInPlace(ByRef K As List(Of Contour2))
        For Each U In K
            RotateInPlace(U)
        Next
    End Sub

    ''' <summary>
    ''' Each Point is converted to Point4D, rotated about D and converted back through
    ''' _Punkt.To_Point_US.
    ''' </summary>
    Public Sub RotateInPlace(ByRef K As Point())
        For I = 0 To K.CNT
            K(I) = _Punkt.To_Point_US(Rotate(New _Punkt.Point4D(K(I))))
        Next
    End Sub

End Class

Public Class Rotation3D

    Dim AA, AB, AC As Double
    Dim BA, BB, BC As Double
    Dim CA, CB, CC As Double
    Public Origin As _Punkt.Point4D

    Public Sub New(A As _Punkt.Point4D, D As _Punkt.Point4D)
        Me.New(A.X, A.Y, A.Z, D)
    End Sub

    ''' <summary>
    ''' Builds the matrix Rz(Z)·Ry(Y)·Rx(X), so X is applied first, then Y, then Z, with angles in
    ''' radians. With X and Y at 0 and Z at π/2, (1, 0, 0) maps to (0, 1, 0), matching Rotation2D.
    ''' </summary>
    Public Sub New(X As Double, Y As Double, Z As Double, D As _Punkt.Point4D)
        Dim SinX, SinY, SinZ As Double
        SinX = Sin(X)
        SinY = Sin(Y)
        SinZ = Sin(Z)
        Dim CosX, CosY, CosZ As Double
        CosX = Cos(X)
        CosY = Cos(Y)
        CosZ = Cos(Z)
        AA = +CosZ * CosY
        AB = +CosZ * SinY * SinX - SinZ * CosX
        AC = +CosZ * SinY * CosX + SinZ * SinX
        BA = +SinZ * CosY
        BB = +SinZ * SinY * SinX + CosZ * CosX
        BC = +SinZ * SinY * CosX - CosZ * SinX
        CA = -SinY
        CB = +CosY * SinX
        CC = +CosY * CosX
        Me.Origin = D
    End Sub

    ''' <summary>
    ''' Origin is always subtracted before the matrix is applied and added back afterwards.
    ''' </summary>
    Public Function Rotate(P As _Punkt.Point4D) As _Punkt.Point4D
        P -= Origin
        Rotate.X = P.X * AA + P.Y * AB + P.Z * AC
        Rotate.Y = P.X * BA + P.Y * BB + P.Z * BC
        Rotate.Z = P.X * CA + P.Y * CB + P.Z * CC
        Rotate.R = P.R
        Rotate += Origin
    End Function

    Public Function Rotate(L As _Linie.Segment2) As _Linie.Segment2
        Return New _Linie.Segment2(Rotate(L.Start), Rotate(L.[End]))
    End Function

    Public Function Rotate(ByRef K As Contour2) As Contour2
        Rotate = New Contour2
        For I = 0 To K.Count - 1
            Rotate.Add(Rotate(K.Points(I)))
        Next
    End Function

End Class
End Namespace
