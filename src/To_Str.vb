' Formats a Double, but returns the markers N_DEF and D_MAX for -Double.MaxValue and
' Double.MaxValue instead of printing those values.
Namespace Calleza
Module To_Str
    <System.Diagnostics.DebuggerStepThrough()>
    Public Function FormatOrDefault(ByVal V As Double, Optional ByVal F As String = "0.000") As String
        If V = -Double.MaxValue Then Return "N_DEF"
        If V = Double.MaxValue Then Return "D_MAX"

        Return Microsoft.VisualBasic.Format(V, F)
    End Function

End Module
End Namespace
