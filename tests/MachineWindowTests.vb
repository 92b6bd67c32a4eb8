Imports Xunit
Imports Calleza
Imports System.Windows.Forms
Imports Tests.ControllerTests

Namespace Tests
    ''' <summary>
    ''' The machine-control window (dlg_CNC) and its settings dialog against the stand-in board,
    ''' driven through the window's own handlers as a click raises them.
    ''' </summary>
    Public Class MachineWindowTests
        Private Shared Gezeigt As Boolean

        ''' <summary>The window connected to the stand-in: its first showing connects, as at start.</summary>
        Private Shared Function Fenster(D As Device) As CncDialog
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Globale_Variablen.CncMachine = New CncController With {.Port = D.Host}
            Dim W = Globale_Variablen.dlg_CNC
            Dim Erstes = Not Gezeigt
            Gezeigt = True : W.Show()
            If Not (Erstes AndAlso Warte(Function() Globale_Variablen.CncMachine.Active, 5)) Then Globale_Variablen.CncMachine.Init()
            W.Timer25Ms.Start() : W.Timer100Ms.Start() : W.TProgstart.Start()
            W.Starte_Aufgabe(ProbeMode.CNC, True)
            Return W
        End Function

        Private Shared Sub Schliessen(W As CncDialog)
            W.Timer25Ms.Stop() : W.Timer100Ms.Stop() : W.TProgstart.Stop()
            Disconnect(Globale_Variablen.CncMachine)
            W.Hide()
        End Sub

        ''' <summary>Pumps the window's messages until B holds or S seconds pass.</summary>
        Private Shared Function Warte(B As Func(Of Boolean), S As Double) As Boolean
            Dim T = Now
            While Not B() AndAlso (Now - T).TotalSeconds < S
                Application.DoEvents() : Threading.Thread.Sleep(5)
            End While
            Return B()
        End Function

        ''' <summary>
        ''' Pumps until the controller has read the board's status once more. The board answers it
        ''' after every frame sent before, so what the program sent has reached the board then.
        ''' </summary>
        Private Shared Sub Warte_Status(M As CncController)
            Dim F = GetType(CncController).GetField("State_T", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim T = Now
            Warte(Function() CDate(F.GetValue(M)) > T, 2)
        End Sub

        ''' <summary>A left click on a button, as the mouse gives it.</summary>
        Private Shared Sub Klick(C As Control)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
        End Sub

        <Fact>
        Public Sub Setup_Opens_And_Closing_It_Connects_To_The_Port_Chosen_There()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine, S = Globale_Variablen.dlg_CS
                Try
                    Disconnect(M) : M.Port = ""
                    Klick(W.CNC_BTN_Setup)
                    Assert.True(S.Visible)
                    Assert.True(S.t_Update.Enabled)
                    ControlFields.S(S.CS_LST_Ports, D.Host, False)
                    S.Hide()
                    Assert.Equal(D.Host, M.Port)
                    Assert.True(M.Active)
                Finally
                    ' Disposed here, so that no finalizer lays out its owner after the test run.
                    S.Hide() : S.Dispose() : Schliessen(W)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub The_Keys_Page_Shows_Each_Key_Field_Beside_Its_Label_On_One_Line()
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Globale_Variablen.CncMachine = New CncController With {.Port = ""}
            Dim S = Globale_Variablen.dlg_CS
            Try
                S.Show()
                ' As a click on the page's tab does.
                S.CS_TAB.SEL_TAB = "CS_TAB_Keys"
                Global_Events.Send_Change(New eInfo(S.CS_TAB) With {.TXT = S.CS_TAB.SEL_TAB})
                Dim F = S.CS_EDT_Key_D_E, L = S.CS_LBL_Key_D_E
                Assert.True(F.Visible)
                Assert.True(F.Width >= F.NominalSize.Width * modul_paint.Scale)
                Assert.True(F.Left >= L.Right)
                Assert.True(L.Width >= L.Suggest_Width() AndAlso S.CS_LBL_Key_CNC_Start.Width >= S.CS_LBL_Key_CNC_Start.Suggest_Width())
            Finally
                S.Hide() : S.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub The_Tool_Button_Opens_The_Tool_Lists()
            Using D As New Device
                Dim W = Fenster(D)
                Try
                    Klick(W.CNC_BTN_TLM)
                    Assert.True(W.CNC_PNL_TLM.Visible)
                    ' A header and a row for each tool.
                    Assert.Equal(Globale_Variablen.CncMachine.ToolChanger.Tools.CNT + 1, W.ToolList.Count)
                Finally
                    W.Starte_Aufgabe(ProbeMode.CNC, True) : Schliessen(W)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Open_Without_A_Board_Reads_The_Program_In_The_Settings_Steps()
            GeometryTests.Mill_6() ' the file filter names the post-processor's extension
            Globale_Variablen.CncMachine = New CncController With {.Port = ""}
            Dim M = Globale_Variablen.CncMachine
            Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".nc")
            IO.File.WriteAllLines(F, {"G90 G21", "G0 X0 Y0 Z2", "G1 X4 Y-2 F3000"})
            Try
                FilesTests.Answer_File_Dialog(F)
                Klick(Globale_Variablen.dlg_CNC.CNC_BTN_Open)
                ' 4 mm at 3200 steps per 5 mm.
                Assert.Equal(2560.0, M.NcLines.Sum(Function(L) L.Delta.X))
            Finally
                IO.File.Delete(F)
            End Try
        End Sub

        <Fact>
        Public Sub Play_Runs_The_Open_Program_To_Its_End_Position()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".nc")
                IO.File.WriteAllLines(F, {"G90 G21", "G0 X0 Y0 Z2", "G1 Z-1 F3000", "G1 X4 Y-2", "G0 Z3", "M5"})
                Try
                    Assert.True(M.Active)
                    M.Open(F)
                    Klick(W.CNC_BTN_Play)
                    Assert.True(M.Req_Prog_Start)
                    Assert.True(Warte(Function() Not M.Req_Prog_Start AndAlso Not M.Modus(ControlMessage.Programm), 20))
                    ' X4 Y-2 Z3 at 3200 steps per 5 mm.
                    Warte_Status(M)
                    Assert.Equal("pos 2560 -1280 1920", D.Ask("pos"))
                    Assert.Equal(0, M.Aktuelle_Zeile)
                Finally
                    Schliessen(W)
                    IO.File.Delete(F)
                End Try
            End Using
        End Sub
        <Fact>
        Public Sub A_Position_Typed_Into_The_Y_Field_Sets_Y_Only()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Try
                    Dim X = M.Pos.X
                    Global_Events.Send_Change(New eInfo(W.CNC_EDT_Pos_Y, 0, 0, "5"))
                    Assert.Equal(CDbl(M.MM2S(5, Axis.AxisY)), CDbl(M.Pos.Y))
                    Assert.Equal(X, M.Pos.X)
                Finally
                    Schliessen(W)
                End Try
            End Using
        End Sub
        <Fact>
        Public Sub Each_Jog_Key_Moves_Its_Own_Way_At_Its_Own_Speed()
            m_Tastatur.KEYS_Init()
            m_Tastatur.KEYS_OS(New c_Setting("", True, IO_funktionen.Get_Res_Str("CNC_Keyboard_STD_NEW"), "", False, ""), "CNC")
            m_Tastatur.Hotkeys("S3") = "11"
            Dim M As New CncController
            Dim F = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim Richtung = Function(C As String)
                               Dim P = CType(GetType(CncController).GetMethod("KB_Dir", F).Invoke(M, {m_Tastatur.Hotkeys(C)}), _Punkt.Point4D)
                               Return P.X & " " & P.Y & " " & P.Z
                           End Function
            Try
                Assert.Equal("1 0 0", Richtung("D_E"))
                Assert.Equal("-1 1 0", Richtung("D_NW"))
                Assert.Equal("0 0 -1", Richtung("D_DN"))
                ' Ctrl held with a direction key picks the third feed level.
                Assert.Equal(2, GetType(CncController).GetMethod("KB_Feed", F).Invoke(M, {"11+27"}))
            Finally
                m_Tastatur.Hotkeys.Remove("S3")
            End Try
        End Sub

        <Fact>
        Public Sub An_Output_Button_Switches_Its_Output()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Try
                    Dim Vorher = D.Ask("out")
                    Klick(W.Controls("CNC_BTN_O_0"))
                    Assert.True(M.OUT_ON(0))
                    Warte_Status(M)
                    Assert.NotEqual(Vorher, D.Ask("out"))
                Finally
                    Schliessen(W)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Circle_Levelling_With_Fewer_Than_Three_Probe_Points_Takes_The_Diameter()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Try
                    M.ProbePoints.Add(New PointPair(M.Pos.MillimeterValue, New _Punkt.Point4D(1, 0, 0, 0)))
                    W.LevelDiameterUpDown.Value = 2 : W.CNC_UD_LVL_XY.Value = 1 : W.CNC_UD_LVL_Z.Value = 0.1 : W.CNC_UD_LVL_DPP.Value = 0.1
                    Klick(W.CNC_BTN_LVL_C)
                    Assert.True(M.LevelCrosswise)
                    Assert.Equal(1.0, M.LevelStartPoint.R, 3)
                Finally
                    M.ProbePoints.Clear()
                    Schliessen(W)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Setting_Saved_And_Reopened_Comes_Back_Into_Dialog_And_Machine()
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            ' The port as read from a settings file without one.
            Globale_Variablen.CncMachine = New CncController With {.Port = ""}
            Dim M = Globale_Variablen.CncMachine
            Dim S = Globale_Variablen.dlg_CS
            Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
            Try
                S.RW_Config(False)
                ' A field's change reaches the machine through the dialog's handler, the tool
                ' changer's too, whose settings come after the sensor's list fields.
                S.CS_UD_Max_Feed_Z.Value = 12.5 : S.CS_UD_ATC_Z_Clear.Value = 33
                Global_Events.Send_Change(New eInfo(S.CS_UD_Max_Feed_Z, 12.5, 0, ""))
                Assert.Equal(12.5, M.Fmax.Z)
                Assert.Equal(33.0, M.ToolChanger.Z_Clear)
                ' Save and Open, below their file dialogs.
                M.OS_Settings(F, False)
                S.CS_UD_Max_Feed_Z.Value = 7 : S.CS_UD_ATC_Z_Clear.Value = 8
                Global_Events.Send_Change(New eInfo(S.CS_UD_Max_Feed_Z, 7, 0, ""))
                Assert.Equal(7.0, M.Fmax.Z)
                S.Open_and_Explain(F, "", "")
                Assert.Equal(12.5, M.Fmax.Z)
                Assert.Equal(33.0, M.ToolChanger.Z_Clear)
                Assert.Equal(12.5, S.CS_UD_Max_Feed_Z.Value)
                Assert.Equal(33.0, S.CS_UD_ATC_Z_Clear.Value)
            Finally
                IO.File.Delete(F)
            End Try
        End Sub

        <Fact>
        Public Sub Loading_A_Tool_Puts_The_Spindle_Tool_Away_And_Takes_The_New_One()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Try
                    ' A magazine at the back: places 10 mm apart from X10 Y20 Z0, tool 2 in place 2.
                    With M.ToolChanger
                        .EN = True : .Pos = New _Punkt.Point4D(10, 20, 0, 0) : .Spacing = 10 : .XY_In_Out = 5
                        .Z_Clear = 10 : .Z_Lift = 5 : .Z_Approach = 5 : .Clamp_Delay = 0
                        .Tools(1).Length = 25 : .Tools(2).Length = 30
                        .Tool = 1 : .Change_Socket(1, 2)
                    End With
                    ' The tool list row picks tool 2, the load button changes to it.
                    Global_Events.Send_Change(New eInfo(W.ToolList, UiEvent.M_L_Click) With {.Tag_I = 2})
                    Klick(W.CNC_BTN_Load_Spindle)
                    Assert.Equal(2.0, M.ToolChanger.Tool)
                    Assert.Equal(1.0, M.ToolChanger.Sockets(0).Tool)
                    Assert.Equal(-1.0, M.ToolChanger.Sockets(1).Tool)
                    ' Out of place 2 toward the front, up at the clear height.
                    Assert.Equal(New _Punkt.Point4D(20, 15, 10, 0), M.Abs_Pos.MillimeterValue)
                    Assert.Equal("pos " & M.Pos.X & " " & M.Pos.Y & " " & M.Pos.Z, D.Ask("pos"))
                Finally
                    Schliessen(W)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Tool_Measure_Touches_The_Plate_And_Sets_Z_To_Its_Height()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Try
                    M.Inputs.InputTypes(3) = InputType.Probe_TLS
                    M.ToolSetter.Height = 1.5 : M.ToolSetter.Back_Off = 2
                    ' With travel limits the probe goes down at most to the machine's Z 0, 3 mm below.
                    M.REF.TravelLimitEnabled = True : M.Abs.Z = M.MM2S(3, Axis.AxisZ)
                    ' The plate's top 1 mm below the start.
                    D.Ask("plate -640 3", False)
                    Klick(W.CNC_BTN_Längensensor)
                    ' The board stops within a step batch below the plate, then backs off by 2 mm.
                    Dim Z = CInt(D.Ask("pos").Split(" "c)(3))
                    Assert.InRange(Z, -640 - 100 + 1280, -640 + 1280)
                    ' Z is the plate height at the touch, plus the back off.
                    Assert.Equal(M.MM2S(3.5, Axis.AxisZ), CInt(M.Pos.Z))
                Finally
                    Schliessen(W)
                End Try
            End Using
        End Sub
    End Class
End Namespace
