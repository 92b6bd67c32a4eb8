' Shows the state held by ìîĩ in labels and an overview grid, and passes user actions back to it.
' Aktualisieren is the single refresh path: it calls ìîĩ.ïīĭ, sets the labels, rebuilds the grid
' from ìîĩ.ìĩĩ.íïĩ and restores the selection by row tag. _C dispatches control changes by e.CT
' and refreshes only after an action has run. _VC refreshes when the dialog is shown and writes
' the edited mail text back when it is hidden.
Namespace Calleza
Public Class íĩí

    Private Sub Aktualisieren()
        ' The selection is saved before the grid is rebuilt, and the local key ZLM is reselected
        ' when nothing was selected.
        Dim ZLM$ = ìîĩ.ïìî, SL$ = LST_Overview.Selected_Tag_S
        If Leer(SL) Then SL = ZLM

        ìîĩ.ïīĭ()

        LBL_ID_Value.Set_TXT_and_C(ZLM, Color_Blau)

        LBL_Status_Value.Set_TXT_and_C(ìîĩ.ïìí(ZLM).S(Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), ìîĩ.ïìí(ZLM).C(Color_Blau, Color.Gray))

            ' This runs after the status line above, so it replaces that status when both
            ' conditions hold.
            If ìîĩ.íĭì AndAlso ìîĩ.ïìí(ZLM) Then LBL_Status_Value.Set_TXT_and_C(Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)

            LBL_Name_Value.Set_TXT_and_C(Alt(ìîĩ.ííî(ZLM), My.Computer.Name), Color_Blau)

            ' The comparison is strict, so 5 of 5 yields False, just as 6 of 5 does.
            LBL_Users_Value.Set_TXT_and_C(Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 885, 443, 797, 857}), ìîĩ.íīĩ, ìîĩ.ìĩĩ.ìĩî), (ìîĩ.íīĩ < ìîĩ.ìĩĩ.ìĩî).C(Color_Blau, Color_Rot))

            LBL_Updates_Value.Set_TXT_and_C(ìîĩ.īìĭ, (ìîĩ.ííi >= Now).C(Color_Blau, Color_Rot))

            With LST_Overview
                .Paint_Grid = True
                .Clear()

                ' The header row passes all-False flags, while data rows set the second column's
                ' flag; that column is index 1, the only one whose edits _C forwards.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}), {Str_Gen.îíî(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.îíî(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.îíî(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

                Dim Grenze As Boolean = False
                For Each Z In ìîĩ.ìĩĩ.íïĩ
                    Dim ZLZ$ = Z.Value.íiï.S(Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))) : If Z.Value.íîî Then ZLZ = Str_Gen.îíî(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})

                    ' Both assignments sit in the single-line If, so only the row keyed ZLM sets
                    ' Grenze.
                    Dim ZLC As Color = Z.Value.íiï.C(Color.Black, Color.Gray) : If Gleich(Z.Key, ZLM) Then ZLC = Color_Blau : Grenze = True
                    .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {Z.Key, Z.Value.îĩî, ZLZ}, 0, Z.Key, Nothing, 0, ZLC, "Consolas", True, False)
                Next
                ' When no entry matched ZLM, a row for the local machine is appended so that it
                ' always appears.
                If Not Grenze Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {ZLM, My.Computer.Name, Ü(Str_Gen.îíî(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, ZLM, Nothing, 0, Color_Blau, "Consolas", True, False)
            End With

            LST_Overview.Set_Tag_S(SL, False)

        EDT_Mail.Text = ìîĩ.ìĩĩ.ïìĩ
    End Sub

    Private Sub _C(e As eInfo) Handles BTN_OK.Changed, LST_Overview.Changed, BTN_Enable.Changed, BTN_Disable.Changed
        Select Case e.CT
            Case Str_Gen.îíî(New Integer() {56, 203, 578, 658, 732, 815}) : ìîĩ.ïíĭ(LST_Overview.Get_Tag_S())
            Case Str_Gen.îíî(New Integer() {533, 650, 732, 112, 287, 732, 815}) : ìîĩ.ìiĩ(LST_Overview.Get_Tag_S())
            ' Only edits in column 1 reach ìîĩ.īíí, with the row key as tag, and other events exit
            ' without a refresh.
            Case Str_Gen.îíî(New Integer() {123, 196, 323, 416, 804, 993, 132, 267}) : If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then ìîĩ.īíí(e.Tag_S, e.Text) Else Exit Sub
            Case Str_Gen.îíî(New Integer() {123, 132})
                ' Exit Sub stops the refresh from running after the dialog has been closed.
                Close() : Exit Sub
            Case Else : Exit Sub
        End Select
        Call Aktualisieren()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Sichtbar: Inhalte aktuell machen
        If Visible Then
            ' Exit Sub keeps the write-back below from running when the dialog is shown.
            Aktualisieren() : Call Grid_Layout(Me, Str_Gen.îíî(New Integer() {10, 106}), Nothing) : Exit Sub
        End If

        ' Name ändern
        Dim Name$ = EDT_Mail.Text
            If Name = "" Then Name = ïíï.ĩíī(Str_Gen.îíî(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            ' ìîĩ.īĭĭ is called only when the text differs from the stored value that the refresh
            ' loaded into EDT_Mail.
            If Name <> ìîĩ.ìĩĩ.ïìĩ Then ìîĩ.īĭĭ(Name)
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles MyBase.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
