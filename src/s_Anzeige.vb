Namespace Calleza
''' <summary>
''' ZLevels is Nothing until assigned, and copies of this structure share the same list.
''' </summary>
Public Structure s_Anzeige

    Dim Center As Point4D
    Dim Width As Integer
    Dim Height As Integer
    Dim Size As Point4D
    Dim ZoomLevel As Single
    ' Scroll offset in screen units, subtracted from Center by the world/screen conversions.
    Dim S As Point4D
    ' Pending pan while the right button drags; added to S when it is released.
    Dim Shift As Point4D
    Dim ZLevels As List(Of Double)
    Dim Measure As Boolean
    Dim Area_Select As Boolean
    Dim Suppress As Boolean
    Dim Grid As Point4D
    Dim Arbeitsbereich As Point4D
    Dim Rotation As Point4D
    Dim Resized As Boolean
    Dim ID As Integer

End Structure
End Namespace
