' Returns each kept machining item's offset contour run through RadiusToZ with T and its
' Tiefe_Ist, in input order.
Namespace Calleza
Module OBJ_Hilfsfunktionen
    Function List_Carvekonturen(L As List(Of MachiningItem), T As String, Optional Räumbedarf As Boolean = False) As List(Of Contour2)
        Dim r As New List(Of Contour2)
        For Each Item As MachiningItem In L
            ' Räumbedarf True skips items without Carve_Requires_Räumen.
            If Räumbedarf AndAlso Not Item.Carve_Requires_Räumen Then Continue For
            r.Add(Item.OffsetContour.RadiusToZ(T, Item.Tiefe_Ist))
        Next
        Return r
    End Function
End Module
End Namespace
