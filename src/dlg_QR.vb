Namespace Calleza
''' <summary>
''' The QR code of the opened picture, to edit and place: OK adds it as carve items of the given
''' width. While the dialog is open the carve previews are not built (QR_DLG_Open).
''' </summary>
Public Class dlg_QR
    Inherits DialogForm

    Friend QR_EDT_Text As EditField
    Friend QR_UD_Size As SteppedNumberBox

    Public Sub New()
        SourceText = "dlg_QR"
        QR_EDT_Text = New EditField("QR_EDT_Text", "V", "", "X=2;Y=1", 3, 200, Me)
        QR_UD_Size = New SteppedNumberBox("QR_UD_Size", "V", "", "X=2;Y=2", 1, 10000, Unit2.Length, Me) With {.Value = 50}
        Dim L1 As New InfoLabel("QR_EDT_Text", "X=1;Y=1", Me), L2 As New InfoLabel("QR_UD_Size", "X=1;Y=2", Me)
        Dim B1 As New ImageButton("QR_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=3", "Yes", True, Me)
        Dim B2 As New ImageButton("QR_BTN_Cancel", "Cancel", "Cancel", New Size(100, 30), "X=2;Y=3", "No", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        QR_DLG_Open = Visible
        If Visible AndAlso QR IsNot Nothing Then QR_EDT_Text.Text = QR.Text
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "QR_") Then Exit Sub
        Select Case e.ContentType
            Case "OK"
                If QR_EDT_Text.Text = "" Then Exit Sub
                UNDO_ADD(UndoType.Item_Added, "DLG QR")
                Close()
                QR.Erzeugen(QR_EDT_Text.Text, QR_UD_Size.Value)
                OBJ.Neuberechnen(False, False, False, True, True, "")
                Suggest_Repaint(False)
            Case "Cancel"
                Close()
        End Select
    End Sub

End Class
End Namespace
