' Holds tool length sensor settings and runs the measuring cycle. SyncSettings exchanges them with
' the settings object, where two boolean keys may preset Mode while reading. Tool_Measure settles
' Mode against the tool changer, checks the sensor position, locks controls, moves over the
' sensor, probes down in Z, then stores a tool length or sets Z, retracts, closes the cover if
' present and checks the remeasure tolerance, with all paths past the lock ending at label A.
Namespace Calleza
Public Class ToolLengthSensorSettings
    Public Mode As ToolMeasureMode = ToolMeasureMode.Man_Work
    Public Active As ToolAutoMode = ToolAutoMode.Always
    Public Feed As Double = 5
    Public Back_Off As Double = 10
    Public Height As Double = 0
    ''' <summary>
    ''' Pos starts at Double.MinValue; Tool_Measure stops fixed and automatic measuring with
    ''' TLS_Pos_NDEF while _Punkt.IsDefined(Pos) is false.
    ''' </summary>
    Public Pos As New _Punkt.Point4D(Double.MinValue)
    Public Z_Approach As Double = Double.MinValue

    Public Remeasure_Frequency As ToolRemeasureMode = ToolRemeasureMode.Never
    Public Remeasure_Height As Double = 10
    Public Remeasure_Tolerance As Double = 1

    Public Cover_OP As Integer = 0
    Public Cover_Delay As Double = 1
    Public Cover_Clear_Pos As New _Punkt.Point4D(Double.MinValue)

    Public Blow_OP As Integer = 0
    Public Blow_Time As Double = 0.5


    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Tool length sensor")
        ' Each key is read only if present; if both are true the second wins, and the "TLS mode"
        ' entry synced next may replace the result.
        If S.IsReading Then
            If S.Contains_Key("TLS use height") AndAlso S.ReadBool("TLS use height") Then Mode = ToolMeasureMode.Man_Work
            If S.Contains_Key("TLS goto pos") AndAlso S.ReadBool("TLS goto pos") Then Mode = ToolMeasureMode.Man_Fixed
        End If
        S.SyncEnum(Mode, "TLS mode")
        S.SyncEnum(Active, "TLS active")

        S.SyncDouble(Feed, "TLS F", , 0.01, 100000)
        S.SyncDouble(Back_Off, "TLS back off", , 0.1, 100)
        S.SyncDouble(Height, "TLS height")
        S.SyncPoint(Pos, "TLS pos")
        S.SyncDouble(Z_Approach, "TLS approach height")
        S.SyncEnum(Remeasure_Frequency, "TLS remeasure frequency")
        S.SyncDouble(Remeasure_Height, "TLS remeasure height")
        S.SyncDouble(Remeasure_Tolerance, "TLS remeasure tolerance")

        ' Tool_Measure treats Blow_OP as one-based, driving output Blow_OP - 1.
        S.SyncDouble(Blow_OP, "TLS output blow cleaning")

        S.SyncDouble(Cover_OP, "TLS cover output")
        S.Comment()


    End Sub

    Public Sub Tool_Measure(ByVal Auto As Boolean,
                            Optional ByVal L As Boolean = True,
                            Optional ByVal Remeasurement As Boolean = False,
                            Optional ByVal No_Comp As Boolean = False)

        With CncMachine
            ' Order matters: without an enabled changer Auto falls back to Man_Fixed, with one
            ' Mode becomes Auto; any non-Auto mode then measures tool 1.
            If Not .ToolChanger.EN AndAlso Mode = ToolMeasureMode.Auto Then Mode = ToolMeasureMode.Man_Fixed
            If .ToolChanger.EN Then Mode = ToolMeasureMode.Auto
            If Mode <> ToolMeasureMode.Auto Then .ToolChanger.Tool = 1
            ' Runs only when called with Auto or when the feed override is non-zero.
            If .FeedOverride <> 0 OrElse Auto Then
                If .TLS_Available() Then
                    If Mode.IsInArray({ToolMeasureMode.Man_Fixed, ToolMeasureMode.Auto}) Then
                        If Not _Punkt.IsDefined(Pos) Then
                            CNC_MSG("TLS_Pos_NDEF", , ResetState.Lock) : Exit Sub
                        End If
                    End If
                    ' With L false no lock is taken and none is released at label A.
                    If Not L OrElse .Lock(ControlMessage.Werkzeuglängenmessung, ControlMessage.JOG) Then
                        ' LN is the stored length before measuring; Double.MinValue means none,
                        ' which skips the remeasure approach and the tolerance check.
                        Dim LN As Double = .ToolChanger.Tool_Length(.ToolChanger.Tool)

                        .ToolChanger.Cover_Open_Close(1, 1)
                        If Mode.IsInArray({ToolMeasureMode.Man_Fixed, ToolMeasureMode.Auto}) Then
                            ' If Check_Collision is true, a detour point at approach height keeps
                            ' the current Y for a changer at Back or Front, so that leg moves in
                            ' X, and otherwise keeps the current X.
                            If .ToolChanger.Check_Collision(.Abs_Pos.MillimeterValue, .ToolSetter.Pos) Then
                                Dim P As _Punkt.Point4D = Pos

                                P.Z = .Approach_Height(Z_Approach, P.Z)

                                If .ToolChanger.Location.IsInArray({AtcDirection.Back, AtcDirection.Front}) Then
                                    P.Y = .Abs_Pos.MillimeterValue.Y
                                Else
                                    P.X = .Abs_Pos.MillimeterValue.X
                                End If
                                .Goto_Abs_Pos(P, "GOTO_TLS", Z_Approach)
                            End If
                            .Goto_Abs_Pos(Pos, "GOTO_TLS", Z_Approach)
                        End If

                        Dim LZ As Double = .Abs_Pos.MillimeterValue.Z

                        ' Each blow step is skipped once Escape is pressed; Blow_Time 0.5 gives
                        ' GS_Sleep(500).
                        If Not EscapePressed Then .OUT_SET(Blow_OP - 1, 1, , 1)
                        If Not EscapePressed Then .GS_Sleep(Blow_Time * 1000)
                        If Not EscapePressed Then .OUT_SET(Blow_OP - 1, 0, , 1)

                        CNC_MSG("TLM",, ResetState.Manual)
                        .No_SNS_MSG = True
                        .PR_M_Set(ToolpathMode.No_Auto_Back_Off)
                        CNC_WND.Focus_Anzeige()

                        ' With a known length, Z first goes to LN + Remeasure_Height (LN 40 and
                        ' height 10 give 50); a sensor hit there clears the length and jumps to A.
                        If Remeasurement AndAlso LN <> Double.MinValue Then
                            .MoveAbsoluteMm(LN + Remeasure_Height, Axis.AxisZ, , , , , , , False)
                            If .State.E_SNS Then
                                .ToolChanger.Change_Length(.ToolChanger.Tool, Double.MinValue, True)
                                CNC_MSG("TLM_Failed_Premature_Hit", , ResetState.Lock)
                                EscapePressed = True : GoTo A
                            End If
                        End If

                        ' Probes at Feed * 5 (25 by default) under F_Measurement_OVR 20; with the
                        ' travel limit on it travels minus the current Z, so from Z 80 a move of
                        ' -80, else -1000.
                        .F_Measurement_OVR = 20
                        .MoveRelativeMm(If(.REF.TravelLimitEnabled, -(.Abs_Pos.MillimeterValue.Z), -1000), Axis.AxisZ, Feed * 5, , , , , , False)
                        .F_Measurement_OVR = -1

                        If EscapePressed OrElse Not .State.E_SNS Then
                            CNC_MSG("TLM_Failed", , ResetState.Lock) : EscapePressed = True

                        Else
                            ' Auto stores the new length for the current tool; manual Man_Work
                            ' sets the Z position to Height, and manual Man_Fixed stores the
                            ' length of tool 1.
                            If Auto Then .ToolChanger.Change_Length(.ToolChanger.Tool, .S2MM(.Abs_Pos.Z, Axis.AxisZ), No_Comp)

                            If Not Auto Then
                                If Mode = ToolMeasureMode.Man_Work Then
                                    .Set_Pos_MM(Axis.AxisZ, Height, 0)
                                Else
                                    .ToolChanger.Change_Length(1, .S2MM(.Abs_Pos.Z, Axis.AxisZ), 0)
                                End If
                            End If

                            CNC_WND.Update_Tool_List()

                            If Auto Then
                                .MoveAbsoluteMm(LZ, Axis.AxisZ, , , True, , , , True)
                            Else
                                .MR_UP_Limited(Back_Off)
                            End If
                            .Trail.Clear()

                            If .ToolChanger.Cover_Available Then
                                .MoveAbsoluteMmXY(PickDefined(Cover_Clear_Pos, .Abs_Pos.MillimeterValue + New _Punkt.Point4D(0, -50)),,,,,,, 1)
                                .ToolChanger.Cover_Open_Close(0, 2)
                            End If

                            If LN <> Double.MinValue Then
                                ' DIF is new minus old length: old 40.0 and new 41.5 give 1.5,
                                ' above the default tolerance 1, so a remeasurement shows
                                ' TLM_Out_of_Tolerance and sets EscapePressed.
                                Dim DIF As Double = .ToolChanger.Tool_Length(.ToolChanger.Tool) - LN
                                If Remeasurement AndAlso Math.Abs(DIF) > Remeasure_Tolerance Then
                                    CNC_MSG("TLM_Out_of_Tolerance", {D2S(DIF, Unit2.Length)}, ResetState.Manual)
                                    EscapePressed = True
                                End If
                            End If

                        End If
A:                      CNC_MSG_CLR("TLM")
                        If L Then .Unlock(ControlMessage.JOG)
                        If Not .Modus(ControlMessage.JOG) AndAlso Not Auto Then CNC_WND.Tastatur()
                        .PR_M_Set(ToolpathMode.None)
                    End If
                End If
            End If
        End With
    End Sub
End Class
End Namespace
