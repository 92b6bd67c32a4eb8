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
            Assert.Equal(40 + 2 * Math.PI, K.Länge, 1)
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
        Public Sub Loose_Lines_Are_Joined_Into_A_Closed_Contour()
            ' A square of four separate lines, two of them drawn backwards, one end 0.002 off; and a stray line.
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".dxf")
            Dim Zeilen As New List(Of String) From {"0", "SECTION", "2", "ENTITIES"}
            For Each L In {"0 0 10 0", "10 10 10 0", "10 10 0 10", "0 10 0 0.002", "50 50 60 60"}
                Dim V = L.Split(" "c)
                Zeilen.AddRange({"0", "LINE", "8", "0", "10", V(0), "20", V(1), "11", V(2), "21", V(3)})
            Next
            Zeilen.AddRange({"0", "ENDSEC", "0", "EOF"})
            IO.File.WriteAllText(D, String.Join(vbLf, Zeilen) & vbLf)
            If EH Is Nothing Then EH = New c_Units()
            Einstellungen.Length_DXF = Unit2.mm
            modul_paint.Screen.Suppress = True
            Dim Old_Typ = Konturtyp
            Try
                Konturtyp = SelectionKind.Part
                Dim DRW As New DxfDrawing(Nothing)
                DRW.Import(D)
                Automatik.AM_Reset()
                Automatik.Automatik(DRW, P(10, 5), False)
                Assert.True(Vorschau.Is_Closed(0.01))
                Assert.Equal(40, Vorschau.Länge, 2)
                For Each Ecke In {P(0, 0), P(10, 0), P(10, 10), P(0, 10)}
                    Assert.Contains(Vorschau.Points.Take(Vorschau.Count), Function(Q) _Punkt.XY_Gleich(Q, Ecke, 0.01))
                Next
                Assert.Equal(1, Enumerable.Range(0, DRW.C_Lines).Count(Function(I) Not DRW.Lines(I).Used))
            Finally
                Konturtyp = Old_Typ
                Vorschau = New Contour2
                IO.File.Delete(D)
            End Try
        End Sub

        ''' <summary>The default post-processor, one 6 mm tool, climb milling, no items.</summary>
        Friend Shared Sub Mill_6()
            If EH Is Nothing Then EH = New c_Units()
            If PP Is Nothing Then PP = New PostProcessor : PP.Open("", IO_funktionen.Get_Res_Str("PP_Default"), False)
            If Tool_Init.TP.Count = 0 Then Init_TP()
            PM = ProcessingMode.DXF
            Einstellungen.Gleichlauf = True
            TLS = New c_Tools
            Dim T As New ToolRecord("Mill 6", 1)
            T.Base_PS.Items(ToolProperty.Diameter).Number = 6
            TLS.Items.Add(T)
            TLS.Tool = "Mill 6"
            OBJ.Items.Clear()
        End Sub

        <Fact>
        Public Sub Profile_Of_A_Finished_Item_With_Tabs_And_Lead_In()
            FilesTests.Start_Writer()
            Mill_6()
            OBJ.Fertig(New Contour2({P(0, 0), P(40, 0), P(40, 20), P(0, 20), P(0, 0)}), SelectionKind.Part, True)
            Dim O = OBJ.Items.Single
            Assert.Equal(120 + 6 * Math.PI, O.OffsetContour.Länge, 1)
            ' Two tabs: cut, tab, cut, tab; each tab spans its length and the tool diameter, centred on its point.
            O.Add_Anbindung(P(20, -3)) : O.Add_Anbindung(P(20, 23))
            Assert.Equal(4, O.RoughSegments.Count)
            Dim H = (O.TabLength + 6) / 2
            For Each I In {1, 3}
                Dim Y = If(O.RoughSegments(I).First.Y < 10, -3, 23)
                Dim Xs = {O.RoughSegments(I).First.X, O.RoughSegments(I).Last.X}
                Assert.Equal(20 - H, Xs.Min, 2) : Assert.Equal(20 + H, Xs.Max, 2)
                Assert.Equal(Y, O.RoughSegments(I).Last.Y, 3)
            Next
            ' A lead-in instead: one full loop starting at the tab point, entered from outside.
            O.Reset_Anbindungen()
            O.Add_Anbindung(P(20, -3), 5)
            Assert.True(O.Has_Anfahrpunkt)
            Assert.True(_Punkt.XY_Gleich(P(20, -8), O.Anfahrpunkt.First, 0.001))
            Assert.Single(O.RoughSegments)
            Assert.True(_Punkt.XY_Gleich(P(20, -3), O.RoughSegments(0).First, 0.001))
            Assert.True(_Punkt.XY_Gleich(P(20, -3), O.RoughSegments(0).Last, 0.001))
            OBJ.Items.Clear()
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
