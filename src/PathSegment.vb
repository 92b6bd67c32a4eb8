Namespace Calleza
''' <summary>
''' One piece of an arc-aware path for the offset engine (Contour, SpatialIndex): a line from
''' P_First to P_Last, or an arc around Center with Radius, turning Sweep degrees (positive is
''' counter-clockwise). Number keeps the path order while offset pieces are cut and sorted.
''' </summary>
Public Class PathSegment
    Public P_First, P_Last As Point_XY.Point2D
    Public IsArc As Boolean = False
    Public Center As Point_XY.Point2D
    Public Radius As Double = 0
    Public Sweep As Double = 0
    Public Number As Integer = 0

    ' Below this two points, parameters and angles count as equal.
    Private Const EPS As Double = 0.000000001

    Public Sub New()
    End Sub
    Public Sub New(L As _Linie.Segment2)
        Me.New(New Point_XY.Point2D(L.Start), New Point_XY.Point2D(L.End))
    End Sub
    Public Sub New(P As Point_XY.Point2D, Q As Point_XY.Point2D)
        P_First = P
        P_Last = Q
    End Sub
    ''' <summary>
    ''' Arc around C from angle SA over Sweep degrees.
    ''' </summary>
    Public Sub New(C As Point_XY.Point2D, R As Double, SA As Double, Sweep As Double)
        IsArc = True
        Center = C
        Radius = R
        Me.Sweep = Sweep
        P_First = Point_XY.OffsetByPolar(C, SA, R)
        P_Last = Point_XY.OffsetByPolar(C, SA + Sweep, R)
    End Sub

#Region "Shape"
    Private Function AngleOf(P As Point_XY.Point2D) As Double
        Return Winkel(Center, P)
    End Function
    Private Function StartAngle() As Double
        Return AngleOf(P_First)
    End Function
    Private Shared Function Mod360(A As Double) As Double
        Return A - 360 * Math.Floor(A / 360)
    End Function
    ''' <summary>
    ''' Position of angle A along the arc, 0 at the start and |Sweep| at the end.
    ''' </summary>
    Private Function ArcPos(A As Double) As Double
        Dim Rel As Double = Mod360(If(Sweep >= 0, A - StartAngle(), StartAngle() - A))
        ' Just before the start counts as the start.
        If Rel > 360 - 0.0000001 Then Rel = 0
        Return Rel
    End Function
    Private Function OnArc(A As Double) As Boolean
        Return ArcPos(A) <= Math.Abs(Sweep) + 0.0000001
    End Function

    Public Function TAN_Start() As Double
        If IsArc Then Return StartAngle() + Math.Sign(Sweep) * 90
        Return Winkel(P_First, P_Last)
    End Function
    Public Function TAN_End() As Double
        If IsArc Then Return AngleOf(P_Last) + Math.Sign(Sweep) * 90
        Return Winkel(P_First, P_Last)
    End Function

    Public Function Length() As Double
        If IsArc Then Return Radius * DegreesToRadians(Math.Abs(Sweep))
        Return Point_XY.Distance(P_First, P_Last)
    End Function

    Public Sub Umdrehen_ME()
        Dim P As Point_XY.Point2D = P_First
        P_First = P_Last
        P_Last = P
        Sweep = -Sweep
    End Sub

    Private Function Copy() As PathSegment
        Return DirectCast(Me.MemberwiseClone(), PathSegment)
    End Function

    Public Function Boundarybox() As BoundingBox
        Dim B As New BoundingBox
        B.Check(P_First)
        B.Check(P_Last)
        If IsArc Then
            For A As Integer = 0 To 270 Step 90
                If OnArc(A) Then B.Check(Point_XY.OffsetByPolar(Center, A, Radius))
            Next
        End If
        Return B
    End Function

    ''' <summary>
    ''' Points along the segment, the first included; arcs in steps of at most Step_A degrees.
    ''' </summary>
    Public Function Points(Optional Step_A As Double = 5) As List(Of Point_XY.Point2D)
        Dim L As New List(Of Point_XY.Point2D) From {P_First}
        If IsArc Then
            Dim N As Integer = CInt(Math.Max(1, Math.Ceiling(Math.Abs(Sweep) / Step_A)))
            For I As Integer = 1 To N - 1
                L.Add(Point_XY.OffsetByPolar(Center, StartAngle() + Sweep * I / N, Radius))
            Next
        End If
        L.Add(P_Last)
        Return L
    End Function
