' Stand-in for System.Speech (not part of Mono): only what Sound.vb calls. The SSML text is
' handed to espeak-ng (-m reads the markup) where it is installed; without it nothing is spoken.
Namespace System.Speech.Synthesis

    Public Class SpeechSynthesizer

        ''' <summary>The last text handed over, for checking what was said.</summary>
        Public Shared Last_Text As String = ""

        Public Sub SpeakSsmlAsync(ByVal Ssml As String)
            Last_Text = Ssml
            Dim PI As New Diagnostics.ProcessStartInfo("espeak-ng", "-m --stdin") With {
                .UseShellExecute = False, .RedirectStandardInput = True, .CreateNoWindow = True}
            Using P As Diagnostics.Process = Diagnostics.Process.Start(PI)
                P.StandardInput.Write(Ssml)
                P.StandardInput.Close()
            End Using
        End Sub

    End Class

End Namespace
