Namespace Calleza
''' <summary>One place of the tool magazine; Tool is -1 while it is empty.</summary>
Public Class c_ATC_Socket
    Public Nr As Integer
    Public Tool As Double = -1

    Public Sub New(Nr As Integer)
        Me.Nr = Nr
    End Sub

    ''' <summary>Places count from 1 for the user.</summary>
    Public Function Name() As String
        Return CStr(Nr + 1)
    End Function

    ''' <summary>The tool in this place, kept in the machine state file.</summary>
    Public Sub OS(S As c_Setting)
        S.SyncDouble(Tool, "Socket " & Name() & " tool", Nothing, -1, Double.MaxValue, False)
    End Sub
End Class
End Namespace
