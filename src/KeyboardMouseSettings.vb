' Holds the mouse, keyboard and touch switches and the feed and mouse wheel level tables, and
' syncs them together with the keyboard key entries in one settings section.
Namespace Calleza
Public Class KeyboardMouseSettings
    Public MouseEnabled As Boolean = True
    Public KeyboardEnabled As Boolean = True
    Public TouchEnabled As Boolean = False
    ''' <summary>
    ''' T_Active is not passed to S, so it keeps only its in-memory value.
    ''' </summary>
    Public T_Active As Boolean = True
    Public FeedLevels() As Double = {2, 10, 25, 50, 100}
    Public MouseWheelLevels() As Double = {1, 2, 3, 4, 6}
    Public Speed_LVL_Lock As Boolean = False
    Public MW_DIR As Boolean = True


    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Keyboard and mouse")
        S.SyncBool(MouseEnabled, "Mouse enabled")
        S.SyncBool(TouchEnabled, "Touch enabled")
        S.SyncBool(KeyboardEnabled, "Keyboard enabled")
        S.SyncDoubleArray(FeedLevels, "Feed level <>")
        S.SyncDoubleArray(MouseWheelLevels, "Mouse wheel <>")
        S.SyncBool(Speed_LVL_Lock, "Speed level latching")
        S.SyncBool(MW_DIR, "Mouse wheel both directions")
        ' Runs before the closing Comment() so the key entries stay inside this section.
        m_Tastatur.KEYS_OS(S, "CNC")
        S.Comment()
    End Sub

End Class
End Namespace
