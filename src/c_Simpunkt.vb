Namespace Calleza
''' <summary>A point of the simulation path (Z negated: depth below the surface).</summary>
Public Class c_Simpunkt
    Public Location As Point4D
    Public IsRapid As Boolean
    ''' <summary>Path length from the start to this point.</summary>
    Public Pos As Double = 0
    ''' <summary>Length of the move from this point to the next one.</summary>
    Public Len As Double = 0

    ''' <summary>Appends itself to Gcode.Sim.</summary>
    Public Sub New(P As Point4D, IsRapid As Boolean)
        Location = P
        Me.IsRapid = IsRapid
        If Gcode.Sim.Count > 0 Then
            Dim Last As c_Simpunkt = Gcode.Sim(Gcode.Sim.Count - 1)
            Last.Len = Distance3D(Last.Location, P)
            Pos = Last.Pos + Last.Len
        End If
        Gcode.Sim.Add(Me)
    End Sub
End Class
End Namespace
