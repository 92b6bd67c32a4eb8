' A dialog that lists the entries keyed in îîĩ.īïî.íïĩ, marks the row for the current ID and shows
' status, name, user-count and update labels above the list. Grid reads everything from îîĩ and
' rebuilds the labels and the list, keeping the selection. The shared handler matches the sender's
' name, calls the matching îîĩ method and then calls Grid again. When the dialog is hidden, the
' mail text is written back only if it changed.
Namespace Calleza
Public Class _D_LI
    Inherits _DLG
    Private Sub Grid()

        Dim ID = îîĩ.īîĩ()
        ' With nothing selected, the selection falls back to the current ID, so the re-selection
        ' after the rebuild still has a key to look for.
        Dim ID_Selected = LST_Overview.Selected_Tag_S
        If Leer(ID_Selected) Then ID_Selected = ID

        îîĩ.ĭîí()

        LBL_ID_Value.Set_TXT_and_C(ID, Color_Blau)
        LBL_Status_Value.Set_TXT_and_C(S(îîĩ.ĩĩí(ID), Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), C(îîĩ.ĩĩí(ID), Color_Blau, Color.Gray))
        ' This overrides the status set above and shows it in gray when both flags are true.
        If (îîĩ.ĭïi AndAlso îîĩ.ĩĩí(ID)) Then
            LBL_Status_Value.Set_TXT_and_C(Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If

        LBL_Name_Value.Set_TXT_and_C(Alt(îîĩ.iĩī(ID), My.Computer.Name), Color_Blau)
        ' Red once the count reaches the limit: for example, 5 of 5 is red and 4 of 5 is blue.
        LBL_Users_Value.Set_TXT_and_C(Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 885, 443, 797, 857}), CStr(îîĩ.ĩîï), CStr(îîĩ.īïî.ìíî)), C(îîĩ.ĩîï < îîĩ.īïî.ìíî, Color_Blau, Color_Rot))
        ' Red once the date ïīî is earlier than now.
        LBL_Updates_Value.Set_TXT_and_C(îîĩ.ĭīĭ(), C(îîĩ.ïīî >= Now, Color_Blau, Color_Rot))

        With LST_Overview
            Dim Found = False
            .Paint_Grid = True
            .Clear()
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}), {Str_Gen.īïi(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.īïi(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.īïi(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)
            For Each kp In îîĩ.īïî.íïĩ
                Dim Mail = S(kp.Value.iïĭ, Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                ' The iìī flag replaces the mail text chosen just above.
                If kp.Value.iìī Then Mail = Str_Gen.īïi(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim RowColor = C(kp.Value.iïĭ, Color.Black, Color.Gray)
                ' The row for the current ID is blue, and Found stops the extra row below from
                ' being added.
                If Gleich(kp.Key, ID) Then
                    RowColor = Color_Blau
                    Found = True
                End If
                ' The key is the row tag, which Get_Tag_S later returns to the handlers; only the
                ' middle column has its flag set.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {kp.Key, kp.Value.īìî, Mail}, 0, kp.Key, Nothing, 0, RowColor, "Consolas", True, False)
            Next
            ' If the current ID is not among the entries, a row using the machine name is added
            ' for it.
            If Not Found Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {ID, My.Computer.Name, Ü(Str_Gen.īïi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, ID, Nothing, 0, Color_Blau, "Consolas", True, False)
        End With

        LST_Overview.Set_Tag_S(ID_Selected, False)
        EDT_Mail.Text = îîĩ.īïî.íĩĩ
    End Sub

    Private Sub _C(e As eInfo) Handles LST_Overview.Changed, BTN_Enable.Changed, BTN_Disable.Changed, BTN_OK.Changed
        Select Case e.CT
            Case Str_Gen.īïi(New Integer() {56, 203, 578, 658, 732, 815})
                îîĩ.îïĩ(LST_Overview.Get_Tag_S)
            Case Str_Gen.īïi(New Integer() {533, 650, 732, 112, 287, 732, 815})
                îîĩ.ïĭì(LST_Overview.Get_Tag_S)
            Case Str_Gen.īïi(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Only edit events in column 1, the middle column, rename an entry.
                If (e.Spalte <> 1 OrElse e.EVNT <> EV.Edit) Then Return
                îîĩ.ïiī(e.Tag_S, e.TXT)
            Case Str_Gen.īïi(New Integer() {123, 132})
                ' Returns at once, so the grid is not rebuilt for a dialog that is closing.
                Close()
                Return
            ' Other senders return without a rebuild.
            Case Else
                Return
        End Select
        Grid()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Grid()
            CF.Grid_Layout(Me, Str_Gen.īïi(New Integer() {10, 106}), Nothing)
        Else
            Dim Mail = EDT_Mail.Text
            ' An empty box is replaced by the value from īìì.ĩīì before the comparison.
            If Mail = "" Then Mail = īìì.ĩīì(Str_Gen.īïi(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            If Mail <> îîĩ.īïî.íĩĩ Then îîĩ.ĩîî(Mail)
        End If
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
