' Runs a production test of the controller board against a separate test board reached through
' TST_USB. The test board switches loads and reference signals while the controller's pins, inputs
' and ADCs are read back. It also calibrates ADC channels and the RPM output, and writes firmware
' pages and the EEProm through two bootloader protocols. TST_Reset is called before and after each
' test block so every measurement starts from the same pin and test-board state. Results go to the
' HW_CT_Info box through the TB_ helpers, and any TB_Fail clears TestPassed. A jog step and a
' look-ahead pass that sets per-line end ramps complete the file.
Namespace Calleza
Partial Public Class CncController

  ''' <summary>
  ''' Configuration mask passed to Config_AVR64, so TST_Read_ADC can restore the controller's pin
  ''' setup after it selects a channel.
  ''' </summary>
  Private Last_Pin_Mask As UInt32
  Private TST_STR_OK As String
  ''' <summary>
  ''' Nominal sink and source currents in mA for step/dir and PWM pins; measured values must lie
  ''' within 20 % of these.
  ''' </summary>
  Public TST_IO_LO, TST_IO_HI, TST_PWM_LO, TST_PWM_HI As Double

  ''' <summary>
  ''' Image that is written or read one block at a time; the page address A is also the byte offset
  ''' into this buffer.
  ''' </summary>
  Public FW_Buffer() As Byte
  Private Bootloader_ID As String
  Public Enabled As Boolean
  Public Mms As SprayProgramSettings
  Public REF As c_REF_S
  Public KeyboardMap As KeyboardMouseSettings
  Public GamepadConfig As GamepadSettings
  ''' <summary>
  ''' Reference values for the resistance, voltage and current ADC types; a reading divided by its
  ''' reference, minus 1, gives the relative deviation shown in the ADC test.
  ''' </summary>
  Public HW_R_REF, HW_U_REF, HW_I_REF As Double
  Public HW_USB_Check As Boolean
  Public Abs As _Punkt.Point4D
  ''' <summary>
  ''' Also used as the sleep interval of the Enter-key wait loop in TST_USB_Check.
  ''' </summary>
  Public Const c_Ramp_Zusatzeinträge As Integer = 10
  Private Ramp_Length As Integer
  ''' <summary>
  ''' Used as a general 0.2 factor: the 20 % limit for current drift and the look-ahead window
  ''' fraction of Ramp_Length.
  ''' </summary>
  Private Const Ramp_Jump_Far As Double = 0.2
  ''' <summary>
  ''' Used as a general 0.1 factor: the 10 % ADC tolerance, the resistance search step, the TST_mA
  ''' divisor and the near-window fraction.
  ''' </summary>
  Private Const Ramp_Jump_Near As Double = 0.1
  Public KeyboardFlag As Integer
  Public NcLines As List(Of NcCommand)
  Public Bereich As BoundingBox

  Public Active As Boolean


  ''' <summary>
  ''' Each entry is "label;pin". Every pin is driven low and then high, and the change in USB
  ''' current against a baseline gives the sink and source currents.
  ''' </summary>
  Private Sub TST_Step_Dir_PWM()
    TST_Reset("Testing Step / Dir / PWM")
    Dim STP = New String() {"Dir X;B1", "Dir Y;B2", "Dir Z;B3", "Step X;B4", "Step Y left;B5", "Step Y right;B6", "Step Z;B7", "PWM;A3"}, LptPins = New String() {"LPT 01;B7", "LPT 02;B6", "LPT 03;B5", "LPT 04;B4", "LPT 05;B3", "LPT 06;B2", "LPT 07;B1", "LPT 08;B0", "LPT 09;G4", "LPT 14;G5", "LPT 16;G6", "LPT 17;G7"}
    Dim E = STP : If HW_Target = HardwareTool.LP Then E = LptPins
    ' Taken after the reset so the two later readings measure only the pin under test.
    Dim Orig = TST_Read()
    For Each S In E
      Dim Tst = True
      ' Entries for hardware the firmware lacks are skipped and produce no output line.
      If Strings.FieldAt(S, 0, ";"c, "") = "Step Y right" AndAlso Not Firmware.Autosquare Then Tst = False
      If Strings.Enthält(S, "PWM") AndAlso Not Firmware.PWM_Out Then Tst = False
      If Tst Then
        IO_Pin(Strings.FieldAt(S, 1, ";"c, ""), False, True)
        Dim Sink As Double = Math.Round(TST_Read().USB - Orig.USB, 1)
        IO_Pin(Strings.FieldAt(S, 1, ";"c, ""), True, True)
        Dim Source As Double = Math.Round(TST_Read().USB - Orig.USB, 1)
        ' Returns the pin to the False/False state so only one pin loads the supply at a time.
        IO_Pin(Strings.FieldAt(S, 1, ";"c, ""), False, False)
        TB_ADD("[-][b]" & Strings.FieldAt(S, 0, ";"c, "") & ": Sink=" & Sink & "mA / Source=" & Source & "mA[]:", False)
        If Strings.FieldAt(S, 0, ";"c, "") = "PWM" Then
          Debugging.Write("PWM")
          ' PWM has its own thresholds; all other pins are checked against TST_IO_LO and
          ' TST_IO_HI.
          If Sink.IsWithinPercent(TST_PWM_LO, 20) AndAlso Source.IsWithinPercent(TST_PWM_HI, 20) Then TB_OK() Else TB_Fail()
        End If
        If Strings.FieldAt(S, 0, ";"c, "") <> "PWM" Then
          If Sink.IsWithinPercent(TST_IO_LO, 20) AndAlso Source.IsWithinPercent(TST_IO_HI, 20) Then TB_OK() Else TB_Fail()
        End If
      End If
    Next
    TST_Reset()
  End Sub

  ''' <summary>
  ''' Runs only when OUT_CNT is nonzero. Each output is switched on, its 24 V current rise is
  ''' checked against 5 mA ±25 %, and it is switched off again.
  ''' </summary>
  Private Sub TST_Outputs()
    If Firmware.OUT_CNT Then
      TST_Reset("Testing outputs")
      Dim Orig As TestReading = TST_Read()

      TB_Item("Spindle relay output")
      IO_Pin("E2", True, True) : TB_Current(TST_Read().V24 - Orig.V24, 5, 25)

      TB_Item("RUN output")
      ' E2 is still on here, so the RUN check reads the USB-rail rise from the same pin that drove
      ' the relay.
      TB_Current(TST_Read().USB - Orig.USB, 15, 25)
      IO_Pin("E2", False, False)

      For i = 0 To Firmware.OUT_CNT - 1
        TB_Item("Output " & i + 1)
        IO_Pin(Firmware.OUT_PRT(i), True, True) : TB_Current(TST_Read().V24 - Orig.V24, 5, 25) : IO_Pin(Firmware.OUT_PRT(i), False, False)
      Next

      TB_Item("MMS output")
      ' This output is active when driven False and is released by driving it True.
      IO_Pin("A2", False, True) : TB_Current(TST_Read().V24 - Orig.V24, 5, 25) : IO_Pin("A2", True, False)
      TST_Reset()
    End If
  End Sub


  ''' <summary>
  ''' For each input, the state bit (input i is bit i-1) must be set while idle; the test board then
  ''' pulls that input and the bit must clear.
  ''' </summary>
  Private Sub TST_Inputs()
    If Firmware.INP_CNT Then
      TST_Reset("Testing digital inputs")
      For i = 1 To Firmware.INP_CNT
        ' Pads to two digits, e.g. "Input 03".
        TB_Item("Input " & i.ToString.PadLeft(2, "0"))
        If TST_GS.IsBitClear(i - 1) Then
          TB_Fail("short to GND?")
        Else
          ' The third argument selects input i on the test board; the TST_SET("R") after the
          ' branch releases it.
          TST_SET("R", , i)
          If TST_GS.IsBitSet(i - 1) Then TB_Fail("short to +5V? / disconnected?") Else TB_OK()
        End If
        TST_SET("R")
      Next
      TST_Reset()
    End If
  End Sub

  ''' <summary>
  ''' F6 must read high at rest, low while the test board drives FRQ, and high again when F5 is
  ''' driven.
  ''' </summary>
  Private Sub TST_FRQ()
    If Firmware.FRQ_Inp Then
      TST_Reset("Testing FRQ input")
      TB_Item("FRQ Input")
      If Not IO_R_Pin("F6") Then TB_Fail() : Exit Sub
      TST_SET("R", , , "FRQ")
      If IO_R_Pin("F6") Then TB_Fail() : Exit Sub
      TST_SET("R")
      IO_Pin("F5", , True)
      If Not IO_R_Pin("F6") Then TB_Fail() : Exit Sub
      IO_Pin("F5")
      TB_OK()

      TST_Reset()
    End If
  End Sub


  ''' <summary>
  ''' Checks handwheel power (test status bit 3), encoder lines E0 and E1, and the SDA and SCL lines
  ''' (status bits 2 and 4).
  ''' </summary>
  Private Sub TST_Handwheel()
    If Firmware.Handwheel Then
      TST_Reset("Testing Hand wheel connector")
      TB_OK_NOK("Power pin", TST_Read().TST.TestBit(3))
      TB_Item("Encoder A")
      If IO_R_Pin("E0") Then TB_Fail() : Exit Sub
      TST_SET("R", , , "ENC_A")
      If Not IO_R_Pin("E0") Then TB_Fail() : Exit Sub
      ' Driving encoder A must not also pull E1, which would show the two lines are joined.
      If IO_R_Pin("E1") Then TB_Fail() : Exit Sub
      TB_OK()
      TB_Item("Encoder B")
      If IO_R_Pin("E1") Then TB_Fail() : Exit Sub
      TST_SET("R", , , "ENC_B")
      If Not IO_R_Pin("E1") Then TB_Fail() : Exit Sub
      TB_OK()
      TST_SET("R")
      TB_Item("SDA") : If Not TST_Read().TST.TestBit(2) Then TB_Fail("SDA not pulled up") : Exit Sub
      ' Each bus line must stay high when the other line is driven and go low when its own line is
      ' driven; the final B0 write releases both.
      IO_W("F", , "S1S3") : If Not TST_Read().TST.TestBit(2) Then TB_Fail("SDA solder bridge?") : Exit Sub
      IO_W("F", , "S2") : If TST_Read().TST.TestBit(2) Then TB_Fail() : Exit Sub
      IO_W("F", , "B0") : TB_OK()
      TB_Item("SCL") : If Not TST_Read().TST.TestBit(4) Then TB_Fail("SCL not pulled up") : Exit Sub
      IO_W("F", , "S2S4") : If Not TST_Read().TST.TestBit(4) Then TB_Fail("SCL solder bridge?") : Exit Sub
      IO_W("F", , "S3") : If TST_Read().TST.TestBit(4) Then TB_Fail() : Exit Sub
      IO_W("F", , "B0") : TB_OK()
      TST_Reset()
    End If
  End Sub


  ''' <summary>
  ''' For each ADC channel, the test board applies the reference for the channel's type. The
  ''' averaged reading is compared with HW_*_REF, and a calibration value is derived into
  ''' Firmware.ADC_CAL before EEProm_V2 is called.
  ''' </summary>
  Private Sub TST_ADC()
    If Firmware.ADC_CNT Then
      TST_Reset("Testing ADC inputs")
      DEF_Calibration()
      Dim v As Double, Is0V As Double

      For CH = 1 To Firmware.ADC_CNT
        TST_SET(Firmware.ADC_TYP(CH).ToString, CH)
        TST_Read_ADC(CH)
        Dim v_d = 0.0
        Dim s_d As String = ""
        v = Sensors.ReadRawVoltage(CH) : Is0V = Sensors.Averagers(CH).Value
        Select Case Firmware.ADC_TYP(CH)
          Case RegisterIndex.Resistance
            ' Example: v = 1050 with HW_R_REF = 1000 gives v_d = 0.05, shown as +5.00 %, which
            ' passes the 10 % limit.
            v_d = v / HW_R_REF - 1 : s_d = Microsoft.VisualBasic.Format(v, "0000.00Ohm")

            Dim R = 500.0
            Do
              ' Searches R from 500 to 1500 in 0.1 steps for the first divider ratio that reaches
              ' the averaged count's share of full scale. Example: HW_R_REF = 1000 and Is0V =
              ' 32767.5 give a target of 0.5, first met at R = 1000. If no R qualifies, ADC_CAL is
              ' left unchanged.
              If R / (R + HW_R_REF) >= (65535 - Is0V) / 65535 Then
                Firmware.ADC_CAL(CH) = R : Exit Do
              End If
              R += Ramp_Jump_Near
            Loop While R <= 1500

          Case RegisterIndex.Voltage
            v_d = v / HW_U_REF - 1 : s_d = Microsoft.VisualBasic.Format(v, "  00.00V")
            Firmware.ADC_CAL(CH) = Is0V / HW_U_REF

          Case RegisterIndex.Current2
            v_d = v / HW_I_REF - 1 : s_d = Microsoft.VisualBasic.Format(v, "  00.00mA")
            Firmware.ADC_CAL(CH) = Is0V / HW_I_REF

        End Select
        Debugging.Write("CAL", Firmware.ADC_TYP(CH).ToString, Firmware.ADC_CAL(CH))
        TB_Item("ADC " & CH & ":[][bb]" & s_d & " / " & Microsoft.VisualBasic.Format(v_d, "+0.00%;-0.00%"))
        If Math.Abs(v_d) < Ramp_Jump_Near Then TB_OK() Else TB_Fail()
      Next

      EEProm_V2(False)
      TST_Reset()
    End If
  End Sub

  ''' <summary>
  ''' Uses a Voltage-type ADC channel to measure the RPM output at full PWM. It scales RPM_Cal so
  ''' the output reads 10 V, then re-measures and accepts a deviation of up to 2 %.
  ''' </summary>
  Private Sub TST_RPM()
    If Firmware.RPM_SCA Then
      TST_Reset("Calibrating RPM output")
      Dim CH% = -1
      For C = 1 To Firmware.ADC_CNT
        IntHelper.SetIfTrue(CH, Firmware.ADC_TYP(C) = RegisterIndex.Voltage, C)
      Next
      If CH = -1 Then TB_Fail("RPM output calibration not possible: no 0-10V ADC input") : Exit Sub
      TB_ADD("[b]RPM output calibration using ADC" & CH & ":[]")
      TST_SET("RPM", CH)
      TST_Read_RPM(CH, "uncalibrated")
      If Sensors.ReadRawVoltage(CH) < 5 Then
        TB_Fail("Failed: RPM voltage too low! Bad contact? Defective?[]")
      ElseIf Sensors.ReadRawVoltage(CH) > 15 Then
        TB_Fail("Failed: RPM voltage too high![]")
      Else
        ' Example: 9.5 V with RPM_Cal = 1000 gives Round(1052.63) = 1053.
        Firmware.RPM_Cal = Math.Round((10 / Sensors.ReadRawVoltage(CH)) * Firmware.RPM_Cal)
        EEProm_V2(False)
        TST_Read_RPM(CH, "calibrated")
        If Math.Abs((Sensors.ReadRawVoltage(CH) / 10.00) - 1) > 0.02 Then TB_Fail("Failed: calibration out of tolerance[]")
      End If
      Spindle_SET(False, -1, True)
      TST_Reset()
    End If
  End Sub

  ''' <summary>
  ''' Sets PWM to 100, waits and averages the ADC channel. The result is printed as a voltage and as
  ''' its deviation from 10 V.
  ''' </summary>
  Private Sub TST_Read_RPM(CH As Integer, S As String)
    CncMachine.FW_Version = 12000
    Set_PWM(100)
    DoEvents_Sleep(100)
    TST_Read_ADC(CH)
    TB_ADD("[>][b]RPM " & S & " output:[][bb]" & Microsoft.VisualBasic.Format(Sensors.ReadRawVoltage(CH), "  00.00V") & " / " & Microsoft.VisualBasic.Format(Sensors.ReadRawVoltage(CH) / 10 - 1, "+0.0%;-0.0%") & "[]")
  End Sub

  ''' <summary>
  ''' Builds a 32-bit command word by adding the values stored under "REF_x", "CH_n", "I_n" and an
  ''' optional extra key. It sends the word as command 2 followed by four bytes. A sum above UInt32
  ''' range throws an OverflowException in the conversion.
  ''' </summary>
  Private Sub TST_SET(Optional REF As String = "R", Optional CH As Byte = 0, Optional I As Byte = 0, Optional Other As String = "")
    Dim S = New c_Setting("", True, Get_Res_Str("Testboard_TA"), "", False, "")
    Dim B As UInt32 = S.ReadUInt64("REF_" & REF) + S.ReadUInt64("CH_" & CH) + S.ReadUInt64("I_" & I)
    If Other <> "" Then B += S.ReadUInt64(Other)
    TST_USB.Send({2, B.ByteShift32, B.ByteShift24, B.ByteShift16, B.ByteShift08})
  End Sub

  ''' <summary>
  ''' Prints an optional header, returns the test board to reference R with no channel or input
  ''' selected, and resets every step/dir pin (or every LPT pin on LP hardware). It then writes 0 to
  ''' TCA1_SINGLE_CTRLA and resets A3, which is the PWM pin in the step/dir table.
  ''' </summary>
  Private Sub TST_Reset(Optional S As String = "")
    If S <> "" Then
      TB_ADD()
      TB_ADD("[<][b]" & S & ":[]")
    End If

    TST_SET()

    Dim STP = New String() {"B1", "B2", "B3", "B4", "B5", "B6", "B7"}
    Dim LptPins = New String() {"B0", "B1", "B2", "B3", "B4", "B5", "B6", "B7", "G4", "G5", "G6", "G7"}
    Dim T = STP : If HW_Target = HardwareTool.LP Then T = LptPins
    For Each Pin In T
      IO_Pin(Pin)
    Next


    IO_W("TCA1_SINGLE_CTRLA", 0)
    IO_Pin("A3")
  End Sub

  ''' <summary>
  ''' Besides returning the 32-bit value at offset 6, this refreshes the USB reply buffer that
  ''' TST_Read_ADC reads its samples from.
  ''' </summary>
  Private Function TST_GS() As UInt32
    USB.Read(CMD.Get_State, 41, , , False)
    Return USB.U32(6, 2)
  End Function

  ''' <summary>
  ''' Selects channel CH and waits for it to settle, then averages 50 samples from offset 25 + CH*2
  ''' of the state reply (CH = 1 reads offset 27). Afterwards it restores the configuration from
  ''' Last_Pin_Mask.
  ''' </summary>
  Private Sub TST_Read_ADC(CH As Integer)
    Config_AVR64(Last_Pin_Mask, CH)
    DoEvents_Sleep(150)
    With Sensors.Averagers(CH)
      .Clear(0)
      For i = 0 To 49
        TST_GS()
        .Add(USB.U16(25 + CH * 2), 0, 0)
      Next
      .Calc()
    End With
    Config_AVR64(Last_Pin_Mask)
  End Sub

  Private Sub TST_USB_Check()
    ' Runs only if earlier tests passed. The loop ends on Enter or when the dialog closes, and
    ' Init then reconnects; Active reports whether the controller answered.
    If HW_USB_Check AndAlso TestPassed Then
      TB_ADD("[b]USB connector check:[]")
      TB_ADD("[-][b]Disconnect the USB cable[]")
      TB_ADD("[-][b]Turn connector by 180°[]")
      TB_ADD("[-][b]Reconnect the USB cable[]")
      TB_ADD("[-][bb]Then press Enter to continue...[]")
      While Not KEY_P(Keys.Enter) AndAlso DLG_HW_Prog.Visible
        DoEvents_Sleep(c_Ramp_Zusatzeinträge)
      End While
      Enabled = True
      Init()
      ' Removes the four instruction lines and keeps the header line.
      TB_Remove_Lines(4)
      TB_ADD("[-][b]USB connector orientation check:" & SelectText(Active, TST_STR_OK, "[br]FAILED: no response![]"))
      If Not Active Then TestPassed = False
      Stoppen(False)
      Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Compares the first and last entries of TST_Currents point by point and prints, per channel,
  ''' the smallest and largest relative change. Points whose first value is 2 or less are skipped to
  ''' avoid dividing by small readings. Example: 10 then 11 gives +10.0 %, shown green because it is
  ''' under 20 %.
  ''' </summary>
  Private Sub TST_Current_Check()
    If TST_Currents.Count >= 2 Then
      Dim Drift = New BoundingBox
      For P = 0 To TST_Currents.First.Count - 1
        If P < TST_Currents.First.Count AndAlso P < TST_Currents.Last.Count Then
          Drift.Check(TST_Currents.Last.PointAt(P) - TST_Currents.First.PointAt(P))
        End If
      Next
      TB_ADD()
      TB_ADD("[b]Current measurements:")
      For i = 0 To 1
        Dim mi = Double.MaxValue : Dim ma = Double.MinValue
        For P = 0 To TST_Currents.First.Count - 1
          ' The Last count check matters when the last set holds fewer points than the first.
          If P < TST_Currents.First.Count AndAlso P < TST_Currents.Last.Count AndAlso TST_Currents.First.Points(P)(i) > 2 Then
            Dim Change = (TST_Currents.Last.Points(P)(i) - TST_Currents.First.Points(P)(i)) / TST_Currents.First.Points(P)(i)
            Double_Extensions.SetIfLower(mi, Change)
            Double_Extensions.SetIfHigher(ma, Change)
          End If
        Next
        ' Still MaxValue means no point qualified, so the line is omitted.
        If mi <> Double.MaxValue Then
          TB_ADD("[-][b]Channel " & i + 1 & ":" & SelectText(mathematik.Abs(mi) < Ramp_Jump_Far, "[bb]", "[br]") & Microsoft.VisualBasic.Format(mi, "+0.0%;-0.0%") & "[] / " & SelectText(mathematik.Abs(ma) < Ramp_Jump_Far, "[bb]", "[br]") & Microsoft.VisualBasic.Format(ma, "+0.0%;-0.0%") & "[]", True)
        End If
      Next
    End If
  End Sub


  ''' <summary>
  ''' Reads one test-board frame: byte 0 holds the status bits, and ten samples each for the USB and
  ''' 24 V rails start at offsets 1 and 21. It averages them, converts them to mA and appends them
  ''' to TST_Current. On no answer, it marks the test failed and returns with OK = False and all
  ''' other fields at their defaults.
  ''' </summary>
  Private Function TST_Read() As TestReading
    Dim R As New TestReading, USB = TST_USB
    Dim USB_V As New MovingAverage(Ramp_Jump_Near), V24_V As New MovingAverage(Ramp_Jump_Near)
    If Not USB.Read(CMD.Clear_Errors, 41, , , False) Then TB_ADD("[br]No answer from test board![]") : TestPassed = False : R.OK = False : Return R
    R.TST = USB.B(0)
    For i = 0 To 9
      USB_V.ADD(USB.U16(1 + i * 2))
      V24_V.ADD(USB.U16(21 + i * 2))
    Next
    R.USB = TST_mA(CInt(USB_V.Value())) : R.V24 = TST_mA(CInt(V24_V.Value()))
    TST_Current.Add(New _Punkt.Point4D(R.USB, R.V24))
    R.INP = TST_GS()
    ' Bits from INP_CNT up to 15 are forced set, so unused input positions read like idle inputs.
    For i = Firmware.INP_CNT To 15
      R.INP.SetBit(i, True)
    Next
    Return R
  End Function

  ''' <summary>
  ''' Example with the default F: I = 32768 gives 32768/65535 × 409.6 ≈ 204.80 mA.
  ''' </summary>
  Private Function TST_mA(I As Integer, Optional F As Double = 100.00) As Double
    Return Math.Round(I / 65535 * 4.096 / F / Ramp_Jump_Near * 1000.00, 2)
  End Function


  Public Sub TB_CLR()
    DLG_HW_Prog.HW_CT_Info.Clear()
    TB_Color(Color.Gainsboro)
    TB_MSG_Update()
  End Sub

  ''' <summary>
  ''' With NewLine False the text continues the current line, which lets TB_Item put the OK or fail
  ''' result after its label.
  ''' </summary>
  Public Sub TB_ADD(Optional S As String = "", Optional NewLine As Boolean = True)
    Debugging.Write(S)
    If NewLine Then DLG_HW_Prog.HW_CT_Info.Add_Line(S) Else DLG_HW_Prog.HW_CT_Info.Add(S)
    TB_Color(Color.LightGoldenrodYellow)
    TB_MSG_Update()
  End Sub
  Public Sub TB_Remove_Lines(I As Integer)
    DLG_HW_Prog.HW_CT_Info.Remove_Lines(I)
  End Sub
  ''' <summary>
  ''' Pumps pending messages so the box redraws during the blocking test, then scrolls to the end.
  ''' </summary>
  Public Sub TB_MSG_Update()
    With DLG_HW_Prog.HW_CT_Info
      .Refresh()
      Application.DoEvents()
      .SB.Value = .SB.Max
    End With
  End Sub
  Public Sub TB_Color(C As Color)
    DLG_HW_Prog.HW_CT_Info.BackColor = C
  End Sub
  Public Sub TB_Item(S As String)
    TB_ADD("[-][b]" & S & ": ", False)
  End Sub
  Public Sub TB_OK()
    TB_ADD("[bg]OK...[]")
  End Sub
  ''' <summary>
  ''' Clears TestPassed, so a single failing check fails the whole run.
  ''' </summary>
  Public Sub TB_Fail(Optional S As String = "failed")
    TB_ADD("[br]" & S & "![]") : TestPassed = False
  End Sub
  Public Sub TB_OK_NOK(S As String, OK As Boolean)
    TB_Item(S)
    If OK Then TB_OK() Else TB_Fail()
  End Sub
  Public Sub TB_Current(V As Double, Nom As Double, Tol As Double)
    TB_ADD(Microsoft.VisualBasic.Format(V, "0.0") & "mA:", False)
    If V.IsWithinPercent(Nom, Tol) Then TB_OK() Else TB_Fail()
  End Sub

  ''' <summary>
  ''' Optionally sends Data, then succeeds only if the reply starts with &amp;H14 followed by
  ''' &amp;H10.
  ''' </summary>
  Private Function M328_Wait_Data(Bytestoread As Integer, Optional Data As Byte() = Nothing) As Boolean
    If Data IsNot Nothing Then USB.Send(Data)
    Return USB.Read(32, Bytestoread, , , False) AndAlso USB.B(0) = &H14 AndAlso USB.B(1) = &H10
  End Function
  Private Function M328_Enter_Progmode() As Boolean
    Return M328_Wait_Data(2, {&H50})
  End Function
  Private Function M328_Leave_Progmode() As Boolean
    Return M328_Wait_Data(2, {&H51})
  End Function
  Private Function M328_Set_Addr(A As Integer) As Boolean
    ' The address is sent as A / 2, e.g. byte offset 256 is sent as 128.
    Return M328_Wait_Data(2, {&H55, UInt32Extensions.ByteShift08(A / 2), UInt32Extensions.ByteShift16(A / 2)})
  End Function
  Private Function M328_Write_Page(A As Integer) As Boolean
    If Not M328_Set_Addr(A) Then Return False
    USB.Send({&H64, 0, &H80, &H46})
    ' After the address and header, the raw block from FW_Buffer at offset A is written directly.
    USB.USB.Write(FW_Buffer, A, Firmware.Flash_Block_Size)
    Return M328_Wait_Data(2)
  End Function
  Private Function M328_Read_Page(A As Integer) As Boolean
    If Not M328_Set_Addr(A) Then Return False
    USB.Send({&H74, 0, &H80, &H46})
    ' The reply is framed as &H14, Flash_Block_Size data bytes, &H10; the data from index 1 is
    ' copied into FW_Buffer at offset A.
    If Not USB.Read(32, Firmware.Flash_Block_Size + 2, , , False) Then Return False
    Insert_B_A(USB.B, FW_Buffer, 1, A, Firmware.Flash_Block_Size)
    Return USB.B(0) = &H14 AndAlso USB.B(Firmware.Flash_Block_Size + 1) = &H10
  End Function

  Public Function Calleza_Write_Page(A As Integer) As Boolean
    ' On DB64 targets a 33-byte header carries the Bootloader_ID characters and, at index 32, the
    ' page number, e.g. A = 1024 with 512-byte blocks gives 2. Bootloader_ID must hold at most 32
    ' characters. Both paths expect reply 1 before the data and reply 2 after it.
    If Firmware.DB64() Then
      Dim S(32) As Byte
      For C = 0 To Bootloader_ID.Length - 1
        S(C) = Asc(Bootloader_ID(C))
      Next
      S(32) = A / Firmware.Flash_Block_Size
      If Not USB.Read(CMD.Get_Config, 1, S, , False) OrElse USB.B(0) <> 1 Then Return False
      USB.USB.Write(FW_Buffer, A, Firmware.Flash_Block_Size)
      If Not USB.Read(CMD.Reset, 1, , 20) OrElse USB.B(0) <> 2 Then Return False
    Else
      If Not USB.Read(CMD.Get_Config, 1, {&H45, &H73, &H74, &H6C, &H5F, &H42, &H6F, &H6F, &H74, UInt32Extensions.ByteShift08(A), UInt32Extensions.ByteShift16(A)}, , False) OrElse USB.B(0) <> 1 Then Return False
      USB.USB.Write(FW_Buffer, A, Firmware.Flash_Block_Size)
      If Not USB.Read(CMD.Reset, 1, , , False) OrElse USB.B(0) <> 2 Then Return False
    End If
    Return True
  End Function
  ''' <summary>
  ''' Sends the checksummed EEProm image as page 0 under the bootloader lock. S stays Nothing on
  ''' success, and Nothing = "" is True in VB, so success reports OK.
  ''' </summary>
  Public Function Write_EEProm() As Boolean
    Dim S As String
    Stoppen(False) : EEProm_Checksum(&H1FE) : TB_Item("Updating EEProm configuration")

    Lock(ControlMessage.Bootloader)

    If Not BL_Init() Then GoTo err
    FW_Buffer = EEProm
    If Not Calleza_Write_Page(0) Then BL_Close() : GoTo err

    BL_Close()

    GoTo nl
