Namespace Calleza
''' <summary>
''' Companion of the order mode: clicks on items raise their machining order by 10 (Shift lowers
''' it) while the numbers are shown on the items. Reset returns all items to the automatic order.
''' </summary>
Public Class dlg_Order
    Inherits DialogForm

    Public Sub New()
        SourceText = "dlg_Order"
        Dim L1 As New InfoLabel("OR_LBL_Instructions", "X=1;Y=1;L=2", Me) With {.NominalSize = New Size(200, 60), .TextAlign = ContentAlignment.TopLeft}
        Dim B1 As New ImageButton("OR_BTN_Reset", "Reset", "Reset", New Size(100, 30), "X=1;Y=2", "Delete", True, Me)
        Dim B2 As New ImageButton("OR_BTN_OK", "OK", "OK", New Size(100, 30), "X=2;Y=2", "Yes", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "OR_") Then Exit Sub
        Select Case e.ContentType
            Case "Reset"
                UNDO_ADD(UndoType.OBJ_Props, "DLG Order")
                For Each I In OBJ.Items : I.Order_Soll = Double.MinValue : Next
                Suggest_Repaint(False)
            Case "OK"
                Close()
        End Select
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible AndAlso CurrentMode = MachiningOperation.Order Then AM_Start(MachiningOperation.Selektieren)
    End Sub

End Class
End Namespace
