Namespace Calleza
''' <summary>
''' A game controller (winmm joystick GamepadSettings.Number) for jogging: the sticks move X/Y and
''' Z, button 1 is OK, button 2 start/stop. Polled every 50 ms while the machine is idle, and
''' from the streaming thread while a program runs.
''' </summary>
Public Class c_Gamepad
    Private WithEvents T As New System.Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly Beep As Boolean
    Private J As JoyinfoEX
    Private Start_Alt As Boolean

    Public Sub New(Beep As Boolean)
        Me.Beep = Beep
        T.Start()
    End Sub

    Public Sub Stopp()
        T.Stop()
    End Sub

    Private Function Lesen() As Boolean
        J = New JoyinfoEX With {.Size = Runtime.InteropServices.Marshal.SizeOf(GetType(JoyinfoEX)), .Flags = &HFF}
        If Joy_Get_Pos_EX(CncMachine.GamepadConfig.Number, J) <> 0 Then J.Buttons = 0 : Return False
        CncMachine.GP_OK_BTN = (J.Buttons And 1UI) <> 0
        Return True
    End Function

    ''' <summary>True once per press of the start button.</summary>
    Public Function Start_BTN_Pressed() As Boolean
        Lesen()
        Dim S As Boolean = (J.Buttons And 2UI) <> 0
        Start_BTN_Pressed = S AndAlso Not Start_Alt
        Start_Alt = S
    End Function

    ''' <summary>During a program the start button pauses it.</summary>
    Public Sub CNC_Fred_Support()
        If Start_BTN_Pressed() Then m_Tastatur.EscapePressed = True
    End Sub

    ''' <summary>Stick deflection as a direction; Backlash percent around the centre is ignored.</summary>
    Private Function Richtung() As _Punkt.Point4D
        Dim G As GamepadSettings = CncMachine.GamepadConfig
        Dim R As New _Punkt.Point4D
        Dim W As Integer() = {J.XPos, 65535 - J.YPos, 65535 - J.RPos}
        For A As Integer = 0 To 2
            Dim P As Double = (W(A) - 32767.5) / 327.675
            If Math.Abs(P) > G.Backlash Then R(A) = Math.Sign(P) * ((Math.Abs(P) - G.Backlash) / (100 - G.Backlash)) ^ (1 + G.EXP / 100)
        Next
        If G.Singleaxis AndAlso Not _Punkt.Null(R) Then
            Dim M As Axis = _Punkt.Main_Axis(R, Axis.AxisX)
            For A As Integer = 0 To 2 : If A <> M Then R(A) = 0
            Next
        End If
        Return R
    End Function

    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        If Not Lesen() OrElse Not CncMachine.Active Then Exit Sub
        If (J.Buttons And 2UI) <> 0 AndAlso Not Start_Alt Then Start_Alt = True : CncMachine.Req_Prog_Start = True : Exit Sub
        Start_Alt = (J.Buttons And 2UI) <> 0
        If _Punkt.Null(Richtung()) OrElse Not CncMachine.Ready() Then Exit Sub
        T.Stop()
        With CncMachine
            If .Lock(ControlMessage.Gamepad) Then
                Dim G As GamepadSettings = .GamepadConfig
                .Man_Motion_Start(Beep, Richtung())
                Do While Lesen() AndAlso Not _Punkt.Null(Richtung()) AndAlso Not m_Tastatur.EscapePressed AndAlso Not .State.E
                    Dim D As _Punkt.Point4D = Richtung()
                    ' Feed1 at the smallest deflection up to Feed2 (both percent of Fmax) at full.
                    .Man_Motion_Update(D, _Punkt.VEC_L(D * .Fmax) * (G.Feed1 + (G.Feed2 - G.Feed1) * Math.Min(_Punkt.VEC_L(D), 1)) / 100)
                Loop
                .Man_Motion_End()
                .Unlock()
            End If
        End With
        T.Start()
    End Sub
End Class
End Namespace
