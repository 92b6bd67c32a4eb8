' Shows a dialog whose labels and three-column list are filled from state held on iîĭ, and redraws
' it after each handled control event. Aktualisieren reads the key sL, calls iîĭ.iīĩ and sets the
' label texts and colours. It then rebuilds LST_Overview as a header row plus one row per entry of
' iîĭ.îïî.îií, and restores the earlier selection. Showing the form refreshes it, and hiding it
' hands a changed mail text back to iîĭ.
Imports Calleza.Str_Gen
Namespace Calleza
Public Class dlg_LI
    Private Sub Aktualisieren()
        Dim sL As String = iîĭ.ìīĩ
        ' The selected tag is read before the list is cleared and is restored at the end, falling
        ' back to sL when nothing was selected.
        Dim s1 As String = LST_Overview.Selected_Tag_S
        If Leer(s1) Then s1 = sL
        iîĭ.iīĩ()
        LBL_ID_Value.Set_TXT_and_C(sL, Color_Blau)
        LBL_Status_Value.Set_TXT_and_C(S(iîĭ.ïîî(sL), Ü(îĩì(233, 272, 672, 21, 145, 295, 350, 416, 760)),
                           Ü(îĩì(233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857))), C(iîĭ.ïîî(sL), Color_Blau, Color.Gray))
        ' When both conditions hold, this replaces the status text set just above with a gray one.
        If iîĭ.iîī AndAlso iîĭ.ïîî(sL) Then
            LBL_Status_Value.Set_TXT_and_C(Ü(îĩì(233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343)), Color.Gray)
        End If
        LBL_Name_Value.Set_TXT_and_C(Alt(iîĭ.īĩï(sL), My.Computer.Name), Color_Blau)

        LBL_Users_Value.Set_TXT_and_C(Ü(îĩì(233, 272, 672, 885, 443, 797, 857), iîĭ.ĩĭī, iîĭ.îïî.ìïï), C(iîĭ.ĩĭī < iîĭ.îïî.ìïï, Color_Blau, Color_Rot))


        LBL_Updates_Value.Set_TXT_and_C(iîĭ.ïiì, C(iîĭ.ĩĩi >= Now, Color_Blau, Color_Rot))
        With LST_Overview
            .Paint_Grid = True
            .Clear()
            ' Header row. Its tag is empty, while every data row below uses its key as its tag.
            .Add_Zeile(New c_Spalten_Def(New _LCT() {Nothing,Nothing,Nothing}, {-1, -1, -1}, {"", "", ""}, New Boolean() {False, False, False}),
                       {îĩì(439, 628, 814, 864, 917, 18, 214, 416, 584,   880, 232),
                      îĩì(439, 628, 814, 864, 917, 18, 214, 416, 584,   642, 763, 855, 970),
                      îĩì(75, 244, 907, 118, 287, 443)}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)
            ' L records whether any entry key matched sL. If none did, a row for sL with the
            ' machine name is appended afterwards, so the current key always appears in the list.
            Dim L As Boolean = False
            For Each kvp In iîĭ.îïî.îií
                Dim sStat As String = S(kvp.Value.ĩïï, Ü(îĩì(233, 272, 672, 21, 145, 295, 350, 416, 760)),
                        Ü(îĩì(233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857)))
                ' Entries with iîĭ.iíĭ set get a fixed text in place of their status.
                If kvp.Value.iíĭ = True Then
                    sStat = îĩì(123,133,378,   30,272,811,
                            247,314,569,   578,692,724,   732,986,443,   760,763,848,  30,52)
                End If
                Dim o As Color = C(kvp.Value.ĩïï, Color.Black, Color.Gray)
                ' The row whose key matches sL is coloured blue and sets L.
                If Gleich(kvp.Key, sL) Then
                    o = Color_Blau
                    L = True
                End If
                .Add_Zeile(New c_Spalten_Def(New _LCT() {Nothing, Nothing, Nothing}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                        {kvp.Key, kvp.Value.îìī, sStat}, 0, kvp.Key, Nothing, 0, o, "Consolas", True, False)
            Next
            If L = False Then

                .Add_Zeile(New c_Spalten_Def(New _LCT() {Nothing, Nothing, Nothing}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                        {sL, My.Computer.Name, Ü(îĩì(233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857))}, 0, sL, Nothing, 0, Color_Blau, "Consolas", True, False)

            End If
        End With
        LST_Overview.Set_Tag_S(s1, False)
        EDT_Mail.Text = iîĭ.îïî.îīï
    End Sub
    Private Sub _C(e As eInfo) Handles BTN_OK.Changed,
                                     LST_Overview.Changed,
                                     BTN_Enable.Changed,
                                     BTN_Disable.Changed
        ' Cases that leave with Exit Sub skip the refresh at the end, so only the two action cases
        ' and a column-1 edit reach Aktualisieren.
        Select Case e.CT
            Case îĩì(56, 203, 578,   658, 732, 815)
                iîĭ.íîĩ(LST_Overview.Get_Tag_S)
            Case îĩì(533, 650, 732,   112, 287, 732, 815)
                iîĭ.ììì(LST_Overview.Get_Tag_S)
            Case îĩì(123, 196, 323,   416, 804, 993, 132, 267)
                ' Column 1 is the second cell, holding kvp.Value.îìī, which is the one column
                ' flagged True in the row definitions. Only an edit there is forwarded, with the
                ' row's tag and the new text.
                If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then
                    iîĭ.ĭïï(e.Tag_S, e.TXT)
                Else
                    Exit Sub
                End If
            Case îĩì(123, 132)
                ' No refresh runs after closing; the VisibleChanged handler below picks up the
                ' mail text.
                Me.Close()
                Exit Sub
            Case Else
                Exit Sub
        End Select
        Aktualisieren()
    End Sub
    Private Sub _VC(o As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            Aktualisieren()
            Grid_Layout(Me, îĩì(10, 106), Nothing)
            ' Visible änderte sich von 0 zu 1
        Else
            Dim s As String = EDT_Mail.Text
            ' An empty box falls back to the result of íĭí.iĩï. iîĭ.îīĩ is called only when the
            ' value differs from the stored one, so an unchanged text causes no write.
            If s = "" Then s = íĭí.iĩï(îĩì(158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864), "", Nothing)
            If s <> iîĭ.îïî.îīï Then
                iîĭ.îīĩ(s)
            End If
            ' Visible änderte sich von 1 zu 0
        End If

    End Sub
    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub

End Class
End Namespace
