' Tracks whether the inlay dialog is open and closes it when visible.
Namespace Calleza
Public Module DialogState
    Public DLG_Inlay_Open As Boolean = False
    Public Sub Close_Dialogs()
        If DLG_Inlay_Open Then If dlg_Inlay.Visible Then dlg_Inlay.Close()
    End Sub
End Module
End Namespace
