' Builds a recursive quadtree over the segments held by a SpatialIndex. Each cell splits its box
' into a 2x2 grid until it holds fewer than 20 item indices or sits deeper than level 15, and a
' segment touching several quadrants is listed in each of them. Lookups start at the root: a point
' finds one leaf, a segment finds every leaf it touches, and a cell finds the leaves bordering it,
' with that last result cached on the target cell.
Namespace Calleza
    Public Class IndexCell
        Private Parent As SpatialIndex
        Public Sektor As BoundingBox
        Private Sub_Sektoren As BoundingBox()()
        Private Sub_Cells As IndexCell()()
        Public Items As List(Of Integer)
        Public Level As Integer
        Public Last As Boolean = False
        Public Frame As Contour2
        ''' <summary>
        ''' Taken from the parent's running counter, so IDs are unique within one index and handed
        ''' out parent-first in construction order; SpatialIndex uses them as BitArray positions.
        ''' </summary>
        Public ID As Integer = 0
        ''' <summary>
        ''' Filled by the first top-level Get_Neighbour_Cells call for this cell and returned as the
        ''' same list object on later calls.
        ''' </summary>
        Private _Neighbourcells As List(Of IndexCell) = Nothing
        Public Sub New(ByVal _Parent As SpatialIndex, ByVal _Sektor As BoundingBox, ByVal _LVL As Integer, ByVal _Items As List(Of Integer))
            Me.Parent = _Parent
            Me.ID = Parent.Cell_CNT
            Me.Parent.Cell_CNT += 1
            Me.Sektor = _Sektor
            Me.Frame = Me.Sektor.To_Kontur(0)
            Me.Frame.Resize()
            Me.Level = _LVL
            ' A cell with fewer than 20 items, or one at level 16, stays a leaf; the depth cap
            ' stops endless splitting when many items touch one spot. For example, 25 items at
            ' level 3 split, while 19 items stay a leaf.
            If _Items.Count < 20 OrElse Me.Level > 15 Then
                Me.Last = True
                Me.Items = _Items
            Else
                ' The quadrants sit in a 2x2 jagged array and every method below visits them in
                ' the order (0,0), (0,1), (1,0), (1,1).
                Me.Sub_Sektoren = Me.Sektor.Sektorsplit()
                ReDim Me.Sub_Cells(1)
                For Cnt As Integer = 0 To 1
                    ReDim Me.Sub_Cells(Cnt)(1)
                Next
                Dim L00 As New List(Of Integer)
                Dim L01 As New List(Of Integer)
                Dim L10 As New List(Of Integer)
                Dim L11 As New List(Of Integer)
                For Each cnt As Integer In _Items
                    ' Lists carry indices into Parent.Items; the segment itself is fetched only
                    ' for the overlap test.
                    Dim B As PathSegment = Me.Parent.Items(cnt)
                    Lists.AddIf(L00, Sub_Sektoren(0)(0).Inside_or_Touching(B), cnt)
                    Lists.AddIf(L01, Sub_Sektoren(0)(1).Inside_or_Touching(B), cnt)
                    Lists.AddIf(L10, Sub_Sektoren(1)(0).Inside_or_Touching(B), cnt)
                    Lists.AddIf(L11, Sub_Sektoren(1)(1).Inside_or_Touching(B), cnt)
                Next
                Me.Sub_Cells(0)(0) = New IndexCell(Me.Parent, Me.Sub_Sektoren(0)(0), Me.Level + 1, L00)
                Me.Sub_Cells(0)(1) = New IndexCell(Me.Parent, Me.Sub_Sektoren(0)(1), Me.Level + 1, L01)
                Me.Sub_Cells(1)(0) = New IndexCell(Me.Parent, Me.Sub_Sektoren(1)(0), Me.Level + 1, L10)
                Me.Sub_Cells(1)(1) = New IndexCell(Me.Parent, Me.Sub_Sektoren(1)(1), Me.Level + 1, L11)
            End If
        End Sub
        ''' <summary>
        ''' Returns every leaf, empty or not, that the segment reaches by touching each box on the
        ''' way down; each leaf has one path from the root, so none appears twice.
        ''' </summary>
        Public Function Get_Cells(ByVal B As PathSegment) As List(Of IndexCell)
            Dim L As New List(Of IndexCell)

            If Last Then
                L.Add(Me)
                Return L
            End If
            If Me.Sub_Sektoren(0)(0).Inside_or_Touching(B) Then L.AddRange(Me.Sub_Cells(0)(0).Get_Cells(B))
            If Me.Sub_Sektoren(0)(1).Inside_or_Touching(B) Then L.AddRange(Me.Sub_Cells(0)(1).Get_Cells(B))
            If Me.Sub_Sektoren(1)(0).Inside_or_Touching(B) Then L.AddRange(Me.Sub_Cells(1)(0).Get_Cells(B))
            If Me.Sub_Sektoren(1)(1).Inside_or_Touching(B) Then L.AddRange(Me.Sub_Cells(1)(1).Get_Cells(B))
            Return L
        End Function
        Public Sub Paint(ByVal G As Graphics)
            Me.Sektor.Paint(G, Pen_Thick_Blue)
            ' Empty leaves are shaded over their outline so gaps in coverage stand out.
            If Last AndAlso Items.Count = 0 Then Sektor.Paint(G, Brush_Gray_Transparent)
            If Not Me.Last Then
                For cnt As Integer = 0 To 1
                    For Cnt2 As Integer = 0 To 1
                        Me.Sub_Cells(cnt)(Cnt2).Paint(G)
                    Next
                Next
            End If
        End Sub
        ''' <summary>
        ''' Clamping runs only on the outermost call and pulls a point outside the root box onto its
        ''' border, so it still maps to an edge leaf; children are searched without it. A point
        ''' accepted by more than one child goes to the first one in visiting order.
        ''' </summary>
        Public Function Get_Cell(ByVal P As Point_XY.Point2D, Optional ByVal Limit As Boolean = True) As IndexCell
            If Limit Then
                mathematik.ClampInPlace(P.X, Me.Sektor.MinPoint.X, Me.Sektor.MaxPoint.X)
                mathematik.ClampInPlace(P.Y, Me.Sektor.MinPoint.Y, Me.Sektor.MaxPoint.Y)
            End If
            If Not Me.Sektor.Inside(P, 0) Then Return Nothing
            If Last Then Return Me
            Dim C As IndexCell = Sub_Cells(0)(0).Get_Cell(P, False)
            If Not C Is Nothing Then Return C
            C = Sub_Cells(0)(1).Get_Cell(P, False)
            If Not C Is Nothing Then Return C
            C = Sub_Cells(1)(0).Get_Cell(P, False)
            If Not C Is Nothing Then Return C
            C = Sub_Cells(1)(1).Get_Cell(P, False)
            If Not C Is Nothing Then Return C
            Return Nothing
        End Function
        ''' <summary>
        ''' Intended for the root: descends through cells that touch Cell's box or pass the Inside
        ''' test against it, and gathers the leaves that touch it, leaving out Cell itself by ID.
        ''' Only the outer call (Subcall False) reads or writes the cache, so recursive calls always
        ''' recompute.
        ''' </summary>
        Public Function Get_Neighbour_Cells(ByVal Cell As IndexCell, Optional ByVal Subcall As Boolean = False) As List(Of IndexCell)
            If Not Subcall AndAlso Not Cell._Neighbourcells Is Nothing Then
                Return Cell._Neighbourcells
            End If
            Dim L As New List(Of IndexCell)
            Dim Touching As Boolean = Me.Sektor.Cell_Touching(Cell.Sektor)

            If Not Cell.ID = Me.ID Then
                If Me.Last AndAlso Touching Then
                    L.Add(Me)
                End If
            End If

            If Me.Last Then Return L
            If Touching OrElse Me.Sektor.Inside(Cell.Sektor, 0) Then
                L.AddRange(Me.Sub_Cells(0)(0).Get_Neighbour_Cells(Cell, True))
                L.AddRange(Me.Sub_Cells(0)(1).Get_Neighbour_Cells(Cell, True))
                L.AddRange(Me.Sub_Cells(1)(0).Get_Neighbour_Cells(Cell, True))
                L.AddRange(Me.Sub_Cells(1)(1).Get_Neighbour_Cells(Cell, True))
            End If

            If Not Subcall Then Cell._Neighbourcells = L
            Return L
        End Function
        Public Function Cell_Abstand_Min(ByVal P As Point_XY.Point2D) As Double
            Return Me.Frame.Abstand(P, Double.MaxValue)
        End Function
        ''' <summary>
        ''' Takes the smallest distance from B to the frame's four edges, so it measures against the
        ''' cell border rather than the cell area.
        ''' </summary>
        Public Function Cell_Abstand_Min(ByVal B As PathSegment) As Double
            Dim A As Double = Double.MaxValue
            For Cnt As Integer = 0 To 3
                SetIfLower(A, B.Abstand(New PathSegment(Me.Frame.Line_Old(Cnt)), 0))
            Next
            Return A
        End Function
        ''' <summary>
        ''' Unlike Get_Cells(B), this leaves out empty leaves.
        ''' </summary>
        Public Function Get_Cells() As List(Of IndexCell)
            Dim L As New List(Of IndexCell)
            If Last AndAlso Items.Count > 0 Then L.Add(Me)
            If Last Then Return L
            L.AddRange(Me.Sub_Cells(0)(0).Get_Cells())
            L.AddRange(Me.Sub_Cells(0)(1).Get_Cells())
            L.AddRange(Me.Sub_Cells(1)(0).Get_Cells())
            L.AddRange(Me.Sub_Cells(1)(1).Get_Cells())
            Return L
        End Function
    End Class
End Namespace
