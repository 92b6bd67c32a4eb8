Namespace Calleza
''' <summary>
''' The last values entered in number fields, check boxes and prompts, by name. OS reads or
''' writes them as one settings file (c_Setting), so they survive a restart.
''' </summary>
Public Class c_Standards
    Private Values As New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)

    ''' <summary>
    ''' R = True loads the file (its entries replace those of the same name), False writes all
    ''' entries.
    ''' </summary>
    Public Sub OS(D As String, R As Boolean)
        Dim F As New c_Setting(D, R, "", "", False, "")
        If R Then
            For Each KV In F.Values : Values(KV.Key) = KV.Value : Next
            ' The file's own version and checksum lines are not values.
            Values.Remove("VERSION") : Values.Remove("EOL")
        Else
            For Each KV In Values : F.WriteString(KV.Value, KV.Key) : Next
            F.Save()
        End If
    End Sub

    Public Function GD(K As String, Def As Double) As Double
        If Not Values.ContainsKey(K) Then Return Def
        Return S2D(Values(K), Unit2.None, Def)
    End Function

    Public Sub SD(K As String, V As Double)
        Values(K) = To_Str.FormatOrDefault(V, "G17")
    End Sub

    Public Function GB(K As String, Def As Boolean) As Boolean
        If Not Values.ContainsKey(K) Then Return Def
        Return Strings.To_B(Values(K), Def)
    End Function

    Public Sub SB(K As String, V As Boolean)
        Values(K) = YesNoLetter(V)
    End Sub

End Class
End Namespace
