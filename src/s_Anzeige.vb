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
