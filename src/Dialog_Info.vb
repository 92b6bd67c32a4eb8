' Shows one reusable message form in info, yes/no, number or text mode, lays out its controls
' under the message text when shown, and stores the user's choice in Result before hiding itself.
' Keys, button Changed events and forwarded global Enter/Escape events all end in Close_Dialog,
' which does nothing while Countdown is nonzero.
Namespace Calleza
Public Class Dialog_Info
    Public Current_Mode As Dialog_Mode = Dialog_Mode.Info
    ''' <summary>
    ''' At zero the dialog can close at once; above zero the timer starts on show and Close_Dialog
    ''' ignores every request until it is back at zero.
    ''' </summary>
    Public Countdown As Integer = 0
    Public Result As Boolean = False
    Public WithEvents Timer_Countdown As New Timer

    Private Sub _Tick(o As Object, e As EventArgs) Handles Timer_Countdown.Tick
        If Int.Pre_Dec(Countdown, 1) <= 0 Then
            Timer_Countdown.Stop()
            Btn_OK.Text = ""
        Else
            ' Shows the remaining count divided by ten, rounded up, so a Countdown of 25 displays
            ' 3.
            Btn_OK.Text = Math.Ceiling(Countdown / 10)
            ' Exits the application if the form is hidden while the countdown is still running.
            If Me.Visible = False Then Application.Exit()
        End If
    End Sub
    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        ' Removing before adding leaves one subscription even if Load runs again.
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
    End Sub
    Public Sub Show_Dialog(mode As Dialog_Mode, msg As String, Optional args As String() = Nothing, Optional modal As Boolean = True)
        If Startup = False Then
            SyncLock Dialog_Lock
                ' When Dialog_Active.IT is true the call is skipped, and Result and the text keep
                ' their earlier values.
                If Dialog_Active.IT Then Exit Sub
            End SyncLock

            Tip_Wrapper.Tip_Hide(True)
            Current_Mode = mode
            Result = False
            CT_Text._Doc = Sprache_Basis.ID_Exists(msg).S(Ü(msg, args), msg)

            If modal Then
                ' Blocks until Close_Dialog hides the form, so callers can read Result or the
                ' input controls right after.
                Me.ShowDialog()
            Else
                Me.Show()
                Me.BringToFront()
                ' Lays out the controls here, since Show returns without waiting.
                _SN()
            End If
        End If
    End Sub

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside Yes_No mode both checks run only when the OO test on Y, J and N fails.
        If Current_Mode = Dialog_Mode.Yes_No OrElse Not e.KeyCode.OO(Keys.Y, Keys.J, Keys.N) Then
            If e.KeyCode.OO(Keys.Enter, Keys.Y, Keys.J) Then Close_Dialog(True)
            If e.KeyCode.OO(Keys.Escape, Keys.N) Then Close_Dialog(False)
        End If
    End Sub
    Private Sub _C(e As eInfo) Handles Btn_Yes.Changed, Btn_Cancel.Changed, Btn_No.Changed, Btn_OK.Changed
        If e.CT.OO("OK", "Yes") Then Close_Dialog(True)
        If e.CT.OO("Cancel", "No") Then Close_Dialog(False)
    End Sub
    Private Sub _F(e As eInfo)
        If e.EVNT = EV.Key_Enter Then Close_Dialog(True)
        If e.EVNT = EV.Key_ESC Then Close_Dialog(False)
    End Sub
    Public Sub Close_Dialog(ok As Boolean)
        ' Result changes only when Countdown is zero.
        If Countdown = 0 Then
            Result = ok
            Me.Visible = False
        End If
    End Sub

    Private Sub _SN() Handles Me.Shown
        CF.Tag(Me)
        CT_Text.Tag = ""
        CT_Text.Adjust_Width(CT_Text.Suggest_Width)
        CT_Text.Adjust_Height(CT_Text.Suggest_Height)
        Dim y As Integer = CT_Text.Bottom + 2 * Rand() * GS

        ' Each mode places its first control at the text's right edge minus its own width and puts
        ' the next control to its left, so the row ends flush with the text.
        Select Case Current_Mode
            Case Dialog_Mode.Info
                U(Btn_OK, HI(CT_Text.Right - Btn_OK.Width, Rand()), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case Dialog_Mode.Yes_No
                U(Btn_Yes, HI(CT_Text.Right - Btn_Yes.Width, Btn_No.Width + 2 * Rand()), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(Btn_No, Btn_Yes.Left - Btn_No.Width - Rand(), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case Dialog_Mode.Number
                U(Btn_OK, HI(CT_Text.Right - Btn_OK.Width, UD_Value.Width + 2 * Rand()), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(UD_Value, Btn_OK.Left - UD_Value.Width - Rand(), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                UD_Value.Highlight()
            Case Dialog_Mode.Text
                U(Btn_OK, HI(CT_Text.Right - Btn_OK.Width, Edt_Input.Width + 2 * Rand()), y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(Edt_Input, Rand(), y, Btn_OK.Left - 2 * Rand(), -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                Edt_Input.Highlight(Nothing)
        End Select

        ' Starts the countdown only when one was set before showing.
        If Countdown > 0 Then Reset(Timer_Countdown, 100)
        Hide_Tagged(Me)
        Adjust_ClientSize(Me, True)
        CenterToScreen()
    End Sub
    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then
            SyncLock Dialog_Lock
                ' Cleared under the same lock that Show_Dialog checks, so a new dialog can open
                ' once this one hides.
                Dialog_Active = False
            End SyncLock
        End If
    End Sub
    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        Edt_Input.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
