Namespace Calleza
''' <summary>
''' Cuts one V-carve path (Z: depth below the start) in passes of at most DPP below Z0, each pass
''' clamped to the path's own depth plus Deepen. Passes alternate direction, so each starts where
''' the last one ended.
''' </summary>
Public Class c_Carveprogger

    Public Sub New(K As Contour2, DPP As Double, Z0 As Double, Deepen As Double)
        If K.Count = 0 OrElse DPP <= 0 Then Exit Sub
        Dim Max_Z = K.Points.Take(K.Count).Max(Function(p) p.Z) + Deepen
        Dim T = Gcode.Line_L.Text
        Dim Wege = K.Copy(False, False)
        Gcode.Anfahren(Wege.First, False, False)
        Gcode.Before_Down(T)
        Dim Level = 0.0, Letzte = 0.0
        Do
            Level = Math.Min(Level + DPP, Max_Z)
            Gcode.RapidMoveZ(Z0 + Letzte - c_Bremshöhe)
            For I = 0 To Wege.Count - 1
                Gcode.LinearMoveXYZ(Wege.Points(I), Z0 + Math.Min(Wege.Points(I).Z + Deepen, Level), I > 0)
            Next
            Gcode.After_Down(T)
            Letzte = Math.Min(Wege.Last.Z + Deepen, Level)
            Wege = Wege.Umdrehen
        Loop While Level < Max_Z
        Gcode.Before_Up(T)
        Gcode.G00_Sicher(False)
    End Sub

End Class
End Namespace
