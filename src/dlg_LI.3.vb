' Shows the state of the entries held in ïîĩ.íìī.īìî in a grid, with labels for the current id,
' and passes the user's actions back to ïîĩ. Update_View rebuilds the whole view from ïîĩ each
' time. It runs when the form becomes visible and after each handled button or grid event. When
' the form is hidden, the mail text is written back only if it changed.
Option Explicit On

Namespace Calleza
Public Class ĩĩī
    Private Sub Update_View()
        Dim id As String = ïîĩ.iĩĩ()
        Dim selected As String = lst_Overview.Selected_Tag_S()
        If Leer(selected) Then selected = id
        ïîĩ.ììī()
        lbl_ID_Value.Set_TXT_and_C(id, Color_Blau)
        lbl_Status_Value.Set_TXT_and_C(S(ïîĩ.īîĩ(id), Ü(Str_Gen.îîî({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.îîî({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), C(ïîĩ.īîĩ(id), Color_Blau, Color.Gray))
        ' This overrides the status text set on the line above when both ïîĩ.ïií and īîĩ(id) are
        ' true.
        If ïîĩ.ïií AndAlso ïîĩ.īîĩ(id) Then lbl_Status_Value.Set_TXT_and_C(Ü(Str_Gen.îîî({233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        lbl_Name_Value.Set_TXT_and_C(Alt(ïîĩ.îīī(id), My.Computer.Name), Color_Blau)
        lbl_Users_Value.Set_TXT_and_C(Ü(Str_Gen.îîî({233, 272, 672, 885, 443, 797, 857}), ïîĩ.ìïí(), ïîĩ.íìī.íīī), C(ïîĩ.ìïí < ïîĩ.íìī.íīī, Color_Blau, Color_Rot))
        lbl_Updates_Value.Set_TXT_and_C(ïîĩ.ĭîì(), C(ïîĩ.iĩî >= Now, Color_Blau, Color_Rot))
        With lst_Overview
            Dim found As Boolean = False
            .Paint_Grid = True
            .Clear()
            ' The grid is cleared and given a header row before the entry rows are added.
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}), {Str_Gen.îîî({439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.îîî({439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.îîî({75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)
            For Each entry In ïîĩ.íìī.īìî
                Dim state As String = S(entry.Value.ììï, Ü(Str_Gen.îîî({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.îîî({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If entry.Value.íīì Then state = Str_Gen.îîî({123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim rowColor As Color = C(entry.Value.ììï, Color.Black, Color.Gray)
                If Gleich(entry.Key, id) Then
                    rowColor = Color_Blau
                    found = True
                End If
                ' entry.Key is also the row tag, so Get_Tag_S in _C returns the key of the
                ' selected entry.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean() {False, True, False}), {entry.Key, entry.Value.īîï, state}, 0, entry.Key, Nothing, 0, rowColor, "Consolas", True, False)
            Next
            ' If no entry matched id, a row for it is added with the machine name, so the current
            ' id always appears in the grid.
            If Not found Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean() {False, True, False}), {id, My.Computer.Name, Ü(Str_Gen.îîî({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, id, Nothing, 0, Color_Blau, "Consolas", True, False)
        End With
        lst_Overview.Set_Tag_S(selected, False)
        edt_Mail.Text = ïîĩ.íìī.ĭĭî
    End Sub

    Private Sub _C(e As eInfo) Handles btn_OK.Changed, lst_Overview.Changed, btn_Enable.Changed, btn_Disable.Changed
        Select Case e.CT
            ' Both button cases act on the selected row's key, then fall through to the refresh at
            ' the end.
            Case Str_Gen.îîî({56, 203, 578, 658, 732, 815}) : ïîĩ.īìĭ(lst_Overview.Get_Tag_S)
            Case Str_Gen.îîî({533, 650, 732, 112, 287, 732, 815}) : ïîĩ.ïîî(lst_Overview.Get_Tag_S)
            Case Str_Gen.îîî({123, 196, 323, 416, 804, 993, 132, 267})
                ' Only edits in column 1, which holds īîï, are forwarded.
                If e.Spalte <> 1 OrElse e.EVNT <> EV.Edit Then Exit Sub
                ïîĩ.ĭîï(e.Tag_S, e.TXT)
            ' Exits right after closing, so the closed form is not refreshed.
            Case Str_Gen.îîî({123, 132})
                Close()
                Exit Sub
            Case Else
                Exit Sub
        End Select
        Update_View()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Update_View()
            ' The layout runs after the refresh, so it sees the rebuilt grid.
            Call Grid_Layout(Me, Str_Gen.îîî({10, 106}), Nothing)
            Exit Sub
        End If
        Dim mail As String = edt_Mail.Text
        ' An empty mail field falls back to the value from ïīï.íìĭ.
        If mail = "" Then mail = ïīï.íìĭ(Str_Gen.îîî({158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
        ' The value is stored only when it differs, which skips a write on every hide.
        If mail <> ïîĩ.íìī.ĭĭî Then ïîĩ.îìî(mail)
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        edt_Mail.Redraw_Border(e.Graphics)
    End Sub

End Class
End Namespace
