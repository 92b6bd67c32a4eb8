' A dialog that shows the current machine's entry and a list of entries held by îîĭ.ĩĩï, and
' passes list edits and button actions back to îîĭ. Refresh_View rebuilds every label and the
' whole list from îîĭ. The handled button and list cases call one îîĭ method with the selected
' row's tag, or with the edited text, and then call Refresh_View. Showing the dialog refreshes and
' lays it out, and hiding it writes a changed mail value back through îîĭ.îĩī.
Namespace Calleza
Public Class îiì
  Inherits _DLG
  '****************************************************************************
  Private Sub Refresh_View()
    Dim Current_ID As String = îîĭ.ìiĩ

    ' The selection is read before îîĭ.iïï runs and the list is cleared, so it can be restored at
    ' the end. When nothing is selected, the current ID is used instead.
    Dim ict As String = LST_Overview.Selected_Tag_S
    If Leer(ict) Then ict = Current_ID

    îîĭ.iïï()


    '*** My system ***

    LBL_ID_Value.Set_TXT_and_C(Current_ID, Color_Blau)
    LBL_Status_Value.Set_TXT_and_C(S(îîĭ.ìĩĭ(Current_ID), Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760}), CType(Nothing, List(Of String))), Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}), CType(Nothing, List(Of String)))), C(îîĭ.ìĩĭ(Current_ID), Color_Blau, Color.Gray))
    ' This replaces the status set on the previous line, but only when îîĭ.iíi and îîĭ.ìĩĭ for the
    ' current ID are both true.
    If îîĭ.iíi AndAlso îîĭ.ìĩĭ(Current_ID) Then LBL_Status_Value.Set_TXT_and_C(Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343}), CType(Nothing, List(Of String))), Color.Gray)
    LBL_Name_Value.Set_TXT_and_C(Alt(îîĭ.ííi(Current_ID), My.Computer.Name), Color_Blau)

    LBL_Users_Value.Set_TXT_and_C(Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 885, 443, 797, 857}), New String() {CStr(îîĭ.íĩĩ), CStr(îîĭ.ĩĩï.íĩī)}), C(îîĭ.íĩĩ < îîĭ.ĩĩï.íĩī, Color_Blau, Color_Rot))
    LBL_Updates_Value.Set_TXT_and_C(îîĭ.iìî, C(îîĭ.ĭīī >= Now, Color_Blau, Color_Rot))


    '*** LIC List ***

    With LST_Overview
      Dim Current_Found As Boolean
      .Paint_Grid = True
      .Clear()
      ' The first row after Clear holds the three column headers, and all of its Boolean flags are
      ' False. Data rows set only index 1, which is the same column index the edit case accepts.
      .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, New Boolean(2) {}),
                 {Str_Gen.îîï(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232}), Str_Gen.îîï(New Integer() {439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970}), Str_Gen.îîï(New Integer() {75, 244, 907, 118, 287, 443})},
                 0, "", Nothing, 0, Nothing, "Consolas", False, True)

      ' Each entry's key is both its first cell and its row tag, which the handlers read back
      ' through Get_Tag_S.
      For Each DE In îîĭ.ĩĩï.îíĭ
        Dim Status_Text As String = S(DE.Value.ïïī, Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 21, 145, 295, 350, 416, 760}), CType(Nothing, List(Of String))), Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}), CType(Nothing, List(Of String))))
        If DE.Value.îïì Then Status_Text = Str_Gen.îîï(New Integer() {123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52})
        Dim CT As Color = C(DE.Value.ïïī, Color.Black, Color.Gray)
        If Gleich(DE.Key, Current_ID) Then
          CT = Color_Blau
          Current_Found = True
        End If
        .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                   {DE.Key, DE.Value.ïíï, Status_Text}, 0, DE.Key, Nothing, 0, CT, "Consolas", True, False)
      Next
      ' When no key matched the current ID, a row for this machine is appended anyway, so it can
      ' still be selected and acted on.
      If Current_Found = False Then
        .Add_Zeile(New c_Spalten_Def(New _LCT(2) {}, {-1, -1, -1}, {"", "", ""}, {False, True, False}),
                   {Current_ID, My.Computer.Name, Ü(Str_Gen.îîï(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857}), CType(Nothing, List(Of String)))}, 0, Current_ID, Nothing, 0, Color_Blau, "Consolas", True, False)
      End If
    End With

    ' This restores the selection saved before the list was cleared.
    LST_Overview.Set_Tag_S(ict, False)


    '*** OPS ***

    EDT_Mail.Text = îîĭ.ĩĩï.īīĩ

  End Sub
  '****************************************************************************
  Private Sub _C(e As eInfo) Handles BTN_OK.Changed, LST_Overview.Changed, BTN_Enable.Changed, BTN_Disable.Changed
    Select Case e.CT

      Case Str_Gen.îîï(New Integer() {56, 203, 578, 658, 732, 815})
        îîĭ.ïîī(LST_Overview.Get_Tag_S)
        Refresh_View()

      Case Str_Gen.îîï(New Integer() {533, 650, 732, 112, 287, 732, 815})
        îîĭ.iîï(LST_Overview.Get_Tag_S)
        Refresh_View()

      Case Str_Gen.îîï(New Integer() {123, 196, 323, 416, 804, 993, 132, 267})
        ' Only an Edit event in column 1 reaches îîĭ.īĩī, with the row's tag and the new text.
        If e.Spalte <> 1 Then Exit Sub
        If e.EVNT <> EV.Edit Then Exit Sub
        îîĭ.īĩī(e.Tag_S, e.Text)
        Refresh_View()


      Case Str_Gen.îîï(New Integer() {123, 132})
        Me.Close()

    End Select
  End Sub
  '****************************************************************************
  Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
    If Visible Then
      ' The view is refreshed before Grid_Layout runs, so the layout works on the rebuilt
      ' contents.
      Refresh_View()
      Grid_Layout(Me, Str_Gen.îîï(New Integer() {10, 106}), Nothing)

    Else
      Dim mail As String = EDT_Mail.Text
      ' An empty field is replaced by a value from ĩiî.ïìĭ. îîĭ.îĩī is then called only when the
      ' result differs from the stored îîĭ.ĩĩï.īīĩ.
      If mail = "" Then mail = ĩiî.ïìĭ(Str_Gen.îîï(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864}), "", Nothing)
      If mail <> îîĭ.ĩĩï.īīĩ Then îîĭ.îĩī(mail)
    End If
  End Sub
  '****************************************************************************
  Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
    ' The mail field's border is drawn again on every paint of the form.
    EDT_Mail.Redraw_Border(e.Graphics)
  End Sub
  '****************************************************************************
End Class
End Namespace