#End Region

#Region "Offset"
    ''' <summary>
    ''' The segment moved R to the right of its direction (R &lt; 0: to the left), numbered N.
    ''' Nothing when an arc shrinks to a point or beyond.
    ''' </summary>
    Public Function Offset(R As Double, N As Integer) As PathSegment
        Dim O As PathSegment
        If IsArc Then
            ' A counter-clockwise arc has its centre on the left, so moving right widens it.
            Dim NR As Double = Radius + If(Sweep >= 0, R, -R)
            If NR <= EPS Then Return Nothing
            O = New PathSegment(Center, NR, StartAngle(), Sweep)
        Else
            Dim L As Double = Length()
            If L <= EPS Then Return Nothing
            Dim D As New Point_XY.Point2D((P_Last.Y - P_First.Y) / L * R, -(P_Last.X - P_First.X) / L * R)
            O = New PathSegment(P_First + D, P_Last + D)
        End If
        O.Number = N
        Return O
    End Function
    ''' <summary>
    ''' The joint arc around this segment's end that links its offset to the offset of Nxt. Only
    ''' corners turning towards the offset's far side need one; other corners give Nothing, their
    ''' offset pieces cross and are cut back.
    ''' </summary>
    Public Function Offset(R As Double, Nxt As PathSegment, N As Integer) As PathSegment
        If R = 0 OrElse Nxt Is Nothing Then Return Nothing
        Dim Turn As Double = _B_EXT.A180(Nxt.TAN_Start() - TAN_End())
        If Math.Abs(Turn) < 0.0000001 OrElse Turn * R < 0 Then Return Nothing
        Dim O As New PathSegment(P_Last, Math.Abs(R), TAN_End() - Math.Sign(R) * 90, Turn)
        O.Number = N
        Return O
    End Function
#End Region

#Region "Intersections"
    Private Shared Function Cross(A As Point_XY.Point2D, B As Point_XY.Point2D) As Double
        Return A.X * B.Y - A.Y * B.X
    End Function
    ''' <summary>
    ''' Line parameters where the infinite line P + t*D meets the circle (C, R).
    ''' </summary>
    Private Shared Function LineCircle(P As Point_XY.Point2D, D As Point_XY.Point2D, C As Point_XY.Point2D, R As Double) As List(Of Double)
        Dim L As New List(Of Double)
        Dim F As Point_XY.Point2D = P - C
        Dim A As Double = D.X * D.X + D.Y * D.Y
        If A <= EPS * EPS Then Return L
        Dim B As Double = 2 * (F.X * D.X + F.Y * D.Y)
        Dim Q As Double = F.X * F.X + F.Y * F.Y - R * R
        Dim Disc As Double = B * B - 4 * A * Q
        If Disc < 0 Then Return L
        Disc = Math.Sqrt(Disc)
        L.Add((-B - Disc) / (2 * A))
        If Disc > 0 Then L.Add((-B + Disc) / (2 * A))
        Return L
    End Function

    ''' <summary>
    ''' Points where this segment and S meet. Overlapping collinear lines and concentric arcs give
    ''' none.
    ''' </summary>
    Public Function CutWith(S As PathSegment) As List(Of Point_XY.Point2D)
        Dim L As New List(Of Point_XY.Point2D)
        Const T As Double = 0.000000001
        If Not IsArc AndAlso Not S.IsArc Then
            Dim D1 As Point_XY.Point2D = P_Last - P_First, D2 As Point_XY.Point2D = S.P_Last - S.P_First
            Dim Den As Double = Cross(D1, D2)
            If Math.Abs(Den) <= EPS * Math.Sqrt((D1.X * D1.X + D1.Y * D1.Y) * (D2.X * D2.X + D2.Y * D2.Y)) Then Return L
            Dim W As Point_XY.Point2D = S.P_First - P_First
            Dim U1 As Double = Cross(W, D2) / Den, U2 As Double = Cross(W, D1) / Den
            If U1 >= -T AndAlso U1 <= 1 + T AndAlso U2 >= -T AndAlso U2 <= 1 + T Then L.Add(New Point_XY.Point2D(P_First.X + U1 * D1.X, P_First.Y + U1 * D1.Y))
        ElseIf IsArc AndAlso S.IsArc Then
            Dim DC As Point_XY.Point2D = S.Center - Center
            Dim D As Double = Point_XY.Distance(Center, S.Center)
            If D <= EPS OrElse D > Radius + S.Radius + T OrElse D < Math.Abs(Radius - S.Radius) - T Then Return L
            Dim A As Double = (Radius * Radius - S.Radius * S.Radius + D * D) / (2 * D)
            Dim H As Double = Math.Sqrt(Math.Max(0, Radius * Radius - A * A))
            Dim M As New Point_XY.Point2D(Center.X + A * DC.X / D, Center.Y + A * DC.Y / D)
            For Each Sg As Integer In If(H > 0, {1, -1}, {1})
                Dim P As New Point_XY.Point2D(M.X + Sg * H * DC.Y / D, M.Y - Sg * H * DC.X / D)
                If OnArc(AngleOf(P)) AndAlso S.OnArc(S.AngleOf(P)) Then L.Add(P)
            Next
        Else
            Dim Li As PathSegment = If(IsArc, S, Me), Ar As PathSegment = If(IsArc, Me, S)
            Dim D As Point_XY.Point2D = Li.P_Last - Li.P_First
            For Each U As Double In LineCircle(Li.P_First, D, Ar.Center, Ar.Radius)
                If U < -T OrElse U > 1 + T Then Continue For
                Dim P As New Point_XY.Point2D(Li.P_First.X + U * D.X, Li.P_First.Y + U * D.Y)
                If Ar.OnArc(Ar.AngleOf(P)) Then L.Add(P)
            Next
        End If
        Return L
    End Function

    ''' <summary>
    ''' Position of P along the segment, 0 at P_First and 1 at P_Last.
    ''' </summary>
    Private Function Param(P As Point_XY.Point2D) As Double
        If IsArc Then
            If Sweep = 0 Then Return 0
            Return ArcPos(AngleOf(P)) / Math.Abs(Sweep)
        End If
        Dim D As Point_XY.Point2D = P_Last - P_First
        Dim LL As Double = D.X * D.X + D.Y * D.Y
        If LL = 0 Then Return 0
        Return ((P.X - P_First.X) * D.X + (P.Y - P_First.Y) * D.Y) / LL
    End Function
    Private Function PointAtParam(U As Double) As Point_XY.Point2D
        If IsArc Then Return Point_XY.OffsetByPolar(Center, StartAngle() + Sweep * U, Radius)
        Return New Point_XY.Point2D(P_First.X + U * (P_Last.X - P_First.X), P_First.Y + U * (P_Last.Y - P_First.Y))
    End Function

    ''' <summary>
    ''' Cuts the segment at the given points (those on it and away from its ends), in path order.
    ''' Without such points the list holds only this segment.
    ''' </summary>
    Public Function Split(Pts As List(Of Point_XY.Point2D)) As List(Of PathSegment)
        Dim U As New List(Of Double)
        For Each P As Point_XY.Point2D In Pts
            If Abstand(P) > 0.000001 Then Continue For
            If Point_XY.Distance(P, P_First) <= 0.000001 OrElse Point_XY.Distance(P, P_Last) <= 0.000001 Then Continue For
            Dim X As Double = Param(P)
            If X > 0 AndAlso X < 1 Then U.Add(X)
        Next
        Dim R As New List(Of PathSegment)
        If U.Count = 0 Then R.Add(Me) : Return R
        U.Sort()
        U.Add(1)
        Dim Prev As Double = 0
        Dim PP As Point_XY.Point2D = P_First
        For Each X As Double In U
            If X - Prev <= EPS Then Continue For
            Dim PQ As Point_XY.Point2D = If(X = 1, P_Last, PointAtParam(X))
            Dim Piece As PathSegment = Copy()
            Piece.P_First = PP
            Piece.P_Last = PQ
            If IsArc Then Piece.Sweep = Sweep * (X - Prev)
            R.Add(Piece)
            Prev = X
            PP = PQ
        Next
        Return R
    End Function

    ''' <summary>
    ''' S when it starts where this segment ends (within Tol), else Nothing.
    ''' </summary>
    Public Function Connectable(S As PathSegment, Tol As Double) As PathSegment
        If Point_XY.Distance(P_Last, S.P_First) <= Tol Then Return S
        Return Nothing
    End Function
