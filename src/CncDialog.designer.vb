Namespace Calleza
Partial Class CncDialog
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CncDialog))
        Me.CNC_BTN_Play = New Calleza.ImageButton()
        Me.CNC_EDT_CMD = New Calleza.EditField()
        Me.CNC_EDT_S = New Calleza.EditField()
        Me.CNC_EDT_F = New Calleza.EditField()
        Me.CNC_EDT_Pos_Z = New Calleza.EditField()
        Me.CNC_EDT_Pos_Y = New Calleza.EditField()
        Me.CNC_EDT_Pos_X = New Calleza.EditField()
        Me.CNC_PIC_MM = New PicControlBase()
        Me.CNC_LST_Code = New _Code_List()
        Me.CNC_Anzeige = New _Viewport()
        Me.CNC_BTN_Open = New Calleza.ImageButton()
        Me.CNC_BTN_AT = New Calleza.ImageButton()
        Me.CNC_BTN_Längensensor = New Calleza.ImageButton()
        Me.CNC_BTN_Surfacescan = New Calleza.ImageButton()
        Me.CNC_BTN_Schleppmesser = New Calleza.ImageButton()
        Me.CNC_BTN_Home = New Calleza.ImageButton()
        Me.CNC_BTN_Keyboard = New Calleza.ImageButton()
        Me.CNC_BTN_Spindle = New Calleza.ImageButton()
        Me.CNC_LBL_AT_Title = New Calleza.InfoLabel()
        Me.CNC_BTN_CNC = New Calleza.ImageButton()
        Me.CNC_SLD_F = New _Slider()
        Me.CNC_SLD_S = New _Slider()
        Me.CNC_LBL_Pos_Y = New Calleza.EditField()
        Me.CNC_LBL_Pos_Z = New Calleza.EditField()
        Me.CNC_LBL_F = New Calleza.EditField()
        Me.CNC_LBL_S = New Calleza.EditField()
        Me.CNC_LBL_Pos_X = New Calleza.EditField()
        Me.CNC_UD_Tasttiefe = New Calleza.SteppedNumberBox()
        Me.CNC_BTN_AT_P = New Calleza.ImageButton()
        Me.CNC_UD_AT_H = New Calleza.SteppedNumberBox()
        Me.CNC_UD_AT_D = New Calleza.SteppedNumberBox()
        Me.CNC_BTN_AT_Z = New Calleza.ImageButton()
        Me.CNC_BTN_AT_Y1 = New Calleza.ImageButton()
        Me.CNC_BTN_AT_Y2 = New Calleza.ImageButton()
        Me.CNC_BTN_AT_X2 = New Calleza.ImageButton()
        Me.CNC_BTN_AT_X1 = New Calleza.ImageButton()
        Me.CNC_CT_AT_Info = New Calleza.ConsoleTextBox()
        Me.CNC_BTN_Webcam = New Calleza.ImageButton()
        Me.CNC_BTN_AT_XYZ = New Calleza.ImageButton()
        Me.CNC_BTN_AT_EA = New Calleza.ImageButton()
        Me.CNC_BTN_AT_CR = New Calleza.ImageButton()
        Me.CNC_BTN_AT_CRA = New Calleza.ImageButton()
        Me.CNC_BTN_AT_CC = New Calleza.ImageButton()
        Me.CNC_BTN_AT_Auto = New Calleza.ImageButton()
        Me.CNC_BTN_Autotouch_XYZ = New Calleza.ImageButton()
        Me.CNC_BTN_Autotouch_XYZA = New Calleza.ImageButton()
        Me.CNC_UD_Grid = New Calleza.SteppedNumberBox()
        Me.CNC_UD_Retract = New Calleza.SteppedNumberBox()
        Me.CNC_BTN_Scan = New Calleza.ImageButton()
        Me.CNC_BTN_TLM = New Calleza.ImageButton()
        Me.LevelXUpDown = New Calleza.SteppedNumberBox()
        Me.LevelYUpDown = New Calleza.SteppedNumberBox()
        Me.LevelDiameterUpDown = New Calleza.SteppedNumberBox()
        Me.CNC_UD_LVL_Z = New Calleza.SteppedNumberBox()
        Me.CNC_LBL_AT_D = New Calleza.InfoLabel()
        Me.CNC_LBL_AT_H = New Calleza.InfoLabel()
        Me.CNC_LBL_Tasttiefe = New Calleza.InfoLabel()
        Me.CNC_LBL_Raster = New Calleza.InfoLabel()
        Me.CNC_LBL_Rückzug = New Calleza.InfoLabel()
        Me.CNC_PNL_AT = New PanelControl()
        Me.CNC_PNL_AT_XYZ = New PanelControl()
        Me.CNC_PNL_TLM = New PanelControl()
        Me.CNC_LST_TLM_Missing = New Calleza.EntryList()
        Me.CNC_LBL_Tool_2 = New Calleza.InfoLabel()
        Me.CNC_LST_TLM_Sockets = New Calleza.EntryList()
        Me.ToolList = New Calleza.EntryList()
        Me.CNC_BTN_Load_Spindle = New Calleza.ImageButton()
        Me.CNC_BTN_Unload_Spindle = New Calleza.ImageButton()
        Me.CNC_LBL_Tool_1 = New Calleza.InfoLabel()
        Me.CNC_BTN_ATC_Measure = New Calleza.ImageButton()
        Me.CNC_LBL_TLM = New Calleza.InfoLabel()
        Me.CNC_BTN_LVL_R = New Calleza.ImageButton()
        Me.CNC_LBL_LVL_Z = New Calleza.InfoLabel()
        Me.CNC_LBL_LVL_D = New Calleza.InfoLabel()
        Me.CNC_LBL_LVL_Y = New Calleza.InfoLabel()
        Me.CNC_LBL_LVL_X = New Calleza.InfoLabel()
        Me.CNC_pnl_Planen = New PanelControl()
        Me.CNC_BTN_LVL_LP = New Calleza.ImageButton()
        Me.CNC_BTN_LVL_Add_Point = New Calleza.ImageButton()
        Me.CNC_LBL_LVL_XY = New Calleza.InfoLabel()
        Me.CNC_UD_LVL_XY = New Calleza.SteppedNumberBox()
        Me.CNC_LBL_LVL_DPP = New Calleza.InfoLabel()
        Me.CNC_UD_LVL_DPP = New Calleza.SteppedNumberBox()
        Me.CNC_BTN_LVL_C = New Calleza.ImageButton()
        Me.CNC_LBL_LVL = New Calleza.InfoLabel()
        Me.CNC_BTN_LVL = New Calleza.ImageButton()
        Me.CNC_BTN_Setup = New Calleza.ImageButton()
        Me.CNC_PIC_Stop = New PicControlBase()
        Me.CNC_BTN_AT_IS = New Calleza.ImageButton()
        Me.CNC_BTN_AT_DC = New Calleza.ImageButton()
        Me.CNC_BTN_Touch = New Calleza.ImageButton()
        Me.CNC_SLD_MMS = New _Slider()
        CType(Me.CNC_BTN_Play, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_PIC_MM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_Anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Längensensor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Surfacescan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Schleppmesser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Home, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Keyboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Spindle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_CNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_SLD_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_SLD_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Webcam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_XYZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_EA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_CR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_CRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_Auto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Autotouch_XYZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Autotouch_XYZA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Scan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_TLM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CNC_PNL_AT.SuspendLayout()
        Me.CNC_PNL_AT_XYZ.SuspendLayout()
        Me.CNC_PNL_TLM.SuspendLayout()
        CType(Me.CNC_BTN_Load_Spindle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Unload_Spindle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_ATC_Measure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_LVL_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CNC_pnl_Planen.SuspendLayout()
        CType(Me.CNC_BTN_LVL_LP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_LVL_Add_Point, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_LVL_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_LVL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Setup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_PIC_Stop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_IS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_AT_DC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_BTN_Touch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CNC_SLD_MMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CNC_BTN_Play
        '
        Me.CNC_BTN_Play.PicSpec = "Play;Pause"
        Me.CNC_BTN_Play.Align = Calleza.Alignment.C
        Me.CNC_BTN_Play.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Play.ConfigText = "Play"
        Me.CNC_BTN_Play.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Play.Location = New System.Drawing.Point(636, 565)
        Me.CNC_BTN_Play.LayoutKey = "SCALE=2"
        Me.CNC_BTN_Play.Name = "CNC_BTN_Play"
        Me.CNC_BTN_Play.Size = New System.Drawing.Size(390, 60)
        Me.CNC_BTN_Play.SourceText = "CNC_BTN_Play"
        Me.CNC_BTN_Play.NominalSize = New System.Drawing.Size(390, 60)
        Me.CNC_BTN_Play.TabIndex = 0
        Me.CNC_BTN_Play.TabStop = False
        Me.CNC_BTN_Play.Tag = ""
        Me.CNC_BTN_Play.Visible = False
        '
        'CNC_EDT_CMD
        '
        Me.CNC_EDT_CMD.BackColor = System.Drawing.Color.White
        Me.CNC_EDT_CMD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CNC_EDT_CMD.ConfigText = ""
        Me.CNC_EDT_CMD.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_CMD.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_CMD.Linecount = 1
        Me.CNC_EDT_CMD.Location = New System.Drawing.Point(0, 300)
        Me.CNC_EDT_CMD.LayoutKey = "SCALE=2"
        Me.CNC_EDT_CMD.Name = "CNC_EDT_CMD"
        Me.CNC_EDT_CMD.Options = ""
        Me.CNC_EDT_CMD.Size = New System.Drawing.Size(200, 39)
        Me.CNC_EDT_CMD.SourceText = "CNC_EDT_CMD"
        Me.CNC_EDT_CMD.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_EDT_CMD.TabIndex = 0
        Me.CNC_EDT_CMD.TabStop = False
        Me.CNC_EDT_CMD.Tag = ""
        Me.CNC_EDT_CMD.Visible = False
        '
        'CNC_EDT_S
        '
        Me.CNC_EDT_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_EDT_S.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_EDT_S.ConfigText = "S"
        Me.CNC_EDT_S.Font = New System.Drawing.Font("Segoe UI", 39.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_S.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_S.Linecount = 1
        Me.CNC_EDT_S.Location = New System.Drawing.Point(20, 220)
        Me.CNC_EDT_S.LayoutKey = "SCALE=2,5;TB_Color=176,196,222;BOLD"
        Me.CNC_EDT_S.Name = "CNC_EDT_S"
        Me.CNC_EDT_S.Options = "Touchable"
        Me.CNC_EDT_S.ShortcutsEnabled = False
        Me.CNC_EDT_S.Size = New System.Drawing.Size(250, 52)
        Me.CNC_EDT_S.SourceText = "CNC_LBL_S"
        Me.CNC_EDT_S.NominalSize = New System.Drawing.Size(250, 20)
        Me.CNC_EDT_S.TabIndex = 1101
        Me.CNC_EDT_S.TabStop = False
        Me.CNC_EDT_S.Tag = ""
        Me.CNC_EDT_S.Text = "0"
        Me.CNC_EDT_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_EDT_S.Visible = False
        '
        'CNC_EDT_F
        '
        Me.CNC_EDT_F.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_EDT_F.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_EDT_F.ConfigText = "F"
        Me.CNC_EDT_F.Font = New System.Drawing.Font("Segoe UI", 39.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_F.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_F.Linecount = 1
        Me.CNC_EDT_F.Location = New System.Drawing.Point(20, 180)
        Me.CNC_EDT_F.LayoutKey = "SCALE=2,5;TB_Color=176,196,222;BOLD"
        Me.CNC_EDT_F.Name = "CNC_EDT_F"
        Me.CNC_EDT_F.Options = "Touchable"
        Me.CNC_EDT_F.ShortcutsEnabled = False
        Me.CNC_EDT_F.Size = New System.Drawing.Size(250, 52)
        Me.CNC_EDT_F.SourceText = "CNC_LBL_F"
        Me.CNC_EDT_F.NominalSize = New System.Drawing.Size(250, 20)
        Me.CNC_EDT_F.TabIndex = 1100
        Me.CNC_EDT_F.TabStop = False
        Me.CNC_EDT_F.Tag = ""
        Me.CNC_EDT_F.Text = "0"
        Me.CNC_EDT_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_EDT_F.Visible = False
        '
        'CNC_EDT_Pos_Z
        '
        Me.CNC_EDT_Pos_Z.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_EDT_Pos_Z.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_EDT_Pos_Z.ConfigText = "Z"
        Me.CNC_EDT_Pos_Z.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_Pos_Z.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_Pos_Z.Linecount = 1
        Me.CNC_EDT_Pos_Z.Location = New System.Drawing.Point(50, 120)
        Me.CNC_EDT_Pos_Z.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_EDT_Pos_Z.Name = "CNC_EDT_Pos_Z"
        Me.CNC_EDT_Pos_Z.Options = "Touchable"
        Me.CNC_EDT_Pos_Z.ShortcutsEnabled = False
        Me.CNC_EDT_Pos_Z.Size = New System.Drawing.Size(250, 72)
        Me.CNC_EDT_Pos_Z.SourceText = "CNC_LBL_Pos_Z"
        Me.CNC_EDT_Pos_Z.NominalSize = New System.Drawing.Size(270, 20)
        Me.CNC_EDT_Pos_Z.TabIndex = 1002
        Me.CNC_EDT_Pos_Z.TabStop = False
        Me.CNC_EDT_Pos_Z.Tag = ""
        Me.CNC_EDT_Pos_Z.Text = "0"
        Me.CNC_EDT_Pos_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_EDT_Pos_Z.Visible = False
        '
        'CNC_EDT_Pos_Y
        '
        Me.CNC_EDT_Pos_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_EDT_Pos_Y.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_EDT_Pos_Y.ConfigText = "Y"
        Me.CNC_EDT_Pos_Y.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_Pos_Y.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_Pos_Y.Linecount = 1
        Me.CNC_EDT_Pos_Y.Location = New System.Drawing.Point(50, 60)
        Me.CNC_EDT_Pos_Y.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_EDT_Pos_Y.Name = "CNC_EDT_Pos_Y"
        Me.CNC_EDT_Pos_Y.Options = "Touchable"
        Me.CNC_EDT_Pos_Y.ShortcutsEnabled = False
        Me.CNC_EDT_Pos_Y.Size = New System.Drawing.Size(250, 72)
        Me.CNC_EDT_Pos_Y.SourceText = "CNC_LBL_Pos_Y"
        Me.CNC_EDT_Pos_Y.NominalSize = New System.Drawing.Size(270, 20)
        Me.CNC_EDT_Pos_Y.TabIndex = 1001
        Me.CNC_EDT_Pos_Y.TabStop = False
        Me.CNC_EDT_Pos_Y.Tag = ""
        Me.CNC_EDT_Pos_Y.Text = "0"
        Me.CNC_EDT_Pos_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_EDT_Pos_Y.Visible = False
        '
        'CNC_EDT_Pos_X
        '
        Me.CNC_EDT_Pos_X.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_EDT_Pos_X.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_EDT_Pos_X.ConfigText = "X"
        Me.CNC_EDT_Pos_X.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_EDT_Pos_X.ForeColor = System.Drawing.Color.Black
        Me.CNC_EDT_Pos_X.Linecount = 1
        Me.CNC_EDT_Pos_X.Location = New System.Drawing.Point(50, 0)
        Me.CNC_EDT_Pos_X.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_EDT_Pos_X.Name = "CNC_EDT_Pos_X"
        Me.CNC_EDT_Pos_X.Options = "Touchable"
        Me.CNC_EDT_Pos_X.ShortcutsEnabled = False
        Me.CNC_EDT_Pos_X.Size = New System.Drawing.Size(250, 72)
        Me.CNC_EDT_Pos_X.SourceText = "CNC_LBL_Pos_X"
        Me.CNC_EDT_Pos_X.NominalSize = New System.Drawing.Size(270, 20)
        Me.CNC_EDT_Pos_X.TabIndex = 1000
        Me.CNC_EDT_Pos_X.TabStop = False
        Me.CNC_EDT_Pos_X.Tag = ""
        Me.CNC_EDT_Pos_X.Text = "0"
        Me.CNC_EDT_Pos_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_EDT_Pos_X.Visible = False
        '
        'CNC_PIC_MM
        '
        Me.CNC_PIC_MM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_PIC_MM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CNC_PIC_MM.ConfigText = ""
        Me.CNC_PIC_MM.Location = New System.Drawing.Point(300, 0)
        Me.CNC_PIC_MM.LayoutKey = ""
        Me.CNC_PIC_MM.Name = "CNC_PIC_MM"
        Me.CNC_PIC_MM.Size = New System.Drawing.Size(20, 20)
        Me.CNC_PIC_MM.SourceText = ""
        Me.CNC_PIC_MM.NominalSize = New System.Drawing.Size(1, 1)
        Me.CNC_PIC_MM.TabIndex = 0
        Me.CNC_PIC_MM.TabStop = False
        Me.CNC_PIC_MM.Visible = False
        '
        'CNC_LST_Code
        '
        Me.CNC_LST_Code.BackColor = System.Drawing.Color.White
        Me.CNC_LST_Code.ConfigText = "GCode"
        Me.CNC_LST_Code.Location = New System.Drawing.Point(612, 0)
        Me.CNC_LST_Code.LayoutKey = ""
        Me.CNC_LST_Code.Name = "CNC_LST_Code"
        Me.CNC_LST_Code.Size = New System.Drawing.Size(390, 50)
        Me.CNC_LST_Code.SourceText = "CNC_LST_Code"
        Me.CNC_LST_Code.NominalSize = New System.Drawing.Size(390, 50)
        Me.CNC_LST_Code.TabIndex = 0
        Me.CNC_LST_Code.Visible = False
        '
        'CNC_Anzeige
        '
        Me.CNC_Anzeige.BackColor = System.Drawing.Color.White
        Me.CNC_Anzeige.Location = New System.Drawing.Point(300, 1)
        Me.CNC_Anzeige.Name = "CNC_Anzeige"
        Me.CNC_Anzeige.Size = New System.Drawing.Size(100, 100)
        Me.CNC_Anzeige.TabIndex = 0
        Me.CNC_Anzeige.TabStop = False
        Me.CNC_Anzeige.Visible = False
        '
        'CNC_BTN_Open
        '
        Me.CNC_BTN_Open.PicSpec = "Fileopen"
        Me.CNC_BTN_Open.Align = Calleza.Alignment.C
        Me.CNC_BTN_Open.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Open.ConfigText = "Open"
        Me.CNC_BTN_Open.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Open.Location = New System.Drawing.Point(1035, 0)
        Me.CNC_BTN_Open.LayoutKey = ""
        Me.CNC_BTN_Open.Name = "CNC_BTN_Open"
        Me.CNC_BTN_Open.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Open.SourceText = "CNC_BTN_Open"
        Me.CNC_BTN_Open.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Open.TabIndex = 0
        Me.CNC_BTN_Open.TabStop = False
        Me.CNC_BTN_Open.Tag = ""
        Me.CNC_BTN_Open.Visible = False
        '
        'CNC_BTN_AT
        '
        Me.CNC_BTN_AT.PicSpec = "Antasten"
        Me.CNC_BTN_AT.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT.ConfigText = "AT"
        Me.CNC_BTN_AT.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT.Location = New System.Drawing.Point(1035, 60)
        Me.CNC_BTN_AT.LayoutKey = ""
        Me.CNC_BTN_AT.Name = "CNC_BTN_AT"
        Me.CNC_BTN_AT.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT.SourceText = "CNC_BTN_AT"
        Me.CNC_BTN_AT.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT.TabIndex = 0
        Me.CNC_BTN_AT.TabStop = False
        Me.CNC_BTN_AT.Tag = ""
        Me.CNC_BTN_AT.Visible = False
        '
        'CNC_BTN_Längensensor
        '
        Me.CNC_BTN_Längensensor.PicSpec = "Toolsensor"
        Me.CNC_BTN_Längensensor.Align = Calleza.Alignment.C
        Me.CNC_BTN_Längensensor.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Längensensor.ConfigText = "Tool Measure"
        Me.CNC_BTN_Längensensor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Längensensor.Location = New System.Drawing.Point(1035, 300)
        Me.CNC_BTN_Längensensor.LayoutKey = ""
        Me.CNC_BTN_Längensensor.Name = "CNC_BTN_Längensensor"
        Me.CNC_BTN_Längensensor.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Längensensor.SourceText = "CNC_BTN_Längensensor"
        Me.CNC_BTN_Längensensor.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Längensensor.TabIndex = 0
        Me.CNC_BTN_Längensensor.TabStop = False
        Me.CNC_BTN_Längensensor.Tag = ""
        Me.CNC_BTN_Längensensor.Visible = False
        '
        'CNC_BTN_Surfacescan
        '
        Me.CNC_BTN_Surfacescan.PicSpec = "img_surfacescan"
        Me.CNC_BTN_Surfacescan.Align = Calleza.Alignment.C
        Me.CNC_BTN_Surfacescan.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Surfacescan.ConfigText = "Surfacescan"
        Me.CNC_BTN_Surfacescan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Surfacescan.Location = New System.Drawing.Point(1035, 360)
        Me.CNC_BTN_Surfacescan.LayoutKey = ""
        Me.CNC_BTN_Surfacescan.Name = "CNC_BTN_Surfacescan"
        Me.CNC_BTN_Surfacescan.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Surfacescan.SourceText = "CNC_BTN_Surfacescan"
        Me.CNC_BTN_Surfacescan.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Surfacescan.TabIndex = 0
        Me.CNC_BTN_Surfacescan.TabStop = False
        Me.CNC_BTN_Surfacescan.Tag = ""
        Me.CNC_BTN_Surfacescan.Visible = False
        '
        'CNC_BTN_Schleppmesser
        '
        Me.CNC_BTN_Schleppmesser.PicSpec = "img_dragknife"
        Me.CNC_BTN_Schleppmesser.Align = Calleza.Alignment.C
        Me.CNC_BTN_Schleppmesser.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Schleppmesser.ConfigText = "Schleppmesser"
        Me.CNC_BTN_Schleppmesser.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Schleppmesser.Location = New System.Drawing.Point(1035, 240)
        Me.CNC_BTN_Schleppmesser.LayoutKey = ""
        Me.CNC_BTN_Schleppmesser.Name = "CNC_BTN_Schleppmesser"
        Me.CNC_BTN_Schleppmesser.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Schleppmesser.SourceText = "CNC_BTN_Schleppmesser"
        Me.CNC_BTN_Schleppmesser.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Schleppmesser.TabIndex = 0
        Me.CNC_BTN_Schleppmesser.TabStop = False
        Me.CNC_BTN_Schleppmesser.Tag = ""
        Me.CNC_BTN_Schleppmesser.Visible = False
        '
        'CNC_BTN_Home
        '
        Me.CNC_BTN_Home.PicSpec = "img_home"
        Me.CNC_BTN_Home.Align = Calleza.Alignment.C
        Me.CNC_BTN_Home.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Home.ConfigText = "Home"
        Me.CNC_BTN_Home.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Home.Location = New System.Drawing.Point(1035, 420)
        Me.CNC_BTN_Home.LayoutKey = ""
        Me.CNC_BTN_Home.Name = "CNC_BTN_Home"
        Me.CNC_BTN_Home.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Home.SourceText = "CNC_BTN_Home"
        Me.CNC_BTN_Home.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Home.TabIndex = 0
        Me.CNC_BTN_Home.TabStop = False
        Me.CNC_BTN_Home.Tag = ""
        Me.CNC_BTN_Home.Visible = False
        '
        'CNC_BTN_Keyboard
        '
        Me.CNC_BTN_Keyboard.PicSpec = "img_tastatur"
        Me.CNC_BTN_Keyboard.Align = Calleza.Alignment.C
        Me.CNC_BTN_Keyboard.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Keyboard.ConfigText = "Keyboard"
        Me.CNC_BTN_Keyboard.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Keyboard.Location = New System.Drawing.Point(1035, 660)
        Me.CNC_BTN_Keyboard.LayoutKey = ""
        Me.CNC_BTN_Keyboard.Name = "CNC_BTN_Keyboard"
        Me.CNC_BTN_Keyboard.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Keyboard.SourceText = "CNC_BTN_Keyboard"
        Me.CNC_BTN_Keyboard.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Keyboard.TabIndex = 0
        Me.CNC_BTN_Keyboard.TabStop = False
        Me.CNC_BTN_Keyboard.Tag = ""
        Me.CNC_BTN_Keyboard.Visible = False
        '
        'CNC_BTN_Spindle
        '
        Me.CNC_BTN_Spindle.PicSpec = "img_spindle"
        Me.CNC_BTN_Spindle.Align = Calleza.Alignment.C
        Me.CNC_BTN_Spindle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Spindle.ConfigText = "Spindle"
        Me.CNC_BTN_Spindle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Spindle.Location = New System.Drawing.Point(0, 340)
        Me.CNC_BTN_Spindle.LayoutKey = ""
        Me.CNC_BTN_Spindle.Name = "CNC_BTN_Spindle"
        Me.CNC_BTN_Spindle.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Spindle.SourceText = "CNC_BTN_Spindle"
        Me.CNC_BTN_Spindle.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Spindle.TabIndex = 0
        Me.CNC_BTN_Spindle.TabStop = False
        Me.CNC_BTN_Spindle.Tag = ""
        Me.CNC_BTN_Spindle.Visible = False
        '
        'CNC_LBL_AT_Title
        '
        Me.CNC_LBL_AT_Title.BackColor = System.Drawing.Color.Transparent
        Me.CNC_LBL_AT_Title.ConfigText = ""
        Me.CNC_LBL_AT_Title.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_AT_Title.ForeColor = System.Drawing.Color.White
        Me.CNC_LBL_AT_Title.Location = New System.Drawing.Point(0, 0)
        Me.CNC_LBL_AT_Title.LayoutKey = "SCALE=2;X=1;Y=1;L=2"
        Me.CNC_LBL_AT_Title.Name = "CNC_LBL_AT_Title"
        Me.CNC_LBL_AT_Title.Size = New System.Drawing.Size(160, 40)
        Me.CNC_LBL_AT_Title.SourceText = ""
        Me.CNC_LBL_AT_Title.NominalSize = New System.Drawing.Size(160, 20)
        Me.CNC_LBL_AT_Title.TabIndex = 0
        Me.CNC_LBL_AT_Title.Tag = ""
        Me.CNC_LBL_AT_Title.Text = "Title:"
        Me.CNC_LBL_AT_Title.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CNC_LBL_AT_Title.Visible = False
        '
        'CNC_BTN_CNC
        '
        Me.CNC_BTN_CNC.PicSpec = "img_arrow"
        Me.CNC_BTN_CNC.Align = Calleza.Alignment.C
        Me.CNC_BTN_CNC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_CNC.ConfigText = "CNC"
        Me.CNC_BTN_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_CNC.Location = New System.Drawing.Point(1035, 720)
        Me.CNC_BTN_CNC.LayoutKey = ""
        Me.CNC_BTN_CNC.Name = "CNC_BTN_CNC"
        Me.CNC_BTN_CNC.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_CNC.SourceText = "CNC_BTN_CNC"
        Me.CNC_BTN_CNC.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_CNC.TabIndex = 0
        Me.CNC_BTN_CNC.TabStop = False
        Me.CNC_BTN_CNC.Tag = ""
        Me.CNC_BTN_CNC.Visible = False
        '
        'CNC_SLD_F
        '
        Me.CNC_SLD_F.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_SLD_F.ConfigText = "Feed Override"
        Me.CNC_SLD_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_SLD_F.Location = New System.Drawing.Point(0, 260)
        Me.CNC_SLD_F.LayoutKey = "SCALE=4"
        Me.CNC_SLD_F.Max = 100.0R
        Me.CNC_SLD_F.Min = 0.0R
        Me.CNC_SLD_F.Name = "CNC_SLD_F"
        Me.CNC_SLD_F.Size = New System.Drawing.Size(285, 20)
        Me.CNC_SLD_F.SourceText = "CNC_SLD_F"
        Me.CNC_SLD_F.NominalSize = New System.Drawing.Size(285, 20)
        Me.CNC_SLD_F.TabIndex = 0
        Me.CNC_SLD_F.TabStop = False
        Me.CNC_SLD_F.Tag = ""
        Me.CNC_SLD_F.Visible = False
        '
        'CNC_SLD_S
        '
        Me.CNC_SLD_S.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_SLD_S.ConfigText = "Speed Override"
        Me.CNC_SLD_S.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_SLD_S.Location = New System.Drawing.Point(0, 280)
        Me.CNC_SLD_S.LayoutKey = "SCALE=4"
        Me.CNC_SLD_S.Max = 200.0R
        Me.CNC_SLD_S.Min = 0.0R
        Me.CNC_SLD_S.Name = "CNC_SLD_S"
        Me.CNC_SLD_S.Size = New System.Drawing.Size(210, 20)
        Me.CNC_SLD_S.SourceText = "CNC_SLD_S"
        Me.CNC_SLD_S.NominalSize = New System.Drawing.Size(210, 20)
        Me.CNC_SLD_S.TabIndex = 0
        Me.CNC_SLD_S.TabStop = False
        Me.CNC_SLD_S.Tag = ""
        Me.CNC_SLD_S.Visible = False
        '
        'CNC_LBL_Pos_Y
        '
        Me.CNC_LBL_Pos_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_LBL_Pos_Y.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_LBL_Pos_Y.ConfigText = "Y"
        Me.CNC_LBL_Pos_Y.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Pos_Y.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Pos_Y.Linecount = 1
        Me.CNC_LBL_Pos_Y.Location = New System.Drawing.Point(0, 60)
        Me.CNC_LBL_Pos_Y.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_LBL_Pos_Y.Name = "CNC_LBL_Pos_Y"
        Me.CNC_LBL_Pos_Y.Options = ""
        Me.CNC_LBL_Pos_Y.ReadOnly = True
        Me.CNC_LBL_Pos_Y.ShortcutsEnabled = False
        Me.CNC_LBL_Pos_Y.Size = New System.Drawing.Size(50, 72)
        Me.CNC_LBL_Pos_Y.SourceText = "CNC_LBL_Pos_Y"
        Me.CNC_LBL_Pos_Y.NominalSize = New System.Drawing.Size(50, 20)
        Me.CNC_LBL_Pos_Y.TabIndex = 0
        Me.CNC_LBL_Pos_Y.TabStop = False
        Me.CNC_LBL_Pos_Y.Tag = ""
        Me.CNC_LBL_Pos_Y.Text = "Y"
        Me.CNC_LBL_Pos_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_LBL_Pos_Y.Visible = False
        '
        'CNC_LBL_Pos_Z
        '
        Me.CNC_LBL_Pos_Z.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_LBL_Pos_Z.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_LBL_Pos_Z.ConfigText = "Z"
        Me.CNC_LBL_Pos_Z.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Pos_Z.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Pos_Z.Linecount = 1
        Me.CNC_LBL_Pos_Z.Location = New System.Drawing.Point(0, 120)
        Me.CNC_LBL_Pos_Z.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_LBL_Pos_Z.Name = "CNC_LBL_Pos_Z"
        Me.CNC_LBL_Pos_Z.Options = ""
        Me.CNC_LBL_Pos_Z.ReadOnly = True
        Me.CNC_LBL_Pos_Z.ShortcutsEnabled = False
        Me.CNC_LBL_Pos_Z.Size = New System.Drawing.Size(50, 72)
        Me.CNC_LBL_Pos_Z.SourceText = "CNC_LBL_Pos_Z"
        Me.CNC_LBL_Pos_Z.NominalSize = New System.Drawing.Size(50, 20)
        Me.CNC_LBL_Pos_Z.TabIndex = 0
        Me.CNC_LBL_Pos_Z.TabStop = False
        Me.CNC_LBL_Pos_Z.Tag = ""
        Me.CNC_LBL_Pos_Z.Text = "Z"
        Me.CNC_LBL_Pos_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_LBL_Pos_Z.Visible = False
        '
        'CNC_LBL_F
        '
        Me.CNC_LBL_F.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_LBL_F.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_LBL_F.ConfigText = "F"
        Me.CNC_LBL_F.Font = New System.Drawing.Font("Segoe UI", 39.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_F.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_F.Linecount = 1
        Me.CNC_LBL_F.Location = New System.Drawing.Point(0, 180)
        Me.CNC_LBL_F.LayoutKey = "SCALE=2,5;TB_Color=176,196,222;BOLD"
        Me.CNC_LBL_F.Name = "CNC_LBL_F"
        Me.CNC_LBL_F.Options = ""
        Me.CNC_LBL_F.ReadOnly = True
        Me.CNC_LBL_F.ShortcutsEnabled = False
        Me.CNC_LBL_F.Size = New System.Drawing.Size(50, 52)
        Me.CNC_LBL_F.SourceText = "CNC_LBL_F"
        Me.CNC_LBL_F.NominalSize = New System.Drawing.Size(50, 20)
        Me.CNC_LBL_F.TabIndex = 0
        Me.CNC_LBL_F.Tag = ""
        Me.CNC_LBL_F.Text = "F"
        Me.CNC_LBL_F.Visible = False
        '
        'CNC_LBL_S
        '
        Me.CNC_LBL_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_LBL_S.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_LBL_S.ConfigText = "S"
        Me.CNC_LBL_S.Font = New System.Drawing.Font("Segoe UI", 39.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_S.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_S.Linecount = 1
        Me.CNC_LBL_S.Location = New System.Drawing.Point(0, 220)
        Me.CNC_LBL_S.LayoutKey = "SCALE=2,5;TB_Color=176,196,222;BOLD"
        Me.CNC_LBL_S.Name = "CNC_LBL_S"
        Me.CNC_LBL_S.Options = ""
        Me.CNC_LBL_S.ReadOnly = True
        Me.CNC_LBL_S.ShortcutsEnabled = False
        Me.CNC_LBL_S.Size = New System.Drawing.Size(50, 52)
        Me.CNC_LBL_S.SourceText = "CNC_LBL_S"
        Me.CNC_LBL_S.NominalSize = New System.Drawing.Size(50, 20)
        Me.CNC_LBL_S.TabIndex = 0
        Me.CNC_LBL_S.Tag = ""
        Me.CNC_LBL_S.Text = "S"
        Me.CNC_LBL_S.Visible = False
        '
        'CNC_LBL_Pos_X
        '
        Me.CNC_LBL_Pos_X.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CNC_LBL_Pos_X.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CNC_LBL_Pos_X.ConfigText = "X"
        Me.CNC_LBL_Pos_X.Font = New System.Drawing.Font("Segoe UI", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Pos_X.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Pos_X.Linecount = 1
        Me.CNC_LBL_Pos_X.Location = New System.Drawing.Point(0, 0)
        Me.CNC_LBL_Pos_X.LayoutKey = "SCALE=3;TB_Color=176,196,222;BOLD"
        Me.CNC_LBL_Pos_X.Name = "CNC_LBL_Pos_X"
        Me.CNC_LBL_Pos_X.Options = ""
        Me.CNC_LBL_Pos_X.ReadOnly = True
        Me.CNC_LBL_Pos_X.ShortcutsEnabled = False
        Me.CNC_LBL_Pos_X.Size = New System.Drawing.Size(50, 72)
        Me.CNC_LBL_Pos_X.SourceText = "CNC_LBL_Pos_X"
        Me.CNC_LBL_Pos_X.NominalSize = New System.Drawing.Size(50, 20)
        Me.CNC_LBL_Pos_X.TabIndex = 0
        Me.CNC_LBL_Pos_X.TabStop = False
        Me.CNC_LBL_Pos_X.Tag = ""
        Me.CNC_LBL_Pos_X.Text = "X"
        Me.CNC_LBL_Pos_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CNC_LBL_Pos_X.Visible = False
        '
        'CNC_UD_Tasttiefe
        '
        Me.CNC_UD_Tasttiefe.Auto = False
        Me.CNC_UD_Tasttiefe.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_Tasttiefe.ConfigText = ""
        Me.CNC_UD_Tasttiefe.Custom_Format = ""
        Me.CNC_UD_Tasttiefe.DefaultValue = 3.0R
        Me.CNC_UD_Tasttiefe.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_Tasttiefe.Inc = -1.0R
        Me.CNC_UD_Tasttiefe.Location = New System.Drawing.Point(60, 80)
        Me.CNC_UD_Tasttiefe.LayoutKey = "X=2;Y=4;Fixed_W"
        Me.CNC_UD_Tasttiefe.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_Tasttiefe.Max = 100.0R
        Me.CNC_UD_Tasttiefe.Min = 0.0R
        Me.CNC_UD_Tasttiefe.Name = "CNC_UD_Tasttiefe"
        Me.CNC_UD_Tasttiefe.Options = "Touchable"
        Me.CNC_UD_Tasttiefe.Size = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Tasttiefe.SourceText = "CNC_UD_Tasttiefe"
        Me.CNC_UD_Tasttiefe.Stellen = -1
        Me.CNC_UD_Tasttiefe.Steps = True
        Me.CNC_UD_Tasttiefe.NominalSize = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Tasttiefe.TabIndex = 1302
        Me.CNC_UD_Tasttiefe.Tag = ""
        Me.CNC_UD_Tasttiefe.Unit = Calleza.Unit2.Length
        Me.CNC_UD_Tasttiefe.Visible = False
        '
        'CNC_BTN_AT_P
        '
        Me.CNC_BTN_AT_P.PicSpec = "Plus"
        Me.CNC_BTN_AT_P.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_P.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_P.ConfigText = "AT_P"
        Me.CNC_BTN_AT_P.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_P.Location = New System.Drawing.Point(0, 140)
        Me.CNC_BTN_AT_P.LayoutKey = "X=1;Y=7;L=2"
        Me.CNC_BTN_AT_P.Name = "CNC_BTN_AT_P"
        Me.CNC_BTN_AT_P.Size = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_AT_P.SourceText = "CNC_BTN_AT_P"
        Me.CNC_BTN_AT_P.NominalSize = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_AT_P.TabIndex = 0
        Me.CNC_BTN_AT_P.TabStop = False
        Me.CNC_BTN_AT_P.Tag = ""
        Me.CNC_BTN_AT_P.Visible = False
        '
        'CNC_UD_AT_H
        '
        Me.CNC_UD_AT_H.Auto = False
        Me.CNC_UD_AT_H.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_AT_H.ConfigText = ""
        Me.CNC_UD_AT_H.Custom_Format = ""
        Me.CNC_UD_AT_H.DefaultValue = 0.0R
        Me.CNC_UD_AT_H.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_AT_H.Inc = -1.0R
        Me.CNC_UD_AT_H.Location = New System.Drawing.Point(60, 60)
        Me.CNC_UD_AT_H.LayoutKey = "X=2;Y=3;Fixed_W"
        Me.CNC_UD_AT_H.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_AT_H.Max = 100.0R
        Me.CNC_UD_AT_H.Min = 0.0R
        Me.CNC_UD_AT_H.Name = "CNC_UD_AT_H"
        Me.CNC_UD_AT_H.Options = "Touchable"
        Me.CNC_UD_AT_H.Size = New System.Drawing.Size(100, 20)
        Me.CNC_UD_AT_H.SourceText = "CNC_UD_AT_H"
        Me.CNC_UD_AT_H.Stellen = -1
        Me.CNC_UD_AT_H.Steps = True
        Me.CNC_UD_AT_H.NominalSize = New System.Drawing.Size(100, 20)
        Me.CNC_UD_AT_H.TabIndex = 1301
        Me.CNC_UD_AT_H.Tag = ""
        Me.CNC_UD_AT_H.Unit = Calleza.Unit2.Length
        Me.CNC_UD_AT_H.Visible = False
        '
        'CNC_UD_AT_D
        '
        Me.CNC_UD_AT_D.Auto = False
        Me.CNC_UD_AT_D.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_AT_D.ConfigText = ""
        Me.CNC_UD_AT_D.Custom_Format = ""
        Me.CNC_UD_AT_D.DefaultValue = 3.0R
        Me.CNC_UD_AT_D.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_AT_D.Inc = -1.0R
        Me.CNC_UD_AT_D.Location = New System.Drawing.Point(60, 40)
        Me.CNC_UD_AT_D.LayoutKey = "X=2;Y=2;Fixed_W"
        Me.CNC_UD_AT_D.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_AT_D.Max = 100.0R
        Me.CNC_UD_AT_D.Min = 0.0R
        Me.CNC_UD_AT_D.Name = "CNC_UD_AT_D"
        Me.CNC_UD_AT_D.Options = "Touchable"
        Me.CNC_UD_AT_D.Size = New System.Drawing.Size(100, 20)
        Me.CNC_UD_AT_D.SourceText = "CNC_UD_AT_D"
        Me.CNC_UD_AT_D.Stellen = -1
        Me.CNC_UD_AT_D.Steps = True
        Me.CNC_UD_AT_D.NominalSize = New System.Drawing.Size(100, 20)
        Me.CNC_UD_AT_D.TabIndex = 1300
        Me.CNC_UD_AT_D.Tag = ""
        Me.CNC_UD_AT_D.Unit = Calleza.Unit2.Length
        Me.CNC_UD_AT_D.Visible = False
        '
        'CNC_BTN_AT_Z
        '
        Me.CNC_BTN_AT_Z.PicSpec = "Antasten_Z"
        Me.CNC_BTN_AT_Z.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_Z.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CNC_BTN_AT_Z.ConfigText = "AT_Z"
        Me.CNC_BTN_AT_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_Z.Location = New System.Drawing.Point(60, 60)
        Me.CNC_BTN_AT_Z.LayoutKey = "X=2;Y=2"
        Me.CNC_BTN_AT_Z.Name = "CNC_BTN_AT_Z"
        Me.CNC_BTN_AT_Z.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Z.SourceText = "CNC_BTN_AT_Z"
        Me.CNC_BTN_AT_Z.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Z.TabIndex = 0
        Me.CNC_BTN_AT_Z.TabStop = False
        Me.CNC_BTN_AT_Z.Tag = ""
        Me.CNC_BTN_AT_Z.Visible = False
        '
        'CNC_BTN_AT_Y1
        '
        Me.CNC_BTN_AT_Y1.PicSpec = "Antasten_Y1"
        Me.CNC_BTN_AT_Y1.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_Y1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CNC_BTN_AT_Y1.ConfigText = "AT_XY;1;-1"
        Me.CNC_BTN_AT_Y1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_Y1.Location = New System.Drawing.Point(60, 120)
        Me.CNC_BTN_AT_Y1.LayoutKey = "X=2;Y=3"
        Me.CNC_BTN_AT_Y1.Name = "CNC_BTN_AT_Y1"
        Me.CNC_BTN_AT_Y1.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Y1.SourceText = "CNC_BTN_AT_Y1"
        Me.CNC_BTN_AT_Y1.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Y1.TabIndex = 0
        Me.CNC_BTN_AT_Y1.TabStop = False
        Me.CNC_BTN_AT_Y1.Tag = ""
        Me.CNC_BTN_AT_Y1.Visible = False
        '
        'CNC_BTN_AT_Y2
        '
        Me.CNC_BTN_AT_Y2.PicSpec = "Antasten_Y2"
        Me.CNC_BTN_AT_Y2.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_Y2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CNC_BTN_AT_Y2.ConfigText = "AT_XY;1;1"
        Me.CNC_BTN_AT_Y2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_Y2.Location = New System.Drawing.Point(60, 0)
        Me.CNC_BTN_AT_Y2.LayoutKey = "X=2;Y=1"
        Me.CNC_BTN_AT_Y2.Name = "CNC_BTN_AT_Y2"
        Me.CNC_BTN_AT_Y2.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Y2.SourceText = "CNC_BTN_AT_Y2"
        Me.CNC_BTN_AT_Y2.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Y2.TabIndex = 0
        Me.CNC_BTN_AT_Y2.TabStop = False
        Me.CNC_BTN_AT_Y2.Tag = ""
        Me.CNC_BTN_AT_Y2.Visible = False
        '
        'CNC_BTN_AT_X2
        '
        Me.CNC_BTN_AT_X2.PicSpec = "Antasten_X2"
        Me.CNC_BTN_AT_X2.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_X2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CNC_BTN_AT_X2.ConfigText = "AT_XY;0;1"
        Me.CNC_BTN_AT_X2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_X2.Location = New System.Drawing.Point(120, 60)
        Me.CNC_BTN_AT_X2.LayoutKey = "X=3;Y=2"
        Me.CNC_BTN_AT_X2.Name = "CNC_BTN_AT_X2"
        Me.CNC_BTN_AT_X2.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_X2.SourceText = "CNC_BTN_AT_X2"
        Me.CNC_BTN_AT_X2.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_X2.TabIndex = 0
        Me.CNC_BTN_AT_X2.TabStop = False
        Me.CNC_BTN_AT_X2.Tag = ""
        Me.CNC_BTN_AT_X2.Visible = False
        '
        'CNC_BTN_AT_X1
        '
        Me.CNC_BTN_AT_X1.PicSpec = "Antasten_X1"
        Me.CNC_BTN_AT_X1.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_X1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CNC_BTN_AT_X1.ConfigText = "AT_XY;0;-1"
        Me.CNC_BTN_AT_X1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_X1.Location = New System.Drawing.Point(0, 60)
        Me.CNC_BTN_AT_X1.LayoutKey = "X=1;Y=2"
        Me.CNC_BTN_AT_X1.Name = "CNC_BTN_AT_X1"
        Me.CNC_BTN_AT_X1.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_X1.SourceText = "CNC_BTN_AT_X1"
        Me.CNC_BTN_AT_X1.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_X1.TabIndex = 0
        Me.CNC_BTN_AT_X1.TabStop = False
        Me.CNC_BTN_AT_X1.Tag = ""
        Me.CNC_BTN_AT_X1.Visible = False
        '
        'CNC_CT_AT_Info
        '
        Me.CNC_CT_AT_Info.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_CT_AT_Info.ConfigText = ""
        Me.CNC_CT_AT_Info.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_CT_AT_Info.Location = New System.Drawing.Point(0, 380)
        Me.CNC_CT_AT_Info.LayoutKey = "X=1;Y=11;L=2"
        Me.CNC_CT_AT_Info.Name = "CNC_CT_AT_Info"
        Me.CNC_CT_AT_Info.Scrollbars = False
        Me.CNC_CT_AT_Info.Size = New System.Drawing.Size(160, 100)
        Me.CNC_CT_AT_Info.SourceText = ""
        Me.CNC_CT_AT_Info.NominalSize = New System.Drawing.Size(800, 500)
        Me.CNC_CT_AT_Info.T_Refresh = Nothing
        Me.CNC_CT_AT_Info.TabIndex = 0
        Me.CNC_CT_AT_Info.Tag = ""
        Me.CNC_CT_AT_Info.Visible = False
        '
        'CNC_BTN_Webcam
        '
        Me.CNC_BTN_Webcam.PicSpec = "img_cam"
        Me.CNC_BTN_Webcam.Align = Calleza.Alignment.C
        Me.CNC_BTN_Webcam.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Webcam.ConfigText = "Webcam"
        Me.CNC_BTN_Webcam.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Webcam.Location = New System.Drawing.Point(1035, 480)
        Me.CNC_BTN_Webcam.LayoutKey = ""
        Me.CNC_BTN_Webcam.Name = "CNC_BTN_Webcam"
        Me.CNC_BTN_Webcam.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Webcam.SourceText = "CNC_BTN_Webcam"
        Me.CNC_BTN_Webcam.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Webcam.TabIndex = 0
        Me.CNC_BTN_Webcam.TabStop = False
        Me.CNC_BTN_Webcam.Tag = ""
        Me.CNC_BTN_Webcam.Visible = False
        '
        'CNC_BTN_AT_XYZ
        '
        Me.CNC_BTN_AT_XYZ.PicSpec = "AT_XYZ"
        Me.CNC_BTN_AT_XYZ.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_XYZ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_XYZ.ConfigText = "AT_XYZ"
        Me.CNC_BTN_AT_XYZ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_XYZ.Location = New System.Drawing.Point(972, 72)
        Me.CNC_BTN_AT_XYZ.LayoutKey = ""
        Me.CNC_BTN_AT_XYZ.Name = "CNC_BTN_AT_XYZ"
        Me.CNC_BTN_AT_XYZ.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_XYZ.SourceText = "CNC_BTN_AT_XYZ"
        Me.CNC_BTN_AT_XYZ.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_XYZ.TabIndex = 0
        Me.CNC_BTN_AT_XYZ.TabStop = False
        Me.CNC_BTN_AT_XYZ.Tag = ""
        Me.CNC_BTN_AT_XYZ.Visible = False
        '
        'CNC_BTN_AT_EA
        '
        Me.CNC_BTN_AT_EA.PicSpec = "AT_EA"
        Me.CNC_BTN_AT_EA.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_EA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_EA.ConfigText = "AT_EA"
        Me.CNC_BTN_AT_EA.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_EA.Location = New System.Drawing.Point(972, 132)
        Me.CNC_BTN_AT_EA.LayoutKey = ""
        Me.CNC_BTN_AT_EA.Name = "CNC_BTN_AT_EA"
        Me.CNC_BTN_AT_EA.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_EA.SourceText = "CNC_BTN_AT_EA"
        Me.CNC_BTN_AT_EA.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_EA.TabIndex = 0
        Me.CNC_BTN_AT_EA.TabStop = False
        Me.CNC_BTN_AT_EA.Tag = ""
        Me.CNC_BTN_AT_EA.Visible = False
        '
        'CNC_BTN_AT_CR
        '
        Me.CNC_BTN_AT_CR.PicSpec = "Antasten_Rechteckmitte_Button"
        Me.CNC_BTN_AT_CR.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_CR.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_CR.ConfigText = "AT_CR"
        Me.CNC_BTN_AT_CR.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_CR.Location = New System.Drawing.Point(972, 252)
        Me.CNC_BTN_AT_CR.LayoutKey = ""
        Me.CNC_BTN_AT_CR.Name = "CNC_BTN_AT_CR"
        Me.CNC_BTN_AT_CR.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CR.SourceText = "CNC_BTN_AT_CR"
        Me.CNC_BTN_AT_CR.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CR.TabIndex = 0
        Me.CNC_BTN_AT_CR.TabStop = False
        Me.CNC_BTN_AT_CR.Tag = ""
        Me.CNC_BTN_AT_CR.Visible = False
        '
        'CNC_BTN_AT_CRA
        '
        Me.CNC_BTN_AT_CRA.PicSpec = "AT_CRA"
        Me.CNC_BTN_AT_CRA.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_CRA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_CRA.ConfigText = "AT_CRA"
        Me.CNC_BTN_AT_CRA.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_CRA.Location = New System.Drawing.Point(972, 312)
        Me.CNC_BTN_AT_CRA.LayoutKey = ""
        Me.CNC_BTN_AT_CRA.Name = "CNC_BTN_AT_CRA"
        Me.CNC_BTN_AT_CRA.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CRA.SourceText = "CNC_BTN_AT_CRA"
        Me.CNC_BTN_AT_CRA.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CRA.TabIndex = 0
        Me.CNC_BTN_AT_CRA.TabStop = False
        Me.CNC_BTN_AT_CRA.Tag = ""
        Me.CNC_BTN_AT_CRA.Visible = False
        '
        'CNC_BTN_AT_CC
        '
        Me.CNC_BTN_AT_CC.PicSpec = "Antasten_Kreismitte_Button"
        Me.CNC_BTN_AT_CC.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_CC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_CC.ConfigText = "AT_CC"
        Me.CNC_BTN_AT_CC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_CC.Location = New System.Drawing.Point(972, 372)
        Me.CNC_BTN_AT_CC.LayoutKey = ""
        Me.CNC_BTN_AT_CC.Name = "CNC_BTN_AT_CC"
        Me.CNC_BTN_AT_CC.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CC.SourceText = "CNC_BTN_AT_CC"
        Me.CNC_BTN_AT_CC.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_CC.TabIndex = 0
        Me.CNC_BTN_AT_CC.TabStop = False
        Me.CNC_BTN_AT_CC.Tag = ""
        Me.CNC_BTN_AT_CC.Visible = False
        '
        'CNC_BTN_AT_Auto
        '
        Me.CNC_BTN_AT_Auto.PicSpec = "Tastplatte_Button"
        Me.CNC_BTN_AT_Auto.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_Auto.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_Auto.ConfigText = "AT_Auto"
        Me.CNC_BTN_AT_Auto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_Auto.Location = New System.Drawing.Point(972, 492)
        Me.CNC_BTN_AT_Auto.LayoutKey = ""
        Me.CNC_BTN_AT_Auto.Name = "CNC_BTN_AT_Auto"
        Me.CNC_BTN_AT_Auto.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Auto.SourceText = "CNC_BTN_AT_Auto"
        Me.CNC_BTN_AT_Auto.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_Auto.TabIndex = 0
        Me.CNC_BTN_AT_Auto.TabStop = False
        Me.CNC_BTN_AT_Auto.Tag = ""
        Me.CNC_BTN_AT_Auto.Visible = False
        '
        'CNC_BTN_Autotouch_XYZ
        '
        Me.CNC_BTN_Autotouch_XYZ.PicSpec = "Autoantasten_XYZ"
        Me.CNC_BTN_Autotouch_XYZ.Align = Calleza.Alignment.C
        Me.CNC_BTN_Autotouch_XYZ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Autotouch_XYZ.ConfigText = "Autotouch XYZ"
        Me.CNC_BTN_Autotouch_XYZ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Autotouch_XYZ.Location = New System.Drawing.Point(0, 200)
        Me.CNC_BTN_Autotouch_XYZ.LayoutKey = "X=1;Y=8;L=2"
        Me.CNC_BTN_Autotouch_XYZ.Name = "CNC_BTN_Autotouch_XYZ"
        Me.CNC_BTN_Autotouch_XYZ.Size = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Autotouch_XYZ.SourceText = "CNC_BTN_Autotouch_XYZ"
        Me.CNC_BTN_Autotouch_XYZ.NominalSize = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Autotouch_XYZ.TabIndex = 0
        Me.CNC_BTN_Autotouch_XYZ.TabStop = False
        Me.CNC_BTN_Autotouch_XYZ.Tag = ""
        Me.CNC_BTN_Autotouch_XYZ.Visible = False
        '
        'CNC_BTN_Autotouch_XYZA
        '
        Me.CNC_BTN_Autotouch_XYZA.PicSpec = "Autoantasten_XYZA"
        Me.CNC_BTN_Autotouch_XYZA.Align = Calleza.Alignment.C
        Me.CNC_BTN_Autotouch_XYZA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Autotouch_XYZA.ConfigText = "Autotouch XYZA"
        Me.CNC_BTN_Autotouch_XYZA.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Autotouch_XYZA.Location = New System.Drawing.Point(0, 260)
        Me.CNC_BTN_Autotouch_XYZA.LayoutKey = "X=1;Y=9;L=2"
        Me.CNC_BTN_Autotouch_XYZA.Name = "CNC_BTN_Autotouch_XYZA"
        Me.CNC_BTN_Autotouch_XYZA.Size = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Autotouch_XYZA.SourceText = "CNC_BTN_Autotouch_XYZA"
        Me.CNC_BTN_Autotouch_XYZA.NominalSize = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Autotouch_XYZA.TabIndex = 0
        Me.CNC_BTN_Autotouch_XYZA.TabStop = False
        Me.CNC_BTN_Autotouch_XYZA.Tag = ""
        Me.CNC_BTN_Autotouch_XYZA.Visible = False
        '
        'CNC_UD_Grid
        '
        Me.CNC_UD_Grid.Auto = False
        Me.CNC_UD_Grid.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_Grid.ConfigText = "Scan_Gridchange"
        Me.CNC_UD_Grid.Custom_Format = ""
        Me.CNC_UD_Grid.DefaultValue = 10.0R
        Me.CNC_UD_Grid.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_Grid.Inc = -1.0R
        Me.CNC_UD_Grid.Location = New System.Drawing.Point(60, 100)
        Me.CNC_UD_Grid.LayoutKey = "X=2;Y=5;Fixed_W"
        Me.CNC_UD_Grid.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_Grid.Max = 100.0R
        Me.CNC_UD_Grid.Min = 0.1R
        Me.CNC_UD_Grid.Name = "CNC_UD_Grid"
        Me.CNC_UD_Grid.Options = "Touchable"
        Me.CNC_UD_Grid.Size = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Grid.SourceText = "CNC_UD_Grid"
        Me.CNC_UD_Grid.Stellen = -1
        Me.CNC_UD_Grid.Steps = True
        Me.CNC_UD_Grid.NominalSize = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Grid.TabIndex = 1303
        Me.CNC_UD_Grid.Tag = ""
        Me.CNC_UD_Grid.Unit = Calleza.Unit2.Length
        Me.CNC_UD_Grid.Visible = False
        '
        'CNC_UD_Retract
        '
        Me.CNC_UD_Retract.Auto = False
        Me.CNC_UD_Retract.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_Retract.ConfigText = ""
        Me.CNC_UD_Retract.Custom_Format = ""
        Me.CNC_UD_Retract.DefaultValue = 2.0R
        Me.CNC_UD_Retract.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_Retract.Inc = -1.0R
        Me.CNC_UD_Retract.Location = New System.Drawing.Point(60, 120)
        Me.CNC_UD_Retract.LayoutKey = "X=2;Y=6;Fixed_W"
        Me.CNC_UD_Retract.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_Retract.Max = 100.0R
        Me.CNC_UD_Retract.Min = 0.1R
        Me.CNC_UD_Retract.Name = "CNC_UD_Retract"
        Me.CNC_UD_Retract.Options = "Touchable"
        Me.CNC_UD_Retract.Size = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Retract.SourceText = "CNC_UD_Retract"
        Me.CNC_UD_Retract.Stellen = -1
        Me.CNC_UD_Retract.Steps = True
        Me.CNC_UD_Retract.NominalSize = New System.Drawing.Size(100, 20)
        Me.CNC_UD_Retract.TabIndex = 1304
        Me.CNC_UD_Retract.Tag = ""
        Me.CNC_UD_Retract.Unit = Calleza.Unit2.Length
        Me.CNC_UD_Retract.Visible = False
        '
        'CNC_BTN_Scan
        '
        Me.CNC_BTN_Scan.PicSpec = "Surfacescan"
        Me.CNC_BTN_Scan.Align = Calleza.Alignment.C
        Me.CNC_BTN_Scan.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Scan.ConfigText = "Scan"
        Me.CNC_BTN_Scan.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Scan.Location = New System.Drawing.Point(0, 320)
        Me.CNC_BTN_Scan.LayoutKey = "X=1;Y=10;L=2"
        Me.CNC_BTN_Scan.Name = "CNC_BTN_Scan"
        Me.CNC_BTN_Scan.Size = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Scan.SourceText = "CNC_BTN_Scan"
        Me.CNC_BTN_Scan.NominalSize = New System.Drawing.Size(160, 60)
        Me.CNC_BTN_Scan.TabIndex = 0
        Me.CNC_BTN_Scan.TabStop = False
        Me.CNC_BTN_Scan.Tag = ""
        Me.CNC_BTN_Scan.Visible = False
        '
        'CNC_BTN_TLM
        '
        Me.CNC_BTN_TLM.PicSpec = "Tool_Library"
        Me.CNC_BTN_TLM.Align = Calleza.Alignment.C
        Me.CNC_BTN_TLM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_TLM.ConfigText = "TLM"
        Me.CNC_BTN_TLM.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_TLM.Location = New System.Drawing.Point(1035, 120)
        Me.CNC_BTN_TLM.LayoutKey = ""
        Me.CNC_BTN_TLM.Name = "CNC_BTN_TLM"
        Me.CNC_BTN_TLM.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_TLM.SourceText = "CNC_BTN_TLM"
        Me.CNC_BTN_TLM.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_TLM.TabIndex = 0
        Me.CNC_BTN_TLM.TabStop = False
        Me.CNC_BTN_TLM.Tag = ""
        Me.CNC_BTN_TLM.Visible = False
        '
        'LevelXUpDown
        '
        Me.LevelXUpDown.Auto = False
        Me.LevelXUpDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelXUpDown.ConfigText = ""
        Me.LevelXUpDown.Custom_Format = ""
        Me.LevelXUpDown.DefaultValue = 100.0R
        Me.LevelXUpDown.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.LevelXUpDown.Inc = -1.0R
        Me.LevelXUpDown.Location = New System.Drawing.Point(40, 160)
        Me.LevelXUpDown.LayoutKey = "X=2;Y=7"
        Me.LevelXUpDown.Margin = New System.Windows.Forms.Padding(5)
        Me.LevelXUpDown.Max = 10000.0R
        Me.LevelXUpDown.Min = 1.0R
        Me.LevelXUpDown.Name = "CNC_UD_LVL_X"
        Me.LevelXUpDown.Options = "Touchable"
        Me.LevelXUpDown.Size = New System.Drawing.Size(80, 20)
        Me.LevelXUpDown.SourceText = "CNC_UD_LVL_X"
        Me.LevelXUpDown.Stellen = -1
        Me.LevelXUpDown.Steps = True
        Me.LevelXUpDown.NominalSize = New System.Drawing.Size(80, 20)
        Me.LevelXUpDown.TabIndex = 1203
        Me.LevelXUpDown.Tag = ""
        Me.LevelXUpDown.Unit = Calleza.Unit2.Length
        Me.LevelXUpDown.Visible = False
        '
        'LevelYUpDown
        '
        Me.LevelYUpDown.Auto = False
        Me.LevelYUpDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelYUpDown.ConfigText = ""
        Me.LevelYUpDown.Custom_Format = ""
        Me.LevelYUpDown.DefaultValue = 100.0R
        Me.LevelYUpDown.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.LevelYUpDown.Inc = -1.0R
        Me.LevelYUpDown.Location = New System.Drawing.Point(40, 180)
        Me.LevelYUpDown.LayoutKey = "X=2;Y=8"
        Me.LevelYUpDown.Margin = New System.Windows.Forms.Padding(5)
        Me.LevelYUpDown.Max = 10000.0R
        Me.LevelYUpDown.Min = 1.0R
        Me.LevelYUpDown.Name = "CNC_UD_LVL_Y"
        Me.LevelYUpDown.Options = "Touchable"
        Me.LevelYUpDown.Size = New System.Drawing.Size(80, 20)
        Me.LevelYUpDown.SourceText = "CNC_UD_LVL_Y"
        Me.LevelYUpDown.Stellen = -1
        Me.LevelYUpDown.Steps = True
        Me.LevelYUpDown.NominalSize = New System.Drawing.Size(80, 20)
        Me.LevelYUpDown.TabIndex = 1204
        Me.LevelYUpDown.Tag = ""
        Me.LevelYUpDown.Unit = Calleza.Unit2.Length
        Me.LevelYUpDown.Visible = False
        '
        'LevelDiameterUpDown
        '
        Me.LevelDiameterUpDown.Auto = False
        Me.LevelDiameterUpDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelDiameterUpDown.ConfigText = ""
        Me.LevelDiameterUpDown.Custom_Format = ""
        Me.LevelDiameterUpDown.DefaultValue = 100.0R
        Me.LevelDiameterUpDown.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.LevelDiameterUpDown.Inc = -1.0R
        Me.LevelDiameterUpDown.Location = New System.Drawing.Point(40, 260)
        Me.LevelDiameterUpDown.LayoutKey = "X=2;Y=11"
        Me.LevelDiameterUpDown.Margin = New System.Windows.Forms.Padding(5)
        Me.LevelDiameterUpDown.Max = 10000.0R
        Me.LevelDiameterUpDown.Min = 1.0R
        Me.LevelDiameterUpDown.Name = "CNC_UD_LVL_D"
        Me.LevelDiameterUpDown.Options = "Touchable"
        Me.LevelDiameterUpDown.Size = New System.Drawing.Size(80, 20)
        Me.LevelDiameterUpDown.SourceText = "CNC_UD_LVL_D"
        Me.LevelDiameterUpDown.Stellen = -1
        Me.LevelDiameterUpDown.Steps = True
        Me.LevelDiameterUpDown.NominalSize = New System.Drawing.Size(80, 20)
        Me.LevelDiameterUpDown.TabIndex = 1205
        Me.LevelDiameterUpDown.Tag = ""
        Me.LevelDiameterUpDown.Unit = Calleza.Unit2.Length
        Me.LevelDiameterUpDown.Visible = False
        '
        'CNC_UD_LVL_Z
        '
        Me.CNC_UD_LVL_Z.Auto = False
        Me.CNC_UD_LVL_Z.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_LVL_Z.ConfigText = ""
        Me.CNC_UD_LVL_Z.Custom_Format = ""
        Me.CNC_UD_LVL_Z.DefaultValue = 1.0R
        Me.CNC_UD_LVL_Z.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_LVL_Z.Inc = -1.0R
        Me.CNC_UD_LVL_Z.Location = New System.Drawing.Point(42, 39)
        Me.CNC_UD_LVL_Z.LayoutKey = "X=2;Y=2"
        Me.CNC_UD_LVL_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_LVL_Z.Max = 100.0R
        Me.CNC_UD_LVL_Z.Min = 0.0R
        Me.CNC_UD_LVL_Z.Name = "CNC_UD_LVL_Z"
        Me.CNC_UD_LVL_Z.Options = "Touchable"
        Me.CNC_UD_LVL_Z.Size = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_Z.SourceText = "CNC_UD_LVL_Z"
        Me.CNC_UD_LVL_Z.Stellen = -1
        Me.CNC_UD_LVL_Z.Steps = True
        Me.CNC_UD_LVL_Z.NominalSize = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_Z.TabIndex = 1200
        Me.CNC_UD_LVL_Z.Tag = ""
        Me.CNC_UD_LVL_Z.Unit = Calleza.Unit2.Length
        Me.CNC_UD_LVL_Z.Visible = False
        '
        'CNC_LBL_AT_D
        '
        Me.CNC_LBL_AT_D.ConfigText = ""
        Me.CNC_LBL_AT_D.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_AT_D.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_AT_D.Location = New System.Drawing.Point(0, 40)
        Me.CNC_LBL_AT_D.LayoutKey = "X=1;Y=2"
        Me.CNC_LBL_AT_D.Name = "CNC_LBL_AT_D"
        Me.CNC_LBL_AT_D.Size = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_AT_D.SourceText = "CNC_UD_AT_D"
        Me.CNC_LBL_AT_D.NominalSize = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_AT_D.TabIndex = 0
        Me.CNC_LBL_AT_D.Tag = ""
        Me.CNC_LBL_AT_D.Text = "Ø Fräser oder Taster:"
        Me.CNC_LBL_AT_D.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_AT_D.Visible = False
        '
        'CNC_LBL_AT_H
        '
        Me.CNC_LBL_AT_H.ConfigText = ""
        Me.CNC_LBL_AT_H.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_AT_H.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_AT_H.Location = New System.Drawing.Point(0, 60)
        Me.CNC_LBL_AT_H.LayoutKey = "X=1;Y=3"
        Me.CNC_LBL_AT_H.Name = "CNC_LBL_AT_H"
        Me.CNC_LBL_AT_H.Size = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_AT_H.SourceText = "CNC_UD_AT_H"
        Me.CNC_LBL_AT_H.NominalSize = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_AT_H.TabIndex = 0
        Me.CNC_LBL_AT_H.Tag = ""
        Me.CNC_LBL_AT_H.Text = "Hilfsmitteldicke:"
        Me.CNC_LBL_AT_H.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_AT_H.Visible = False
        '
        'CNC_LBL_Tasttiefe
        '
        Me.CNC_LBL_Tasttiefe.ConfigText = ""
        Me.CNC_LBL_Tasttiefe.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Tasttiefe.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Tasttiefe.Location = New System.Drawing.Point(0, 80)
        Me.CNC_LBL_Tasttiefe.LayoutKey = "X=1;Y=4"
        Me.CNC_LBL_Tasttiefe.Name = "CNC_LBL_Tasttiefe"
        Me.CNC_LBL_Tasttiefe.Size = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Tasttiefe.SourceText = "CNC_UD_Tasttiefe"
        Me.CNC_LBL_Tasttiefe.NominalSize = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Tasttiefe.TabIndex = 3
        Me.CNC_LBL_Tasttiefe.Tag = ""
        Me.CNC_LBL_Tasttiefe.Text = "Tasttiefe:"
        Me.CNC_LBL_Tasttiefe.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_Tasttiefe.Visible = False
        '
        'CNC_LBL_Raster
        '
        Me.CNC_LBL_Raster.ConfigText = ""
        Me.CNC_LBL_Raster.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Raster.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Raster.Location = New System.Drawing.Point(0, 100)
        Me.CNC_LBL_Raster.LayoutKey = "X=1;Y=5"
        Me.CNC_LBL_Raster.Name = "CNC_LBL_Raster"
        Me.CNC_LBL_Raster.Size = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Raster.SourceText = "CNC_UD_Grid"
        Me.CNC_LBL_Raster.NominalSize = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Raster.TabIndex = 4
        Me.CNC_LBL_Raster.Tag = ""
        Me.CNC_LBL_Raster.Text = "Raster:"
        Me.CNC_LBL_Raster.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_Raster.Visible = False
        '
        'CNC_LBL_Rückzug
        '
        Me.CNC_LBL_Rückzug.ConfigText = ""
        Me.CNC_LBL_Rückzug.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Rückzug.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Rückzug.Location = New System.Drawing.Point(0, 120)
        Me.CNC_LBL_Rückzug.LayoutKey = "X=1;Y=6"
        Me.CNC_LBL_Rückzug.Name = "CNC_LBL_Rückzug"
        Me.CNC_LBL_Rückzug.Size = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Rückzug.SourceText = "CNC_UD_Retract"
        Me.CNC_LBL_Rückzug.NominalSize = New System.Drawing.Size(60, 20)
        Me.CNC_LBL_Rückzug.TabIndex = 5
        Me.CNC_LBL_Rückzug.Tag = ""
        Me.CNC_LBL_Rückzug.Text = "Rückzugshöhe:"
        Me.CNC_LBL_Rückzug.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_Rückzug.Visible = False
        '
        'CNC_PNL_AT
        '
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_CT_AT_Info)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_UD_AT_D)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_Rückzug)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_UD_AT_H)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_Raster)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_UD_Tasttiefe)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_Tasttiefe)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_UD_Grid)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_AT_H)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_UD_Retract)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_AT_D)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_BTN_AT_P)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_BTN_Autotouch_XYZ)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_BTN_Autotouch_XYZA)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_BTN_Scan)
        Me.CNC_PNL_AT.Controls.Add(Me.CNC_LBL_AT_Title)
        Me.CNC_PNL_AT.Location = New System.Drawing.Point(612, 60)
        Me.CNC_PNL_AT.LayoutKey = ""
        Me.CNC_PNL_AT.Name = "CNC_PNL_AT"
        Me.CNC_PNL_AT.Size = New System.Drawing.Size(160, 480)
        Me.CNC_PNL_AT.TabIndex = 0
        Me.CNC_PNL_AT.Visible = False
        '
        'CNC_PNL_AT_XYZ
        '
        Me.CNC_PNL_AT_XYZ.Controls.Add(Me.CNC_BTN_AT_X2)
        Me.CNC_PNL_AT_XYZ.Controls.Add(Me.CNC_BTN_AT_X1)
        Me.CNC_PNL_AT_XYZ.Controls.Add(Me.CNC_BTN_AT_Y2)
        Me.CNC_PNL_AT_XYZ.Controls.Add(Me.CNC_BTN_AT_Y1)
        Me.CNC_PNL_AT_XYZ.Controls.Add(Me.CNC_BTN_AT_Z)
        Me.CNC_PNL_AT_XYZ.Location = New System.Drawing.Point(778, 60)
        Me.CNC_PNL_AT_XYZ.LayoutKey = ""
        Me.CNC_PNL_AT_XYZ.Name = "CNC_PNL_AT_XYZ"
        Me.CNC_PNL_AT_XYZ.Size = New System.Drawing.Size(180, 180)
        Me.CNC_PNL_AT_XYZ.TabIndex = 7
        Me.CNC_PNL_AT_XYZ.Visible = False
        '
        'CNC_PNL_TLM
        '
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_LST_TLM_Missing)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_LBL_Tool_2)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_LST_TLM_Sockets)
        Me.CNC_PNL_TLM.Controls.Add(Me.ToolList)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_BTN_Load_Spindle)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_BTN_Unload_Spindle)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_LBL_Tool_1)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_BTN_ATC_Measure)
        Me.CNC_PNL_TLM.Controls.Add(Me.CNC_LBL_TLM)
        Me.CNC_PNL_TLM.Location = New System.Drawing.Point(1139, 99)
        Me.CNC_PNL_TLM.LayoutKey = ""
        Me.CNC_PNL_TLM.Name = "CNC_PNL_TLM"
        Me.CNC_PNL_TLM.Size = New System.Drawing.Size(400, 501)
        Me.CNC_PNL_TLM.TabIndex = 8
        Me.CNC_PNL_TLM.Visible = False
        '
        'CNC_LST_TLM_Missing
        '
        Me.CNC_LST_TLM_Missing.AllowDrop = True
        Me.CNC_LST_TLM_Missing.BackColor = System.Drawing.Color.White
        Me.CNC_LST_TLM_Missing.ConfigText = "Missing List"
        Me.CNC_LST_TLM_Missing.ForeColor = System.Drawing.Color.Black
        Me.CNC_LST_TLM_Missing.Has_Header = False
        Me.CNC_LST_TLM_Missing.Leftalign = True
        Me.CNC_LST_TLM_Missing.Linecount = 10
        Me.CNC_LST_TLM_Missing.Location = New System.Drawing.Point(0, 220)
        Me.CNC_LST_TLM_Missing.LayoutKey = "X=1;Y=5;FWD"
        Me.CNC_LST_TLM_Missing.Name = "CNC_LST_TLM_Missing"
        Me.CNC_LST_TLM_Missing.Options = ""
        Me.CNC_LST_TLM_Missing.Size = New System.Drawing.Size(200, 100)
        Me.CNC_LST_TLM_Missing.SourceText = "CNC_LST_TLM_Missing"
        Me.CNC_LST_TLM_Missing.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_LST_TLM_Missing.TabIndex = 20
        Me.CNC_LST_TLM_Missing.Tag = ""
        Me.CNC_LST_TLM_Missing.Visible = False
        '
        'CNC_LBL_Tool_2
        '
        Me.CNC_LBL_Tool_2.BackColor = System.Drawing.Color.Transparent
        Me.CNC_LBL_Tool_2.ConfigText = ""
        Me.CNC_LBL_Tool_2.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Tool_2.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Tool_2.Location = New System.Drawing.Point(0, 80)
        Me.CNC_LBL_Tool_2.LayoutKey = "SCALE=2;X=1;Y=3;L=2"
        Me.CNC_LBL_Tool_2.Name = "CNC_LBL_Tool_2"
        Me.CNC_LBL_Tool_2.Size = New System.Drawing.Size(200, 40)
        Me.CNC_LBL_Tool_2.SourceText = ""
        Me.CNC_LBL_Tool_2.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_LBL_Tool_2.TabIndex = 19
        Me.CNC_LBL_Tool_2.Tag = ""
        Me.CNC_LBL_Tool_2.Text = "T=Tool / <>:"
        Me.CNC_LBL_Tool_2.Visible = False
        '
        'CNC_LST_TLM_Sockets
        '
        Me.CNC_LST_TLM_Sockets.AllowDrop = True
        Me.CNC_LST_TLM_Sockets.BackColor = System.Drawing.Color.White
        Me.CNC_LST_TLM_Sockets.ConfigText = "Socket List"
        Me.CNC_LST_TLM_Sockets.ForeColor = System.Drawing.Color.Black
        Me.CNC_LST_TLM_Sockets.Has_Header = False
        Me.CNC_LST_TLM_Sockets.Leftalign = True
        Me.CNC_LST_TLM_Sockets.Linecount = 10
        Me.CNC_LST_TLM_Sockets.Location = New System.Drawing.Point(0, 120)
        Me.CNC_LST_TLM_Sockets.LayoutKey = "X=1;Y=4;FWD"
        Me.CNC_LST_TLM_Sockets.Name = "CNC_LST_TLM_Sockets"
        Me.CNC_LST_TLM_Sockets.Options = "Touchable"
        Me.CNC_LST_TLM_Sockets.Size = New System.Drawing.Size(200, 100)
        Me.CNC_LST_TLM_Sockets.SourceText = "CNC_LST_TLM_Sockets"
        Me.CNC_LST_TLM_Sockets.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_LST_TLM_Sockets.TabIndex = 12
        Me.CNC_LST_TLM_Sockets.Tag = ""
        Me.CNC_LST_TLM_Sockets.Visible = False
        '
        'ToolList
        '
        Me.ToolList.AllowDrop = True
        Me.ToolList.BackColor = System.Drawing.Color.White
        Me.ToolList.ConfigText = "Tool List"
        Me.ToolList.ForeColor = System.Drawing.Color.Black
        Me.ToolList.Has_Header = False
        Me.ToolList.Leftalign = True
        Me.ToolList.Linecount = 20
        Me.ToolList.Location = New System.Drawing.Point(200, 120)
        Me.ToolList.LayoutKey = "X=2;Y=4;FWD;H=2"
        Me.ToolList.Name = "CNC_LST_TLM"
        Me.ToolList.Options = "Touchable"
        Me.ToolList.Size = New System.Drawing.Size(200, 100)
        Me.ToolList.SourceText = "CNC_LST_TLM"
        Me.ToolList.NominalSize = New System.Drawing.Size(200, 20)
        Me.ToolList.TabIndex = 0
        Me.ToolList.Tag = ""
        Me.ToolList.Visible = False
        '
        'CNC_BTN_Load_Spindle
        '
        Me.CNC_BTN_Load_Spindle.PicSpec = "img_arrow;180"
        Me.CNC_BTN_Load_Spindle.Align = Calleza.Alignment.C
        Me.CNC_BTN_Load_Spindle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Load_Spindle.ConfigText = "ATC LOAD TOOL"
        Me.CNC_BTN_Load_Spindle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Load_Spindle.Location = New System.Drawing.Point(0, 380)
        Me.CNC_BTN_Load_Spindle.LayoutKey = "X=1;Y=7;L=2"
        Me.CNC_BTN_Load_Spindle.Name = "CNC_BTN_Load_Spindle"
        Me.CNC_BTN_Load_Spindle.Size = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_Load_Spindle.SourceText = "CNC_BTN_Load_Spindle"
        Me.CNC_BTN_Load_Spindle.NominalSize = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_Load_Spindle.TabIndex = 15
        Me.CNC_BTN_Load_Spindle.TabStop = False
        Me.CNC_BTN_Load_Spindle.Tag = ""
        Me.CNC_BTN_Load_Spindle.Visible = False
        '
        'CNC_BTN_Unload_Spindle
        '
        Me.CNC_BTN_Unload_Spindle.PicSpec = "img_arrow"
        Me.CNC_BTN_Unload_Spindle.Align = Calleza.Alignment.C
        Me.CNC_BTN_Unload_Spindle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Unload_Spindle.ConfigText = "ATC UNLOAD TOOL"
        Me.CNC_BTN_Unload_Spindle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Unload_Spindle.Location = New System.Drawing.Point(0, 320)
        Me.CNC_BTN_Unload_Spindle.LayoutKey = "X=1;Y=6;L=2"
        Me.CNC_BTN_Unload_Spindle.Name = "CNC_BTN_Unload_Spindle"
        Me.CNC_BTN_Unload_Spindle.Size = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_Unload_Spindle.SourceText = "CNC_BTN_Unload_Spindle"
        Me.CNC_BTN_Unload_Spindle.NominalSize = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_Unload_Spindle.TabIndex = 14
        Me.CNC_BTN_Unload_Spindle.TabStop = False
        Me.CNC_BTN_Unload_Spindle.Tag = ""
        Me.CNC_BTN_Unload_Spindle.Visible = False
        '
        'CNC_LBL_Tool_1
        '
        Me.CNC_LBL_Tool_1.BackColor = System.Drawing.Color.Transparent
        Me.CNC_LBL_Tool_1.ConfigText = ""
        Me.CNC_LBL_Tool_1.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_Tool_1.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_Tool_1.Location = New System.Drawing.Point(0, 40)
        Me.CNC_LBL_Tool_1.LayoutKey = "SCALE=2;X=1;Y=2;L=2;DEBUG"
        Me.CNC_LBL_Tool_1.Name = "CNC_LBL_Tool_1"
        Me.CNC_LBL_Tool_1.Size = New System.Drawing.Size(200, 40)
        Me.CNC_LBL_Tool_1.SourceText = ""
        Me.CNC_LBL_Tool_1.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_LBL_Tool_1.TabIndex = 13
        Me.CNC_LBL_Tool_1.Tag = ""
        Me.CNC_LBL_Tool_1.Text = "T=Tool / <>:"
        Me.CNC_LBL_Tool_1.Visible = False
        '
        'CNC_BTN_ATC_Measure
        '
        Me.CNC_BTN_ATC_Measure.PicSpec = "Tool_Measure"
        Me.CNC_BTN_ATC_Measure.Align = Calleza.Alignment.C
        Me.CNC_BTN_ATC_Measure.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_ATC_Measure.ConfigText = "Tool Measure ATC"
        Me.CNC_BTN_ATC_Measure.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_ATC_Measure.Location = New System.Drawing.Point(0, 440)
        Me.CNC_BTN_ATC_Measure.LayoutKey = "X=1;Y=8;L=2"
        Me.CNC_BTN_ATC_Measure.Name = "CNC_BTN_ATC_Measure"
        Me.CNC_BTN_ATC_Measure.Size = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_ATC_Measure.SourceText = "CNC_BTN_ATC_Measure"
        Me.CNC_BTN_ATC_Measure.NominalSize = New System.Drawing.Size(200, 60)
        Me.CNC_BTN_ATC_Measure.TabIndex = 11
        Me.CNC_BTN_ATC_Measure.TabStop = False
        Me.CNC_BTN_ATC_Measure.Tag = ""
        Me.CNC_BTN_ATC_Measure.Visible = False
        '
        'CNC_LBL_TLM
        '
        Me.CNC_LBL_TLM.BackColor = System.Drawing.Color.Transparent
        Me.CNC_LBL_TLM.ConfigText = ""
        Me.CNC_LBL_TLM.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_TLM.ForeColor = System.Drawing.Color.White
        Me.CNC_LBL_TLM.Location = New System.Drawing.Point(0, 0)
        Me.CNC_LBL_TLM.LayoutKey = "SCALE=2;X=1;Y=1;L=2"
        Me.CNC_LBL_TLM.Name = "CNC_LBL_TLM"
        Me.CNC_LBL_TLM.Size = New System.Drawing.Size(200, 40)
        Me.CNC_LBL_TLM.SourceText = "CNC_LBL_TLM"
        Me.CNC_LBL_TLM.NominalSize = New System.Drawing.Size(200, 20)
        Me.CNC_LBL_TLM.TabIndex = 1
        Me.CNC_LBL_TLM.Tag = ""
        Me.CNC_LBL_TLM.Text = "Werkzeugverwaltung:"
        Me.CNC_LBL_TLM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CNC_LBL_TLM.Visible = False
        '
        'CNC_BTN_LVL_R
        '
        Me.CNC_BTN_LVL_R.PicSpec = "Planen_Rect;Pause"
        Me.CNC_BTN_LVL_R.Align = Calleza.Alignment.C
        Me.CNC_BTN_LVL_R.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_LVL_R.ConfigText = "LVL R"
        Me.CNC_BTN_LVL_R.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_LVL_R.Location = New System.Drawing.Point(0, 200)
        Me.CNC_BTN_LVL_R.LayoutKey = "X=1;Y=9;L=2"
        Me.CNC_BTN_LVL_R.Name = "CNC_BTN_LVL_R"
        Me.CNC_BTN_LVL_R.Size = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_R.SourceText = "CNC_BTN_LVL_R"
        Me.CNC_BTN_LVL_R.NominalSize = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_R.TabIndex = 9
        Me.CNC_BTN_LVL_R.TabStop = False
        Me.CNC_BTN_LVL_R.Tag = ""
        Me.CNC_BTN_LVL_R.Visible = False
        '
        'CNC_LBL_LVL_Z
        '
        Me.CNC_LBL_LVL_Z.ConfigText = ""
        Me.CNC_LBL_LVL_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_Z.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_Z.Location = New System.Drawing.Point(0, 40)
        Me.CNC_LBL_LVL_Z.LayoutKey = "X=1;Y=2"
        Me.CNC_LBL_LVL_Z.Name = "CNC_LBL_LVL_Z"
        Me.CNC_LBL_LVL_Z.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_Z.SourceText = "CNC_UD_LVL_Z"
        Me.CNC_LBL_LVL_Z.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_Z.TabIndex = 12
        Me.CNC_LBL_LVL_Z.Tag = ""
        Me.CNC_LBL_LVL_Z.Text = "Tiefe:"
        Me.CNC_LBL_LVL_Z.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_Z.Visible = False
        '
        'CNC_LBL_LVL_D
        '
        Me.CNC_LBL_LVL_D.ConfigText = ""
        Me.CNC_LBL_LVL_D.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_D.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_D.Location = New System.Drawing.Point(0, 260)
        Me.CNC_LBL_LVL_D.LayoutKey = "X=1;Y=11"
        Me.CNC_LBL_LVL_D.Name = "CNC_LBL_LVL_D"
        Me.CNC_LBL_LVL_D.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_D.SourceText = "CNC_UD_LVL_D"
        Me.CNC_LBL_LVL_D.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_D.TabIndex = 11
        Me.CNC_LBL_LVL_D.Tag = ""
        Me.CNC_LBL_LVL_D.Text = "Durchmesser:"
        Me.CNC_LBL_LVL_D.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_D.Visible = False
        '
        'CNC_LBL_LVL_Y
        '
        Me.CNC_LBL_LVL_Y.ConfigText = ""
        Me.CNC_LBL_LVL_Y.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_Y.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_Y.Location = New System.Drawing.Point(0, 180)
        Me.CNC_LBL_LVL_Y.LayoutKey = "X=1;Y=8"
        Me.CNC_LBL_LVL_Y.Name = "CNC_LBL_LVL_Y"
        Me.CNC_LBL_LVL_Y.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_Y.SourceText = "CNC_UD_LVL_Y"
        Me.CNC_LBL_LVL_Y.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_Y.TabIndex = 10
        Me.CNC_LBL_LVL_Y.Tag = ""
        Me.CNC_LBL_LVL_Y.Text = "Länge (Y):"
        Me.CNC_LBL_LVL_Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_Y.Visible = False
        '
        'CNC_LBL_LVL_X
        '
        Me.CNC_LBL_LVL_X.ConfigText = ""
        Me.CNC_LBL_LVL_X.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_X.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_X.Location = New System.Drawing.Point(0, 160)
        Me.CNC_LBL_LVL_X.LayoutKey = "X=1;Y=7"
        Me.CNC_LBL_LVL_X.Name = "CNC_LBL_LVL_X"
        Me.CNC_LBL_LVL_X.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_X.SourceText = "CNC_UD_LVL_X"
        Me.CNC_LBL_LVL_X.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_X.TabIndex = 9
        Me.CNC_LBL_LVL_X.Tag = ""
        Me.CNC_LBL_LVL_X.Text = "Breite (X):"
        Me.CNC_LBL_LVL_X.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_X.Visible = False
        '
        'CNC_pnl_Planen
        '
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_BTN_LVL_LP)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_BTN_LVL_Add_Point)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_XY)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_UD_LVL_XY)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_DPP)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_UD_LVL_DPP)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_BTN_LVL_C)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_BTN_LVL_R)
        Me.CNC_pnl_Planen.Controls.Add(Me.LevelXUpDown)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_Z)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_UD_LVL_Z)
        Me.CNC_pnl_Planen.Controls.Add(Me.LevelDiameterUpDown)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_D)
        Me.CNC_pnl_Planen.Controls.Add(Me.LevelYUpDown)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_Y)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL_X)
        Me.CNC_pnl_Planen.Controls.Add(Me.CNC_LBL_LVL)
        Me.CNC_pnl_Planen.Location = New System.Drawing.Point(300, 280)
        Me.CNC_pnl_Planen.LayoutKey = ""
        Me.CNC_pnl_Planen.Name = "CNC_pnl_Planen"
        Me.CNC_pnl_Planen.Size = New System.Drawing.Size(120, 402)
        Me.CNC_pnl_Planen.TabIndex = 0
        Me.CNC_pnl_Planen.Visible = False
        '
        'CNC_BTN_LVL_LP
        '
        Me.CNC_BTN_LVL_LP.PicSpec = ""
        Me.CNC_BTN_LVL_LP.Align = Calleza.Alignment.C
        Me.CNC_BTN_LVL_LP.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_LVL_LP.ConfigText = "LVL LP"
        Me.CNC_BTN_LVL_LP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_LVL_LP.Location = New System.Drawing.Point(0, 340)
        Me.CNC_BTN_LVL_LP.LayoutKey = "X=1;Y=13;L=2"
        Me.CNC_BTN_LVL_LP.Name = "CNC_BTN_LVL_LP"
        Me.CNC_BTN_LVL_LP.Size = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_LP.SourceText = "CNC_BTN_LVL_LP"
        Me.CNC_BTN_LVL_LP.NominalSize = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_LP.TabIndex = 20
        Me.CNC_BTN_LVL_LP.TabStop = False
        Me.CNC_BTN_LVL_LP.Tag = ""
        Me.CNC_BTN_LVL_LP.Visible = False
        '
        'CNC_BTN_LVL_Add_Point
        '
        Me.CNC_BTN_LVL_Add_Point.PicSpec = "Plus"
        Me.CNC_BTN_LVL_Add_Point.Align = Calleza.Alignment.C
        Me.CNC_BTN_LVL_Add_Point.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_LVL_Add_Point.ConfigText = "AT_P"
        Me.CNC_BTN_LVL_Add_Point.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_LVL_Add_Point.Location = New System.Drawing.Point(0, 100)
        Me.CNC_BTN_LVL_Add_Point.LayoutKey = "X=1;Y=5;L=2"
        Me.CNC_BTN_LVL_Add_Point.Name = "CNC_BTN_LVL_Add_Point"
        Me.CNC_BTN_LVL_Add_Point.Size = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_Add_Point.SourceText = "CNC_BTN_LVL_Add_Point"
        Me.CNC_BTN_LVL_Add_Point.NominalSize = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_Add_Point.TabIndex = 18
        Me.CNC_BTN_LVL_Add_Point.TabStop = False
        Me.CNC_BTN_LVL_Add_Point.Tag = ""
        Me.CNC_BTN_LVL_Add_Point.Visible = False
        '
        'CNC_LBL_LVL_XY
        '
        Me.CNC_LBL_LVL_XY.ConfigText = ""
        Me.CNC_LBL_LVL_XY.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_XY.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_XY.Location = New System.Drawing.Point(0, 80)
        Me.CNC_LBL_LVL_XY.LayoutKey = "X=1;Y=4"
        Me.CNC_LBL_LVL_XY.Name = "CNC_LBL_LVL_XY"
        Me.CNC_LBL_LVL_XY.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_XY.SourceText = "CNC_UD_LVL_XY"
        Me.CNC_LBL_LVL_XY.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_XY.TabIndex = 17
        Me.CNC_LBL_LVL_XY.Tag = ""
        Me.CNC_LBL_LVL_XY.Text = "XY+:"
        Me.CNC_LBL_LVL_XY.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_XY.Visible = False
        '
        'CNC_UD_LVL_XY
        '
        Me.CNC_UD_LVL_XY.Auto = False
        Me.CNC_UD_LVL_XY.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_LVL_XY.ConfigText = ""
        Me.CNC_UD_LVL_XY.Custom_Format = ""
        Me.CNC_UD_LVL_XY.DefaultValue = 5.0R
        Me.CNC_UD_LVL_XY.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_LVL_XY.Inc = -1.0R
        Me.CNC_UD_LVL_XY.Location = New System.Drawing.Point(42, 79)
        Me.CNC_UD_LVL_XY.LayoutKey = "X=2;Y=4"
        Me.CNC_UD_LVL_XY.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_LVL_XY.Max = 100.0R
        Me.CNC_UD_LVL_XY.Min = 0.1R
        Me.CNC_UD_LVL_XY.Name = "CNC_UD_LVL_XY"
        Me.CNC_UD_LVL_XY.Options = "Touchable"
        Me.CNC_UD_LVL_XY.Size = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_XY.SourceText = "CNC_UD_LVL_XY"
        Me.CNC_UD_LVL_XY.Stellen = -1
        Me.CNC_UD_LVL_XY.Steps = True
        Me.CNC_UD_LVL_XY.NominalSize = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_XY.TabIndex = 1202
        Me.CNC_UD_LVL_XY.Tag = ""
        Me.CNC_UD_LVL_XY.Unit = Calleza.Unit2.Length
        Me.CNC_UD_LVL_XY.Visible = False
        '
        'CNC_LBL_LVL_DPP
        '
        Me.CNC_LBL_LVL_DPP.ConfigText = ""
        Me.CNC_LBL_LVL_DPP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL_DPP.ForeColor = System.Drawing.Color.Black
        Me.CNC_LBL_LVL_DPP.Location = New System.Drawing.Point(0, 60)
        Me.CNC_LBL_LVL_DPP.LayoutKey = "X=1;Y=3"
        Me.CNC_LBL_LVL_DPP.Name = "CNC_LBL_LVL_DPP"
        Me.CNC_LBL_LVL_DPP.Size = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_DPP.SourceText = "CNC_UD_LVL_DPP"
        Me.CNC_LBL_LVL_DPP.NominalSize = New System.Drawing.Size(40, 20)
        Me.CNC_LBL_LVL_DPP.TabIndex = 15
        Me.CNC_LBL_LVL_DPP.Tag = ""
        Me.CNC_LBL_LVL_DPP.Text = "Z+:"
        Me.CNC_LBL_LVL_DPP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CNC_LBL_LVL_DPP.Visible = False
        '
        'CNC_UD_LVL_DPP
        '
        Me.CNC_UD_LVL_DPP.Auto = False
        Me.CNC_UD_LVL_DPP.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_UD_LVL_DPP.ConfigText = ""
        Me.CNC_UD_LVL_DPP.Custom_Format = ""
        Me.CNC_UD_LVL_DPP.DefaultValue = 0.1R
        Me.CNC_UD_LVL_DPP.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_UD_LVL_DPP.Inc = -1.0R
        Me.CNC_UD_LVL_DPP.Location = New System.Drawing.Point(42, 59)
        Me.CNC_UD_LVL_DPP.LayoutKey = "X=2;Y=3"
        Me.CNC_UD_LVL_DPP.Margin = New System.Windows.Forms.Padding(5)
        Me.CNC_UD_LVL_DPP.Max = 100.0R
        Me.CNC_UD_LVL_DPP.Min = 0.01R
        Me.CNC_UD_LVL_DPP.Name = "CNC_UD_LVL_DPP"
        Me.CNC_UD_LVL_DPP.Options = "Touchable"
        Me.CNC_UD_LVL_DPP.Size = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_DPP.SourceText = "CNC_UD_LVL_DPP"
        Me.CNC_UD_LVL_DPP.Stellen = -1
        Me.CNC_UD_LVL_DPP.Steps = True
        Me.CNC_UD_LVL_DPP.NominalSize = New System.Drawing.Size(80, 20)
        Me.CNC_UD_LVL_DPP.TabIndex = 1201
        Me.CNC_UD_LVL_DPP.Tag = ""
        Me.CNC_UD_LVL_DPP.Unit = Calleza.Unit2.Length
        Me.CNC_UD_LVL_DPP.Visible = False
        '
        'CNC_BTN_LVL_C
        '
        Me.CNC_BTN_LVL_C.PicSpec = "Planen_Circ;Pause"
        Me.CNC_BTN_LVL_C.Align = Calleza.Alignment.C
        Me.CNC_BTN_LVL_C.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_LVL_C.ConfigText = "LVL C"
        Me.CNC_BTN_LVL_C.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_LVL_C.Location = New System.Drawing.Point(0, 280)
        Me.CNC_BTN_LVL_C.LayoutKey = "X=1;Y=12;L=2"
        Me.CNC_BTN_LVL_C.Name = "CNC_BTN_LVL_C"
        Me.CNC_BTN_LVL_C.Size = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_C.SourceText = "CNC_BTN_LVL_C"
        Me.CNC_BTN_LVL_C.NominalSize = New System.Drawing.Size(120, 60)
        Me.CNC_BTN_LVL_C.TabIndex = 13
        Me.CNC_BTN_LVL_C.TabStop = False
        Me.CNC_BTN_LVL_C.Tag = ""
        Me.CNC_BTN_LVL_C.Visible = False
        '
        'CNC_LBL_LVL
        '
        Me.CNC_LBL_LVL.BackColor = System.Drawing.Color.Transparent
        Me.CNC_LBL_LVL.ConfigText = ""
        Me.CNC_LBL_LVL.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_LBL_LVL.ForeColor = System.Drawing.Color.White
        Me.CNC_LBL_LVL.Location = New System.Drawing.Point(0, 0)
        Me.CNC_LBL_LVL.LayoutKey = "Scale=2;X=1;Y=1;L=2"
        Me.CNC_LBL_LVL.Name = "CNC_LBL_LVL"
        Me.CNC_LBL_LVL.Size = New System.Drawing.Size(120, 40)
        Me.CNC_LBL_LVL.SourceText = "CNC_LBL_LVL"
        Me.CNC_LBL_LVL.NominalSize = New System.Drawing.Size(120, 20)
        Me.CNC_LBL_LVL.TabIndex = 19
        Me.CNC_LBL_LVL.Tag = ""
        Me.CNC_LBL_LVL.Text = "Planfräsen:"
        Me.CNC_LBL_LVL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CNC_LBL_LVL.Visible = False
        '
        'CNC_BTN_LVL
        '
        Me.CNC_BTN_LVL.PicSpec = "Planen"
        Me.CNC_BTN_LVL.Align = Calleza.Alignment.C
        Me.CNC_BTN_LVL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_LVL.ConfigText = "LVL"
        Me.CNC_BTN_LVL.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_LVL.Location = New System.Drawing.Point(1035, 180)
        Me.CNC_BTN_LVL.LayoutKey = ""
        Me.CNC_BTN_LVL.Name = "CNC_BTN_LVL"
        Me.CNC_BTN_LVL.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_LVL.SourceText = "CNC_BTN_LVL"
        Me.CNC_BTN_LVL.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_LVL.TabIndex = 10
        Me.CNC_BTN_LVL.TabStop = False
        Me.CNC_BTN_LVL.Tag = ""
        Me.CNC_BTN_LVL.Visible = False
        '
        'CNC_BTN_Setup
        '
        Me.CNC_BTN_Setup.PicSpec = "Edit"
        Me.CNC_BTN_Setup.Align = Calleza.Alignment.C
        Me.CNC_BTN_Setup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Setup.ConfigText = "Setup"
        Me.CNC_BTN_Setup.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Setup.Location = New System.Drawing.Point(1035, 540)
        Me.CNC_BTN_Setup.LayoutKey = ""
        Me.CNC_BTN_Setup.Name = "CNC_BTN_Setup"
        Me.CNC_BTN_Setup.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Setup.SourceText = "CNC_BTN_Setup"
        Me.CNC_BTN_Setup.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Setup.TabIndex = 11
        Me.CNC_BTN_Setup.TabStop = False
        Me.CNC_BTN_Setup.Tag = ""
        Me.CNC_BTN_Setup.Visible = False
        '
        'CNC_PIC_Stop
        '
        Me.CNC_PIC_Stop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_PIC_Stop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.[Center]
        Me.CNC_PIC_Stop.ConfigText = ""
        Me.CNC_PIC_Stop.Location = New System.Drawing.Point(320, 0)
        Me.CNC_PIC_Stop.LayoutKey = ""
        Me.CNC_PIC_Stop.Name = "CNC_PIC_Stop"
        Me.CNC_PIC_Stop.Size = New System.Drawing.Size(20, 20)
        Me.CNC_PIC_Stop.SourceText = ""
        Me.CNC_PIC_Stop.NominalSize = New System.Drawing.Size(1, 1)
        Me.CNC_PIC_Stop.TabIndex = 12
        Me.CNC_PIC_Stop.TabStop = False
        Me.CNC_PIC_Stop.Visible = False
        '
        'CNC_BTN_AT_IS
        '
        Me.CNC_BTN_AT_IS.PicSpec = "AT_IS"
        Me.CNC_BTN_AT_IS.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_IS.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_IS.ConfigText = "AT_IS"
        Me.CNC_BTN_AT_IS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_IS.Location = New System.Drawing.Point(972, 192)
        Me.CNC_BTN_AT_IS.LayoutKey = ""
        Me.CNC_BTN_AT_IS.Name = "CNC_BTN_AT_IS"
        Me.CNC_BTN_AT_IS.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_IS.SourceText = "CNC_BTN_AT_IS"
        Me.CNC_BTN_AT_IS.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_IS.TabIndex = 1102
        Me.CNC_BTN_AT_IS.TabStop = False
        Me.CNC_BTN_AT_IS.Tag = ""
        Me.CNC_BTN_AT_IS.Visible = False
        '
        'CNC_BTN_AT_DC
        '
        Me.CNC_BTN_AT_DC.PicSpec = "AT_DC"
        Me.CNC_BTN_AT_DC.Align = Calleza.Alignment.C
        Me.CNC_BTN_AT_DC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_AT_DC.ConfigText = "AT_DC"
        Me.CNC_BTN_AT_DC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_AT_DC.Location = New System.Drawing.Point(972, 432)
        Me.CNC_BTN_AT_DC.LayoutKey = ""
        Me.CNC_BTN_AT_DC.Name = "CNC_BTN_AT_DC"
        Me.CNC_BTN_AT_DC.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_DC.SourceText = "CNC_BTN_AT_DC"
        Me.CNC_BTN_AT_DC.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_AT_DC.TabIndex = 1103
        Me.CNC_BTN_AT_DC.TabStop = False
        Me.CNC_BTN_AT_DC.Tag = ""
        Me.CNC_BTN_AT_DC.Visible = False
        '
        'CNC_BTN_Touch
        '
        Me.CNC_BTN_Touch.PicSpec = "Hand"
        Me.CNC_BTN_Touch.Align = Calleza.Alignment.C
        Me.CNC_BTN_Touch.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_BTN_Touch.ConfigText = "Touch"
        Me.CNC_BTN_Touch.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_BTN_Touch.Location = New System.Drawing.Point(1035, 600)
        Me.CNC_BTN_Touch.LayoutKey = ""
        Me.CNC_BTN_Touch.Name = "CNC_BTN_Touch"
        Me.CNC_BTN_Touch.Size = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Touch.SourceText = "CNC_BTN_Touch"
        Me.CNC_BTN_Touch.NominalSize = New System.Drawing.Size(60, 60)
        Me.CNC_BTN_Touch.TabIndex = 1104
        Me.CNC_BTN_Touch.TabStop = False
        Me.CNC_BTN_Touch.Tag = ""
        Me.CNC_BTN_Touch.Visible = False
        '
        'CNC_SLD_MMS
        '
        Me.CNC_SLD_MMS.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CNC_SLD_MMS.ConfigText = "MMS OVR"
        Me.CNC_SLD_MMS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CNC_SLD_MMS.Location = New System.Drawing.Point(0, 400)
        Me.CNC_SLD_MMS.LayoutKey = "SCALE=4"
        Me.CNC_SLD_MMS.Max = 400.0R
        Me.CNC_SLD_MMS.Min = 25.0R
        Me.CNC_SLD_MMS.Name = "CNC_SLD_MMS"
        Me.CNC_SLD_MMS.Size = New System.Drawing.Size(285, 20)
        Me.CNC_SLD_MMS.SourceText = "CNC_SLD_MMS"
        Me.CNC_SLD_MMS.NominalSize = New System.Drawing.Size(285, 20)
        Me.CNC_SLD_MMS.TabIndex = 1105
        Me.CNC_SLD_MMS.TabStop = False
        Me.CNC_SLD_MMS.Tag = ""
        Me.CNC_SLD_MMS.Visible = False
        '
        'CncDialog
        '
        Me.AllowDrop = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1585, 962)
        Me.Controls.Add(Me.CNC_SLD_MMS)
        Me.Controls.Add(Me.CNC_BTN_Touch)
        Me.Controls.Add(Me.CNC_BTN_AT_DC)
        Me.Controls.Add(Me.CNC_BTN_AT_IS)
        Me.Controls.Add(Me.CNC_PIC_Stop)
        Me.Controls.Add(Me.CNC_BTN_Setup)
        Me.Controls.Add(Me.CNC_BTN_LVL)
        Me.Controls.Add(Me.CNC_pnl_Planen)
        Me.Controls.Add(Me.CNC_PNL_TLM)
        Me.Controls.Add(Me.CNC_PNL_AT_XYZ)
        Me.Controls.Add(Me.CNC_PNL_AT)
        Me.Controls.Add(Me.CNC_EDT_CMD)
        Me.Controls.Add(Me.CNC_SLD_S)
        Me.Controls.Add(Me.CNC_SLD_F)
        Me.Controls.Add(Me.CNC_PIC_MM)
        Me.Controls.Add(Me.CNC_EDT_Pos_X)
        Me.Controls.Add(Me.CNC_EDT_Pos_Y)
        Me.Controls.Add(Me.CNC_EDT_Pos_Z)
        Me.Controls.Add(Me.CNC_LBL_Pos_X)
        Me.Controls.Add(Me.CNC_LBL_Pos_Y)
        Me.Controls.Add(Me.CNC_LBL_Pos_Z)
        Me.Controls.Add(Me.CNC_BTN_Spindle)
        Me.Controls.Add(Me.CNC_BTN_TLM)
        Me.Controls.Add(Me.CNC_LBL_S)
        Me.Controls.Add(Me.CNC_LBL_F)
        Me.Controls.Add(Me.CNC_EDT_F)
        Me.Controls.Add(Me.CNC_EDT_S)
        Me.Controls.Add(Me.CNC_BTN_AT_Auto)
        Me.Controls.Add(Me.CNC_BTN_AT_CC)
        Me.Controls.Add(Me.CNC_BTN_AT_CRA)
        Me.Controls.Add(Me.CNC_BTN_AT_CR)
        Me.Controls.Add(Me.CNC_BTN_AT_EA)
        Me.Controls.Add(Me.CNC_BTN_AT_XYZ)
        Me.Controls.Add(Me.CNC_BTN_Längensensor)
        Me.Controls.Add(Me.CNC_BTN_Surfacescan)
        Me.Controls.Add(Me.CNC_BTN_Home)
        Me.Controls.Add(Me.CNC_BTN_Schleppmesser)
        Me.Controls.Add(Me.CNC_BTN_Play)
        Me.Controls.Add(Me.CNC_BTN_AT)
        Me.Controls.Add(Me.CNC_BTN_Webcam)
        Me.Controls.Add(Me.CNC_BTN_CNC)
        Me.Controls.Add(Me.CNC_BTN_Keyboard)
        Me.Controls.Add(Me.CNC_BTN_Open)
        Me.Controls.Add(Me.CNC_LST_Code)
        Me.Controls.Add(Me.CNC_Anzeige)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(1000, 680)
        Me.Name = "dlg_CNC"
        Me.ShowInTaskbar = True
        Me.Text = "CNC Steuerung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.CNC_BTN_Play, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_PIC_MM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_Anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Längensensor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Surfacescan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Schleppmesser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Home, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Keyboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Spindle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_CNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_SLD_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_SLD_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_Y1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_Y2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_X2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_X1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Webcam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_XYZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_EA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_CR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_CRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_Auto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Autotouch_XYZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Autotouch_XYZA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Scan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_TLM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CNC_PNL_AT.ResumeLayout(False)
        Me.CNC_PNL_AT_XYZ.ResumeLayout(False)
        Me.CNC_PNL_TLM.ResumeLayout(False)
        CType(Me.CNC_BTN_Load_Spindle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Unload_Spindle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_ATC_Measure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_LVL_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CNC_pnl_Planen.ResumeLayout(False)
        CType(Me.CNC_BTN_LVL_LP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_LVL_Add_Point, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_LVL_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_LVL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Setup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_PIC_Stop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_IS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_AT_DC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_BTN_Touch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CNC_SLD_MMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
