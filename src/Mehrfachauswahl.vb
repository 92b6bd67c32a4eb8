Namespace Calleza
''' <summary>
''' The list of items lying under the cursor, drawn at Multiselect_Basepoint (Paint_DXF), whose
''' row under the mouse is highlighted.
''' </summary>
Public Module Mehrfachauswahl
    Public Multiselect_Items As New List(Of SelectableItem)
    Public Multiselect_Last_Highlight As Integer = -1
    Public Multiselect_Basepoint As Point4D

    ''' <summary>The entry whose row (20 px high, from 55 px under the base point) holds P; an empty entry otherwise.</summary>
    Public Function Get_Multiselect_Item(P As Point4D) As SelectableItem
        Dim Row As Integer = CInt(Math.Floor((WorldYToScreenFloat(P.Y) - WorldYToScreenFloat(Multiselect_Basepoint.Y) - 55 * modul_paint.Scale) / (20 * modul_paint.Scale)))
        For Each SI In Multiselect_Items
            If SI.List_Index = Row Then Return SI
        Next
        Return New SelectableItem
    End Function
End Module
End Namespace
