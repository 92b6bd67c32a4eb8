' Displays details for the current computer and a grid of the computers held in íīi.ïïï.ìïì, and
' sends change events from the grid and other controls back to íīi. Refresh_Display rebuilds the
' labels and the grid from íīi each time. The change handler runs an íīi action and then
' refreshes. Becoming visible refreshes the view and lays out the grid. Hiding writes the text box
' value back through íīi.ïīí, but only when it differs from the stored value.
Namespace Calleza
Public Class íiĭ
    Private Sub Refresh_Display()

        Dim Computer_ID As String = íīi.îïī
        ' The selection is read before the grid is cleared so it can be restored afterwards; with
        ' nothing selected, the current computer's row is selected instead.
        Dim Selected As String = iīi.Selected_Tag_S
        If Leer(Selected) Then
            Selected = Computer_ID
        End If

        íīi.īīi()
        īĭī.Set_TXT_and_C(Computer_ID, Color_Blau)
        ĭíĩ.Set_TXT_and_C(íīi.iíĩ(Computer_ID).S(M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), íīi.iíĩ(Computer_ID).C(Color_Blau, Color.Gray))
        ' When both flags hold, the status text set just above is replaced by a separate gray
        ' message.
        If íīi.ïîĩ AndAlso íīi.iíĩ(Computer_ID) Then
            ĭíĩ.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If


        îĩí.Set_TXT_and_C(Alt(íīi.íïï(Computer_ID), My.Computer.Name), Color_Blau)
        ìĩï.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 885, 443, 797, 857}), New String() {CStr(íīi.ïìï), CStr(íīi.ïïï.ïīî)}), (íīi.ïìï < íīi.ïïï.ïīî).C(Color_Blau, Color_Rot))
        ĭĩï.Set_TXT_and_C(íīi.ïīĩ, (íīi.ĩìĩ >= Now).C(Color_Blau, Color_Rot))

        With iīi
            Dim x As Boolean = False
            .Paint_Grid = True
            .Clear()
            ' Header row; the data rows below use the same three-column definition and the
            ' Consolas font.
            .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}), {Str_Gen.īîĩ(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.īîĩ(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.īîĩ(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)

            For Each computer As KeyValuePair(Of String, _US) In íīi.ïïï.ìïì
                Dim Status As String = computer.Value.îîï.S(M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                ' A set íîĭ flag replaces the two-way status text with a third string.
                If computer.Value.íîĭ Then
                    Status = Str_Gen.īîĩ(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                End If
                Dim c As Color = computer.Value.îîï.C(Color.Black, Color.Gray)
                ' The current computer's row is drawn blue, and x records that it appeared in the
                ' collection.
                If Gleich(computer.Key, Computer_ID) Then
                    c = Color_Blau
                    x = True
                End If
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean() {False, True, False}), {computer.Key, computer.Value.îïí, Status}, 0, computer.Key, Nothing, 0, c, "Consolas", True, False)
            Next


            ' If the current computer is missing from the collection, a row for it is still added,
            ' using the local machine name and the second status string.
            If x = False Then
                .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean() {False, True, False}), {Computer_ID, My.Computer.Name, M_Sprache.Ü(Str_Gen.īîĩ(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, Computer_ID, Nothing, 0, Color_Blau, "Consolas", True, False)
            End If

        End With
        iīi.Set_Tag_S(Selected, False)

        ïíī.Text = íīi.ïïï.íĩï
    End Sub

    Private Sub _C(ByVal e As eInfo) Handles iīi.Changed, ïíĭ.Changed, ïĩî.Changed, iíî.Changed
        Select Case e.CT
            Case Str_Gen.īîĩ(New Integer() {56, 203, 578, 658, 732, 815})
                íīi.īíî(iīi.Get_Tag_S)

            Case Str_Gen.īîĩ(New Integer() {533, 650, 732, 112, 287, 732, 815})
                íīi.īií(iīi.Get_Tag_S)

            Case Str_Gen.īîĩ(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Only edit events in column 1 pass the row tag and new text to íīi.ĩîĩ; any other
                ' event leaves without refreshing.
                If e.Spalte = 1 AndAlso e.EVNT = EV.Edit Then
                    íīi.ĩîĩ(e.Tag_S, e.TXT)
                Else
                    Exit Sub
                End If

            Case Str_Gen.īîĩ(New Integer() {123, 132})
                Me.Close()
                Exit Sub

            ' Unrecognised event keys return without refreshing.
            Case Else
                Exit Sub

        End Select
        Refresh_Display()
    End Sub

    Private Sub _VC(ByVal o As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Refresh_Display()
            CF.Grid_Layout(Me, Str_Gen.īîĩ(New Integer() {10, 106}), Nothing)
        Else
            Dim Val As String = ïíī.Text
            ' An empty text box falls back to the value from ïïì.īïì before the comparison.
            If Val = "" Then Val = ïïì.īïì(Str_Gen.īîĩ(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            If Val <> íīi.ïïï.íĩï Then íīi.ïīí(Val)
        End If
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        ïíī.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
