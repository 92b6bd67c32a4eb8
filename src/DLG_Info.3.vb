' Shows a text in one dialog, lays out buttons or an input control for the chosen Mode, and stores
' a Boolean answer. Show_Info resets Result, fills the text and shows the form modally or
' modelessly; the Shown handler then places the controls for that Mode. Key presses, button
' changes and the global Forward event all go through Close_Dialog, which stores the answer and
' hides the form, ending a modal ShowDialog. A nonzero Countdown blocks closing until the timer
' runs it down, and hiding the form clears the shared flag that Show_Info checks.
Namespace Calleza

Public Class DLG_Info
    Inherits _DLG
    Public Mode As íīì = íīì.īïĭ
    ''' <summary>
    ''' Counted down on each timer tick; while it is nonzero, Close_Dialog ignores every answer.
    ''' </summary>
    Public Countdown As Integer = 0
    Public Result As Boolean = False

    Public WithEvents Countdown_Timer As New Timer
    Private Sub _Countdown_Tick(ByVal o As Object, ByVal e As EventArgs) Handles Countdown_Timer.Tick
        ' At zero the timer stops and the OK caption is blanked; otherwise the caption shows the
        ' count divided by ten rounded up, so 25 shows 3.
        If Int.Pre_Dec(Countdown, 1) <= 0 Then
            Countdown_Timer.Stop()
            BTN_OK.Text = ""
            Exit Sub
        End If
        BTN_OK.Text = Math.Ceiling(Countdown / 10)
        If Not Visible Then Application.Exit()
    End Sub

    Private Sub _L(ByVal o As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Removing before adding keeps a single subscription if Load runs more than once.
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
    End Sub

    Public Sub Show_Info(ByVal Dialog_Mode As íīì, ByVal Text_ID As String, Optional ByVal Args() As String = Nothing, Optional ByVal Blocking As Boolean = True) 'Show, Blocking when Blocking=True
        If Startup = True Then Exit Sub
        ' While the flag under this lock is set, a second call is logged and dropped; the
        ' VisibleChanged handler clears the flag.
        SyncLock ìíĩ.îïĩ
            If I_T(ìíĩ.ĩĩĩ) Then
                DP_D("Multiple Info dialog calls!", "", "", "", "", "", "", "", "", "", "", "")
                Exit Sub
            End If
        End SyncLock
        Tip_Hide(True)
        Mode = Dialog_Mode
        ' Reset so a dialog that ends without an answer reads as False.
        Result = False
        CT_Text._Doc = S(Sprache_Basis.ID_Exists(Text_ID), Ü(Text_ID, Args), Text_ID)
        If Blocking Then
            ' Returns once Close_Dialog hides the form.
            ShowDialog()
            Exit Sub
        End If
        Show()
        BringToFront()
        ' The modeless path runs the layout directly.
        Call _SN()
    End Sub

    Private Sub _KD(ByVal o As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Y, J and N act only in the Yes/No mode; Enter and Escape work in every mode.
        If Mode <> íīì.īīī AndAlso (e.KeyCode = Keys.Y OrElse e.KeyCode = Keys.J OrElse e.KeyCode = Keys.N) Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Y, Keys.J : Close_Dialog(True)
            Case Keys.Escape, Keys.N : Close_Dialog(False)
        End Select
    End Sub

    Private Sub _C(ByVal e As eInfo) Handles BTN_Yes.Changed, BTN_Cancel.Changed, BTN_No.Changed, BTN_OK.Changed
        Select Case e.CT
            Case "OK", "Yes" : Close_Dialog(True)
            Case "Cancel", "No" : Close_Dialog(False)
        End Select
    End Sub
    Private Sub _F(ByVal e As eInfo)
        If e.EVNT = EV.Key_Enter Then Close_Dialog(True)
        If e.EVNT = EV.Key_ESC Then Close_Dialog(False)
    End Sub

    Public Sub Close_Dialog(ByVal Answer As Boolean)
        ' During a countdown every close request is dropped, whether it comes from a key, a button
        ' or the Forward event.
        If Countdown <> 0 Then Exit Sub
        Result = Answer
        ' Hiding rather than closing keeps the form and its controls, which callers read after the
        ' dialog returns.
        Visible = False
    End Sub

    Private Sub _SN() Handles Me.Shown
        Call CF.Tag(Me)
        CT_Text.Tag = ""
        CT_Text.Adjust_Width(CT_Text.Suggest_Width)
        CT_Text.Adjust_Height(CT_Text.Suggest_Height)
        ' Controls sit below the text; each mode aligns its rightmost control with the text's
        ' right edge and places the others to its left.
        Dim Button_Top As Integer = CInt(CT_Text.Bottom + 2 * Rand() * GS)
        Select Case Mode
            Case íīì.īïĭ
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, Rand), Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case íīì.īīī
                U(BTN_Yes, HI(CT_Text.Right - BTN_Yes.Width, BTN_No.Width + 2 * Rand), Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(BTN_No, BTN_Yes.Left - BTN_No.Width - Rand, Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case íīì.ïĩî
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, UD_Value.Width + 2 * Rand), Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(UD_Value, BTN_OK.Left - UD_Value.Width - Rand, Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                UD_Value.Highlight()
            Case íīì.ìíí
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, EDT_Input.Width + 2 * Rand), Button_Top, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(EDT_Input, Rand, Button_Top, BTN_OK.Left - 2 * Rand, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                EDT_Input.Highlight(Nothing)
        End Select
        ' The timer starts only if a countdown was set before the dialog was shown.
        If Countdown > 0 Then Call Reset(Countdown_Timer, 100)
        Call Hide_Tagged(Me)
        Call Adjust_ClientSize(Me, True)
        Call CenterToScreen()
    End Sub

    Private Sub _VC(ByVal o As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' Only the change to hidden releases the flag.
        If Visible = True Then Exit Sub
        SyncLock ìíĩ.îïĩ
            ìíĩ.ĩĩĩ = False
        End SyncLock
    End Sub

    Private Sub _P(ByVal o As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        EDT_Input.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
