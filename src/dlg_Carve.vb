Namespace Calleza
''' <summary>
''' Carving of a picture: the outlines of its regions darker than the threshold, the picture
''' Width wide from 0, 0, become carve items in one group.
''' </summary>
Public Class dlg_Carve
    Inherits DialogForm

    Friend CA_UD_Width, CA_UD_Threshold As SteppedNumberBox
    Private Bild As Bitmap

    Public Sub New()
        SourceText = "dlg_Carve"
        CA_UD_Width = New SteppedNumberBox("CA_UD_Width", "V", "", "X=2;Y=1", 1, 10000, Unit2.Length, Me) With {.Value = 100}
        CA_UD_Threshold = New SteppedNumberBox("CA_UD_Threshold", "V", "", "X=2;Y=2", 1, 99, Unit2.Prozent, Me) With {.Value = 50}
        Dim L1 As New InfoLabel("CA_UD_Width", "X=1;Y=1", Me), L2 As New InfoLabel("CA_UD_Threshold", "X=1;Y=2", Me)
        Dim B1 As New ImageButton("CA_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=3", "Yes", True, Me)
        Dim B2 As New ImageButton("CA_BTN_Cancel", "Cancel", "Cancel", New Size(100, 30), "X=2;Y=3", "No", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Public Overloads Sub Anzeigen(D As String)
        Using B As Image = Image.FromFile(D)
            Bild = New Bitmap(B)
        End Using
        Anzeigen(mw, False, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "CA_") Then Exit Sub
        If e.ContentType = "OK" Then Erzeugen()
        If e.ContentType = "OK" OrElse e.ContentType = "Cancel" Then Close()
    End Sub

    Private Sub Erzeugen()
        UNDO_ADD(UndoType.Item_Added, "DLG Carve")
        Dim W = CA_UD_Width.Value, H = W * Bild.Height / Bild.Width
        ' One cell per picture pixel, at most 20 cells per unit.
        Dim Res = Math.Min(Bild.Width / W, 20)
        Dim T As New TraceBitmap(New BoundingBox(New Point4D(0), New Point4D(W, H)), Res, 0)
        T.Draw_Bild(Bild, CA_UD_Threshold.Value / 100)
        OBJ.Deselect_All()
        Groups.Add(Ü("Group") & " " & (Groups.Count + 1))
        For Each K In T.Trace(False, True).Where(Function(x) x.Count > 3)
            Dim I As New MachiningItem(SelectionKind.Carve, K)
            I.Groups.Add(Groups.Count - 1)
            OBJ.Items.Add(I)
        Next
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