err:
    S = "failed"
nl:
    ' Reached on both paths, so the lock is always released.
    Unlock()
    If S = "" Then TB_OK() Else TB_Fail(S)
    Write_EEProm = S = ""
  End Function

  ''' <summary>
  ''' Moves by one jog increment in the sign direction of each axis of D. The distance comes from
  ''' the mouse-wheel level selected by the hotkey feed index.
  ''' </summary>
  Public Sub Singlestep(D As _Punkt.Point4D)
    If _Punkt.Null(D) Then Exit Sub
    If Not Lock(ControlMessage.IO) Then
      ' Without the IO lock, jogging continues only when a probe is configured and E_SNS is set.
      If ProbeKind = 0 OrElse Not State.E_SNS Then Exit Sub
      Lock(ControlMessage.SN_Mon)
    End If
    CNC_WND.ActiveControl = Nothing
    If KeyboardFlag > 0 Then KeyboardFlag = 0
    D = _Punkt.Sign(D)
    Dim S As _Punkt.Point4D = D * KeyboardMap.MouseWheelLevels(mathematik.Max(KB_Feed(Get_Hotkey()), 0))

    For C = 0 To 2
      If S(C) Then
        ' A nonzero distance that converts to 0 steps still moves one step in its direction.
        If MM2S(S(C), C) = 0 Then
          S(C) = Math.Sign(S(C))
        Else
          S(C) = MM2S(S(C), C)
        End If
      End If
    Next
    ' The feed is a quarter of the length of Fmax scaled per axis by the sign vector.
    MoveRelative(S.X, S.Y, S.Z, _Punkt.VEC_L(Fmax * D) * 0.25, False, False, -1, False, False, True)
    Unlock()
  End Sub

  Private Sub Calc_Decelerations()
    If Not Active Then Exit Sub
    CNC_Status_Messages.CNC_MSG("Look_Ahead", {"0.0%"}, ResetState.Manual, False, 0)
    For C = 1 To NcLines.Count - 1
      With NcLines(C)
        .R_Soll = Ramp_Soll(.Feed)
        .R_End = .R_Soll
      End With
    Next

    For C = 1 To NcLines.Count - 2
      If C Mod 100000 = 0 Then
        CNC_Status_Messages.CNC_MSG("Look_Ahead", {Microsoft.VisualBasic.Format(C / NcLines.Count, "0.0%")}, ResetState.Manual, False, 0)
      End If
      Dim NCC = NcLines(C), NCCP = NcLines(C + 1)
      If NCC.Feed <> NCCP.Feed OrElse NCCP.CMD Then NCC.R_End = 0 : Continue For
      Dim N = C + 1, S = 0, Speed = 1.00
      ' Scans ahead until the summed steps exceed 0.2 × Ramp_Length; within the first 0.1 ×
      ' Ramp_Length, Jump_Allowance gets True as its near/far flag.
      While N < NcLines.Count AndAlso S <= Ramp_Jump_Far * Ramp_Length
        NCCP = NcLines(N)
        For Each E In {Axis.AxisX, Axis.AxisY, Axis.AxisZ}
          ' Lowers speed in 5 % steps until every axis feed jump fits the allowance or the speed
          ' reaches zero (an allowance of 0 or less, at or above Fmax, is never met).
          While Speed > 0 AndAlso Math.Abs(NCC.F_Axis(E) * Speed - NCCP.F_Axis(E) * Speed) >= (Jump_Allowance(E, S > Ramp_Jump_Near * Ramp_Length, NCC.F_Axis(E) * Speed))
            Speed -= 0.05
          End While
        Next
        If Speed < 1 Then
          ' Uses 80 % of the reduced feed, at least 2. It is stored on this line when the jump is
          ' at the next line, otherwise on the line where the jump was found.
          Dim V As Integer = mathematik.Max(Ramp_Soll(NcLines(C).Feed * Speed * 0.8), 2)
          If N = C + 1 Then NCC.R_End = V Else NCCP.R_End = V

          Exit While
        End If
        S += NCCP.Steps
        N += 1
      End While
    Next

    NcLines(NcLines.Count - 1).R_End = 0

    For C = 1 To NcLines.Count - 2
      ' A line may not end faster than the next line's target.
      NcLines(C).R_End = mathematik.Min(NcLines(C).R_End, NcLines(C + 1).R_Soll)
    Next
    For C = NcLines.Count - 2 To 1 Step -1
      ' Backward pass: a line's end may exceed the next line's end by at most that line's step
      ' count, e.g. next R_End 0 with 50 steps caps this one at 50.
      NcLines(C).R_End = mathematik.Min(NcLines(C).R_End, NcLines(C + 1).R_End + NcLines(C + 1).Steps)
    Next

    Time_Sim()

    For C = 1 To NcLines.Count - 1
      ' Rapid moves get 101; other lines get the height of the mid-Z of the segment as a
      ' percentage of Bereich, e.g. Z 4 to 6 in a 0–10 range gives 50.
      NcLines(C).Stift = SelectInt(NcLines(C).G00, 101, If(Bereich.Diagonal().Z = 0, 0, CInt(((NcLines(C - 1).Position.Z + NcLines(C).Position.Z) / 2 - Bereich.MinPoint.Z) / Bereich.Diagonal().Z * 100)))
    Next

    Globale_Variablen.CNC_WND.Set_Caption("")
    CNC_Status_Messages.CNC_MSG_CLR("Look_Ahead", ResetState.None)
  End Sub
End Class
End Namespace
