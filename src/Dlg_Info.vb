' Shows one message dialog at a time, which can be a plain notice, a yes/no question or a prompt
' for a number or text. Show_Info claims the shared Info_Active flag under Info_Lock, sets the
' text and shows the form. _SN then lays out the controls for the mode. Enter, Escape, the buttons
' and forwarded global events all end in Close_Dialog, which stores Result. Hiding the form clears
' the flag so the next call can show.
Imports Calleza.ControlFields
Namespace Calleza
Public Class Dlg_Info
    Public Mode As InfoMode = InfoMode.Ok
    Public Countdown As Integer = 0
    Public Result As Boolean = False
    Public WithEvents CountdownTimer As New Windows.Forms.Timer

    Private Sub _Tick(o As Object, e As EventArgs) Handles CountdownTimer.Tick
        ' Countdown is lowered on every tick, and the OK button shows the remaining count in tens,
        ' rounded up: 25 shows "3". Reaching zero stops the timer and blanks the caption, which
        ' also lets Close_Dialog work again.
        If IntHelper.Pre_Dec(Countdown, 1) <= 0 Then CountdownTimer.Stop() : OkBtn.Text = "" : Exit Sub

        OkBtn.Text = CStr(Math.Ceiling(Countdown / 10))
        ' If the form is hidden while the countdown is still running, the whole application exits.
        If Not Visible Then Application.Exit()
    End Sub

    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        ' Removing the handler before adding it keeps repeated loads from subscribing _F more than
        ' once.
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
    End Sub

    Public Sub Show_Info(ByVal newMode As InfoMode, ByVal message As String, Optional ByVal args() As String = Nothing, Optional ByVal modal As Boolean = True)
        If Startup Then Exit Sub
        ' Testing and setting the flag under the same lock that _VC uses to clear it means two
        ' callers cannot both pass.
        SyncLock Info_Lock
            If Info_Active.ReadAndSet() Then Exit Sub
        End SyncLock
        Tip_Wrapper.Tip_Hide(True)

        Mode = newMode
        Result = False
        ' The message is used both as a lookup ID for the translated text and as the fallback text
        ' itself.
        MessageText._Doc = Sprache_Basis.ID_Exists(message).SelectText(M_Sprache.Ü(message, args), message)
        ' Shown modelessly, the call returns at once, so Result must be read later.
        If modal Then ShowDialog() Else MyBase.Show() : Me.BringToFront() : _SN()
    End Sub

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside yes/no mode the letter keys are ignored, so typing into the inputs cannot close
        ' the dialog. Enter and Escape still always work.
        If Mode <> InfoMode.YesNo AndAlso e.KeyCode.IsInArray(Keys.Y, Keys.J, Keys.N) Then Exit Sub

        If e.KeyCode.IsInArray(Keys.Enter, Keys.Y, Keys.J) Then Close_Dialog(True)

        If e.KeyCode.IsInArray(Keys.Escape, Keys.N) Then Close_Dialog(False)
    End Sub

    Private Sub _C(e As eInfo) Handles OkBtn.Changed, NoBtn.Changed, CancelBtn.Changed, YesBtn.Changed
        If e.ContentType.ContainsAny("OK", "Yes") Then Close_Dialog(True)
        If e.ContentType.ContainsAny("Cancel", "No") Then Close_Dialog(False)
    End Sub

    Private Sub _F(e As eInfo)
        If e.EVNT = UiEvent.Key_Enter Then Close_Dialog(True)
        If e.EVNT = UiEvent.Key_ESC Then Close_Dialog(False)
    End Sub

    Public Sub Close_Dialog(ByVal ok As Boolean)
        ' No close is possible until the countdown reaches zero.
        If Countdown <> 0 Then Exit Sub

        Result = ok
        ' Closing hides the form (DialogForm), ends ShowDialog and, through VisibleChanged,
        ' releases the single-dialog flag.
        Me.Close()
    End Sub

    Private Sub _SN() Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ControlFields.Tag(Me)
        MessageText.Tag = ""
        MessageText.Adjust_Width(CInt(MessageText.Suggest_Width()))
        MessageText.Adjust_Height(CInt(MessageText.Suggest_Height()))

        ' Buttons sit below the text. Each is right-aligned to the text's right edge, but never so
        ' far left that its partner control has no room.
        Dim yy As Integer = CInt(MessageText.Bottom + 2 * Rand() * modul_paint.Scale)
        Select Case Mode
            Case InfoMode.Ok
                U(OkBtn, Max(MessageText.Right - OkBtn.Width, Rand()), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case InfoMode.YesNo
                U(YesBtn, Max(MessageText.Right - YesBtn.Width, NoBtn.Width + 2 * Rand()), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(NoBtn, YesBtn.Left - NoBtn.Width - Rand(), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
            Case InfoMode.Number
                U(OkBtn, Max(MessageText.Right - OkBtn.Width, NumberInput.Width + 2 * Rand()), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(NumberInput, OkBtn.Left - NumberInput.Width - Rand(), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                NumberInput.Highlight()
            Case InfoMode.Text
                U(OkBtn, Max(MessageText.Right - OkBtn.Width, TextInput.Width + 2 * Rand()), yy, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(TextInput, Rand(), yy, OkBtn.Left - 2 * Rand(), -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                TextInput.Highlight(Nothing)
        End Select

        ' The countdown timer only starts when a countdown was set before showing.
        If Countdown > 0 Then Reset(CountdownTimer, 100)

        Hide_Tagged(Me)
        Adjust_ClientSize(Me, True)
        Me.CenterToScreen()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            SyncLock Info_Lock
                Info_Active = False
            End SyncLock
        End If
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        TextInput.Redraw_Border(e.Graphics)
    End Sub

End Class

''' <summary>What the message dialog asks for.</summary>
Public Enum InfoMode
    Ok
    YesNo
    Number
    Text
End Enum

Public Module Info_State
    Public Info_Lock As New Object
    Public Info_Active As Boolean = False
End Module
End Namespace
