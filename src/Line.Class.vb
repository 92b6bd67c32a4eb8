' Stores a path of 4D points (X, Y, Z and a radius R) in a growable array of which only the first
' Count entries are valid, and provides editing, lookup, resampling, transformation,
' simplification, arc fitting, hit testing and painting on it. Adding goes through Check_Bounds,
' which reserves capacity and calls Dirty; Dirty drops the lazily built bounding box, _Lima and
' hash string, so changed points rebuild them on next use. Close and Create_Rect represent a
' closed contour by repeating the first point as the last, and PointAtCyclic and
' STL_Anfahroptimieren rely on that layout. Simplify_2_Bogen and Carve_Paint_Convert keep slow
' results in cache files keyed by a point hash, guarded by File_Access_Lock.
Namespace Calleza
''' <summary>
''' Implements i_Transformable through T_Shift, T_Rotate, T_Scale and T_Mirror, each of which
''' changes the points in place and calls Dirty first.
''' </summary>
Public Class Contour2
    Implements Interfaces.i_Transformable

    ''' <summary>
    ''' Backing store whose capacity grows in Check_Bounds; only entries 0 to Count - 1 are valid,
    ''' so loops must run to Count - 1 and not to the array's upper bound.
    ''' </summary>
    Public Points(0) As _Punkt.Point4D
    ''' <summary>
    ''' Number of valid points; CNT returns Count - 1 for use as an inclusive loop limit.
    ''' </summary>
    Public Count As Int32
    ''' <summary>
    ''' Copied by Copy and written by both Serialize and OS_Small.
    ''' </summary>
    Public Kind As SelectionKind

    ''' <summary>
    ''' Carried into Copy, Simplify, Simplify_XY, the pieces from Extract_Z_Level and the results of
    ''' STL_Anfahroptimieren, and written by Serialize.
    ''' </summary>
    Public Tag_I As Int32

    Public Used As Boolean = False
    Public Randbahn As Boolean = False
    Public Direkt_Eintauchbar As Boolean = False

    ''' <summary>
    ''' Result cache of Cached_Carve_Anzeigeninterpolation; Last_CIPK_SW is the step width it is
    ''' compared against through Was_Diff.
    ''' </summary>
    Public Last_CIPK As Contour2 = Nothing
    Public Last_CIPK_SW As Double = Double.MinValue

    Public Function CNT() As Int32
        Return Count - 1
    End Function

    ''' <summary>
    ''' Returns an independent contour with the same points, Kind and Tag_I; the options can drop
    ''' the last point or close the copy.
    ''' </summary>
    Public Function Copy(Optional Shorten As Boolean = False,
                         Optional Close As Boolean = False) As Contour2
        Copy = New Contour2
        With Copy
            ' Clone copies the whole array, spare capacity included; Resize at the end trims the
            ' copy to Count.
            .Points = DirectCast(Points.Clone(), _Punkt.Point4D())
            .Count = Count
            .Kind = Kind
            .Tag_I = Tag_I
            ' Shorten drops the last point by lowering Count only; Resize then cuts the slot away.
            If Shorten Then .Count -= 1
            ' The first point is appended only when the source is not closed within 0.01;
            ' Is_Closed may overwrite the source's Points(0) with its Last.
            If Close AndAlso Not Is_Closed(0.01) Then .Add(First())
            .Resize()
        End With
    End Function

#Region "Constructors"
    Public Sub New()
    End Sub

    Public Sub New(P As _Punkt.Point4D)
        Add(P)
    End Sub

    ''' <summary>
    ''' Arguments are read as X, Y pairs with Z and R zero, so New Contour2(0, 0, 5, 0) gives the
    ''' two points (0, 0) and (5, 0).
    ''' </summary>
    Public Sub New(ParamArray D() As Double)
        For I As Int32 = 0 To Array_Extensions.CNT(D) Step 2
            Add(New _Punkt.Point4D(D(I), D(I + 1), 0, 0))
        Next
    End Sub

    Public Sub New(P As List(Of _Punkt.Point4D))
        For Each Q As _Punkt.Point4D In P
            Add(Q)
        Next
    End Sub

    Public Sub New(P() As _Punkt.Point4D)
        For Each Q As _Punkt.Point4D In P
            Add(Q)
        Next
    End Sub

    Public Sub New(Tag_I As Int32)
        Me.Tag_I = Tag_I
    End Sub

    Public Sub New(L As _Linie.Segment2)
        Add(L)
    End Sub

    ''' <summary>
    ''' Fills the new instance by running Serialize on F, so reading and writing share one field
    ''' order: points, Kind, Tag_I.
    ''' </summary>
    Public Sub New(F As BinaryFile)
        Serialize(F)
    End Sub

    Public Sub Serialize(F As BinaryFile)
        F.IoPointArray(Points, Count)
        F.IoInt(Kind)
        F.IoInt(Tag_I)
    End Sub

    ''' <summary>
    ''' Uses I_P_Small for the points and leaves out Tag_I, so its layout differs from the one
    ''' Serialize uses.
    ''' </summary>
    Public Sub OS_Small(F As BinaryFile)
        F.I_P_Small(Points, Count)
        F.IoInt(Kind)
    End Sub
#End Region

#Region "Linienfunktionen"
    ''' <summary>
    ''' Keeps the array capacity; only Count is reset and the caches are dropped.
    ''' </summary>
    Public Sub Clear()
        Dirty()
        Count = 0
    End Sub

    ''' <summary>
    ''' Five points with the first repeated at the end, so Is_Closed accepts the rectangle and Lines
    ''' returns its four edges.
    ''' </summary>
    Public Sub Create_Rect(X As Double, Y As Double, W As Double, H As Double)
        Add({
            New _Punkt.Point4D(X, Y, 0, 0),
            New _Punkt.Point4D(X + W, Y, 0, 0),
            New _Punkt.Point4D(X + W, Y + H, 0, 0),
            New _Punkt.Point4D(X, Y + H, 0, 0),
            New _Punkt.Point4D(X, Y, 0, 0)
        })
    End Sub

#Region "Punktabruf"
    ''' <summary>
    ''' These getters return the default point value when there are too few points instead of
    ''' failing.
    ''' </summary>
    Public Function First() As _Punkt.Point4D
        If Count > 0 Then
            First = Points(0)
        End If
    End Function

    Public Function Second() As _Punkt.Point4D
        If Count > 1 Then
            Second = Points(1)
        End If
    End Function

    Public Function P_Mitte() As _Punkt.Point4D
        If Count > 0 Then
            ' CInt rounds halves to even: Count 4 gives index 2, Count 5 gives 2 and Count 7 gives
            ' 4.
            P_Mitte = Points(CInt(Count / 2))
        End If
    End Function

    Public Function S_Last() As _Punkt.Point4D
        If Count > 1 Then
            S_Last = Points(Count - 2)
        End If
    End Function

    Public Function Last() As _Punkt.Point4D
        If Count > 0 Then
            Last = Points(Count - 1)
        End If
    End Function

    ''' <summary>
    ''' The index is wrapped once by Indexkorrektur, so -1 reads the last point and Count reads the
    ''' first.
    ''' </summary>
    Public Function PointAt(I As Int32) As _Punkt.Point4D
        If Count < 1 Then
            Return Nothing
        End If

        Return Points(Indexkorrektur(I))
    End Function

    Public Sub SetPointAt(I As Int32, Q As _Punkt.Point4D)
        If Count <= 0 Then
            Exit Sub
        End If
        Points(Indexkorrektur(I)) = Q
    End Sub

    ''' <summary>
    ''' Wraps by one period only: with Count 5, -1 gives 4, 5 gives 0 and 7 gives 2, while -6 or 10
    ''' stay out of range. Valid input runs from -Count to 2 * Count - 1.
    ''' </summary>
    Public Function Indexkorrektur(I As Int32) As Int32
        If I < 0 Then
            Return I + Count
        ElseIf I >= Count Then
            Return I - Count
        Else
            Return I
        End If
    End Function

    ''' <summary>
    ''' Wraps by Count - 1 so the repeated end point of a closed contour is skipped: with Count 5
    ''' (P0 to P3 plus P0 again), -1 gives 3 and 5 gives 1.
    ''' </summary>
    Public Function PointAtCyclic(I As Int32) As _Punkt.Point4D 'Geschlossene Kontur!
        If Count < 1 Then
            Return Nothing
        End If

        If I < 0 Then
            I += Count - 1
        End If

        If I >= Count Then
            I -= Count - 1
        End If

        Return Points(I)
    End Function

    Public Function Line_Old(Optional I As Int32 = 0) As _Linie.Segment2
        If Count < 2 Then
            Return New _Linie.Segment2(0, 0, 0, 0)
        End If
        If I >= 0 AndAlso I < Count - 1 Then
            Return New _Linie.Segment2(Points(I), Points(I + 1))
        End If
        If I = -1 OrElse I = Count - 1 Then
            Return New _Linie.Segment2(Last, First)
        End If

        Return New _Linie.Segment2(0, 0, 0, 0)
    End Function

    ''' <summary>
    ''' Both ends go through PointAt, so the indices wrap as in Indexkorrektur.
    ''' </summary>
    Public Function Line(Optional IP As Int32 = 0, Optional IQ As Int32 = 1) As _Linie.Segment2
        Return New _Linie.Segment2(PointAt(IP), PointAt(IQ))
    End Function

    Public Function Line_DIR(I As Int32, D As Int32) As _Linie.Segment2
        Return New _Linie.Segment2(PointAt(I), PointAt(I + D))
    End Function

    Public Function Line_Vor(Optional I As Int32 = 0) As _Linie.Segment2
        Return New _Linie.Segment2(PointAt(I - 1), PointAt(I))
    End Function

    Public Function Line_Nach(Optional I As Int32 = 0) As _Linie.Segment2
        Return New _Linie.Segment2(PointAt(I), PointAt(I + 1))
    End Function

    Public Function L_Line() As _Linie.Segment2
        Return New _Linie.Segment2(S_Last, Last)
    End Function

    ''' <summary>
    ''' Returns Count - 1 open segments; Close adds Last to First only when those points differ, so
    ''' a contour that already repeats its first point gets no zero-length edge.
    ''' </summary>
    Public Function Lines(Optional Close As Boolean = False) As List(Of _Linie.Segment2)
        Dim L As New List(Of _Linie.Segment2)

        For I As Int32 = 0 To Count - 2
            L.Add(New _Linie.Segment2(Points(I), Points(I + 1)))
        Next

        If Close AndAlso First() <> Last() Then
            L.Add(New _Linie.Segment2(Last, First))
        End If

        Return L
    End Function
