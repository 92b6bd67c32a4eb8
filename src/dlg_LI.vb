' Dialog that shows the licence state of this machine's ID and a list of licence slots, and lets
' the user enable, disable or rename a slot and store a mail address. Show_Info fetches licence
' data from Lizenz and rebuilds every label and the list. _C maps button and list events to a
' Lizenz action on the selected row's tag, then calls Show_Info again. _VC refreshes and lays out
' the dialog when it is shown, and saves the mail address when it is hidden.
Namespace Calleza
Public Class dlg_LI
    Inherits DialogForm

    Private Sub Show_Info()
        Dim id As String = Lizenz.Rechner_ID()
        Dim selected As String = Me.lst_Overview.Selected_Tag_S()

        If Leer(selected) Then
            selected = id
        End If

        ' Called before any of the label values below are read, so they show the fetched data.
        Lizenz.Lizenz_Abrufen()

        Me.lbl_ID_Value.Set_TXT_and_C(id, Color_Blau)
        Me.lbl_Status_Value.Set_TXT_and_C(Lizenz.Ist_Aktiv(id).SelectText(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))), Lizenz.Ist_Aktiv(id).SelectColor(Color_Blau, Color.Gray))

        ' An expired licence overrides the status text only for an active ID. An inactive ID keeps
        ' the inactive text.
        If Lizenz.Abgelaufen() AndAlso Lizenz.Ist_Aktiv(id) Then
            Me.lbl_Status_Value.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343})), Color.Gray)
        End If

        Me.lbl_Name_Value.Set_TXT_and_C(Lizenz.Rechnername(id).Alt(My.Computer.Name), Color_Blau)
        ' Blue while the active count is below Anz_Liznr and red once it reaches it: 3 of 5 is
        ' blue, 5 of 5 is red.
        Me.lbl_Users_Value.Set_TXT_and_C(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 885, 443, 797, 857}), CStr(Lizenz.Anzahl_Aktiv()), CStr(Lizenz.Lizenz.Anz_Liznr)), (Lizenz.Anzahl_Aktiv() < Lizenz.Lizenz.Anz_Liznr).SelectColor(Color_Blau, Color_Rot))
        ' Red once Lizenzende lies before the current time.
        Me.lbl_Updates_Value.Set_TXT_and_C(Lizenz.Lizenzende_Str(), (Lizenz.Lizenzende() >= Now).SelectColor(Color_Blau, Color_Rot))

        With Me.lst_Overview
            Dim found As Boolean = False
            .Paint_Grid = True
            .Clear()
            ' Header row with no tag. Its last two flags are the reverse of the data rows' flags.
            .Add_Zeile(New c_Spalten_Def(New LabelContentType(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean(2) {}),
                     New String() {Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}),
                                   Str_Gen.Decode(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}),
                                   Str_Gen.Decode(New Integer() {75, 244, 907, 118, 287, 443})}, 0, "", Nothing, 0, Nothing, "Consolas", False, True)
            ' One row per slot, tagged with its key. A blocked slot replaces the active or
            ' inactive text, and the row for this machine's key turns blue.
            For Each entry As KeyValuePair(Of String, Lizenzplatz) In Lizenz.Lizenz.Lizenzableitungen
                Dim state As String = entry.Value.Aktiv.SelectText(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760})), Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})))
                If entry.Value.Gesperrt Then
                    state = Str_Gen.Decode(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
                End If
                Dim rowColor As Color = entry.Value.Aktiv.SelectColor(Color.Black, Color.Gray)
                If Gleich(entry.Key, id) Then
                    rowColor = Color_Blau
                    found = True
                End If
                ' Only the name column is flagged differently, and it matches the column-1 check
                ' in _C.
                .Add_Zeile(New c_Spalten_Def(New LabelContentType(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean() {False, True, False}),
                        New String() {entry.Key, entry.Value.Name, state}, 0, entry.Key, Nothing, 0, rowColor, "Consolas", True, False)
            Next

            ' Adds a blue row for this machine when its ID has no slot yet, so it can still be
            ' selected and enabled.
            If Not found Then
                .Add_Zeile(New c_Spalten_Def(New LabelContentType(2) {}, New Integer() {-1, -1, -1}, New String() {"", "", ""}, New Boolean() {False, True, False}),
                        New String() {id, My.Computer.Name, Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}))}, 0, id, Nothing, 0, Color_Blau, "Consolas", True, False)
            End If
        End With

        Me.lst_Overview.Set_Tag_S(selected, False)

        Me.edt_Mail.Text = Lizenz.Mail
    End Sub

    ''' <summary>
    ''' Enable and disable act on the selected row's tag and then refresh. Close, unknown content
    ''' types and edits of any other column return without a refresh.
    ''' </summary>
    Private Sub _C(e As eInfo) Handles btn_OK.Changed, btn_Enable.Changed, btn_Disable.Changed, lst_Overview.Changed
        Select Case e.ContentType
            Case Str_Gen.Decode(New Integer() {56, 203, 578, 658, 732, 815})
                Lizenz.Freischalten(Me.lst_Overview.Get_Tag_S())
            Case Str_Gen.Decode(New Integer() {533, 650, 732, 112, 287, 732, 815})
                Lizenz.Deaktivieren(Me.lst_Overview.Get_Tag_S())
            Case Str_Gen.Decode(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
                ' Tag_S is the edited row's slot key, so the rename goes to that slot.
                If e.Spalte = 1 AndAlso e.EVNT = UiEvent.Edit Then
                    Lizenz.Name_Setzen(e.Tag_S, e.TXT)
                Else
                    Exit Sub
                End If
            Case Str_Gen.Decode(New Integer() {123, 132})
                Me.Close()
                Exit Sub
            Case Else
                Exit Sub
        End Select

        Show_Info()
    End Sub

    ''' <summary>
    ''' When the dialog is hidden, an empty mail field triggers a prompt, and Set_Mail runs only if
    ''' the value differs from the stored one.
    ''' </summary>
    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Show_Info()
            ControlFields.Grid_Layout(Me, Str_Gen.Decode(New Integer() {10, 106}), Nothing)
        Else
            Dim mail As String = Me.edt_Mail.Text

            If mail = "" Then
                mail = Dialogs.Ask_Text(Str_Gen.Decode(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
            End If

            If mail <> Lizenz.Mail Then
                Lizenz.Set_Mail(mail)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws the mail field's border on every paint.
    ''' </summary>
    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        Me.edt_Mail.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
