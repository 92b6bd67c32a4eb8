' Update_Layout re-lays out the settings dialog for whichever page CS_TAB currently shows, chosen
' by the tab's name string. Each case lays out that page's panel with a Grid_Layout option string
' ("RS", sometimes with a Hide= row list or FIXED=), then fits the tab to the panel or controls.
' Nested tabs are fitted inside out. After the Select, every page goes through the same steps: the
' tab is placed at the origin and coloured, tagged controls are hidden, the form is resized and
' the screen position is adjusted.
Namespace Calleza
Partial Public Class CncSettingsDialog

    Inherits DialogForm

    Public Sub Update_Layout()
        ' Tagging runs before any page layout, and Hide_Tagged runs only after every page step has
        ' finished.
        ControlFields.Tag(Me)

        ' A tab name that matches no case gets no page layout, but the closing steps after the
        ' Select still run.
        Select Case CS_TAB.SEL_TAB

            Case "CS_TAB_Basics"
                ' Row numbers collect as comma-terminated entries; row 6 is always hidden. A
                ' non-Calleza, non-GRBL machine gives "6,17,18,19,".
                Dim Hide$ = ""

                Hide &= ("6,")
                If Not CncMachine.Firmware.Calleza_Original() Then Hide &= ("17,")
                If Not MachineTypeChecks.GRBL() Then Hide &= ("18,")
                If Not CncMachine.Firmware.Calleza_Original() Then Hide &= ("19,")

                ControlFields.Grid_Layout(CS_PNL_GE, "RS;Hide=" & Hide, Nothing)

                ' The Restore button follows the same Calleza_Original check that hides rows 17
                ' and 19.
                ControlFields.U(CS_BTN_Restore, -1, -1, -1, -1, Not CncMachine.Firmware.Calleza_Original(), TriState.UseDefault, Nothing, Nothing, "NONE")
                ' The hardware-programming button gets a fixed TriState.False in the slot where
                ' Restore gets its firmware-dependent value.
                ControlFields.U(CS_BTN_HW_Prog, -1, -1, -1, -1, TriState.False, TriState.UseDefault, Nothing, Nothing, "NONE")

                ' Uno and Mega share one info text, and the three GRBL boards share another. Any
                ' other board's key is built from its enum name, so a value named X looks up
                ' "CS_CT_Info_X".
                Select Case CncMachine.HardwareInfo.HW
                    Case Hardware.Uno, Hardware.Mega : CS_CT_Info._Doc = Ü("CS_CT_Info_Uno", Nothing)
                    Case Hardware.G_08, Hardware.G_PWM, Hardware.G_Safe : CS_CT_Info._Doc = Ü("CS_CT_Info_GRBL", Nothing)
                    Case Else : CS_CT_Info._Doc = Ü("CS_CT_Info_" & CncMachine.HardwareInfo.HW.ToString, Nothing)
                End Select

                ' Only this board gets the Bezugsquellen text appended to its info document.
                If CncMachine.HardwareInfo.HW = Hardware.RasPi_old_Pi Then
                    CS_CT_Info._Doc &= (Bezugsquellen())
                End If


                ' With an LPT adapter, the LPT panel sits one Rand() to the right of CS_PNL_GE,
                ' bottom-aligned with it. The info view shrinks so that info, margin and LPT panel
                ' together equal CS_PNL_GE's height: 400 − 150 − 8 gives 242.
                If CncMachine.Firmware.LPT_Adapter() Then
                    ControlFields.Grid_Layout(CS_pnl_LPT, "RS", Nothing)
                    ControlFields.U(CS_pnl_LPT, CS_PNL_GE.Right + ControlFields.Rand(), CS_PNL_GE.Bottom - CS_pnl_LPT.Height, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
                    ControlFields.U(CS_CT_Info, -1, -1, -1, CS_PNL_GE.Height - CS_pnl_LPT.Height - ControlFields.Rand(), TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

                Else
                    ' Without an adapter, the info view takes its suggested width plus the
                    ' scrollbar width and the full height of CS_PNL_GE.
                    ControlFields.U(CS_CT_Info, -1, -1, CS_CT_Info.Suggest_Width() + CS_CT_Info.SB.Width, CS_PNL_GE.Height, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                End If
                ' The tab is fitted to both controls, not just the grid panel.
                CS_TAB.Adjust_to_Controls(New Control() {CS_PNL_GE, CS_CT_Info})


            Case "CS_TAB_Spindle"
                ' Depending on RPM_SCA, the Hide list is either empty or row 10.
                ControlFields.Grid_Layout(CS_PNL_Spindle, "RS;Hide=" & SelectText(CncMachine.Firmware.RPM_SCA, "", "10"), Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Spindle)


            Case "CS_TAB_Inputs"

                ' The hidden rows come from the firmware input count offset by 2, with 17 as the
                ' second bound, so the visible input rows vary with INP_CNT.
                Dim Hide As String = Aufzählen(CncMachine.Firmware.INP_CNT + 2, 17, ",")

                ControlFields.Grid_Layout(CS_PNL_Inputs, "RS;Hide=" & Hide, Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Inputs)


            Case "CS_TAB_Sensors"
                Dim Tabs As String = ""
                ' ADC_CNT = 2 builds "CS_TAB_ID_ADC_01;CS_TAB_ID_ADC_02;". An ADC_CNT below 1 adds
                ' no ADC tabs, and the frequency tab is appended or not according to FRQ_Inp.
                For i = 1 To CncMachine.Firmware.ADC_CNT : Tabs &= ("CS_TAB_ID_ADC_" & i.ToString("00") & ";") : Next
                Tabs &= (SelectText(CncMachine.Firmware.FRQ_Inp, "CS_TAB_ID_Freq", ""))
                CS_TAB_Sensors.Tabs = Tabs

                ' The inner panel and inner tab are sized first, so the outer panel's client size
                ' and the outer tab see final dimensions.
                ControlFields.Grid_Layout(CS_PNL_Sensor, "RS", Nothing)
                CS_TAB_Sensors.Adjust_to_Panel(CS_PNL_Sensor)
                ControlFields.Adjust_ClientSize(CS_PNL_Sensors, False)
                CS_TAB.Adjust_to_Panel(CS_PNL_Sensors)


            Case "CS_TAB_Outputs"

                ' The output sub-tabs are capped at the machine's available outputs before the
                ' panel is laid out.
                CS_TAB_Outputs.Max_Tabs = CncMachine.Outputs_Available()
                CS_EDT_O_Hotkey.Set_Hotkey()

                ControlFields.Grid_Layout(CS_PNL_Outputs_I, "RS", Nothing)
                CS_TAB_Outputs.Adjust_to_Panel(CS_PNL_Outputs_I)
                ControlFields.Adjust_ClientSize(CS_PNL_Outputs_A, False)
                CS_TAB.Adjust_to_Panel(CS_PNL_Outputs_A)


            Case "CS_TAB_MMS"
                ControlFields.Grid_Layout(CS_PNL_MMS2, "RS", Nothing)
                CS_TAB_MMS.Adjust_to_Panel(CS_PNL_MMS2)
                ControlFields.Adjust_ClientSize(CS_PNL_MMS1, False)
                CS_TAB.Adjust_to_Panel(CS_PNL_MMS1)


            Case "CS_TAB_Homing"
                ControlFields.Grid_Layout(CS_PNL_Softlimits, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Softlimits)


            Case "CS_TAB_TC"
                ControlFields.Grid_Layout(CS_PNL_TC, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_TC)

            Case "CS_TAB_TLS"
                ControlFields.Grid_Layout(CS_PNL_TLS, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_TLS)


            Case "CS_TAB_TP"
                ControlFields.Grid_Layout(CS_PNL_Tastblock, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Tastblock)


            Case "CS_TAB_Keys"
                ' This is the only page whose layout options include FIXED=2.
                ControlFields.Grid_Layout(CS_PNL_Keys, "RS;FIXED=2", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Keys)

            Case "CS_TAB_Gamepad"
                ControlFields.Grid_Layout(CS_PNL_Gamepad, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Gamepad)


            Case "CS_TAB_Controls"
                ControlFields.Grid_Layout(CS_PNL_Controls, "RS", Nothing)
                ' The shared info view is reused here with another document, sized to the Controls
                ' panel's height.
                CS_CT_Info._Doc = Ü("CS_CT_Info_HR", Nothing)
                ControlFields.U(CS_CT_Info, -1, -1, CS_CT_Info.Suggest_Width() + CS_CT_Info.SB.Width, CS_PNL_Controls.Height, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                CS_TAB.Adjust_to_Controls(New Control() {CS_PNL_Controls, CS_CT_Info})


            Case "CS_TAB_Webcam"
                ControlFields.Grid_Layout(CS_PNL_Webcam, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Webcam)


            Case "CS_TAB_Makros"
                CS_EDT_M_Hotkey.Set_Hotkey()
                ControlFields.Grid_Layout(CS_PNL_Makros_I, "RS", Nothing)
                CS_TAB_Makros.Adjust_to_Panel(CS_PNL_Makros_I)
                ControlFields.Adjust_ClientSize(CS_PNL_Makros_A, False)
                CS_TAB.Adjust_to_Panel(CS_PNL_Makros_A)


            Case "CS_TAB_Misc"

                ControlFields.Grid_Layout(CS_PNL_Misc, "RS", Nothing)
                CS_TAB.Adjust_to_Panel(CS_PNL_Misc)

        End Select

        ControlFields.U(CS_TAB, 0, 0, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        ' The tab colour depends on whether the selected name matches Makros or Outputs.
        CS_TAB.Tabcolor = ContainsAny(CS_TAB.SEL_TAB, New String() {"CS_TAB_Makros", "CS_TAB_Outputs"}).SelectColor(Color.WhiteSmoke, Color.White)
        ControlFields.Hide_Tagged(Me)
        ' The form is resized only after tagged controls are hidden, so hidden controls do not
        ' affect the size.
        ControlFields.Adjust_ClientSize(Me, True)
        ' Screen adjustment comes last so that it works with the final client size.
        ControlFields.Adjust_Screen(Me)
    End Sub


End Class
End Namespace