#End Region

#Region "Punkte hinzufügen"
    ''' <summary>
    ''' Any code that changes Points or Count directly must call this, so that Bereich, Lima and
    ''' Hash_Str_Cached are rebuilt from the new points.
    ''' </summary>
    Public Sub Dirty()
        Me._Bereich = Nothing
        Me._Lima = Nothing
        Me._Hash_Str_Cached = ""
    End Sub

    Private Sub Check_Bounds(Optional I As Int32 = 1)
        Dirty()
        If Array_Extensions.CNT(Points) <= Count + I Then
            ReDim Preserve Points(Count + Count + I)
        End If
    End Sub

    ''' <summary>
    ''' Trims the array to exactly Count slots; an empty contour keeps one slot, so Points never
    ''' becomes an empty array.
    ''' </summary>
    Public Sub Resize()
        If Count <= 0 Then
            ReDim Preserve Points(0)
            Exit Sub
        End If

        If Count > 0 AndAlso Array_Extensions.CNT(Points) <> CNT() Then
            ReDim Preserve Points(CNT())
        End If
    End Sub

    ''' <summary>
    ''' Post_Inc supplies the slot index and advances Count.
    ''' </summary>
    Public Sub Add(Q As _Punkt.Point4D)
        Check_Bounds()
        Points(IntHelper.Post_Inc(Count, 1, Integer.MaxValue)) = Q
    End Sub

    Public Sub Add(DX As Double, DY As Double, Optional DZ As Double = 0)
        Add(New _Punkt.Point4D(DX, DY, DZ, 0))
    End Sub

    ''' <summary>
    ''' Adds with cleanup. Invalid points are dropped. A point closer than L_Min to the last one
    ''' replaces it when ULP is set and is dropped otherwise. A point that continues the direction
    ''' of the last segment replaces the last point, so straight runs keep only their ends.
    ''' </summary>
    Public Sub Add_C(Q As _Punkt.Point4D, Optional L_Min As Double = 0.01, Optional ULP As Boolean = True)
        If Not _Punkt.Valid(Q) Then
            Exit Sub
        End If
        If Count > 0 AndAlso _Punkt.Distance2D(Q, Last) < L_Min Then
            If ULP Then
                Points(Count - 1) = Q
            End If
            Exit Sub
        End If
        ' The Winkel results are compared exactly, so only an exactly equal direction merges the
        ' two segments.
        If Count > 1 AndAlso Winkel(Q, Last) = Winkel(Last, S_Last) Then
            Points(Count - 1) = Q
            Exit Sub
        End If
        Add(Q)
    End Sub

    Public Sub Add(Q() As _Punkt.Point4D)
        For Each _P As _Punkt.Point4D In Q
            Add(_P)
        Next
    End Sub

    ''' <summary>
    ''' Reserves space once for the whole list before copying.
    ''' </summary>
    Public Sub Add(Q As List(Of _Punkt.Point4D))
        Check_Bounds(Q.Count)

        For Each _P As _Punkt.Point4D In Q
            Points(IntHelper.Post_Inc(Count, 1, Integer.MaxValue)) = _P
        Next
    End Sub

    Public Sub Add_C(Q As List(Of _Punkt.Point4D))
        For Each _P As _Punkt.Point4D In Q
            Add_C(_P)
        Next
    End Sub

    Public Sub Add(P As PointLineHelpers.IntPoint)
        Add(New _Punkt.Point4D(P))
    End Sub

    Public Sub Add(L As _Linie.Segment2)
        Add(L.Start)
        Add(L.End)
    End Sub

    ''' <summary>
    ''' Copies K's valid points 0 to K.CNT after a single reservation; K itself is not modified.
    ''' </summary>
    Public Sub Add(K As Contour2)
        Check_Bounds(K.Count)
        For I As Int32 = 0 To K.CNT
            Points(IntHelper.Post_Inc(Count, 1, Integer.MaxValue)) = K.Points(I)
        Next
    End Sub

    Public Sub Add_C(K As Contour2,
                     Optional L_Min As Double = 0.01,
                     Optional ULP As Boolean = True)
        For I As Int32 = 0 To K.CNT
            Add_C(K.Points(I), L_Min, ULP)
        Next
    End Sub

    ''' <summary>
    ''' Appends the first point unless Is_Closed already accepts the contour at its default
    ''' tolerance.
    ''' </summary>
    Public Sub Close()
        If Is_Closed() Then
            Exit Sub
        End If

        Add(First)
    End Sub

    Public Sub Insert(I As Int32, Q As _Punkt.Point4D)
        If Not _Punkt.Valid(Q) Then
            Exit Sub
        End If

        Check_Bounds()

        Array.Copy(Points, I, Points, I + 1, Count - I)
        Points(I) = Q

        Count += 1
    End Sub

    ''' <summary>
    ''' Opens a gap of K.Count slots at I, then copies K's points into it.
    ''' </summary>
    Public Sub Insert(I As Int32, K As Contour2)
        Check_Bounds(K.Count)

        Array.Copy(Points, I, Points, I + K.Count, Count - I)
        Array.Copy(K.Points, 0, Points, I, K.Count)

        Count += K.Count
    End Sub

    Public Sub Delete(I As Int32, Optional Range As Int32 = 1)
        If I < 0 OrElse I >= Count Then
            Exit Sub
        End If

        Dirty()
        Array.Copy(Points, I + Range, Points, I, IntHelper.Pre_Dec(Count, Range) - I)
    End Sub

    ''' <summary>
    ''' Runs backwards so that a deletion never shifts points still to be tested. A point whose turn
    ''' angle exceeds 179.99 reverses the path and is removed. TurnAngle wraps, so the end points
    ''' are judged with neighbours across the wrap.
    ''' </summary>
    Public Sub Delete_Rückfahrwege()
        For I As Int32 = CNT() To 0 Step -1
            If Math.Abs(TurnAngle(I)) > 179.99 Then
                Delete(I)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resamples the path at the arc-length positions ST, ST + SW, ST + 2 * SW and so on up to
    ''' Länge, interpolating each point in 3D on its segment. Add_Original also keeps the original
    ''' vertices passed on the way, and Add_Last appends the end point. Example: length 10, SW 3 and
    ''' ST 0 give points at 0, 3, 6 and 9.
    ''' </summary>
    Public Function Interpolationskontur(SW As Double,
                                         Optional ST As Double = 0,
                                         Optional Add_Last As Boolean = False,
                                         Optional Add_Original As Boolean = False) As Contour2
        If Count < 2 Then
            Return Copy
        End If

        Dim I As Int32 = 0
        Dim Pos As Double = 0
        Dim NST As Double = ST
        Dim Länge As Double = Me.Länge
        Dim SWASIGN As Boolean = SW >= 0

        Dim NEW_K As Contour2 = New Contour2

        While If(SWASIGN, NST <= Länge, NST >= Länge)
            Dim AL As Double = _Linie.L3D(Line_Old(I))
            ' When the target lies beyond the current segment, Pos advances to the next vertex and
            ' the segment index moves on; otherwise one point is emitted and the target moves on
            ' by SW.
            If Pos + AL <= NST Then
                Pos += AL
                If Add_Original Then
                    NEW_K.Add(Points(I + 1))
                End If
                ' When the segment index check against Count - 1 succeeds, Last is appended and
                ' the jump to Fertig skips Add_Last, so the end point is not added twice.
                If IntHelper.Post_Inc(I, 1, Integer.MaxValue) = Count - 1 Then
                    NEW_K.Add(Last)
                    GoTo Fertig
                End If
            Else
                NEW_K.Add(_Linie.Interp_P3D(Line_Old(I), NST - Pos))
                NST += SW
            End If
        End While

        If Add_Last Then
            NEW_K.Add(Last)
        End If

