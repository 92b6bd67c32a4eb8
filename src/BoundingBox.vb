' Keeps an axis-aligned box as two corner points that start at the extremes of Double, so a box
' fed nothing is seen as empty by IS_Empty and Check(BoundingBox). The constructors and Check
' overloads pass points, segments, contours and other boxes down to the single-point Check
' methods. Those methods hand each coordinate to mathematik's AssignIfHigher and AssignIfLower
' against MaxPoint and MinPoint. Queries then read the two corners for sizes, centre, containment,
' corners, edge points, quadrant splits and outlines. The edge array for segment tests is built
' lazily and cached, and each method here that changes the corners through Check or Add_Rand
' clears Box_Created so the next Inside_or_Touching call rebuilds it.
Imports Calleza

Namespace Calleza
    Public Class BoundingBox

        ''' <summary>
        ''' MinPoint is built from Double.MaxValue and MaxPoint from Double.MinValue, so any real
        ''' coordinate compares lower and higher respectively; IS_Empty and Check(BoundingBox) read
        ''' MinPoint.X still at Double.MaxValue as an empty box.
        ''' </summary>
        Public MinPoint As New Point4D(Double.MaxValue)
        Public MaxPoint As New Point4D(Double.MinValue)
        ''' <summary>
        ''' _Box caches the edges returned by Box(); Box_Created False marks that cache as stale,
        ''' and Inside_or_Touching rebuilds it through ReadInverseAndSet before testing edges.
        ''' </summary>
        Dim Box_Created As Boolean = False
        Dim _Box As Segment2()

        ''' <summary>
        ''' Leaves both corners at their sentinels, giving an empty box for later Check calls to
        ''' widen.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Takes the corners as given, without ordering or validating them; Sektorsplit builds its
        ''' quadrants this way.
        ''' </summary>
        Public Sub New(MI As Point4D, MA As Point4D)
            Me.MinPoint = MI
            Me.MaxPoint = MA
        End Sub

        ''' <summary>
        ''' Fills the corners through Serialize, so the MinPoint-then-MaxPoint order of its two
        ''' IoPoint calls defines the layout in F.
        ''' </summary>
        Public Sub New(F As BinaryFile)
            Serialize(F)
        End Sub

        Public Sub New(P As Point4D())
            For Each _P As Point4D In P
                Check(_P)
            Next
        End Sub

        Public Sub New(P As List(Of Point4D))
            For Each _P As Point4D In P
                Check(_P)
            Next
        End Sub

        Public Sub New(L As Segment2)
            Check(L)
        End Sub

        Public Sub New(L As List(Of Segment2))
            For Each _L As Segment2 In L
                Check(_L)
            Next
        End Sub

        ''' <summary>
        ''' With the default Ignore_R True only the points' coordinates count; False routes each
        ''' point through Check_with_R, which also widens X and Y by that point's R.
        ''' </summary>
        Public Sub New(K As Contour2, Optional Ignore_R As Boolean = True)
            If Ignore_R Then
                Check(K)
            Else
                Check_with_R(K)
            End If
        End Sub

        Public Sub New(K() As Contour2)
            For Each _K As Contour2 In K
                Check(_K)
            Next
        End Sub

        Public Sub New(K As List(Of Contour2), Optional Ignore_R As Boolean = True)
            If Ignore_R Then
                For Each _K As Contour2 In K
                    Check(_K)
                Next
            Else
                For Each _K As Contour2 In K
                    Check_with_R(_K)
                Next
            End If
        End Sub

        Public Sub New(B() As BoundingBox)
            For Each _B As BoundingBox In B
                Check(_B)
            Next
        End Sub

        Public Sub Serialize(F As BinaryFile)
            F.IoPoint(MinPoint)
            F.IoPoint(MaxPoint)
        End Sub

        ''' <summary>
        ''' Subtracts New Point4D(R) from MinPoint and adds it to MaxPoint, then marks the cached
        ''' edges stale; if Point4D(R) carries R in X and Y, corners (0,0) and (4,2) with R = 1
        ''' become (-1,-1) and (5,3).
        ''' </summary>
        Public Sub Add_Rand(R As Double)
            MinPoint -= New Point4D(R)
            MaxPoint += New Point4D(R)
            Box_Created = False
        End Sub

        ''' <summary>
        ''' X, Y and Z are compared into the corners, then both corners' R is set to 0, so the R of
        ''' points checked here does not carry into the box.
        ''' </summary>
        Public Sub Check(P As Point4D)
            mathematik.AssignIfHigher(P.X, MaxPoint.X)
            mathematik.AssignIfHigher(P.Y, MaxPoint.Y)
            mathematik.AssignIfHigher(P.Z, MaxPoint.Z)

            mathematik.AssignIfLower(P.X, MinPoint.X)
            mathematik.AssignIfLower(P.Y, MinPoint.Y)
            mathematik.AssignIfLower(P.Z, MinPoint.Z)

            MaxPoint.R = 0
            MinPoint.R = 0
            Box_Created = False
        End Sub

        ''' <summary>
        ''' Only X and Y are compared, so Z and R keep their previous values; a box fed only 2D
        ''' points keeps Z at its sentinels, which IS_Empty does not look at.
        ''' </summary>
        Public Sub Check(P As Point2D)
            mathematik.AssignIfHigher(P.X, MaxPoint.X)
            mathematik.AssignIfHigher(P.Y, MaxPoint.Y)
            mathematik.AssignIfLower(P.X, MinPoint.X)
            mathematik.AssignIfLower(P.Y, MinPoint.Y)
            Box_Created = False
        End Sub

        Public Sub Check(P As Point4D())
            For Each _P As Point4D In P
                Check(_P)
            Next
        End Sub

        ''' <summary>
        ''' Widens X and Y by the point's R, with negative R counted as 0 through mathematik.Max,
        ''' while Z is taken unchanged; a point at (5,5) with R = 2 reaches 3..7 in X and Y, and R =
        ''' -1 acts like 0.
        ''' </summary>
        Public Sub Check_with_R(P As Point4D)
            Dim R As Double = mathematik.Max(P.R, 0)

            mathematik.AssignIfHigher(P.X + R, MaxPoint.X)
            mathematik.AssignIfHigher(P.Y + R, MaxPoint.Y)
            mathematik.AssignIfHigher(P.Z, MaxPoint.Z)

            mathematik.AssignIfLower(P.X - R, MinPoint.X)
            mathematik.AssignIfLower(P.Y - R, MinPoint.Y)
            mathematik.AssignIfLower(P.Z, MinPoint.Z)
            Box_Created = False
        End Sub

        Public Sub Check(L As Segment2)
            Check(L.Start)
            Check(L.End)
        End Sub

        Public Sub Check(L As List(Of Contour2))
            For Each _K As Contour2 In L
                Check(_K)
            Next
        End Sub

        ''' <summary>
        ''' An empty B is skipped because feeding its sentinel corners in would stretch this box to
        ''' the limits of Double; otherwise B's corners, pushed apart by New Point4D(R), are checked
        ''' like points.
        ''' </summary>
        Public Sub Check(B As BoundingBox, Optional R As Double = 0)
            If B.MinPoint.X = Double.MaxValue Then
                Exit Sub
            End If

            Check(B.MinPoint - New Point4D(R))
            Check(B.MaxPoint + New Point4D(R))
        End Sub

        Public Sub Check(K As Contour2)
            For S = 0 To K.Count - 1
                Check(K.Points(S))
            Next
        End Sub

        ''' <summary>
        ''' Each contour point is checked shifted both ways by New Point4D(R), so the box takes in a
        ''' margin around every point rather than only the points.
        ''' </summary>
        Public Sub Check_With_Border(K As Contour2, R As Double)
            Dim P_Rand As New Point4D(R)

            For S = 0 To K.Count - 1
                Check(K.Points(S) + P_Rand)
                Check(K.Points(S) - P_Rand)
            Next
        End Sub

        Public Sub Check_with_R(K As Contour2)
            For S = 0 To K.Count - 1
                Check_with_R(K.Points(S))
            Next
        End Sub

        Public Sub Check(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double)
            Check(New Point4D(X1, Y1))
            Check(New Point4D(X2, Y2))
        End Sub

        ''' <summary>
        ''' Checks the rectangle only when B is True, letting a caller fold a condition into one
        ''' call.
        ''' </summary>
        Public Sub Check_IT(B As Boolean, X1 As Double, Y1 As Double, X2 As Double, Y2 As Double)
            If Not B Then
                Exit Sub
            End If

            Check(X1, Y1, X2, Y2)
        End Sub

        ''' <summary>
        ''' Only X and Y are tested against the sentinel; a box made with the two-point constructor
        ''' counts as empty only if its MinPoint holds Double.MaxValue there.
        ''' </summary>
        Public Function IS_Empty() As Boolean
            Return MinPoint.X = Double.MaxValue OrElse MinPoint.Y = Double.MaxValue
        End Function

        Public Function Diagonal() As Point4D
            Return MaxPoint - MinPoint
        End Function

        ''' <summary>
        ''' On an empty box Width, Height and Depth subtract Double.MaxValue from Double.MinValue,
        ''' which overflows to negative infinity, so they are meaningful only for a non-empty box.
        ''' </summary>
        Public Function Width() As Double
            Return MaxPoint.X - MinPoint.X
        End Function

        Public Function Height() As Double
            Return MaxPoint.Y - MinPoint.Y
        End Function

        Public Function Depth() As Double
            Return MaxPoint.Z - MinPoint.Z
        End Function

        Public Function Fläche() As Double
            Return Width() * Height()
        End Function

        ''' <summary>
        ''' Averages the two corners, e.g. (0,0) and (4,2) give (2,1); Eck_und_Mitten_Punkte and
        ''' Sektorsplit call it for every point they build.
        ''' </summary>
        Public Function Mitte() As Point4D
            Return (MaxPoint + MinPoint) / 2
        End Function

        ''' <summary>
        ''' True when B lies within this box in X and Y, with T widening this box on every side;
        ''' this box 0..10 and B 9..10.5 in X pass with T = 1 because 10.5 &lt;= 11. Z is not
        ''' compared.
        ''' </summary>
        Public Function Inside(B As BoundingBox, Optional T As Double = 0) As Boolean
            Return B.MinPoint.X >= MinPoint.X - T AndAlso B.MinPoint.Y >= MinPoint.Y - T AndAlso B.MaxPoint.X <= MaxPoint.X + T AndAlso B.MaxPoint.Y <= MaxPoint.Y + T
        End Function

        ''' <summary>
        ''' Tol moves the point toward the box, so a point up to Tol beyond an edge still counts;
        ''' only X and Y are compared.
        ''' </summary>
        Public Function Inside(P As Point4D, Optional Tol As Double = 0) As Boolean
            Return P.X + Tol >= MinPoint.X AndAlso P.Y + Tol >= MinPoint.Y AndAlso P.X - Tol <= MaxPoint.X AndAlso P.Y - Tol <= MaxPoint.Y
        End Function

        Public Function Inside(P As Point2D, Optional Tol As Double = 0) As Boolean
            Return P.X + Tol >= MinPoint.X AndAlso P.Y + Tol >= MinPoint.Y AndAlso P.X - Tol <= MaxPoint.X AndAlso P.Y - Tol <= MaxPoint.Y
        End Function

        ''' <summary>
        ''' Both endpoints inside means the whole segment is inside, since a box is convex.
        ''' </summary>
        Public Function Inside(L As Segment2) As Boolean
            Return Inside(L.Start, 0) AndAlso Inside(L.End, 0)
        End Function

        ''' <summary>
        ''' True only when both endpoints lie beyond the same edge, e.g. X of -5 and -1 against
        ''' MinPoint.X 0, so no part of L can meet the box; False only means this quick test cannot
        ''' rule L out.
        ''' </summary>
        Private Function Garantiert_Outside(L As Segment2) As Boolean
            If L.Start.X < MinPoint.X AndAlso L.End.X < MinPoint.X Then
                Return True
            End If
            If L.Start.Y < MinPoint.Y AndAlso L.End.Y < MinPoint.Y Then
                Return True
            End If
            If L.Start.X > MaxPoint.X AndAlso L.End.X > MaxPoint.X Then
                Return True
            End If
            If L.Start.Y > MaxPoint.Y AndAlso L.End.Y > MaxPoint.Y Then
                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' Same one-side test for a whole box M; with DebugFlag set, the four side results are
        ''' written out before the test.
        ''' </summary>
        Private Function Garantiert_Outside(M As BoundingBox) As Boolean
            If DebugFlag Then Debugging.Write(M.MinPoint.X < MinPoint.X AndAlso M.MaxPoint.X < MinPoint.X, M.MinPoint.Y < MinPoint.Y AndAlso M.MaxPoint.Y < MinPoint.Y, M.MinPoint.X > MaxPoint.X AndAlso M.MaxPoint.X > MaxPoint.X, M.MinPoint.Y > MaxPoint.Y AndAlso M.MaxPoint.Y > MaxPoint.Y, "", "", "", "", "", "", "", "")

            If M.MinPoint.X < MinPoint.X AndAlso M.MaxPoint.X < MinPoint.X Then
                Return True
            End If
            If M.MinPoint.Y < MinPoint.Y AndAlso M.MaxPoint.Y < MinPoint.Y Then
                Return True
            End If
            If M.MinPoint.X > MaxPoint.X AndAlso M.MaxPoint.X > MaxPoint.X Then
                Return True
            End If
            If M.MinPoint.Y > MaxPoint.Y AndAlso M.MaxPoint.Y > MaxPoint.Y Then
                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' Four edges around the outline from (Min.X,Min.Y) to (Min.X,Max.Y) to (Max.X,Max.Y) to
        ''' (Max.X,Min.Y) and back, each edge starting where the previous one ended.
        ''' </summary>
        Public Function Box() As Segment2()
            Box = {New Segment2(New Point4D(MinPoint.X, MinPoint.Y), New Point4D(MinPoint.X, MaxPoint.Y)), New Segment2(New Point4D(MinPoint.X, MaxPoint.Y), New Point4D(MaxPoint.X, MaxPoint.Y)),
                    New Segment2(New Point4D(MaxPoint.X, MaxPoint.Y), New Point4D(MaxPoint.X, MinPoint.Y)), New Segment2(New Point4D(MaxPoint.X, MinPoint.Y), New Point4D(MinPoint.X, MinPoint.Y))}
        End Function

        ''' <summary>
        ''' Tests in order of cost: full containment, then one-side rejection, then L against each
        ''' cached edge through _Linie.Schneidet_Alt. The edge test catches a segment whose ends lie
        ''' outside on different sides while it crosses the box.
        ''' </summary>
        Public Function Inside_or_Touching(L As Segment2) As Boolean
            If Inside(L) Then
                Return True
            End If

            If Garantiert_Outside(L) Then
                Return False
            End If

            ' Rebuilds _Box only after the corners changed, so repeated queries on an unchanged
            ' box reuse the edges.
            If ReadInverseAndSet(Box_Created) Then
                _Box = Box()
            End If

            For Each _L As Segment2 In _Box
                If _Linie.Schneidet_Alt(_L, L) Then
                    Return True
                End If
            Next

            Return False
        End Function

        ''' <summary>
        ''' An endpoint inside is enough; a path whose own bounding box lies wholly beyond one side
        ''' is rejected; otherwise any cut between B and an edge wrapped as a PathSegment counts as
        ''' touching.
        ''' </summary>
        Public Function Inside_or_Touching(B As PathSegment) As Boolean
            If Inside(B.P_First) Then
                Return True
            End If
            If Inside(B.P_Last) Then
                Return True
            End If

            If Garantiert_Outside(B.Boundarybox()) Then
                Return False
            End If

            If ReadInverseAndSet(Box_Created) Then
                _Box = Box()
            End If

            For Each _L As Segment2 In _Box
                If B.CutWith(New PathSegment(_L)).Count > 0 Then
                    Return True
                End If
            Next

            Return False
        End Function

        ''' <summary>
        ''' Closed five-point ring whose last point repeats the first, grown by R on every side;
        ''' corners (0,0) and (4,2) with R = 1 give (-1,-1), (-1,3), (5,3), (5,-1), (-1,-1).
        ''' </summary>
        Public Function To_Kontur(Optional R As Double = 0) As Contour2
            To_Kontur = New Contour2({New Point4D(MinPoint.X - R, MinPoint.Y - R), New Point4D(MinPoint.X - R, MaxPoint.Y + R), New Point4D(MaxPoint.X + R, MaxPoint.Y + R),
                                 New Point4D(MaxPoint.X + R, MinPoint.Y - R), New Point4D(MinPoint.X - R, MinPoint.Y - R)})
        End Function

        ''' <summary>
        ''' Eight points around the outline, starting at the middle of the Min.X edge and
        ''' alternating corners with edge midpoints, ending at the (Min.X,Min.Y) corner.
        ''' </summary>
        Public Function Eck_und_Mitten_Punkte() As Point4D()
            Eck_und_Mitten_Punkte = {New Point4D(MinPoint.X, Mitte.Y), New Point4D(MinPoint.X, MaxPoint.Y), New Point4D(Mitte.X, MaxPoint.Y), New Point4D(MaxPoint.X, MaxPoint.Y),
                New Point4D(MaxPoint.X, Mitte.Y), New Point4D(MaxPoint.X, MinPoint.Y), New Point4D(Mitte.X, MinPoint.Y), New Point4D(MinPoint.X, MinPoint.Y)}
        End Function

        ''' <summary>
        ''' Both Paint overloads draw through To_Kontur with no margin, one outlining with a pen and
        ''' one filling with a brush.
        ''' </summary>
        Public Sub Paint(G As Graphics, P As Pen)
            To_Kontur().Paint(G, P, False)
        End Sub

        Public Sub Paint(G As Graphics, B As Brush)
            To_Kontur().Paint(G, B)
        End Sub

        ''' <summary>
        ''' Splits at the centre into four boxes: the first index picks the lower or upper X half,
        ''' the second the lower or upper Y half; corners (0,0) and (4,2) make MM(1)(0) span (2,0)
        ''' to (4,1).
        ''' </summary>
        Public Function Sektorsplit() As BoundingBox()()
            Dim MM(1)() As BoundingBox

            For I = 0 To 1
                ReDim MM(I)(1)
            Next

            MM(0)(0) = New BoundingBox(New Point4D(MinPoint.X, MinPoint.Y), New Point4D(Mitte.X, Mitte.Y))
            MM(0)(1) = New BoundingBox(New Point4D(MinPoint.X, Mitte.Y), New Point4D(Mitte.X, MaxPoint.Y))
            MM(1)(0) = New BoundingBox(New Point4D(Mitte.X, MinPoint.Y), New Point4D(MaxPoint.X, Mitte.Y))
            MM(1)(1) = New BoundingBox(New Point4D(Mitte.X, Mitte.Y), New Point4D(MaxPoint.X, MaxPoint.Y))

            Return MM
        End Function

        ''' <summary>
        ''' True when the boxes share an edge line within T = 0.0001 and their extents along it
        ''' overlap or meet; the first block covers matching or adjoining Y edges, the second the
        ''' same with X and Y swapped. 0..1 x 0..1 and 1..2 x 0.5..3 touch since their X edges
        ''' differ by 0 and 0.5 lies in 0..1; boxes meeting only at a corner also count.
        ''' </summary>
        Public Function Cell_Touching(B As BoundingBox) As Boolean
            Dim T As Double = 0.0001

            If Math.Abs(B.MinPoint.Y - MinPoint.Y) < T OrElse Math.Abs(B.MaxPoint.Y - MaxPoint.Y) < T OrElse Math.Abs(B.MinPoint.Y - MaxPoint.Y) < T OrElse Math.Abs(B.MaxPoint.Y - MinPoint.Y) < T Then
                If (B.MinPoint.X >= MinPoint.X - T AndAlso B.MinPoint.X <= MaxPoint.X + T) OrElse
                (B.MaxPoint.X >= MinPoint.X - T AndAlso B.MaxPoint.X <= MaxPoint.X + T) OrElse
                (MinPoint.X >= B.MinPoint.X - T AndAlso MinPoint.X <= B.MaxPoint.X + T) OrElse
                (MaxPoint.X >= B.MinPoint.X - T AndAlso MaxPoint.X <= B.MaxPoint.X + T) Then
                    Return True
                End If
            End If

            If Math.Abs(B.MinPoint.X - MinPoint.X) < T OrElse Math.Abs(B.MaxPoint.X - MaxPoint.X) < T OrElse Math.Abs(B.MinPoint.X - MaxPoint.X) < T OrElse Math.Abs(B.MaxPoint.X - MinPoint.X) < T Then
                If (B.MinPoint.Y >= MinPoint.Y - T AndAlso B.MinPoint.Y <= MaxPoint.Y + T) OrElse
                (B.MaxPoint.Y >= MinPoint.Y - T AndAlso B.MaxPoint.Y <= MaxPoint.Y + T) OrElse
                (MinPoint.Y >= B.MinPoint.Y - T AndAlso MinPoint.Y <= B.MaxPoint.Y + T) OrElse
                (MaxPoint.Y >= B.MinPoint.Y - T AndAlso MaxPoint.Y <= B.MaxPoint.Y + T) Then
                    Return True
                End If
            End If

            Return False
        End Function

        ''' <summary>
        ''' Ecke_LU returns both minima and Ecke_RO both maxima, while Ecke_LO pairs Min.X with
        ''' Max.Y and Ecke_RU pairs Max.X with Min.Y.
        ''' </summary>
        Public Function Ecke_LU() As Point4D
            Return MinPoint
        End Function

        Public Function Ecke_LO() As Point4D
            Return New Point4D(MinPoint.X, MaxPoint.Y)
        End Function

        Public Function Ecke_RU() As Point4D
            Return New Point4D(MaxPoint.X, MinPoint.Y)
        End Function

        Public Function Ecke_RO() As Point4D
            Return MaxPoint
        End Function

        ''' <summary>
        ''' Writes the X extent and then the Y extent under the label MiMa.
        ''' </summary>
        Public Sub Print()
            Debugging.Write("MiMa", MinPoint.X, MaxPoint.X, MinPoint.Y, MaxPoint.Y, "", "", "", "", "", "", "")
        End Sub

    End Class
End Namespace
