' Builds a grid with a header row and one row per entry of īĭì.ĩīí.ìiî, plus several labels read
' from īĭì, and ííï rebuilds all of it. ííï runs each time the form becomes visible and after each
' handled change event, so every edit is first passed to īĭì and then redrawn from its state. When
' the form is hidden, the text of íïí goes back to īĭì.íìĩ if it differs from īĭì.ĩīí.ïíí.
Namespace Calleza
Public Class ĩīĩ


    Private Sub ííï()
        Dim CIID As String = īĭì.îìi
        Dim NA As String = iîî.Selected_Tag_S

        ' When Leer holds for the selected tag, CIID becomes the tag to reselect after the
        ' rebuild.
        If Leer(NA) Then NA = CIID



        īĭì.iìî()

        íīĩ.Set_TXT_and_C(CIID, Color_Blau)
        īìĭ.Set_TXT_and_C(S(īĭì.ĭîĩ(CIID), Ü(ĭìĭ({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(ĭìĭ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), C(īĭì.ĭîĩ(CIID), Color_Blau, Color.Gray))
        ' Replaces the text set just above, in gray, only when both īĭì.íii and īĭì.ĭîĩ(CIID) are
        ' true.
        If īĭì.íii Then If īĭì.ĭîĩ(CIID) Then īìĭ.Set_TXT_and_C(Ü(ĭìĭ({233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        ìïî.Set_TXT_and_C(Alt(īĭì.îíí(CIID), My.Computer.Name), Color_Blau)
        íĩí.Set_TXT_and_C(Ü(ĭìĭ({233, 272, 672, 885, 443, 797, 857}), īĭì.ííĩ, īĭì.ĩīí.îîĩ), C(īĭì.ííĩ < īĭì.ĩīí.îîĩ, Color_Blau, Color_Rot))

        ïīĭ.Set_TXT_and_C(īĭì.ĭīĩ, C(īĭì.īĩì >= Now, Color_Blau, Color_Rot))


        With iîî
            ' FD records whether CIID matched any entry key.
            Dim FD As Boolean = False
            .Paint_Grid = True
            .Clear()
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, False, False}), {ĭìĭ({439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), ĭìĭ({439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), ĭìĭ({75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            For Each Entry As KeyValuePair(Of String, _US) In īĭì.ĩīí.ìiî
                Dim NN As String = S(Entry.Value.ĭĩï, Ü(ĭìĭ({233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(ĭìĭ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If Entry.Value.ìíĭ Then NN = ĭìĭ({123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                Dim FC As Color = C(Entry.Value.ĭĩï, Color.Black, Color.Gray)
                If Gleich(Entry.Key, CIID) Then FC = Color_Blau : FD = True
                ' Entry.Key is the row tag, which Get_Tag_S and Set_Tag_S use to find rows.
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {Entry.Key, Entry.Value.îīi, NN}, 0, Entry.Key, Nothing, 0, FC, "Consolas", True, False)
            Next

            ' Appends a blue row for CIID with this computer's name when no entry matched it.
            If Not FD Then .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}), {CIID, My.Computer.Name, Ü(ĭìĭ({233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, CIID, Nothing, 0, Color_Blau, "Consolas", True, False)

        End With

        iîî.Set_Tag_S(NA, False)

        íïí.Text = īĭì.ĩīí.ïíí
    End Sub

    ''' <summary>
    ''' Only matched cases reach ííï at the end; any other event, or a non-edit in the third case,
    ''' exits without a rebuild.
    ''' </summary>
    Private Sub _C(e As eInfo) Handles iîî.Changed, ĩìì.Changed, ĭïĭ.Changed, îïì.Changed
        Select Case e.CT

            Case ĭìĭ({56, 203, 578, 658, 732, 815})
                īĭì.ìĩí(iîî.Get_Tag_S)

            Case ĭìĭ({533, 650, 732, 112, 287, 732, 815})
                īĭì.ïìĩ(iîî.Get_Tag_S)

            Case ĭìĭ({123, 196, 323, 416, 804, 993, 132, 267})
                ' Only an edit in column 1, the one column flagged True, is forwarded with the row
                ' tag and new text.
                If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then
                    īĭì.ïĩí(e.Tag_S, e.Text)
                Else
                    Exit Sub
                End If

            Case ĭìĭ({123, 132})
                Me.Close()
                ' Leaves at once so ííï does not rebuild the closing form.
                Exit Sub

            Case Else
                Exit Sub

        End Select

        ííï()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged

        If Me.Visible Then
            ííï()
            Grid_Layout(Me, ĭìĭ({10, 106}), Nothing)
            Exit Sub
        End If

        Dim M As String = íïí.Text
        ' An empty text is replaced by the value from îîí.íīí before the comparison.
        If M = "" Then M = îîí.íīí(ĭìĭ({158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
        If M <> īĭì.ĩīí.ïíí Then īĭì.íìĩ(M)

    End Sub

    Private Sub _P(o As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        íïí.Redraw_Border(e.Graphics)
    End Sub

End Class
End Namespace