Fertig:
        NEW_K.Resize()
        Return NEW_K
    End Function

    ''' <summary>
    ''' Reuses the resampled copy while Was_Diff reports the same step width; a contour of fewer
    ''' than four points is cached and returned as itself.
    ''' </summary>
    Public Function Cached_Carve_Anzeigeninterpolation(SW As Double) As Contour2
        If Was_Diff(Me.Last_CIPK_SW, SW) Then
            If Count < 4 Then
                Me.Last_CIPK = Me
                Return Me.Last_CIPK
            End If

            Me.Last_CIPK = Interpolationskontur(SW)
        End If

        Return Me.Last_CIPK
    End Function

    ''' <summary>
    ''' Pos is a fraction of Länge, so 0.5 gives the point halfway along.
    ''' </summary>
    Public Function Interpolationspunkt_Prozentual(Pos As Double) As _Punkt.Point4D
        Return Interpolationspunkt(Pos * Länge).Point
    End Function

    Public Function Interpolationspunkt_Absolut(Pos As Double) As _Punkt.Point4D
        Return Interpolationspunkt(Pos).Point
    End Function

    ''' <summary>
    ''' Walks the segments while the next one still ends at or before Pos, stopping at the last
    ''' segment, then interpolates Pos - AP into that segment. Example: segment lengths 4 and 6 with
    ''' Pos 5 give Index 1, AP 4 and a point 1 unit into the second segment. Positions past the end
    ''' use the last segment.
    ''' </summary>
    Public Function Interpolationspunkt(Pos As Double) As PathPosition
        If Count < 2 Then
            Return New PathPosition(0, 0, First())
        End If

        Dim AP As Double = 0
        Dim I As Int32 = 0

        While AP + _Linie.L3D(Line_Old(I)) <= Pos AndAlso I < Count - 2
            AP += _Linie.L3D(Line_Old(IntHelper.Post_Inc(I, 1, Integer.MaxValue)))
        End While

        Return New PathPosition(I, AP, _Punkt.Interp_Pos(Points(I), Points(I + 1), Pos - AP))
    End Function

    ''' <summary>
    ''' Scans the segments in order and interpolates on the first one whose X span includes X;
    ''' Double.MinValue means that no segment covers X.
    ''' </summary>
    Public Function Interpolate_Y(X As Double) As Double
        For I As Int32 = 0 To Count - 2
            Dim L As _Linie.Segment2 = Line_Old(I)
            If I_Range(X, L.Start.X, L.End.X) Then
                Return _Linie.Interp_X(L, X).Y
            End If
        Next

        Return Double.MinValue
    End Function

    ''' <summary>
    ''' Copies points A to B inclusive, wrapping past the end when B &lt; A. With Count 10, A 8 and
    ''' B 2, D is 5 and the points are 8, 9, 0, 1 and 2.
    ''' </summary>
    Public Function Slice(A As Int32, B As Int32) As Contour2
        Dim _K As New Contour2
        Dim D As Int32 = (B < A).SelectInt(Count - A + B + 1, B - A + 1)

        ' ReDim to upper bound D leaves one spare slot beyond Count.
        ReDim _K.Points(D)
        _K.Count = D

        If B < A Then
            Array.Copy(Points, A, _K.Points, 0, Count - A)
            Array.Copy(Points, 0, _K.Points, Count - A, B + 1)
        Else
            Array.Copy(Points, A, _K.Points, 0, D)
        End If

        Return _K
    End Function

    ''' <summary>
    ''' A and B are fractions of the length. If both are 0 or 1, the contour itself is returned
    ''' rather than a copy, so callers must not change that result in place.
    ''' </summary>
    Public Function Segment_Von_Bis(A As Double, B As Double) As Contour2
        If (A = 0 OrElse A = 1) AndAlso (B = 0 OrElse B = 1) Then Return Me
        Dim _K As New Contour2
        Dim L As Double = Länge()

        ' A contour of zero length gives an empty result.
        If L = 0 Then Return _K
        A *= L : B *= L

        Dim IPI_A As PathPosition = Interpolationspunkt(A)
        _K.Add(IPI_A.Point)

        ' When B is not after A, the piece wraps: the remaining points up to the end are added and
        ' the walk restarts at index 0. Segment_Von_Bis(P, P) therefore runs once all the way
        ' round, from P back to P.
        If B <= A Then
            For I As Int32 = IPI_A.Index + 1 To Count - 1
                _K.Add(Points(I))
            Next
            IPI_A.Index = 0 : IPI_A.Pos = 0
        End If


        ' Adds every vertex whose segment ends before B; the interpolated end point follows the
        ' loop.
        While IPI_A.Pos + _Linie.L3D(Line_Old(IPI_A.Index)) < B
            IPI_A.Pos += _Linie.L3D(Line_Old(IntHelper.Post_Inc(IPI_A.Index, 1, Integer.MaxValue)))
            If IPI_A.Index >= Count Then Exit While
            _K.Add(Points(IPI_A.Index))
        End While


        _K.Add(Interpolationspunkt(B).Point)
        _K.Resize()

        Return _K
    End Function

    ''' <summary>
    ''' Returns the last L units of length by reversing, cutting from the new start and reversing
    ''' back; a contour no longer than L is returned itself.
    ''' </summary>
    Public Function Endstück(Optional L As Double = 1) As Contour2
        Return If(Länge() <= L, Me, Umdrehen.Segment_Von_Bis(0, L / Länge).Umdrehen)
    End Function

    ''' <summary>
    ''' Picks a bottom point. A new lowest Y always wins and resets the best X; a point less than
    ''' 0.02 above the current lowest Y wins when its X is below the best X recorded since then.
    ''' </summary>
    Public Function Most_LF_P_Index() As Int32
        Dim P_X As Double = Double.MaxValue
        Dim P_Y As Double = Double.MaxValue
        For I As Int32 = 0 To Count - 1
            If Points(I).Y < P_Y + 0.02 AndAlso Points(I).X < P_X Then
                Most_LF_P_Index = I
                P_X = Points(I).X
            End If

            If Points(I).Y < P_Y Then
                Most_LF_P_Index = I
                P_Y = Points(I).Y
                P_X = Double.MaxValue
            End If
        Next
    End Function

    ''' <summary>
    ''' Rotates the point order so the contour starts at Most_LF_P_Index; all Count points are
    ''' copied, so a repeated closing point stays at its position in the sequence.
    ''' </summary>
    Public Function Order() As Contour2
        Dim _K As Contour2 = New Contour2 With {
                      .Count = Count
                    }
        ReDim _K.Points(Count)
        Dim I As Int32 = Most_LF_P_Index()
        Array.Copy(Points, I, _K.Points, 0, Count - I)
        Array.Copy(Points, 0, _K.Points, Count - I, I)

        Return _K
    End Function

    ''' <summary>
    ''' Shifted copy with X and Y rounded to 8 decimals; Z and R are kept as they are.
    ''' </summary>
    Public Function Rounded_Shift_To(DX As Double, DY As Double) As Contour2
        Dim _K As Contour2 = New Contour2 With {
                      .Count = Count
                    }
        ReDim _K.Points(Count)

        For I As Int32 = 0 To Count - 1
            Dim _P As _Punkt.Point4D = Points(I)
            _P.X = Math.Round(_P.X - DX, 8)
            _P.Y = Math.Round(_P.Y - DY, 8)
            _K.Points(I) = _P
        Next
        Return _K
    End Function

    Public Function Shift(Q As _Punkt.Point4D) As Contour2
        Shift = Copy()
        Shift.Shift_Me(Q)
    End Function

    ''' <summary>
    ''' Adds Q to every valid point with the Point4D + operator.
    ''' </summary>
    Public Sub Shift_Me(Q As _Punkt.Point4D)
        Dirty()
        For I As Int32 = 0 To Count - 1
            Points(I) += Q
        Next
    End Sub

    Public Sub T_Shift(DX As Double, DY As Double) Implements Interfaces.i_Transformable.T_Shift
        Dirty()
        For I As Int32 = 0 To Count - 1
            Points(I).X += DX
            Points(I).Y += DY
        Next
    End Sub

    Public Sub T_Rotate(RM As Rotation2D) Implements Interfaces.i_Transformable.T_Rotate
        Dirty()
        For I As Int32 = 0 To Count - 1
            RM.RotateInPlace(Points(I))
        Next
    End Sub

    Public Sub T_Scale(F As Double, Ref As _Punkt.Point4D) Implements Interfaces.i_Transformable.T_Scale
        Dirty()
        For I As Int32 = 0 To Count - 1
            With Points(I)
                .X = (.X - Ref.X) * F + Ref.X
                .Y = (.Y - Ref.Y) * F + Ref.Y
            End With
        Next
    End Sub

    Public Sub X_Scale(F As Double)
        Dirty()
        For I As Int32 = 0 To Count - 1
            Points(I).X *= F
        Next
    End Sub


    ''' <summary>
    ''' After mirroring, the point order is reversed: a mirror across one axis flips the winding
    ''' sense, and the reversal turns it back.
    ''' </summary>
    Public Sub T_Mirror(X As Double, Y As Double, Ref As _Punkt.Point4D) Implements Interfaces.i_Transformable.T_Mirror
        Dirty()
        For I As Int32 = 0 To Count - 1
            _Punkt.Scale_Mirror_Me(Points(I), X, Y, Ref)
        Next
        Umdrehen_Me()
    End Sub

    ''' <summary>
    ''' Unlike T_Mirror, this copy keeps the point order and leaves the source unchanged.
    ''' </summary>
    Public Function Mirror(X As Double, Y As Double, Ref As _Punkt.Point4D) As Contour2
        Dim _K As Contour2 = Me.Copy()
        For I As Int32 = 0 To Count - 1
            _Punkt.Scale_Mirror_Me(_K.Points(I), X, Y, Ref)
        Next
        Return _K
    End Function

    ''' <summary>
    ''' Scales about the origin, shifts by Q and scales R too: point (1, 2) with F 2 and Q (3, 0)
    ''' becomes (5, 4).
    ''' </summary>
    Public Sub T_Scale_Shift_XYR(F As Double, Q As _Punkt.Point4D)
        Dirty()
        For I As Int32 = 0 To Count - 1
            With Points(I)
                .X = .X * F + Q.X
                .Y = .Y * F + Q.Y
                .R *= F
            End With
        Next
    End Sub

    ''' <summary>
    ''' Shifts first, then scales, and leaves R unchanged: point (1, 2) with Q (3, 0) and F 2
    ''' becomes (8, 4).
    ''' </summary>
    Public Sub T_Shift_Scale(Q As _Punkt.Point4D, F As Double)
        Dirty()
        For I As Int32 = 0 To Count - 1
            Points(I).X = (Points(I).X + Q.X) * F
            Points(I).Y = (Points(I).Y + Q.Y) * F
        Next
    End Sub

    ''' <summary>
    ''' Scales by F and flips Y: X becomes (X - Shift) * F, Y becomes -(Y - Height - Shift) * F, and
    ''' R is scaled by F.
    ''' </summary>
    Public Sub T_Carvescale(F As Double, Height As Double, Shift As Double)
        Dirty()
        For I As Int32 = 0 To Count - 1
            With Points(I)
                .X = (.X - Shift) * F
                .Y = (.Y - Height - Shift) * -F
                .R *= F
            End With
        Next
    End Sub

    ''' <summary>
    ''' Moves the box's minimum corner to the origin and divides by the box height, so Y spans 0 to
    ''' 1 and X keeps the same proportion. SVG picks between that Y and 1 minus it.
    ''' </summary>
    Public Sub Normalize_Y(B As BoundingBox, SVG As Boolean)
        Dirty()
        Dim STF As Double = 1 / B.Diagonal().Y
        For I As Int32 = 0 To Count - 1
            With Points(I)
                .X = (.X - B.MinPoint.X) * STF
                .Y = SVG.SelectDouble(1, 0) +
                     (.Y - B.MinPoint.Y) * STF * SVG.SelectDouble(-1, 1)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Simplify_XY calls this in pairs, so the second call restores the original coordinates.
    ''' </summary>
    Public Sub Swap_YZ()
        For I As Int32 = 0 To Count - 1
            With Points(I)
                Swap(.Y, .Z)
            End With
        Next
    End Sub

    Public Sub Swap_XZ()
        For I As Int32 = 0 To Count - 1
            With Points(I)
                Swap(.X, .Z)
            End With
        Next
    End Sub


    ''' <summary>
    ''' Swaps Y and Z so that Simplify, which works in X and Y, judges the X-Z profile, then swaps
    ''' back both this contour and the result. The tolerance passed is twice Präzision, and no arcs
    ''' are fitted.
    ''' </summary>
    Public Function Simplify_XY(Präzision As Double) As Contour2
        Swap_YZ()
        Simplify_XY = Simplify(Präzision * 2, False)
        Swap_YZ()
        Simplify_XY.Swap_YZ()
        Simplify_XY.Tag_I = Tag_I
    End Function

    ''' <summary>
    ''' Cuts the path into pieces below level LZ and appends each piece of more than three points,
    ''' simplified, to L. A point at or above LZ stays in the current piece when the piece has
    ''' started and a point below LZ follows within Min_Unterbrechung points; otherwise it ends the
    ''' piece and is dropped.
    ''' </summary>
    Public Sub Extract_Z_Level(LZ As Double, Z As Double, L As List(Of Contour2), Präzision As Double, Min_Unterbrechung As Int32)
        Dim Current_K As New Contour2(Tag_I)
        For I As Int32 = 0 To Count - 1
            Dim Q As _Punkt.Point4D = Points(I)

            If Q.Z < LZ OrElse (Not Lange_Unterbrechung(LZ, I, Min_Unterbrechung) AndAlso Current_K.Count > 0) Then
                ' Kept points have their Z passed through Clamp with Z and Double.MaxValue as the
                ' bounds.
                Q.Z = mathematik.Clamp(Q.Z, Z, Double.MaxValue)
                Current_K.Add(Q)
            Else
                If Current_K.Count > 3 Then L.Add(Current_K.Simplify_XY(Präzision))
                Current_K = New Contour2(Tag_I)
            End If
        Next

        If Current_K.Count > 3 Then L.Add(Current_K.Simplify_XY(Präzision))
    End Sub

    ''' <summary>
    ''' True when none of the next Min_Unterbrechung points, capped at the last index, is below LZ;
    ''' with Min_Unterbrechung 3 at Index 10, points 11 to 13 are checked.
    ''' </summary>
    Private Function Lange_Unterbrechung(LZ As Double,
                                         Index As Int32,
                                         Min_Unterbrechung As Int32) As Boolean
        For I As Int32 = Index + 1 To mathematik.Min(Count - 1, Index + Min_Unterbrechung)
            If Points(I).Z < LZ Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' An open contour is made to start at whichever end lies nearer P, reversing it if needed. A
    ''' closed contour is rotated to start at its nearest vertex: points P0, P1, P2, P3, P0 with
    ''' nearest index 2 give P2, P3, P0, P1, P2. The second loop starts at 1 because index 0 repeats
    ''' the last point.
    ''' </summary>
    Public Function STL_Anfahroptimieren(P As _Punkt.Point4D) As Contour2
        If Not Is_Closed() Then
            If _Punkt.Distance2D(First, P) <= _Punkt.Distance2D(Last, P) Then
                Return Copy()
            End If
            Return Umdrehen()
        End If

        Dim NK As New Contour2(Tag_I)
        Dim I As Int32 = Nearest_P_IDX(P)
        For IX As Int32 = I To Count - 1
            NK.Add(Points(IX))
        Next
        For IX As Int32 = 1 To I
            NK.Add(Points(IX))
        Next

        Return NK
    End Function

    ''' <summary>
    ''' Compares squared 2D distances; an empty contour returns 0.
    ''' </summary>
    Public Function Nearest_P_IDX(Q As _Punkt.Point4D) As Int32
        Dim Dst As Double = Double.MaxValue

        For I As Int32 = 0 To Count - 1
            Call IntHelper.SetLowestWithIndex(Nearest_P_IDX, _Punkt.SquaredDistance2D(Q, Points(I)), Dst, I)
        Next
    End Function

    Public Function Nearest_P(Q As _Punkt.Point4D) As _Punkt.Point4D
        If Count = 0 Then Return Nothing
        Return Points(Nearest_P_IDX(Q))
    End Function

    ''' <summary>
    ''' Returns the index of the segment nearest Q, judged by SA2D. FWD reverses the scan order,
    ''' which decides ties. Close also tests the closing segment, returned as Count - 1, which
    ''' Line_Old maps to Last to First.
    ''' </summary>
    Public Function Nearest_L_IDX(Q As _Punkt.Point4D,
                                  Optional FWD As Boolean = True,
                                  Optional HYST As Double = 0,
                                  Optional Close As Boolean = False) As Int32
        Dim Dst As Double = Double.MaxValue
        Dim Na_Idx As Int32 = 0

        For I As Int32 = If(FWD, 0, Count - 2) To If(FWD, Count - 2, 0) Step If(FWD, 1, -1)
            Call IntHelper.SetLowestWithIndex(Na_Idx, _Linie.SA2D(Line_Old(I), Q) + HYST, Dst, I)
        Next

        If Close Then
            Call IntHelper.SetLowestWithIndex(Na_Idx, _Linie.SA2D(New _Linie.Segment2(Last, First), Q) + HYST, Dst, Count - 1)
        End If

        Return Na_Idx
    End Function

    Public Function Nearest_Line(Q As _Punkt.Point4D, Optional Close As Boolean = False) As _Linie.Segment2
        Return Line_Old(Nearest_L_IDX(Q, True, 0, Close))
    End Function

    ''' <summary>
    ''' Drops a perpendicular from Q onto the nearest segment; if the foot lies off that segment by
    ''' more than 1e-6, the nearest vertex is used instead.
    ''' </summary>
    Public Function Nearest_Coordinate(Q As _Punkt.Point4D, Optional Close As Boolean = False) As _Punkt.Point4D
        Dim NL As _Linie.Segment2 = Nearest_Line(Q, Close)
        Dim NG As _Punkt.Point4D = _Linie.Geradenschnitt_Alt(NL, _Linie.Senkrechte(NL, Q))
        If Not _Linie.P_Auf_L_Schnell(NL, NG, 0.000001) Then
            NG = Nearest_P(Q)
        End If

        Return NG
    End Function

    ''' <summary>
    ''' An empty string means the hash has not been computed yet; Dirty resets it.
    ''' </summary>
    Private _Hash_Str_Cached As String = ""
    ''' <summary>
    ''' Feeds the valid points into H in order; spare array slots are not included.
    ''' </summary>
    Public Sub Hash(ByRef H As HashBuilder)
        For I As Int32 = 0 To Count - 1
            H.H(Points(I))
        Next
    End Sub

    Public Function Hash_Str() As String
        Dim H As New HashBuilder
        Call Hash(H)
        Return H.To_Str(8, False)
    End Function

    Public Function Hash_Str_Cached() As String
        If _Hash_Str_Cached = "" Then
            _Hash_Str_Cached = Hash_Str()
        End If
        Return _Hash_Str_Cached
    End Function

    ''' <summary>
    ''' Simplification in the manner of Douglas-Peucker: keeps the first point, lets Seg_Trennen add
    ''' the points needed to stay within Max_Abweichung, then makes sure the last point is there.
    ''' Kreise allows a curved run to be replaced by arc points.
    ''' </summary>
    Public Function Simplify(Max_Abweichung As Double,
                             Optional Kreise As Boolean = True) As Contour2
        Simplify = New Contour2(Tag_I)
        Simplify.Add(First)
        Seg_Trennen(Me, Simplify, Max_Abweichung, Kreise)
        Simplify.Add_C(Last)
    End Function

    Private Sub Seg_Trennen(Segment As Contour2,
                            Neu As Contour2,
                            Max_Abweichung As Double,
                            Kreise As Boolean)
        ' Rotates the segment about its first point by the negative chord angle, so the chord lies
        ' on the X axis and each point's Y is its offset from the chord line.
        Dim RM As New Rotation2D(-Winkel(Segment.First, Segment.Last), Segment.First)
        Dim Seg_Tmp As New Contour2
        For I As Int32 = 0 To Segment.Count - 1
            Seg_Tmp.Add(RM.Rotate(Segment.Points(I), False))
        Next
        Dim Dst_Idx As Int32 = Seg_Tmp.Largest_Y_Index()

        ' When no point deviates beyond the limit, only the end point is added.
        If Math.Abs(Seg_Tmp.Points(Dst_Idx).Y) > Max_Abweichung Then
            ' An arc is tried only for more than five points whose middle point deviates by more
            ' than ten times the limit.
            If Kreise AndAlso Segment.Count > 5 AndAlso Math.Abs(Seg_Tmp.P_Mitte.Y) > Max_Abweichung * 10 Then 'Testweise Bögen zulassen
                Dim Kreis As _Punkt.Point4D = _Punkt.Kreismitte(Seg_Tmp.First, Seg_Tmp.P_Mitte, Seg_Tmp.Last)

                ' The circle through the first, middle and last points must have a radius under
                ' 10000, every inner point within 1.5 times the limit of the circle and every
                ' segment midpoint within 3 times; any failure falls back to splitting at NOK.
                If Kreis.R < 10000 Then
                    For I As Int32 = 1 To Seg_Tmp.Count - 2
                        If Math.Abs(_Punkt.Distance2D(Seg_Tmp.Points(I), Kreis) - Kreis.R) > 1.5 * Max_Abweichung Then GoTo NOK
                    Next

                    For I As Int32 = 1 To Seg_Tmp.Count - 1
                        If Math.Abs(_Punkt.Distance2D(_Punkt.Center(Seg_Tmp.Points(I), Seg_Tmp.Points(I - 1)),
                                               Kreis) - Kreis.R) > 3 * Max_Abweichung Then GoTo NOK
                    Next

                    For Each P As _Punkt.Point4D In Bögen.Bogen(Seg_Tmp.First,
                                                     Seg_Tmp.Last,
                                                     Kreis,
                                                     Math.Sign(Seg_Tmp.P_Mitte.Y) <> Math.Sign(Seg_Tmp.Last.X))
                        ' The arc points are rotated back into the original frame; Add_C drops any
                        ' that lie too close to the previous point.
                        Neu.Add_C(RM.InverseRotate(P, False))
                    Next

                    GoTo NEXT_SEG
                End If
            End If
NOK:
            ' Both halves share the farthest point, so each recursion adds its own end and Neu
            ' stays in order.
            Seg_Trennen(Segment.Slice(0, Dst_Idx), Neu, Max_Abweichung, Kreise)
            Seg_Trennen(Segment.Slice(Dst_Idx, Segment.Count - 1), Neu, Max_Abweichung, Kreise)
        Else
            Neu.Add_C(Segment.Last)
        End If

NEXT_SEG:
    End Sub

    ''' <summary>
    ''' Converts the polyline into a _Bogenkontur of lines and arcs within Toleranz. The cache key
    ''' hashes the points together with the tolerance, and a cache file is read if one exists.
    ''' </summary>
    Public Function Simplify_2_Bogen(Optional Toleranz As Double = 0.01) As _Bogenkontur
        Dim CLT As New HashBuilder : Call Hash(CLT)
        CLT.H(New _Punkt.Point4D(Toleranz))

        ' Results are cached on disk under a key built from the point hash and the tolerance. File_Access_Lock
        ' serialises the file access.
        SyncLock File_Access_Lock
            If File_Exists(CLT.Cachefile) Then Return New _Bogenkontur(New BinaryFile(CLT.Cachefile, True, False, False, True, False), True, False)
        End SyncLock

        Dim START As Date = Now

        Dim B As New _Bogenkontur(First)

        ' A full circle is output as three arcs of 120 degrees each in the contour's turning
        ' direction and is returned without being written to the cache.
        Dim VollKreis As _Punkt.Point4D = Is_Vollkreis(Toleranz)

        If VollKreis.R <> Double.MinValue Then
            For I As Int32 = 1 To 3
                B.Add(_Punkt.Winkel_Abstand(VollKreis,
                                         Winkel(VollKreis, First) + I * If(Is_Uhrzeigersinn(), -120, 120),
                                         VollKreis.R),
                                 VollKreis,
                                 Is_Uhrzeigersinn)
            Next

            Return B
        End If


        ' Grows a run of points while it still fits one arc. When a point breaks the fit, a run of
        ' four points emits its second point as a line end and drops its first. A longer run drops
        ' the new point, emits an arc to its last point and restarts from that point and the new
        ' one.
        Dim Current_Seg As New Contour2
        For I As Int32 = 0 To Count - 1
            ' With ULP False, points within 0.001 of the previous one are dropped rather than
            ' replacing it.
            Current_Seg.Add_C(Points(I), 0.001, False)

            If Current_Seg.Count <= 3 Then Continue For
            If Current_Seg.Bogen_Valid(Toleranz) Then Continue For

            If Current_Seg.Count <= 4 Then
                B.Add(Current_Seg.Second)
                Current_Seg.Delete(0, 1)
            Else
                Current_Seg.Count -= 1
                B.Add(Current_Seg.Last, _Punkt.Kreismitte(Current_Seg.First, Current_Seg.P_Mitte, Current_Seg.Last), Current_Seg.Segment_Uhrzeigersinn())
                Current_Seg = New Contour2({Current_Seg.Last, Points(I)})
            End If
        Next

        ' A leftover run of up to three points becomes lines, and a longer one becomes a final
        ' arc.
        If Current_Seg.Count <= 3 Then
            For I As Int32 = 1 To Current_Seg.Count - 1
                B.Add(Current_Seg.Points(I))
            Next
        Else
            B.Add(Current_Seg.Last, _Punkt.Kreismitte(Current_Seg.First, Current_Seg.P_Mitte, Current_Seg.Last), Current_Seg.Segment_Uhrzeigersinn())
        End If

        ' Results are cached only when Sekunden reports more than 0.1 since START, so quick cases
        ' create no files.
        If Sekunden(START) > 0.1 Then
            SyncLock File_Access_Lock
                B.OS(New BinaryFile(CLT.Cachefile, False, False, False, True, False), True, False)
            End SyncLock
        End If

        Return B
    End Function

    ''' <summary>
    ''' A run fits one arc when its circle radius is at most 1000, its points lie cleanly on the
    ''' circle and it spans no more than half a circle.
    ''' </summary>
    Private Function Bogen_Valid(Tol As Double) As Boolean
        Dim M As _Punkt.Point4D = _Punkt.Kreismitte(First, P_Mitte, Last)
        If M.R > 1000 Then Return False
        If Not Bogen_Sauber(Tol, M) Then Return False
        Return Not Mehr_als_Halbkreis()
    End Function

    ''' <summary>
    ''' Returns the centre with the radius in R, or a point built from Double.MinValue when the
    ''' contour is not a full circle; callers test R against Double.MinValue.
    ''' </summary>
    Public Function Is_Vollkreis(Tol As Double,
                                 Optional R_Min As Double = 0.1,
                                 Optional Skip_AVG_Test As Boolean = False) As _Punkt.Point4D
        'Erst mal Punkt & Radius holen, dann Gesamtlänge testen.
        If Count < 10 Then Return New _Punkt.Point4D(Double.MinValue)
        ' The circle runs through the first point and the points at one third and two thirds of
        ' the count.
        Dim M As _Punkt.Point4D = _Punkt.Kreismitte(First, Points(CInt(Count / 3)), Points(CInt(Count / 3 * 2)))
        If Not I_Range(M.R, R_Min, 1000) Then Return New _Punkt.Point4D(Double.MinValue)

        'Ungültig wenn nicht mit circa 2*Pi*Radius übereinstimmt
        Dim SLS As Double = 2 * M.R * Math.PI
        ' The length must match 2 * Pi * R within 0.5 percent: for R 10 the circumference is about
        ' 62.83, so lengths from about 62.52 to 63.14 pass.
        If Math.Abs((SLS - Länge()) / SLS) > 0.005 Then Return New _Punkt.Point4D(Double.MinValue)

        If Not Bogen_Sauber(Tol, M) Then Return New _Punkt.Point4D(Double.MinValue)

        If Skip_AVG_Test Then Return M

        'Punktabstände mitteln, keiner darf größer als drei mal der Durchschnitt sein
        Dim AVG As Double = Länge() / (Count - 1)
        For I As Int32 = 0 To Count - 1
            If _Punkt.Distance2D(PointAt(I), PointAt(I + 1)) > 3 * AVG Then Return New _Punkt.Point4D(Double.MinValue)
        Next

        Return M
    End Function

    ''' <summary>
    ''' Requires every point to lie within 1.5 * Tol of radius M.R, every segment midpoint within 3
    ''' * Tol, and every turn angle to keep one sign with an absolute value of at most 20. The sign
    ''' is fixed by the first nonzero turn; after that, an exactly straight step also fails, because
    ''' Math.Sign gives 0.
    ''' </summary>
    Private Function Bogen_Sauber(Tol As Double, M As _Punkt.Point4D) As Boolean
        Dim SW As Double = 0
        Dim PQ As _Punkt.Point4D = Points(0)
        For I As Int32 = 1 To Count - 1
            Dim PP As _Punkt.Point4D = PQ
            PQ = Points(I)

            If Math.Abs(_Punkt.Distance2D(PQ, M) - M.R) > 1.5 * Tol Then Return False
            If Math.Abs(_Punkt.Distance2D(_Punkt.Center(PQ, PP), M) - M.R) > 3 * Tol Then Return False

            If I >= Count - 1 Then Continue For
            Dim LW As Double = _Punkt.P_Linienwinkel(PP, PQ, Points(I + 1))
            If SW = 0 Then SW = Math.Sign(LW)
            If SW <> Math.Sign(LW) Then Return False
            If Math.Abs(LW) > 20 Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' In the chord-aligned frame, a second point behind the first means the arc starts by bending
    ''' away from the chord direction, which happens only when it spans more than half a circle.
    ''' </summary>
    Private Function Mehr_als_Halbkreis() As Boolean
        Dim RM As New Rotation2D(-Winkel(First, Last), First)
        Return RM.Rotate(Second, False).X < RM.Rotate(First, False).X
    End Function
    Private _Lima As _Lima
    ''' <summary>
    ''' Built on first use with parameter 10 and discarded by Dirty.
    ''' </summary>
    Public Function Lima() As _Lima
        If Me._Lima Is Nothing Then
            Me._Lima = New _Lima(Me, 10)
        End If
        Return Me._Lima
    End Function

    ''' <summary>
    ''' Contours of 100 points or more query the _Lima helper, while smaller ones test every segment
    ''' through Abstand; both accept distances of about 0.001.
    ''' </summary>
    Public Function Punkt_auf_Kontur(P As _Punkt.Point4D) As Boolean
        If Count >= 100 Then Return Lima.Abstand(P, 0.00099) <= 0.001
        Return Abstand(P) < 0.001
    End Function

    ''' <summary>
    ''' An undefined Q falls back to Nullpunkt. An open contour is only turned to start at its
    ''' nearer end; a closed one is cut at the point nearest Q and runs once around back to it
    ''' through Segment_Von_Bis(Pos, Pos).
    ''' </summary>
    Public Function Anfahroptimierung(Q As _Punkt.Point4D) As Contour2
        If Not _Punkt.IsDefined(Q) Then Q = Nullpunkt
        If Not Is_Closed() Then Return Anfahrdrehung(Q)
        Dim Pos As Double = P_Pos_Proz(Nearest_Coordinate(Q))
        Return Segment_Von_Bis(Pos, Pos)
    End Function

    Public Function Anfahrdrehung(Q As _Punkt.Point4D) As Contour2
        If _Punkt.SquaredDistance2D(First, Q) < _Punkt.SquaredDistance2D(Last, Q) Then Return Copy()

        Return Umdrehen()
    End Function

    ''' <summary>
    ''' Requires at least four points, ends within Toleranz and a length above three times Toleranz.
    ''' On success Points(0) is overwritten with Last so the ends match exactly, which means the
    ''' test itself changes the contour.
    ''' </summary>
    Public Function Is_Closed(Optional Toleranz As Double = 0.01) As Boolean
        If Count <= 3 Then Return False
        If _Punkt.Distance2D(First, Last) > Toleranz Then Return False

        If Länge() <= 3 * Toleranz Then Return False

        Points(0) = Last
        Return True
    End Function

    ''' <summary>
    ''' Finds the vertices nearest to each end of the given contours, keeps those within Toleranz,
    ''' sorts them and returns the pieces between neighbouring indices plus the wrap-around piece,
    ''' each one simplified. Indices 3, 10 and 25 give slices 3 to 10, 10 to 25 and 25 back to 3.
    ''' Fewer than two hits return an empty list.
    ''' </summary>
    Public Function Get_Boundary_Segments(Konturen As List(Of Contour2),
                                          Toleranz As Double) As List(Of Contour2)
        Dim NL As New List(Of Contour2)
        Dim Bounds As New List(Of Int32)

        For Each Q As Contour2 In Konturen
            Dim Dst_Idx As Int32 = Nearest_P_IDX(Q.First)
            If _Punkt.Distance2D(Points(Dst_Idx), Q.First) < Toleranz Then Bounds.Add(Dst_Idx)

            Dst_Idx = Nearest_P_IDX(Q.Last)
            If _Punkt.Distance2D(Points(Dst_Idx), Q.Last) < Toleranz Then Bounds.Add(Dst_Idx)
        Next

        If Bounds.Count <= 1 Then Return NL

        Bounds.Sort()

        For I As Int32 = 0 To Bounds.Count - 2
            NL.Add(Slice(Bounds(I), Bounds(I + 1)).Simplify(Toleranz))
        Next

        NL.Add(Slice(Bounds(Bounds.Count - 1), Bounds(0)).Simplify(Toleranz))

        Return NL
    End Function

    ''' <summary>
    ''' The pen width follows each start point's R times the zoom level; segments whose start point
    ''' is off screen are skipped.
    ''' </summary>
    Public Sub Halftonerpaint(G As Graphics)
        Dim P As Pen = Rounded_Pen(Color.Black, 1)

        For I As Int32 = 0 To Count - 2
            If Not IsOnScreen(Points(I)) Then Continue For

            P.Width = Points(I).R * modul_paint.Screen.ZoomLevel
            Draw_L(G, Points(I), Points(I + 1), P, False)
        Next
    End Sub

    ''' <summary>
    ''' Exact XY comparison with tolerance 0; when nothing matches, the function falls through to
    ''' the default False.
    ''' </summary>
    Public Function Incl_P(Q As _Punkt.Point4D) As Boolean
        For I As Int32 = 0 To Count - 1
            If _Punkt.XY_Gleich(Points(I), Q, 0) Then Return True
        Next
    End Function

    ''' <summary>
    ''' SA2D gives squared distances (Abstand takes their square root), so the 0.0001 limit means
    ''' 0.01 units from the chord First to Last.
    ''' </summary>
    Public Function Is_Gerade() As Boolean
        If Count < 2 Then Return True
        Dim L As New _Linie.Segment2(First, Last)

        For I As Int32 = 1 To Count - 2
            If _Linie.SA2D(L, Points(I)) > 0.0001 Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Counts crossings of a vertical ray running upward from Q, and an odd count means inside. The
    ''' loop includes Line_Old(Count - 1), the closing segment.
    ''' </summary>
    Public Function Is_Inside(Q As _Punkt.Point4D) As Boolean
        If Not Bereich.Inside(Q, 0) Then Return False
        Dim inside As Boolean = False
        For I As Int32 = 0 To Count - 1
            Dim L As _Linie.Segment2 = Line_Old(I)

            ' Edges wholly left or right of Q.X, and vertical edges, cannot cross the ray. An edge
            ' ending exactly at Q.X counts only when its other end lies right of Q.X, so a vertex
            ' on the ray is counted once for the two edges that meet there.
            If L.Start.X < Q.X AndAlso L.End.X < Q.X Then Continue For
            If L.Start.X > Q.X AndAlso L.End.X > Q.X Then Continue For
            If L.Start.X = L.End.X Then Continue For
            If L.Start.X = Q.X AndAlso L.End.X < Q.X Then Continue For
            If L.End.X = Q.X AndAlso L.Start.X < Q.X Then Continue For

            ' The ray is a segment 1e6 units long, so only crossings within that reach are
            ' counted.
            Dim IP As _Punkt.Point4D = _Linie.Geradenschnitt(L, New _Linie.Segment2(Q, New _Punkt.Point4D(Q.X, Q.Y + 1000000.0, 0, 0)))
            If _Punkt.IsDefined(IP) AndAlso IP.Y > Q.Y Then inside = Not inside
        Next
        Return inside
    End Function

    Public Function Is_Inside(L As _Linie.Segment2) As Boolean
        Return Is_Inside(L.Start) AndAlso Is_Inside(L.End)
    End Function

    ''' <summary>
    ''' Largest absolute Y; Seg_Trennen calls it on chord-aligned points to find the point of
    ''' largest deviation.
    ''' </summary>
    Public Function Largest_Y_Index() As Int32
        Dim ABS_YMAX As Double = -1

        For I As Int32 = 0 To Count - 1
            Call IntHelper.SetHighestWithIndex(Largest_Y_Index, Math.Abs(Points(I).Y), ABS_YMAX, I)
        Next
    End Function

    ''' <summary>
    ''' Keeps the open segment with the greatest SL2D; fewer than two points give Nothing.
    ''' </summary>
    Public Function Longest_Line() As _Linie.Segment2
        Dim R As _Linie.Segment2 = Nothing
        Dim L2D As Double = Double.MinValue

        For Each L As _Linie.Segment2 In Lines(False)
            Call _Linie.SIH(R, _Linie.SL2D(L), L2D, L)
        Next

        Return R
    End Function

    ''' <summary>
    ''' Component-wise maxima, not necessarily a point of the contour; an empty contour returns the
    ''' Double.MinValue start value.
    ''' </summary>
    Public Function P_Max() As _Punkt.Point4D
        P_Max = New _Punkt.Point4D(Double.MinValue)
        For I As Int32 = 0 To Count - 1
            Double_Extensions.SetIfHigher(P_Max.X, Points(I).X)
            Double_Extensions.SetIfHigher(P_Max.Y, Points(I).Y)
            Double_Extensions.SetIfHigher(P_Max.Z, Points(I).Z)
            Double_Extensions.SetIfHigher(P_Max.R, Points(I).R)
        Next
    End Function

    ''' <summary>
    ''' Component-wise minima; an empty contour returns the Double.MaxValue start value.
    ''' </summary>
    Public Function P_Min() As _Punkt.Point4D
        P_Min = New _Punkt.Point4D(Double.MaxValue)
        For I As Int32 = 0 To Count - 1
            Double_Extensions.SetIfLower(P_Min.X, Points(I).X)
            Double_Extensions.SetIfLower(P_Min.Y, Points(I).Y)
            Double_Extensions.SetIfLower(P_Min.Z, Points(I).Z)
            Double_Extensions.SetIfLower(P_Min.R, Points(I).R)
        Next
    End Function

    ''' <summary>
    ''' Sum of 3D distances over the open polyline; a closing segment counts only if the first point
    ''' is repeated at the end.
    ''' </summary>
    Public Function Länge() As Double
        Return Länge(Count - 1)
    End Function
    Private Function Länge_Static() As Double
        If _Länge = Double.MinValue Then _Länge = Länge()
        Return _Länge
    End Function
    Private _Länge As Double = Double.MinValue
    ''' <summary>
    ''' Length from point 0 to point IDX: for the points (0, 0), (3, 0) and (3, 4), IDX 2 gives 7.
    ''' </summary>
    Private Function Länge(IDX As Int32) As Double
        Dim L_Tmp As Double = 0
        For I As Int32 = 0 To IDX - 1
            L_Tmp += _Punkt.Distance3D(Points(I), Points(I + 1))
        Next

        Return L_Tmp
    End Function

    Public Function TurnAngle(I As Int32) As Double
        Return _Punkt.P_Linienwinkel(PointAt(I - 1), PointAt(I), PointAt(I + 1))
    End Function

    ''' <summary>
    ''' True when any point of this contour lies within Abstand of K, queried through a _Lima built
    ''' from K and initialised with 1.1 times Abstand.
    ''' </summary>
    Public Function Nachbar(K As Contour2, Abstand As Double) As Boolean
        Dim LI As New _Lima
        LI.Add(K, False)
        LI.Init(Abstand * 1.1, -1)
        For I As Int32 = 0 To Count - 1
            If LI.Abstand(Points(I), 0) <= Abstand Then Return True
        Next
    End Function

    ''' <summary>
    ''' Screen points within 2 pixels of the last drawn point are skipped, so dense paths draw fewer
    ''' lines; a single point is drawn as a small circle.
    ''' </summary>
    Public Sub Paint(G As Graphics, S As Pen, Optional Close As Boolean = False)
        Dim Q As PointF = PointToScreenF(Points(0))
        For I As Int32 = 1 To Count - 1
            Dim SCR As PointF = PointToScreenF(Points(I))
            If Sonstige.SquaredDistance(Q, SCR) <= 4 Then Continue For
            G.DrawLine(S, Q, SCR)
            Q = SCR
        Next
        If Count = 1 Then
            Draw_K(G, First, 2, S)
        End If

        If Close Then
            Draw_L(G, Last, First, S, False)
        End If
    End Sub

    ''' <summary>
    ''' Highlights the path and shows T.Str when the mouse is close to its middle point.
    ''' </summary>
    Public Sub DB_Paint(G As Graphics, T As DB_Tag)
        Dim M As _Punkt.Point4D = P_Mitte()
        Dim H As Boolean = Maus_Close(M)
        Paint(G, H.SelectPen(Pen_Thick_Green, T.Pen), False)
        Fill_K(G, M, 8, Brushes.Gray)
        If H Then Draw_Str(G, M, T.Str, Nothing, Nothing, Nothing, New _Punkt.Point4D(20, 0, 0, 0))
    End Sub
    Public Sub Paint(G As Graphics, B As Brush)
        G.FillPolygon(B, To_Scr_Polygon)
    End Sub

    Public Function Pixelliste() As List(Of PointLineHelpers.IntPoint)
        Pixelliste = New List(Of PointLineHelpers.IntPoint)
        For I As Int32 = 0 To Count - 1
            Pixelliste.Add(New PointLineHelpers.IntPoint(Points(I)))
        Next
    End Function

