' Provides geometry on Segment2 line segments: intersection, distances, perpendicular feet,
' mirroring, interpolation, orientation, merging, formatting and drawing. Intersection solves the
' infinite lines with a determinant (Geradenschnitt) and keeps the point only if it lies inside
' both segments' bounding boxes (P_Auf_L_Schnell), optionally falling back to a collinear test.
' Distance and nearest-point routines intersect the segment's line with a perpendicular through
' the point (Senkrechte). Functions without the _Alt suffix signal no result with Double.MinValue
' coordinates; the _Alt ones use Double.MaxValue. Most work uses only X and Y. Delta, Mitte,
' Interp_3D and L3D also carry Z, and Mitte and Interp_3D carry R.
Imports System.Runtime.CompilerServices
Imports Calleza.m_Paint

Namespace Calleza
Public Module _Linie
    ''' <summary>
    ''' Segment with two Point4D ends plus per-segment flags and ids. The constructors set only
    ''' coordinates, so every other field keeps its default (Groups stays Nothing) until the caller
    ''' assigns it. Layer is the only extra field read in this module, by XY_Identisch.
    ''' </summary>
    Public Structure Segment2
        Public Start As _Punkt.Point4D
        Public [End] As _Punkt.Point4D
        Public OBJ As Int32
        Public Layer As Int32
        Public Tag_I As Int32
        Public Kreis As Int32
        Public Paint, Used As Boolean
        Public Selected, Highlighted, Aktiv As Boolean
        Public Visible As Boolean
        Public Groups As List(Of Integer)

        Sub New(P As _Punkt.Point4D, Q As _Punkt.Point4D)
            Me.Start = P
            Me.End = Q
        End Sub


        Sub New(P As Point_XY.Point2D, Q As Point_XY.Point2D)
            Me.Start = New _Punkt.Point4D(P)
            Me.End = New _Punkt.Point4D(Q)
        End Sub

        ''' <summary>
        ''' Both ends are built from the same D. Kolinear_Merge passes Double.MinValue here to
        ''' signal failure.
        ''' </summary>
        Sub New(D As Double)
            Me.New(New _Punkt.Point4D(D), New _Punkt.Point4D(D))
        End Sub

        Sub New(PX As Double, PY As Double, QX As Double, QY As Double)
            Me.Start.X = PX : Me.End.X = QX
            Me.Start.Y = PY : Me.End.Y = QY
        End Sub

        Sub New(PX As Double, PY As Double, PZ As Double, QX As Double, QY As Double, QZ As Double)
            Me.Start.X = PX : Me.End.X = QX
            Me.Start.Y = PY : Me.End.Y = QY
            Me.Start.Z = PZ : Me.End.Z = QZ
        End Sub

        ''' <summary>
        ''' Builds a segment at constant height Y from PX to QX, storing K1 and K2 in the R
        ''' component of the start and end.
        ''' </summary>
        Sub New(PX As Double, QX As Double, Y As Double, K1 As Integer, K2 As Integer)
            Me.Start.X = PX : Me.End.X = QX
            Me.Start.Y = Y : Me.End.Y = Y
            Me.Start.R = K1 : Me.End.R = K2
        End Sub

        Sub New(P As PointF, Q As PointF)
            Me.Start = New _Punkt.Point4D(P)
            Me.End = New _Punkt.Point4D(Q)
        End Sub


        Public Shared Operator <>(A As Segment2, B As Segment2) As Boolean
            Return Not A = B
        End Operator

        ''' <summary>
        ''' Equality looks only at the two end points in their stored order. A segment and its
        ''' reverse are therefore unequal, and flags, layer and ids are ignored. Use XY_Identisch
        ''' for a direction-free comparison with tolerance.
        ''' </summary>
        Public Shared Operator =(A As Segment2, B As Segment2) As Boolean
            Return (A.Start = B.Start AndAlso A.End = B.End)
        End Operator

        ''' <summary>
        ''' Divides each end point by B through Point4D's own division operator, giving a scaled
        ''' copy without the flags.
        ''' </summary>
        Public Shared Operator /(A As Segment2, B As Double) As Segment2
            Return New Segment2(A.Start / B, A.End / B)
        End Operator
    End Structure


    ''' <summary>
    ''' Vector from Start to End in X, Y and Z; R is not included.
    ''' </summary>
    Public Function Delta(L As Segment2) As Point4D
        Return New Point4D(L.End.X - L.Start.X, L.End.Y - L.Start.Y, L.End.Z - L.Start.Z)
    End Function

    Public Function XY_Identisch(L As Segment2, M As Segment2, Optional T As Double = 0.001, Optional Ignore_Layer As Boolean = False) As Boolean
        If L.Layer <> M.Layer AndAlso Not Ignore_Layer Then Return False

        ' AndAlso binds tighter than OrElse, so this accepts either matching ends in the same
        ' direction or crossed ends, each within tolerance T.
        If (_Punkt.XY_Gleich(L.Start, M.Start, T) AndAlso _Punkt.XY_Gleich(L.End, M.End, T) OrElse _Punkt.XY_Gleich(L.Start, M.End, T) AndAlso _Punkt.XY_Gleich(L.End, M.Start, T)) Then Return True

        Return False
    End Function


    ''' <summary>
    ''' Midpoint of all four components, R included. Schnitt_Kolinear uses it to return a single
    ''' contact point.
    ''' </summary>
    <Extension>
    Public Function Mitte(L As Segment2) As Point4D
        Return New Point4D((L.Start.X + L.End.X) / 2.0, (L.Start.Y + L.End.Y) / 2.0, (L.Start.Z + L.End.Z) / 2.0, (L.Start.R + L.End.R) / 2.0)
    End Function

    ''' <summary>
    ''' Bounding-box test only: P passes if it lies within the segment's X and Y span widened by T,
    ''' even when it is off the line. For example, P (1,0) passes for the segment (0,0)-(2,2).
    ''' Callers use it once P is already known to be on the segment's line.
    ''' </summary>
    Public Function P_Auf_L_Schnell(L As Segment2, P As Point4D, Optional T As Double = 0.000001) As Boolean
        If P.X > L.Start.X + T AndAlso P.X > L.End.X + T Then Return False
        If P.X < L.Start.X - T AndAlso P.X < L.End.X - T Then Return False
        If P.Y > L.Start.Y + T AndAlso P.Y > L.End.Y + T Then Return False
        If P.Y < L.Start.Y - T AndAlso P.Y < L.End.Y - T Then Return False

        Return True
    End Function

    ''' <summary>
    ''' True distance test, unlike P_Auf_L_Schnell: the point must lie within T of the segment
    ''' itself, as measured by A2D.
    ''' </summary>
    <Extension>
    Public Function P_auf_L(L As Segment2, P As Point4D, Optional T As Double = 0.000001) As Boolean
        Return A2D(L, P) < T
    End Function

    ''' <summary>
    ''' Returns the crossing of the two segments. When there is none, it returns the collinear
    ''' contact from Schnitt_Kolinear if Kolinear is set, otherwise a Double.MinValue point.
    ''' Parallel lines give Geradenschnitt's MinValue point, which fails the checks here.
    ''' </summary>
    Public Function Linienschnitt(L As Segment2, M As Segment2, Optional Kolinear As Boolean = False) As Point4D

        Linienschnitt = Geradenschnitt(L, M)
        If _Punkt.NDEF(Linienschnitt) OrElse (Not P_Auf_L_Schnell(L, Linienschnitt, 0.000001)) OrElse (Not P_Auf_L_Schnell(M, Linienschnitt, 0.000001)) Then
            If Kolinear Then
                Linienschnitt = Schnitt_Kolinear(L, M)
            Else
                Linienschnitt = New Point4D(Double.MinValue)
            End If
        End If

    End Function

    Public Function Schneidet(L As Segment2, M As Segment2) As Boolean
        Return _Punkt.IsDefined(Linienschnitt(L, M))
    End Function

    ''' <summary>
    ''' Accepts only a crossing strictly inside M: the lines must meet within both bounding boxes,
    ''' and points within 0.00001 of either end of M are rejected. L's own ends are not excluded.
    ''' </summary>
    Public Function Schneidet_Innen(L As Segment2, M As Segment2) As Boolean
        Dim LS As Point4D = Geradenschnitt(L, M)
        Return _Punkt.IsDefined(LS) AndAlso P_Auf_L_Schnell(L, LS) AndAlso
                P_Auf_L_Schnell(M, LS) AndAlso
                _Punkt.Distance2D(M.Start, LS) > 0.00001 AndAlso
                _Punkt.Distance2D(M.End, LS) > 0.00001
    End Function

    ''' <summary>
    ''' Same as Schneidet but uses the _Alt family, whose no-result marker is an X of
    ''' Double.MaxValue.
    ''' </summary>
    Public Function Schneidet_Alt(L As Segment2, M As Segment2) As Boolean
        Return Linienschnitt_Alt(L, M).X <> Double.MaxValue
    End Function

    Public Function Linienschnitt_Alt(L As Segment2, M As Segment2, Optional Kolinear As Boolean = False) As Point4D

        Linienschnitt_Alt = Geradenschnitt_Alt(L, M)
        If Linienschnitt_Alt.X = Double.MaxValue OrElse (Not P_Auf_L_Schnell(L, Linienschnitt_Alt, 0.000001)) OrElse (Not P_Auf_L_Schnell(M, Linienschnitt_Alt, 0.000001)) Then
            If Kolinear Then
                Linienschnitt_Alt = Schnitt_Kolinear_Alt(L, M)
            Else
                Linienschnitt_Alt = New Point4D(Double.MaxValue)
            End If
        End If

    End Function

    ''' <summary>
    ''' Decides whether two segments lie on one line and returns the midpoint of their closest pair
    ''' of ends. Zero-length input gives a Double.MinValue point; non-collinear input gives a
    ''' Double.MaxValue point.
    ''' </summary>
    Public Function Schnitt_Kolinear(L As Segment2, M As Segment2) As Point4D
        Dim DXL, DXM As Double, Dir As Boolean
        Dim SA, LA As Segment2

        If (DX(L) = 0 AndAlso DY(L) = 0) OrElse (DX(M) = 0 AndAlso DY(M) = 0) Then
            Return New Point4D(Double.MinValue)
        End If
        ' Ratios are taken against L's longer axis, so L's divisor is never zero and DXL is always
        ' a real ratio. The fallback values only come into play for M and SA.
        Dir = DXA(L) > DYA(L)

        DXL = DX_DY(L, Dir, 1.0)
        DXM = DX_DY(M, Dir, -1.0)
        If Math.Abs(DXL - DXM) < 0.00001 Then

            ' Equal direction alone would also accept parallel offset lines, so the ratio of the
            ' longest end-to-end link must match as well, which holds only when all four ends
            ' share one line.
            SA = Longest_Endpoint_Connection(L, M)
            If DX(SA) = 0 AndAlso DY(SA) = 0 Then
                Return New Point4D(Double.MinValue)
            End If
            DXM = DX_DY(SA, Dir, -DXL)
            If Math.Abs(DXL - DXM) < 0.00001 Then


                ' Example: for L (0,0)-(2,0) and M (1,0)-(3,0), all ratios are 0. The shortest
                ' link is (0,0)-(1,0) because ties keep the first pair tried, so the result is
                ' (0.5,0).
                LA = Shortest_Endpoint_Connection(L, M)

                Return Mitte(LA)

            End If
        End If
        Return New Point4D(Double.MaxValue)
    End Function

    ''' <summary>
    ''' Same collinear test for Line_XY.LineSegment, using Line_XY's delta, slope and endpoint-link
    ''' helpers and returning a Point2D with the same MinValue and MaxValue markers.
    ''' </summary>
    Public Function Schnitt_Kolinear(L As Line_XY.LineSegment, M As Line_XY.LineSegment) As Point_XY.Point2D
        Dim DXL, DXM As Double, Dir As Boolean
        Dim SA, LA As Line_XY.LineSegment

        If (Line_XY.DeltaX(L) = 0 AndAlso Line_XY.DeltaY(L) = 0) OrElse (Line_XY.DeltaX(M) = 0 AndAlso Line_XY.DeltaY(M) = 0) Then
            Return New Point_XY.Point2D(Double.MinValue)
        End If
        Dir = Line_XY.AbsDeltaX(L) > Line_XY.AbsDeltaY(L)

        DXL = Line_XY.SlopeRatio(L, Dir, 1.0)
        DXM = Line_XY.SlopeRatio(M, Dir, -1.0)
        If Math.Abs(DXL - DXM) < 0.00001 Then

            SA = Line_XY.Longest_Endpoint_Connection(L, M)
            If Line_XY.DeltaX(SA) = 0 AndAlso Line_XY.DeltaY(SA) = 0 Then
                Return New Point_XY.Point2D(Double.MinValue)
            End If
            DXM = Line_XY.SlopeRatio(SA, Dir, -DXL)
            If Math.Abs(DXL - DXM) < 0.00001 Then


                LA = Line_XY.Shortest_Endpoint_Connection(L, M)

                Return Line_XY.Mitte(LA)

            End If
        End If
        Return New Point_XY.Point2D(Double.MaxValue)
    End Function

    ''' <summary>
    ''' _Alt variant: identical test, but every no-result case, including zero-length input, returns
    ''' a Double.MaxValue point.
    ''' </summary>
    Public Function Schnitt_Kolinear_Alt(L As Segment2, M As Segment2) As Point4D
        Dim DXL, DXM As Double, Dir As Boolean
        Dim SA, LA As Segment2

        If DX(L) = 0 AndAlso DY(L) = 0 Then
            Return New Point4D(Double.MaxValue)
        End If
        If DX(M) = 0 AndAlso DY(M) = 0 Then
            Return New Point4D(Double.MaxValue)
        End If
        Dir = DXA(L) > DYA(L)

        DXL = DX_DY(L, Dir, 1.0)
        DXM = DX_DY(M, Dir, -1.0)
        If Math.Abs(DXL - DXM) < 0.00001 Then

            SA = Longest_Endpoint_Connection(L, M)
            If DX(SA) = 0 AndAlso DY(SA) = 0 Then
                Return New Point4D(Double.MaxValue)
            End If
            DXM = DX_DY(SA, Dir, -DXL)
            If Math.Abs(DXL - DXM) < 0.00001 Then


                LA = Shortest_Endpoint_Connection(L, M)

                Return Mitte(LA)

            End If
        End If
        Return New Point4D(Double.MaxValue)
    End Function

    ''' <summary>
    ''' Tries the four start/end pairings of L with M and keeps the one with the largest squared 2D
    ''' distance. BA starts at Double.MinValue so the first pair is always taken, and SIH's strict
    ''' comparison keeps the earliest of equal pairs.
    ''' </summary>
    Public Function Longest_Endpoint_Connection(L As Segment2, M As Segment2) As Segment2
        Dim BA As Double = Double.MinValue

        Longest_Endpoint_Connection = Nothing
        For Each PL As Point4D In {L.Start, L.End}
            For Each PM As Point4D In {M.Start, M.End}
                SIH(Longest_Endpoint_Connection, _Punkt.SquaredDistance2D(PL, PM), BA, New Segment2(PL, PM))
            Next
        Next

    End Function

    ''' <summary>
    ''' Counterpart that keeps the smallest squared distance. BA starts at Double.MaxValue, and ties
    ''' keep the earlier pair in the order Start-Start, Start-End, End-Start, End-End.
    ''' </summary>
    Public Function Shortest_Endpoint_Connection(L As Segment2, M As Segment2) As Segment2
        Dim BA As Double = Double.MaxValue
        Shortest_Endpoint_Connection = Nothing
        For Each PL As Point4D In {L.Start, L.End}
            For Each PM As Point4D In {M.Start, M.End}
                SIL(Shortest_Endpoint_Connection, _Punkt.SquaredDistance2D(PL, PM), BA, New Segment2(PL, PM))
            Next
        Next

    End Function

    ''' <summary>
    ''' Slope as DY/DX when DX is True, else DX/DY; DIV_Null is returned instead of dividing by a
    ''' zero delta. The parameter DX hides the function DX, so the function is reached as _Linie.DX.
    ''' </summary>
    Public Function DX_DY(L As Segment2, Optional DX As Boolean = True, Optional DIV_Null As Double = 0) As Double
        If DX Then
            If _Linie.DX(L) <> 0 Then Return DY(L) / _Linie.DX(L) Else Return DIV_Null
        ElseIf Not DX Then
            If DY(L) <> 0 Then Return _Linie.DX(L) / DY(L) Else Return DIV_Null
        End If
    End Function

    ''' <summary>
    ''' Intersects the infinite lines through L and M using the determinant form. Example: L
    ''' (0,0)-(2,2) and M (0,2)-(2,0) give dA -8, rLa 0 and rMa 4. Then X = (-2*4 - (-2)*0)/-8 = 1
    ''' and Y = (-2*0 - 2*4)/-8 = 1. dA is zero for parallel or zero-length lines, which yields a
    ''' Double.MinValue point. Only X and Y are solved.
    ''' </summary>
    <Extension>
    Public Function Geradenschnitt(L As Segment2, M As Segment2) As Point4D
        Dim dA, dL, dM, rLa, rMa, dY, dX As Double

        dL = L.End.Y - L.Start.Y
        dY = M.End.Y - M.Start.Y
        dX = L.Start.X - L.End.X
        dM = M.Start.X - M.End.X

        dA = dL * dM - dY * dX
        If dA = 0 Then Return New Point4D(Double.MinValue)

        rLa = L.End.X * L.Start.Y - L.Start.X * L.End.Y
        rMa = M.End.X * M.Start.Y - M.Start.X * M.End.Y
        Return New Point4D(((dX) * rMa - (dM) * rLa) / dA, ((dY) * rLa - (dL) * rMa) / dA, Nothing)
    End Function


    ''' <summary>
    ''' Same line intersection, but with Double.MaxValue as the parallel marker for the _Alt
    ''' callers.
    ''' </summary>
    Public Function Geradenschnitt_Alt(L As Segment2, M As Segment2) As Point4D
        Dim dA, dL, dM, rLa, rMa, dY, dX As Double

        dL = L.End.Y - L.Start.Y
        dY = M.End.Y - M.Start.Y
        dX = L.Start.X - L.End.X
        dM = M.Start.X - M.End.X

        dA = dL * dM - dY * dX
        If dA = 0 Then Return New Point4D(Double.MaxValue)

        rLa = L.End.X * L.Start.Y - L.Start.X * L.End.Y
        rMa = M.End.X * M.Start.Y - M.Start.X * M.End.Y
        Return New Point4D((dX * rMa - dM * rLa) / dA, (dY * rLa - dL * rMa) / dA, Nothing)
    End Function

    ''' <summary>
    ''' Each new end is Interp_Pos from that end toward the other end with distance -Länge, so both
    ''' ends are treated alike.
    ''' </summary>
    Public Function Erweitern(L As Segment2, Länge As Double) As Segment2
        Return New Segment2(_Punkt.Interp_Pos(L.Start, L.End, -Länge), _Punkt.Interp_Pos(L.End, L.Start, -Länge))
    End Function

    ''' <summary>
    ''' Perpendicular through P: the direction (DY, -DX) is L's direction turned a quarter turn with
    ''' the same length, starting at P. For L (0,0)-(2,0) and P (1,3), it runs (1,3)-(1,1).
    ''' </summary>
    Public Function Senkrechte(L As Segment2, P As Point4D) As Segment2
        Return New Segment2(P.X, P.Y, P.X + DY(L), P.Y - DX(L))
    End Function

    Public Function Senkrechte(L As Segment2, P As Point_XY.Point2D) As Segment2
        Return New Segment2(P.X, P.Y, P.X + DY(L), P.Y - DX(L))
    End Function

    ''' <summary>
    ''' Reflects P across L's line: MP is the foot of the perpendicular, and P is pushed the same
    ''' distance past it. With L on the X axis and P (1,3), MP is (1,0) and the result is (1,-3).
    ''' </summary>
    Public Function Mirror(L As Segment2, P As Point4D) As Point4D
        Dim MP As Point4D = Geradenschnitt(L, Senkrechte(L, P))
        Return MP + (MP - P)
    End Function

    Public Function Mirror(L As Segment2, L2 As Segment2) As Segment2
        Return New Segment2(Mirror(L, L2.Start), Mirror(L, L2.End))
    End Function

    ''' <summary>
    ''' Finds the mirror axis between two segments. Pairing Start with Start and End with End gives
    ''' SP; the crossed pairing gives SQ. SP is chosen only when mirroring L1 across it reproduces
    ''' L2 under XY_Identisch's default tolerance and layer check; otherwise SQ is returned without
    ''' a check.
    ''' </summary>
    Public Function Spiegelachse(L1 As Segment2, L2 As Segment2) As Segment2
        Dim SP As New Segment2((L1.Start + L2.Start) / 2.0, (L1.End + L2.End) / 2.0)
        Dim SQ As New Segment2((L1.Start + L2.End) / 2.0, (L1.End + L2.Start) / 2.0)
        If XY_Identisch(Mirror(SP, L1), L2) Then
            Return SP
        Else
            Return SQ
        End If
    End Function

    ''' <summary>
    ''' Copy of L's vector placed at P; only X and Y are set.
    ''' </summary>
    Public Function Parallele(L As Segment2, P As Point4D) As Segment2
        Return New Segment2(P.X, P.Y, P.X + DX(L), P.Y + DY(L))
    End Function


    ''' <summary>
    ''' Point on L's line at the given X, by linear proportion; a vertical L returns Start. For L
    ''' (0,0)-(4,2) and X 1, Y is 0 + 1/4*2 = 0.5. An X outside L extrapolates.
    ''' </summary>
    Public Function Interp_X(L As Segment2, X As Double) As Point4D
        If L.End.X - L.Start.X = 0 Then
            Return L.Start
        End If
        Return New Point4D(X, L.Start.Y + ((X - L.Start.X) / (L.End.X - L.Start.X)) * (L.End.Y - L.Start.Y))
    End Function


    ''' <summary>
    ''' Same for a given Y; a horizontal L returns Start.
    ''' </summary>
    Public Function Interp_Y(L As Segment2, Y As Double) As Point4D
        If L.End.Y - L.Start.Y = 0 Then
            Return L.Start
        End If

        Return New Point4D(L.Start.X + ((Y - L.Start.Y) / (L.End.Y - L.Start.Y)) * (L.End.X - L.Start.X), Y)
    End Function

    ''' <summary>
    ''' F is a fraction: 0 gives Start, 1 gives End, and values beyond that extrapolate. Only X and
    ''' Y are set.
    ''' </summary>
    Public Function Interp_2D(L As Segment2, F As Double) As Point4D
        Return New Point4D(L.Start.X + F * (L.End.X - L.Start.X), L.Start.Y + F * (L.End.Y - L.Start.Y))
    End Function

    ''' <summary>
    ''' Pos is a distance from Start along L, turned into a fraction. For L (0,0)-(3,4) of length 5,
    ''' Pos 2.5 gives (1.5,2). A zero-length L returns Start.
    ''' </summary>
    Public Function Interp_P2D(L As Segment2, Pos As Double) As Point4D
        If L2D(L) = 0 Then
            Return L.Start
        Else
            Return Interp_2D(L, Pos / L2D(L))
        End If
    End Function


    ''' <summary>
    ''' Like Interp_2D but also interpolates Z and R.
    ''' </summary>
    Public Function Interp_3D(L As Segment2, F As Double) As Point4D
        Return New Point4D(L.Start.X + F * (L.End.X - L.Start.X), L.Start.Y + F * (L.End.Y - L.Start.Y), L.Start.Z + F * (L.End.Z - L.Start.Z), L.Start.R + F * (L.End.R - L.Start.R))
    End Function

    ''' <summary>
    ''' Pos is a distance along the 3D length L3D.
    ''' </summary>
    Public Function Interp_P3D(L As Segment2, Pos As Double) As Point4D
        Return Interp_3D(L, Pos / L3D(L))
    End Function

    ''' <summary>
    ''' Moves L in place through ByRef; only X and Y change.
    ''' </summary>
    Public Sub Shift_Me(ByRef L As Segment2, P As Point4D)
        L.Start.X += P.X : L.Start.Y += P.Y
        L.End.X += P.X : L.End.Y += P.Y
    End Sub
    ''' <summary>
    ''' Returns a shifted copy built from X and Y only, so Z, R and all flags of L are not carried
    ''' over. L itself is unchanged despite ByRef.
    ''' </summary>
    Public Function Shift(ByRef L As Segment2, P As Point4D) As Segment2
        Return New Segment2(L.Start.X + P.X, L.Start.Y + P.Y, L.End.X + P.X, L.End.Y + P.Y)
    End Function

    ''' <summary>
    ''' Applies _Punkt.Scale_Mirror_Me to both ends in place, with the same factors and centre C.
    ''' </summary>
    Public Sub Scale_Mirror_Me(ByRef L As Segment2, X As Double, Y As Double, C As Point4D)
        _Punkt.Scale_Mirror_Me(L.Start, X, Y, C)
        _Punkt.Scale_Mirror_Me(L.End, X, Y, C)
    End Sub
    Public Function Min_X(L As Segment2) As Double
        If L.Start.X < L.End.X Then Return L.Start.X Else Return L.End.X
    End Function
    Public Function Max_X(L As Segment2) As Double
        If L.Start.X > L.End.X Then Return L.Start.X Else Return L.End.X
    End Function
    Public Function Min_Y(L As Segment2) As Double
        If L.Start.Y < L.End.Y Then Return L.Start.Y Else Return L.End.Y
    End Function

    Public Function Max_Y(L As Segment2) As Double
        If L.Start.Y > L.End.Y Then Return L.Start.Y Else Return L.End.Y
    End Function
    ''' <summary>
    ''' Squared 2D length, used where only a ratio is needed, as in Pos.
    ''' </summary>
    Public Function SL2D(L As Segment2) As Double
        Return (L.Start.X - L.End.X) * (L.Start.X - L.End.X) + (L.Start.Y - L.End.Y) * (L.Start.Y - L.End.Y)
    End Function


    <Extension>
    Public Function L2D(L As Segment2) As Double
        Return Math.Sqrt((L.Start.X - L.End.X) * (L.Start.X - L.End.X) + (L.Start.Y - L.End.Y) * (L.Start.Y - L.End.Y))
    End Function

    Public Function L3D(L As Segment2) As Double
        Return Math.Sqrt((L.Start.X - L.End.X) * (L.Start.X - L.End.X) + (L.Start.Y - L.End.Y) * (L.Start.Y - L.End.Y) + (L.Start.Z - L.End.Z) * (L.Start.Z - L.End.Z))
    End Function

    ''' <summary>
    ''' Delta rescaled to length Länge by dividing by VEC_L of the delta.
    ''' </summary>
    Public Function Dir_Vec(L As Segment2, Optional Länge As Double = 1.0) As Point4D
        Dim LV As Point4D = Delta(L)
        Return LV * (Länge / _Punkt.VEC_L(LV))
    End Function

    ''' <summary>
    ''' Translates M so its start lies on L.End (M.End - M.Start + L.End), then passes L's two ends
    ''' and that point to P_Linienwinkel. The result therefore relates the directions of L and M
    ''' joined end to start.
    ''' </summary>
    <Extension>
    Public Function Winkeldifferenz(L As Segment2, M As Segment2) As Double
        Return _Punkt.P_Linienwinkel(L.Start, L.End, M.End - (M.Start - L.End))
    End Function

    ''' <summary>
    ''' Distance from P to the segment, as the square root of SA2D.
    ''' </summary>
    <Extension>
    Public Function A2D(L As Segment2, P As Point4D) As Double
        Return Math.Sqrt(SA2D(L, P))
    End Function

    ''' <summary>
    ''' Distance between segments as the least of the four end-to-segment distances; only the ends
    ''' of each segment are measured against the other.
    ''' </summary>
    <Extension>
    Public Function A2D(L As Segment2, M As Segment2) As Double
        Return mathematik.Min(Math.Sqrt(SA2D(L, M.Start)), Math.Sqrt(SA2D(L, M.End)), Math.Sqrt(SA2D(M, L.Start)), Math.Sqrt(SA2D(M, L.End)))
    End Function

    ''' <summary>
    ''' Squared version of the same minimum, avoiding the four square roots.
    ''' </summary>
    <Extension>
    Public Function SA2D(L As Segment2, M As Segment2) As Double
        Return mathematik.Min(SA2D(L, M.Start), SA2D(L, M.End), SA2D(M, L.Start), SA2D(M, L.End))
    End Function

    ''' <summary>
    ''' Squared distance from P to the segment. The foot LP of the perpendicular through P is used
    ''' when it lies in L's box; otherwise the nearer end is used. For L (0,0)-(2,0) and P (3,1),
    ''' the foot (3,0) is outside, so the result is 1+1 = 2. A zero-length L makes Geradenschnitt
    ''' return its MinValue point, which fails the box test, so the endpoint branch handles that
    ''' case.
    ''' </summary>
    <Extension>
    Public Function SA2D(L As Segment2, P As Point4D) As Double
        Dim LP As Point4D = Geradenschnitt(L, Senkrechte(L, P))
        If P_Auf_L_Schnell(L, LP) Then Return _Punkt.SquaredDistance2D(P, LP)
        Return mathematik.Min(_Punkt.SquaredDistance2D(P, L.Start), _Punkt.SquaredDistance2D(P, L.End))
    End Function

    ''' <summary>
    ''' Distance to the nearer end only, not to the segment interior; the S_ variant below returns
    ''' the squared value.
    ''' </summary>
    Public Function Endpunktabstand(L As Segment2, P As Point4D) As Double
        Return mathematik.Min(_Punkt.Distance2D(L.Start, P), _Punkt.Distance2D(L.End, P))
    End Function

    Public Function S_Endpunktabstand(L As Segment2, P As Point4D) As Double
        Return mathematik.Min(_Punkt.SquaredDistance2D(L.Start, P), _Punkt.SquaredDistance2D(L.End, P))
    End Function


    ''' <summary>
    ''' Compares X spans only, applying I_Range to each end against the other segment's X range; Y
    ''' is not compared.
    ''' </summary>
    Public Function Überlappend(L As Segment2, M As Segment2) As Boolean
        Return I_Range(L.Start.X, M.Start.X, M.End.X) OrElse
                I_Range(L.End.X, M.Start.X, M.End.X) OrElse
                I_Range(M.Start.X, L.Start.X, L.End.X) OrElse
                I_Range(M.End.X, L.Start.X, L.End.X)
    End Function

    Public Function Überlappend_X(L As Segment2, P As Point4D) As Boolean
        Return I_Range(P.X, L.Start.X, L.End.X)
    End Function

    Public Function Umdrehen(L As Segment2) As Segment2
        Return New Segment2(L.End, L.Start)
    End Function

    ''' <summary>
    ''' Orients L so that its Start is the end nearer to P; on equal distance, L is returned as is.
    ''' </summary>
    Public Function Anfahroptimieren(L As Segment2, P As Point4D) As Segment2
        If _Punkt.SquaredDistance2D(P, L.Start) <= _Punkt.SquaredDistance2D(P, L.End) Then
            Return L
        Else
            Return Umdrehen(L)
        End If
    End Function

    ''' <summary>
    ''' Signed X delta normalised by the Y direction, so a segment and its reverse give the same
    ''' value when their Y ends differ. For example, (0,0)-(2,-1) and (2,-1)-(0,0) both give 2.
    ''' DY_CMP does the same for Y, keyed on X.
    ''' </summary>
    Public Function DX_CMP(L As Segment2) As Double
        If L.End.Y < L.Start.Y Then
            Return L.End.X - L.Start.X
        Else
            Return L.Start.X - L.End.X
        End If
    End Function

    Public Function DY_CMP(L As Segment2) As Double
        If L.End.X < L.Start.X Then
            Return L.End.Y - L.Start.Y
        Else
            Return L.Start.Y - L.End.Y
        End If
    End Function


    Public Function DX(L As Segment2) As Double
        Return L.End.X - L.Start.X
    End Function

    Public Function DXA(L As Segment2) As Double
        Return Math.Abs(L.End.X - L.Start.X)
    End Function

    Public Function DY(L As Segment2) As Double
        Return L.End.Y - L.Start.Y
    End Function

    Public Function DYA(L As Segment2) As Double
        Return Math.Abs(L.End.Y - L.Start.Y)
    End Function


    Public Function DZ(L As Segment2) As Double
        Return L.End.Z - L.Start.Z
    End Function

    ''' <summary>
    ''' Fills each &lt;...&gt; placeholder in F. A leading P picks Start and anything else picks
    ''' End; the first of X, Y, Z, R found picks the coordinate. P and Q are then removed and the
    ''' axis letters turned into 0 to form a Format pattern. For &lt;PXXXX.XX&gt; and Start.X 12.5,
    ''' the pattern is 0000.00, giving 0012.50, whose leading zeros become spaces.
    ''' </summary>
    Public Function To_Str(L As Segment2, Optional F As String = "<PXXXX.XX> <PYYYY.YY> <QXXXX.XX> <QYYYY.YY>") As String
        Dim P As Point4D, V As Double
        To_Str = F

        For Each S As String In List_Klammern(F, "<"c, ">"c)
            If Begins_With(S, "P", False) Then
                P = L.Start
            Else
                P = L.End
            End If

            If Enthält(S, "X") Then
                V = P.X
            ElseIf Enthält(S, "Y") Then
                V = P.Y
            ElseIf Enthält(S, "Z") Then
                V = P.Z
            ElseIf Enthält(S, "R") Then
                V = P.R
            End If

            Dim R As String = Microsoft.VisualBasic.Strings.Format(V, Replace(Remove(S, {"P", "Q"}), {"X", "Y", "Z", "R"}, {"0", "0", "0", "0"}))

            To_Str = To_Str.Replace("<" & S & ">", Replace_Leading_Character(R, "0"c, " "c))
        Next

    End Function

    ''' <summary>
    ''' Dir 1 selects End; every other value selects Start.
    ''' </summary>
    Public Function Dir_PQ(L As Segment2, Dir As Integer) As Point4D
        If Dir = 1 Then Return L.End Else Return L.Start
    End Function

    ''' <summary>
    ''' Exact comparisons without tolerance; a zero-length segment is neither horizontal nor
    ''' vertical.
    ''' </summary>
    Public Function Horizontal(L As Segment2) As Boolean
        Return L.Start.Y = L.End.Y AndAlso L.Start.X <> L.End.X
    End Function

    Public Function Vertikal(L As Segment2) As Boolean
        Return L.Start.X = L.End.X AndAlso L.Start.Y <> L.End.Y
    End Function

    ''' <summary>
    ''' Nearest point on the segment to P. Segments shorter than 0.001 return Start. Otherwise the
    ''' perpendicular foot is used when it is inside L's box, and the nearer end via
    ''' Anfahroptimieren when it is not.
    ''' </summary>
    Public Function Nearest_2D_P(L As Segment2, P As Point4D) As Point4D

        If L2D(L) < 0.001 Then Return L.Start

        Nearest_2D_P = Geradenschnitt_Alt(L, Senkrechte(L, P))
        If Not P_Auf_L_Schnell(L, Nearest_2D_P, 0.000001) Then Nearest_2D_P = Anfahroptimieren(L, P).Start

    End Function

    ''' <summary>
    ''' Nearer end to P; on equal distance End is returned, unlike Anfahroptimieren, which keeps
    ''' Start.
    ''' </summary>
    Public Function PQ_Nearest(L As Segment2, P As Point4D) As Point4D
        If _Punkt.SquaredDistance2D(L.Start, P) < _Punkt.SquaredDistance2D(L.End, P) Then
            PQ_Nearest = L.Start
        Else
            PQ_Nearest = L.End
        End If
    End Function

    ''' <summary>
    ''' Undefined when any X or Y of either end holds the Double.MinValue marker; Z and R are not
    ''' checked.
    ''' </summary>
    Public Function NDEF(L As Segment2) As Boolean
        Return L.Start.X = Double.MinValue OrElse L.Start.Y = Double.MinValue OrElse L.End.X = Double.MinValue OrElse L.End.Y = Double.MinValue
    End Function

    Public Function DEF(L As Segment2) As Boolean
        Return Not NDEF(L)
    End Function

    ''' <summary>
    ''' Running-maximum helper: replaces L and M with S and T only when T is strictly greater, so
    ''' the first of equal candidates stays. SIL below is the minimum counterpart.
    ''' </summary>
    Public Sub SIH(ByRef L As Segment2, T As Double, ByRef M As Double, S As Segment2)
        If T > M Then
            M = T
            L = S
        End If
    End Sub
    <Extension>
    Public Sub SIL(ByRef L As Segment2, T As Double, ByRef M As Double, S As Segment2)
        If T < M Then
            M = T
            L = S
        End If
    End Sub
    ''' <summary>
    ''' True when Z lies in the inclusive Z range of the two ends, whichever end is lower.
    ''' </summary>
    Public Function Cuts_Z(L As Segment2, Z As Double) As Boolean
        Return Z >= L.Start.Z AndAlso Z <= L.End.Z OrElse Z >= L.End.Z AndAlso Z <= L.Start.Z
    End Function

    ''' <summary>
    ''' Start comes from Offset_2P on L with side 1 and End from Offset_2P on the reversed L with
    ''' side -1, so the result keeps L's direction.
    ''' </summary>
    Public Function Offset(L As Segment2, V As Double) As Segment2
        Return New Segment2(offsetberechnung.Offset_2P(L, V, 1), offsetberechnung.Offset_2P(Umdrehen(L), V, -1))
    End Function

    ''' <summary>
    ''' Merges two collinear segments into their overall span. The farthest-apart pair among the
    ''' four ends (six pairs) becomes the result, and every end must lie within T of it; otherwise a
    ''' Double.MinValue segment that NDEF flags is returned. For (0,0)-(2,0) and (1,0)-(5,0), the
    ''' span is (0,0)-(5,0).
    ''' </summary>
    Public Function Kolinear_Merge(L1 As Segment2, L2 As Segment2, Optional T As Double = 0.01) As Segment2
        Dim LA(3) As Point4D, BL As Segment2 = Nothing, BP As Double = Double.MinValue

        LA(0) = L1.Start : LA(1) = L1.End
        LA(2) = L2.Start : LA(3) = L2.End

        For i As Integer = 0 To 3
            For j As Integer = i + 1 To 3
                SIH(BL, _Punkt.SquaredDistance2D(LA(i), LA(j)), BP, New Segment2(LA(i), LA(j)))
            Next
        Next

        For i As Integer = 0 To 3
            If Not P_auf_L(BL, LA(i), T) Then
                Return New Segment2(Double.MinValue)
            End If
        Next
        Return BL
    End Function

    ''' <summary>
    ''' Relative position of P along L, as distance from Start over length, and never negative. For
    ''' L (0,0)-(4,0) and P (1,0), it is sqrt(1/16) = 0.25.
    ''' </summary>
    Public Function Pos(L As Segment2, P As Point4D) As Double
        Return Math.Sqrt(_Punkt.SquaredDistance2D(L.Start, P) / SL2D(L))
    End Function


    ''' <summary>
    ''' Draws L with the tag's pen and, only when the tag has text, writes it at the midpoint.
    ''' </summary>
    Public Sub DB_Paint(L As Segment2, G As Graphics, T As DB_Tag)
        Draw_L(G, L, T.Pen, False)

        If T.Str <> "" Then
            Draw_Str(G, Mitte(L), T.Str, Nothing, Nothing, Nothing, Nothing)
        End If

    End Sub

End Module
End Namespace
