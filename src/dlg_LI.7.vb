' Shows the licence state of this computer and the licensed users, and lets the user enable or
' disable entries, rename a computer and set an e-mail address. Update_View calls Lizenz.Reload
' and then rebuilds every label and the grid. It runs again after each handled change event and
' whenever the dialog becomes visible. Each grid row is tagged with its user key, which the enable
' and disable actions read back. When the dialog is hidden, the e-mail field is written back to
' Lizenz.
Namespace Calleza
Public Class dlg_LI

    Private Sub Update_View()

        Dim User_ID = Lizenz.Get_Computer_ID()

        ' The selected tag is kept before the grid is cleared so the same row can be reselected
        ' afterwards; with no selection it falls back to this computer's ID.
        Dim c_TAG = LI_LST_Overview.Selected_Tag_S()

        If Leer(c_TAG) Then
            c_TAG = User_ID
        Else
        End If

        Lizenz.Reload()

        LI_LBL_Text1.Set_TXT_and_C(User_ID, Color_Blau)

        LI_LBL_Text2.Set_TXT_and_C(Lizenz.Is_Licensed(User_ID).S(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), Lizenz.Is_Licensed(User_ID).C(Color_Blau, Color.Gray))
        ' This replaces the status text set just above with a gray one when this ID is licensed
        ' but the version is not supported.
        If Lizenz.Version_Not_Supported() AndAlso Lizenz.Is_Licensed(User_ID) Then
            LI_LBL_Text2.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        Else
        End If

        LI_LBL_Text1b.Set_TXT_and_C(Alt(Lizenz.Get_Computer_Name(User_ID), My.Computer.Name), Color_Blau)
        ' The count turns red once users reach the licence count, e.g. 3 users and 3 licences
        ' gives 3 < 3 = False, so red.
        LI_LBL_Text3.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 885, 443, 797, 857}), New String() {CStr(Lizenz.Users_Count()), CStr(Lizenz.Info.License_Count)}), (Lizenz.Users_Count() < Lizenz.Info.License_Count).C(Color_Blau, Color_Rot))

        ' The update date shows red once it lies before the current time.
        LI_LBL_Updates_Datum.Set_TXT_and_C(Lizenz.Updates_Until_Text(), (Lizenz.Updates_Until() >= Now).C(Color_Blau, Color_Rot))

        With LI_LST_Overview
            .Paint_Grid = True
            .Clear()
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, False, False}), {Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.Decode(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            ' User_ON records whether this computer's ID is among the listed users; if not, a blue
            ' row with the local machine name is appended after the loop.
            Dim User_ON = False
            For Each de In Lizenz.Info.Users
                Dim c_Hnw = de.Value.Active.S(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                ' Other_Project overrides the status text chosen from Active.
                If de.Value.Other_Project Then c_Hnw = Str_Gen.Decode(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim c_Col = de.Value.Active.C(Color.Black, Color.Gray)


                ' This computer's row is blue whatever its Active state.
                If Gleich(de.Key, User_ID) Then
                    c_Col = Color_Blau
                    User_ON = True
                Else
                End If
                ' The row tag is the user key, so Get_Tag_S later returns the ID for Enable,
                ' Disable and Set_Name.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {de.Key, de.Value.Computer_Name, c_Hnw}, 0, de.Key, Nothing, 0, c_Col, "Consolas", True, False)
            Next

            If Not User_ON Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {User_ID, My.Computer.Name, Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, User_ID, Nothing, 0, Color_Blau, "Consolas", True, False)
        End With

        ' This restores the selection saved at the start, using the rebuilt rows' tags.
        LI_LST_Overview.Set_Tag_S(c_TAG, False)
        LI_EDT_Mail.Text = Lizenz.Info.Email

    End Sub

    ''' <summary>
    ''' Handled cases fall through to Update_View; unmatched events and non-edit grid events jump
    ''' past it.
    ''' </summary>
    Private Sub _C(e As eInfo) Handles LI_BTN_ENDE.Changed, LI_BTN_Disable.Changed, LI_BTN_Enable.Changed, LI_LST_Overview.Changed

        Select Case e.CT

            Case Str_Gen.Decode(New Integer() {56, 203, 578, 658, 732, 815})
                Lizenz.Enable(LI_LST_Overview.Get_Tag_S())

            Case Str_Gen.Decode(New Integer() {533, 650, 732, 112, 287, 732, 815})
                Lizenz.Disable(LI_LST_Overview.Get_Tag_S())

            Case Str_Gen.Decode(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Set_Name receives only edits in column 1, the computer-name column.
                If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then
                    Lizenz.Set_Name(e.Tag_S, e.Text)
                Else
                    GoTo EndOfFunction
                End If

            Case Str_Gen.Decode(New Integer() {123, 132})
                ' beenden
                Close()
                ' Exit Sub skips the refresh after closing.
                Exit Sub

            Case Else
                GoTo EndOfFunction
        End Select

        Update_View()

EndOfFunction:
    End Sub

    Private Sub _VC(o As Object, e As System.EventArgs) Handles Me.VisibleChanged

        If Visible Then
            Update_View()
            Grid_Layout(Me, Str_Gen.Decode(New Integer() {10, 106}), Nothing)
        Else
            ' When the field is empty the user is prompted, and Set_Email runs only if the result
            ' differs from the stored address.
            Dim AE = LI_EDT_Mail.Text
            If AE = "" Then AE = dlg_Input.Get_Input(Str_Gen.Decode(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            If AE <> Lizenz.Info.Email Then Lizenz.Set_Email(AE)
        End If
    End Sub


    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        ' The mail field's border is redrawn on every paint of the dialog.
        LI_EDT_Mail.Redraw_Border(e.Graphics)
    End Sub

End Class
End Namespace
