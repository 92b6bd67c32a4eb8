Imports Xunit
Imports Calleza

Namespace Tests
    Public Class MachiningTests

        Private Shared Function P(X As Double, Y As Double) As _Punkt.Point4D
            Return New _Punkt.Point4D(X, Y)
        End Function
        ''' <summary>Counter-clockwise closed rectangle.</summary>
        Private Shared Function Rect(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double) As Contour2
            Return New Contour2({P(X1, Y1), P(X2, Y1), P(X2, Y2), P(X1, Y2), P(X1, Y1)})
        End Function
        Private Shared Function Kreis(X As Double, Y As Double, D As Double) As Contour2
            Dim K As New Contour2
            For I = 0 To 72 : K.Add(P(X + D / 2 * Math.Cos(I * Math.PI / 36), Y + D / 2 * Math.Sin(I * Math.PI / 36))) : Next
            Return K
        End Function
        ''' <summary>A 6 mm and a 4 mm tool, the default post-processor, an 18 mm workpiece, no items.</summary>
        Private Shared Sub Start()
            If EH Is Nothing Then EH = New c_Units()
            If Tool_Init.TP.Count = 0 Then Init_TP()
            PM = ProcessingMode.DXF
            Einstellungen.Sicherheitshöhe = 5 : Einstellungen.Z0_Unten = False
            Nullpunkt = New _Punkt.Point4D(0, 0, 0, 0)
            Programming.Simulating = False
            PP = New PostProcessor
            PP.Open("", IO_funktionen.Get_Res_Str("PP_Default"), False)
            TLS = New c_Tools
            For Each D In {6, 4}
                Dim T As New ToolRecord("Mill " & D, TLS.Items.Count + 1)
                T.Base_PS.Items(ToolProperty.Diameter).Number = D
                TLS.Items.Add(T)
            Next
            TLS.Tool = "Mill 6"
            Gcode = New c_Gcode(True)
            Gcode.Workpiece_Thickness = 18
            OBJ.Items.Clear()
        End Sub
        ''' <summary>Shortest distance from Q to the segments of the paths.</summary>
        Private Shared Function Abstand(L As IEnumerable(Of Contour2), Q As _Punkt.Point4D) As Double
            Dim D = Double.MaxValue
            For Each K In L
                For I = 0 To K.Count - 2 : D = Math.Min(D, _Linie.A2D(K.Line_Old(I), Q)) : Next
                If K.Count = 1 Then D = Math.Min(D, _Punkt.Distance2D(K.First, Q))
            Next
            Return D
        End Function

        <Fact>
        Public Sub Pocket_With_Island_Keeps_Off_The_Island_And_Covers_The_Area()
            Start()
            Dim Basis As New MachiningItem(SelectionKind.Hole, Rect(0, 0, 40, 40))
            Dim Insel As New MachiningItem(SelectionKind.Part, Rect(15, 15, 25, 25))
            OBJ.Items.AddRange({Basis, Insel})
            OBJ.Insel()
            Assert.True(Basis.Räumen)
            Assert.Equal(0, Insel.Is_Insel_Of)
            Dim Wege = Basis.ClearingSet.RKS(0).PW.Concat(Basis.ClearingSet.RKS(0).PK).ToList
            Dim Island = Rect(15, 15, 25, 25)
            For Each K In Wege
                Dim KI = K.Interpolationskontur(0.5, 0, False, False)
                For Each Q In KI.Points.Take(KI.Count)
                    Assert.False(Island.Is_Inside(Q))
                    Assert.True(Island.Abstand(Q, Double.MaxValue) > 2.99)
                Next
            Next
            For XI = 1 To 39
                For YI = 1 To 39
                    Dim Q = P(XI, YI)
                    If Island.Is_Inside(Q) Then Continue For
                    Assert.True(Abstand(Wege, Q) <= 3.01, "not covered: " & XI & "," & YI)
                Next
            Next
        End Sub

        <Fact>
        Public Sub Profile_Path_Is_Offset_By_The_Tool_Radius_On_The_Cutting_Side()
            Start()
            Dim Teil As New MachiningItem(SelectionKind.Part, Rect(0, 0, 20, 20))
            Dim Loch As New MachiningItem(SelectionKind.Hole, Rect(0, 0, 20, 20))
            Dim Quadrat = Rect(0, 0, 20, 20)
            For Each Q In Teil.OffsetContour.Points.Take(Teil.OffsetContour.Count)
                Assert.False(Quadrat.Is_Inside(Q))
                Assert.Equal(3, Quadrat.Abstand(Q, Double.MaxValue), 2)
            Next
            For Each Q In Loch.OffsetContour.Points.Take(Loch.OffsetContour.Count)
                Assert.True(Quadrat.Is_Inside(Q))
                Assert.Equal(3, Quadrat.Abstand(Q, Double.MaxValue), 2)
            Next
        End Sub

        <Fact>
        Public Sub A_Tab_Splits_The_Path_Into_A_Cut_And_A_Tab_Piece()
            Start()
            Dim Teil As New MachiningItem(SelectionKind.Part, Rect(0, 0, 40, 20))
            Dim Länge = Teil.OffsetContour.Länge
            Teil.Add_Anbindung(P(20, -3))
            Assert.Equal(2, Teil.RoughSegments.Count)
            ' The tab spans its length plus the tool diameter.
            Assert.True(Math.Abs(Teil.TabLength + 6 - Teil.RoughSegments(1).Länge) < 0.2)
            Assert.True(Math.Abs(Länge - Teil.RoughSegments(0).Länge - Teil.RoughSegments(1).Länge) < 0.2)
        End Sub

        <Fact>
        Public Sub A_Mitre_Item_Programs_Through_The_Item_List()
            Start()
            Dim O As New MachiningItem(SelectionKind.Gehrung, New Contour2(New _Linie.Segment2(P(0, 0), P(100, 0))), False)
            O.Gehrung = New _Gehrung(O, False, 18, 20, 10, 0, 3, 1, 0.1, 0.5, 0)
            OBJ.Items.Add(O)
            OBJ.Prog()
            Assert.True(Gcode.Code.Count > 10)
            ' The selection is restored after the run.
            Assert.True(O.Selected)
        End Sub

        <Fact>
        Public Sub A_Circular_Pocket_Is_Finished_With_Its_Own_Finish_Tool()
            Start()
            Dim O As New MachiningItem(SelectionKind.Circular_Pocket, New Contour2(P(0, 0)), True, 20)
            O.ToolFinish = "Mill 4"
            O.Tiefe_Soll = 2
            OBJ.Items.Add(O)
            OBJ.Prog()
            Assert.Equal("Mill 4", Gcode.Line_L.Text)
        End Sub

        <Fact>
        Public Sub Auto_Detect_Finds_Drills_And_Circular_Pockets_By_Diameter()
            Start()
            Dim L As New List(Of Contour2) From {Kreis(10, 10, 6), Kreis(30, 10, 6), Kreis(60, 10, 20), Kreis(90, 10, 100), Rect(0, 50, 20, 70)}
            Autosearch.Erkennen(L, True, True, True, False, False, False, False, False, False, False, 5.7, 6.3, 6.3, 60, False)
            Dim Bohr = OBJ.Filter(SelectionKind.Drill)
            Assert.Equal(2, Bohr.Count)
            Assert.Equal(10, Bohr(0).MainContour.First.X, 2)
            Assert.Equal(30, Bohr(1).MainContour.First.X, 2)
            Assert.Equal(20, OBJ.Filter(SelectionKind.Circular_Pocket).Single.Durchmesser, 2)
            ' The circle too large for a pocket and the rectangle are left to the contour rule.
            Assert.Equal(2, OBJ.Filter(SelectionKind.Part).Count)
        End Sub

        <Fact>
        Public Sub Deleting_An_Item_Keeps_The_Island_Links()
            Start()
            Dim Frei As New MachiningItem(SelectionKind.Drill, New Contour2(P(100, 100)))
            Dim Basis As New MachiningItem(SelectionKind.Hole, Rect(0, 0, 40, 40))
            Dim Insel As New MachiningItem(SelectionKind.Part, Rect(15, 15, 25, 25))
            OBJ.Items.AddRange({Frei, Basis, Insel})
            OBJ.Deselect_All() : Basis.Selected = True : Insel.Selected = True
            OBJ.Insel()
            OBJ.Deselect_All() : Frei.Selected = True
            OBJ.Del_SEL()
            Assert.Equal(0, Insel.Is_Insel_Of)
            Assert.Equal({1}, Basis.Inseln.ToArray)
            Assert.Same(Insel, Basis.List_Inseln(False).Single)
        End Sub

        <Fact>
        Public Sub Tracing_A_Carve_Gives_One_Outline_Around_Its_Width()
            Dim K As New Contour2({New _Punkt.Point4D(0, 0, 0, 1), New _Punkt.Point4D(10, 0, 0, 2)})
            Dim B As New BoundingBox(K, False)
            B.Check(New _Punkt.Point4D(-1, -2)) : B.Check(New _Punkt.Point4D(12, 2))
            Dim T As New TraceBitmap(B, 20, 1)
            T.Draw_Carve(K, 0)
            Dim L = T.Trace(True, True)
            Assert.Single(L)
            Dim R As New BoundingBox(L(0), True)
            Assert.True(Math.Abs(R.MinPoint.X + 1) < 0.1)
            Assert.True(Math.Abs(R.MaxPoint.X - 12) < 0.1)
            Assert.True(Math.Abs(R.MaxPoint.Y - 2) < 0.1)
        End Sub

    End Class
End Namespace
