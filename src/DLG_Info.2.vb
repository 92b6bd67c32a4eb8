Namespace Calleza
Public Class DLG_Info
    Inherits _DLG


    Public Mode As ĭīí = ĭīí.ĩīi
    ' ĭīí.ĩīi: Ok
    ' ĭīí.íīi: Yes/No
    ' ĭīí.ìïï: Slider
    ' ĭīí.ïīí: Edit

    Public Countdown As Integer = 0
    Public Result As Boolean = False

    Public WithEvents Timer_Countdown As New Timer

    Private Sub _Tick(o As Object, e As EventArgs) Handles Timer_Countdown.Tick
        If Pre_Dec(Countdown, 1) <= 0 Then
            Timer_Countdown.Stop()
            BTN_OK.Text = ""
        Else
            Me.BTN_OK.Text = CStr(Math.Ceiling(Countdown / (1000 / 100)))
            If Visible = False Then Application.Exit()
        End If
    End Sub

    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        RemoveHandler Global_Events.Forward, AddressOf Me._F
        AddHandler Global_Events.Forward, AddressOf Me._F
    End Sub

    Public Sub Show_Info(Info_Mode As ĭīí, Msg As String, Optional Args() As String = Nothing, Optional Modal As Boolean = True)

        If Globale_Variablen.Startup Then Exit Sub

        SyncLock îîì.îĭĩ
            If Boolean_Extensions.IT(îîì.ĩíĭ) Then Exit Sub
        End SyncLock

        Tip_Hide(True)

        Mode = Info_Mode
        Result = False

        CT_Text._Doc = Boolean_Extensions.S(Sprache_Basis.ID_Exists(Msg), M_Sprache.Ü(Msg, Args), Msg)

        If Modal Then
            ShowDialog()
        Else
            Show()
            BringToFront()
            Me._SN()
        End If
    End Sub

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Mode = ĭīí.íīi OrElse e.KeyCode.OO(Keys.Y, Keys.J, Keys.N) = False Then
            If e.KeyCode.OO(Keys.Enter, Keys.Y, Keys.J) Then Close_Dialog(True)
            If e.KeyCode.OO(Keys.Escape, Keys.N) Then Close_Dialog(False)
        End If
    End Sub

    Private Sub _C(e As eInfo) Handles BTN_Yes.Changed, BTN_No.Changed, BTN_Cancel.Changed, BTN_OK.Changed
        If e.CT.OO("OK", "Yes") Then Close_Dialog(True)
        If e.CT.OO("Cancel", "No") Then Close_Dialog(False)
    End Sub

    Private Sub _F(e As eInfo)
        If e.EVNT = EV.Key_Enter Then Close_Dialog(True)
        If e.EVNT = EV.Key_ESC Then Close_Dialog(False)
    End Sub

    Public Sub Close_Dialog(Dialog_Result As Boolean)
        If Countdown <> 0 Then Exit Sub

        Result = Dialog_Result
        Visible = False
    End Sub

    Private Sub _SN() Handles Me.Shown
        CF.Tag(Me)
        CT_Text.Tag = ""

        CT_Text.Adjust_Width(CT_Text.Suggest_Width)
        CT_Text.Adjust_Height(CT_Text.Suggest_Height)

        Dim T As Integer = CInt(CT_Text.Bottom + 2 * CF.Rand * GS)

        Select Case Mode
            Case ĭīí.ĩīi
                CF.U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, CF.Rand), T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

            Case ĭīí.íīi
                CF.U(BTN_Yes, HI(CT_Text.Right - BTN_Yes.Width, BTN_No.Width + 2 * CF.Rand), T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                CF.U(BTN_No, BTN_Yes.Left - BTN_No.Width - CF.Rand, T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

            Case ĭīí.ìïï
                CF.U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, UD_Value.Width + 2 * CF.Rand), T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                CF.U(UD_Value, BTN_OK.Left - UD_Value.Width - CF.Rand, T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                UD_Value.Highlight()

            Case ĭīí.ïīí
                CF.U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, EDT_Input.Width + 2 * CF.Rand), T, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                CF.U(EDT_Input, CF.Rand, T, BTN_OK.Left - 2 * CF.Rand, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                EDT_Input.Highlight(Nothing)
        End Select

        If Countdown > 0 Then Sonstige.Reset(Timer_Countdown, 100)

        CF.Hide_Tagged(Me)
        CF.Adjust_ClientSize(Me, True)
        CenterToScreen()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible = False Then SyncLock îîì.îĭĩ : îîì.ĩíĭ = False : End SyncLock
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        EDT_Input.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
