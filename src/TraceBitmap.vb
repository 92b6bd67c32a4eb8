Namespace Calleza
''' <summary>
''' A raster over an area at Res cells per unit with a margin of N cells. Shapes are filled in and
''' the outlines of the filled regions are traced back into contours along the cell edges.
''' </summary>
Public Class TraceBitmap

    Private ReadOnly Res As Double
    Private ReadOnly Min As Point4D
    Private ReadOnly BMP As ImageBuffer
    Private ReadOnly Bereich As BoundingBox

    Public Sub New(B As BoundingBox, Res As Double, N As Integer)
        Me.Res = Res
        Bereich = B
        Min = New Point4D(B.MinPoint.X - (N + 1) / Res, B.MinPoint.Y - (N + 1) / Res)
        BMP = New ImageBuffer(CInt(Math.Ceiling(B.Width * Res)) + 2 * N + 3, CInt(Math.Ceiling(B.Height * Res)) + 2 * N + 3)
    End Sub

    ''' <summary>
    ''' Fills the footprint of a carve path: along each segment the width grows linearly from the
    ''' radius at its start to the radius at its end (R + Off each).
    ''' </summary>
    Public Sub Draw_Carve(K As Contour2, Off As Double)
        For I = 0 To Math.Max(K.Count - 2, 0)
            Dim P = K.Points(I), Q = K.Points(Math.Min(I + 1, K.Count - 1))
            Dim R1 = Math.Max(P.R + Off, 0), R2 = Math.Max(Q.R + Off, 0), RM = Math.Max(R1, R2)
            Dim DX = Q.X - P.X, DY = Q.Y - P.Y, L2 = DX * DX + DY * DY
            Dim X1 = CInt(Math.Floor((Math.Min(P.X, Q.X) - RM - Min.X) * Res)), X2 = CInt(Math.Ceiling((Math.Max(P.X, Q.X) + RM - Min.X) * Res))
            Dim Y1 = CInt(Math.Floor((Math.Min(P.Y, Q.Y) - RM - Min.Y) * Res)), Y2 = CInt(Math.Ceiling((Math.Max(P.Y, Q.Y) + RM - Min.Y) * Res))
            For YI = Math.Max(Y1, 0) To Math.Min(Y2, BMP.H - 1)
                For XI = Math.Max(X1, 0) To Math.Min(X2, BMP.W - 1)
                    Dim CX = Min.X + (XI + 0.5) / Res, CY = Min.Y + (YI + 0.5) / Res
                    Dim T = If(L2 = 0, 0, Math.Max(0, Math.Min(1, ((CX - P.X) * DX + (CY - P.Y) * DY) / L2)))
                    Dim EX = P.X + T * DX - CX, EY = P.Y + T * DY - CY
                    Dim R = R1 + T * (R2 - R1)
                    If EX * EX + EY * EY <= R * R Then BMP.S(XI, YI, EdgeProcessing.Pocket)
                Next
            Next
        Next
    End Sub

    ''' <summary>Fills the cells where the picture, stretched over the area, is darker than Schwelle (0 to 1).</summary>
    Public Sub Draw_Bild(B As Bitmap, Schwelle As Double)
        For YI = 0 To BMP.H - 1
            For XI = 0 To BMP.W - 1
                Dim FX = (Min.X + (XI + 0.5) / Res - Bereich.MinPoint.X) / Bereich.Width
                Dim FY = (Min.Y + (YI + 0.5) / Res - Bereich.MinPoint.Y) / Bereich.Height
                If FX < 0 OrElse FX >= 1 OrElse FY < 0 OrElse FY >= 1 Then Continue For
                If 1 - B.GetPixel(CInt(Math.Floor(FX * B.Width)), Math.Min(CInt(Math.Floor((1 - FY) * B.Height)), B.Height - 1)).GetBrightness > Schwelle Then BMP.S(XI, YI, EdgeProcessing.Pocket)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Outlines of the filled regions, counter-clockwise, holes clockwise, with points only at
    ''' corners. Outer_Only leaves out the holes; Close repeats the first point at the end.
    ''' </summary>
    Public Function Trace(Outer_Only As Boolean, Close As Boolean) As List(Of Contour2)
        ' Cell edges between filled and empty cells, directed with the filled cell on the left.
        Dim Kanten As New List(Of Integer())
        For YI = 0 To BMP.H - 1
            For XI = 0 To BMP.W - 1
                If BMP.G(XI, YI) = EdgeProcessing.Empty Then Continue For
                If BMP.G(XI, YI - 1) = EdgeProcessing.Empty Then Kanten.Add({XI, YI, XI + 1, YI})
                If BMP.G(XI + 1, YI) = EdgeProcessing.Empty Then Kanten.Add({XI + 1, YI, XI + 1, YI + 1})
                If BMP.G(XI, YI + 1) = EdgeProcessing.Empty Then Kanten.Add({XI + 1, YI + 1, XI, YI + 1})
                If BMP.G(XI - 1, YI) = EdgeProcessing.Empty Then Kanten.Add({XI, YI + 1, XI, YI})
            Next
        Next
        Dim Ab As New Dictionary(Of Long, List(Of Integer))
        For I = 0 To Kanten.Count - 1
            Dim Key = CLng(Kanten(I)(0)) * 1000003 + Kanten(I)(1)
            If Not Ab.ContainsKey(Key) Then Ab(Key) = New List(Of Integer)
            Ab(Key).Add(I)
        Next
        Dim Benutzt(Kanten.Count - 1) As Boolean
        Dim L As New List(Of Contour2)
        For S = 0 To Kanten.Count - 1
            If Benutzt(S) Then Continue For
            Dim Pkt As New List(Of Integer())
            Dim E = S
            Do
                Benutzt(E) = True
                Dim K = Kanten(E)
                Pkt.Add({K(0), K(1), K(2) - K(0), K(3) - K(1)})
                Dim Nächste = Ab(CLng(K(2)) * 1000003 + K(3)).Where(Function(x) Not Benutzt(x)).ToList
                If Nächste.Count = 0 Then Exit Do
                ' Where two edges leave one corner (diagonal cells), the right turn keeps the
                ' cells apart.
                Dim DX = K(2) - K(0), DY = K(3) - K(1)
                E = Nächste.OrderBy(Function(x) If(Kanten(x)(2) - Kanten(x)(0) = DY AndAlso Kanten(x)(3) - Kanten(x)(1) = -DX, 0, 1)).First
            Loop
            Dim C As New Contour2
            Dim Fläche As Double = 0
            For I = 0 To Pkt.Count - 1
                Dim V = Pkt((I + Pkt.Count - 1) Mod Pkt.Count)
                If V(2) <> Pkt(I)(2) OrElse V(3) <> Pkt(I)(3) Then C.Add(New Point4D(Min.X + Pkt(I)(0) / Res, Min.Y + Pkt(I)(1) / Res))
                Fläche += Pkt(I)(0) * Pkt(I)(3) - Pkt(I)(1) * Pkt(I)(2)
            Next
            If Outer_Only AndAlso Fläche < 0 Then Continue For
            If Close AndAlso C.Count > 0 Then C.Add(C.First)
            L.Add(C)
        Next
        Return L
    End Function

End Class
End Namespace
