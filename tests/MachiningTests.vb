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
            modul_paint.Screen.Suppress = True
            CurrentMode = MachiningOperation.None
            OBJ.Items.Clear()
        End Sub
        ''' <summary>A drawing of the contours, as dlg_Inlay.Create_Positive exports them.</summary>
        Private Shared Sub Zeichnung(ParamArray K() As Contour2)
            DXF = New DxfDrawing(Nothing)
            For Each X In K : X.ExportDxf() : Next
            DXF.Tidy_Up(True, True)
        End Sub
        ''' <summary>A tool of the given type, diameter and depth per pass, added to the list.</summary>
        Private Shared Function Werkzeug(Name As String, Typ As String, D As Double, DPP As Double) As ToolRecord
            Dim T As New ToolRecord(Name, TLS.Items.Count + 1)
            T.Base_PS.Items(ToolProperty.Type).Text = Typ
            T.Base_PS.Items(ToolProperty.Diameter).Number = D
            T.Base_PS.Items(ToolProperty.Dpp).Number = DPP
            T.Base_PS.Items(ToolProperty.Dpp_D).Number = DPP
            TLS.Items.Add(T)
            Return T
        End Function
        ''' <summary>Runs the item list as the program does; returns the feed moves as (start, end) with Z as depth.</summary>
        Private Shared Function Schnitte() As List(Of _Linie.Segment2)
            Gcode = New c_Gcode(True)
            Gcode.Workpiece_Thickness = 18
            OBJ.Prog()
            Dim L As New List(Of _Linie.Segment2)
            For I = 1 To Gcode.Sim.Count - 1
                If Gcode.Sim(I).IsRapid Then Continue For
                Dim A = Gcode.Sim(I - 1).Location, B = Gcode.Sim(I).Location
                L.Add(New _Linie.Segment2(New _Punkt.Point4D(A.X, A.Y, -A.Z, 0), New _Punkt.Point4D(B.X, B.Y, -B.Z, 0)))
            Next
            Return L
        End Function
        ''' <summary>Depths (rounded to 0.01) of the moves that run level in Z and move in XY.</summary>
        Private Shared Function Ebenen(L As List(Of _Linie.Segment2)) As Double()
            Return L.Where(Function(s) Math.Abs(s.Start.Z - s.End.Z) < 0.001 AndAlso _Linie.L2D(s) > 0.001).Select(Function(s) Math.Round(s.End.Z, 2)).Distinct.OrderBy(Function(z) z).ToArray
        End Function

        <Fact>
        Public Sub Pocket_With_Island_Is_Cut_In_Depth_Steps_Around_The_Island()
            Start()
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Dpp).Number = 2
            Dim Basis As New MachiningItem(SelectionKind.Hole, Rect(0, 0, 40, 40), Tiefe:=5)
            Dim Insel As New MachiningItem(SelectionKind.Part, Rect(15, 15, 25, 25))
            OBJ.Items.AddRange({Basis, Insel})
            OBJ.Insel()
            Assert.True(Basis.Räumen)
            Assert.Equal(0, Insel.Is_Insel_Of)
            Dim L = Schnitte()
            Assert.Equal({2.0, 4.0, 5.0}, Ebenen(L))
            Dim Island = Rect(15, 15, 25, 25)
            For Each S In L
                For Each Q In {S.Start, S.End, _Linie.Mitte(S)}
                    Assert.False(Island.Is_Inside(Q))
                    Assert.True(Island.Abstand(Q, Double.MaxValue) > 2.99)
                    Assert.InRange(Q.X, 2.99, 37.01) : Assert.InRange(Q.Y, 2.99, 37.01)
                Next
            Next
            ' The floor is covered: every point off the island lies within the tool radius of a pass at full depth.
            Dim Boden = L.Where(Function(s) Math.Abs(s.Start.Z - 5) < 0.001 AndAlso Math.Abs(s.End.Z - 5) < 0.001).ToList
            For XI = 1 To 39
                For YI = 1 To 39
                    Dim Q = P(XI, YI)
                    If Island.Is_Inside(Q) Then Continue For
                    Assert.True(Boden.Min(Function(s) _Linie.A2D(s, Q)) <= 3.01, "not covered: " & XI & "," & YI)
                Next
            Next
            ' A hole narrower than the tool is marked too tight.
            Assert.True(New MachiningItem(SelectionKind.Hole, Rect(0, 0, 5, 5)).Too_Tight)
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

        <Fact>
        Public Sub V_Carve_Of_A_Typed_Letter_Stays_In_Its_Outline_As_Deep_As_It_Is_Wide()
            Start()
            ' A 90° V-bit: depth equals the radius it cuts.
            Werkzeug("V 90", "Gravur", 10, 1).Base_PS.Items(ToolProperty.Angle).Number = 90
            TLS.Tool = "V 90"
            DXF = New DxfDrawing(Nothing) : DXF.Tidy_Up(False, True)
            Schrift = New _Schrift(False)
            Dim T As New c_Text With {.Style = CutSide.Carve_Inside, .Tiefe = 10}
            T.Contour = New Contour2({P(0, 0), P(100, 0)})
            T.Text.Add(New _Char("L", New _Font("DejaVu Sans", False, False, False), 20))
            Call New c_Arranger().Arrange(T)
            Text_Convert(T, False, False)
            Dim K = T.Text(0).Contours(0)
            Dim L = Schnitte()
            Dim Breite = 0.0
            For Each S In L
                Dim A = K.Abstand(S.End, Double.MaxValue)
                Assert.True(K.Is_Inside(S.End) OrElse A < 0.01, S.End.X & " " & S.End.Y)
                ' The V never cuts past the outline, and where it is deepest it touches it.
                Assert.True(A >= S.End.Z - 0.05)
                Breite = Math.Max(Breite, A)
            Next
            Assert.Equal(Breite, L.Max(Function(s) s.End.Z), 1)
            ' Passes of at most 1 below the previous one: the first pass stops at 1.
            Assert.Equal(1, L.First(Function(s) s.End.Z > 0.5).End.Z, 2)
            ' The depth asked for (10) is capped at 90% of the cone (radius 5).
            Assert.Equal(4.5, OBJ.Items(0).Carve_Tiefe(), 3)
        End Sub

        <Fact>
        Public Sub A_Carve_Of_A_Set_Width_Cuts_No_Wider()
            Start()
            DXF = New DxfDrawing(Nothing) : DXF.Tidy_Up(False, True)
            ' A square of 20 carved 16 wide: no point of the path reaches beyond a radius of 8.
            Dim PR As Contour2 = Nothing
            Assert.True(New c_Carve().Carve(Rect(0, 0, 20, 20), 16, 0.5, Nothing, False, PR).P_Max.R <= 8.001)
        End Sub

        <Fact>
        Public Sub Halfpipe_Pocket_Is_Roughed_In_Levels()
            Start()
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Dpp).Number = 2
            Zeichnung(Rect(0, 0, 40, 20))
            OBJ.Items.Add(New MachiningItem(SelectionKind.Hole, Rect(0, 0, 40, 20), Tiefe:=5) With {.Räumen = True, .Räumstrategie = PocketStrategy.Halfpipe})
            Assert.Contains(2.0, Ebenen(Schnitte()))
            ' Levels that run downwards, as on a bottom chamfer, end at the end too.
            Assert.Equal({-2.0, -4.0, -5.0}, New MachiningItem().Z_Levels(-5, -2).Select(Function(t) t.ZPosition).ToArray)
        End Sub

        <Fact>
        Public Sub Drilling_Pecks_Back_And_Retracts_Every_Second_Level()
            Start()
            Dim B = Werkzeug("Drill 6", "Bohrer", 6, 2)
            B.Base_PS.Items(ToolProperty.Peck).Number = 2
            OBJ.Items.Add(New MachiningItem(SelectionKind.Drill, New Contour2(P(10, 10)), Tiefe:=7, Tool:="Drill 6"))
            Dim L = Schnitte()
            Assert.All(L, Sub(s) Assert.True(_Punkt.Distance2D(s.End, P(10, 10)) < 0.001))
            ' Down 2, back off a tenth of the step (0.2), on to 4, retract, 6, back off, 7.
            Dim Z = L.Where(Function(s) Math.Abs(s.End.Z - s.Start.Z) > 0.001).Select(Function(s) Math.Round(s.End.Z, 2)).ToArray
            Assert.Equal({2, 1.8, 4, 6, 5.8, 7}, Z)
            Dim Ab = Gcode.Sim.FindIndex(Function(x) Math.Abs(x.Location.Z + 4) < 0.001)
            Dim Wieder = Gcode.Sim.FindIndex(Function(x) Math.Abs(x.Location.Z + 6) < 0.001)
            Assert.Contains(Gcode.Sim.Skip(Ab).Take(Wieder - Ab), Function(x) x.IsRapid AndAlso x.Location.Z > 0)
        End Sub

        <Fact>
        Public Sub Inner_Thread_Widens_In_Passes_And_Rises_By_The_Pitch()
            Start()
            Dim G = Werkzeug("Thread", "Gewinde", 6, 0.5)
            With G.Base_PS
                .Items(ToolProperty.Pitch).Number = 1.5 : .Items(ToolProperty.TH_Starts).Number = 1 : .Items(ToolProperty.TH_Finish).Number = 0.2
                .Items(ToolProperty.IT_D1).Number = 8 : .Items(ToolProperty.IT_D2).Number = 10
            End With
            CurrentMode = MachiningOperation.Thread_IR
            Dim O As New MachiningItem(SelectionKind.Thread, New Contour2(P(0, 0)), Tiefe:=10.5, Tool:="Thread")
            CurrentMode = MachiningOperation.None
            OBJ.Items.Add(O)
            Dim L = Schnitte()
            ' Passes at 9, 9.8 and 10: the centre runs (D - 6) / 2 out.
            Dim Radien = L.Where(Function(s) s.End.Z < 10).Select(Function(s) Math.Round(_Punkt.Distance2D(s.End, P(0, 0)), 2)).Distinct.OrderBy(Function(r) r).ToArray
            Assert.Equal({1.5, 1.9, 2.0}, Radien)
            Assert.Equal(10.5, L.Max(Function(s) s.End.Z), 3)
            Assert.Equal(-0.5, L.Min(Function(s) s.End.Z), 3)
            ' Each turn rises by the pitch.
            For Each S In L.Where(Function(x) x.Start.Z - x.End.Z > 0.0001)
                Dim W = Math.Abs(Winkelfunktionen.Winkel(P(0, 0), S.End) - Winkelfunktionen.Winkel(P(0, 0), S.Start))
                If W > 180 Then W = 360 - W
                Assert.Equal(W * 1.5 / 360, S.Start.Z - S.End.Z, 2)
            Next
        End Sub

        <Fact>
        Public Sub Mitre_Cuts_A_45_Degree_Face_And_Side_A_Teeth()
            Start()
            Dim O As New MachiningItem(SelectionKind.Gehrung, New Contour2(New _Linie.Segment2(P(0, 0), P(100, 0))), False, Tool:="Mill 6")
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Dpp).Number = 3
            O.Gehrung = New _Gehrung(O, False, 18, 20, 10, 0, 3, 1, 0.1, 0.5, 0)
            OBJ.Items.Add(O)
            Dim L = Schnitte()
            Assert.True(O.Selected)
            ' Only the cut-off goes through the board; the face is taken in steps of 3 down to 18 - 3.
            Assert.Equal(18, L.Max(Function(s) s.End.Z), 3)
            For Each Z In {3.0, 6.0, 9.0, 12.0, 15.0} : Assert.Contains(Z, Ebenen(L)) : Next
            ' 3 teeth of 20 from X 20: side A pockets the first and the third.
            Dim Zahn = Function(X As Double) (X >= 19.89 AndAlso X <= 40.11) OrElse (X >= 59.89 AndAlso X <= 80.11)
            For Each S In L
                Dim Q = S.End, DY = Q.Y + 3
                If Q.Z > 15.01 OrElse Zahn(Q.X) Then Continue For
                ' Elsewhere the cutter edge stays on the 45° face: across the board no further than 18 - depth.
                Assert.True(DY <= 18 - Q.Z + 0.51, Q.X & " " & Q.Y & " " & Q.Z)
            Next
            Assert.Contains(L, Function(s) s.End.X > 25 AndAlso s.End.X < 35 AndAlso s.End.Z > 14)
            Assert.DoesNotContain(L, Function(s) s.End.X > 45 AndAlso s.End.X < 55 AndAlso s.End.Z > 14 AndAlso s.End.Z < 15.01)
            ' On 101 the margins are 20.5: the relief cuts stand there, not rounded to 20 and 80.
            OBJ.Items.Clear()
            O = New MachiningItem(SelectionKind.Gehrung, New Contour2(New _Linie.Segment2(P(0, 0), P(101, 0))), False, Tool:="Mill 6")
            O.Gehrung = New _Gehrung(O, False, 18, 20, 10, 0, 3, 1, 0.1, 0.5, 0)
            OBJ.Items.Add(O)
            L = Schnitte()
            For Each X In {20.5, 80.5} : Assert.Contains(L, Function(s) Math.Abs(s.Start.X - X) < 0.001 AndAlso Math.Abs(s.End.X - X) < 0.001) : Next
        End Sub

        <Fact>
        Public Sub Dowel_Slot_In_Levels_Then_The_Hole_As_A_Helix()
            Start()
            DowelSettings.Tool_Pocket = "Mill 6" : DowelSettings.Tool_Top = "Mill 4"
            DowelSettings.PocketLength = 30 : DowelSettings.PocketDepth = 10 : DowelSettings.DrillPosition = 9 : DowelSettings.DrillDiameter = 8
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Dpp).Number = 3
            TLS.Get_TI("Mill 4").Base_PS.Items(ToolProperty.Dpp).Number = 3
            ' As dlg_Dowel sets it: on the longest edge of a part, (0, 0)-(100, 0).
            Dim Teil As New MachiningItem(SelectionKind.Part, New Contour2({P(0, 0), P(100, 0), P(90, 40), P(10, 40), P(0, 0)}))
            Dim Kante = Teil.MainContour.Longest_Line
            Dim O As New MachiningItem(SelectionKind.Dowel, New Contour2(Kante), False, Tool:="Mill 6")
            O.Dowel = New _Dowel().Copy(O)
            OBJ.Items.Add(O)
            Dim L = Schnitte()
            ' The slot lies in the part, 9 in from the edge.
            Dim Mitte = P(50, 9)
            Dim Nut = L.Where(Function(s) Math.Abs(s.End.Y - 9) < 0.001 AndAlso Math.Abs(s.Start.Y - 9) < 0.001).ToList
            Assert.Equal({3.0, 6.0, 9.0, 10.0}, Ebenen(Nut))
            Assert.Equal(38, Nut.Min(Function(s) s.End.X), 3)
            Assert.Equal(62, Nut.Max(Function(s) s.End.X), 3)
            ' The hole: a 4 tool on a circle of 8 runs its centre 2 out, down to the slot depth.
            Dim Loch = L.Where(Function(s) Math.Abs(_Punkt.Distance2D(s.End, Mitte) - 2) < 0.01 AndAlso s.End.Z > 0).ToList
            Assert.NotEmpty(Loch)
            Assert.Equal(10, Loch.Max(Function(s) s.End.Z), 3)
            Assert.All(L, Sub(s) Assert.True(s.End.Z <= 10.001))
            ' A hole no wider than its tool is plunged at the centre instead.
            Start()
            DowelSettings.DrillDiameter = 4
            O = New MachiningItem(SelectionKind.Dowel, New Contour2(Kante), False, Tool:="Mill 6")
            O.Dowel = New _Dowel().Copy(O)
            OBJ.Items.Add(O)
            Assert.Contains(Schnitte(), Function(s) _Punkt.Distance2D(s.End, Mitte) < 0.001 AndAlso Math.Abs(s.End.Z - 10) < 0.001)
        End Sub

        ''' <summary>Carve items set up as dlg_Inlay.Update_Inlay sets them (depth 1.5; the negative deepened by it).</summary>
        Private Shared Sub Inlay_Einstellen(Negativ As Boolean)
            For Each O In OBJ.Filter(SelectionKind.Carve)
                O.ToolRough = "V 90" : O.Tiefe_Soll = 1.5 : O.Tiefe_Start = 0 : O.Carve_Is_Inlay = True
                If Negativ Then O.Carve_Deepen = 1.5
            Next
        End Sub

        <Fact>
        Public Sub Inlay_Negative_Is_Carved_Around_The_Mirrored_Positive_And_Deeper()
            Start()
            Werkzeug("V 90", "Gravur", 10, 1).Base_PS.Items(ToolProperty.Angle).Number = 90
            TLS.Tool = "V 90"
            Dim K As New Contour2({P(0, 0), P(20, 0), P(20, 4), P(4, 4), P(4, 30), P(0, 30), P(0, 0)})
            ' Positive, as Create_Positive leaves it: the letter carved inside, recalculated on its drawing.
            Zeichnung(K)
            OBJ.Items.Add(New MachiningItem(SelectionKind.Carve, K))
            Inlay_Einstellen(False)
            Dim Pos = Schnitte()
            Assert.Equal(1.5, Pos.Max(Function(s) s.End.Z), 2)
            Assert.All(Pos, Sub(s) Assert.True(K.Is_Inside(s.End) OrElse K.Abstand(s.End, Double.MaxValue) < 0.01))
            ' Negative, the steps of Create_Negative: mirrored, framed by twice the radius at the negative depth (3), items found again.
            Dim Rand = T_Z2R("V 90", 3) * 2
            Transform.P_Ref = DXF.Bereich.Mitte
            DXF = New DxfDrawing(Nothing)
            For Each O In OBJ.Filter(SelectionKind.Carve) : O.MainContour.ExportDxf() : Next
            OBJ.Select_All() : OBJ.Del_SEL()
            DXF.Select_All()
            DXF.Scale_Mirror_Selected(-1, 1)
            DXF.Tidy_Up(True, True)
            DXF.Bereich.Add_Rand(Rand)
            For Each L In DXF.Bereich.Box : DXF.Add_Line(L, 0, True, -1) : Next
            DXF.Tidy_Up(True, True)
            Autosearch.Autosearch(False, False, False, False, False, False, True, False, False, False, 0, 0, 0, 0, False)
            Inlay_Einstellen(True)
            Dim Neg = Schnitte()
            Dim M = K.Mirror(-1, 1, New _Punkt.Point4D(10, 15))
            Dim Rahmen = Rect(-6, -6, 26, 36)
            ' Carved between the frame and the mirrored letter, 1.5 deeper, the V still off both walls.
            Assert.Equal(3, Neg.Max(Function(s) s.End.Z), 2)
            For Each S In Neg
                Dim Q = S.End
                Assert.False(M.Is_Inside(Q) AndAlso M.Abstand(Q, Double.MaxValue) > 0.01, Q.X & " " & Q.Y)
                Assert.True(Rahmen.Is_Inside(Q) OrElse Rahmen.Abstand(Q, Double.MaxValue) < 0.01, Q.X & " " & Q.Y)
                Assert.True(Math.Min(M.Abstand(Q, Double.MaxValue), Rahmen.Abstand(Q, Double.MaxValue)) >= Q.Z - 1.5 - 0.05)
            Next
        End Sub

        <Fact>
        Public Sub Overcut_Relieves_Only_The_Inner_Corner_Of_A_Part()
            Start()
            ' An L: one inner corner at (20, 20), five outer ones.
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Dpp).Number = 1.5
            Dim O As New MachiningItem(SelectionKind.Part, New Contour2({P(0, 0), P(40, 0), P(40, 20), P(20, 20), P(20, 40), P(0, 40), P(0, 0)}), Tiefe:=3)
            OBJ.Items.Add(O)
            OBJ.Deselect_All() : O.Selected = True
            Dim Ecke = P(20, 20)
            Dim Vorher = O.OffsetContour.Points.Take(O.OffsetContour.Count).Min(Function(q) _Punkt.Distance2D(q, Ecke))
            Using D As New dlg_Overcut
                D.OC_LST_Typ.Set_Index(0) : D.OC_UD_Angle.Value = 90 : D.OC_UD_Tolerance.Value = 1 : D.OC_UD_Length.Value = 10
                D.Autofreifräsen(False)
            End Using
            Assert.Equal(1, O.Freifräspunkte.Count)
            Assert.Equal(3 * Math.Sqrt(2), Vorher, 2)
            ' The tool now reaches into the corner: its centre comes to one radius from it.
            Dim L = Schnitte()
            Assert.Equal(3, L.Where(Function(s) s.End.Z > 0).Min(Function(s) _Punkt.Distance2D(s.End, Ecke)), 2)
            Assert.Equal(3, L.Max(Function(s) s.End.Z), 3)
            Assert.Contains(1.5, Ebenen(L))
        End Sub

        <Fact>
        Public Sub Turned_Part_Is_Roughed_In_Levels_Outside_Its_Profile()
            Start()
            ' Half profile of a cylinder, radius 5 and 10 high, and a flat 6 cutter above it.
            Zeichnung(Rect(0, 0, 5, 10), Rect(0, 20, 3, 40))
            Dim R As New c_Rotationskörper
            Assert.True(R.Valid)
            Assert.Equal(10, R.Tiefe, 3)
            R.Aktualisieren(0.5, 0, 2, 1, 0, 12, 10, 0)
            R.RoughToolName = "Mill 6"
            Gcode = New c_Gcode(True)
            R.Prog_Schruppen()
            Dim Pt = Gcode.Sim.Where(Function(x) Not x.IsRapid AndAlso -x.Location.Z > 0.01).Select(Function(x) x.Location).ToList
            Assert.NotEmpty(Pt)
            ' The cutter (radius 3) keeps the allowance of 0.5 to the part (radius 5) and stays within R_Max.
            Assert.All(Pt, Sub(q) Assert.InRange(_Punkt.Distance2D(q, P(0, 0)), 8.49, 12.01))
            ' Levels 2 apart, from 2 to 8.
            Assert.Equal({2.0, 4.0, 6.0, 8.0}, Pt.Select(Function(q) Math.Round(-q.Z, 2)).Where(Function(z) Math.Abs(z - Math.Round(z)) < 0.001 AndAlso CInt(z) Mod 2 = 0).Distinct.OrderBy(Function(z) z).ToArray)
            ' Finishing follows the profile down to the part's height, outside the part.
            R.FinishToolName = "Mill 6" : R.Stepover_F = 1
            Gcode = New c_Gcode(True)
            R.Prog_Schlichten()
            Dim Fi = Gcode.Sim.Where(Function(x) Not x.IsRapid).Select(Function(x) x.Location).ToList
            Assert.InRange(Fi.Max(Function(q) -q.Z), 9.99, 10.01)
            Assert.DoesNotContain(Fi, Function(q) _Punkt.Distance2D(q, P(0, 0)) < 5.49 AndAlso -q.Z > 0.01)
            ' A drawing with an open contour gives no part.
            Zeichnung(New Contour2({P(0, 0), P(5, 0), P(5, 10)}))
            Assert.False(New c_Rotationskörper().Valid)
            ' Neither does a drawing whose lines are all switched off.
            Zeichnung(Rect(0, 0, 5, 10), Rect(0, 20, 3, 40))
            For I = 0 To DXF.C_Lines - 1 : DXF.Lines(I).Aktiv = False : Next
            Assert.False(New c_Rotationskörper().Valid)
        End Sub

    End Class
End Namespace
