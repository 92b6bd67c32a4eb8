' Keeps a form's labels, overview list and mail field in step with state read from īĭí, and passes
' button and list events back to it. Update_Display rebuilds everything from that state. The
' Changed handler calls one īĭí method chosen by the event's control text and then rebuilds,
' except when closing or when no case matches. Showing the form rebuilds it and lays out its grid;
' hiding it hands the mail text to īĭí.îīì only when that text differs from the stored value.
Namespace Calleza
Public Class íïí


    Private Sub Update_Display()
        Dim s_Akt_ID As String = īĭí.ïiî

        ' The selection is read before the list is cleared below so it can be restored at the end;
        ' when Leer reports it empty, the current ID is selected instead.
        Dim Tag_Overview As String = LST_Overview.Selected_Tag_S

        If Leer(Tag_Overview) Then
            Tag_Overview = s_Akt_ID
        End If

        īĭí.ìîī()

        LBL_ID_Value.Set_TXT_and_C(s_Akt_ID, Color_Blau)
        LBL_Status_Value.Set_TXT_and_C(S(īĭí.īīí(s_Akt_ID), M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), C(īĭí.īīí(s_Akt_ID), Color_Blau, Color.Gray))

        ' Replaces the status text set just above whenever both īĭí.ìïì() and īĭí.īīí for the
        ' current ID return true.
        If īĭí.ìïì() AndAlso īĭí.īīí(s_Akt_ID) Then
            LBL_Status_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If
        LBL_Name_Value.Set_TXT_and_C(Alt(īĭí.ĭíĩ(s_Akt_ID), My.Computer.Name), Color_Blau)
        LBL_Users_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 885, 443, 797, 857}), {CStr(īĭí.īĩĩ), CStr(īĭí.ĩĭī.íìî)}), C(īĭí.īĩĩ < īĭí.ĩĭī.íìî, Color_Blau, Color_Rot))
        LBL_Updates_Value.Set_TXT_and_C(īĭí.îïî, C(īĭí.îíī >= Now, Color_Blau, Color_Rot))

        With LST_Overview
            ' Records whether any entry's key matched the current ID; if none did, a row for that
            ' ID with the local computer name is appended after the loop.
            Dim Tag_Art As Boolean = False
            .Paint_Grid = True
            .Clear()

            ' The header row gets an empty tag, so selecting it yields no entry key.
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, {"", "", ""}, {False, False, False}), {Str_Gen.ïìĩ({439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.ïìĩ({439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.ïìĩ({75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            For Each Paar As KeyValuePair(Of String, _US) In īĭí.ĩĭī.îìî

                Dim s_Art As String = S(Paar.Value.īĭî, M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                ' Entries with īíì set show this fixed text in place of the translated one.
                If Paar.Value.īíì Then s_Art = Str_Gen.ïìĩ({123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})

                Dim Farbe As Color = C(Paar.Value.īĭî, Color.Black, Color.Gray)
                If Gleich(Paar.Key, s_Akt_ID) Then
                    Farbe = Color_Blau
                    Tag_Art = True
                End If

                ' The entry key becomes the row tag, which Set_Tag_S and Get_Tag_S later use to
                ' identify the selected entry.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, {"", "", ""}, {False, True, False}), {Paar.Key, Paar.Value.îĭî, s_Art}, 0, Paar.Key, Nothing, 0, Farbe, "Consolas", True, False)
            Next

            If Tag_Art = False Then
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, New Integer() {-1, -1, -1}, {"", "", ""}, {False, True, False}), {s_Akt_ID, My.Computer.Name, M_Sprache.Ü(Str_Gen.ïìĩ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, s_Akt_ID, Nothing, 0, Color_Blau, "Consolas", True, False)
            End If


        End With

        LST_Overview.Set_Tag_S(Tag_Overview, False)
        EDT_Mail.Text = īĭí.ĩĭī.íîî

    End Sub

    Private Sub _C(e As eInfo) Handles BTN_OK.Changed, LST_Overview.Changed, BTN_Enable.Changed, BTN_Disable.Changed


        Select Case e.CT
            Case Str_Gen.ïìĩ({56, 203, 578, 658, 732, 815})
                īĭí.ĩĭí(LST_Overview.Get_Tag_S)

            Case Str_Gen.ïìĩ({533, 650, 732, 112, 287, 732, 815})
                īĭí.íĭï(LST_Overview.Get_Tag_S)

            Case Str_Gen.ïìĩ({123, 196, 323, 416, 804, 993, 132, 267})
                ' Only edits in column 1 are passed on, and column 1 is the only column flagged
                ' True in the data rows' definitions.
                If e.Spalte <> 1 OrElse e.EVNT <> EV.Edit Then Exit Sub
                īĭí.ĩiî(e.Tag_S, e.TXT)
            Case Str_Gen.ïìĩ({123, 132})
                ' Returning right after Close skips the refresh for a closing form.
                Me.Close()
                Exit Sub
            Case Else
                Exit Sub
        End Select

        Update_Display()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Update_Display()
            CF.Grid_Layout(Me, Str_Gen.ïìĩ({10, 106}), Nothing)
            Exit Sub
        End If

        Dim TX As String = EDT_Mail.Text

        ' An empty field falls back to the text returned by ìiî.ïií before the comparison.
        If TX = "" Then TX = ìiî.ïií(Str_Gen.ïìĩ({158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)

        ' Skips the call when the text equals the stored value, so hiding an unchanged form writes
        ' nothing.
        If TX <> īĭí.ĩĭī.íîî Then
            īĭí.îīì(TX)
        End If
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Mail.Redraw_Border(e.Graphics)
    End Sub

End Class
End Namespace
