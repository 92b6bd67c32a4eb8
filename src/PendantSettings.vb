' Holds pendant settings for the feed and spindle override knobs, the jog wheel and the joystick,
' and syncs most of them into one "Pendant" section; TWI_Connected is not synced.
Namespace Calleza
Public Class PendantSettings
    Public TWI_Connected As Boolean = False
    Public FeedKnobEnabled As Boolean = False
    Public F_Min As Integer = 13107
    Public F_Max As Integer = 52429
    Public SpindleKnobEnabled As Boolean = False
    Public S_Min As Integer = 13107
    Public S_Max As Integer = 52429
    Public JogWheelEnabled As Boolean = False
    ''' <summary>
    ''' Upper bound 2 gives three elements, indices 0 to 2, which SyncBoolArray receives together
    ''' with _Strings.AxisNames under a "&lt;&gt;" key template.
    ''' </summary>
    Public JogWheelInverted(2) As Boolean
    Public HR_Multiplier As String = "1:1"
    Public JoystickEnabled As Boolean = False
    Public JoystickInverted(2) As Boolean
    Public Joy_Center As New _Punkt.Point4D(50)
    Public Joy_Backlash As New _Punkt.Point4D(5)
    Public Joy_Exp As Double = 60
    Public Joy_Mode As Integer = 1
    Public Joy_Sensitivity As Double = 50
    Public Modul As String = ""
    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Pendant")

        S.SyncBool(FeedKnobEnabled, "Feed override knob enabled")

        With S
            .SyncDouble(F_Min, "Feed override knob min")
            .SyncDouble(F_Max, "Feed override knob max")

            .SyncBool(SpindleKnobEnabled, "Spindle override knob enabled")

            .SyncDouble(S_Min, "Spindle override knob min")
            .SyncDouble(S_Max, "Spindle override knob max")

            .SyncBool(JogWheelEnabled, "Jog wheel enabled")

            .SyncBoolArray(JogWheelInverted, "Jog wheel inverted <>", _Strings.AxisNames)
            .SyncString(HR_Multiplier, "Jog wheel multiplier")

            .SyncBool(JoystickEnabled, "Joystick enabled")

            .SyncBoolArray(JoystickInverted, "Joystick inverted <>", _Strings.AxisNames)
            ' Joy_Mode gets 0 and 2 in the trailing argument slots, where other calls put low and
            ' high pairs such as 0.1 and 1000.
            .SyncDouble(Joy_Mode, "Joystick mode", , 0, 2)
            .SyncDouble(Joy_Exp, "Joystick expo")
            .SyncDouble(Joy_Sensitivity, "Joystick sensitivity")
            .SyncPoint(Joy_Center, "Joystick center")
            .SyncPoint(Joy_Backlash, "Joystick backlash")
            ' Modul is stored under the key "Pendant ID", not under a name like its field.
            .SyncString(Modul, "Pendant ID")

            .Comment()
        End With
    End Sub
End Class
End Namespace
