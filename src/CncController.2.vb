' Drives a CNC controller: leveling passes over an area, digital outputs and spindle control with
' lock delays between them, motor enable pins, and EEPROM configuration plus a board test and
' calibration routine. Spindle and output switching share SPINDLE_ON, OUT_ON and the off
' timestamps, so each side waits out the other's lock time before it starts. Commands reach the
' board as Spindleconfig byte packets over USB or as pin writes through IO_Bit, and Firmware flags
' such as DB64 and LPT_Adapter choose the layout. EEPROM data moves between a 512-byte buffer and
' Firmware fields, with a two-byte checksum at offset 510.
Namespace Calleza
Partial Public Class CncController
    'get current position in mm, according to machine coordinates
    Public Pos As _Punkt.Point4D
    ''' <summary>
    ''' Percentage applied to Rpm before PWM conversion; for example, Rpm 10000 with SpeedOverride
    ''' 50 sends the duty for 5000.
    ''' </summary>
    Public SpeedOverride As Double

    ''' <summary>
    ''' Last leveling area and mode, stored so that a later Level call can reuse them instead of its
    ''' arguments.
    ''' </summary>
    Public LevelStartPoint As _Punkt.Point4D
    Public LevelEndPoint As _Punkt.Point4D
    Public LevelCrosswise As Boolean
    Public LVL_Running As Boolean

    ''' <summary>
    ''' Mills an area in passes of depth DPP until the total depth Z_LO is removed. C selects a
    ''' circle of radius P.R around P; otherwise it selects the rectangle spanned by P and Q. Z is
    ''' re-zeroed after each pass, so every pass steps down by the same relative amount.
    ''' </summary>
    Public Sub Level(P As _Punkt.Point4D, Q As _Punkt.Point4D, C As Boolean)
        ' The result of ReadInverseAndSet on LVL_Running decides the direction: either the
        ' arguments are stored, or they are replaced by the stored area and mode.
        If ReadInverseAndSet(LVL_Running) Then
            LevelStartPoint = P
            LevelEndPoint = Q
            LevelCrosswise = C
        Else
            P = LevelStartPoint
            Q = LevelEndPoint
            C = LevelCrosswise
        End If

        ' The whole run happens only while the Leveling lock is held. The buttons are restored
        ' after Unlock, even when no segments were produced.
        If Lock(ControlMessage.Leveling) Then
            With CNC_WND
                'Buttons Aktivieren
                .CNC_BTN_LVL_LP.Aktiv = False
                .CNC_BTN_LVL_R.Aktiv = True
                .CNC_BTN_LVL_C.Aktiv = True
                .Hauptlayout()

                Dim Z_LO As Double = .CNC_UD_LVL_Z.Value
                Dim XY_LO As Double = .CNC_UD_LVL_XY.Value
                Dim DPP As Double = .CNC_UD_LVL_DPP.Value

                Dim L As List(Of _Linie.Segment2) = New List(Of _Linie.Segment2)
                'Linie berechnen
                If C Then 'Kreis
                    ' The offsets stay half a step inside the radius, so X / P.R stays below 1 in
                    ' magnitude for Asin. Each chord links the points for angles 180 − Asin(X/R)
                    ' and Asin(X/R) at distance P.R from P.
                    For Each X As Double In Verteilen(-P.R + XY_LO / 2, P.R - XY_LO / 2, XY_LO, True, True)
                        L.Add(New _Linie.Segment2(SL_Adjust(_Punkt.Winkel_Abstand(P, 180 - Asin(X / P.R), P.R)), SL_Adjust(_Punkt.Winkel_Abstand(P, Asin(X / P.R), P.R))))
                    Next
                End If
                If C = False Then  'Linie
                    ' The bounding box orders the corners, so P and Q may be given in any order.
                    ' Each row spans the full X width at one Y value.
                    Dim MM As BoundingBox = New BoundingBox({P, Q})
                    For Each Y As Double In Verteilen(MM.MinPoint.Y, MM.MaxPoint.Y, XY_LO, True, True)
                        L.Add(New _Linie.Segment2(SL_Adjust(New _Punkt.Point4D(MM.MinPoint.X, Y, 0, 0)), SL_Adjust(New _Punkt.Point4D(MM.MaxPoint.X, Y, 0, 0))))
                    Next
                End If
                If L.Count > 0 Then
                    Spindle_SET(True)
                    Do
                        ' If the last segment is closer to the current position than the first,
                        ' the list is reversed, so the pass starts at the nearer end.
                        If _Linie.A2D(L.First, Pos.MillimeterValue) > _Linie.A2D(L.Last, Pos.MillimeterValue) Then L.Reverse()

                        Dim S As _Linie.Segment2 = _Linie.Anfahroptimieren(L.First, Pos.MillimeterValue)

                        ' Only a far start point (beyond Ramp_Jump_Near) causes a lift to Z 1 and
                        ' a travel move. Nearby starts plunge in place.
                        If _Punkt.Distance2D(Pos.MillimeterValue, S.Start) > Ramp_Jump_Near Then
                            MoveAbsolute(1, Axis.AxisZ)
                            MoveAbsolute(S.Start, Double.MinValue, Feed) 'Anfahren oberste Linie
                        End If

                        'Z - Abfahren
                        MoveRelativeMm(-Pos.MillimeterValue.Z - Min(Z_LO, DPP), Axis.AxisZ, Feed / 2)
                        ' Example: Z_LO 1.2 and DPP 0.5 give passes of 0.5, 0.5 and 0.2, because
                        ' Min limits the last cut. Z_LO then goes 0.7, 0.2, −0.3, and the loop
                        ' ends.
                        Z_LO -= DPP

                        'Linien abfahren
                        For Each Seg As _Linie.Segment2 In L
                            ' Each segment may be flipped to start at its end nearer the tool, so
                            ' consecutive rows run back and forth.
                            Seg = _Linie.Anfahroptimieren(Seg, Pos.MillimeterValue)
                            MoveAbsolute(Seg.Start, Double.MinValue, Feed)
                            MoveAbsolute(Seg.End, Double.MinValue, Feed)
                            If EscapePressed Then Exit For
                        Next
                        If EscapePressed Then Exit Do

                        ' Making the current depth the new Z zero means the next pass's move to
                        ' −Min(Z_LO, DPP) is relative to the surface just cut.
                        Set_Pos_MM(Axis.AxisZ, 0)

                    Loop Until Z_LO <= 0 OrElse .CNC_BTN_LVL_LP.Aktiv
                    ' On an escape while State.E is not set, the lock is released, EscapePressed
                    ' is cleared and the lock is taken again before the final lift and spindle
                    ' stop run.
                    If EscapePressed AndAlso Not State.E Then
                        Unlock()
                        EscapePressed = False
                        Lock(ControlMessage.Leveling)
                    End If
                    MoveRelativeMm(1, Axis.AxisZ)

                    Spindle_SET(False)
                End If


                Unlock()

                .CNC_BTN_LVL_R.Aktiv = False
                .CNC_BTN_LVL_C.Aktiv = False
                .CNC_BTN_LVL_LP.Aktiv = False
                .Hauptlayout()
            End With

        End If
    End Sub


    'Zeiten einstellen
    Private Sub Reset_Lock_Times()
        'Output lock reset
        For I As Integer = 0 To 15
            ' Backdating every off time by 60 seconds makes lock waits computed from them start
            ' out as already elapsed, unless a lock time exceeds that.
            OUT_OFF_TIME(I) = Now.AddSeconds(-60)
        Next
        ' Same backdating for the spindle, so an output enabled right after start does not wait
        ' for a spindle lock.
        SPINDLE_OFF_TIME = Now.AddSeconds(-60) 'wenn beim start spindle aus: Startvorgang!!!
    End Sub

    ''' <summary>
    ''' Counts T down while showing it as "0.0s" in a message, polling every 100 ms. Pressing
    ''' CNC_START again or the gamepad Start button sets EscapePressed and ends the wait early. T ≤
    ''' 0 returns at once without a message.
    ''' </summary>
    Private Sub Wait_With_MSG(MSG As String, T As Double)
        If T > 0 Then
            Dim L As Boolean
            ' L holds the hotkey state captured here, so HOTK_Re_Pressed can tell a new press
            ' apart from the key already being held.
            HOTK_Re_pressed_Init("CNC_START", L)
            Do While T.Pre_Dec(Ramp_Jump_Near) > 0
                CNC_MSG(MSG, {Microsoft.VisualBasic.Format(T, "0.0s")}, ResetState.Manual)
                CMD_Wait_ms(100)
                If HOTK_Re_Pressed("CNC_START", L) Then EscapePressed = True
                If Not Game_Pad Is Nothing AndAlso Game_Pad.Start_BTN_Pressed Then EscapePressed = True
                If EscapePressed Then Exit Do
            Loop
            CNC_MSG_CLR(MSG)
        End If
    End Sub

    'Neuen wert mit Delay setzen
    Public Sub Toggle_Output(I As Integer, L As Boolean)
        ' Passes L through, so a toggle taken with L set also runs under the Output lock.
        OUT_SET(I, Not OUT_ON(I), L)
    End Sub

    ''' <summary>
    ''' Last state written to each output, indexed 0..15. OUT_SET writes it, and Spindle_SET and
    ''' Can_Start_Spindle read it.
    ''' </summary>
    Public OUT_ON() As Boolean
    ''' <summary>
    ''' Time each output last went from on to off. Spindle_SET subtracts the elapsed seconds from
    ''' the output's Spindle_Lock time.
    ''' </summary>
    Public OUT_OFF_TIME() As Date

    ''' <summary>
    ''' Sets one output pin. Exec false skips everything. L true wraps the change in the Output lock
    ''' and releases it afterwards. The target is an LPT pin when Firmware.LPT_Adapter is set, and
    ''' otherwise a port and bit taken from Firmware.OUT_PRT.
    ''' </summary>
    Public Sub OUT_SET(I As Integer, An As Boolean, Optional L As Boolean = False, Optional Exec As Boolean = True)
        If Exec AndAlso Not I.O_Range(0, 15) AndAlso I <= Firmware.OUT_PRT.CNT Then
            'Lock ausgang aktiv
            If OutputSettings.Spindle_Lock(I) > 0 AndAlso SPINDLE_ON Then
                CNC_MSG("Output_Locked", {OutputSettings.Name(I)}, ResetState.Lock)
                Exit Sub
            End If

            If L = False OrElse Lock(ControlMessage.Output) Then 'Manual
                Dim ALT As Boolean = OUT_ON(I)       'vorhergehenden wert speichern
                OUT_ON(I) = An 'Neuen wert setzen
                'Delay
                If An AndAlso OutputSettings.Spindle_Lock(I) > 0 AndAlso Not SPINDLE_ON Then Wait_With_MSG("Output_Lock", OutputSettings.Spindle_Lock(I) - Sekunden(SPINDLE_OFF_TIME))
                ' Only an on-to-off change stamps the off time, so repeated off commands do not
                ' restart the spindle's lock delay.
                If ALT AndAlso (Not An) Then OUT_OFF_TIME(I) = Now 'Startdelay

                If Firmware.LPT_Adapter Then
                    ' Unmapped LPT outputs fail Pin_OK and are skipped without writing.
                    Dim L1 As Integer = Lpt.LPT_OUTPUT(I)
                    If Lpt.Pin_OK(L1) Then IO_Bit(Lpt.Port_Register(L1, PortRegister.OUT), Lpt.PIN(L1), An)
                End If

                If Firmware.LPT_Adapter = False Then
                    ' On DB64 boards, the direction bit of the same pin is also written with An
                    ' before the output bit.
                    If Firmware.DB64 Then IO_Bit(PRT_REG(Firmware.OUT_PRT(I), PortRegister.DIR), S2I(Firmware.OUT_PRT(I)), An)
                    IO_Bit(PRT_REG(Firmware.OUT_PRT(I), PortRegister.OUT), S2I(Firmware.OUT_PRT(I)), An)
                End If

                If L Then Unlock()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts a speed into a 16-bit duty scaled to PWM_DAC_Max. In laser mode Speed is a
    ''' percentage: 50 gives 50 / 100 × 65535. Otherwise Speed is clamped to the RPM range and
    ''' passed through Anteil with the RPM and PWM limits before the same percentage scaling.
    ''' </summary>
    Public Function RpmToPwm(Speed As Double, DAC As Boolean) As HexCodec.ByteSplitter
        Dim R As New HexCodec.ByteSplitter()

        If Lasermode Then
            R.U16 = Speed / 100 * PWM_DAC_Max(DAC)
        Else
            Speed = Clamp(Speed, FmSettings.RPM_Min, FmSettings.RPM_Max)
            R.U16 = Anteil(Speed, FmSettings.RPM_Min, FmSettings.RPM_Max, FmSettings.PWM_Min, FmSettings.PWM_Max) / 100 * PWM_DAC_Max(DAC)
        End If
        Return R
    End Function

    ''' <summary>
    ''' Refuses to start the spindle when tool 1 is the probe and is loaded, or when any output with
    ''' a spindle lock time is on. The first blocking output found is the one named in the message.
    ''' </summary>
    Public Function Can_Start_Spindle() As Boolean
        If ToolChanger.T1_Is_Probe AndAlso ToolChanger.Tool = 1 Then
            CNC_MSG("3D_Probe_Spindle_Abort",, ResetState.Lock)
            Return False
        Else
            For I As Integer = 0 To Outputs_Available() - 1
                If OutputSettings.Spindle_Lock(I) > 0 AndAlso OUT_ON(I) Then
                    CNC_MSG("Spindle_Locked", {OutputSettings.Name(I)}, ResetState.Lock)
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Switches the spindle and optionally sets Rpm. Speed −1 keeps the current Rpm. L takes the
    ''' Spindel lock. Wait_On and Wait_Off add FmSettings.Delay after a start or a stop. Turning off
    ''' never passes through Can_Start_Spindle.
    ''' </summary>
    Public Sub Spindle_SET(An As Boolean, Optional Speed As Double = -1, Optional Wait_On As Boolean = True, Optional L As Boolean = False, Optional Wait_Off As Boolean = False)
        ' When Is_Schleppmesser is set, every call becomes a stop.
        If Me.Is_Schleppmesser Then An = False

        If An = False OrElse Can_Start_Spindle() Then 'Lockzeit abwarten
            If L = False OrElse Lock(ControlMessage.Spindel) Then
                Dim ALT As Boolean = SPINDLE_ON 'vorhergehenden wert speichern

                SPINDLE_ON = An

                ' On an off-to-on change, waits for each lock output that is off until its
                ' Spindle_Lock time since OUT_OFF_TIME has passed. The waits run one after
                ' another.
                If An AndAlso ALT = False Then
                    For I As Integer = 0 To Outputs_Available() - 1
                        If OutputSettings.Spindle_Lock(I) > 0 AndAlso OUT_ON(I) = False Then
                            Wait_With_MSG("Spindle_Lock", OutputSettings.Spindle_Lock(I) - Sekunden(OUT_OFF_TIME(I)))
                        End If
                    Next
                End If


                ' Staying on at the same speed skips the spin-up delay, because only a change
                ' needs settling.
                If Speed = Me.Rpm OrElse Speed = -1 Then
                    If ALT Then Wait_On = False 'kein warten beim überspringen auf die Selben Drehzahl
                End If

                If Speed <> -1 Then Me.Rpm = Clamp(Speed, FmSettings.RPM_Min, FmSettings.RPM_Max)

                ' Both values come from the same override-scaled Rpm: one with the plain 65535
                ' range for PWM, the other with the DAC range, which may be calibrated.
                Dim PWM As HexCodec.ByteSplitter = RpmToPwm(Me.Rpm * SpeedOverride / 100, False)
                Dim DAC As HexCodec.ByteSplitter = RpmToPwm(Me.Rpm * SpeedOverride / 100, True)


                If Firmware.DB64 Then
                    ' Firmware 12000 and later takes the DAC low byte, DAC high byte, PWM high
                    ' byte and the on flag. Older DB64 firmware gets the PWM low and high bytes
                    ' and the flag. Off sends zeros in every value byte.
                    If FW_Version >= 12000 Then
                        USB.Send(New Byte() {CMD.Spindleconfig, CByte(SelectInt(An, DAC.B08, 0)), CByte(SelectInt(An, DAC.B16, 0)), CByte(SelectInt(An, PWM.B16, 0)), CByte(SelectInt(An, 1, 0))})
                    Else
                        USB.Send(New Byte() {CMD.Spindleconfig, CByte(SelectInt(An, PWM.B08, 0)), CByte(SelectInt(An, PWM.B16, 0)), CByte(SelectInt(An, 1, 0))})
                    End If
                End If

                ' Boards other than DB64 receive only the PWM high byte and the flag.
                If Firmware.DB64 = False Then USB.Send(New Byte() {CMD.Spindleconfig, CByte(SelectInt(An, PWM.B16, 0)), CByte(SelectInt(An, 1, 0))})

                'Debounce
                If ALT AndAlso An = False Then SPINDLE_OFF_TIME = Now 'Lockzeit setzen

                MMS_SET(False)

                If (Wait_On AndAlso An) OrElse (Wait_Off AndAlso (Not An)) Then Wait_With_MSG("RPM_change", FmSettings.Delay)

                If L Then Unlock()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Full scale for a duty value. A calibrated DAC uses (RPM_Cal + Rpm10VCalibration), clamped to
    ''' 0..1023 and shifted left by 6. For example, the default 671 with calibration 0 gives 42944.
    ''' Every other case gives 65535.
    ''' </summary>
    Private Function PWM_DAC_Max(DAC As Boolean) As UInteger
        If DAC Then
            If Firmware.RPM_SCA Then
                Return Clamp(CInt(Firmware.RPM_Cal + FmSettings.Rpm10VCalibration), 0, 1023) << 6
            Else
                Return 65535
            End If
        ElseIf DAC = False Then
            Return 65535
        End If
    End Function

    ''' <summary>
    ''' Sends P percent as raw duty. It bypasses Can_Start_Spindle, the lock waits, Rpm and
    ''' SpeedOverride, and marks the spindle as on.
    ''' </summary>
    Public Sub Set_PWM(P As Double)
        Dim PWM As New HexCodec.ByteSplitter(P / 100 * PWM_DAC_Max(False))
        Dim DAC As New HexCodec.ByteSplitter(P / 100 * PWM_DAC_Max(True))

        If Firmware.DB64 Then
            If FW_Version >= 12000 Then
                USB.Send(New Byte() {CMD.Spindleconfig, DAC.B08, DAC.B16, PWM.B16, 1})
            Else
                USB.Send(New Byte() {CMD.Spindleconfig, PWM.B08, PWM.B16, 1})
            End If
        End If
        If Firmware.DB64 = False Then USB.Send(New Byte() {CMD.Spindleconfig, PWM.B16, 1})

        SPINDLE_ON = True 'Skip Beschleunigung
    End Sub


    Public ENA_Output_Used, ENA_Output_INV As Boolean

    ''' <summary>
    ''' Drives the motor enable pins when ENA_Output_Used is set or Force is true. The LPT path
    ''' writes each configured high-active pin with An and low-active pin with Not An, then returns
    ''' before ENA_Output_INV is applied.
    ''' </summary>
    Private Sub ENA_Output(An As Boolean, Optional Force As Boolean = False)
        If ENA_Output_Used OrElse Force Then
            If Firmware.LPT_Adapter Then
                With Lpt
                    For I As Integer = 0 To 2
                        If .Pin_OK(.LPT_ENA_H(I)) Then IO_Bit(.Port_Register(.LPT_ENA_H(I), PortRegister.OUT), .PIN(.LPT_ENA_H(I)), An)
                        If .Pin_OK(.LPT_ENA_L(I)) Then IO_Bit(.Port_Register(.LPT_ENA_L(I), PortRegister.OUT), .PIN(.LPT_ENA_L(I)), Not An)
                    Next
                End With
                Exit Sub
            End If

            ' The inversion applies only to the non-LPT paths below, which all write Not An.
            If ENA_Output_INV Then An = Not An

            ' Ramps boards write five fixed port bits. Other boards write the single pin named by
            ' Firmware.ENA_PRT.
            If MachineTypeChecks.Ramps Then
                IO_Bit(PRT_REG("D", PortRegister.OUT), 7, Not An)
                IO_Bit(PRT_REG("A", PortRegister.OUT), 2, Not An)
                IO_Bit(PRT_REG("C", PortRegister.OUT), 7, Not An)
                IO_Bit(PRT_REG("F", PortRegister.OUT), 2, Not An)
                IO_Bit(PRT_REG("K", PortRegister.OUT), 0, Not An)
            Else
                IO_Bit(PRT_REG(Firmware.ENA_PRT, PortRegister.OUT), S2I(Firmware.ENA_PRT), Not An)
            End If

        End If
    End Sub


    Public Function Outputs_Available() As Integer
        If Firmware.LPT_Adapter Then
            ' With the LPT adapter, the count is whichever is larger: the number of mapped LPT
            ' outputs (entries above −1) or Firmware.OUT_CNT.
            Return Max(Lpt.LPT_OUTPUT.Count(Function(x) x > -1), Firmware.OUT_CNT)
        Else
            Return Firmware.OUT_CNT
        End If
    End Function

    Public Function Output_Valid(I As Integer) As Boolean
        ' Valid indices run from 0 to Outputs_Available − 1.
        Return I_Range(I, 0, Outputs_Available() - 1)
    End Function

    ''' <summary>
    ''' SPINDLE_OFF_TIME is stamped on each on-to-off change of the spindle. OUT_SET measures an
    ''' output's lock wait from it.
    ''' </summary>
    Public SPINDLE_ON As Boolean, SPINDLE_OFF_TIME As Date 'debounce können niedrigere Drehzahlen eingestellt werden
    Private Is_Schleppmesser As Boolean

    'spindle / feed rate global speeichern
    'Feed wird Momentan nicht kontollien man könnte max,min werte zur laufzeit abrufen
    Public Feed As Double
    Public Rpm As Double

    Public FmSettings As SpindleSettings
    Public Sensors As SensorSettings
    Public OutputSettings As OutputSettings
    Public ToolChanger As AtcController
    Public Macros As MacroSettings

    Public HW_Target As HardwareTool
    Public HW_Test_COM As String


    Public Game_Pad As c_Gamepad

    Public USB As c_USB

#Region "TESTBOARD"
    ''' <summary>
    ''' Raw 512-byte image of the board EEPROM. Bytes 510 and 511 hold the checksum, and byte 0
    ''' holds the layout version.
    ''' </summary>
    Public EEProm() As Byte
    Public EepromCheckStatus As String
    Public FW_Version As Integer
    Private Checksum As Byte

    ''' <summary>
    ''' Runs only on DB64 boards. The status starts as "No Data" and is replaced by EEProm_Checksum.
    ''' A failed checksum or an unknown version byte leaves Firmware unchanged, while Sensors.Init
    ''' runs in every case.
    ''' </summary>
    Private Sub EEProm_Read()
        If Firmware.DB64 Then
            EepromCheckStatus = "[br]No Data![]"
            USB.Read(CMD.Get_EEProm, 512)
            EEProm = Array_Extensions.Copy(USB.B, 0, 512)
            If EEProm_Checksum(510) Then
                Select Case USB.B(0)
                    Case 1
                        EEProm_V1()
                    Case 2
                        EEProm_V2()
                End Select
            End If
            Sensors.Init()
        End If
    End Sub

    ''' <summary>
    ''' Version 1 layout at fixed byte offsets. Each ADC calibration value comes from four floats
    ''' per channel. A Voltage channel with HI equal to LO gets a ratio of 0.5, so its value is
    ''' 65535 × 0.5 / 4.096, about 8000.
    ''' </summary>
    Private Sub EEProm_V1()
        With Firmware
            .USB_ISO = EEProm(2) = 1
            .Autosquare = EEProm(3) = 1
            .Handwheel = EEProm(4) = 1
            .INP_CNT = Min(EEProm(5), CByte(16))
            .FRQ_Inp = EEProm(22) = 1
            .ADC_CNT = Min(EEProm(28), CByte(8))
            For I As Integer = 0 To 6
                .ADC_TYP(I + 1) = EEProm(39 + I) - 1
                Dim R1 As Double = ReadSingle(EEProm, 49 + I * 4)
                Dim R2 As Double = ReadSingle(EEProm, 89 + I * 4)
                Dim HI As Double = ReadSingle(EEProm, 129 + I * 4)
                Dim LO As Double = ReadSingle(EEProm, 169 + I * 4)
                Dim TEH As Double = HI / (HI + LO)
                ' RH is R2 in parallel with the HI + LO divider chain.
                Dim RH As Double = 1 / (1 / R2 + 1 / (HI + LO))
                Select Case .ADC_TYP(I + 1)
                    Case RegisterIndex.Resistance
                        .ADC_CAL(I + 1) = R1
                    Case RegisterIndex.Current2
                        .ADC_CAL(I + 1) = RH / 1000 * (65535 * TEH / 2.048)  'V tool=Vref/Rx*65535 'Reference ist noch etwa 20mV
                    Case RegisterIndex.Voltage
                        .ADC_CAL(I + 1) = 65535 * TEH / 4.096
                End Select
            Next

            .OUT_CNT = Min(EEProm(233), CByte(16))
            For I As Integer = 0 To 15
                .OUT_PRT(I) = ""
                ' A port byte of 1..7 becomes a letter from A, followed by the pin digit; for
                ' example, bytes 3 and 5 give "C5". Bytes outside the ranges leave the port empty.
                If EEProm(234 + I).In_Range(1, 7) AndAlso EEProm(254 + I).In_Range(0, 7) Then .OUT_PRT(I) = (Chr(Asc("A") + EEProm(234 + I) - 1)) & EEProm(254 + I)
            Next

            .MOT_Out = EEProm(334) <> 0
            .PWM_Out = EEProm(335) <> 0
            .RPM_Out = EEProm(337) <> 0
            .RPM_SCA = False
            .MMS_Out = EEProm(336) <> 0

        End With
    End Sub

    ''' <summary>
    ''' One routine both reads and writes version 2: R true loads Firmware fields from EEProm, and R
    ''' false fills the buffer from them. Either way, the checksum is then recomputed into bytes 510
    ''' and 511.
    ''' </summary>
    Public Sub EEProm_V2(Optional R As Boolean = True)
        With Firmware
            If R = False Then
                EEProm.Init(255, 54)
                ' Version byte 2 is the value that EEProm_Read uses to choose this layout.
                EEProm(0) = 2
            End If

            EEProm.RW_Bool(1, 0, .USB_ISO, R)
            EEProm.RW_Bool(1, 1, .Autosquare, R)
            EEProm.RW_Bool(1, 2, .Handwheel, R)
            EEProm.RW_Bool(1, 3, .MOT_Out, R)
            EEProm.RW_Bool(1, 4, .RPM_Out, R)
            EEProm.RW_Bool(1, 5, .RPM_SCA, R)
            EEProm.RW_Bool(1, 6, .PWM_Out, R)
            EEProm.RW_Bool(1, 7, .RUN_Out, R)
            EEProm.RW_Bool(1, 8, .MMS_Out, R)
            EEProm.RW_Bool(1, 9, .FRQ_Inp, R)
            EEProm.RW_Byte(3, .INP_CNT, R, 0, 16)
            For I As Integer = 0 To 15
                ' D carries the current polarity into RW_Bool and is converted back to INP_TYP
                ' afterwards, so the same loop serves both directions.
                Dim D As Boolean = .INP_TYP(I) = PinPolarity.PNP
                EEProm.RW_Bool(4, I, D, R)
                .INP_TYP(I) = SelectEnum(D, PinPolarity.PNP, PinPolarity.NPN)
            Next

            EEProm.RW_Byte(6, .OUT_CNT, R, 0, 16)
            For I As Integer = 0 To 15
                EEProm.RW_Port(7, .OUT_PRT(I), R, I)
            Next

            EEProm.RW_Byte(23, .ADC_CNT, R, 0, 7)
            For I As Integer = 1 To 7
                EEProm.RW_Byte(24, .ADC_CHN(I), R, 0, 255, I - 1)
                EEProm.RW_Byte(31, .ADC_TYP(I), R, 0, 255, I - 1)
                ' Calibration is stored as a 16-bit integer with a factor. For example, 1000 Ohm
                ' is stored as 10000. Current2 channels use a factor of 20 to keep more
                ' resolution.
                Dim M As Double = 10 'Bei setzen: # x10 bei RU16 / 10
                If .ADC_TYP(I) = RegisterIndex.Current2 Then M = 20
                If R Then
                    .ADC_CAL(I) = EEProm.ReadUInt16(38, I - 1) / M
                Else
                    EEProm.WriteUInt16(38, .ADC_CAL(I) * M, I - 1)
                End If
            Next
            EEProm.ReadWriteUInt16(52, .RPM_Cal, R)

            EEProm_Checksum(510, False)
        End With
    End Sub

    ''' <summary>
    ''' Computes a running two-sum checksum over bytes 0..509: CHKA adds each byte, and CHK adds
    ''' each running CHKA, both taken mod 256 at the end. For example, bytes 1, 2 and then zeros
    ''' give CHKA 3 and CHK 1528 mod 256 = 248, written as "03F8". Read compares this with bytes 510
    ''' and 511, regardless of A. Write stores it at A and A + 1.
    ''' </summary>
    Public Function EEProm_Checksum(A As Integer, Optional Read As Boolean = True) As Boolean
        Dim CHKA As Integer = 0
        Dim CHK As Integer = 0
        For I As Integer = 0 To 509
            CHKA += EEProm(I)
            CHK += CHKA
        Next
        CHKA = CHKA Mod 256
        CHK = CHK Mod 256

        If Read Then
            Dim T1 As String = Byte_Extensions.TO_HEX(EEProm, 510, 511)
            Dim T2 As String = Microsoft.VisualBasic.Format(CHKA, "X2") & Microsoft.VisualBasic.Format(CHK, "X2")
            EepromCheckStatus = SelectText(T1 = T2, "[b][green]OK...[]", "[br]Checksum wrong![]")
            Debugging.Write("Checksum: " & T1 & " vs " & T2 & ": " & SelectText(T1 = T2, "OK", "WRONG!"))
            Return T1 = T2
        Else
            EEProm(A + 0) = CHKA
            EEProm(A + 1) = CHK
            Return True
        End If
    End Function

    ''' <summary>
    ''' Default calibration from fixed divider values. Voltage gives 5100 / 15100 / 4.096 × 65535,
    ''' about 5404. Current2 uses 240 Ohm in parallel with 15.1 kOhm (about 236.25), which gives
    ''' about 2553. RPM_Cal becomes 671.
    ''' </summary>
    Public Sub DEF_Calibration()
        With Firmware
            Dim R1 As Double = 240
            Dim R2 As Double = 5.1 * 1000
            Dim R3 As Double = 10 * 1000
            Dim Vcc As Double = 4.096 '3.3
            Dim Vref As Double = 2.048 '1.1

            For I As Integer = 1 To 8
                Select Case .ADC_TYP(I)
                    Case RegisterIndex.Resistance
                        .ADC_CAL(I) = 1000  'Ohm                                   '1.0
                    Case RegisterIndex.Voltage
                        .ADC_CAL(I) = R2 / (R2 + R3) / Vcc * 65535 '3.3           '1.07 (8.42V...8.67V)
                    Case RegisterIndex.Current2
                        .ADC_CAL(I) = 0.001 * (1 / (1 / R1 + 1 / (R2 + R3))) * (R2 / (R2 + R3)) / Vref * 65535  'V tool=Vref/Rx*65535 'Reference 'Ohm '2.048 '1.1 '1.04 (4.11mA...4.34mA)
                End Select
            Next
            .RPM_Cal = 671
        End With
    End Sub

    ''' <summary>
    ''' Drops the oldest stored run and averages the remaining runs point by point, up to the length
    ''' of the newest. For example, points (2,4) and (4,8) average to (3,6). Because the newest run
    ''' always has index I, C is at least 1. The averaged contour is appended to TST_Current, and
    ''' the list is emptied.
    ''' </summary>
    Public Sub Set_Current_Profile()
        If TST_Currents.Count >= 2 Then
            TST_Currents.RemoveAt(0)
            Dim R As New Contour2
            For I As Integer = 0 To TST_Currents.Last.Count - 1
                Dim P As New _Punkt.Point4D
                Dim C As Integer = 0
                For Each K As Contour2 In TST_Currents
                    If K.Count > I Then
                        C += 1
                        P += K.Points(I)
                    End If
                Next
                R.Add(P / C)
            Next
            TST_Currents.Clear()
            TST_Current.Add(R)
        End If
    End Sub

    Public TST_Currents As List(Of Contour2)
    Public TST_Current As Contour2
    Private TST_USB As c_USB
    Private TestPassed As Boolean

    Private Sub TST_USB_Close()
        USB.Close()
        TST_USB.Close()
    End Sub

    Public TST_I_USB As Double
    Public Expected24VCurrent As Double

    ''' <summary>
    ''' Board test. T runs the functional tests and C runs ADC and RPM calibration. Any failure
    ''' while connecting jumps to EXT, which still resets, closes both ports, stores the current
    ''' curve and prints the verdict.
    ''' </summary>
    Public Sub TST_Test(T As Boolean, C As Boolean)
        'GUI
        If HW_Target.IsNotInArray(HardwareTool.TA, HardwareTool.LP) Then Exit Sub
        Stoppen()
        TST_USB_Close()

        TST_Current = New Contour2
        TestPassed = True

        TB_CLR()
        TB_ADD("[b]Board testing and calibration...")


        'Init Test:
        USB = New c_USB()
        'Test board:
        Select Case HW_Target
            Case HardwareTool.TA
                HardwareInfo = New c_HW_Info(Hardware.Klemmen_Adapter)
                Firmware.FW = FirmwareTarget.AVR64DB
            Case HardwareTool.LP
                HardwareInfo = New c_HW_Info(Hardware.LPT_Adapter)
                Firmware.FW = FirmwareTarget.Lpt64Db
        End Select

        TB_ADD("")
        TB_ADD("[b]Initializing test board:")

        TST_USB.Init(HW_Test_COM)
        If TST_USB.ID().Trim = "" Then
            TB_ADD("[-][br]FAIL: test board does not respond![]")
            TB_ADD("[-][b]Wrong port?[]")
            TestPassed = False
            GoTo EXT
        End If

        ' The test board must report exactly this ID. Any other reply counts as a wrong board.
        If TST_USB.ID() = "Calleza AVR64DB64 Testboard 0001" Then
            TB_ADD("[-][bg]Test board responding...[]")
        Else
            TB_ADD("[-][br]FAIL: wrong type of board![]")
            TB_ADD("[-][b]Wrong port?[]")
            TestPassed = False
            GoTo EXT
        End If

        TB_ADD("")
        TB_ADD("[b]Initializing target hardware:")

        If Controller_Upload(False) = False Then
            TB_ADD("[-][br]FAIL: target hardware does not respond![]")
            TB_ADD("[-][b]Wrong port?[]")
            TestPassed = False
            GoTo EXT
        End If

        If USB.Init(Port) = False Then
            TB_ADD("[-][br]FAIL: target hardware does not respond![]")
            TB_ADD("[-][b]Wrong port?[]")
            TestPassed = False
            GoTo EXT
        End If
        USB.Send(CMD.Reset)
        DoEvents_Sleep(5)

        Dim ID As String = USB.ID.Trim
        ' The expected target ID depends on whether the target is the TA or the LP hardware.
        Dim RID As String = HW_Target.Translate(New [Enum]() {HardwareTool.TA, HardwareTool.LP}, {"Calleza V12.000 AVR64DB", "Calleza V12.000 LPT64DB"}, "")
        If ID = RID Then
            TB_ADD("[-][bg]Target hardware responding...[]")
            TB_ADD("[-][b]AVR SN: " & Get_HW_SN() & "...[]")
        Else
            TB_ADD("[-][br]FAIL: target hardware does not respond![]")
            TB_ADD("[-][b]Wrong port?[]")
            TestPassed = False
            GoTo EXT
        End If
        'START CMDS !
        Dim U As TestReading = TST_Read()
        TB_Item("Idle current 5V=" & Runden(U.USB, 0.1) & "mA / 24V=" & Runden(U.V24, 0.1) & "mA")

        EEProm_V2()

        If T Then
            ' The idle-current check runs only when at least one expected current is nonzero, and
            ' then both currents must be within 20 percent.
            If TST_I_USB <> 0 OrElse Expected24VCurrent <> 0 Then
                If U.USB.IsWithinPercent(TST_I_USB, 20) AndAlso U.V24.IsWithinPercent(Expected24VCurrent, 20) Then 'Idle Current
                    TB_OK()
                Else
                    TB_Fail("failed")
                End If
            End If
            TST_Step_Dir_PWM()
            TST_Outputs()
            TST_Inputs()
            TST_FRQ()
            TST_Handwheel()
        End If

        If C Then
            TST_ADC()
            TST_RPM()
        End If

