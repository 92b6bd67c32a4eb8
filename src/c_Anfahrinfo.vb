Namespace Calleza
''' <summary>
''' How a machining item is reached from a point: where the tool enters and leaves it and how far
''' the entry lies from that point. The empty form is never the nearest.
''' </summary>
Public Class c_Anfahrinfo
    Public Item As MachiningItem = Nothing
    Public Einstieg As _Punkt.Point4D
    Public Ausstieg As _Punkt.Point4D
    Public Abstand As Double = Double.MaxValue

    Public Sub New()
    End Sub
    Public Sub New(Item As MachiningItem, P As _Punkt.Point4D, Einstieg As _Punkt.Point4D, Ausstieg As _Punkt.Point4D)
        Me.Item = Item
        Me.Einstieg = Einstieg
        Me.Ausstieg = Ausstieg
        Abstand = _Punkt.Distance2D(P, Einstieg)
    End Sub
End Class
End Namespace
