' Holds switches for which toolbar buttons appear, plus back-off distance, surface scan feed and
' sound, and syncs all eight into the "Misc" section.
Namespace Calleza
Public Class c_MISC_S
    Public Show_DragK_BTN As Boolean = True
    Public Show_TLS_BTN As Boolean = True
    Public Show_SSCN_BTN As Boolean = True
    Public Show_Home_BTN As Boolean = True
    ''' <summary>
    ''' The stop button is the only one hidden by default.
    ''' </summary>
    Public Show_Stop_BTN As Boolean = False
    Public Back_Off_Distance As Double = 1
    Public Surface_Scan_F As Double = 2
    Public Sound As Boolean = True

    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Misc")
        S.SyncBool(Show_DragK_BTN, "Show drag knife button")
        S.SyncBool(Show_TLS_BTN, "Show tool length button")
        S.SyncBool(Show_SSCN_BTN, "Show surface scan button")
        S.SyncBool(Show_Home_BTN, "Show homing button")
        S.SyncBool(Show_Stop_BTN, "Show stop button")
        S.SyncDouble(Back_Off_Distance, "Back off distance")
        S.SyncDouble(Surface_Scan_F, "Surface scan feed")
        S.SyncBool(Sound, "Sound")
        S.Comment()
    End Sub
End Class
End Namespace
