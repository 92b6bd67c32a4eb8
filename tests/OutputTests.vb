Imports Xunit
Imports Calleza

Namespace Tests
    Public Class OutputTests

        ''' <summary>Two tools (3 and 6 mm, default feeds 1200/300 mm/min, 18000 rpm) and a post-processor preset.</summary>
        Private Shared Sub Neu(Preset As String)
            If EH Is Nothing Then EH = New c_Units()
            Init_TP()
            PM = ProcessingMode.DXF
            Einstellungen.Length_CNC = Unit2.mm : Einstellungen.Feed_CNC = Unit2.mm_min
            Einstellungen.Startstrategie = ZeroReference.Safe_First : Einstellungen.Endstrategie = ZeroReference.Above_Zero
            Einstellungen.Sicherheitshöhe = 5 : Einstellungen.Z0_Unten = False
            Nullpunkt = New _Punkt.Point4D(0, 0, 0, 0)
            Projekt_Namensvorschlag = "Test"
            Programming.Simulating = False
            PP = New PostProcessor
            PP.Open("", IO_funktionen.Get_Res_Str(Preset), False)
            TLS = New c_Tools
            TLS.Items.Add(New ToolRecord("Mill 3", 1))
            Dim T2 As New ToolRecord("Mill 6", 2)
            T2.Base_PS.Items(ToolProperty.Diameter).Number = 6
            TLS.Items.Add(T2)
            Gcode = New c_Gcode(True)
            Gcode.Sim_List.Add(New c_Simitem("Start", 0))
        End Sub

        ''' <summary>Two items as MachiningItem.Prog drives them: a profile with a line and an arc, a pocket line with the second tool.</summary>
        Private Shared Function Zwei_Objekte() As String()
            With Gcode
                .Object_Start("Mill 3", False, False, "Profile", 2, "(M00) A", False, True)
                .Anfahren(New _Punkt.Point4D(10, 0, 0, 0))
                .LinearMoveZ(2, False)
                .LinearMoveXY(New _Punkt.Point4D(20, 0, 0, 0))
                .ArcMove(New _Punkt.Point4D(20, 5, 0, 0), New _Punkt.Point4D(20, 10, 0, 0), False)
                .G00_Sicher()
                .Object_Start("Mill 6", False, False, "Pocket", 2, "B", False, True)
                .Anfahren(New _Punkt.Point4D(0, 10, 0, 0))
                .LinearMoveZ(1, False)
                .LinearMoveXY(New _Punkt.Point4D(0, 20, 0, 0))
                .G00_Sicher()
                .Prog_End()
            End With
            Return String.Join(vbCrLf, Gcode.Code).Split({vbCrLf}, StringSplitOptions.None)
        End Function

        <Fact>
        Public Sub Default_Preset_Writes_Two_Items_Line_By_Line()
            Neu("PP_Default")
            Dim L = Zwei_Objekte()
            Assert.Equal({"%", "(Test)", "(Mill 3)", "(Mill 6)"}, L.Take(4).ToArray)
            Assert.DoesNotContain("<", L(4))
            Assert.Equal({"G90 G17 G21", "M03 S18000"}, L.Skip(5).Take(2).ToArray)
            ' The first rapid knows no X/Y yet: only the safe height is written.
            Assert.StartsWith("G0 Z5.000", L(7))
            Assert.DoesNotContain("X", L(7))
            Assert.Equal({"(1: Profile A)", "M00",
                          "X10.000 Y0.000", "G1 Z-2.000 F300", "X20.000 F1200", "G3 Y10.000 I0.000 J5.000", "G0 Z5.000",
                          "(2: Pocket B)", "M05", "T2 M06 (Mill 6)", "M03 S18000",
                          "X0.000 Y10.000 Z5.000", "G1 Z-1.000 F300", "Y20.000 F1200", "G0 Z5.000", "Y0.000",
                          "M05", "M30", "%"}, L.Skip(8).ToArray)
        End Sub

        <Fact>
        Public Sub Mach3_Preset_Numbers_Lines_With_Four_Decimals_And_Repeated_Commands()
            Neu("PP_Mach3")
            Assert.Equal("tap", PP.Endung)
            Dim L = Zwei_Objekte()
            Assert.Equal("N10 (Test)", L(0))
            Dim Ohne_N = L.Select(Function(x) System.Text.RegularExpressions.Regex.Replace(x, "^N\d+ ", "")).ToList
            For Each Z In {"G00 X10.0000 Y0.0000", "G01 Z-2.0000 F300", "G01 X20.0000 F1200", "G03 Y10.0000 I0.0000 J5.0000", "T2 M06 (Mill 6)"}
                Assert.Contains(Z, Ohne_N)
            Next
            ' Numbers start at 10 and step by the N scale (10); the tool list keeps its line's number.
            Assert.StartsWith("N30 G90 G17", L.First(Function(x) x.Contains("G17")))
        End Sub

        <Fact>
        Public Sub Simulation_Splits_Length_Into_Rapid_And_Feed()
            Neu("PP_Default")
            Programming.Simulating = True
            Try
                With Gcode
                    .Object_Start("Mill 3", False, False, "Profile", 2, "A", False, True)
                    .Anfahren(New _Punkt.Point4D(10, 0, 0, 0))
                    .LinearMoveZ(2, False)
                    .LinearMoveXY(New _Punkt.Point4D(20, 0, 0, 0))
                    .G00_Sicher()
                    .Prog_End()
                End With
            Finally
                Programming.Simulating = False
            End Try
            Dim Eilgang As Double = 0, Vorschub As Double = 0
            For I = 1 To Gcode.Sim.Count - 1
                If Gcode.Sim(I).IsRapid Then Eilgang += Gcode.Sim(I - 1).Len Else Vorschub += Gcode.Sim(I - 1).Len
            Next
            Assert.Equal(37, Eilgang, 6)
            Assert.Equal(17, Vorschub, 6)
            Assert.Equal(54, Gcode.Prog_Length, 6)
            Assert.True(Gcode.Prog_Time > 0)
            ' The operation's entry points at its first simulation point; no move is written as text.
            Dim Op = Gcode.Sim_List.Last
            Assert.Equal(1, Op.Index)
            Assert.True(Gcode.Sim(Op.Index - 1).Location = New _Punkt.Point4D(0, 0, 5, 0))
            Assert.DoesNotContain(Gcode.Code, Function(x) x.Contains("X10"))
        End Sub

        <Fact>
        Public Sub Tool_Values_Follow_Type_And_Parameter_Set_Rules()
            Neu("PP_Default")
            Dim T = TLS.Get_TI("Mill 6")
            T.Base_PS.Items(ToolProperty.Type).Text = "Radius"
            T.Base_PS.Items(ToolProperty.R_Edge).Number = 4
            Assert.Equal(3, TLS.GetValueByName(ToolProperty.R_Edge, "Mill 6"))
            ' Depth to radius is the inverse of radius to depth.
            Assert.Equal(2, T_Z2R("Mill 6", T_R2Z("Mill 6", 2)), 6)
            T.Base_PS.Items(ToolProperty.Plunge_Angle).Number = 10
            T.Base_PS.Items(ToolProperty.Type).Text = "Bohrer"
            Assert.Equal(90, TLS.GetValueByName(ToolProperty.Plunge_Angle, "Mill 6"))
            ' A variant set inherits undefined values; a finishing value falls back to the plain one.
            T.PS_Add("Hart")
            T.Get_PS("Hart").Items(ToolProperty.Rpm).Number = 10000
            TLS.ActivePs = "Hart"
            Assert.Equal(10000, TLS.GetValueByName(ToolProperty.Rpm_F, "Mill 6"))
            Assert.Equal(20, TLS.GetValueByName(ToolProperty.F, "Mill 6"))
            Assert.Equal(6, TLS.GetValueByName(ToolProperty.Diameter, "Mill 6"))
            ' Without Z the depth per pass is one pass.
            PP.CoordZ.Enable = False
            Assert.Equal(10000, TLS.GetValueByName(ToolProperty.Dpp, "Mill 6"))
            Assert.Equal("---", TLS.GetString(ToolProperty.Dpp, "Mill 6"))
        End Sub

        <Fact>
        Public Sub Tool_List_Saved_Reloaded_Exported_And_Imported()
            Neu("PP_Default")
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
            TLS.Get_TI("Mill 6").Base_PS.Items(ToolProperty.Comment).Text = "a;b"
            TLS.Save(D & ".e12t")
            TLS = New c_Tools(Nothing, D & ".e12t")
            Assert.Equal({"Mill 3", "Mill 6"}, TLS.Items.Select(Function(x) x.Name).ToArray)
            Assert.Equal(6, TLS.GetValueByName(ToolProperty.Diameter, "Mill 6"))
            TLS.Export(D & ".csv")
            Dim Zeilen = IO.File.ReadAllLines(D & ".csv")
            Assert.StartsWith("Name;Paramset;Type;", Zeilen(0))
            Assert.StartsWith("Mill 6;;Normal;", Zeilen(2))
            TLS = New c_Tools
            TLS.Import(D & ".csv")
            Assert.Equal({"Mill 3", "Mill 6"}, TLS.Items.Select(Function(x) x.Name).ToArray)
            Assert.Equal(6, TLS.GetValueByName(ToolProperty.Diameter, "Mill 6"), 6)
            Assert.Equal(2, TLS.GetValueByName(ToolProperty.Number, "Mill 6"))
            Assert.Equal(20, TLS.GetValueByName(ToolProperty.F, "Mill 6"), 6)
            Assert.Equal("a;b", TLS.GetString(ToolProperty.Comment, "Mill 6"))
            For Each E In {".e12t", ".csv"}
                IO.File.Delete(D & E)
            Next
        End Sub

        <Fact>
        Public Sub Post_Processor_Dialog_Edits_Are_Saved_And_Reopened()
            Neu("PP_Default")
            Dim D = My.Forms.DLG_PP
            Dim Owner As New Windows.Forms.Form
            Owner.Show()
            D.Anzeigen(Owner, False, False)
            Windows.Forms.Application.DoEvents()
            Dim X = ControlFields.Find(D, "PP_EDT_Format_X")
            Assert.Equal("0.000", X.Text)
            X.Text = "0.0"
            ' Cancelling the program choice keeps the external postprocessor.
            Dim E = ControlFields.Find(D, "PP_EDT_Ext_PP")
            E.Text = "C:\pp.exe"
            Dim T As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
                                   For Each Form As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                       If Form.Modal Then T.Stop() : CType(Form.CancelButton, Windows.Forms.Button).PerformClick() : Exit For
                                   Next
                               End Sub
            T.Start()
            Global_Events.Send_Forward(New eInfo(Nothing, "PP_EDT_Ext_PP") With {.EVNT = UiEvent.M_Dn})
            Assert.Equal("C:\pp.exe", E.Text)
            D.Visible = False
            Assert.Equal("0.0", PP.CoordX.Format)
            Dim Datei = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
            Einstellungen.CAM_Setup_Changed = True
            PP.Save(Datei)
            PP = New PostProcessor
            PP.Open(Datei, "", False)
            IO.File.Delete(Datei)
            Assert.Equal("0.0", PP.CoordX.Format)
            Assert.Equal("<spindle off>" & vbCrLf & "M30" & vbCrLf & "%", PP.TXT_Prog_End)
            Assert.Equal({"G0", "G1", "G2", "G3"}, PP.Commands)
            Owner.Dispose()
        End Sub

        <Fact>
        Public Sub Tool_Edit_Dialog_Changes_The_Selected_Tool()
            Neu("PP_Default")
            TLS.Tool = "Mill 3"
            Dim T As New ToolEditDialog
            Dim Owner As New Windows.Forms.Form
            Owner.Show()
            T.Anzeigen(Owner, False, False)
            Windows.Forms.Application.DoEvents()
            Assert.Equal(3, T.TE_V_Diameter.Value, 6)
            Global_Events.Send_Change(New eInfo(T.TE_V_Diameter, 5, 3, ""))
            Global_Events.Send_Change(New eInfo(T.TE_B_T_Kugel, 0, 0, ""))
            ' A cutting speed of 300 m/min (5000 mm/s) at 5 mm gives the spindle speed.
            Global_Events.Send_Change(New eInfo(T.TE_SDR_Vc, 5000, 0, ""))
            Assert.Equal(5, TLS.GetValueByName(ToolProperty.Diameter, "Mill 3"), 6)
            Assert.Equal(ToolType.Kugel, TLS.GetToolType("Mill 3"))
            Assert.Equal(5000 * 60 / (Math.PI * 5), TLS.GetValueByName(ToolProperty.Rpm, "Mill 3"), 3)
            ' A locked tool only offers unlocking.
            Global_Events.Send_Change(New eInfo(T.TE_B_Locked, 0, 0, ""))
            Assert.True(TLS.Locked)
            Assert.False(T.TE_V_Diameter.Enabled)
            Assert.True(T.TE_B_Locked.Enabled)
            T.Visible = False
            Owner.Dispose()
        End Sub

    End Class
End Namespace