EXT:
        TST_Reset()

        TST_USB_Close()

        If C Then
            ' Calibration is written only when all steps passed and the board has ADC channels.
            If Firmware.ADC_CNT > 0 AndAlso TestPassed Then Write_EEProm()
        End If


        ' Earlier runs are discarded when they have fewer points than this run, so runs of
        ' different lengths are not averaged together.
        If TST_Currents.Count > 0 AndAlso TST_Currents(0).Count < TST_Current.Count Then TST_Currents.Clear()

        TST_Currents.Add(TST_Current)

        If T Then
            TST_Current_Check()
            TST_USB_Check()
            TB_ADD("")
            If TestPassed Then
                TB_ADD("[b]Testing complete: [bg]Board passed...[]")
            Else
                TB_ADD("[b]Testing complete: [br]Board failed![]")
                TB_ADD("[-][b]See issues highlighted red...[]")
            End If

            TB_Color(SelectColor(TestPassed, Color.FromArgb(220, 255, 220), Color.FromArgb(255, 220, 220)))
        End If
    End Sub

#End Region

    Public Command As ControlMessage
    Public Lasermode As Boolean

    Public HardwareInfo As c_HW_Info

    Public Firmware As FirmwareInfo

    Public Lpt As c_LPT_Adapter
End Class
End Namespace
