' A dialog that edits miter settings in its numeric fields and applies them to every machining
' item of the miter kind. Showing it records an undo step, starts the miter operation, loads the
' first miter item's values into the fields and rebuilds. Hiding it returns to selection. Global
' change events rebuild all miter items and the preview, unless updating is in progress or
' EV_Filter rejects the event for "MI_". The "Delete" content type removes the items and "OK"
' closes the dialog.
Namespace Calleza
Public Class dlg_Gehrung
    Inherits DialogForm

    Private Sub _L() Handles Me.Load
        ' Removing before adding keeps one subscription across repeated loads, so one event never
        ' triggers several rebuilds.
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
    End Sub

    Private Sub _C(e As eInfo)
        If Globale_Variablen.Updating Then Exit Sub
        If Globale_Variablen.EV_Filter(e, "MI_") Then Exit Sub

        Select Case e.ContentType
            Case "Delete"
                Delete()
                Return
            Case "OK"
                Me.Close()
                Return
        End Select

        Aktualisieren()
    End Sub
    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            AM_Start(MachiningOperation.Selektieren)
            Exit Sub
        End If

        ' The undo step is recorded before Aktualisieren overwrites the joint of every miter item.
        UNDO_ADD(UndoType.ALL, "DLG Gehrung")
        AM_Start(MachiningOperation.Gehrung)

        Update_Layout()

        ' Only the first miter item seeds the fields; the rebuild then copies these values to all
        ' the others.
        Dim T = OBJ.Filter(SelectionKind.Gehrung).FirstOrDefault

        If T Is Nothing = False Then
            If T.Gehrung Is Nothing = False Then
                With T.Gehrung
                    MI_UD_Thickness.Value = .Dicke
                    MI_UD_Teilung.Value = .Teilung
                    MI_UD_Rand.Value = .Rand_Soll
                    MI_UD_Top.Value = .Top
                    BottomBox.Value = .BottomOffset
                    MI_UD_Cutoff.Value = .Cutoff
                    MI_UD_Spiel.Value = .Spiel
                    MI_UD_Step.Value = .Schritt
                    MI_UD_Tab.Value = .Tab
                End With
            End If
        End If

        Aktualisieren()
    End Sub




    Private Sub Delete()
        For Each i In OBJ.Items
            ' The selection becomes exactly the miter items, so Del_SEL removes those and nothing
            ' else.
            i.Selected = i.Kind = SelectionKind.Gehrung
        Next
        OBJ.Del_SEL()
        modul_paint.Neuzeichnen(RenderQuality.Normal, "")
    End Sub
    Private Sub Aktualisieren()

        ' Limits follow thickness. With thickness 20, top allows up to 10, bottom ranges from 1 to
        ' 10, and cutoff is capped at the current bottom value.
        MI_UD_Top.Max = MI_UD_Thickness.Value * 0.5
        BottomBox.Min = MI_UD_Thickness.Value * 0.05
        BottomBox.Max = MI_UD_Thickness.Value * 0.5
        MI_UD_Cutoff.Max = BottomBox.Value

        For Each i In OBJ.Filter(SelectionKind.Gehrung)
            ' Each joint is rebuilt from the fields but keeps its own side; an item without a
            ' joint takes the preview's side.
            i.Gehrung = CreateMiter(i, If(i.Gehrung Is Nothing, True, i.Gehrung.SideB))
            i.Selected = True
        Next

        ' The preview has no item and always uses side True.
        M_Punktsammler.Gehrung_Preview = CreateMiter(Nothing, True)
        modul_paint.Neuzeichnen(RenderQuality.Normal, "")

    End Sub
    Function CreateMiter(Item As MachiningItem, AB As Boolean) As _Gehrung
        Return New _Gehrung(Item, AB,
                            MI_UD_Thickness.Value,
                            MI_UD_Teilung.Value,
                            MI_UD_Rand.Value,
                            MI_UD_Top.Value,
                            BottomBox.Value,
                            MI_UD_Cutoff.Value,
                            MI_UD_Spiel.Value,
                            MI_UD_Step.Value,
                            MI_UD_Tab.Value)

    End Function

    Private Sub Update_Layout()

        ControlFields.Grid_Layout(MainPanel, "RS", Nothing)

        ControlFields.U(MainPanel, 0, 0, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub


End Class
End Namespace
