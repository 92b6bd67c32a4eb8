Namespace Calleza
Public Class Info_Dialog

    Public Mode As īīï = īīï.îïi
    Public Countdown As Integer = 0
    Public Result As Boolean = False
    Public WithEvents Countdown_Timer As New System.Windows.Forms.Timer
    Private Sub _Tick(o As Object, e As EventArgs) Handles Countdown_Timer.Tick
        If Pre_Dec(Countdown, 1) <= 0 Then
            Countdown_Timer.Stop()
            BTN_OK.Text = ""
        Else
            BTN_OK.Text = Math.Ceiling(Countdown / 10)
            If Not Visible Then
                Application.Exit()
            End If
        End If
    End Sub
    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
    End Sub
    Public Sub Show_Info(M As īīï,
                   ID As String,
                   Optional Args() As String = Nothing,
                   Optional Modal As Boolean = True)
        Result = False
        If Startup Then Return
        SyncLock īìì.îīĭ
            If īìì.ĩîî.IT Then Return
        End SyncLock
        Tip_Hide(True)
        Mode = M
        Result = False
        CT_Text._Doc = S(Sprache_Basis.ID_Exists(ID),
                     Ü(ID, Args), ID)
        If Modal Then
            ShowDialog()
        Else
            MyBase.Show()
            BringToFront()
            _SN()
        End If
    End Sub
    Private Sub _KD(o As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Mode <> īīï.ïíĭ AndAlso _
            Enum_Extensions.OO(e.KeyCode, Keys.Y, Keys.J, Keys.N) Then Exit Sub
        If Enum_Extensions.OO(e.KeyCode, Keys.Enter, Keys.Y, Keys.J) Then
            Close_Dialog(True)
        End If
        If Enum_Extensions.OO(e.KeyCode, Keys.Escape, Keys.N) Then
            Close_Dialog(False)
        End If
    End Sub
    Private Sub _C(e As eInfo) Handles _
        BTN_Yes.Changed,
        BTN_No.Changed,
        BTN_Cancel.Changed,
        BTN_OK.Changed

        If Strings.OO(e.CT, "OK", "Yes") Then
            Close_Dialog(True)
        End If
        If Strings.OO(e.CT, "Cancel", "No") Then
            Close_Dialog(False)
        End If
    End Sub
    Private Sub _F(e As eInfo)
        If e.EVNT = EV.Key_Enter Then Close_Dialog(True)
        If e.EVNT = EV.Key_ESC Then Close_Dialog(False)
    End Sub

    Public Sub Close_Dialog(Value As Boolean)
        If Countdown <> 0 Then Return
        Result = Value
        Visible = False
    End Sub

    Private Sub _SN() Handles Me.Shown
        CF.Tag(Me)

        CT_Text.Tag = ""
        CT_Text.Adjust_Width(CT_Text.Suggest_Width)
        CT_Text.Adjust_Height(CT_Text.Suggest_Height)

        Dim Y As Integer = CT_Text.Bottom + 2 * Rand() * GS
        Select Case Mode
            Case īīï.îïi
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, Rand()), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

            Case īīï.ïíĭ
                U(BTN_Yes, HI(CT_Text.Right - BTN_Yes.Width, BTN_No.Width + 2 * Rand()), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(BTN_No, BTN_Yes.Left - BTN_No.Width - Rand(), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

            Case īīï.īíĭ
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, UD_Value.Width + 2 * Rand()), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(UD_Value, BTN_OK.Left - UD_Value.Width - Rand(), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                UD_Value.Highlight()

            Case īīï.ìīĭ
                U(BTN_OK, HI(CT_Text.Right - BTN_OK.Width, EDT_Input.Width + 2 * Rand()), Y, -1, -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                U(EDT_Input, Rand(), Y, BTN_OK.Left - 2 * Rand(), -1, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")
                EDT_Input.Highlight(Nothing)
        End Select

        If Countdown > 0 Then Reset(Countdown_Timer, 100)

        Hide_Tagged(Me)
        Adjust_ClientSize(Me, True)
        CenterToScreen()
    End Sub
    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            SyncLock īìì.îīĭ
                īìì.ĩîî = False
            End SyncLock
        End If
    End Sub

    Private Sub _P(o As Object, e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        EDT_Input.Redraw_Border(e.Graphics)
    End Sub
End Class
End Namespace
