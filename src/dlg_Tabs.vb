Namespace Calleza
''' <summary>
''' Tabs for the selected items: Count tabs spread evenly along each toolpath, with their length
''' and height (height above the final depth).
''' </summary>
Public Class dlg_Tabs
    Inherits DialogForm

    Friend TA_UD_Count, TA_UD_Length, TA_UD_Height As SteppedNumberBox

    Public Sub New()
        SourceText = "dlg_Tabs"
        TA_UD_Count = New SteppedNumberBox("TA_UD_Count", "Count", "", "X=2;Y=1", 0, 100, Unit2.Int, Me) With {.Value = 4}
        TA_UD_Length = New SteppedNumberBox("TA_UD_Length", "Length", "", "X=2;Y=2", 0, 1000, Unit2.Length, Me) With {.Value = Einstellungen.Def_Anbindungslänge}
        TA_UD_Height = New SteppedNumberBox("TA_UD_Height", "Height", "", "X=2;Y=3", 0, 1000, Unit2.Length, Me) With {.Value = 1}
        Dim L1 As New InfoLabel("TA_UD_Count", "X=1;Y=1", Me), L2 As New InfoLabel("TA_UD_Length", "X=1;Y=2", Me), L3 As New InfoLabel("TA_UD_Height", "X=1;Y=3", Me)
        Dim B1 As New ImageButton("TA_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=4", "Yes", True, Me)
        Dim B2 As New ImageButton("TA_BTN_Cancel", "Cancel", "Cancel", New Size(100, 30), "X=2;Y=4", "No", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "TA_") Then Exit Sub
        If e.ContentType = "OK" Then Setzen()
        If e.ContentType = "OK" OrElse e.ContentType = "Cancel" Then Close()
    End Sub

    Private Sub Setzen()
        Dim N = CInt(TA_UD_Count.Value)
        For Each I In OBJ.SEL_Items.Where(Function(x) x.Anbindbar)
            I.TabLength = TA_UD_Length.Value
            I.TabHeight = TA_UD_Height.Value
            I.Modify_Anbindung(True, False, False, False, Nothing)
            For J = 0 To N - 1
                I.Add_Anbindung(I.OffsetContour.Interpolationspunkt_Prozentual((J + 0.5) / N))
            Next
            I.Neuberechnen(False, True, False, False)
        Next
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
