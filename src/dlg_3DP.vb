Namespace Calleza
''' <summary>
''' Preview of an imported 3D model: choose free-form or block machining, which starts that mode.
''' </summary>
Public Class dlg_3DP
    Inherits DialogForm

    Public Sub New()
        SourceText = "dlg_3DP"
        Dim B1 As New ImageButton("P3_BTN_Free", "Free", "", New Size(120, 30), "X=1;Y=1", "", True, Me)
        Dim B2 As New ImageButton("P3_BTN_Block", "Block", "", New Size(120, 30), "X=2;Y=1", "", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    ''' <summary>Shaded preview of the model, then the dialog.</summary>
    Public Sub Init_Me()
        STL.Create_Preview(True, True)
        Anzeigen(mw, False, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "P3_") Then Exit Sub
        Close()
        mw.PM_Start(If(e.ContentType = "Block", ProcessingMode.STL_BLOCK, ProcessingMode.STL_FREI))
    End Sub

End Class
End Namespace
