' Declares shared value types and enumerations that hold no logic of their own, so their meaning
' comes from where they are read. Several enums are backed by Byte, which keeps each value in one
' byte and limits it to 0 to 255.
Namespace Calleza
Public Structure s_Teilbogen
    Dim Before As c_Bogen
    Dim Nach As c_Bogen
    Dim Zurück As c_Bogen
End Structure

Public Structure s_Unit
    Dim Name_L As String
    Dim Name_S As String
    Dim Stellen As Integer
    Dim Stellen_P As Integer
    Dim Format As String
    Dim Format_P As String
    Dim Inc As Double
    ''' <summary>
    ''' Steps is a list reference, so copying an s_Unit copies only the reference and both copies
    ''' see the same list; it is Nothing until assigned.
    ''' </summary>
    Dim Steps As List(Of Double)
    Dim Faktor As Double
    Dim Hysterese As Double
End Structure

''' <summary>
''' Buttons are numbered explicitly from 8 to 13 rather than from zero, so a raw byte below 8
''' matches no member.
''' </summary>
Public Enum HandwheelButton As Byte
    Prog_Start = 8
    Spindle_Start = 9
    Stopp = 10
    OK = 11
    A = 12
    B = 13
End Enum

Public Enum ClipMode
    Rect = 0
    Shape = 1
    Mask = 2
End Enum

Public Enum AxisMotion As Byte
    Move = 0
    Accelerate = 1
    Decelerate = 2
    Pause = 3
End Enum

Public Enum OperationMode
    None = 0
    Auto = 1
    Manual = 2
End Enum

Public Enum StateKind
    First = 0
    Second = 1
    Third = 2
    Fourth = 3
End Enum

Public Enum e_cnc_error As Byte
    Reset = 0 'Stop during Move
    Timeout = 1
    Input = 2
    Stepoverrun = 3
End Enum

Public Enum e_QR_Mode
    Drill = 0
    Engrave = 1
    Pocket = 2
    Carve = 3
End Enum

Public Enum ZeroReference As Byte
    At_Zero = 0
    Above_Zero = 1
    Safe_Zero = 2
    Zero_Safe = 3
    Safe_First = 4
    Above_Last = 5
End Enum

Public Enum AtcDirection
    Back = 0
    Front = 1
    Left = 2
    Right = 3
End Enum

''' <summary>
''' As a structure, _Props is copied on assignment; a fresh one has its String fields set to Nothing
''' and Loaded set to False.
''' </summary>
Public Structure _Props
    Dim Loaded As Boolean
    Dim X As Integer
    Dim Y As Integer
    Dim L As Integer
    Dim H As Integer
    Dim Multi As Integer
    Dim Align As Alignment
    Dim Bold As Boolean
    Dim Measure_All As Boolean
    Dim W_Min As Integer
    Dim W_Max As Integer
    Dim No_Text As Boolean
    Dim Measure As Boolean
    Dim Scale As Double
    Dim SZ_Measure As Boolean
    Dim GRP As String
    Dim TB_Color As Color
    Dim FWD As Boolean
    Dim Fixed_W As Boolean
    Dim Fixed_H As Boolean
    Dim No_Tip As Boolean
    Dim Mono As Boolean
    Dim Debug As Boolean
    Dim Setting_Name As String
End Structure

Public Enum ToolpathMode
    None = 0
    Edge = 1
    Collect = 2
    No_Auto_Back_Off = 3
End Enum

Public Structure s_Zeileninfo
    Dim Height As Double
    Dim Width As Double
    Dim StartIndex As Integer
    Dim EndIndex As Integer
End Structure

Public Enum Corner
    None = 0
    LO = 1
    LU = 2
    RU = 3
    RO = 4
End Enum

''' <summary>
''' Right and Left carry opposite signs, -1 and 1, around Direct at 0, while Both and None take 2
''' and 3.
''' </summary>
Public Enum Direction
    Right = -1
    Direct = 0
    Left = 1
    Both = 2
    None = 3
End Enum
End Namespace
