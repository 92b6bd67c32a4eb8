Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLG_GE
    Inherits DialogForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GE_LST_L_DXF = New Calleza.DropDown()
        Me.GE_LST_L_STL = New Calleza.DropDown()
        Me.GE_LST_Sprache = New Calleza.DropDown()
        Me.GE_LST_Cut_Dir = New Calleza.DropDown()
        Me.GE_LST_Z_Origin = New Calleza.DropDown()
        Me.GE_LST_L_Calleza = New Calleza.DropDown()
        Me.GE_LST_End = New Calleza.DropDown()
        Me.GE_LST_Start = New Calleza.DropDown()
        Me.GE_LST_F_Calleza = New Calleza.DropDown()
        Me.GE_UD_Clearance = New Calleza.SteppedNumberBox()
        Me.GE_LST_F_CNC = New Calleza.DropDown()
        Me.GE_LST_L_CNC = New Calleza.DropDown()
        Me.GE_BTN_OK = New Calleza.ImageButton()
        Me.GE_UD_Scale = New Calleza.SteppedNumberBox()
        Me.GE_LST_Presets = New Calleza.EntryList()
        Me.GE_LBL_Length = New Calleza.InfoLabel()
        Me.GE_LBL_Feed = New Calleza.InfoLabel()
        Me.GE_LBL_Sprache = New Calleza.InfoLabel()
        Me.GE_LST_Scale = New Calleza.InfoLabel()
        Me.GE_LBL_L_DXF = New Calleza.InfoLabel()
        Me.GE_LBL_L_STL = New Calleza.InfoLabel()
        Me.GE_LBL_L_CNC = New Calleza.InfoLabel()
        Me.GE_LBL_L_Calleza = New Calleza.InfoLabel()
        Me.GE_LBL_F_CNC = New Calleza.InfoLabel()
        Me.GE_LBL_F_Calleza = New Calleza.InfoLabel()
        Me.GE_LBL_Cut_Dir = New Calleza.InfoLabel()
        Me.GE_LBL_Z_Origin = New Calleza.InfoLabel()
        Me.GE_LBL_Start = New Calleza.InfoLabel()
        Me.GE_LBL_End = New Calleza.InfoLabel()
        Me.GE_LBL_Clearance = New Calleza.InfoLabel()
        Me.GE_LBL_Preset = New Calleza.InfoLabel()
        Me.SpacerOne = New SettingSpacer()
        Me.SpacerTwo = New SettingSpacer()
        Me.SpacerThree = New SettingSpacer()
        Me.GE_CHK_Tooltips = New Calleza.ImageCheckBox()
        Me.GE_LBL_DXF_App = New Calleza.InfoLabel()
        Me.GE_EDT_DXF_App = New Calleza.EditField()
        Me.GE_LBL_Basissprache = New Calleza.InfoLabel()
        Me.GE_LST_Basissprache = New Calleza.DropDown()
        Me.GE_LBL_Fly_Low = New Calleza.InfoLabel()
        Me.GE_UD_Fly_Low = New Calleza.SteppedNumberBox()
        CType(Me.GE_BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpacerOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpacerTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpacerThree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GE_LST_L_DXF
        '
        Me.GE_LST_L_DXF.BackColor = System.Drawing.Color.White
        Me.GE_LST_L_DXF.ConfigText = ""
        Me.GE_LST_L_DXF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_L_DXF.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_L_DXF.Items = ""
        Me.GE_LST_L_DXF.Location = New System.Drawing.Point(50, 187)
        Me.GE_LST_L_DXF.LayoutKey = "X=2;Y=10;ALIGN=L"
        Me.GE_LST_L_DXF.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_L_DXF.Name = "GE_LST_L_DXF"
        Me.GE_LST_L_DXF.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_DXF.SourceText = "GE_LST_L_DXF"
        Me.GE_LST_L_DXF.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_DXF.TabIndex = 0
        Me.GE_LST_L_DXF.TabStop = False
        Me.GE_LST_L_DXF.Tag = ""
        Me.GE_LST_L_DXF.Kind = Calleza.ResourceKind.Lengths_Ask
        '
        'GE_LST_L_STL
        '
        Me.GE_LST_L_STL.BackColor = System.Drawing.Color.White
        Me.GE_LST_L_STL.ConfigText = ""
        Me.GE_LST_L_STL.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_L_STL.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_L_STL.Items = ""
        Me.GE_LST_L_STL.Location = New System.Drawing.Point(50, 207)
        Me.GE_LST_L_STL.LayoutKey = "X=2;Y=11;ALIGN=L"
        Me.GE_LST_L_STL.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_L_STL.Name = "GE_LST_L_STL"
        Me.GE_LST_L_STL.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_STL.SourceText = "GE_LST_L_STL"
        Me.GE_LST_L_STL.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_STL.TabIndex = 0
        Me.GE_LST_L_STL.TabStop = False
        Me.GE_LST_L_STL.Tag = ""
        Me.GE_LST_L_STL.Kind = Calleza.ResourceKind.Lengths_Ask
        '
        'GE_LST_Sprache
        '
        Me.GE_LST_Sprache.BackColor = System.Drawing.Color.White
        Me.GE_LST_Sprache.ConfigText = "Sprache"
        Me.GE_LST_Sprache.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Sprache.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Sprache.Items = ""
        Me.GE_LST_Sprache.Location = New System.Drawing.Point(50, 0)
        Me.GE_LST_Sprache.LayoutKey = "X=2;Y=1;ALIGN=L"
        Me.GE_LST_Sprache.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_Sprache.Name = "GE_LST_Sprache"
        Me.GE_LST_Sprache.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_Sprache.SourceText = "GE_LST_Sprache"
        Me.GE_LST_Sprache.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_Sprache.TabIndex = 0
        Me.GE_LST_Sprache.TabStop = False
        Me.GE_LST_Sprache.Tag = ""
        Me.GE_LST_Sprache.Kind = Calleza.ResourceKind.Lng_User
        '
        'GE_LST_Cut_Dir
        '
        Me.GE_LST_Cut_Dir.BackColor = System.Drawing.Color.White
        Me.GE_LST_Cut_Dir.ConfigText = "Dir Change"
        Me.GE_LST_Cut_Dir.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Cut_Dir.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Cut_Dir.Items = "Gegenlauf;Gleichlauf"
        Me.GE_LST_Cut_Dir.Location = New System.Drawing.Point(50, 367)
        Me.GE_LST_Cut_Dir.LayoutKey = "X=2;Y=19;ALIGN=L"
        Me.GE_LST_Cut_Dir.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_Cut_Dir.Name = "GE_LST_Cut_Dir"
        Me.GE_LST_Cut_Dir.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_Cut_Dir.SourceText = "GE_LST_Cut_Dir"
        Me.GE_LST_Cut_Dir.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_Cut_Dir.TabIndex = 0
        Me.GE_LST_Cut_Dir.TabStop = False
        Me.GE_LST_Cut_Dir.Tag = ""
        Me.GE_LST_Cut_Dir.Kind = Calleza.ResourceKind.Presets
        '
        'GE_LST_Z_Origin
        '
        Me.GE_LST_Z_Origin.BackColor = System.Drawing.Color.White
        Me.GE_LST_Z_Origin.ConfigText = ""
        Me.GE_LST_Z_Origin.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Z_Origin.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Z_Origin.Items = "Z0_top;Z0_bot"
        Me.GE_LST_Z_Origin.Location = New System.Drawing.Point(50, 387)
        Me.GE_LST_Z_Origin.LayoutKey = "X=2;Y=20;ALIGN=L"
        Me.GE_LST_Z_Origin.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_Z_Origin.Name = "GE_LST_Z_Origin"
        Me.GE_LST_Z_Origin.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_Z_Origin.SourceText = "GE_LST_Z_Origin"
        Me.GE_LST_Z_Origin.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_Z_Origin.TabIndex = 0
        Me.GE_LST_Z_Origin.TabStop = False
        Me.GE_LST_Z_Origin.Tag = ""
        Me.GE_LST_Z_Origin.Kind = Calleza.ResourceKind.Presets
        '
        'GE_LST_L_Calleza
        '
        Me.GE_LST_L_Calleza.BackColor = System.Drawing.Color.White
        Me.GE_LST_L_Calleza.ConfigText = "Unit Change"
        Me.GE_LST_L_Calleza.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_L_Calleza.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_L_Calleza.Items = ""
        Me.GE_LST_L_Calleza.Location = New System.Drawing.Point(50, 147)
        Me.GE_LST_L_Calleza.LayoutKey = "X=2;Y=8;ALIGN=L"
        Me.GE_LST_L_Calleza.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_L_Calleza.Name = "GE_LST_L_Calleza"
        Me.GE_LST_L_Calleza.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_Calleza.SourceText = "GE_LST_L_Calleza"
        Me.GE_LST_L_Calleza.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_Calleza.TabIndex = 0
        Me.GE_LST_L_Calleza.TabStop = False
        Me.GE_LST_L_Calleza.Tag = ""
        Me.GE_LST_L_Calleza.Kind = Calleza.ResourceKind.Lengths
        '
        'GE_LST_End
        '
        Me.GE_LST_End.BackColor = System.Drawing.Color.White
        Me.GE_LST_End.ConfigText = ""
        Me.GE_LST_End.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_End.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_End.Items = "At_Zero;Above_Zero;Above_Last"
        Me.GE_LST_End.Location = New System.Drawing.Point(50, 427)
        Me.GE_LST_End.LayoutKey = "X=2;Y=22;ALIGN=L"
        Me.GE_LST_End.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_End.Name = "GE_LST_End"
        Me.GE_LST_End.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_End.SourceText = "GE_LST_End"
        Me.GE_LST_End.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_End.TabIndex = 0
        Me.GE_LST_End.TabStop = False
        Me.GE_LST_End.Tag = ""
        Me.GE_LST_End.Kind = Calleza.ResourceKind.Presets
        '
        'GE_LST_Start
        '
        Me.GE_LST_Start.BackColor = System.Drawing.Color.White
        Me.GE_LST_Start.ConfigText = ""
        Me.GE_LST_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Start.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Start.Items = "At_Zero;Above_Zero;Safe_Zero;Zero_Safe;Safe_First"
        Me.GE_LST_Start.Location = New System.Drawing.Point(50, 407)
        Me.GE_LST_Start.LayoutKey = "X=2;Y=21;ALIGN=L"
        Me.GE_LST_Start.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_Start.Name = "GE_LST_Start"
        Me.GE_LST_Start.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_Start.SourceText = "GE_LST_Start"
        Me.GE_LST_Start.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_Start.TabIndex = 0
        Me.GE_LST_Start.TabStop = False
        Me.GE_LST_Start.Tag = ""
        Me.GE_LST_Start.Kind = Calleza.ResourceKind.Presets
        '
        'GE_LST_F_Calleza
        '
        Me.GE_LST_F_Calleza.BackColor = System.Drawing.Color.White
        Me.GE_LST_F_Calleza.ConfigText = "Unit Change"
        Me.GE_LST_F_Calleza.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_F_Calleza.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_F_Calleza.Items = ""
        Me.GE_LST_F_Calleza.Location = New System.Drawing.Point(50, 267)
        Me.GE_LST_F_Calleza.LayoutKey = "X=2;Y=14;ALIGN=L"
        Me.GE_LST_F_Calleza.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_F_Calleza.Name = "GE_LST_F_Calleza"
        Me.GE_LST_F_Calleza.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_F_Calleza.SourceText = "GE_LST_F_Calleza"
        Me.GE_LST_F_Calleza.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_F_Calleza.TabIndex = 0
        Me.GE_LST_F_Calleza.TabStop = False
        Me.GE_LST_F_Calleza.Tag = ""
        Me.GE_LST_F_Calleza.Kind = Calleza.ResourceKind.Feeds
        '
        'GE_UD_Clearance
        '
        Me.GE_UD_Clearance.Auto = False
        Me.GE_UD_Clearance.BackColor = System.Drawing.Color.White
        Me.GE_UD_Clearance.ConfigText = ""
        Me.GE_UD_Clearance.Custom_Format = ""
        Me.GE_UD_Clearance.DefaultValue = 5.0R
        Me.GE_UD_Clearance.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_UD_Clearance.Inc = -1.0R
        Me.GE_UD_Clearance.Location = New System.Drawing.Point(50, 327)
        Me.GE_UD_Clearance.LayoutKey = "X=2;Y=17;ALIGN=L"
        Me.GE_UD_Clearance.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_UD_Clearance.Max = 1000.0R
        Me.GE_UD_Clearance.Min = 0.2R
        Me.GE_UD_Clearance.Name = "GE_UD_Clearance"
        Me.GE_UD_Clearance.Options = ""
        Me.GE_UD_Clearance.Size = New System.Drawing.Size(100, 20)
        Me.GE_UD_Clearance.SourceText = "GE_UD_Clearance"
        Me.GE_UD_Clearance.Stellen = -1
        Me.GE_UD_Clearance.Steps = True
        Me.GE_UD_Clearance.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_UD_Clearance.TabIndex = 0
        Me.GE_UD_Clearance.TabStop = False
        Me.GE_UD_Clearance.Tag = ""
        Me.GE_UD_Clearance.Unit = Calleza.Unit2.Length
        '
        'GE_LST_F_CNC
        '
        Me.GE_LST_F_CNC.BackColor = System.Drawing.Color.White
        Me.GE_LST_F_CNC.ConfigText = ""
        Me.GE_LST_F_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_F_CNC.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_F_CNC.Items = ""
        Me.GE_LST_F_CNC.Location = New System.Drawing.Point(50, 287)
        Me.GE_LST_F_CNC.LayoutKey = "X=2;Y=15;ALIGN=L"
        Me.GE_LST_F_CNC.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_F_CNC.Name = "GE_LST_F_CNC"
        Me.GE_LST_F_CNC.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_F_CNC.SourceText = "GE_LST_F_CNC"
        Me.GE_LST_F_CNC.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_F_CNC.TabIndex = 0
        Me.GE_LST_F_CNC.TabStop = False
        Me.GE_LST_F_CNC.Tag = ""
        Me.GE_LST_F_CNC.Kind = Calleza.ResourceKind.Feeds
        '
        'GE_LST_L_CNC
        '
        Me.GE_LST_L_CNC.BackColor = System.Drawing.Color.White
        Me.GE_LST_L_CNC.ConfigText = ""
        Me.GE_LST_L_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_L_CNC.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_L_CNC.Items = ""
        Me.GE_LST_L_CNC.Location = New System.Drawing.Point(50, 167)
        Me.GE_LST_L_CNC.LayoutKey = "X=2;Y=9;ALIGN=L"
        Me.GE_LST_L_CNC.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_L_CNC.Name = "GE_LST_L_CNC"
        Me.GE_LST_L_CNC.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_CNC.SourceText = "GE_LST_L_CNC"
        Me.GE_LST_L_CNC.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_L_CNC.TabIndex = 0
        Me.GE_LST_L_CNC.TabStop = False
        Me.GE_LST_L_CNC.Tag = ""
        Me.GE_LST_L_CNC.Kind = Calleza.ResourceKind.Lengths
        '
        'GE_BTN_OK
        '
        Me.GE_BTN_OK.PicSpec = "img_yes"
        Me.GE_BTN_OK.Align = Calleza.Alignment.C
        Me.GE_BTN_OK.ConfigText = "OK"
        Me.GE_BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_BTN_OK.Location = New System.Drawing.Point(0, 447)
        Me.GE_BTN_OK.LayoutKey = "X=1;Y=23;L=4"
        Me.GE_BTN_OK.Name = "GE_BTN_OK"
        Me.GE_BTN_OK.Size = New System.Drawing.Size(150, 30)
        Me.GE_BTN_OK.SourceText = "OK"
        Me.GE_BTN_OK.NominalSize = New System.Drawing.Size(150, 30)
        Me.GE_BTN_OK.TabIndex = 0
        Me.GE_BTN_OK.TabStop = False
        Me.GE_BTN_OK.Tag = ""
        '
        'GE_UD_Scale
        '
        Me.GE_UD_Scale.Auto = False
        Me.GE_UD_Scale.BackColor = System.Drawing.Color.White
        Me.GE_UD_Scale.ConfigText = "Scale"
        Me.GE_UD_Scale.Custom_Format = ""
        Me.GE_UD_Scale.DefaultValue = 1.0R
        Me.GE_UD_Scale.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_UD_Scale.Inc = 0.1R
        Me.GE_UD_Scale.Location = New System.Drawing.Point(50, 42)
        Me.GE_UD_Scale.LayoutKey = "X=2;Y=3;ALIGN=L"
        Me.GE_UD_Scale.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_UD_Scale.Max = 5.0R
        Me.GE_UD_Scale.Min = 0.8R
        Me.GE_UD_Scale.Name = "GE_UD_Scale"
        Me.GE_UD_Scale.Options = ""
        Me.GE_UD_Scale.Size = New System.Drawing.Size(100, 20)
        Me.GE_UD_Scale.SourceText = "GE_UD_Scale"
        Me.GE_UD_Scale.Stellen = -1
        Me.GE_UD_Scale.Steps = True
        Me.GE_UD_Scale.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_UD_Scale.TabIndex = 0
        Me.GE_UD_Scale.TabStop = False
        Me.GE_UD_Scale.Tag = ""
        Me.GE_UD_Scale.Unit = Calleza.Unit2.Float_Faktor
        '
        'GE_LST_Presets
        '
        Me.GE_LST_Presets.BackColor = System.Drawing.Color.White
        Me.GE_LST_Presets.ConfigText = "Preset"
        Me.GE_LST_Presets.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Presets.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Presets.Has_Header = False
        Me.GE_LST_Presets.Leftalign = False
        Me.GE_LST_Presets.Linecount = -1
        Me.GE_LST_Presets.Location = New System.Drawing.Point(150, 20)
        Me.GE_LST_Presets.LayoutKey = "X=4;Y=2;H=21"
        Me.GE_LST_Presets.Name = "GE_LST_Presets"
        Me.GE_LST_Presets.Options = ""
        Me.GE_LST_Presets.Size = New System.Drawing.Size(200, 20)
        Me.GE_LST_Presets.SourceText = "GE_LST_Presets"
        Me.GE_LST_Presets.NominalSize = New System.Drawing.Size(200, 20)
        Me.GE_LST_Presets.TabIndex = 0
        Me.GE_LST_Presets.Tag = ""
        '
        'GE_LBL_Length
        '
        Me.GE_LBL_Length.ConfigText = ""
        Me.GE_LBL_Length.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Length.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Length.Location = New System.Drawing.Point(0, 127)
        Me.GE_LBL_Length.LayoutKey = "X=2;Y=7"
        Me.GE_LBL_Length.Name = "GE_LBL_Length"
        Me.GE_LBL_Length.Size = New System.Drawing.Size(150, 20)
        Me.GE_LBL_Length.SourceText = "GE_LBL_Length"
        Me.GE_LBL_Length.NominalSize = New System.Drawing.Size(150, 20)
        Me.GE_LBL_Length.TabIndex = 0
        Me.GE_LBL_Length.Tag = ""
        Me.GE_LBL_Length.Text = "Längeneinheiten:"
        Me.GE_LBL_Length.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GE_LBL_Feed
        '
        Me.GE_LBL_Feed.ConfigText = ""
        Me.GE_LBL_Feed.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Feed.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Feed.Location = New System.Drawing.Point(0, 247)
        Me.GE_LBL_Feed.LayoutKey = "X=2;Y=13"
        Me.GE_LBL_Feed.Name = "GE_LBL_Feed"
        Me.GE_LBL_Feed.Size = New System.Drawing.Size(150, 20)
        Me.GE_LBL_Feed.SourceText = "GE_LBL_Feed"
        Me.GE_LBL_Feed.NominalSize = New System.Drawing.Size(150, 20)
        Me.GE_LBL_Feed.TabIndex = 0
        Me.GE_LBL_Feed.Tag = ""
        Me.GE_LBL_Feed.Text = "Vorschubeinheiten:"
        Me.GE_LBL_Feed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GE_LBL_Sprache
        '
        Me.GE_LBL_Sprache.ConfigText = ""
        Me.GE_LBL_Sprache.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Sprache.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Sprache.Location = New System.Drawing.Point(0, 0)
        Me.GE_LBL_Sprache.LayoutKey = "X=1;Y=1"
        Me.GE_LBL_Sprache.Name = "GE_LBL_Sprache"
        Me.GE_LBL_Sprache.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Sprache.SourceText = "GE_LST_Sprache"
        Me.GE_LBL_Sprache.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Sprache.TabIndex = 1
        Me.GE_LBL_Sprache.Tag = ""
        Me.GE_LBL_Sprache.Text = "Sprache:"
        Me.GE_LBL_Sprache.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LST_Scale
        '
        Me.GE_LST_Scale.ConfigText = ""
        Me.GE_LST_Scale.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Scale.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Scale.Location = New System.Drawing.Point(0, 42)
        Me.GE_LST_Scale.LayoutKey = "X=1;Y=3"
        Me.GE_LST_Scale.Name = "GE_LST_Scale"
        Me.GE_LST_Scale.Size = New System.Drawing.Size(50, 20)
        Me.GE_LST_Scale.SourceText = "GE_UD_Scale"
        Me.GE_LST_Scale.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LST_Scale.TabIndex = 2
        Me.GE_LST_Scale.Tag = ""
        Me.GE_LST_Scale.Text = "Steuerelementskalierung:"
        Me.GE_LST_Scale.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_L_DXF
        '
        Me.GE_LBL_L_DXF.ConfigText = ""
        Me.GE_LBL_L_DXF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_L_DXF.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_L_DXF.Location = New System.Drawing.Point(0, 187)
        Me.GE_LBL_L_DXF.LayoutKey = "X=1;Y=10"
        Me.GE_LBL_L_DXF.Name = "GE_LBL_L_DXF"
        Me.GE_LBL_L_DXF.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_DXF.SourceText = "GE_LST_L_DXF"
        Me.GE_LBL_L_DXF.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_DXF.TabIndex = 3
        Me.GE_LBL_L_DXF.Tag = ""
        Me.GE_LBL_L_DXF.Text = "DXF Import:"
        Me.GE_LBL_L_DXF.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_L_STL
        '
        Me.GE_LBL_L_STL.ConfigText = ""
        Me.GE_LBL_L_STL.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_L_STL.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_L_STL.Location = New System.Drawing.Point(0, 207)
        Me.GE_LBL_L_STL.LayoutKey = "X=1;Y=11"
        Me.GE_LBL_L_STL.Name = "GE_LBL_L_STL"
        Me.GE_LBL_L_STL.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_STL.SourceText = "GE_LST_L_STL"
        Me.GE_LBL_L_STL.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_STL.TabIndex = 4
        Me.GE_LBL_L_STL.Tag = ""
        Me.GE_LBL_L_STL.Text = "STL Import:"
        Me.GE_LBL_L_STL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_L_CNC
        '
        Me.GE_LBL_L_CNC.ConfigText = ""
        Me.GE_LBL_L_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_L_CNC.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_L_CNC.Location = New System.Drawing.Point(0, 167)
        Me.GE_LBL_L_CNC.LayoutKey = "X=1;Y=9"
        Me.GE_LBL_L_CNC.Name = "GE_LBL_L_CNC"
        Me.GE_LBL_L_CNC.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_CNC.SourceText = "GE_LST_L_CNC"
        Me.GE_LBL_L_CNC.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_CNC.TabIndex = 5
        Me.GE_LBL_L_CNC.Tag = ""
        Me.GE_LBL_L_CNC.Text = "CNC Steuerung:"
        Me.GE_LBL_L_CNC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_L_Calleza
        '
        Me.GE_LBL_L_Calleza.ConfigText = ""
        Me.GE_LBL_L_Calleza.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_L_Calleza.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_L_Calleza.Location = New System.Drawing.Point(0, 147)
        Me.GE_LBL_L_Calleza.LayoutKey = "X=1;Y=8"
        Me.GE_LBL_L_Calleza.Name = "GE_LBL_L_Calleza"
        Me.GE_LBL_L_Calleza.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_Calleza.SourceText = "GE_LST_L_Calleza"
        Me.GE_LBL_L_Calleza.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_L_Calleza.TabIndex = 6
        Me.GE_LBL_L_Calleza.Tag = ""
        Me.GE_LBL_L_Calleza.Text = "Calleza:"
        Me.GE_LBL_L_Calleza.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_F_CNC
        '
        Me.GE_LBL_F_CNC.ConfigText = ""
        Me.GE_LBL_F_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_F_CNC.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_F_CNC.Location = New System.Drawing.Point(0, 287)
        Me.GE_LBL_F_CNC.LayoutKey = "X=1;Y=15"
        Me.GE_LBL_F_CNC.Name = "GE_LBL_F_CNC"
        Me.GE_LBL_F_CNC.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_F_CNC.SourceText = "GE_LST_F_CNC"
        Me.GE_LBL_F_CNC.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_F_CNC.TabIndex = 7
        Me.GE_LBL_F_CNC.Tag = ""
        Me.GE_LBL_F_CNC.Text = "CNC Steuerung:"
        Me.GE_LBL_F_CNC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_F_Calleza
        '
        Me.GE_LBL_F_Calleza.ConfigText = ""
        Me.GE_LBL_F_Calleza.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_F_Calleza.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_F_Calleza.Location = New System.Drawing.Point(0, 267)
        Me.GE_LBL_F_Calleza.LayoutKey = "X=1;Y=14"
        Me.GE_LBL_F_Calleza.Name = "GE_LBL_F_Calleza"
        Me.GE_LBL_F_Calleza.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_F_Calleza.SourceText = "GE_LST_F_Calleza"
        Me.GE_LBL_F_Calleza.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_F_Calleza.TabIndex = 8
        Me.GE_LBL_F_Calleza.Tag = ""
        Me.GE_LBL_F_Calleza.Text = "Calleza:"
        Me.GE_LBL_F_Calleza.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_Cut_Dir
        '
        Me.GE_LBL_Cut_Dir.ConfigText = ""
        Me.GE_LBL_Cut_Dir.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Cut_Dir.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Cut_Dir.Location = New System.Drawing.Point(0, 367)
        Me.GE_LBL_Cut_Dir.LayoutKey = "X=1;Y=19"
        Me.GE_LBL_Cut_Dir.Name = "GE_LBL_Cut_Dir"
        Me.GE_LBL_Cut_Dir.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Cut_Dir.SourceText = "GE_LST_Cut_Dir"
        Me.GE_LBL_Cut_Dir.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Cut_Dir.TabIndex = 9
        Me.GE_LBL_Cut_Dir.Tag = ""
        Me.GE_LBL_Cut_Dir.Text = "Fräsrichtung:"
        Me.GE_LBL_Cut_Dir.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_Z_Origin
        '
        Me.GE_LBL_Z_Origin.ConfigText = ""
        Me.GE_LBL_Z_Origin.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Z_Origin.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Z_Origin.Location = New System.Drawing.Point(0, 387)
        Me.GE_LBL_Z_Origin.LayoutKey = "X=1;Y=20"
        Me.GE_LBL_Z_Origin.Name = "GE_LBL_Z_Origin"
        Me.GE_LBL_Z_Origin.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Z_Origin.SourceText = "GE_LST_Z_Origin"
        Me.GE_LBL_Z_Origin.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Z_Origin.TabIndex = 10
        Me.GE_LBL_Z_Origin.Tag = ""
        Me.GE_LBL_Z_Origin.Text = "Z-Achsen Nullpunkt:"
        Me.GE_LBL_Z_Origin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_Start
        '
        Me.GE_LBL_Start.ConfigText = ""
        Me.GE_LBL_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Start.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Start.Location = New System.Drawing.Point(0, 407)
        Me.GE_LBL_Start.LayoutKey = "X=1;Y=21"
        Me.GE_LBL_Start.Name = "GE_LBL_Start"
        Me.GE_LBL_Start.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Start.SourceText = "GE_LST_Start"
        Me.GE_LBL_Start.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Start.TabIndex = 11
        Me.GE_LBL_Start.Tag = ""
        Me.GE_LBL_Start.Text = "CNC Programm Start:"
        Me.GE_LBL_Start.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_End
        '
        Me.GE_LBL_End.ConfigText = ""
        Me.GE_LBL_End.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_End.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_End.Location = New System.Drawing.Point(0, 427)
        Me.GE_LBL_End.LayoutKey = "X=1;Y=22"
        Me.GE_LBL_End.Name = "GE_LBL_End"
        Me.GE_LBL_End.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_End.SourceText = "GE_LST_End"
        Me.GE_LBL_End.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_End.TabIndex = 12
        Me.GE_LBL_End.Tag = ""
        Me.GE_LBL_End.Text = "CNC Programm Ende:"
        Me.GE_LBL_End.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_Clearance
        '
        Me.GE_LBL_Clearance.ConfigText = ""
        Me.GE_LBL_Clearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Clearance.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Clearance.Location = New System.Drawing.Point(0, 327)
        Me.GE_LBL_Clearance.LayoutKey = "X=1;Y=17"
        Me.GE_LBL_Clearance.Name = "GE_LBL_Clearance"
        Me.GE_LBL_Clearance.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Clearance.SourceText = "GE_UD_Clearance"
        Me.GE_LBL_Clearance.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Clearance.TabIndex = 13
        Me.GE_LBL_Clearance.Tag = ""
        Me.GE_LBL_Clearance.Text = "Sicherheitshöhe:"
        Me.GE_LBL_Clearance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LBL_Preset
        '
        Me.GE_LBL_Preset.ConfigText = ""
        Me.GE_LBL_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Preset.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Preset.Location = New System.Drawing.Point(150, 0)
        Me.GE_LBL_Preset.LayoutKey = "X=4;Y=1"
        Me.GE_LBL_Preset.Name = "GE_LBL_Preset"
        Me.GE_LBL_Preset.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Preset.SourceText = "GE_LST_Presets"
        Me.GE_LBL_Preset.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Preset.TabIndex = 14
        Me.GE_LBL_Preset.Tag = ""
        Me.GE_LBL_Preset.Text = "Steuerungsvoreinstellungen:"
        Me.GE_LBL_Preset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpacerOne
        '
        Me.SpacerOne.ConfigText = ""
        Me.SpacerOne.Location = New System.Drawing.Point(0, 107)
        Me.SpacerOne.LayoutKey = "X=1;Y=6;L=2"
        Me.SpacerOne.Name = "_VSP1"
        Me.SpacerOne.Size = New System.Drawing.Size(150, 20)
        Me.SpacerOne.SourceText = ""
        Me.SpacerOne.NominalSize = New System.Drawing.Size(150, 20)
        Me.SpacerOne.TabIndex = 15
        Me.SpacerOne.TabStop = False
        Me.SpacerOne.Tag = ""
        '
        'SpacerTwo
        '
        Me.SpacerTwo.ConfigText = ""
        Me.SpacerTwo.Location = New System.Drawing.Point(0, 227)
        Me.SpacerTwo.LayoutKey = "X=1;Y=12;L=2"
        Me.SpacerTwo.Name = "_VSP2"
        Me.SpacerTwo.Size = New System.Drawing.Size(150, 20)
        Me.SpacerTwo.SourceText = ""
        Me.SpacerTwo.NominalSize = New System.Drawing.Size(150, 20)
        Me.SpacerTwo.TabIndex = 16
        Me.SpacerTwo.TabStop = False
        Me.SpacerTwo.Tag = ""
        '
        'SpacerThree
        '
        Me.SpacerThree.ConfigText = ""
        Me.SpacerThree.Location = New System.Drawing.Point(0, 307)
        Me.SpacerThree.LayoutKey = "X=1;Y=16;L=2"
        Me.SpacerThree.Name = "_VSP3"
        Me.SpacerThree.Size = New System.Drawing.Size(150, 20)
        Me.SpacerThree.SourceText = ""
        Me.SpacerThree.NominalSize = New System.Drawing.Size(150, 20)
        Me.SpacerThree.TabIndex = 17
        Me.SpacerThree.TabStop = False
        Me.SpacerThree.Tag = ""
        '
        'GE_CHK_Tooltips
        '
        Me.GE_CHK_Tooltips.BackColor = System.Drawing.Color.White
        Me.GE_CHK_Tooltips.ConfigText = ""
        Me.GE_CHK_Tooltips.DefaultChecked = False
        Me.GE_CHK_Tooltips.ForeColor = System.Drawing.Color.Black
        Me.GE_CHK_Tooltips.Location = New System.Drawing.Point(0, 87)
        Me.GE_CHK_Tooltips.LayoutKey = "X=1;Y=5;L=2;ALIGN=R"
        Me.GE_CHK_Tooltips.Name = "GE_CHK_Tooltips"
        Me.GE_CHK_Tooltips.Size = New System.Drawing.Size(150, 20)
        Me.GE_CHK_Tooltips.SourceText = "GE_CHK_Tooltips"
        Me.GE_CHK_Tooltips.NominalSize = New System.Drawing.Size(150, 20)
        Me.GE_CHK_Tooltips.TabIndex = 18
        '
        'GE_LBL_DXF_App
        '
        Me.GE_LBL_DXF_App.ConfigText = ""
        Me.GE_LBL_DXF_App.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_DXF_App.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_DXF_App.Location = New System.Drawing.Point(0, 62)
        Me.GE_LBL_DXF_App.LayoutKey = "X=1;Y=4"
        Me.GE_LBL_DXF_App.Name = "GE_LBL_DXF_App"
        Me.GE_LBL_DXF_App.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_DXF_App.SourceText = "GE_EDT_DXF_App"
        Me.GE_LBL_DXF_App.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_DXF_App.TabIndex = 19
        Me.GE_LBL_DXF_App.Tag = ""
        Me.GE_LBL_DXF_App.Text = "DXF Editor:"
        Me.GE_LBL_DXF_App.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_EDT_DXF_App
        '
        Me.GE_EDT_DXF_App.BackColor = System.Drawing.Color.White
        Me.GE_EDT_DXF_App.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GE_EDT_DXF_App.ConfigText = ""
        Me.GE_EDT_DXF_App.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_EDT_DXF_App.ForeColor = System.Drawing.Color.Black
        Me.GE_EDT_DXF_App.Linecount = 1
        Me.GE_EDT_DXF_App.Location = New System.Drawing.Point(50, 62)
        Me.GE_EDT_DXF_App.LayoutKey = "X=2;Y=4"
        Me.GE_EDT_DXF_App.Name = "GE_EDT_DXF_App"
        Me.GE_EDT_DXF_App.Options = ""
        Me.GE_EDT_DXF_App.Size = New System.Drawing.Size(100, 21)
        Me.GE_EDT_DXF_App.SourceText = "GE_EDT_DXF_App"
        Me.GE_EDT_DXF_App.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_EDT_DXF_App.TabIndex = 20
        Me.GE_EDT_DXF_App.TabStop = False
        Me.GE_EDT_DXF_App.Tag = ""
        '
        'GE_LBL_Basissprache
        '
        Me.GE_LBL_Basissprache.ConfigText = ""
        Me.GE_LBL_Basissprache.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Basissprache.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Basissprache.Location = New System.Drawing.Point(0, 20)
        Me.GE_LBL_Basissprache.LayoutKey = "X=1;Y=2"
        Me.GE_LBL_Basissprache.Name = "GE_LBL_Basissprache"
        Me.GE_LBL_Basissprache.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Basissprache.SourceText = "GE_LST_Basissprache"
        Me.GE_LBL_Basissprache.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Basissprache.TabIndex = 22
        Me.GE_LBL_Basissprache.Tag = ""
        Me.GE_LBL_Basissprache.Text = "Alternativsprache:"
        Me.GE_LBL_Basissprache.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_LST_Basissprache
        '
        Me.GE_LST_Basissprache.BackColor = System.Drawing.Color.White
        Me.GE_LST_Basissprache.ConfigText = "Basissprache"
        Me.GE_LST_Basissprache.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Basissprache.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Basissprache.Items = ""
        Me.GE_LST_Basissprache.Location = New System.Drawing.Point(50, 20)
        Me.GE_LST_Basissprache.LayoutKey = "X=2;Y=2;ALIGN=L"
        Me.GE_LST_Basissprache.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_LST_Basissprache.Name = "GE_LST_Basissprache"
        Me.GE_LST_Basissprache.Size = New System.Drawing.Size(100, 20)
        Me.GE_LST_Basissprache.SourceText = "GE_LST_Basissprache"
        Me.GE_LST_Basissprache.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_LST_Basissprache.TabIndex = 21
        Me.GE_LST_Basissprache.TabStop = False
        Me.GE_LST_Basissprache.Tag = ""
        Me.GE_LST_Basissprache.Kind = Calleza.ResourceKind.Lng_Base
        '
        'GE_LBL_Fly_Low
        '
        Me.GE_LBL_Fly_Low.ConfigText = ""
        Me.GE_LBL_Fly_Low.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LBL_Fly_Low.ForeColor = System.Drawing.Color.Black
        Me.GE_LBL_Fly_Low.Location = New System.Drawing.Point(0, 346)
        Me.GE_LBL_Fly_Low.LayoutKey = "X=1;Y=18"
        Me.GE_LBL_Fly_Low.Name = "GE_LBL_Fly_Low"
        Me.GE_LBL_Fly_Low.Size = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Fly_Low.SourceText = "GE_UD_Fly_Low"
        Me.GE_LBL_Fly_Low.NominalSize = New System.Drawing.Size(50, 20)
        Me.GE_LBL_Fly_Low.TabIndex = 24
        Me.GE_LBL_Fly_Low.Tag = ""
        Me.GE_LBL_Fly_Low.Text = "Tiefflug:"
        Me.GE_LBL_Fly_Low.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GE_UD_Fly_Low
        '
        Me.GE_UD_Fly_Low.Auto = False
        Me.GE_UD_Fly_Low.BackColor = System.Drawing.Color.White
        Me.GE_UD_Fly_Low.ConfigText = ""
        Me.GE_UD_Fly_Low.Custom_Format = ""
        Me.GE_UD_Fly_Low.DefaultValue = 1.0R
        Me.GE_UD_Fly_Low.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_UD_Fly_Low.Inc = -1.0R
        Me.GE_UD_Fly_Low.Location = New System.Drawing.Point(50, 346)
        Me.GE_UD_Fly_Low.LayoutKey = "X=2;Y=18;ALIGN=L"
        Me.GE_UD_Fly_Low.Margin = New System.Windows.Forms.Padding(5)
        Me.GE_UD_Fly_Low.Max = 1000.0R
        Me.GE_UD_Fly_Low.Min = 0.2R
        Me.GE_UD_Fly_Low.Name = "GE_UD_Fly_Low"
        Me.GE_UD_Fly_Low.Options = ""
        Me.GE_UD_Fly_Low.Size = New System.Drawing.Size(100, 20)
        Me.GE_UD_Fly_Low.SourceText = "GE_UD_Fly_Low"
        Me.GE_UD_Fly_Low.Stellen = -1
        Me.GE_UD_Fly_Low.Steps = True
        Me.GE_UD_Fly_Low.NominalSize = New System.Drawing.Size(100, 20)
        Me.GE_UD_Fly_Low.TabIndex = 23
        Me.GE_UD_Fly_Low.TabStop = False
        Me.GE_UD_Fly_Low.Tag = ""
        Me.GE_UD_Fly_Low.Unit = Calleza.Unit2.Length
        '
        'DLG_GE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(351, 477)
        Me.Controls.Add(Me.GE_LBL_Fly_Low)
        Me.Controls.Add(Me.GE_UD_Fly_Low)
        Me.Controls.Add(Me.GE_LBL_Basissprache)
        Me.Controls.Add(Me.GE_LST_Basissprache)
        Me.Controls.Add(Me.GE_EDT_DXF_App)
        Me.Controls.Add(Me.GE_LBL_DXF_App)
        Me.Controls.Add(Me.GE_CHK_Tooltips)
        Me.Controls.Add(Me.SpacerThree)
        Me.Controls.Add(Me.SpacerTwo)
        Me.Controls.Add(Me.SpacerOne)
        Me.Controls.Add(Me.GE_LBL_Preset)
        Me.Controls.Add(Me.GE_LBL_Clearance)
        Me.Controls.Add(Me.GE_LBL_End)
        Me.Controls.Add(Me.GE_LBL_Start)
        Me.Controls.Add(Me.GE_LBL_Z_Origin)
        Me.Controls.Add(Me.GE_LBL_Cut_Dir)
        Me.Controls.Add(Me.GE_LBL_F_Calleza)
        Me.Controls.Add(Me.GE_LBL_F_CNC)
        Me.Controls.Add(Me.GE_LBL_L_Calleza)
        Me.Controls.Add(Me.GE_LBL_L_CNC)
        Me.Controls.Add(Me.GE_LBL_L_STL)
        Me.Controls.Add(Me.GE_LBL_L_DXF)
        Me.Controls.Add(Me.GE_LST_Scale)
        Me.Controls.Add(Me.GE_LBL_Sprache)
        Me.Controls.Add(Me.GE_LBL_Feed)
        Me.Controls.Add(Me.GE_LBL_Length)
        Me.Controls.Add(Me.GE_LST_Presets)
        Me.Controls.Add(Me.GE_UD_Scale)
        Me.Controls.Add(Me.GE_BTN_OK)
        Me.Controls.Add(Me.GE_LST_F_CNC)
        Me.Controls.Add(Me.GE_LST_L_CNC)
        Me.Controls.Add(Me.GE_LST_L_DXF)
        Me.Controls.Add(Me.GE_LST_L_STL)
        Me.Controls.Add(Me.GE_LST_Sprache)
        Me.Controls.Add(Me.GE_LST_Cut_Dir)
        Me.Controls.Add(Me.GE_LST_Z_Origin)
        Me.Controls.Add(Me.GE_LST_L_Calleza)
        Me.Controls.Add(Me.GE_LST_End)
        Me.Controls.Add(Me.GE_LST_Start)
        Me.Controls.Add(Me.GE_LST_F_Calleza)
        Me.Controls.Add(Me.GE_UD_Clearance)
        Me.Name = "DLG_GE"
        Me.SourceText = "DLG_GE"
        Me.Text = "dlg_GE"
        Me.TopMost = True
        CType(Me.GE_BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpacerOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpacerTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpacerThree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GE_LST_L_DXF As Calleza.DropDown
    Friend WithEvents GE_LST_L_STL As Calleza.DropDown
    Friend WithEvents GE_LST_Sprache As Calleza.DropDown
    Friend WithEvents GE_LST_Cut_Dir As Calleza.DropDown
    Friend WithEvents GE_LST_Z_Origin As Calleza.DropDown
    Friend WithEvents GE_LST_L_Calleza As Calleza.DropDown
    Friend WithEvents GE_LST_End As Calleza.DropDown
    Friend WithEvents GE_LST_Start As Calleza.DropDown
    Friend WithEvents GE_LST_F_Calleza As Calleza.DropDown
    Friend WithEvents GE_UD_Clearance As Calleza.SteppedNumberBox
    Friend WithEvents GE_LST_F_CNC As Calleza.DropDown
    Friend WithEvents GE_LST_L_CNC As Calleza.DropDown
    Friend WithEvents GE_BTN_OK As Calleza.ImageButton
    Friend WithEvents GE_UD_Scale As Calleza.SteppedNumberBox
    Friend WithEvents GE_LST_Presets As Calleza.EntryList
    Friend WithEvents GE_LBL_Length As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Feed As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Sprache As Calleza.InfoLabel
    Friend WithEvents GE_LST_Scale As Calleza.InfoLabel
    Friend WithEvents GE_LBL_L_DXF As Calleza.InfoLabel
    Friend WithEvents GE_LBL_L_STL As Calleza.InfoLabel
    Friend WithEvents GE_LBL_L_CNC As Calleza.InfoLabel
    Friend WithEvents GE_LBL_L_Calleza As Calleza.InfoLabel
    Friend WithEvents GE_LBL_F_CNC As Calleza.InfoLabel
    Friend WithEvents GE_LBL_F_Calleza As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Cut_Dir As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Z_Origin As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Start As Calleza.InfoLabel
    Friend WithEvents GE_LBL_End As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Clearance As Calleza.InfoLabel
    Friend WithEvents GE_LBL_Preset As Calleza.InfoLabel
    Friend WithEvents SpacerOne As SettingSpacer
    Friend WithEvents SpacerTwo As SettingSpacer
    Friend WithEvents SpacerThree As SettingSpacer
    Friend WithEvents GE_CHK_Tooltips As Calleza.ImageCheckBox
    Friend WithEvents GE_LBL_DXF_App As Calleza.InfoLabel
    Friend WithEvents GE_EDT_DXF_App As Calleza.EditField
    Friend WithEvents GE_LBL_Basissprache As Calleza.InfoLabel
    Friend WithEvents GE_LST_Basissprache As Calleza.DropDown
    Friend WithEvents GE_LBL_Fly_Low As Calleza.InfoLabel
    Friend WithEvents GE_UD_Fly_Low As Calleza.SteppedNumberBox
End Class
End Namespace