#End Region

    ''' <summary>
    ''' Compares P's distance to the points one unit to the left and to the right of the nearest
    ''' segment's end, offset at plus and minus 90 degrees from its direction; the nearer side
    ''' decides.
    ''' </summary>
    Public Function Punkt_Links(P As _Punkt.Point4D) As Boolean
        Dim LIM As _Linie.Segment2 = Nearest_Line(P)
        Return _Punkt.Distance2D(P, _Punkt.Winkel_Abstand(LIM.End, Winkel(LIM) + 90, 1)) < _Punkt.Distance2D(P, _Punkt.Winkel_Abstand(LIM.End, Winkel(LIM) - 90, 1))
    End Function

    ''' <summary>
    ''' Arc length of Q along the path: the length up to the nearest segment's start, plus the
    ''' segment length split in the ratio of Q's distances to its two ends. Segment length 10 with
    ''' distances 3 and 7 adds 3. This equals the projection only for points that lie on the
    ''' segment.
    ''' </summary>
    Public Function P_Pos(Q As _Punkt.Point4D,
                          Optional FWD As Boolean = True,
                          Optional HYST As Double = 0) As Double
        Dim I As Int32 = Nearest_L_IDX(Q, FWD, HYST)

        Dim L As Double = _Punkt.Distance3D(Points(I), Points(I + 1))
        Dim L0 As Double = _Punkt.Distance3D(Points(I), Q)
        Dim L1 As Double = _Punkt.Distance3D(Points(I + 1), Q)
        ' Both distances are zero only when Q coincides with both ends of a zero-length segment;
        ' the start length is returned to avoid dividing by zero.
        If L0 + L1 = 0 Then Return Länge(I)

        P_Pos = Länge(I) + L * L0 / (L0 + L1)
    End Function

    Public Function P_Pos_Proz(Q As _Punkt.Point4D,
                               Optional FWD As Boolean = True,
                               Optional HYST As Double = 0) As Double
        P_Pos_Proz = P_Pos(Q, FWD, HYST) / Länge()
    End Function

    ''' <summary>
    ''' Converts each R into Z with T_R2Z for tool T, writing into this contour, then copies it
    ''' while inserting a point wherever a segment crosses Z_Max, and finally passes every Z through
    ''' LowerToMaximum with Z_Max. A segment from Z 2 to Z 6 with Z_Max 4 gets its point at fraction
    ''' 0.5.
    ''' </summary>
    Public Function RadiusToZ(T As String, Z_Max As Double) As Contour2
        For I As Int32 = 0 To Count - 1
            Points(I).Z = T_R2Z(T, Points(I).R, True, False, True, True)
        Next

        RadiusToZ = New Contour2(First)

        For I As Int32 = 1 To Count - 1
            Dim PV As _Punkt.Point4D = Points(I)
            Dim PP As _Punkt.Point4D = Points(I - 1)

            If PV.Z > Z_Max AndAlso PP.Z < Z_Max Then RadiusToZ.Add(_Linie.Interp_3D(New _Linie.Segment2(PP, PV), (Z_Max - PP.Z) / (PV.Z - PP.Z)))

            If PV.Z < Z_Max AndAlso PP.Z > Z_Max Then RadiusToZ.Add(_Linie.Interp_3D(New _Linie.Segment2(PP, PV), (PP.Z - Z_Max) / (PP.Z - PV.Z)))

            RadiusToZ.Add(PV)
        Next

        For I As Int32 = 0 To RadiusToZ.Count - 1
            mathematik.LowerToMaximum(RadiusToZ.Points(I).Z, Z_Max)
        Next
    End Function

    ''' <summary>
    ''' Returns the first crossing in segment order; an X of Double.MaxValue from Linienschnitt_Alt
    ''' marks no crossing.
    ''' </summary>
    Public Function Schnittpunkt(L As _Linie.Segment2) As _Punkt.Point4D
        For I As Int32 = 0 To Count - 2
            Dim IP As _Punkt.Point4D = _Linie.Linienschnitt_Alt(L, Line_Old(I), False)
            If IP.X = Double.MaxValue Then Continue For
            Return IP
        Next

        Return New _Punkt.Point4D(Double.MaxValue)
    End Function

    Public Function Schnittpunkt(K As Contour2) As Contour2
        Dim Neu As New Contour2

        For I As Int32 = 0 To Count - 2
            For IX As Int32 = 0 To K.Count - 2
                Dim IP As _Punkt.Point4D = _Linie.Linienschnitt_Alt(Line_Old(I), K.Line_Old(IX), False)
                If IP.X = Double.MaxValue Then Continue For

                Neu = Copy()
                Neu.Count = I + 2
                Neu.Points(I + 1) = IP
                For J As Int32 = IX To 0 Step -1
                    Neu.Add(K.Points(J))
                Next
            Next
        Next

        Return Neu
    End Function

    Public Function JoinNear(K As Contour2) As Contour2
        Dim Neu As New Contour2

        For I As Int32 = 0 To Count - 2
            For IX As Int32 = 0 To K.Count - 1
                If _Linie.A2D(Line_Old(I), K.Points(IX)) >= 0.005 Then Continue For
                Neu = Copy()
                Neu.Count = I + 1
                For J As Int32 = IX To 0 Step -1
                    Neu.Add(K.Points(J))
                Next
            Next
        Next

        Return Neu
    End Function

    ''' <summary>
    ''' X positions where the open edges cross height Y, listed in edge order and unsorted. If a
    ''' vertex lies exactly at Y, Y is raised by 1e-6 and the scan restarts, so no crossing is
    ''' counted twice at a shared vertex.
    ''' </summary>
    Public Function Schnittpunktliste(Y As Double) As List(Of Double)
        Do
            Schnittpunktliste = New List(Of Double)

            Dim P1 As _Punkt.Point4D = Points(0)
            Dim P2 As _Punkt.Point4D = P1

            For I As Int32 = 0 To Count - 2
                P1 = P2
                P2 = Points(I + 1)
                If P1.Y = Y OrElse P2.Y = Y Then
                    Y += 0.000001
                    GoTo NEXT_IP
                End If

                If (P1.Y >= Y AndAlso P2.Y <= Y) OrElse (P1.Y <= Y AndAlso P2.Y >= Y) Then
                    Schnittpunktliste.Add(P1.X + (Y - P1.Y) / (P2.Y - P1.Y) * (P2.X - P1.X))
                End If
            Next

            Exit Do

