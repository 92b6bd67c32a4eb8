Imports Xunit
Imports Calleza

Namespace Tests
    Public Class GeometryTests

        Private Shared Function P(X As Double, Y As Double) As _Punkt.Point4D
            Return New _Punkt.Point4D(X, Y)
        End Function
        Private Shared Function Q(X As Double, Y As Double) As Point_XY.Point2D
            Return New Point_XY.Point2D(X, Y)
        End Function
        ''' <summary>Counter-clockwise 10 x 10 square, closed.</summary>
        Private Shared Function Square() As Contour2
            Return New Contour2({P(0, 0), P(10, 0), P(10, 10), P(0, 10), P(0, 0)})
        End Function
        ''' <summary>Half disc of radius 5: the diameter, then the arc back over the top.</summary>
        Private Shared Function HalfDisc() As Contour
            Dim C As New Contour
            C.Add(New PathSegment(Q(-5, 0), Q(5, 0)))
            C.Add(New PathSegment(Q(0, 0), 5, 0, 180))
            Return C
        End Function

        <Fact>
        Public Sub Offset_Part_Goes_Outside_With_Round_Corners()
            Dim K As Contour2 = New _Offset(SelectionKind.Part, Direction.Direct, 1, Square(), False, False).Offset
            Assert.True(K.Is_Closed(0.001))
            For I As Integer = 0 To K.Count - 1
                ' Every point lies 1 outside the square: on an edge's parallel or a corner arc.
                Dim D As Double = Double.MaxValue
                For J As Integer = 0 To 3
                    D = Math.Min(D, _Linie.A2D(Square().Line_Old(J), K.Points(I)))
                Next
                Assert.Equal(1, D, 6)
            Next
        End Sub

        <Fact>
        Public Sub Offset_Hole_Goes_Inside_And_Keeps_Direction()
            Dim K As Contour2 = New _Offset(SelectionKind.Hole, Direction.Direct, 1, Square(), False, False).Offset
            Dim Expected = {P(1, 1), P(9, 1), P(9, 9), P(1, 9), P(1, 1)}
            Assert.Equal(5, K.Count)
            For I As Integer = 0 To 4
                Assert.True(_Punkt.XY_Gleich(Expected(I), K.Points(I), 0.000001))
            Next
        End Sub

        <Fact>
        Public Sub Offset_Side_Follows_Travel_Direction_On_A_Clockwise_Contour()
            Dim CW As Contour2 = Square()
            CW.Umdrehen_Me()
            ' A part offsets to the right of travel, which is the inside of a clockwise contour.
            Dim K As Contour2 = New _Offset(SelectionKind.Part, Direction.Direct, 1, CW, False, False).Offset
            Assert.True(_Punkt.XY_Gleich(P(1, 9), K.Points(1), 0.000001))
            ' Umdrehen takes the other side.
            Dim U As Contour2 = New _Offset(SelectionKind.Part, Direction.Direct, 1, CW, True, False).Offset
            Assert.True(U.Count > 5)
        End Sub

        <Fact>
        Public Sub Offset_Too_Tight_Gives_Empty_And_Direct_Engraving_Stays()
            Assert.Equal(0, New _Offset(SelectionKind.Hole, Direction.Direct, 6, Square(), False, False).Offset.Count)
            Dim E As New Contour2({P(0, 0), P(10, 0), P(10, 10)})
            Assert.Equal(3, New _Offset(SelectionKind.Engraving, Direction.Direct, 1, E, False, False).Offset.Count)
        End Sub

        <Fact>
        Public Sub Contour_Offset_With_An_Arc()
            Dim Outer As List(Of Contour) = HalfDisc().Offset(1, SelectionKind.Part)
            Assert.Single(Outer)
            ' Diameter 10, arc of radius 6 and two quarter-circle joints of radius 1.
            Assert.Equal(10 + 6 * Math.PI + Math.PI, Outer(0).TotalLength, 6)
            Dim Inner As List(Of Contour) = HalfDisc().Offset(-1, SelectionKind.Part)
            Assert.Single(Inner)
            Assert.True(Inner(0).Is_Closed())
            Assert.Equal(2 * Math.Sqrt(15) + 4 * (Math.PI - 2 * Math.Asin(0.25)), Inner(0).TotalLength, 6)
        End Sub

        <Fact>
        Public Sub Contour_IsClockwise_Sums_The_Turns()
            Dim C As New Contour
            C.Add(New PathSegment(Q(0, 0), Q(0, 10)))
            C.Add(New PathSegment(Q(0, 10), Q(10, 10)))
            C.Add(New PathSegment(Q(10, 10), Q(0, 0)))
            Assert.True(C.IsClockwise())
            Assert.False(HalfDisc().IsClockwise())
        End Sub

        <Fact>
        Public Sub Bogen_Teilen_Splits_By_Length()
            Dim B As New c_Bogen(P(0, 0), 10, 0, 90)
            Assert.Equal(5 * Math.PI, B.Länge, 9)
            Dim T As s_Teilbogen = B.Teilen(B.Länge / 3)
            Assert.Equal(B.Länge / 3, T.Before.Länge, 9)
            Assert.Equal(B.Länge * 2 / 3, T.Nach.Länge, 9)
            Assert.True(_Punkt.XY_Gleich(P(Math.Sqrt(75), 5), T.Before.P, 0.000001))
            Assert.True(_Punkt.XY_Gleich(P(10, 0), T.Zurück.P, 0.000001))
            Assert.True(T.Zurück.CW)
        End Sub

        <Fact>
        Public Sub PathSegment_CutWith_Line_And_Arc()
            Dim L As List(Of Point_XY.Point2D) = New PathSegment(Q(0, 0), Q(10, 10)).CutWith(New PathSegment(Q(0, 10), Q(10, 0)))
            Assert.Single(L)
            Assert.True(L(0) = Q(5, 5))
            Dim Arc As New PathSegment(Q(0, 0), 5, 0, 180)
            Dim A As List(Of Point_XY.Point2D) = New PathSegment(Q(-10, 3), Q(10, 3)).CutWith(Arc)
            Assert.Equal(2, A.Count)
            Assert.Equal(4, Math.Abs(A(0).X), 9)
            ' The circle's lower half is not part of the arc.
            Dim Below As New PathSegment(Q(-10, -3), Q(10, -3))
            Assert.Empty(Below.CutWith(Arc))
            Assert.Equal(3, Below.Abstand(Arc), 9)
        End Sub

        <Fact>
        Public Sub PathSegment_Split_Keeps_Path_Order()
            Dim Parts As List(Of PathSegment) = New PathSegment(Q(0, 0), 5, 0, 180).Split(New List(Of Point_XY.Point2D) From {Q(-5, 0), Q(0, 5), Q(3, -4)})
            ' The end point and a point off the arc do not cut it.
            Assert.Equal(2, Parts.Count)
            Assert.True(Parts(0).P_Last = Parts(1).P_First)
            Assert.Equal(5 * Math.PI / 2, Parts(1).Length, 9)
        End Sub

        <Fact>
        Public Sub Point2D_Equality_Compares_Both_Coordinates()
            Assert.False(Q(1, 2) = Q(1, 3))
        End Sub

        <Fact>
        Public Sub SpatialIndex_Finds_Nearest_Distances()
            Dim Segs As New List(Of PathSegment)
            For J As Integer = 0 To 99
                Segs.Add(New PathSegment(Q(J, 0), Q(J + 1, 0)))
            Next
            Dim Probe As New PathSegment(Q(20, 5), Q(30, 2))
            Dim SI As New SpatialIndex(Segs, New List(Of PathSegment) From {Probe})
            Assert.True(SI.Get_Cells().Count > 1)
            Assert.Equal(3, SI.Get_Closest(Q(50.5, 3)), 9)
            ' Above the threshold the true distance comes back; below it, the first hit under it.
            Assert.Equal(2, SI.Abstand(Probe, 1.5), 9)
            Assert.True(SI.Abstand(Probe, 2.5) < 2.5)
        End Sub

        <Fact>
        Public Sub Bogenkontur_Round_Trip_Through_BinaryFile()
            Dim B As New _Bogenkontur(P(0, 0))
            B.Add(P(10, 0))
            B.Add(P(10, 10), P(10, 5), True)
            Dim F As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".bin")
            B.OS(New BinaryFile(F, False, False, False, True), True, False)
            Dim R As New _Bogenkontur(New BinaryFile(F, True, False, False, True), True, False)
            IO.File.Delete(F)
            Assert.Equal(2, R.Count)
            Assert.Equal(B.Länge, R.Länge, 9)
            Assert.True(R.L(1).B AndAlso R.L(1).CW)
            Assert.Equal(B.Umdrehen.Startrichtung, R.Umdrehen.Startrichtung, 9)
        End Sub
    End Class
End Namespace
