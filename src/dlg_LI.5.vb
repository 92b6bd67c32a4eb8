' A license dialog: it shows the license state of this machine and lists every device stored in
' Lic.Data.Users, and it lets the user enable, disable or rename a device and set a mail address.
' Refresh_View rebuilds all labels and the list from Lic each time it runs, and keeps the selected
' row by its tag. _C carries out one Lic action per event and then calls Refresh_View. Showing the
' dialog refreshes it and lays it out, and hiding it saves the mail address.
Namespace Calleza
Public Class dlg_LI
    Inherits _DLG


    Private Sub Refresh_View()

        ' The id and the selected tag are read before the list is cleared, so the selection can be
        ' restored at the end.
        Dim id As String = Lic.Get_ID()
        Dim selected_Tag As String = Lst_Overview.Selected_Tag_S()

        ' With nothing selected, this machine's row is the one reselected after the rebuild.
        If Leer(selected_Tag) Then selected_Tag = id

        ' Runs before every status query below.
        Lic.Update_Status()

        Lbl_ID_Value.Set_TXT_and_C(id, Color_Blau)

        Lbl_Status_Value.Set_TXT_and_C(S(Lic.Is_Licensed(id), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))),
                                       C(Lic.Is_Licensed(id), Color_Blau, Color.Gray))

        ' Overwrites the status text set just above, so it must stay after that call.
        If Lic.Is_Blocked() AndAlso Lic.Is_Licensed(id) Then Lbl_Status_Value.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)

        Lbl_Name_Value.Set_TXT_and_C(Alt(Lic.Get_Name(id), My.Computer.Name), Color_Blau)

        Lbl_Users_Value.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 885, 443, 797, 857}), CStr(Lic.Used_Count()), CStr(Lic.Data.Max_Users)),
                                      C(Lic.Used_Count() < Lic.Data.Max_Users, Color_Blau, Color_Rot))

        Lbl_Updates_Value.Set_TXT_and_C(Lic.Update_Date_Text(), C(Lic.Update_Date() >= Now, Color_Blau, Color_Rot))


        With Lst_Overview
            ' Stays False when this id is not among the stored devices. In that case a row for
            ' this machine is appended after the loop, so it is always listed.
            Dim found = False

            .Paint_Grid = True

            .Clear()
            ' The first row after Clear is the three-column header. The data rows use the same
            ' layout: key, name and status.
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean(2) {}),
                       New String() {Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}),
                                     Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}),
                                     Str_Gen.Decode(New Integer() {75, 244, 907, 118, 287, 443})},
                       0, "", Nothing, 0, Nothing, "Consolas", False, True)

            For Each device In Lic.Data.Users

                Dim status = S(device.Value.Licensed, Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))

                ' The blocked text replaces the licensed or unlicensed text.
                If device.Value.Blocked Then status = Str_Gen.Decode(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})

                Dim row_Color = C(device.Value.Licensed, Color.Black, Color.Gray)

                ' This machine's row is drawn in Color_Blau whatever its license state.
                If Gleich(device.Key, id) Then
                    row_Color = Color_Blau
                    found = True
                End If

                ' The row tag is the device key, which _C reads back through Get_Tag_S and
                ' e.Tag_S. Only the middle entry of the Boolean array is True, matching the name
                ' column (Spalte 1) whose edits _C saves.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean() {False, True, False}),
                           New String() {device.Key, device.Value.Name, status},
                           0, device.Key, Nothing, 0, row_Color, "Consolas", True, False)
            Next

            If Not found Then
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean() {False, True, False}),
                           New String() {id, My.Computer.Name, Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))},
                           0, id, Nothing, 0, Color_Blau, "Consolas", True, False)
            End If

        End With

        Lst_Overview.Set_Tag_S(selected_Tag, False)

        Edt_Mail.Text = Lic.Data.Mail

    End Sub

    ''' <summary>
    ''' Cases that match perform one Lic call and fall through to Refresh_View. Close and unmatched
    ''' events leave without refreshing.
    ''' </summary>
    Private Sub _C(e As eInfo) Handles Btn_OK.Changed, Lst_Overview.Changed, Btn_Enable.Changed, Btn_Disable.Changed

        Select Case e.CT

            Case Str_Gen.Decode(New Integer() {56, 203, 578, 658, 732, 815})
                Lic.Enable_Device(Lst_Overview.Get_Tag_S())

            Case Str_Gen.Decode(New Integer() {533, 650, 732, 112, 287, 732, 815})
                Lic.Disable_Device(Lst_Overview.Get_Tag_S())

            Case Str_Gen.Decode(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Other list events, such as a plain selection change, exit without saving or
                ' refreshing.
                If e.Spalte <> 1 OrElse e.EVNT <> EV.Edit Then Exit Sub

                Lic.Set_Device_Name(e.Tag_S, e.TXT)

            Case Str_Gen.Decode(New Integer() {123, 132})
                Close()
                ' Skips Refresh_View for a dialog that is closing.
                Exit Sub

            Case Else
                Exit Sub

        End Select

        Refresh_View()

    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then

            Refresh_View()

            ' The layout runs after Refresh_View has filled the labels and the list.
            CF.Grid_Layout(Me, Str_Gen.Decode(New Integer() {10, 106}), Nothing)

        Else

            Dim mail = Edt_Mail.Text

            ' An empty field prompts for the address through Input_Dlg.
            If mail = "" Then
                mail = Input_Dlg.Ask(Str_Gen.Decode(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            End If

            ' Set_Mail is called only when the value differs from the stored one.
            If mail <> Lic.Data.Mail Then Lic.Set_Mail(mail)

        End If

    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint

        ' The mail field's border is redrawn on every paint of the form.
        Edt_Mail.Redraw_Border(e.Graphics)

    End Sub

End Class
End Namespace