#End Region

#Region "Distance"
    Public Function Abstand(P As Point_XY.Point2D) As Double
        If IsArc Then
            If OnArc(AngleOf(P)) Then Return Math.Abs(Point_XY.Distance(Center, P) - Radius)
            Return Math.Min(Point_XY.Distance(P, P_First), Point_XY.Distance(P, P_Last))
        End If
        Dim U As Double = Math.Max(0, Math.Min(1, Param(P)))
        Return Point_XY.Distance(P, PointAtParam(U))
    End Function

    ''' <summary>
    ''' Shortest distance between this segment and S; 0 when they meet. Min is the caller's
    ''' threshold and does not change the result.
    ''' </summary>
    Public Function Abstand(S As PathSegment, Optional Min As Double = 0) As Double
        If CutWith(S).Count > 0 Then Return 0
        Dim R As Double = Math.Min(Math.Min(Abstand(S.P_First), Abstand(S.P_Last)), Math.Min(S.Abstand(P_First), S.Abstand(P_Last)))
        If IsArc Then R = Math.Min(R, Inner_Abstand(Me, S))
        If S.IsArc Then R = Math.Min(R, Inner_Abstand(S, Me))
        Return R
    End Function
    ''' <summary>
    ''' The inner closest points of an arc: towards the foot of its centre on a line, or along the
    ''' line through both centres for two arcs.
    ''' </summary>
    Private Shared Function Inner_Abstand(Ar As PathSegment, Other As PathSegment) As Double
        Dim R As Double = Double.MaxValue
        If Other.IsArc Then
            Dim A As Double = Winkel(Ar.Center, Other.Center)
            For Each W As Double In {A, A + 180}
                If Ar.OnArc(W) Then R = Math.Min(R, Other.Abstand(Point_XY.OffsetByPolar(Ar.Center, W, Ar.Radius)))
            Next
        Else
            Dim U As Double = Other.Param(Ar.Center)
            If U > 0 AndAlso U < 1 Then
                Dim F As Point_XY.Point2D = Other.PointAtParam(U)
                If Ar.OnArc(Ar.AngleOf(F)) Then R = Math.Abs(Point_XY.Distance(Ar.Center, F) - Ar.Radius)
            End If
        End If
        Return R
    End Function
#End Region

#Region "Paint"
    Public Sub Paint(G As Graphics, P As Pen)
        Dim L As New List(Of PointF)
        For Each Q As Point_XY.Point2D In Points()
            L.Add(PointToScreenF(Q))
        Next
        G.DrawLines(P, L.ToArray)
    End Sub
    Public Sub DB_Paint(G As Graphics, T As DB_Tag)
        Paint(G, T.Pen)
    End Sub
#End Region
End Class
End Namespace
