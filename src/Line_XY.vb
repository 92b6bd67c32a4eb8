' Segment geometry on Point2D values: lengths, angles, slopes, endpoint pairings, distances and
' intersections. SquaredDistanceToPoint builds a perpendicular with Senkrechte, intersects it with
' Geradenschnitt and keeps the foot only if P_Auf_L_Schnell places it within the segment. Missing
' intersections come back as a point with Double.MinValue coordinates, tested with Point_XY.NDEF,
' not as an exception.
Namespace Calleza
Public Module Line_XY
    Public Structure LineSegment
        Public Start2, End2 As Point2D
        Public Sub New(P As Point2D, Q As Point2D)
            Me.Start2 = P
            Me.End2 = Q
        End Sub
        Public Sub New(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
            Start2.X = X1
            Start2.Y = Y1
            End2.X = X2
            End2.Y = Y2
        End Sub
    End Structure
    ''' <summary>
    ''' Distance from Start2 to P over the segment length, as the root of the squared ratio; P is
    ''' not projected. For (0,0)-(4,0) and P=(2,0): sqrt(4/16)=0.5. A zero-length segment gives a
    ''' non-finite Double.
    ''' </summary>
    Public Function Pos(L As LineSegment, P As Point2D) As Double
        Return Math.Sqrt(Point_XY.SquaredDistance(L.Start2, P) / SLänge(L))
    End Function
    Public Function Mitte(L As LineSegment) As Point2D
        Return New Point2D((L.Start2.X + L.End2.X) / 2, (L.Start2.Y + L.End2.Y) / 2)
    End Function
    Public Function Länge(L As LineSegment) As Double
        Return Point_XY.Distance(L.Start2, L.End2)
    End Function
    Public Function SLänge(L As LineSegment) As Double
        Return Point_XY.SquaredDistance(L.Start2, L.End2)
    End Function
    Public Function Angle(L As LineSegment) As Double
        Return RadiansToDegrees(Math.Atan2(L.End2.Y - L.Start2.Y, L.End2.X - L.Start2.X))
    End Function
    Public Function DeltaX(L As LineSegment) As Double
        Return L.End2.X - L.Start2.X
    End Function
    Public Function AbsDeltaX(L As LineSegment) As Double
        Return Math.Abs(L.End2.X - L.Start2.X)
    End Function
    Public Function DeltaY(L As LineSegment) As Double
        Return L.End2.Y - L.Start2.Y
    End Function
    Public Function AbsDeltaY(L As LineSegment) As Double
        Return Math.Abs(L.End2.Y - L.Start2.Y)
    End Function
    ''' <summary>
    ''' DX picks rise over run (True) or run over rise (False); a zero divisor returns DIV_Null. For
    ''' (0,0)-(2,6): 3 or 1/3.
    ''' </summary>
    Public Function SlopeRatio(L As LineSegment, Optional DX As Boolean = True, Optional ByVal DIV_Null As Double = 0) As Double
        If DX Then If DeltaX(L) <> 0 Then Return DeltaY(L) / DeltaX(L) Else Return DIV_Null
        If Not DX Then If DeltaY(L) <> 0 Then Return DeltaX(L) / DeltaY(L) Else Return DIV_Null
    End Function
    ''' <summary>
    ''' Tries the four endpoint pairs, L.Start2 first, on squared distance; the strict test keeps
    ''' the earlier pair on ties, and Max at Double.MinValue makes the first pair always taken.
    ''' </summary>
    Public Function Longest_Endpoint_Connection(L As LineSegment, M As LineSegment) As LineSegment
        Dim Max As Double = Double.MinValue
        Longest_Endpoint_Connection = Nothing
        For Each Pi In {L.Start2, L.End2}
            For Each Pj In {M.Start2, M.End2}
                SetIfGreater(Longest_Endpoint_Connection, Point_XY.SquaredDistance(Pi, Pj), Max, New LineSegment(Pi, Pj))
            Next
        Next
    End Function
    ''' <summary>
    ''' Same search with Min at Double.MaxValue; ties keep the earlier pair.
    ''' </summary>
    Public Function Shortest_Endpoint_Connection(L As LineSegment, M As LineSegment) As LineSegment
        Dim Min As Double = Double.MaxValue
        Shortest_Endpoint_Connection = Nothing
        For Each Pi In {L.Start2, L.End2}
            For Each Pj In {M.Start2, M.End2}
                SetIfLess(Shortest_Endpoint_Connection, Point_XY.SquaredDistance(Pi, Pj), Min, New LineSegment(Pi, Pj))
            Next
        Next
    End Function
    Public Sub SetIfGreater(ByRef L As LineSegment, ByVal T As Double, ByRef M As Double, S As LineSegment)
        If T > M Then M = T : L = S
    End Sub
    Public Sub SetIfLess(ByRef L As LineSegment, ByVal T As Double, ByRef M As Double, S As LineSegment)
        If T < M Then M = T : L = S
    End Sub
    ''' <summary>
    ''' F=0 gives Start2, F=1 End2, F=0.5 the same as Mitte; values outside 0..1 extend the line.
    ''' </summary>
    Public Function PointAtFraction(L As LineSegment, F As Double) As Point2D
        Return New Point2D(L.Start2.X + F * DeltaX(L), L.Start2.Y + F * DeltaY(L))
    End Function
    Public Function Distance(L As LineSegment, P As Point2D) As Double
        Return Math.Sqrt(SquaredDistanceToPoint(L, P))
    End Function
    Public Function Distance(L As LineSegment, M As LineSegment) As Double
        ' Zero if the segments cross, else the minimum over the four endpoint-to-segment distances.
        If Not Point_XY.NDEF(Linienschnitt(L, M)) Then Return 0
        Return Min(Math.Sqrt(SquaredDistanceToPoint(L, M.Start2)), Math.Sqrt(SquaredDistanceToPoint(L, M.End2)), Math.Sqrt(SquaredDistanceToPoint(M, L.Start2)), Math.Sqrt(SquaredDistanceToPoint(M, L.End2)))
    End Function

    ''' <summary>
    ''' Uses the perpendicular foot if within L's bounds, else the nearer endpoint. For a
    ''' zero-length L, Geradenschnitt returns the Double.MinValue point, the bounds test rejects it,
    ''' and the endpoint distance is used.
    ''' </summary>
    Public Function SquaredDistanceToPoint(L As LineSegment, P As Point2D) As Double
        Dim AF As Point2D = Geradenschnitt(L, Senkrechte(L, P))
        If P_Auf_L_Schnell(L, AF) Then
            Return Point_XY.SquaredDistance(P, AF)
        Else
            Return Min(Point_XY.SquaredDistance(P, L.Start2), Point_XY.SquaredDistance(P, L.End2))
        End If
    End Function
    ''' <summary>
    ''' Direction (DeltaY, -DeltaX) is L turned a quarter turn, so the result is perpendicular at
    ''' any slope.
    ''' </summary>
    Public Function Senkrechte(L As LineSegment, P As Point2D) As LineSegment
        Return New LineSegment(P.X, P.Y, P.X + DeltaY(L), P.Y - DeltaX(L))
    End Function
    ''' <summary>
    ''' Checks only L's bounding box widened by T, not the line itself: (2,0) passes for
    ''' (0,0)-(2,2). Here it only gets points already on L's line.
    ''' </summary>
    Public Function P_Auf_L_Schnell(L As LineSegment, P As Point2D, Optional T As Double = 0.000001) As Boolean
        If P.X > L.Start2.X + T AndAlso P.X > L.End2.X + T Then Return False
        If P.X < L.Start2.X - T AndAlso P.X < L.End2.X - T Then Return False
        If P.Y > L.Start2.Y + T AndAlso P.Y > L.End2.Y + T Then Return False
        If P.Y < L.Start2.Y - T AndAlso P.Y < L.End2.Y - T Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Infinite-line intersection by determinants; AD is zero for parallel or degenerate lines. For
    ''' (0,0)-(2,2) and (0,2)-(2,0): AD=-8, L_P=0, M_P=4, giving (1,1).
    ''' </summary>
    Public Function Geradenschnitt(L As LineSegment, M As LineSegment) As Point2D
        Dim AD As Double = (L.End2.Y - L.Start2.Y) * (M.Start2.X - M.End2.X) - (M.End2.Y - M.Start2.Y) * (L.Start2.X - L.End2.X)
        If AD = 0 Then Return New Point2D(Double.MinValue) 'Unendlichkeit
        Dim L_P As Double = L.End2.X * L.Start2.Y - L.Start2.X * L.End2.Y
        Dim M_P As Double = M.End2.X * M.Start2.Y - M.Start2.X * M.End2.Y
        Return New Point2D(((L.Start2.X - L.End2.X) * M_P - (M.Start2.X - M.End2.X) * L_P) / AD,
                        ((M.End2.Y - M.Start2.Y) * L_P - (L.End2.Y - L.Start2.Y) * M_P) / AD)
    End Function
    ''' <summary>
    ''' Accepted only within both segments' bounds; parallel lines also reach the Kolinear branch.
    ''' </summary>
    Public Function Linienschnitt(L As LineSegment, M As LineSegment, Optional Kolinear As Boolean = False) As Point2D
        Linienschnitt = Geradenschnitt(L, M)
        If Point_XY.NDEF(Linienschnitt) OrElse Not P_Auf_L_Schnell(L, Linienschnitt) OrElse Not P_Auf_L_Schnell(M, Linienschnitt) Then
            If Kolinear Then
                Linienschnitt = Schnitt_Kolinear(L, M)
            Else
                Linienschnitt = New Point2D(Double.MinValue) 'Unendlichkeit
            End If
        End If
    End Function
End Module
End Namespace
