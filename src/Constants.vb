' Declares named value sets that only map names to integers, several of them stored as Byte.
Namespace Calleza
Public Enum Microcontroller As Byte
    None = 0
    M328 = 1
    DB64 = 2
End Enum

''' <summary>
''' Values are implicit, so each member is one more than the one above it; the trailing comments
''' mark checkpoints such as µm_s at 8, Hz at 43 and Length_DXF at 49. Inserting or removing a
''' member shifts every later value, which changes the meaning of any byte already stored or sent.
''' </summary>
Public Enum Unit2 As Byte
    None
    µm '1
    mm '2
    cm
    m
    mil
    Inch
    ft
    µm_s ' 8
    mm_s
    cm_s
    m_s
    µm_min '12
    mm_min
    cm_min
    m_min
    mil_s
    inch_s
    ft_s
    mil_min '19
    inch_min
    ft_min
    rpm 'eigentlich upm, aber wegen der Einbindung in den CMD verkürzt
    Prozent 'ohne Bruchstellen
    Grad
    Int_Faktor
    Float_Faktor
    Int 'für CNC_Inputs
    Float_1
    Float_2
    Float_3
    Float_4
    µs '32
    ms
    s
    A
    mA
    V
    Bar
    M_Bar
    L_Min
    Celsius
    Ohm
    Hz '43
    pc
    pt
    px
    DPI
    Ask '48
    Length_DXF '49
    Length_STL
    Length
    Length_CNC
    Feed
    Feed_CNC
    Feed_Vc
    Spandicke
    Custom
    Dummy
End Enum

Public Enum RenderQuality
    None = 0
    Normal = 1
    Fast = 2
    Complete = 3
    Fast_Update = 4
    Complete_Update = 5
    Overlay = 6
End Enum

Public Enum SnapMode
    None = 0
    Auto = 1
    Intersection = 2
    Center = 3
    Toolpath = 4
    Gerade = 5
    Linie = 6
End Enum

Public Enum EdgeProcessing As Byte
    Empty = 0
    Blocked = 1
    Pocket = 2
    Rand = 3
End Enum

Public Enum ToolType
    Normal = 0
    Bohrer = 1
    Radius = 2 'Kugel für 2D
    Kugel = 3  '2 bis 5°
    Kegel = 4
    Gravur = 5
    Fase = 6
    Profil = 7
    Gewinde = 8
    Laser = 9
    T_Slot = 10
    Obenunten = 11
    ''' <summary>
    ''' Last follows Obenunten at 11, so it takes 12, one past the final real type.
    ''' </summary>
    Last
End Enum

Public Enum FirmwareTarget
    None = 0
    E_328 = 1
    E_2560 = 2
    G_08 = 3
    G_PWM = 4
    G_Safe = 5
    E_328B = 6 'Calleza 3-Achs-Controller
    E_328B_PB = 7 'E328B mit Punkt Bugfix
    C_328 = 8
    C_328_PB = 9
    Ramps = 10
    AVR64DB = 11
    Lpt64Db = 12

End Enum

Public Enum LabelContentType
    TXT
    CHK
    PIC
End Enum

Public Enum TextEncoding
    ASCII = 0
    UTF7
    UTF8
    UTF32
End Enum

Public Enum HorizontalPosition
    L = 0
    C = 1
    R = 2
End Enum
End Namespace
