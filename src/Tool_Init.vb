Namespace Calleza
''' <summary>The definitions of the tool properties, read from the resource TP_Definitions.</summary>
Module Tool_Init
    Public TP As New Dictionary(Of ToolProperty, ParameterEntry)

    Public Sub Init_TP()
        Dim S As New c_Setting("", True, My.Resources.TP_Definitions, "", False, "")
        For Each E As ToolProperty In [Enum].GetValues(GetType(ToolProperty))
            ' Each property reads its own entries first, then the defaults.
            S.Subkey = E.ToString
            TP(E) = New ParameterEntry(E, S)
        Next
    End Sub
End Module
End Namespace
