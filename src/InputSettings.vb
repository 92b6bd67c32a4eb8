' Describes 32 input slots by name, function and inversion, and exchanges only the first 16 with
' the settings object; Any_Used and Count_Used query the function array.
Namespace Calleza
Public Class InputSettings
    Public Name() As String = {"Input 1", "Input 2", "Input 3", "Input 4", "Input 5", "Input 6", "Input 7", "Input 8", "Input 9", "Input 10", "Input 11", "Input 12", "Input 13", "Input 14", "Input 15", "Input 16", "Encoder A", "Encoder B", "Speed 1", "Speed 2", "Speed 3", "Speed 4", "Speed 5", "Speed 6", "Select X", "Select Y", "Select Z", "Start Run", "Stop Run", "Start Spindle", "Stop Spindle", "OK"}
    Public InputTypes() As InputType = CreateByteArray(32, 0)
    Public Inv() As Boolean = CreateBoolArray(32, False)

    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("Inputs")
        ' Only indices 0 to 15 are synced; i = 0 gives the keys "Input 1 name", "Input 1 function"
        ' and "Input 1 inverted".
        For i = 0 To 15
            Dim V As String = "Input " & (i + 1) & " "
            S.SyncString(Name(i), V & "name")
            S.SyncEnum(InputTypes(i), V & "function")
            S.SyncBool(Inv(i), V & "inverted")
            S.Comment()
        Next
    End Sub

    ''' <summary>
    ''' Both queries cover all 32 slots, not just the 16 that are synced.
    ''' </summary>
    Public Function Any_Used()
        Return InputTypes.Any(Function(x) x <> InputType.Unused)
    End Function

    Public Function Count_Used()
        Return InputTypes.Count(Function(x) x <> InputType.Unused)
    End Function
End Class
End Namespace
