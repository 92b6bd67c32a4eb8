' Copies non-empty text to the clipboard, silently ignoring any failure.
Namespace Calleza
Module m_Clipboard
    Public Sub Clipboard_Set(ByVal S As String)

        Try
            If S <> "" Then Clipboard.SetText(S, TextDataFormat.Text)
        Catch ex As Exception
        End Try
    End Sub

End Module

End Namespace