NEXT_IP:
        Loop
    End Function

    ''' <summary>
    ''' PointF holds Single values, so the coordinates lose precision.
    ''' </summary>
    Public Function To_Polygon() As PointF()
        Dim P(Count - 1) As PointF
        For I As Int32 = 0 To Count - 1
            P(I) = New PointF(Points(I).X, Points(I).Y)
        Next
        Return P
    End Function

    Public Function To_Scr_Polygon() As PointF()
        Dim P(Count - 1) As PointF
        For I As Int32 = 0 To Count - 1
            P(I) = PointToScreenF(Points(I))
        Next
        Return P
    End Function

    Public Function To_STL_Polygon(BMP As HalfpipeCalculator) As Contour2
        Dim _K As New Contour2
        For I As Int32 = 0 To Count - 1
            _K.Add(BMP.P2B(Points(I)))
        Next
        Return _K
    End Function

    ''' <summary>
    ''' Sums the turn angles, and a non-negative sum gives True; when the first point repeats as the
    ''' last, index 0 is skipped.
    ''' </summary>
    Public Function Is_Uhrzeigersinn() As Boolean
        Dim Winkel_Sum As Double = 0
        For I As Int32 = If(_Punkt.XYZ_Gleich(First, Last, 0), 1, 0) To Count - 1
            Winkel_Sum += TurnAngle(I)
        Next
        Return Winkel_Sum >= 0
    End Function

    ''' <summary>
    ''' A middle point on the non-negative Y side of the chord-aligned frame gives True.
    ''' </summary>
    Public Function Segment_Uhrzeigersinn() As Boolean
        Return New Rotation2D(-Winkel(First, Last), First).Rotate(P_Mitte, False).Y >= 0
    End Function

    Public Function Umdrehen() As Contour2
        Umdrehen = Copy()
        Umdrehen.Umdrehen_Me()
    End Function

    ''' <summary>
    ''' Reverses only the valid points; spare slots stay where they are.
    ''' </summary>
    Public Sub Umdrehen_Me()
        Array.Reverse(Points, 0, Count)
    End Sub

    Public Function Kollision(L As _Linie.Segment2) As Boolean
        For I As Int32 = 0 To Count - 2
            If _Linie.Linienschnitt_Alt(L, Line_Old(I), False).X <> Double.MaxValue Then Return True
        Next
    End Function

    ''' <summary>
    ''' The turn angles are taken before anything is deleted, so removals do not change later tests.
    ''' A point goes when both it and its predecessor turn by more than 178, a back-and-forth spike;
    ''' the backward loop keeps the unvisited indices valid.
    ''' </summary>
    Public Sub Kill_Rückfahrwege()
        Dim L(Count - 1) As Double
        For I As Int32 = 1 To Count - 2
            L(I) = TurnAngle(I)
        Next

        For I As Int32 = Count - 2 To 2 Step -1
            If Math.Abs(L(I)) <= 178 OrElse
                Math.Abs(L(I - 1)) <= 178 Then Continue For
            Delete(I)
        Next
    End Sub

    ''' <summary>
    ''' Compacts in place, keeping the first of each run of equal consecutive points: A, A, B, B, A
    ''' becomes A, B, A.
    ''' </summary>
    Public Sub Kill_Doubles()
        If Count <= 0 Then Exit Sub
        Dim J As Int32 = 0
        For I As Int32 = 1 To Count - 1
            If Points(J) <> Points(I) Then
                J += 1
                Points(J) = Points(I)
            End If
        Next
        Count = J + 1
    End Sub
    Private _Bereich As BoundingBox = Nothing
    ''' <summary>
    ''' Built on first use from the points and discarded by Dirty.
    ''' </summary>
    Public Function Bereich() As BoundingBox
        If _Bereich Is Nothing Then _Bereich = New BoundingBox(Me, True)
        Return _Bereich
    End Function

    ''' <summary>
    ''' New contour built from each point with its Z negated.
    ''' </summary>
    Public Function Inv_Z() As Contour2
        Inv_Z = New Contour2
        For I As Int32 = 0 To Count - 1
            Inv_Z.Add(New _Punkt.Point4D(Points(I), Points(I).Z * -1, 0))
        Next
    End Function

    Public Sub Set_R(R As Double)
        For I As Int32 = 0 To Count - 1
            Points(I).R = R
        Next
    End Sub

    ''' <summary>
    ''' Debug dump; the length column uses PointAt, so point 0 shows its distance to the last point.
    ''' </summary>
    Public Sub Print()
        For I As Int32 = 0 To Count - 1
            Debugging.Write(CStr(I), Microsoft.VisualBasic.Format(Points(I).X, "X000.00"), Microsoft.VisualBasic.Format(Points(I).Y, "Y000.00"), Microsoft.VisualBasic.Format(Points(I).Z, "Z000.00"), Microsoft.VisualBasic.Format(Points(I).R, "R000.00"), Format(_Punkt.Distance2D(PointAt(I), PointAt(I - 1)), "L000.000"), "", "", "", "", "", "")
        Next
    End Sub
#End Region

#Region "Carve_Paint_Convert"
    ''' <summary>
    ''' Turns a carve path, whose points carry a tool radius R, into traced outline contours. The
    ''' path is cut into chunks of about 250 length units, and each chunk is rasterised and traced.
    ''' A chunk that does not trace to exactly one contour is halved and retried. More than 100
    ''' pending chunks abandon the work, and an empty list is returned.
    ''' </summary>
    Public Function Carve_Paint_Convert(Optional Resolution As Int32 = -1) As List(Of Contour2)
        Dim _Kl As New List(Of Contour2)
        If Count <= 0 Then Return _Kl

        ' Trims the array first; the hash covers only the valid points.
        Resize()

        Dim START As Date = Now

        Dim CLT As New HashBuilder
        Call Hash(CLT)

        SyncLock File_Access_Lock
            If File_Exists(CLT.Cachefile) Then
                Dim BIN As New BinaryFile(CLT.Cachefile, True, False, False, True, False)
                BIN.IoContourItems(_Kl)
                BIN.Close()
                Return _Kl
            End If
        End SyncLock

        Dim Stack As New Stack(Of Contour2)

        ' Length 1000 with Count 1000 gives 4 sections of 251 points, so the slices 0 to 251, 251
        ' to 502, 502 to 753 and 753 to 999 share their end points.
        Dim Abteilabschnitte As Int32 = CInt(mathematik.Max(Länge() / 250, 1))
        Dim Abteilängen As Int32 = CInt(Count / Abteilabschnitte + 1)

        Dim i As Int32 = 0
        While i < Count - 1
            Stack.Push(Slice(i, mathematik.Min(i + Abteilängen, Count - 1)))
            i += Abteilängen
        End While

        While Stack.Count > 0
            Dim _Work As Contour2 = Stack.Pop
            Dim _P As Contour2 = Carve_2_Polygon(_Work, Resolution)
            If _P IsNot Nothing Then
                _Kl.Add(_P)
            Else
                ' Both halves share point Rest, so the outline stays continuous.
                Dim Rest As Int32 = CInt(_Work.Count / 2)
                Stack.Push(_Work.Slice(0, Rest))
                Stack.Push(_Work.Slice(Rest, _Work.Count - 1))
            End If

            If Stack.Count <= 100 Then Continue While

            Return New List(Of Contour2)
        End While

        ' As in Simplify_2_Bogen, only slow results are written to the cache.
        If Sekunden(START) > 0.1 Then
            SyncLock File_Access_Lock
                Dim BIN As New BinaryFile(CLT.Cachefile, False, False, False, True, False)
                BIN.IoContourItems(_Kl)
                BIN.Close()
            End SyncLock
        End If

        Return _Kl
    End Function

    ''' <summary>
    ''' Resolution -1 picks a finer raster for thinner tools: a largest R of 3 gives 80, below 0.5
    ''' gives 200, and 50 or more gives 20.
    ''' </summary>
    Private Function Carve_2_Polygon(K As Contour2, Resolution As Int32) As Contour2
        If K.Count = 0 Then Return Nothing

        Dim MS As New BoundingBox(K, False)

        Dim RMax As Double = K.P_Max.R

        If Resolution = -1 Then
            Resolution = 20
            If RMax < 50 Then Resolution = 40
            If RMax < 5 Then Resolution = 80
            If RMax < 1 Then Resolution = 160
            If RMax < 0.5 Then Resolution = 200
        End If

        Dim Paintcanvas As New TraceBitmap(MS, Resolution, 1)
        Paintcanvas.Draw_Carve(K, -1 / Resolution)
        Dim _K As List(Of Contour2) = Paintcanvas.Trace(True, True)
        ' Anything other than a single traced outline makes the caller split the chunk.
        If _K.Count <> 1 Then Return Nothing

        Return _K(0)
    End Function
#End Region

#Region "Extended"
    ''' <summary>
    ''' Smallest distance from P to the open segments, taken as the square root of the least SA2D.
    ''' With A_Min given, the segments are tested only when Bereich accepts P with margin A_Min;
    ''' otherwise the result is Sqrt(Double.MaxValue). An empty contour returns Double.MaxValue.
    ''' </summary>
    Public Function Abstand(P As _Punkt.Point4D,
                            Optional A_Min As Double = Double.MaxValue) As Double
        If Count = 0 Then Return Double.MaxValue
        Dim DST2 As Double = Double.MaxValue
        If A_Min = Double.MaxValue OrElse Bereich.Inside(P, A_Min) Then
            For I As Int32 = 0 To Count - 2
                Call mathematik.AssignIfLower(_Linie.SA2D(Line_Old(I), P), DST2)
            Next
        End If
        Return Math.Sqrt(DST2)
    End Function
    Public Function Abstand(P As Point_XY.Point2D,
                            Optional A_Min As Double = Double.MaxValue) As Double
        Return Abstand(New _Punkt.Point4D(P), A_Min)
    End Function

    ''' <summary>
    ''' Writes each open segment to the global DXF on layer Offsets and raises its object number
    ''' once.
    ''' </summary>
    Public Sub ExportDxf()
        Dim V As Int32 = Globale_Variablen.DXF.Add_Layer("Offsets", "Calleza", 0)

        For Each L As _Linie.Segment2 In Lines()
            Globale_Variablen.DXF.Add_Line(L, V, True, -1)
        Next

        Globale_Variablen.DXF.Obj_Nr += 1
    End Sub
