' Holds the settings that describe one tool property as it is shown and edited: its data kind,
' unit, default and limits, visibility and editing flags, control type, header and cell images,
' and color. The constructor fills these fields from a c_Setting source, keyed by field names.
' Update_Images must be called afterwards with a row height to render the bitmaps, because
' construction only stores their paths.
Namespace Calleza
Public Class ParameterEntry

    Public ParameterId As ToolProperty = ToolProperty.None

    Public Data As DepthType = DepthType.None
    Public Unit As Unit2 = Unit2.None

    Public Def_Base As Double = Double.MinValue
    Public Min As Double = Double.MinValue
    Public Max As Double = Double.MaxValue

    Public Is_Base As Boolean = False
    Public Allow_N_Def As Boolean = False
    Public Show As Boolean = True
    Public Can_Hide As Boolean = True
    Public Can_Edit As Boolean = True

    Public Ctrl_Type As ControlType = ControlType.None

    Public Save As Boolean = True

    Public BMP_Width As Integer
    Public HeaderBitmapPath As String = ""
    Public CellBitmapPath As String = ""
    Public HeaderBitmap As Bitmap
    Public CellBitmap As Bitmap
    Public Header_Str As String = ""

    Public Farbe As Color = Color.White
    Public Brush As Brush = Brushes.White

    ''' <summary>
    ''' Field initializers have already run when this body starts, so each Sync call receives the
    ''' field's declared default together with its key name.
    ''' </summary>
    Public Sub New(ByVal TP As ToolProperty, ByVal A As c_Setting)
        Me.ParameterId = TP
        A.SyncEnum(Data, "Data", Nothing, Nothing, Nothing)
        A.SyncEnum(Unit, "Unit", Nothing, Nothing, Nothing)
        A.SyncDouble(Def_Base, "Def_Base", Nothing, Double.MinValue, Double.MaxValue, False)
        A.SyncDouble(Min, "Min", Nothing, Double.MinValue, Double.MaxValue, False)
        A.SyncDouble(Max, "Max", Nothing, Double.MinValue, Double.MaxValue, False)
        A.SyncBool(Is_Base, "Is_Base", Nothing)
        A.SyncBool(Allow_N_Def, "Allow_N_Def", Nothing)
        A.SyncBool(Show, "Show", Nothing)
        A.SyncBool(Can_Hide, "Can_Hide", Nothing)
        A.SyncBool(Can_Edit, "Can_Edit", Nothing)
        A.SyncEnum(Ctrl_Type, "Ctrl_Type", Nothing, Nothing, Nothing)
        A.SyncBool(Save, "Save", Nothing)

        A.SyncDouble(BMP_Width, "BMP_Width", Nothing, Double.MinValue, Double.MaxValue, False)
        HeaderBitmapPath = A.ReadString("Header_BMP", "")
        CellBitmapPath = A.ReadString("Cell_BMP", "")

        A.IO_Color(Farbe, "Color")
        ' The brush is built only after the color has been read, so it replaces the white
        ' initializer and drawing uses the configured color.
        Brush = New SolidBrush(Farbe)
    End Sub

    ''' <summary>
    ''' Renders both images BMP_Width row heights wide and H high, so BMP_Width 3 and H 20 give 60
    ''' by 20. An empty path leaves that bitmap as it was.
    ''' </summary>
    Public Sub Update_Images(ByVal H As Integer)
        If HeaderBitmapPath <> "" Then HeaderBitmap = Renderhelper.Render_BMP(HeaderBitmapPath, BMP_Width * H, H, False, 0, True)
        If CellBitmapPath <> "" Then CellBitmap = Renderhelper.Render_BMP(CellBitmapPath, BMP_Width * H, H, False, 0, True)
    End Sub

End Class
End Namespace
