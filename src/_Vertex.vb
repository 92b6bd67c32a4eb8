' Holds one triangle and its normal. It reads the triangle through a BinaryFile, slices it with a
' horizontal plane, measures its area in the XY plane and writes it out as an ASCII STL facet.
Namespace Calleza
    Public Class _Vertex
        Public VertexA, VertexB, VertexC, Normal As _Punkt.Point4D
        Public Sub New(ByVal N As _Punkt.Point4D, ByVal P As _Punkt.Point4D, ByVal Q As _Punkt.Point4D, ByVal R As _Punkt.Point4D)
            Me.Normal = N
            Me.VertexA = P
            Me.VertexB = Q
            Me.VertexC = R
        End Sub
        Public Sub New(ByVal F As BinaryFile)
            Serialize(F)
        End Sub
        ''' <summary>
        ''' The constructor fills the fields through this same routine, so the order A, B, C, Normal
        ''' defines the stored layout.
        ''' </summary>
        Public Sub Serialize(ByVal F As BinaryFile)
            F.IoPoint(VertexA)
            F.IoPoint(VertexB)
            F.IoPoint(VertexC)
            F.IoPoint(Normal)
        End Sub
        ''' <summary>
        ''' Keeps the edges that Cuts_Z reports as crossing Z, skips horizontal ones to avoid
        ''' dividing by zero, and interpolates at t = (Z - Start.Z) / DZ; an edge from Z 0 to Z 10
        ''' cut at Z 4 gives t 0.4. The first two points form the result, and fewer than two yield a
        ''' Segment2 built from Double.MinValue as the no-cut marker.
        ''' </summary>
        Public Function SliceAtZ(ByVal Z As Double) As _Linie.Segment2
            Dim LL As New List(Of _Linie.Segment2)
            Dim LP As New List(Of _Punkt.Point4D)
            For Each L As _Linie.Segment2 In Me.Lines
                Lists.AddIf(LL, _Linie.Cuts_Z(L, Z), L)
            Next
            For Each L As _Linie.Segment2 In LL
                If Not Math.Abs(_Linie.DZ(L)) > 0 Then Continue For
                L.Start.R = 0
                L.End.R = 0
                LP.Add(_Linie.Interp_3D(L, (Z - L.Start.Z) / _Linie.DZ(L)))
            Next
            If LP.Count > 1 Then Return New _Linie.Segment2(LP(0), LP(1)) Else Return New _Linie.Segment2(Double.MinValue)
        End Function
        Public Function Lines() As List(Of _Linie.Segment2)
            Return New List(Of _Linie.Segment2) From {New _Linie.Segment2(VertexA, VertexB), New _Linie.Segment2(VertexB, VertexC), New _Linie.Segment2(VertexC, VertexA)}
        End Function
        ''' <summary>
        ''' Heron's formula in product form on XY distances, so this is the area of the triangle's
        ''' projection: sides 3, 4, 5 give sqrt(12*2*4*6)/4 = 6. Any zero-length side returns 0.
        ''' </summary>
        Public Function Fläche() As Double
            Dim A As Double = _Punkt.Distance2D(VertexA, VertexB), B As Double = _Punkt.Distance2D(VertexB, VertexC), C As Double = _Punkt.Distance2D(VertexA, VertexC)
            If A > 0 AndAlso B > 0 AndAlso C > 0 Then Return Math.Sqrt((A + B + C) * (A + B - C) * (B + C - A) * (C + A - B)) / 4 Else Return 0
        End Function
        Public Sub Calc_N()
            ' Both edge vectors start at A, so the normal's direction follows the winding A, B, C.
            Me.Normal = CrossProduct(VertexA - VertexB, VertexA - VertexC)
        End Sub
        Public Function Copy() As _Vertex
            Return New _Vertex(Normal, VertexA, VertexB, VertexC)
        End Function
        Public Sub Export(ByVal T As Textfile_Writer)
            ' Format uses the current culture, so commas are swapped for dots to keep the STL
            ' numbers in dot notation; every value is rounded to two decimals.
            T.WriteLine("facet normal " + Microsoft.VisualBasic.Format(Normal.X, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(Normal.Y, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(Normal.Z, "0.00").Replace(",", "."))
            T.WriteLine("outer loop")
            T.WriteLine("vertex " + Microsoft.VisualBasic.Format(VertexA.X, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexA.Y, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexA.Z, "0.00").Replace(",", "."))
            T.WriteLine("vertex " + Microsoft.VisualBasic.Format(VertexB.X, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexB.Y, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexB.Z, "0.00").Replace(",", "."))
            T.WriteLine("vertex " + Microsoft.VisualBasic.Format(VertexC.X, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexC.Y, "0.00").Replace(",", ".") + " " + Microsoft.VisualBasic.Format(VertexC.Z, "0.00").Replace(",", "."))
            T.WriteLine("endloop")
            T.WriteLine("endfacet")
        End Sub
    End Class
End Namespace
