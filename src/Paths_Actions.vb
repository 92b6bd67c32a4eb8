' Declares the enumerations for input sources, operations, pocket strategies, resources, tool
' properties, probing, selection and file formats. Except for a few explicit starting values,
' members count up from zero in declaration order, so reordering them changes their stored values.
Namespace Calleza
Public Enum InputSource As Integer
    Free
    Key
    Btn
    Input
End Enum

''' <summary>
''' Blank lines between groups do not affect numbering, so counting up from None at 0 gives
''' Selektieren 1, Order 16 and Auto_Overcut 32.
''' </summary>
Public Enum MachiningOperation As Integer
    None

    Selektieren
    Part
    Hole
    Engraving
    Carve
    Drill

    Circular_Pocket
    Thread_IR
    Thread_OR
    Thread_IL
    Thread_OL

    Marker
    Rotationskörper

    Text
    Zero

    Order
    Tab

    Start
    Lead_In
    Overcut

    T_Move
    T_Flip
    T_Scale
    T_Tile
    T_Stamp
    T_Ref

    Gehrung
    Dowel

    Paste
    STL_Select
    STL_Deselect
    Auto_Overcut
End Enum

Public Enum LineStyle
    Solid = 0
    Dashed = 1
    Dotted = 2
    DashDot = 3
    DashDotDot = 4
End Enum

''' <summary>
''' None comes last here with the value 2, so a default TileMode is Tile_XY, not None.
''' </summary>
Public Enum TileMode
    Tile_XY
    Tile_R
    None
End Enum

Public Enum PocketStrategy
    Linear
    Linear_X
    Linear_Y
    Linear_XY
    Linear_YX
    Parallel
    Peel
    Peel_I
    Peel_O
    Halfpipe
End Enum

''' <summary>
''' The trailing comments mark values 2, 5, 10, 15 and 20; CNC_ADC_Inputs follows at 22.
''' </summary>
Public Enum ResourceKind
    Normal = 0
    Tools = 1
    Tools_Empty '2
    Tools_Gravur
    Tools_Normal
    Paramset '5
    Fonts
    Ports
    Lng_Base
    Lng_User
    Lng_All '10
    Lengths
    Lengths_Ask
    LPT
    Feeds
    Encoders '15
    Presets
    ST_Presets
    Tool_Parametersatz
    Spandicke
    CNC_Outputs '20
    CNC_Inputs
    CNC_ADC_Inputs
End Enum

Public Enum ReferenceMode
    Von_Start = 0
    Von_Ende
    An_Start
    An_Ende
    Auto
End Enum

Public Enum ReachState
    Direkt = 0
    Anfahrbar
    Neben_Fertig
    Rest
End Enum

Public Enum SelectionSource
    OBJ = 0
    DRW
    LAYER
    FILE
End Enum

Public Enum CutSide
    Engraving = 0
    Inside
    Outside
    Pocket_Inside
    Pocket_Outside
    Carve_Inside
    Carve_Outside
    Layer
End Enum

Public Enum TextAlignment
    Left = 0
    Center
    Right
    Justify
End Enum

Public Enum ToolProperty As Integer
    None = 0

    Edit
    Locked
    ''' <summary>
    ''' Brackets let the reserved word Type serve as a member name; it has the value 3.
    ''' </summary>
    [Type]
    Suitability
    Number
    Name
    Comment

    Diameter
    Angle
    Tip_Dia
    Offset
    R_Edge
    H_Cut
    LOC
    Z_Shift
    Center_Dia
    Z_Wiggle
    TDH
    TDT
    TDD
    Flutes

    Dpp ' Depth Per Pass
    Plunge_Angle
    F
    Fz ' Feed Per Zahn
    Rpm
    Dpp_F
    F_F
    Fz_F
    Rpm_F
    Dpp_D
    Peck
    Fz_D
    Rpm_D
    Stepover
    Step_Height
    Round_Tabs
    T_Stepover
    T_Width
    T_Osc
    Pitch
    IT_D1
    OT_D1
    IT_D2
    OT_D2
    TH_Starts
    TH_Finish
    Pierce_Time
    Lead_In
    Cool_Flood
    Cool_Mist

    Search
    Del
    In_Use
    ''' <summary>
    ''' Counting up from None at 0 puts Diameter at 8 and Last at 55, one past In_Use.
    ''' </summary>
    Last
End Enum

Public Enum HatchType
    Points
    Interlaced
    Lines
    Zigzag
    Wave
End Enum

Public Enum ProbeMode
    CNC
    AT_XYZ
    AT_EA
    AT_IS
    AT_CR
    AT_CRA
    AT_CC
    AT_DC
    AT_Auto
    Surfacescan
    TLM
    LVL
End Enum

''' <summary>
''' All is set to -1 so it lies outside the run that starts at None; None then takes 0, Part 1, and
''' Ende closes the list at 14.
''' </summary>
Public Enum SelectionKind
    All = -1
    None
    Part
    Hole
    Engraving
    Drill
    Marker
    Circular_Pocket
    Carve
    Thread
    STL_Selected_Area 'zur Berechnung der Scan-Line (nur intern)
    STL_Deselected_Area
    Text_Border 'zur Berechnung der Scan-Line (nur intern)
    Dowel
    Gehrung
    Ende
End Enum

Public Enum FileFormat
    ANY = 0
    ART
    CNC
    CNC_SAVE
    CSV
    Drawings
    DXF
    E12
    E12_DXF
    Calleza
    EXE
    PIC
    PP
    TL
    TXT
    SVG
    STL
    XML
    XYZ
    ZIP
    DAT
    EXT
End Enum

Public Enum ControlType
    None = 0
    EDT
    UD
    BTN
    CHK
End Enum

''' <summary>
''' None is the last member with the value 8, so a default ProcessingMode is DXF.
''' </summary>
Public Enum ProcessingMode
    DXF
    STL_FREI
    STL_BLOCK
    STL_PREVIEW
    SIM
    PicturesMode
    Laserpic
    Rotationskörper
    None
End Enum

Public Enum ToolMode
    Start = 0
    Edit
    Border
End Enum
End Namespace
