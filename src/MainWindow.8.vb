' Keyboard handling for the main window's drawing view, together with the selection, delete,
' paste, recalculation and error-report actions those keys trigger, and the form's load, close and
' dispose hooks. ProcessCmdKey sees each key first: it handles the Shift double-tap and F1 tips,
' hands text-editing keys to Textmode_Keyboardsupport, and in DXF processing mode turns configured
' hotkey names into mode changes, menu commands, clipboard, undo and selection actions. Keys it
' does not consume reach OnKeyDown, while typed characters are gathered by OnTextKeyPress and Ctrl
' shortcuts for text by OnTextKeyUp. The Ignore_1_Keypress flag links OnKeyDown and OnTextKeyPress
' so that an Enter that finishes a thread contour is not also typed as text.
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports Microsoft.Win32, System.Threading
Imports System.ComponentModel

Namespace Calleza
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returning True marks the key as consumed, so neither the focused control nor the KeyDown and
    ''' KeyPress handlers see it; every path that does not return True ends in the base call and
    ''' lets the key continue as usual.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef M As System.Windows.Forms.Message, ByVal K As System.Windows.Forms.Keys) As Boolean
        Dim Key_Text As String = K.ToString
        ' A double tap of Shift shows the tip while tips are hidden. Bit 30 of LParam is Windows'
        ' previous-key-state flag, so a clear bit means a fresh press rather than auto-repeat; a
        ' second fresh press within half a second of the stored time shows the tip, otherwise the
        ' press time is recorded.
        If Tip_Wrapper.Tips_Hide AndAlso Strings.Gleich(Key_Text, "ShiftKey, Shift") AndAlso Sonstige.IsBitClear(M.LParam, 30) Then
            If Date_Extensions.Sekunden(Last_Shift_Press) < 0.5 Then
                Tip_Wrapper.ShowF1Tip()
            Else
                Last_Shift_Press = Now
            End If
        End If
        ' Holding Shift produces repeats with bit 30 set; clearing the stored time then means a
        ' long hold followed by one more press never counts as a double tap.
        If Tip_Wrapper.Tips_Hide AndAlso Strings.Gleich(Key_Text, "ShiftKey, Shift") AndAlso Sonstige.B_SET(M.LParam, 30) Then
            Last_Shift_Press = Date.MinValue
        End If
        If K = Keys.F1 Then
            Tip_Wrapper.ShowF1Tip()
            Return True
        End If
        ' Escape only raises the flag here and does not return, so the key still travels on to
        ' OnKeyDown, which leaves the current mode.
        If K = Keys.Escape Then
            m_Tastatur.EscapePressed = True
        End If
        ' Text editing keys come before hotkeys, so in text edit mode arrows, Delete, Back and Tab
        ' edit the text and are never read as hotkeys.
        If Textmode_Keyboardsupport(K) Then
            Return True
        End If
        ' Hotkeys are only checked on a fresh press (bit 30 clear), so holding a hotkey does not
        ' fire its action repeatedly. Each entry returned for the current key combination is
        ' tested against the name prefixes below.
        If PM = ProcessingMode.DXF AndAlso Sonstige.IsBitClear(M.LParam, 30) Then
            For Each Entry As m_Tastatur._Hotty In m_Tastatur.Hotty(m_Tastatur.Get_Hotkey(False, True), Me, True)
                If Entry.Hotkey <> "" Then
                    ' An engraving-direction hotkey ("GM_" followed by a Direction name, None if
                    ' it does not parse) changes the direction on the objects; only in Engraving
                    ' mode does it also become the current direction GM and redraw the overlay.
                    ' The loop goes on to the next checks afterwards.
                    If Enum_Extensions.IsInArray(CurrentMode, New [Enum]() {MachiningOperation.Selektieren, MachiningOperation.Engraving}) AndAlso Strings.Begins_With(Entry.Hotkey, "GM_", False) Then
                        Dim New_Direction As Direction = CType(Strings.To_E(Strings.Remove(Entry.Hotkey, "GM_"), Direction.None), Direction)
                        OBJ.Set_Gravurrichtung(New_Direction)
                        If CurrentMode = MachiningOperation.Engraving Then
                            GM = New_Direction
                            Update_MW(RenderQuality.Overlay)
                        End If
                    End If
                    ' Outside Text mode the hotkey names for machining modes, input fields, menu
                    ' commands, clipboard, backups and undo each end processing; inside Text mode
                    ' the same keys are left for text entry.
                    If CurrentMode <> MachiningOperation.Text Then
                        If Strings.Begins_With(Entry.Hotkey, "AM_", False) Then
                            AM_Start(CType(Strings.To_E(Strings.Remove(Entry.Hotkey, "AM_"), MachiningOperation.None), MachiningOperation))
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "MW_UD_", False) Then
                            Dim Target As Object = ControlFields.Find(Me, Entry.Hotkey)
                            ' The field is only focused when it exists, is visible and is not
                            ' focused already, otherwise the key passes on.
                            If Target IsNot Nothing AndAlso Target IsNot Me.ActiveControl AndAlso Target.Visible Then
                                ControlFields.Goto_UD(Me, Target)
                                Return True
                            End If
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "MW_MNU_", False) Then
                            ApplyCommand(New eInfo(Nothing, Entry.Hotkey, "", "", 0, 0, ""))
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Copy", False) Then
                            Open_Save.Copy()
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Paste", False) Then
                            Paste()
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Backup_Create", False) Then
                            Save(True)
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Backup_Restore", False) Then
                            Restore_Backup("")
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Undo", False) Then
                            M_UNDO.UNDO(True)
                            Return True
                        End If
                        If Strings.Begins_With(Entry.Hotkey, "ACT_Redo", False) Then
                            M_UNDO.UNDO(False)
                            Return True
                        End If
                    End If
                    ' The tab, start, lead-in, overcut, pocket and island actions only run while
                    ' their button is visible, and these branches do not return, so the key also
                    ' reaches the base handler.
                    If Strings.Gleich(Entry.Hotkey, "ACT_Tab") AndAlso MW_BTN_AM_Tabs.Visible Then
                        AM_Start(MachiningOperation.Tab)
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Start") AndAlso MW_BTN_AM_Start.Visible Then
                        AM_Start(MachiningOperation.Start)
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Lead_In") AndAlso MW_BTN_AM_Lead_In.Visible Then
                        AM_Start(MachiningOperation.Lead_In)
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Overcut") AndAlso MW_BTN_AM_Overcut.Visible Then
                        AM_Start(MachiningOperation.Overcut)
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Pocket") AndAlso MW_BTN_Pocket.Visible Then
                        OBJ.Räumen()
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Island") AndAlso MW_BTN_Island.Visible Then
                        OBJ.Insel()
                    End If
                    ' Selection hotkeys apply only in the selection, machining and transform modes
                    ' listed; the code passed to Select_New_All picks which criterion it uses.
                    If Enum_Extensions.IsInArray(CurrentMode, New [Enum]() {MachiningOperation.Selektieren, MachiningOperation.Part, MachiningOperation.Hole, MachiningOperation.Engraving, MachiningOperation.Carve, MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker, MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Scale, MachiningOperation.T_Tile, MachiningOperation.T_Stamp, MachiningOperation.T_Ref}) Then
                        If Strings.Gleich(Entry.Hotkey, "SEL_All_OBJ") Then
                            Select_New_All("OBJ")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_All_DRW") Then
                            Select_New_All("DRW")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_All") Then
                            Select_New_All("OBJ DRW")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_ADD") Then
                            Select_New_All("ADD")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_REM") Then
                            Select_New_All("REM")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_INV") Then
                            Select_New_All("INV")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_NEW") Then
                            Select_New_All("NEW")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_SAME_DEPTH") Then
                            Select_New_All("DEPTH")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_SAME_START") Then
                            Select_New_All("START")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_SAME_TYPE") Then
                            Select_New_All("TYPE")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_SAME_TOOL") Then
                            Select_New_All("TOOL")
                            Return True
                        End If
                        If Strings.Gleich(Entry.Hotkey, "SEL_SAME_ALLOW") Then
                            Select_New_All("ALLOW")
                            Return True
                        End If
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Config_Folder") Then
                        ' Opens the profile folder through the shell, which for a directory shows
                        ' it in the file browser.
                        Process.Start(AppPaths.Dirs.ProfileDir)
                        Return True
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Recalc") Then
                        Alt_F5()
                        Return True
                    End If
                    If Strings.Gleich(Entry.Hotkey, "ACT_Error_Report") Then
                        Alt_F6()
                        Return True
                    End If
                End If
            Next
        End If
        Return MyBase.ProcessCmdKey(M, K)
    End Function
    ''' <summary>
    ''' Full recalculation: after entering the safe state the font data is rebuilt, temporary files
    ''' are cleared and each item's stored carve result is replaced by an empty Contour2, so that
    ''' Neuberechnen cannot reuse an earlier carve result.
    ''' </summary>
    Private Sub Alt_F5()
        Enter_Safe_State()
        Schrift = New _Schrift(True)
        Clear_Temp_Files(AppPaths.Dirs.TempDir, 0)
        For Each Item As MachiningItem In OBJ.Items
            Item.Previous_Carve_Result = New Contour2
        Next
        OBJ.Neuberechnen(True, True, True, True, False, "")
    End Sub
    ''' <summary>
    ''' The report only goes out when the dialog is confirmed with OK; its comment text and three
    ''' checkbox states are passed to Report_Error.
    ''' </summary>
    Private Sub Alt_F6()
        With My.Forms.dlg_Error
            If .ShowDialog = DialogResult.OK Then
                Errorhandling.Report_Error(Nothing, .ER_txt_Comment.Text, True, .CHK_Config.Checked, .CHK_Project.Checked, .CHK_Files.Checked)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when it handled the key, and only in Text mode with the Edit tool mode;
    ''' any other key returns False so ProcessCmdKey goes on with hotkeys.
    ''' </summary>
    Private Function Textmode_Keyboardsupport(ByVal K As System.Windows.Forms.Keys) As Boolean
        If CurrentMode <> MachiningOperation.Text OrElse TransformMode <> ToolMode.Edit Then
            Return False
        End If
        With TXT
            Select Case K
                Case Keys.Left, Keys.Right
                    ' Left and Right move the cursor one position from the selection end, for
                    ' example from 4 to 5 for Right or to 3 for Left.
                    .Set_Cursor(.SelectionEnd + Boolean_Extensions.SelectInt(K = Keys.Right, 1, -1), False)
                Case Keys.Prior, Keys.Next, Keys.Up, Keys.Down
                    ' Up and Page Up pass +1, Down and Page Down pass -1, so page keys move like
                    ' the arrow keys.
                    .Cursor_Up_Down(Boolean_Extensions.SelectInt(Enum_Extensions.IsInArray(K, New [Enum]() {Keys.Up, Keys.Prior}), 1, -1))
                Case Keys.Home
                    .Set_Cursor(0, False)
                Case Keys.End
                    ' End places the cursor on index Count - 1 of the text, which is also the last
                    ' index Ctrl+A selects.
                    .Set_Cursor(.Text.Count - 1, False)
                Case Keys.Back, Keys.Delete
                    ' Delete passes +1 and Back passes -1, giving the direction of the removed
                    ' character.
                    .Del(Boolean_Extensions.SelectInt(K = Keys.Delete, 1, -1), False)
                Case Keys.Tab
                    TXT.Add_Char(" "c, False)
                Case Else
                    Return False
            End Select
        End With
        ' Every handled key repaints the cursor before returning True.
        Cursor_Repaint()
        Return True
    End Function
    Private Sub OnTextKeyPress(ByVal o As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MW_Anzeige.KeyPress
        ' ReadAndReset takes the flag that OnKeyDown sets after Enter finishes a thread contour,
        ' so exactly that one KeyPress is dropped and the flag is cleared for the next one.
        If Not Boolean_Extensions.ReadAndReset(Ignore_1_Keypress) Then
            If CurrentMode = MachiningOperation.Text Then
                If TransformMode = ToolMode.Edit Then
                    ' Characters typed with Ctrl held are ignored, except the listed ones, which
                    ' are usually typed with AltGr and which Windows reports with Ctrl held as
                    ' well. Accepted characters are appended to Text_Typing_Cache and the
                    ' T_Text_Type timer is restarted with 30.
                    If Not KEY_CTRL() OrElse Char_Extensions.ContainsChar(e.KeyChar, New Char() {"@"c, "€"c, "~"c, "²"c, "³"c, "{"c, "}"c, "["c, "]"c, "\"c, "|"c, "µ"c}) Then
                        Sonstige.Reset(T_Text_Type, 30)
                        Text_Typing_Cache &= e.KeyChar
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ctrl shortcuts for text are handled on key release, so each press triggers one action even
    ''' when the key is held.
    ''' </summary>
    Public Sub OnTextKeyUp(ByVal o As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MW_Anzeige.KeyUp
        If CurrentMode = MachiningOperation.Text Then
            If TransformMode = ToolMode.Edit Then
                If KEY_CTRL() Then
                    With TXT
                        Select Case e.KeyCode
                            Case Keys.A
                                ' Select all covers indices 0 to Count - 1, the same range Home
                                ' and End use.
                                .SelectionStart = 0
                                .SelectionEnd = .Text.Count - 1
                                .Update(True)
                            Case Keys.C
                                Clipboard_Set(.Get_Sel_Str())
                            Case Keys.X
                                ' Cut copies the selection to the clipboard before the Del call
                                ' removes it, so the clipboard receives the text that is being
                                ' deleted.
                                Clipboard_Set(.Get_Sel_Str())
                                .Del(0, False)
                            Case Keys.V
                                .Add_Str(Clipboard.GetText, True)
                        End Select
                    End With
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' S is a space-separated set of codes, for example "OBJ DRW" selects all objects and all
    ''' drawing elements. For the criterion codes the selected item found by SEL_Item is the
    ''' reference; with no such item B stays False and nothing is added by criterion.
    ''' </summary>
    Private Sub Select_New_All(ByVal S As String)
        Dim B As Boolean = False
        ' MinValue, None and "" stand for a criterion that was not requested. The loop below
        ' compares every item only against the requested values.
        Dim D1 As Double = Double.MinValue
        Dim D2 As Double = Double.MinValue
        Dim KT As SelectionKind = SelectionKind.None
        Dim T As String = ""
        Dim D3 As Double = Double.MinValue
        Dim o As MachiningItem = OBJ.SEL_Item()
        If o IsNot Nothing Then
            With o
                If Strings.Enthält(S, "DEPTH") Then
                    D1 = .Tiefe_Soll
                    B = True
                End If
                If Strings.Enthält(S, "START") Then
                    D2 = .Tiefe_Start
                    B = True
                End If
                If Strings.Enthält(S, "TYPE") Then
                    KT = .Kind
                    B = True
                End If
                If Strings.Enthält(S, "TOOL") Then
                    T = .ToolRough
                    B = True
                End If
                If Strings.Enthält(S, "ALLOW") Then
                    D3 = .Schlichtzugabe_Soll
                    B = True
                End If
            End With
        End If
        If B Then
            ' Every item whose value equals the reference exactly is selected; nothing is
            ' deselected, so earlier selections stay. Example: "DEPTH" with a reference depth of
            ' -3 selects all items whose Tiefe_Soll is -3, including the reference itself.
            For Each o2 As MachiningItem In OBJ.Items
                With o2
                    If Strings.Enthält(S, "DEPTH") AndAlso .Tiefe_Soll = D1 Then
                        .Selected = True
                    End If
                    If Strings.Enthält(S, "START") AndAlso .Tiefe_Start = D2 Then
                        .Selected = True
                    End If
                    If Strings.Enthält(S, "TYPE") AndAlso .Kind = KT Then
                        .Selected = True
                    End If
                    If Strings.Enthält(S, "TOOL") AndAlso .ToolRough = T Then
                        .Selected = True
                    End If
                    If Strings.Enthält(S, "ALLOW") AndAlso .Schlichtzugabe_Soll = D3 Then
                        .Selected = True
                    End If
                End With
            Next
        End If
        If Strings.Enthält(S, "OBJ") Then OBJ.Select_All()
        If Strings.Enthält(S, "New") Then OBJ.Select_New()
        If Strings.Enthält(S, "Inv") Then OBJ.Select_Inv()
        If Strings.Enthält(S, "DRW") Then DXF.Select_All()
        ' ADD and REM change one item per key press: the first index from Toggle_Von_Bis whose
        ' state differs from the target is switched and the loop stops, so repeated presses grow
        ' or shrink the selection one item at a time.
        If Strings.Enthält(S, New String() {"ADD", "REM"}) Then
            Dim Add As Boolean = Strings.Enthält(S, "ADD")
            For Each X As Integer In Toggle_Von_Bis(0, OBJ.Items.Count - 1, Add)
                If OBJ.Items(X).Selected <> Add Then
                    OBJ.Items(X).Selected = Add
                    Exit For
                End If
            Next
        End If
        ' Actions that select in other machining modes switch back to selection mode, while
        ' selection and transform modes stay as they are; then the overlay and the full view are
        ' redrawn and the drawing view takes focus again.
        If Enum_Extensions.IsNotInArray(CurrentMode, New [Enum]() {MachiningOperation.Selektieren, MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Scale, MachiningOperation.T_Tile, MachiningOperation.T_Stamp, MachiningOperation.T_Ref}) Then AM_Start(MachiningOperation.Selektieren)
        Update_MW(RenderQuality.Overlay)
        Neuzeichnen(RenderQuality.Normal, "")
        MW_Anzeige.Focus()
    End Sub
    ''' <summary>
    ''' The undo snapshot is taken before anything is removed, so one undo step brings back both the
    ''' deleted objects and the deleted drawing elements.
    ''' </summary>
    Private Sub DEL_SEL()
        UNDO_ADD(M_UNDO.UndoType.ALL, "DEL SEL")
        OBJ.Del_SEL()
        DXF.DEL_SEL()
        Texte_Bereinigen()
        AM_Nach_Löschen()
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub
    ''' <summary>
    ''' The undo snapshot is added before any paste path runs. Non-empty clipboard text goes into
    ''' the Serienbrief data or into the text being edited; when neither applies, or the text is
    ''' empty, the clipboard file is pasted instead.
    ''' </summary>
    Private Sub Paste()
        UNDO_ADD(M_UNDO.UndoType.ALL, "Paste")
        If Clipboard.GetText <> "" Then
            If OBJ.Is_Serienbrief() Then
                ' Text editing is ended before the Serienbrief paste, and that path returns
                ' without reaching the clipboard-file paste.
                If CurrentMode = MachiningOperation.Text Then Text_Beenden(True, False)
                OBJ.Serienbrief_Paste(Clipboard.GetText)
                Exit Sub
            End If
            If CurrentMode = MachiningOperation.Text Then
                If TXT IsNot Nothing Then
                    TXT.Add_Str(Clipboard.GetText, True)
                    Exit Sub
                End If
            End If
        End If
        Open_Save.Paste(AppPaths.Files.Clipboard_File)
    End Sub
    ''' <summary>
    ''' Receives keys that ProcessCmdKey did not consume.
    ''' </summary>
    Public Sub OnKeyDown(ByVal o As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MW_Anzeige.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' In stamp and paste modes the plus and minus keys turn the stamp angle by 15
                ' degrees and redo the stamp; in other modes they zoom by a factor of 1.5 in or
                ' out.
                If Enum_Extensions.IsInArray(CurrentMode, New [Enum]() {MachiningOperation.T_Stamp, MachiningOperation.Paste}) Then
                    With MW_UD_T_Stamp_Angle
                        .Value += 15
                    End With
                    T_Stamp(True)
                Else
                    Zoom(1.5, -1, -1)
                End If
            Case Keys.Subtract
                If Enum_Extensions.IsInArray(CurrentMode, New [Enum]() {MachiningOperation.T_Stamp, MachiningOperation.Paste}) Then
                    With MW_UD_T_Stamp_Angle
                        .Value -= 15
                    End With
                    T_Stamp(True)
                Else
                    Zoom(1 / 1.5, -1, -1)
                End If
            Case Keys.F2
                CNC_Process_Start("")
            Case Keys.F5
                If File_Exists(Drawing_Reload_File) Then
                    Open_File(Drawing_Reload_File, True, False, True, False)
                End If
            Case Keys.F6
                DXF.Export(AppPaths.Files.DXF_Edit_File, True)
            Case Keys.F7
                dlg_Debug.Show()
            ' Delete removes the selection only when the drawing view has focus, so Delete in an
            ' input field edits that field instead.
            Case Keys.Delete
                If CurrentMode <> MachiningOperation.Text Then
                    If Me.ActiveControl Is MW_Anzeige Then
                        DEL_SEL()
                    End If
                End If
            Case Keys.Escape
                If CurrentMode = MachiningOperation.T_Scale Then
                    ' Escape in scale mode undoes the preview by scaling with the inverse factor:
                    ' a factor of 200 gives 100 / 200 = 0.5, which returns the objects to their
                    ' size.
                    T_Scale(100 / MW_UD_T_Scale_Faktor.Value, Nothing)
                End If
                If CurrentMode = MachiningOperation.Paste Then
                    ' Escape in paste mode deletes the pasted items, which are selected at this
                    ' point, before everything is deselected.
                    DEL_SEL()
                End If
                Deselect_All()
                AM_Start(MachiningOperation.Selektieren)
            Case Keys.Enter
                Select Case CurrentMode
                    Case MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_OL, MachiningOperation.Thread_IL
                        If OM = OperationMode.Manual Then
                            OBJ.Fertig(TK, Konturtyp, True)
                            ' KeyPress follows KeyDown for the same Enter, so this flag makes
                            ' OnTextKeyPress drop that one character after the contour is
                            ' finished.
                            Ignore_1_Keypress = True
                            Update_MW(RenderQuality.Overlay)
                        End If
                    Case MachiningOperation.T_Scale
                        ' Enter in scale mode keeps the scale and returns to selection mode,
                        ' unlike Escape, which scales back first.
                        AM_Start(MachiningOperation.Selektieren)
                End Select
        End Select
    End Sub
    Public Sub OnFormLoad(ByVal o As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MW_LST_Tools.Init()
        ' The T_Init timer is restarted with 5 before the global event handlers are attached.
        Sonstige.Reset(T_Init, 5)
        ' From here on, commands and info events raised anywhere through Global_Events reach this
        ' window; tool list and tool changes only redraw the overlay.
        AddHandler Global_Events.Change, AddressOf ApplyCommand
        AddHandler Global_Events.Forward, AddressOf OnInfoEvent
        AddHandler Global_Events.Tool_List_Size_Change, Sub() Update_MW(RenderQuality.Overlay)
        AddHandler Global_Events.Tool_Change, Sub() Update_MW(RenderQuality.Overlay)
    End Sub
    Private Sub OnFormClosing(ByVal o As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window layout is saved before Einstellungen.Beenden runs.
        Bildschirm.Save_Screen(Me, 0)
        Einstellungen.Beenden()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer-held components are released only when disposing is True, that is on an
        ' explicit Dispose rather than from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
