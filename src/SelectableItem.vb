Namespace Calleza
''' <summary>One machining item offered in the list of items lying under the cursor.</summary>
Public Class SelectableItem
    Public Item As MachiningItem
    ''' <summary>Index of the item in OBJ.Items; -1 for no item.</summary>
    Public Item_Index As Integer = -1
    ''' <summary>Row of the item in the list drawn on the display.</summary>
    Public List_Index As Integer = -1
    ''' <summary>Screen area of the item's row, set when the list is painted.</summary>
    Public Mouse_Area As BoundingBox
End Class
End Namespace