#End Region

#Region "Pointanalysis"
    Public Function Krümmung(I As Int32) As Double
        Return _Linie.A2D(New _Linie.Segment2(Points(I - 1), Points(I + 1)), Points(I))
    End Function

    Public Function Krümmung_Mitte() As Double
        Return _Linie.A2D(New _Linie.Segment2(First, Last), P_Mitte)
    End Function

    ''' <summary>
    ''' Largest deviation of any inner point; returns as soon as it exceeds Min.
    ''' </summary>
    Public Function Krümmung_Lokal(Optional Min As Double = Double.MaxValue) As Double
        Dim LClk As Double = Double.MinValue
        For I As Int32 = 1 To Count - 2
            Double_Extensions.SetIfHigher(LClk, Krümmung(I))
            If LClk > Min Then Return LClk         'Sicherheit!
        Next
        Return LClk
    End Function

#End Region

    ''' <summary>
    ''' Marks knots. For each segment, a cross line through its midpoint reaching Range to either
    ''' side is tested against the nearby segments from a _Lima. Three or more distinct crossings
    ''' mark the midpoint in Paint_DXF.DRW_Errors, unless a mark already lies within 1 unit.
    ''' </summary>
    Public Sub Check_Knots(Range As Double)
        Paint_DXF.DRW_Errors.Clear()

        Dim Knoten_Lima As New _Lima(Me, 25)

        For I As Int32 = 0 To Count - 3
            Dim Cut_Linien As Int32 = 0
            Dim Cut_Line As _Linie.Segment2 = _Linie.Senkrechte(Line_Old(I), _Linie.Mitte(Line_Old(I)))
            Cut_Line = New _Linie.Segment2(_Punkt.Interp_Pos(Cut_Line.Start, Cut_Line.End, -Range), _Punkt.Interp_Pos(Cut_Line.Start, Cut_Line.End, +Range))

            Dim Ignore_Lines As New List(Of _Linie.Segment2)
            For Each LX As _Linie.Segment2 In Knoten_Lima.Get_Umfeld(_Linie.Mitte(Cut_Line), Range)
                ' Ignore_Lines makes each neighbour segment count once, even if Get_Umfeld returns
                ' it again.
                If Not _Linie.Schneidet_Innen(Cut_Line, LX) Then Continue For
                If Ignore_Lines.Contains(LX) Then Continue For
                Ignore_Lines.Add(LX)
                Cut_Linien += 1
            Next

            If Cut_Linien < 3 Then Continue For

            Dim MD As Double = Double.MaxValue
            For Each PX As _Punkt.Point4D In Paint_DXF.DRW_Errors
                Double_Extensions.SetIfLower(MD, _Punkt.Distance2D(PX, _Linie.Mitte(Cut_Line)))
            Next

            If MD <= 1 Then Continue For
            Paint_DXF.DRW_Errors.Add(_Linie.Mitte(Cut_Line))
        Next
    End Sub

    Public Function Punktliste() As List(Of _Punkt.Point4D)
        Punktliste = New List(Of _Punkt.Point4D)
        For I As Int32 = 0 To CNT()
            Punktliste.Add(Points(I))
        Next
    End Function

    Public Sub Kill_Colinearity(L As Double)
        For I As Int32 = CNT() To 0 Step -1
            Dim Current_Line As _Linie.Segment2 = Line(I, I + 1)

            If _Linie.L2D(Current_Line) < L Then Continue For

            Dim Last_Line As _Linie.Segment2 = Line(I, I - 1)

            If _Linie.L2D(Last_Line) < L Then Continue For
            If _Linie.A2D(New _Linie.Segment2(Current_Line.End, Last_Line.End), Current_Line.Start) >= 0.001 Then Continue For

            Delete(I)
        Next
    End Sub
End Class
End Namespace
