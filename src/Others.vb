' Declares a position paired with a feed, a settings record and command codes; GCodeCommand fixes
' each code explicitly from 0 to 25 within one byte.
Namespace Calleza
Public Structure PointFeed
    Dim Position As Point4D
    Dim Feed As Double
End Structure

Public Enum DepthType
    None = 0
    S = 1
    D = 2
End Enum

Public Enum GCodeCommand As Byte
    GXX = 0
    G00 = 1
    G00_Up_45 = 2
    G00_Up = 3
    G00_Down_45 = 4
    G00_Down = 5
    G01 = 6
    G01_Up_45 = 7
    G01_Up = 8
    G01_Down_45 = 9
    G01_Down = 10
    G02 = 11
    G02_Up = 12
    G02_Down = 13
    G03 = 14
    G03_Up = 15
    G03_Down = 16
    Pause = 17
    Wait = 18
    Spindle_On = 19
    Spindle_Off = 20
    Output_On = 21
    Output_Off = 22
    Tool_Change = 23
    Empty = 24
    None = 25
End Enum

''' <summary>
''' An uninitialised UserSetting has Name as Nothing, both flags False and Value 0.
''' </summary>
Public Structure UserSetting
    Dim Name As String
    Dim Enabled As Boolean
    Dim Visible As Boolean
    Dim Value As Integer
End Structure
End Namespace
