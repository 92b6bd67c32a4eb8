' Stores path segments in a growable array and builds an IndexCell quadtree over their combined
' bounding box, which surrounding segments can widen. Queries start at the root cell. A
' nearest-segment search spreads to neighbouring cells while their frames could still hold a
' closer segment, and a segment distance test stops once anything lies closer than a threshold.
' Segments added after Init stay out of the tree until Init runs again.
Namespace Calleza
    Public Class SpatialIndex
        ''' <summary>
        ''' Items is oversized and CNT counts the slots in use; every IndexCell constructor advances
        ''' Cell_CNT, which sizes the BitArrays in Abstand.
        ''' </summary>
        Public Items(10) As PathSegment, CNT As Integer = 0, Bereich As New BoundingBox, Matrix As IndexCell, Cell_CNT As Integer = 0
        Public Sub New()

        End Sub
        Public Sub New(ByVal L As List(Of PathSegment), Optional ByVal Umgebung As List(Of PathSegment) = Nothing)
            For Each I As PathSegment In L
                Me.Add(I)
            Next
            ' Surrounding segments only enlarge the indexed area; they are neither stored nor
            ' searched.
            If Not Umgebung Is Nothing Then
                For Each I As PathSegment In Umgebung
                    Bereich.Check(I.Boundarybox(), 0)
                Next
            End If
            Me.Init()
        End Sub
        Public Sub Add(ByVal B As PathSegment)
            ' Capacity doubles when full: the array starts with 11 slots (UBound 10), and adding
            ' at CNT 10 grows it to UBound 20.
            If UBound(Items) <= CNT Then ReDim Preserve Items(CNT * 2)
            Items(CNT) = B
            CNT += 1
        End Sub
        Public Sub Init()
            For Index As Integer = 0 To CNT - 1
                Bereich.Check(Items(Index).Boundarybox(), 0)
            Next
            Dim L As New List(Of Integer)
            For Index As Integer = 0 To Me.CNT - 1
                L.Add(Index)
            Next
            Matrix = New IndexCell(Me, Bereich, 0, L)
        End Sub
        Public Sub Paint(ByVal G As Graphics)
            For Index As Integer = 0 To CNT - 1
                Items(Index).Paint(G, Pens.Black)
            Next
            If Matrix IsNot Nothing Then Matrix.Paint(G)
        End Sub
        Public Function Get_Cell(ByVal P As Point_XY.Point2D) As IndexCell
            If Matrix Is Nothing Then Return Nothing
            Return Matrix.Get_Cell(P)
        End Function
        Public Function Get_Cells(ByVal P As Point_XY.Point2D, Optional ByVal Overlap As Double = 0) As List(Of IndexCell)
            Dim L As New List(Of IndexCell)
            If Matrix Is Nothing Then Return L
            Dim C As IndexCell = Matrix.Get_Cell(P)
            If C Is Nothing Then Return L
            L.Add(C)
            ' Neighbours are examined only when P lies within Overlap of its own cell's frame, and
            ' each one is kept only if P is also within Overlap of that neighbour's frame.
            If Overlap > 0 AndAlso C.Cell_Abstand_Min(P) <= Overlap Then
                For Each C1 As IndexCell In Matrix.Get_Neighbour_Cells(C)
                    If C1.Cell_Abstand_Min(P) <= Overlap Then L.Add(C1)
                Next
            End If
            Return L
        End Function
        ''' <summary>
        ''' Recursive widening step for Get_Closest: D and Item carry the best distance and segment
        ''' so far, and Alreadydone stops a cell from being rescanned. A neighbour is scanned only
        ''' if its frame is no farther than D, and its own neighbours only if it is still within the
        ''' improved D.
        ''' </summary>
        Private Function Get_Closest_Subcells(ByVal P As Point_XY.Point2D, ByRef D As Double, ByVal E As IndexCell, ByRef Alreadydone As List(Of IndexCell), ByRef Item As PathSegment) As Double
            For Each C As IndexCell In Matrix.Get_Neighbour_Cells(E)
                AddDebug(C.Frame, Color.Green, 5, "")
                If Alreadydone.Contains(C) Then Continue For
                If C.Cell_Abstand_Min(P) <= D Then
                    For Each Index As Integer In C.Items
                        Dim B As PathSegment = Items(Index)
                        Dim A As Object = B.Abstand(P)
                        If A < D Then
                            D = A
                            Item = B
                        End If
                    Next
                    Alreadydone.Add(C)
                    If C.Cell_Abstand_Min(P) <= D Then
                        Get_Closest_Subcells(P, D, C, Alreadydone, Item)
                    End If
                End If
            Next
        End Function
        ''' <summary>
        ''' Returns the distance from P to the nearest stored segment, or Double.MaxValue when there
        ''' is no tree or P maps to no cell. Scanning P's own cell first yields a bound D that
        ''' prunes the neighbour search.
        ''' </summary>
        Public Function Get_Closest(ByVal P As Point_XY.Point2D) As Double
            If Matrix Is Nothing Then Return Double.MaxValue

            Dim C As IndexCell = Matrix.Get_Cell(P)
            If C Is Nothing Then Return Double.MaxValue
            Dim L As New List(Of IndexCell)
            L.Add(C)
            Dim D As Double = Double.MaxValue
            Dim Item As PathSegment = Nothing
            For Each Index As Integer In C.Items
                Dim B As PathSegment = Items(Index)
                Dim A As Object = B.Abstand(P)
                If A < D Then
                    D = A
                    Item = B
                End If
            Next
            ' Neighbours can only hold something closer if this cell's frame is nearer than the
            ' best distance found so far.
            If C.Cell_Abstand_Min(P) < D Then
                Get_Closest_Subcells(P, D, C, L, Item)
            End If
            If Not Item Is Nothing Then AddDebug(Item, Color.Aquamarine, 5, D2S(D, Unit2.mm, "", True, -1, False, False, ""))
            Return D
        End Function
        Public Function Get_Cells(ByVal B As PathSegment) As List(Of IndexCell)
            Return Matrix.Get_Cells(B)
        End Function
        Public Function Get_Cells() As List(Of IndexCell)
            Return Matrix.Get_Cells()
        End Function
        Public Function Abstand(ByVal B As PathSegment, ByVal Min As Double) As Double
            If Matrix Is Nothing Then Return Double.MaxValue
            Dim Result As Double = Double.MaxValue
            Dim A As Double
            ' Both bit sets are shared with Abstand_Range_Iterator, so no cell is expanded twice
            ' and no segment is measured twice, even when it is listed in several leaves.
            Dim Cell_Done As New System.Collections.BitArray(Me.Cell_CNT)
            Dim Item_Done As New System.Collections.BitArray(Me.CNT)
            Dim L As List(Of IndexCell) = Get_Cells(B)
            For Each C As IndexCell In L
                Cell_Done(C.ID) = True
                For Each Index As Integer In C.Items
                    If Item_Done(Index) Then Continue For
                    Item_Done(Index) = True
                    A = B.Abstand(Items(Index), Min)
                    DB_CNT += 1
                    If A < Result Then
                        Result = A
                        ' Returns as soon as a distance drops below Min, so the answer is a full
                        ' minimum only when nothing lies closer than Min. For example, with Min 2,
                        ' distances 5 and then 1.5 return 1.5 without further scanning.
                        If Result < Min Then Return A
                    End If
                Next
            Next
            For Each C As IndexCell In L
                A = Abstand_Range_Iterator(B, C, Cell_Done, Item_Done, Min)
                If A < Result Then
                    Result = A
                    If Result < Min Then Return A
                End If
            Next
            Return Result
        End Function
        ''' <summary>
        ''' Depth-first spread through neighbouring leaves. A neighbour is skipped unless its frame
        ''' lies within Min of B, and it is marked done only once accepted. Returns Double.MaxValue
        ''' when no accepted neighbour holds an unmeasured item.
        ''' </summary>
        Public Function Abstand_Range_Iterator(ByVal B As PathSegment, ByVal Cell As IndexCell, ByRef Cell_Done As BitArray, ByRef Item_Done As BitArray, ByVal Min As Double) As Double
            Dim Result As Double = Double.MaxValue
            Dim A As Double
            For Each C As IndexCell In Matrix.Get_Neighbour_Cells(Cell)
                If Cell_Done(C.ID) Then Continue For
                If C.Cell_Abstand_Min(B) > Min Then Continue For
                Cell_Done(C.ID) = True
                For Each Index As Integer In C.Items
                    If Item_Done(Index) Then Continue For
                    Item_Done(Index) = True
                    A = B.Abstand(Items(Index), Min)
                    DB_CNT += 1
                    If A < Result Then
                        Result = A
                        If Result < Min Then Return Result
                    End If
                Next
                A = Abstand_Range_Iterator(B, C, Cell_Done, Item_Done, Min)
                If A < Result Then
                    Result = A
                    If Result < Min Then Return Result
                End If
            Next
            Return Result
        End Function
    End Class

End Namespace
