Namespace Calleza
''' <summary>An entry of the simulation list: an operation starting at the simulation point Index.</summary>
Public Class c_Simitem
    Public Name As String
    ''' <summary>Indent level 0 to 3.</summary>
    Public Level As Integer
    Public Index As Integer

    Public Sub New(Name As String, Level As Integer)
        Me.Name = Name
        Me.Level = Level
        ' The next point to be added; at least 1, because the program start point is added
        ' after the first entry and Index - 1 must name a point.
        Index = Math.Max(Gcode.Sim.Count, 1)
    End Sub
End Class
End Namespace
