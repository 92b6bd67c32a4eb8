Namespace Calleza
Public Class DLG_Info

    Public Mode As DLG_Mode = DLG_Mode.OK
    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        ' Removing first keeps Enter and Escape from being handled twice if Load runs again.
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
    End Sub
    Public Sub Show_Info(ByVal New_Mode As DLG_Mode, ByVal Message As String, Optional ByVal Parameters() As String = Nothing, Optional ByVal Dialog As Boolean = True)
        If Startup Then Exit Sub
        SyncLock Info_Lock
            If Info_Active.I_T Then
                DP_D("Multiple Info dialog calls!")
                Exit Sub
            End If
        End SyncLock
        Tip_Hide(True)
        Mode = New_Mode
        ' This resets the answer so a previous confirmation does not carry over.
        Result = False
        CT_Text._Doc = Sprache_Basis.ID_Exists(Message).S(Ü(Message, Parameters), Message)
        If Dialog Then ShowDialog() Else Show() : BringToFront() : _SN()
    End Sub
    Public Countdown As Integer = 0
    Public Result As Boolean = False
    Public WithEvents T_Countdown As New Windows.Forms.Timer
    Private Sub _T(ByVal o As Object, ByVal e As EventArgs) Handles T_Countdown.Tick
        ' Countdown counts ticks, and any nonzero value blocks Close_Dialog; the OK text is
        ' cleared once it runs out.
        If Pre_Dec(Countdown) <= 0 Then T_Countdown.Stop() : BTN_OK.Text = "" : Exit Sub
        ' "/" is floating division, so Ceiling rounds up: 25 ticks show "3".
        BTN_OK.Text = "" & Math.Ceiling(Countdown / 10)
        ' If the form is hidden while the countdown still runs, the whole application exits.
        If Not Visible Then System.Windows.Forms.Application.Exit()
    End Sub
    Private Sub _KD(ByVal o As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Outside Yes_No mode, Y, J and N are left alone so they can be typed into the inputs.
        If Mode = DLG_Mode.Yes_No OrElse Not e.KeyCode.OO(Keys.Y, Keys.J, Keys.N) Then
            If e.KeyCode.OO(Keys.Enter, Keys.Y, Keys.J) Then Close_Dialog(True)
            If e.KeyCode.OO(Keys.Escape, Keys.N) Then Close_Dialog(False)
        End If
    End Sub
    Private Sub _C(ByVal e As eInfo) Handles BTN_OK.Changed, BTN_No.Changed, BTN_Cancel.Changed, BTN_Yes.Changed
        If e.CT.OO("OK", "Yes") Then Close_Dialog(True)
        If e.CT.OO("Cancel", "No") Then Close_Dialog(False)
    End Sub
    Private Sub _F(e As eInfo) 'Forwarded Event
        If e.EVNT = EV.Key_Enter Then Close_Dialog(True)
        If e.EVNT = EV.Key_ESC Then Close_Dialog(False)
    End Sub
    Sub Close_Dialog(ByVal Confirmed As Boolean)
        ' This one check covers every close route: keys, buttons and forwarded events.
        If Countdown <> 0 Then Exit Sub
        Result = Confirmed
        ' The form is hidden rather than closed, so Result stays readable and ShowDialog returns.
        Visible = False
    End Sub
    Private Sub _SN() Handles Me.Shown
        CF.Tag(Me)
        CT_Text.Tag = ""
        CT_Text.Adjust_Width(CT_Text.Suggest_Width)
        CT_Text.Adjust_Height(CT_Text.Suggest_Height)
        Dim Y As Integer = CT_Text.Bottom + 2 * Rand() * GS
        Select Case Mode
            Case DLG_Mode.OK
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, Rand), Y)
            Case DLG_Mode.Yes_No
                U(BTN_Yes, HI(CT_Text.Right - BTN_Yes.Width, BTN_No.Width + 2 * Rand), Y)
                U(BTN_No, BTN_Yes.Left - BTN_No.Width - Rand, Y)
            Case DLG_Mode.Number
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, UD_Input.Width + 2 * Rand), Y)
                U(UD_Input, BTN_OK.Left - UD_Input.Width - Rand, Y)
                UD_Input.Highlight()
            Case DLG_Mode.Text
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, EDT_Input.Width + 2 * Rand), Y)
                U(EDT_Input, Rand, Y, BTN_OK.Left - 2 * Rand)
                EDT_Input.Highlight()
        End Select
        If Countdown > 0 Then Reset(T_Countdown)
        Hide_Tagged(Me)
        CF.Adjust_ClientSize(Me, True)
        CenterToScreen()
    End Sub
    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then
            SyncLock Info_Lock
                Info_Active = False
            End SyncLock
        End If
    End Sub
    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Input.Redraw_Border(e.Graphics)
    End Sub

End Class

Module DLG_Info_State
    Public Info_Lock As New Object
    Public Info_Active As Boolean = False
End Module
End Namespace
