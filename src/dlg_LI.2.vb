' A dialog that shows the values held by ĩîî and passes user actions back to it. Aktualisieren
' rebuilds everything: it reads the PC ID, fills the ID, status, name, user-count and update
' labels, rebuilds LST_Overview from ĩîî.íĩí.ĩĭī under a header row, and restores the previous
' selection. _C sends button and list events to one ĩîî call each, then rebuilds. Showing the
' dialog rebuilds it and lays it out, and hiding it writes back a changed mail address.
Namespace Calleza
Public Class dlg_LI
    Private Sub Aktualisieren()


        Dim PC_ID As String = ĩîî.ïíî()

        Dim Auswahl As String = LST_Overview.Selected_Tag_S()

        ' With nothing selected, the selection falls back to this PC, so its row is selected after
        ' the rebuild.
        If (Leer(Auswahl)) Then Auswahl = PC_ID

        ĩîî.îiî()


        LBL_ID_Wert.Set_TXT_and_C(PC_ID, Color_Blau)
        LBL_Status_Wert.Set_TXT_and_C(ĩîî.ìîí(PC_ID).S(Ü(Str_Gen.īií({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.īií({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), ĩîî.ìîí(PC_ID).C(Color_Blau, Color.Gray))

        ' When both conditions hold, a gray text replaces the status that was just set.
        If ĩîî.ïîï AndAlso ĩîî.ìîí(PC_ID) Then
            LBL_Status_Wert.Set_TXT_and_C(Ü(Str_Gen.īií({233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If

        LBL_Name_Wert.Set_TXT_and_C(Alt(ĩîî.îîi(PC_ID), My.Computer.Name), Color_Blau)
        ' The count turns red once ĩîî.ïíï reaches the limit; for example, 5 of 5 is red and 4 of
        ' 5 is blue.
        LBL_Users_Wert.Set_TXT_and_C(Ü(Str_Gen.īií({233, 272, 672, 885, 443, 797, 857}), {CStr(ĩîî.ïíï), CStr(ĩîî.íĩí.îiĩ)}), (ĩîî.ïíï < ĩîî.íĩí.îiĩ).C(Color_Blau, Color_Rot))
        ' Red once ĩîî.īïī lies in the past.
        LBL_Updates_Wert.Set_TXT_and_C(ĩîî.iíî, (ĩîî.īïī >= Now).C(Color_Blau, Color_Rot))

        With LST_Overview
            .Paint_Grid = True
            .Clear()
            .Add_Zeile(New c_Spalten_Def({_LCT.Left, _LCT.Left, _LCT.Left}, {-1, -1, -1}, {"", "", ""}, {False, False, False}), {Str_Gen.īií({439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.īií({439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.īií({75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)
            Dim Gefunden As Boolean = False
            For Each Element In ĩîî.íĩí.ĩĭī
                Dim Status As String = Element.Value.ìïĩ.S(Ü(Str_Gen.īií({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.īií({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If (Element.Value.íĩī) Then Status = Str_Gen.īií({123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim FRB As Color = Element.Value.ìïĩ.C(Color.Black, Color.Gray)
                If Gleich(Element.Key, PC_ID) Then
                    FRB = Color_Blau
                    Gefunden = True
                End If
                ' Only the second column is editable, which matches the column check in _C.
                .Add_Zeile(New c_Spalten_Def({_LCT.Left, _LCT.Left, _LCT.Left}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {Element.Key, Element.Value.ĩïî, Status}, 0, Element.Key, Nothing, 0, FRB, "Consolas", True, False)
            Next

            ' If this PC is not among the entries, a blue row with the local computer name is
            ' added so it still appears.
            If (Gefunden = False) Then
                .Add_Zeile(New c_Spalten_Def({_LCT.Left, _LCT.Left, _LCT.Left}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {PC_ID, My.Computer.Name, Ü(Str_Gen.īií({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, PC_ID, Nothing, 0, Color_Blau, "Consolas", True, False)
            End If


        End With

        LST_Overview.Set_Tag_S(Auswahl, False)


        EDT_Mail.Text = ĩîî.íĩí.īìí
    End Sub
    Private Sub _C(e As eInfo) Handles BTN_OK.Changed, BTN_Disable.Changed, LST_Overview.Changed, BTN_Enable.Changed
        Select Case e.CT
            Case Str_Gen.īií({56, 203, 578, 658, 732, 815})
                ĩîî.ìíí(LST_Overview.Get_Tag_S)
            Case Str_Gen.īií({533, 650, 732, 112, 287, 732, 815})
                ĩîî.íîì(LST_Overview.Get_Tag_S)
            Case Str_Gen.īií({123, 196, 323, 416, 804, 993, 132, 267})
                ' Only edits in column 1 go through; other list events return without a rebuild.
                If (e.Spalte <> 1 OrElse e.EVNT <> EV.Edit) Then Exit Sub
                ĩîî.ĩíi(e.Tag_S, e.TXT)
            Case Str_Gen.īií({123, 132})
                Close()
                ' Leaving here skips the rebuild of a closed dialog.
                Exit Sub
            Case Else
                Exit Sub
        End Select

        Aktualisieren()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If (Visible) Then
            Aktualisieren()
            Grid_Layout(Me, Str_Gen.īií({10, 106}), Nothing)
        Else
            Dim Mail As String = EDT_Mail.Text
            ' An empty field falls back to a value from îĩí.ïií, and the mail is stored only if it
            ' differs from the current one.
            If (Mail = "") Then Mail = îĩí.ïií(Str_Gen.īií({158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            If (Mail <> ĩîî.íĩí.īìí) Then ĩîî.ìïī(Mail)
        End If

    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub

    Sub New()


        InitializeComponent()
    End Sub

End Class
End Namespace
