Namespace Calleza
''' <summary>
''' Dowel joints: OK puts one on the longest edge of each selected part or hole, with the slot and
''' hole sizes of the fields (kept in DowelSettings). Tools left empty there take the current tool.
''' </summary>
Public Class dlg_Dowel
    Inherits DialogForm

    Friend DO_UD_Length, DO_UD_Depth, DO_UD_Position, DO_UD_Diameter As SteppedNumberBox

    Public Sub New()
        SourceText = "dlg_Dowel"
        DO_UD_Length = New SteppedNumberBox("DO_UD_Length", "", "", "X=2;Y=1", 0, 1000, Unit2.Length, Me)
        DO_UD_Depth = New SteppedNumberBox("DO_UD_Depth", "", "", "X=2;Y=2", 0, 1000, Unit2.Length, Me)
        DO_UD_Position = New SteppedNumberBox("DO_UD_Position", "", "", "X=2;Y=3", -1000, 1000, Unit2.Length, Me)
        DO_UD_Diameter = New SteppedNumberBox("DO_UD_Diameter", "", "", "X=2;Y=4", 0, 1000, Unit2.Length, Me)
        Dim L1 As New InfoLabel("DO_UD_Length", "X=1;Y=1", Me), L2 As New InfoLabel("DO_UD_Depth", "X=1;Y=2", Me)
        Dim L3 As New InfoLabel("DO_UD_Position", "X=1;Y=3", Me), L4 As New InfoLabel("DO_UD_Diameter", "X=1;Y=4", Me)
        Dim B1 As New ImageButton("DO_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=5", "Yes", True, Me)
        Dim B2 As New ImageButton("DO_BTN_Cancel", "Cancel", "Cancel", New Size(100, 30), "X=2;Y=5", "No", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        AM_Start(MachiningOperation.Dowel)
        DO_UD_Length.Value = DowelSettings.PocketLength
        DO_UD_Depth.Value = DowelSettings.PocketDepth
        DO_UD_Position.Value = DowelSettings.DrillPosition
        DO_UD_Diameter.Value = DowelSettings.DrillDiameter
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "DO_") Then Exit Sub
        If e.ContentType = "OK" Then Setzen()
        If e.ContentType = "OK" OrElse e.ContentType = "Cancel" Then Close()
    End Sub

    Private Sub Setzen()
        DowelSettings.PocketLength = DO_UD_Length.Value
        DowelSettings.PocketDepth = DO_UD_Depth.Value
        DowelSettings.DrillPosition = DO_UD_Position.Value
        DowelSettings.DrillDiameter = DO_UD_Diameter.Value
        If DowelSettings.Tool_Pocket = "" Then DowelSettings.Tool_Pocket = TLS.Tool
        If DowelSettings.Tool_Top = "" Then DowelSettings.Tool_Top = TLS.Tool
        For Each I In OBJ.SEL_Items.Where(Function(x) x.Räumbar).ToList
            ' The material lies left of a part's non-clockwise edge and right of a hole's.
            Dim Kante = I.MainContour.Longest_Line : If I.Kind = SelectionKind.Hole Then Kante = _Linie.Umdrehen(Kante)
            Dim O As New MachiningItem(SelectionKind.Dowel, New Contour2(Kante), False, 0, False, False, "", Double.MinValue, DowelSettings.Tool_Pocket)
            O.Dowel = New _Dowel().Copy(O)
            OBJ.Items.Add(O)
        Next
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
