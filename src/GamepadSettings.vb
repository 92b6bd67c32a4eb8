' Holds gamepad jog parameters with their defaults and hands each one to the settings object under
' a fixed key, in a section opened by Comment("Gamepad") and closed by the bare Comment().
Namespace Calleza
Public Class GamepadSettings
    Public Enabled As Boolean = False
    Public Number As Integer = 0
    Public Feed1 As Double = 2
    Public Feed2 As Double = 100
    Public EXP As Double = 60
    Public Sensitivity As Double = 2
    Public Backlash As Double = 25
    Public Singleaxis As Boolean = False
    ''' <summary>
    ''' S sees only the key strings, never the field names.
    ''' </summary>
    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Gamepad")
        S.SyncBool(Enabled, "GP enabled")
        With S
            .SyncDouble(Number, "GP number")
            .SyncDouble(Feed1, "GP F1")
            .SyncDouble(Feed2, "GP F2")
            .SyncDouble(EXP, "GP exponent")
            .SyncDouble(Backlash, "GP backlash")
            .SyncDouble(Sensitivity, "GP sensitivity")
            .SyncBool(Singleaxis, "GP single axis")
            .Comment()
        End With
    End Sub

End Class
End Namespace
