' Gives audible feedback only while the machine's sound setting is on: short beeps on a separate
' thread, and speech built as SSML from localized texts.
Imports System.Speech.Synthesis

Namespace Calleza
Module Sound
    Private Synth As SpeechSynthesizer
    Private Beep_Hz As Integer = 1000, Beep_L As Integer = 50, Beep_Counter As Integer = 0
    Private Sub Do_Beep()
        Console.Beep(Beep_Hz, Beep_L)
        Beep_Counter -= 1
    End Sub

    Public Sub Beep(ByVal Hz As Integer, Optional ByVal L As Integer = 50)
        If Not CncMachine.MISC.Sound Then Exit Sub
        ' Beep_Counter is raised here and lowered by Do_Beep once Console.Beep returns, so a beep
        ' requested while another plays is dropped rather than queued.
        If Beep_Counter > 0 Then Exit Sub
        Beep_Counter += 1
        Beep_Hz = Hz : Beep_L = L
        Dim XT As New System.Threading.Thread(AddressOf Do_Beep) : XT.Start()
    End Sub

    Public Sub Speak(ByVal S As String, Optional S2 As String = "")
        If Not CncMachine.MISC.Sound Then Exit Sub
        If Synth Is Nothing Then Synth = New SpeechSynthesizer
        Dim URS As String = "<speak version=""1.0"" xmlns=""http://www.w3.org/2001/10/synthesis"" xml:lang=""de-DE""> " &
            "<break time=""500ms""></break>" & Ü("Voice_" & S, Nothing) & " " & Ü("Voice_" & S2, Nothing) & " </speak>"
        Try
            Synth.SpeakSsmlAsync(URS)
        Catch ex As Exception
        End Try
    End Sub

End Module
End Namespace
