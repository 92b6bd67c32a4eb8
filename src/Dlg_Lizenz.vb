' Shows the license state of this machine and a grid of the entries in íìî.íĭi.ĭĭï, and forwards
' the user's actions on that grid back to íìî. Anzeige_Aktualisieren rebuilds every label and grid
' row from íìî. The shared change handler calls one íìî operation and then rebuilds, while showing
' the form rebuilds it and hiding it stores the mail address.
Namespace Calleza
Public Class ïîí

    ''' <summary>
    ''' Rebuilds the whole view. The selected row is kept by reading its tag before Clear and
    ''' restoring it after the rows are re-added.
    ''' </summary>
    Private Sub Anzeige_Aktualisieren()
        Dim ID = íìî.iîī

        Dim Selected As String = LST_Overview.Selected_Tag_S
        ' With nothing selected, the current ID is selected after the rebuild.
        If Strings.Leer(Selected) Then Selected = ID

        íìî.ĭĭi

        LBL_ID_Value.Set_TXT_and_C(ID, Color_Blau)
        LBL_Status_Value.Set_TXT_and_C(íìî.íĩï(ID).S(Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), íìî.íĩï(ID).C(Color_Blau, Color.Gray))

        ' Runs after the line above so that it can replace that status text with grey text when
        ' both íìî.îìī and íìî.íĩï(ID) are true.
        If íìî.îìī AndAlso íìî.íĩï(ID) Then LBL_Status_Value.Set_TXT_and_C(Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)


        LBL_Name_Value.Set_TXT_and_C(Alt(íìî.ĩĩí(ID), My.Computer.Name), Color_Blau)
        ' The colour depends on whether íìî.ïīi is still below íìî.íĭi.īìī.
        LBL_Users_Value.Set_TXT_and_C(Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 885, 443, 797, 857}), íìî.ïīi, íìî.íĭi.īìī), (íìî.ïīi < íìî.íĭi.īìī).C(Color_Blau, Color_Rot))
        ' The colour depends on whether íìî.ìíi is at or after the current time.
        LBL_Updates_Value.Set_TXT_and_C(íìî.ììi, (íìî.ìíi >= Now()).C(Color_Blau, Color_Rot))

        With LST_Overview
            .Paint_Grid = True
            .Clear()
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}), {Str_Gen.iìī(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.iìī(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.iìī(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            Dim Gefunden As Boolean

            ' Each row's tag is the entry key. Selection, the enable and disable actions and the
            ' edit handler all identify the row by this key.
            For Each x In íìî.íĭi.ĭĭï
                Dim E_Mail = x.Value.îíî.S(Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If x.Value.ìīï Then E_Mail = Str_Gen.iìī(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})

                Dim Farbe As Color = x.Value.îíî.C(Color.Black, Color.Gray)

                ' The current machine's row is drawn in blue and counted as found.
                If Gleich(x.Key, ID) Then
                    Farbe = Color_Blau
                    Gefunden = True
                End If

                ' Only the middle column is flagged True, and it is the column the edit handler
                ' accepts (Spalte = 1).
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {x.Key, x.Value.íīï, E_Mail}, 0, x.Key, Nothing, 0, Farbe, "Consolas", True, False)
            Next

            ' Adds a row for this machine when no entry matched, so the ID fallback for the
            ' selection still finds a row.
            If Gefunden = False Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {ID, My.Computer.Name, Ü(Str_Gen.iìī(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, ID, Nothing, 0, Color_Blau, "Consolas", True, False)

        End With

        LST_Overview.Set_Tag_S(Selected, False)
        ' This stored value is what the hide branch compares against.
        EDT_Mail.Text = íìî.íĭi.ĩīĩ

    End Sub

    ''' <summary>
    ''' Handles all four controls. Each branch that does not exit falls through to a rebuild.
    ''' </summary>
    Private Sub _C(e As eInfo) Handles LST_Overview.Changed,
                                       BTN_Ok.Changed,
                                       BTN_Enable.Changed,
                                       BTN_Disable.Changed

        Select Case e.CT
            Case Str_Gen.iìī(New Integer() {56, 203, 578, 658, 732, 815})
                íìî.íĩî(LST_Overview.Get_Tag_S)
            Case Str_Gen.iìī(New Integer() {533, 650, 732, 112, 287, 732, 815})
                íìî.îîĩ(LST_Overview.Get_Tag_S)
            Case Str_Gen.iìī(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Other events in the grid return before the rebuild.
                If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then
                    íìî.ïĭí(e.Tag_S, e.TXT)
                Else
                    Exit Sub
                End If
            Case Str_Gen.iìī(New Integer() {123, 132})
                ' Returns so that no rebuild runs on a closing dialog.
                Close() : Exit Sub
            Case Else
                Exit Sub
        End Select

        Anzeige_Aktualisieren()
    End Sub


    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Anzeige_Aktualisieren()
            CF.Grid_Layout(Me, Str_Gen.iìī(New Integer() {10, 106}), Nothing)
        Else
            Dim Mail = EDT_Mail.Text
            ' When the field is empty, the value from iïì.îîí is used instead.
            If Mail = "" Then Mail = iïì.îîí(Str_Gen.iìī(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)

            ' Calls íìî.ĩïĭ only when the address has changed.
            If Mail <> íìî.íĭi.ĩīĩ Then íìî.ĩïĭ(Mail)
        End If
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub


End Class
End Namespace
