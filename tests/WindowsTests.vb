Imports Xunit
Imports Calleza

Namespace Tests
    ''' <summary>
    ''' The Windows-only calls under Mono: user32/winmm through stubs/libwinstub.so (X server
    ''' keyboard, needs a display such as xvfb-run) and speech through the System.Speech stand-in.
    ''' </summary>
    Public Class WindowsTests

        <Fact>
        Public Sub A_Held_Hotkey_Is_Seen_By_KEY_P()
            Dim F9 = System.Windows.Forms.Keys.F9
            NativeMethods.keybd_event(CByte(F9), 0, 0, 0)
            Try
                Assert.True(m_Tastatur.KEY_P(F9))
            Finally
                NativeMethods.keybd_event(CByte(F9), 0, 2, 0)
            End Try
            Assert.False(m_Tastatur.KEY_P(F9))
        End Sub

        <Fact>
        Public Sub Zeroing_An_Axis_Is_Spoken_Through_The_Stand_In()
            Dim Old = Globale_Variablen.CncMachine
            Dim M As New CncController
            Globale_Variablen.CncMachine = M
            Try
                System.Speech.Synthesis.SpeechSynthesizer.Last_Text = ""
                M.Pos = New _Punkt.Point4D(100, 0, 0, 0)
                M.Set_Pos(Axis.AxisX, 0, False, True)
                Assert.Contains(Ü("Voice_AxisX", Nothing) & " " & Ü("Voice_Zero", Nothing), System.Speech.Synthesis.SpeechSynthesizer.Last_Text)
                Assert.StartsWith("<speak", System.Speech.Synthesis.SpeechSynthesizer.Last_Text)
            Finally
                Globale_Variablen.CncMachine = Old
            End Try
        End Sub

        <Fact>
        Public Sub No_Joystick_Is_Answered_And_The_Gamepad_Reads_No_Button()
            Dim J As New JoyinfoEX
            Assert.Equal(167, Native_Wrapper.Joy_Get_Pos_EX(0, J)) ' JOYERR_UNPLUGGED
            Dim G As New c_Gamepad(False)
            Try
                Assert.False(G.Start_BTN_Pressed())
            Finally
                G.Stopp()
            End Try
        End Sub

    End Class
End Namespace
