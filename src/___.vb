' A form that shows the state held by ìîî and lets the user change it. Anzeige_Aktualisieren
' rebuilds every label and LST_Overview from that state. _C matches the event's CT value, makes
' one call to ìîî with the tag of the row involved, and then rebuilds the form. When the form is
' shown it is rebuilt and laid out. When it is hidden, the mail text is written back if it differs
' from the stored value.
Namespace Calleza
Public Class ĩîî
    Private Sub Anzeige_Aktualisieren()
        Dim Own_ID As String = ìîî.îïí()
        Dim Selected_ID As String = LST_Overview.Selected_Tag_S()
        ' When no row is selected, the own ID becomes the selection that is restored after the
        ' list is rebuilt.
        If Leer(Selected_ID) Then Selected_ID = Own_ID

        ìîî.īíï()
        LBL_ID_Value.Set_TXT_and_C(Own_ID, Color_Blau)

        LBL_Status_Value.Set_TXT_and_C(ìîî.ĩīí(Own_ID).S(M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), ìîî.ĩīí(Own_ID).C(Color_Blau, Color.Gray))
        ' This overwrites the text and color set just above, so it must stay after that line.
        If ìîî.iïï() AndAlso ìîî.ĩīí(Own_ID) Then
            LBL_Status_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If

        LBL_Name_Value.Set_TXT_and_C(Alt(ìîî.ïíï(Own_ID), My.Computer.Name), Color_Blau)
        ' The label turns red once ìîî.íïĭ reaches ìîî.íîî.ĩíî. For example, 5 of 5 is red and 4
        ' of 5 is blue.
        LBL_Users_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 885, 443, 797, 857}), ìîî.íïĭ, ìîî.íîî.ĩíî), (ìîî.íïĭ < ìîî.íîî.ĩíî).C(Color_Blau, Color_Rot))
        ' The label is red when ìîî.ĩĩĩ is earlier than the current time.
        LBL_Updates_Value.Set_TXT_and_C(ìîî.ĭîí, (ìîî.ĩĩĩ >= Now).C(Color_Blau, Color_Rot))


        With LST_Overview
            .Paint_Grid = True
            ' Clearing first keeps rows from piling up on each refresh. The header row added next
            ' carries an empty tag.
            .Clear()
            .Add_Zeile(New c_Spalten_Def({_LCT.A, _LCT.A, _LCT.A}, {-1, -1, -1}, {"", "", ""}, {False, False, False}),
                       {Str_Gen.ĭĩi(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}),
                         Str_Gen.ĭĩi(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}),
                         Str_Gen.ĭĩi(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            ' If the own ID is not among the keys, a fallback row with the computer name is
            ' appended, so the own row is always listed.
            Dim ID_found As Boolean = False
            For Each PC As KeyValuePair(Of String, _US) In ìîî.íîî.ĩĩĭ
                Dim Benutzername As String = PC.Value.ïìï.S(M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If PC.Value.íīî Then Benutzername = Str_Gen.ĭĩi(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim Zeilen_Farbe As Color = PC.Value.ïìï.C(Color.Black, Color.Gray)
                ' The own row is blue no matter what color ïìï chose.
                If Gleich(PC.Key, Own_ID) Then
                    Zeilen_Farbe = Color_Blau
                    ID_found = True
                End If
                ' The row tag is PC.Key, which _C reads back through Get_Tag_S and e.Tag_S.
                .Add_Zeile(New c_Spalten_Def({_LCT.A, _LCT.A, _LCT.A}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                           {PC.Key, PC.Value.īîĭ, Benutzername},
                            0, PC.Key, Nothing, 0, Zeilen_Farbe, "Consolas", True, False)
            Next
            If Not ID_found Then .Add_Zeile(New c_Spalten_Def({_LCT.A, _LCT.A, _LCT.A}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                                            {Own_ID, My.Computer.Name, M_Sprache.Ü(Str_Gen.ĭĩi(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, Own_ID, Nothing, 0, Color_Blau, "Consolas", True, False) ' In Liste aufnehmen

        End With

        ' This restores the earlier selection, which Clear dropped.
        LST_Overview.Set_Tag_S(Selected_ID, False)

        EDT_Mail.Text = ìîî.íîî.ìĩì
    End Sub

    Private Sub _C(ByVal e As eInfo) Handles BTN_OK.Changed, BTN_Disable.Changed, LST_Overview.Changed, BTN_Enable.Changed
        Select Case e.CT

            Case Str_Gen.ĭĩi(New Integer() {56, 203, 578, 658, 732, 815})
                ìîî.ĩìí(LST_Overview.Get_Tag_S()) ' Ergänze Lizenz

            Case Str_Gen.ĭĩi(New Integer() {533, 650, 732, 112, 287, 732, 815})
                ìîî.íìi(LST_Overview.Get_Tag_S()) ' Entferne Lizenz

            Case Str_Gen.ĭĩi(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Only events of type EV.Edit on column 1 are applied. Any other event leaves
                ' without a refresh.
                If e.Spalte <> 1 OrElse e.EVNT <> EV.Edit Then Exit Sub
                ìîî.îīî(e.Tag_S, e.TXT) ' Edit Lizenz

            Case Str_Gen.ĭĩi(New Integer() {123, 132})
                ' The form exits before the refresh, because it is closing.
                Close()
                Exit Sub

            Case Else
                ' CT values that match no case cause no refresh.
                Exit Sub

        End Select
        ' The form is rebuilt after each call so that the labels and list show the changed state.
        Anzeige_Aktualisieren()
    End Sub
    Private Sub _VC(ByVal o As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            Anzeige_Aktualisieren()
            Grid_Layout(Me, Str_Gen.ĭĩi(New Integer() {10, 106}), Nothing)
        Else
            Dim Neue_Email As String = EDT_Mail.Text
            ' An empty field falls back to the value returned by îiî.ĩíĩ.
            If Neue_Email = "" Then Neue_Email = îiî.ĩíĩ(Str_Gen.ĭĩi(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            ' ìîî.ïïĩ is called only when the value actually changed.
            If Neue_Email <> ìîî.íîî.ìĩì Then ìîî.ïïĩ(Neue_Email)
        End If

    End Sub
    Private Sub _P(ByVal o As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
