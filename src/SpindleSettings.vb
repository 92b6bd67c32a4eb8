' Holds the spindle's on/off and RPM control switches, the delay, the RPM range and the PWM output
' settings, each with a default. Serialize hands every field to a c_Setting under a fixed key and
' gives lower and upper bounds for the numeric ones. The call order in Serialize differs from the
' order of the declarations.
Namespace Calleza
Public Class SpindleSettings
    Public On_Off_Control As Boolean = True
    Public RPM_Control As Boolean = True
    Public Delay As Double = 1
    Public RPM_Min As Double = 8000
    Public RPM_Max As Double = 24000
    Public Rpm10VCalibration As Integer = 0
    Public PWM_Prescaler As Byte = 0
    Public PWM_Min As Double = 0
    Public PWM_Max As Double = 100
    Public Inverted As Boolean = False
    Public Sub Serialize(ByVal S As c_Setting)
        S.Comment("Spindle")
        S.SyncBool(On_Off_Control, "Spindle on off control", Nothing)
        S.SyncBool(RPM_Control, "Spindle RPM control", Nothing)
        S.SyncDouble(Delay, "Spindle delay", Nothing, 0, 20, False)
        S.SyncDouble(RPM_Min, "Spindle RPM min", Nothing, 0, 100000, False)
        S.SyncDouble(RPM_Max, "Spindle RPM max", Nothing, 0, 100000, False)
        ' The prescaler, a Byte, is bounded to 0 through 3 under a key that names it the PWM
        ' frequency.
        S.SyncDouble(PWM_Prescaler, "Spindle PWM frequency", Nothing, 0, 3, False)
        S.SyncDouble(PWM_Min, "Spindle PWM min", Nothing, 0, 100, False)
        S.SyncDouble(PWM_Max, "Spindle PWM max", Nothing, 0, 100, False)
        S.SyncBool(Inverted, "Spindle output inverted", Nothing)
        ' Bounded to -500 through 500, so a negative calibration is accepted.
        S.SyncDouble(Rpm10VCalibration, "Spindle 10V calibration", Nothing, -500, 500, False)
        S.Comment("")
    End Sub
End Class
End Namespace
