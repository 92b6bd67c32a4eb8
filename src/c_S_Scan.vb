Namespace Calleza
''' <summary>
''' Surface scan over the loaded program's extent: a grid of points Raster apart, probed nearest
''' first; afterwards Interpolate gives the measured height at any XY (bilinear, clamped at the
''' edge).
''' </summary>
Public Class c_S_Scan
    ''' <summary>The grid points, row by row from the lowest Y; probed ones hold the measured Z.</summary>
    Public L As New List(Of _Punkt.Point4D)
    Public Raster As Double
    Private NX, NY As Integer
    Private X0, Y0, DX, DY As Double
    Private Done As Boolean()
    Private Last As Integer

    Public Sub New(Grid As Double)
        Raster = Grid
        If Grid <= 0 Then Exit Sub
        With CncMachine.Bereich
            X0 = .MinPoint.X : Y0 = .MinPoint.Y
            NX = CInt(Math.Max(1, Math.Ceiling((.MaxPoint.X - X0) / Grid)))
            NY = CInt(Math.Max(1, Math.Ceiling((.MaxPoint.Y - Y0) / Grid)))
            DX = (.MaxPoint.X - X0) / NX : DY = (.MaxPoint.Y - Y0) / NY
        End With
        For J As Integer = 0 To NY
            For I As Integer = 0 To NX
                L.Add(New _Punkt.Point4D(X0 + I * DX, Y0 + J * DY, 0, 0))
            Next
        Next
        ReDim Done(L.Count - 1)
    End Sub

    ''' <summary>Marks the point just probed (first: index 0) and returns the nearest open one, or -1.</summary>
    Public Function Fetch_Next_Point(P As _Punkt.Point4D) As Integer
        Done(Last) = True
        Dim Best As Integer = -1, D As Double = Double.MaxValue
        For I As Integer = 0 To L.Count - 1
            If Not Done(I) AndAlso _Punkt.Distance2D(P, L(I)) < D Then D = _Punkt.Distance2D(P, L(I)) : Best = I
        Next
        If Best <> -1 Then Last = Best
        Return Best
    End Function

    ''' <summary>Puts the probed points back on their grid places, as probing moved them slightly.</summary>
    Public Sub Create_Grid()
        For J As Integer = 0 To NY
            For I As Integer = 0 To NX
                Dim K As Integer = J * (NX + 1) + I
                L(K) = New _Punkt.Point4D(X0 + I * DX, Y0 + J * DY, L(K).Z, 0)
            Next
        Next
    End Sub

    Public Function Interpolate(P As _Punkt.Point4D) As Double
        If L.Count = 0 Then Return 0
        Dim U As Double = If(DX = 0, 0, Math.Min(Math.Max((P.X - X0) / DX, 0), NX))
        Dim V As Double = If(DY = 0, 0, Math.Min(Math.Max((P.Y - Y0) / DY, 0), NY))
        Dim I As Integer = CInt(Math.Min(Math.Floor(U), NX - 1)), J As Integer = CInt(Math.Min(Math.Floor(V), NY - 1))
        U -= I : V -= J
        Dim Z = Function(A As Integer, B As Integer) L(B * (NX + 1) + A).Z
        Return (Z(I, J) * (1 - U) + Z(I + 1, J) * U) * (1 - V) + (Z(I, J + 1) * (1 - U) + Z(I + 1, J + 1) * U) * V
    End Function
End Class
End Namespace
