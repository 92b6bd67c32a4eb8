' Holds one tool's data and reads or writes it through a c_Setting store, using keys built from
' the tool number.
Namespace Calleza
Public Class c_ATC_Tool
    Public Tool As Integer = 0
    Public Name As String = ""
    Public Diameter As Double = 0
    Public Info As String = ""
    ''' <summary>
    ''' Double.MinValue marks a length that is not yet set, and SyncSettings checks for it.
    ''' </summary>
    Public Length As Double = Double.MinValue
    Public Changes As Integer = 0
    Public Line As Integer = 0
    Public Remeasure As Boolean = False
    Public Sub SyncSettings(ByVal S As c_Setting)
        ' Tool 0, which the parameterless constructor leaves in place, is never synced.
        If Me.Tool = 0 Then
            Exit Sub
        End If

        ' When reading, the data is always loaded. When writing, a Diameter or Info change alone
        ' does not trigger a save.
        If S.IsWriting = False OrElse Me.Name <> "" OrElse Me.Length <> Double.MinValue Then 'nur speichern, wenn änderungen vorgenommen
            ' For example, Tool 3 gives keys such as "Tool 3 name" and "Tool 3 length".
            Dim tmpPreName As String = "Tool " & Me.Tool & " "
            S.SyncString(Me.Name, tmpPreName & "name", Nothing)
            S.SyncDouble(Me.Length, tmpPreName & "length", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(Me.Diameter, tmpPreName & "diameter", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncString(Me.Info, tmpPreName & "info", Nothing)
        End If
    End Sub
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Length keeps its unset marker.
    ''' </summary>
    Public Sub New(ByVal Tool As Integer, ByVal Name As String, ByVal Line As Integer, ByVal D As Double, ByVal Info As String)
        Me.Tool = Tool
        Me.Name = Name
        Me.Line = Line
        Me.Diameter = D
        Me.Info = Info
    End Sub

End Class
End Namespace
