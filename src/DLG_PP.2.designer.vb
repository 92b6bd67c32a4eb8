Namespace Calleza
Partial Class DLG_PP
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
		Me.PP_BTN_OK_1 = New ImageButton()
		Me.PP_LBL_Ext_PP = New InfoLabel()
		Me.PP_LBL_Extension = New InfoLabel()
		Me.PP_BTN_Save = New ImageButton()
		Me.PP_LBL_L_CNC = New InfoLabel()
		Me.PP_BTN_Open = New ImageButton()
		Me.PP_LBL_F_CNC = New InfoLabel()
		Me.PP_EDT_Ext_PP = New EditField()
		Me.PP_CT_Preset = New ConsoleTextBox()
		Me.PP_LST_F_CNC = New DropDown()
		Me.PP_LST_Presets = New EntryList()
		Me.PP_LST_L_CNC = New DropDown()
		Me.PP_CHK_Z_Invert = New ImageCheckBox()
		Me.PP_EDT_Extension = New EditField()
		Me.PP_CHK_IJ_Relative = New ImageCheckBox()
		Me.PP_CHK_Use_Arcs = New ImageCheckBox()
		Me.PP_BTN_OK_5 = New ImageButton()
		Me.PP_LBL_Special_Formatter = New InfoLabel()
		Me.PP_LBL_Line_End = New InfoLabel()
		Me.PP_LBL_Decimal = New InfoLabel()
		Me.PP_LBL_Encoder = New InfoLabel()
		Me.PP_LST_Special_Formatter = New DropDown()
		Me.PP_LST_Encoder = New DropDown()
		Me.PP_EDT_Char_Replace = New EditField()
		Me.PP_LBL_Char_Replace = New InfoLabel()
		Me.PP_EDT_Line_End = New EditField()
		Me.PP_EDT_Decimal = New EditField()
		Me.PP_EDT_Delimiter = New EditField()
		Me.PP_LBL_Delimiter = New InfoLabel()
		Me.PP_TAB = New Global.TabControl()
		Me.PP_PNL_Presets = New PanelControl()
		Me.PP_PNL_Texts = New PanelControl()
		Me.PP_CHK_Laser_A_UP = New ImageCheckBox()
		Me.PP_CHK_Laser_B_UP = New ImageCheckBox()
		Me.PP_CHK_Laser_A_DN = New ImageCheckBox()
		Me.PP_CHK_Laser_B_DN = New ImageCheckBox()
		Me.PP_BTN_OK_2 = New ImageButton()
		Me.PP_LBL_Prog_Start = New InfoLabel()
		Me.PP_LBL_Tool_Change = New InfoLabel()
		Me.PP_LBL_Laser_B_UP = New InfoLabel()
		Me.PP_LBL_Operation_Start = New InfoLabel()
		Me.PP_LBL_Laser_A_UP = New InfoLabel()
		Me.PP_LBL_Prog_End = New InfoLabel()
		Me.PP_LBL_Laser_B_DN = New InfoLabel()
		Me.PP_EDT_Prog_Start = New EditField()
		Me.PP_LBL_Laser_A_DN = New InfoLabel()
		Me.PP_EDT_Prog_End = New EditField()
		Me.PP_EDT_Laser_A_DN = New EditField()
		Me.PP_EDT_Laser_B_UP = New EditField()
		Me.PP_EDT_Laser_B_DN = New EditField()
		Me.PP_EDT_Operation_Start = New EditField()
		Me.PP_EDT_Tool_Change = New EditField()
		Me.PP_EDT_Laser_A_UP = New EditField()
		Me.PP_PNL_Values = New PanelControl()
		Me.PP_BTN_OK_3 = New ImageButton()
		Me.lbl_X = New InfoLabel()
		Me.PP_LBL_F_G00Z = New InfoLabel()
		Me.lbl_Y = New InfoLabel()
		Me.PP_EDT_F_G00Z = New EditField()
		Me.lbl_Z = New InfoLabel()
		Me.PP_EDT_F_G00 = New EditField()
		Me.lbl_I = New InfoLabel()
		Me.PP_EDT_Format_N = New EditField()
		Me.lbl_J = New InfoLabel()
		Me.PP_EDT_Name_N = New EditField()
		Me.lbl_F = New InfoLabel()
		Me.PP_EDT_Down_Z = New EditField()
		Me.lbl_S = New InfoLabel()
		Me.PP_EDT_Up_Z = New EditField()
		Me.PP_LBL_Name = New InfoLabel()
		Me.PP_EDT_Format_S = New EditField()
		Me.PP_LBL_Format = New InfoLabel()
		Me.PP_EDT_Format_F = New EditField()
		Me.PP_LBL_Scale = New InfoLabel()
		Me.PP_EDT_Format_J = New EditField()
		Me.PP_LBL_Start_N = New InfoLabel()
		Me.PP_EDT_Format_I = New EditField()
		Me.PP_LBL_Repeat = New InfoLabel()
		Me.PP_EDT_Format_Z = New EditField()
		Me.PP_LBL_Enable = New InfoLabel()
		Me.PP_EDT_Format_Y = New EditField()
		Me.PP_LBL_Order = New InfoLabel()
		Me.PP_EDT_Format_X = New EditField()
		Me.PP_CHK_Enable_X = New ImageCheckBox()
		Me.PP_EDT_Name_S = New EditField()
		Me.PP_CHK_Enable_Y = New ImageCheckBox()
		Me.PP_EDT_Name_F = New EditField()
		Me.PP_CHK_Enable_Z = New ImageCheckBox()
		Me.PP_EDT_Name_J = New EditField()
		Me.PP_CHK_Enable_I = New ImageCheckBox()
		Me.PP_EDT_Name_I = New EditField()
		Me.PP_CHK_Enable_J = New ImageCheckBox()
		Me.PP_EDT_Name_Z = New EditField()
		Me.PP_CHK_Enable_F = New ImageCheckBox()
		Me.PP_EDT_Name_Y = New EditField()
		Me.PP_CHK_Enable_S = New ImageCheckBox()
		Me.PP_EDT_Name_X = New EditField()
		Me.PP_UD_Order_X = New SteppedNumberBox()
		Me.PP_UD_Start_N = New SteppedNumberBox()
		Me.PP_UD_Order_Y = New SteppedNumberBox()
		Me.PP_LBL_F_G00 = New InfoLabel()
		Me.PP_UD_Order_Z = New SteppedNumberBox()
		Me.PP_CHK_Repeat_N = New ImageCheckBox()
		Me.PP_UD_Order_I = New SteppedNumberBox()
		Me.PP_UD_Order_N = New SteppedNumberBox()
		Me.PP_UD_Order_J = New SteppedNumberBox()
		Me.PP_UD_Scale_N = New SteppedNumberBox()
		Me.PP_UD_Order_F = New SteppedNumberBox()
		Me.PP_CHK_Enable_N = New ImageCheckBox()
		Me.PP_UD_Order_S = New SteppedNumberBox()
		Me.lbl_N = New InfoLabel()
		Me.PP_UD_Scale_X = New SteppedNumberBox()
		Me.PP_LBL_Down_Z = New InfoLabel()
		Me.PP_UD_Scale_Y = New SteppedNumberBox()
		Me.PP_LBL_Up_Z = New InfoLabel()
		Me.PP_UD_Scale_Z = New SteppedNumberBox()
		Me.PP_LBL_Up_Down_Z = New InfoLabel()
		Me.PP_UD_Scale_I = New SteppedNumberBox()
		Me.PP_CHK_Up_Down_Z = New ImageCheckBox()
		Me.PP_UD_Scale_J = New SteppedNumberBox()
		Me.PP_CHK_Repeat_S = New ImageCheckBox()
		Me.PP_UD_Scale_F = New SteppedNumberBox()
		Me.PP_CHK_Repeat_F = New ImageCheckBox()
		Me.PP_UD_Scale_S = New SteppedNumberBox()
		Me.PP_CHK_Repeat_J = New ImageCheckBox()
		Me.PP_CHK_Repeat_X = New ImageCheckBox()
		Me.PP_CHK_Repeat_I = New ImageCheckBox()
		Me.PP_CHK_Repeat_Y = New ImageCheckBox()
		Me.PP_CHK_Repeat_Z = New ImageCheckBox()
		Me.PP_PNL_CMDs = New PanelControl()
		Me.PP_LBL_Spindle_On = New InfoLabel()
		Me.PP_LBL_Spindle_Off = New InfoLabel()
		Me.PP_EDT_Spindle_Off = New EditField()
		Me.PP_EDT_Spindle_On = New EditField()
		Me.PP_LBL_CMD_Repeat = New InfoLabel()
		Me.PP_LBL_CMD_G00 = New InfoLabel()
		Me.PP_BTN_OK_4 = New ImageButton()
		Me.PP_UD_CMD_Order = New SteppedNumberBox()
		Me.PP_LBL_Cool_Flood_Off = New InfoLabel()
		Me.PP_CHK_CMD_Repeat = New ImageCheckBox()
		Me.PP_LBL_Cool_Flood_On = New InfoLabel()
		Me.PP_LBL_CMD_G01 = New InfoLabel()
		Me.PP_LBL_Cool_Mist_On = New InfoLabel()
		Me.PP_LBL_CMD_G02 = New InfoLabel()
		Me.PP_LBL_Cool_Mist_Off = New InfoLabel()
		Me.PP_LBL_CMD_G03 = New InfoLabel()
		Me.PP_EDT_Cool_Mist_Off = New EditField()
		Me.PP_LBL_CMD_Order = New InfoLabel()
		Me.PP_EDT_Cool_Mist_On = New EditField()
		Me.PP_EDT_CMD_G00 = New EditField()
		Me.PP_EDT_Cool_Flood_Off = New EditField()
		Me.PP_EDT_CMD_G01 = New EditField()
		Me.PP_EDT_Cool_Flood_On = New EditField()
		Me.PP_EDT_CMD_G02 = New EditField()
		Me.PP_EDT_CMD_G03 = New EditField()
		Me.PP_PNL_Format = New PanelControl()
		CType(Me.PP_BTN_OK_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PP_BTN_Save, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PP_BTN_Open, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PP_BTN_OK_5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PP_PNL_Presets.SuspendLayout()
		Me.PP_PNL_Texts.SuspendLayout()
		CType(Me.PP_BTN_OK_2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PP_PNL_Values.SuspendLayout()
		CType(Me.PP_BTN_OK_3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PP_PNL_CMDs.SuspendLayout()
		CType(Me.PP_BTN_OK_4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PP_PNL_Format.SuspendLayout()
		Me.SuspendLayout()
		'
		'PP_BTN_OK_1
		'
		Me.PP_BTN_OK_1.PicSpec = "Yes"
		Me.PP_BTN_OK_1.Align = Alignment.C
		Me.PP_BTN_OK_1.ConfigText = "OK"
		Me.PP_BTN_OK_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_OK_1.Location = New System.Drawing.Point(0, 220)
		Me.PP_BTN_OK_1.LayoutKey = "X=1;Y=11;L=3"
		Me.PP_BTN_OK_1.Name = "PP_BTN_OK_1"
		Me.PP_BTN_OK_1.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_1.SourceText = "OK"
		Me.PP_BTN_OK_1.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_1.TabIndex = 0
		Me.PP_BTN_OK_1.TabStop = False
		Me.PP_BTN_OK_1.Tag = ""
		'
		'PP_LBL_Ext_PP
		'
		Me.PP_LBL_Ext_PP.ConfigText = ""
		Me.PP_LBL_Ext_PP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Ext_PP.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Ext_PP.Location = New System.Drawing.Point(0, 80)
		Me.PP_LBL_Ext_PP.LayoutKey = "X=1;Y=5"
		Me.PP_LBL_Ext_PP.Name = "PP_LBL_Ext_PP"
		Me.PP_LBL_Ext_PP.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Ext_PP.SourceText = "PP_EDT_Ext_PP"
		Me.PP_LBL_Ext_PP.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Ext_PP.TabIndex = 12
		Me.PP_LBL_Ext_PP.Tag = ""
		Me.PP_LBL_Ext_PP.Text = "Ext. Postprozessor:"
		Me.PP_LBL_Ext_PP.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Extension
		'
		Me.PP_LBL_Extension.ConfigText = ""
		Me.PP_LBL_Extension.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Extension.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Extension.Location = New System.Drawing.Point(0, 60)
		Me.PP_LBL_Extension.LayoutKey = "X=1;Y=4"
		Me.PP_LBL_Extension.Name = "PP_LBL_Extension"
		Me.PP_LBL_Extension.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Extension.SourceText = "PP_EDT_Extension"
		Me.PP_LBL_Extension.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Extension.TabIndex = 11
		Me.PP_LBL_Extension.Tag = ""
		Me.PP_LBL_Extension.Text = "Dateiendung:"
		Me.PP_LBL_Extension.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_BTN_Save
		'
		Me.PP_BTN_Save.PicSpec = ""
		Me.PP_BTN_Save.Align = Alignment.C
		Me.PP_BTN_Save.ConfigText = "Save"
		Me.PP_BTN_Save.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_Save.Location = New System.Drawing.Point(0, 190)
		Me.PP_BTN_Save.LayoutKey = "X=1;Y=10;L=2"
		Me.PP_BTN_Save.Name = "PP_BTN_Save"
		Me.PP_BTN_Save.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_Save.SourceText = "PP_BTN_Save"
		Me.PP_BTN_Save.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_Save.TabIndex = 0
		Me.PP_BTN_Save.TabStop = False
		Me.PP_BTN_Save.Tag = ""
		'
		'PP_LBL_L_CNC
		'
		Me.PP_LBL_L_CNC.ConfigText = ""
		Me.PP_LBL_L_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_L_CNC.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_L_CNC.Location = New System.Drawing.Point(0, 20)
		Me.PP_LBL_L_CNC.LayoutKey = "X=1;Y=2"
		Me.PP_LBL_L_CNC.Name = "PP_LBL_L_CNC"
		Me.PP_LBL_L_CNC.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_L_CNC.SourceText = "PP_LST_L_CNC"
		Me.PP_LBL_L_CNC.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_L_CNC.TabIndex = 10
		Me.PP_LBL_L_CNC.Tag = ""
		Me.PP_LBL_L_CNC.Text = "Längeneinheit:"
		Me.PP_LBL_L_CNC.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_BTN_Open
		'
		Me.PP_BTN_Open.PicSpec = ""
		Me.PP_BTN_Open.Align = Alignment.C
		Me.PP_BTN_Open.ConfigText = "Open"
		Me.PP_BTN_Open.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_Open.Location = New System.Drawing.Point(0, 160)
		Me.PP_BTN_Open.LayoutKey = "X=1;Y=9;L=2"
		Me.PP_BTN_Open.Name = "PP_BTN_Open"
		Me.PP_BTN_Open.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_Open.SourceText = "PP_BTN_Open"
		Me.PP_BTN_Open.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_Open.TabIndex = 0
		Me.PP_BTN_Open.TabStop = False
		Me.PP_BTN_Open.Tag = ""
		'
		'PP_LBL_F_CNC
		'
		Me.PP_LBL_F_CNC.ConfigText = ""
		Me.PP_LBL_F_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_F_CNC.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_F_CNC.Location = New System.Drawing.Point(0, 40)
		Me.PP_LBL_F_CNC.LayoutKey = "X=1;Y=3"
		Me.PP_LBL_F_CNC.Name = "PP_LBL_F_CNC"
		Me.PP_LBL_F_CNC.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_F_CNC.SourceText = "PP_LST_F_CNC"
		Me.PP_LBL_F_CNC.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_F_CNC.TabIndex = 9
		Me.PP_LBL_F_CNC.Tag = ""
		Me.PP_LBL_F_CNC.Text = "Vorschubeinheit:"
		Me.PP_LBL_F_CNC.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Ext_PP
		'
		Me.PP_EDT_Ext_PP.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Ext_PP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Ext_PP.ConfigText = ""
		Me.PP_EDT_Ext_PP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Ext_PP.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Ext_PP.Linecount = 1
		Me.PP_EDT_Ext_PP.Location = New System.Drawing.Point(100, 80)
		Me.PP_EDT_Ext_PP.LayoutKey = "X=2;Y=5;W_MAX=200"
		Me.PP_EDT_Ext_PP.Name = "PP_EDT_Ext_PP"
		Me.PP_EDT_Ext_PP.Options = ""
		Me.PP_EDT_Ext_PP.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Ext_PP.SourceText = "PP_EDT_Ext_PP"
		Me.PP_EDT_Ext_PP.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Ext_PP.TabIndex = 0
		Me.PP_EDT_Ext_PP.TabStop = False
		Me.PP_EDT_Ext_PP.Tag = ""
		'
		'PP_CT_Preset
		'
		Me.PP_CT_Preset.BackColor = System.Drawing.Color.WhiteSmoke
		Me.PP_CT_Preset.ConfigText = ""
		Me.PP_CT_Preset.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CT_Preset.Location = New System.Drawing.Point(200, 0)
		Me.PP_CT_Preset.LayoutKey = "X=3;Y=1;H=10"
		Me.PP_CT_Preset.Name = "PP_CT_Preset"
		Me.PP_CT_Preset.Scrollbars = False
		Me.PP_CT_Preset.Size = New System.Drawing.Size(250, 250)
		Me.PP_CT_Preset.SourceText = "PP_CT_Preset"
		Me.PP_CT_Preset.NominalSize = New System.Drawing.Size(650, 600)
		Me.PP_CT_Preset.T_Refresh = Nothing
		Me.PP_CT_Preset.TabIndex = 0
		Me.PP_CT_Preset.Tag = ""
		'
		'PP_LST_F_CNC
		'
		Me.PP_LST_F_CNC.BackColor = System.Drawing.Color.White
		Me.PP_LST_F_CNC.ConfigText = "F"
		Me.PP_LST_F_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LST_F_CNC.ForeColor = System.Drawing.Color.Black
		Me.PP_LST_F_CNC.Items = ""
		Me.PP_LST_F_CNC.Location = New System.Drawing.Point(100, 40)
		Me.PP_LST_F_CNC.LayoutKey = "X=2;Y=3;Align=L"
		Me.PP_LST_F_CNC.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_LST_F_CNC.Name = "PP_LST_F_CNC"
		Me.PP_LST_F_CNC.Size = New System.Drawing.Size(100, 20)
		Me.PP_LST_F_CNC.SourceText = "PP_LST_F_CNC"
		Me.PP_LST_F_CNC.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LST_F_CNC.TabIndex = 0
		Me.PP_LST_F_CNC.TabStop = False
		Me.PP_LST_F_CNC.Tag = ""
		Me.PP_LST_F_CNC.Kind = ResourceKind.Feeds
		'
		'PP_LST_Presets
		'
		Me.PP_LST_Presets.BackColor = System.Drawing.Color.White
		Me.PP_LST_Presets.ConfigText = "Preset"
		Me.PP_LST_Presets.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LST_Presets.ForeColor = System.Drawing.Color.Black
		Me.PP_LST_Presets.Has_Header = False
		Me.PP_LST_Presets.Leftalign = True
		Me.PP_LST_Presets.Linecount = 10
		Me.PP_LST_Presets.Location = New System.Drawing.Point(0, 0)
		Me.PP_LST_Presets.LayoutKey = "X=1;Y=1;L=2"
		Me.PP_LST_Presets.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_LST_Presets.Name = "PP_LST_Presets"
		Me.PP_LST_Presets.Options = ""
		Me.PP_LST_Presets.Size = New System.Drawing.Size(200, 20)
		Me.PP_LST_Presets.SourceText = "PP_LST_Presets"
		Me.PP_LST_Presets.NominalSize = New System.Drawing.Size(200, 20)
		Me.PP_LST_Presets.TabIndex = 0
		Me.PP_LST_Presets.TabStop = False
		Me.PP_LST_Presets.Tag = ""
		'
		'PP_LST_L_CNC
		'
		Me.PP_LST_L_CNC.BackColor = System.Drawing.Color.White
		Me.PP_LST_L_CNC.ConfigText = "L"
		Me.PP_LST_L_CNC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LST_L_CNC.ForeColor = System.Drawing.Color.Black
		Me.PP_LST_L_CNC.Items = ""
		Me.PP_LST_L_CNC.Location = New System.Drawing.Point(100, 20)
		Me.PP_LST_L_CNC.LayoutKey = "X=2;Y=2;Align=L"
		Me.PP_LST_L_CNC.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_LST_L_CNC.Name = "PP_LST_L_CNC"
		Me.PP_LST_L_CNC.Size = New System.Drawing.Size(100, 20)
		Me.PP_LST_L_CNC.SourceText = "PP_LST_L_CNC"
		Me.PP_LST_L_CNC.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LST_L_CNC.TabIndex = 0
		Me.PP_LST_L_CNC.TabStop = False
		Me.PP_LST_L_CNC.Tag = ""
		Me.PP_LST_L_CNC.Kind = ResourceKind.Lengths
		'
		'PP_CHK_Z_Invert
		'
		Me.PP_CHK_Z_Invert.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Z_Invert.ConfigText = "Invert Z"
		Me.PP_CHK_Z_Invert.DefaultChecked = False
		Me.PP_CHK_Z_Invert.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Z_Invert.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Z_Invert.Location = New System.Drawing.Point(0, 140)
		Me.PP_CHK_Z_Invert.LayoutKey = "X=1;Y=8;L=2"
		Me.PP_CHK_Z_Invert.Name = "PP_CHK_Z_Invert"
		Me.PP_CHK_Z_Invert.Size = New System.Drawing.Size(100, 20)
		Me.PP_CHK_Z_Invert.SourceText = "PP_CHK_Z_Invert"
		Me.PP_CHK_Z_Invert.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_CHK_Z_Invert.TabIndex = 0
		Me.PP_CHK_Z_Invert.TabStop = False
		'
		'PP_EDT_Extension
		'
		Me.PP_EDT_Extension.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Extension.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Extension.ConfigText = ""
		Me.PP_EDT_Extension.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Extension.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Extension.Linecount = 1
		Me.PP_EDT_Extension.Location = New System.Drawing.Point(100, 60)
		Me.PP_EDT_Extension.LayoutKey = "X=2;Y=4"
		Me.PP_EDT_Extension.Name = "PP_EDT_Extension"
		Me.PP_EDT_Extension.Options = ""
		Me.PP_EDT_Extension.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Extension.SourceText = "PP_EDT_Extension"
		Me.PP_EDT_Extension.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Extension.TabIndex = 0
		Me.PP_EDT_Extension.TabStop = False
		Me.PP_EDT_Extension.Tag = ""
		'
		'PP_CHK_IJ_Relative
		'
		Me.PP_CHK_IJ_Relative.BackColor = System.Drawing.Color.White
		Me.PP_CHK_IJ_Relative.ConfigText = ""
		Me.PP_CHK_IJ_Relative.DefaultChecked = False
		Me.PP_CHK_IJ_Relative.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_IJ_Relative.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_IJ_Relative.Location = New System.Drawing.Point(0, 120)
		Me.PP_CHK_IJ_Relative.LayoutKey = "X=1;Y=7;L=2"
		Me.PP_CHK_IJ_Relative.Name = "PP_CHK_IJ_Relative"
		Me.PP_CHK_IJ_Relative.Size = New System.Drawing.Size(100, 20)
		Me.PP_CHK_IJ_Relative.SourceText = "PP_CHK_IJ_Relative"
		Me.PP_CHK_IJ_Relative.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_CHK_IJ_Relative.TabIndex = 0
		Me.PP_CHK_IJ_Relative.TabStop = False
		'
		'PP_CHK_Use_Arcs
		'
		Me.PP_CHK_Use_Arcs.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Use_Arcs.ConfigText = ""
		Me.PP_CHK_Use_Arcs.DefaultChecked = False
		Me.PP_CHK_Use_Arcs.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Use_Arcs.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Use_Arcs.Location = New System.Drawing.Point(0, 100)
		Me.PP_CHK_Use_Arcs.LayoutKey = "X=1;Y=6;L=2"
		Me.PP_CHK_Use_Arcs.Name = "PP_CHK_Use_Arcs"
		Me.PP_CHK_Use_Arcs.Size = New System.Drawing.Size(100, 20)
		Me.PP_CHK_Use_Arcs.SourceText = "PP_CHK_Use_Arcs"
		Me.PP_CHK_Use_Arcs.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_CHK_Use_Arcs.TabIndex = 0
		Me.PP_CHK_Use_Arcs.TabStop = False
		'
		'PP_BTN_OK_5
		'
		Me.PP_BTN_OK_5.PicSpec = "Yes"
		Me.PP_BTN_OK_5.Align = Alignment.C
		Me.PP_BTN_OK_5.ConfigText = "OK"
		Me.PP_BTN_OK_5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_OK_5.Location = New System.Drawing.Point(0, 100)
		Me.PP_BTN_OK_5.LayoutKey = "X=1;Y=6;L=4"
		Me.PP_BTN_OK_5.Name = "PP_BTN_OK_5"
		Me.PP_BTN_OK_5.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_5.SourceText = "OK"
		Me.PP_BTN_OK_5.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_5.TabIndex = 6
		Me.PP_BTN_OK_5.TabStop = False
		Me.PP_BTN_OK_5.Tag = ""
		'
		'PP_LBL_Special_Formatter
		'
		Me.PP_LBL_Special_Formatter.ConfigText = ""
		Me.PP_LBL_Special_Formatter.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Special_Formatter.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Special_Formatter.Location = New System.Drawing.Point(0, 80)
		Me.PP_LBL_Special_Formatter.LayoutKey = "X=1;Y=5"
		Me.PP_LBL_Special_Formatter.Name = "PP_LBL_Special_Formatter"
		Me.PP_LBL_Special_Formatter.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Special_Formatter.SourceText = "PP_LST_Special_Formatter"
		Me.PP_LBL_Special_Formatter.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Special_Formatter.TabIndex = 4
		Me.PP_LBL_Special_Formatter.Tag = ""
		Me.PP_LBL_Special_Formatter.Text = "Spezialformatierer:"
		Me.PP_LBL_Special_Formatter.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Line_End
		'
		Me.PP_LBL_Line_End.ConfigText = ""
		Me.PP_LBL_Line_End.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Line_End.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Line_End.Location = New System.Drawing.Point(0, 60)
		Me.PP_LBL_Line_End.LayoutKey = "X=1;Y=4"
		Me.PP_LBL_Line_End.Name = "PP_LBL_Line_End"
		Me.PP_LBL_Line_End.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Line_End.SourceText = "PP_EDT_Line_End"
		Me.PP_LBL_Line_End.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Line_End.TabIndex = 3
		Me.PP_LBL_Line_End.Tag = ""
		Me.PP_LBL_Line_End.Text = "Zeilenende:"
		Me.PP_LBL_Line_End.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Decimal
		'
		Me.PP_LBL_Decimal.ConfigText = ""
		Me.PP_LBL_Decimal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Decimal.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Decimal.Location = New System.Drawing.Point(0, 40)
		Me.PP_LBL_Decimal.LayoutKey = "X=1;Y=3"
		Me.PP_LBL_Decimal.Name = "PP_LBL_Decimal"
		Me.PP_LBL_Decimal.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Decimal.SourceText = "PP_EDT_Decimal"
		Me.PP_LBL_Decimal.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Decimal.TabIndex = 2
		Me.PP_LBL_Decimal.Tag = ""
		Me.PP_LBL_Decimal.Text = "Dezimalpunkt:"
		Me.PP_LBL_Decimal.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Encoder
		'
		Me.PP_LBL_Encoder.ConfigText = ""
		Me.PP_LBL_Encoder.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Encoder.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Encoder.Location = New System.Drawing.Point(0, 0)
		Me.PP_LBL_Encoder.LayoutKey = "X=1;Y=1"
		Me.PP_LBL_Encoder.Name = "PP_LBL_Encoder"
		Me.PP_LBL_Encoder.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Encoder.SourceText = "PP_LST_Encoder"
		Me.PP_LBL_Encoder.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Encoder.TabIndex = 1
		Me.PP_LBL_Encoder.Tag = ""
		Me.PP_LBL_Encoder.Text = "Zeichensatz:"
		Me.PP_LBL_Encoder.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LST_Special_Formatter
		'
		Me.PP_LST_Special_Formatter.BackColor = System.Drawing.Color.White
		Me.PP_LST_Special_Formatter.ConfigText = ""
		Me.PP_LST_Special_Formatter.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LST_Special_Formatter.ForeColor = System.Drawing.Color.Black
		Me.PP_LST_Special_Formatter.Items = ""
		Me.PP_LST_Special_Formatter.Location = New System.Drawing.Point(100, 80)
		Me.PP_LST_Special_Formatter.LayoutKey = "X=2;Y=5"
		Me.PP_LST_Special_Formatter.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_LST_Special_Formatter.Name = "PP_LST_Special_Formatter"
		Me.PP_LST_Special_Formatter.Size = New System.Drawing.Size(100, 20)
		Me.PP_LST_Special_Formatter.SourceText = "PP_LST_Special_Formatter"
		Me.PP_LST_Special_Formatter.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LST_Special_Formatter.TabIndex = 100
		Me.PP_LST_Special_Formatter.Tag = ""
		Me.PP_LST_Special_Formatter.Kind = ResourceKind.Normal
		'
		'PP_LST_Encoder
		'
		Me.PP_LST_Encoder.BackColor = System.Drawing.Color.White
		Me.PP_LST_Encoder.ConfigText = "encoder"
		Me.PP_LST_Encoder.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LST_Encoder.ForeColor = System.Drawing.Color.Black
		Me.PP_LST_Encoder.Items = ""
		Me.PP_LST_Encoder.Location = New System.Drawing.Point(100, 0)
		Me.PP_LST_Encoder.LayoutKey = "X=2;Y=1"
		Me.PP_LST_Encoder.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_LST_Encoder.Name = "PP_LST_Encoder"
		Me.PP_LST_Encoder.Size = New System.Drawing.Size(100, 20)
		Me.PP_LST_Encoder.SourceText = "PP_LST_Encoder"
		Me.PP_LST_Encoder.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LST_Encoder.TabIndex = 100
		Me.PP_LST_Encoder.Tag = ""
		Me.PP_LST_Encoder.Kind = ResourceKind.Encoders
		'
		'PP_EDT_Char_Replace
		'
		Me.PP_EDT_Char_Replace.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Char_Replace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Char_Replace.ConfigText = ""
		Me.PP_EDT_Char_Replace.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Char_Replace.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Char_Replace.Linecount = 4
		Me.PP_EDT_Char_Replace.Location = New System.Drawing.Point(200, 20)
		Me.PP_EDT_Char_Replace.LayoutKey = "X=4;Y=2;H=4"
		Me.PP_EDT_Char_Replace.Multiline = True
		Me.PP_EDT_Char_Replace.Name = "PP_EDT_Char_Replace"
		Me.PP_EDT_Char_Replace.Options = ""
		Me.PP_EDT_Char_Replace.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.PP_EDT_Char_Replace.Size = New System.Drawing.Size(100, 80)
		Me.PP_EDT_Char_Replace.SourceText = "PP_EDT_Char_Replace"
		Me.PP_EDT_Char_Replace.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Char_Replace.TabIndex = 0
		Me.PP_EDT_Char_Replace.WordWrap = False
		'
		'PP_LBL_Char_Replace
		'
		Me.PP_LBL_Char_Replace.ConfigText = ""
		Me.PP_LBL_Char_Replace.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Char_Replace.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Char_Replace.Location = New System.Drawing.Point(200, 0)
		Me.PP_LBL_Char_Replace.LayoutKey = "X=4;Y=1"
		Me.PP_LBL_Char_Replace.Name = "PP_LBL_Char_Replace"
		Me.PP_LBL_Char_Replace.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Char_Replace.SourceText = "PP_EDT_Char_Replace"
		Me.PP_LBL_Char_Replace.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Char_Replace.TabIndex = 0
		Me.PP_LBL_Char_Replace.Tag = ""
		Me.PP_LBL_Char_Replace.Text = "Zeichenersetzungstabelle:"
		Me.PP_LBL_Char_Replace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_EDT_Line_End
		'
		Me.PP_EDT_Line_End.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Line_End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Line_End.ConfigText = ""
		Me.PP_EDT_Line_End.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Line_End.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Line_End.Linecount = 1
		Me.PP_EDT_Line_End.Location = New System.Drawing.Point(100, 60)
		Me.PP_EDT_Line_End.LayoutKey = "X=2;Y=4"
		Me.PP_EDT_Line_End.Name = "PP_EDT_Line_End"
		Me.PP_EDT_Line_End.Options = ""
		Me.PP_EDT_Line_End.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Line_End.SourceText = "PP_EDT_Line_End"
		Me.PP_EDT_Line_End.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Line_End.TabIndex = 100
		'
		'PP_EDT_Decimal
		'
		Me.PP_EDT_Decimal.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Decimal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Decimal.ConfigText = ""
		Me.PP_EDT_Decimal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Decimal.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Decimal.Linecount = 1
		Me.PP_EDT_Decimal.Location = New System.Drawing.Point(100, 40)
		Me.PP_EDT_Decimal.LayoutKey = "X=2;Y=3"
		Me.PP_EDT_Decimal.Name = "PP_EDT_Decimal"
		Me.PP_EDT_Decimal.Options = ""
		Me.PP_EDT_Decimal.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Decimal.SourceText = "PP_EDT_Decimal"
		Me.PP_EDT_Decimal.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Decimal.TabIndex = 100
		'
		'PP_EDT_Delimiter
		'
		Me.PP_EDT_Delimiter.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Delimiter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Delimiter.ConfigText = ""
		Me.PP_EDT_Delimiter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Delimiter.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Delimiter.Linecount = 1
		Me.PP_EDT_Delimiter.Location = New System.Drawing.Point(100, 20)
		Me.PP_EDT_Delimiter.LayoutKey = "X=2;Y=2"
		Me.PP_EDT_Delimiter.Name = "PP_EDT_Delimiter"
		Me.PP_EDT_Delimiter.Options = ""
		Me.PP_EDT_Delimiter.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Delimiter.SourceText = "PP_EDT_Delimiter"
		Me.PP_EDT_Delimiter.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Delimiter.TabIndex = 100
		'
		'PP_LBL_Delimiter
		'
		Me.PP_LBL_Delimiter.ConfigText = ""
		Me.PP_LBL_Delimiter.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Delimiter.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Delimiter.Location = New System.Drawing.Point(0, 20)
		Me.PP_LBL_Delimiter.LayoutKey = "X=1;Y=2"
		Me.PP_LBL_Delimiter.Name = "PP_LBL_Delimiter"
		Me.PP_LBL_Delimiter.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Delimiter.SourceText = "PP_EDT_Delimiter"
		Me.PP_LBL_Delimiter.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Delimiter.TabIndex = 0
		Me.PP_LBL_Delimiter.Tag = ""
		Me.PP_LBL_Delimiter.Text = "Trennzeichen:"
		Me.PP_LBL_Delimiter.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_TAB
		'
		Me.PP_TAB.ConfigText = "TAB"
		Me.PP_TAB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_TAB.Location = New System.Drawing.Point(0, 0)
		Me.PP_TAB.LayoutKey = ""
		Me.PP_TAB.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.PP_TAB.Name = "PP_TAB"
		Me.PP_TAB.Size = New System.Drawing.Size(200, 200)
		Me.PP_TAB.SourceText = ""
		Me.PP_TAB.NominalSize = New System.Drawing.Size(200, 200)
		Me.PP_TAB.Tabcolor = System.Drawing.Color.White
		Me.PP_TAB.TabIndex = 1
		Me.PP_TAB.Tabs = "PP_TAB_Preset;PP_TAB_Texts;PP_TAB_Values;PP_TAB_CMDs;PP_TAB_Format"
		'
		'PP_PNL_Presets
		'
		Me.PP_PNL_Presets.Controls.Add(Me.PP_BTN_OK_1)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LST_Presets)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LBL_Ext_PP)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_CHK_Use_Arcs)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LBL_Extension)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_CHK_IJ_Relative)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_BTN_Save)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_EDT_Extension)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LBL_L_CNC)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_CHK_Z_Invert)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_BTN_Open)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LST_L_CNC)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LBL_F_CNC)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_LST_F_CNC)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_EDT_Ext_PP)
		Me.PP_PNL_Presets.Controls.Add(Me.PP_CT_Preset)
		Me.PP_PNL_Presets.Location = New System.Drawing.Point(200, 0)
		Me.PP_PNL_Presets.LayoutKey = ""
		Me.PP_PNL_Presets.Name = "PP_PNL_Presets"
		Me.PP_PNL_Presets.Size = New System.Drawing.Size(450, 250)
		Me.PP_PNL_Presets.TabIndex = 2
		'
		'PP_PNL_Texts
		'
		Me.PP_PNL_Texts.Controls.Add(Me.PP_CHK_Laser_A_UP)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_CHK_Laser_B_UP)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_CHK_Laser_A_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_CHK_Laser_B_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_BTN_OK_2)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Prog_Start)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Tool_Change)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Laser_B_UP)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Operation_Start)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Laser_A_UP)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Prog_End)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Laser_B_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Prog_Start)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_LBL_Laser_A_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Prog_End)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Laser_A_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Laser_B_UP)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Laser_B_DN)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Operation_Start)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Tool_Change)
		Me.PP_PNL_Texts.Controls.Add(Me.PP_EDT_Laser_A_UP)
		Me.PP_PNL_Texts.Location = New System.Drawing.Point(0, 260)
		Me.PP_PNL_Texts.LayoutKey = ""
		Me.PP_PNL_Texts.Name = "PP_PNL_Texts"
		Me.PP_PNL_Texts.Size = New System.Drawing.Size(600, 310)
		Me.PP_PNL_Texts.TabIndex = 3
		'
		'PP_CHK_Laser_A_UP
		'
		Me.PP_CHK_Laser_A_UP.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Laser_A_UP.ConfigText = ""
		Me.PP_CHK_Laser_A_UP.DefaultChecked = False
		Me.PP_CHK_Laser_A_UP.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Laser_A_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Laser_A_UP.Location = New System.Drawing.Point(300, 260)
		Me.PP_CHK_Laser_A_UP.LayoutKey = "X=2;Y=12;Align=L"
		Me.PP_CHK_Laser_A_UP.Name = "PP_CHK_Laser_A_UP"
		Me.PP_CHK_Laser_A_UP.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_A_UP.SourceText = "PP_CHK_Laser_A_UP"
		Me.PP_CHK_Laser_A_UP.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_A_UP.TabIndex = 104
		'
		'PP_CHK_Laser_B_UP
		'
		Me.PP_CHK_Laser_B_UP.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Laser_B_UP.ConfigText = ""
		Me.PP_CHK_Laser_B_UP.DefaultChecked = False
		Me.PP_CHK_Laser_B_UP.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Laser_B_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Laser_B_UP.Location = New System.Drawing.Point(300, 187)
		Me.PP_CHK_Laser_B_UP.LayoutKey = "X=2;Y=9;Align=L"
		Me.PP_CHK_Laser_B_UP.Name = "PP_CHK_Laser_B_UP"
		Me.PP_CHK_Laser_B_UP.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_B_UP.SourceText = "PP_CHK_Laser_B_UP"
		Me.PP_CHK_Laser_B_UP.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_B_UP.TabIndex = 103
		'
		'PP_CHK_Laser_A_DN
		'
		Me.PP_CHK_Laser_A_DN.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Laser_A_DN.ConfigText = ""
		Me.PP_CHK_Laser_A_DN.DefaultChecked = False
		Me.PP_CHK_Laser_A_DN.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Laser_A_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Laser_A_DN.Location = New System.Drawing.Point(300, 120)
		Me.PP_CHK_Laser_A_DN.LayoutKey = "X=2;Y=6;Align=L"
		Me.PP_CHK_Laser_A_DN.Name = "PP_CHK_Laser_A_DN"
		Me.PP_CHK_Laser_A_DN.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_A_DN.SourceText = "PP_CHK_Laser_A_DN"
		Me.PP_CHK_Laser_A_DN.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_A_DN.TabIndex = 102
		'
		'PP_CHK_Laser_B_DN
		'
		Me.PP_CHK_Laser_B_DN.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Laser_B_DN.ConfigText = ""
		Me.PP_CHK_Laser_B_DN.DefaultChecked = False
		Me.PP_CHK_Laser_B_DN.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Laser_B_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Laser_B_DN.Location = New System.Drawing.Point(300, 50)
		Me.PP_CHK_Laser_B_DN.LayoutKey = "X=2;Y=3;Align=L"
		Me.PP_CHK_Laser_B_DN.Name = "PP_CHK_Laser_B_DN"
		Me.PP_CHK_Laser_B_DN.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_B_DN.SourceText = "PP_CHK_Laser_B_DN"
		Me.PP_CHK_Laser_B_DN.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Laser_B_DN.TabIndex = 101
		'
		'PP_BTN_OK_2
		'
		Me.PP_BTN_OK_2.PicSpec = "Yes"
		Me.PP_BTN_OK_2.Align = Alignment.C
		Me.PP_BTN_OK_2.ConfigText = "OK"
		Me.PP_BTN_OK_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_OK_2.Location = New System.Drawing.Point(0, 280)
		Me.PP_BTN_OK_2.LayoutKey = "X=1;Y=13;L=2"
		Me.PP_BTN_OK_2.Name = "PP_BTN_OK_2"
		Me.PP_BTN_OK_2.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_2.SourceText = "OK"
		Me.PP_BTN_OK_2.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_2.TabIndex = 5
		Me.PP_BTN_OK_2.TabStop = False
		Me.PP_BTN_OK_2.Tag = ""
		'
		'PP_LBL_Prog_Start
		'
		Me.PP_LBL_Prog_Start.ConfigText = ""
		Me.PP_LBL_Prog_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Prog_Start.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Prog_Start.Location = New System.Drawing.Point(0, 0)
		Me.PP_LBL_Prog_Start.LayoutKey = "X=1;Y=1"
		Me.PP_LBL_Prog_Start.Name = "PP_LBL_Prog_Start"
		Me.PP_LBL_Prog_Start.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Prog_Start.SourceText = "PP_EDT_Prog_Start"
		Me.PP_LBL_Prog_Start.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Prog_Start.TabIndex = 1
		Me.PP_LBL_Prog_Start.Tag = ""
		Me.PP_LBL_Prog_Start.Text = "Programm Start:"
		Me.PP_LBL_Prog_Start.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Tool_Change
		'
		Me.PP_LBL_Tool_Change.ConfigText = ""
		Me.PP_LBL_Tool_Change.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Tool_Change.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Tool_Change.Location = New System.Drawing.Point(0, 210)
		Me.PP_LBL_Tool_Change.LayoutKey = "X=1;Y=10"
		Me.PP_LBL_Tool_Change.Name = "PP_LBL_Tool_Change"
		Me.PP_LBL_Tool_Change.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Tool_Change.SourceText = "PP_EDT_Tool_Change"
		Me.PP_LBL_Tool_Change.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Tool_Change.TabIndex = 4
		Me.PP_LBL_Tool_Change.Tag = ""
		Me.PP_LBL_Tool_Change.Text = "Werkzeugwechsel:"
		Me.PP_LBL_Tool_Change.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Laser_B_UP
		'
		Me.PP_LBL_Laser_B_UP.ConfigText = ""
		Me.PP_LBL_Laser_B_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Laser_B_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Laser_B_UP.Location = New System.Drawing.Point(300, 140)
		Me.PP_LBL_Laser_B_UP.LayoutKey = "X=2;Y=7"
		Me.PP_LBL_Laser_B_UP.Name = "PP_LBL_Laser_B_UP"
		Me.PP_LBL_Laser_B_UP.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_B_UP.SourceText = "PP_EDT_Laser_B_UP"
		Me.PP_LBL_Laser_B_UP.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_B_UP.TabIndex = 0
		Me.PP_LBL_Laser_B_UP.Tag = ""
		Me.PP_LBL_Laser_B_UP.Text = "Laser etc. vor Z hoch:"
		Me.PP_LBL_Laser_B_UP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Operation_Start
		'
		Me.PP_LBL_Operation_Start.ConfigText = ""
		Me.PP_LBL_Operation_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Operation_Start.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Operation_Start.Location = New System.Drawing.Point(0, 140)
		Me.PP_LBL_Operation_Start.LayoutKey = "X=1;Y=7"
		Me.PP_LBL_Operation_Start.Name = "PP_LBL_Operation_Start"
		Me.PP_LBL_Operation_Start.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Operation_Start.SourceText = "PP_EDT_Operation_Start"
		Me.PP_LBL_Operation_Start.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Operation_Start.TabIndex = 3
		Me.PP_LBL_Operation_Start.Tag = ""
		Me.PP_LBL_Operation_Start.Text = "Arbeitsgang Start:"
		Me.PP_LBL_Operation_Start.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Laser_A_UP
		'
		Me.PP_LBL_Laser_A_UP.ConfigText = ""
		Me.PP_LBL_Laser_A_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Laser_A_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Laser_A_UP.Location = New System.Drawing.Point(300, 210)
		Me.PP_LBL_Laser_A_UP.LayoutKey = "X=2;Y=10"
		Me.PP_LBL_Laser_A_UP.Name = "PP_LBL_Laser_A_UP"
		Me.PP_LBL_Laser_A_UP.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_A_UP.SourceText = "PP_EDT_Laser_A_UP"
		Me.PP_LBL_Laser_A_UP.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_A_UP.TabIndex = 0
		Me.PP_LBL_Laser_A_UP.Tag = ""
		Me.PP_LBL_Laser_A_UP.Text = "Laser etc. nach Z hoch:"
		Me.PP_LBL_Laser_A_UP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Prog_End
		'
		Me.PP_LBL_Prog_End.ConfigText = ""
		Me.PP_LBL_Prog_End.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Prog_End.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Prog_End.Location = New System.Drawing.Point(0, 70)
		Me.PP_LBL_Prog_End.LayoutKey = "X=1;Y=4"
		Me.PP_LBL_Prog_End.Name = "PP_LBL_Prog_End"
		Me.PP_LBL_Prog_End.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Prog_End.SourceText = "PP_EDT_Prog_End"
		Me.PP_LBL_Prog_End.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Prog_End.TabIndex = 2
		Me.PP_LBL_Prog_End.Tag = ""
		Me.PP_LBL_Prog_End.Text = "Programm Ende:"
		Me.PP_LBL_Prog_End.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_LBL_Laser_B_DN
		'
		Me.PP_LBL_Laser_B_DN.ConfigText = ""
		Me.PP_LBL_Laser_B_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Laser_B_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Laser_B_DN.Location = New System.Drawing.Point(300, 0)
		Me.PP_LBL_Laser_B_DN.LayoutKey = "X=2;Y=1"
		Me.PP_LBL_Laser_B_DN.Name = "PP_LBL_Laser_B_DN"
		Me.PP_LBL_Laser_B_DN.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_B_DN.SourceText = "PP_EDT_Laser_B_DN"
		Me.PP_LBL_Laser_B_DN.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_B_DN.TabIndex = 0
		Me.PP_LBL_Laser_B_DN.Tag = ""
		Me.PP_LBL_Laser_B_DN.Text = "Laser etc. vor Z runter:"
		Me.PP_LBL_Laser_B_DN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_EDT_Prog_Start
		'
		Me.PP_EDT_Prog_Start.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Prog_Start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Prog_Start.ConfigText = ""
		Me.PP_EDT_Prog_Start.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Prog_Start.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Prog_Start.Linecount = 8
		Me.PP_EDT_Prog_Start.Location = New System.Drawing.Point(0, 20)
		Me.PP_EDT_Prog_Start.LayoutKey = "X=1;Y=2;H=2;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Prog_Start.Multiline = True
		Me.PP_EDT_Prog_Start.Name = "PP_EDT_Prog_Start"
		Me.PP_EDT_Prog_Start.Options = ""
		Me.PP_EDT_Prog_Start.Size = New System.Drawing.Size(300, 50)
		Me.PP_EDT_Prog_Start.SourceText = "PP_EDT_Prog_Start"
		Me.PP_EDT_Prog_Start.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Prog_Start.TabIndex = 0
		Me.PP_EDT_Prog_Start.WordWrap = False
		'
		'PP_LBL_Laser_A_DN
		'
		Me.PP_LBL_Laser_A_DN.ConfigText = ""
		Me.PP_LBL_Laser_A_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Laser_A_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Laser_A_DN.Location = New System.Drawing.Point(300, 70)
		Me.PP_LBL_Laser_A_DN.LayoutKey = "X=2;Y=4"
		Me.PP_LBL_Laser_A_DN.Name = "PP_LBL_Laser_A_DN"
		Me.PP_LBL_Laser_A_DN.Size = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_A_DN.SourceText = "PP_EDT_Laser_A_DN"
		Me.PP_LBL_Laser_A_DN.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_LBL_Laser_A_DN.TabIndex = 0
		Me.PP_LBL_Laser_A_DN.Tag = ""
		Me.PP_LBL_Laser_A_DN.Text = "Laser etc. nach Z runter:"
		Me.PP_LBL_Laser_A_DN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PP_EDT_Prog_End
		'
		Me.PP_EDT_Prog_End.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Prog_End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Prog_End.ConfigText = ""
		Me.PP_EDT_Prog_End.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Prog_End.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Prog_End.Linecount = 5
		Me.PP_EDT_Prog_End.Location = New System.Drawing.Point(0, 90)
		Me.PP_EDT_Prog_End.LayoutKey = "X=1;Y=5;H=2;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Prog_End.Multiline = True
		Me.PP_EDT_Prog_End.Name = "PP_EDT_Prog_End"
		Me.PP_EDT_Prog_End.Options = ""
		Me.PP_EDT_Prog_End.Size = New System.Drawing.Size(300, 50)
		Me.PP_EDT_Prog_End.SourceText = "PP_EDT_Prog_End"
		Me.PP_EDT_Prog_End.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Prog_End.TabIndex = 0
		Me.PP_EDT_Prog_End.WordWrap = False
		'
		'PP_EDT_Laser_A_DN
		'
		Me.PP_EDT_Laser_A_DN.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Laser_A_DN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Laser_A_DN.ConfigText = ""
		Me.PP_EDT_Laser_A_DN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Laser_A_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Laser_A_DN.Linecount = 4
		Me.PP_EDT_Laser_A_DN.Location = New System.Drawing.Point(300, 90)
		Me.PP_EDT_Laser_A_DN.LayoutKey = "X=2;Y=5;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Laser_A_DN.Multiline = True
		Me.PP_EDT_Laser_A_DN.Name = "PP_EDT_Laser_A_DN"
		Me.PP_EDT_Laser_A_DN.Options = ""
		Me.PP_EDT_Laser_A_DN.Size = New System.Drawing.Size(300, 30)
		Me.PP_EDT_Laser_A_DN.SourceText = "PP_EDT_Laser_A_DN"
		Me.PP_EDT_Laser_A_DN.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Laser_A_DN.TabIndex = 0
		Me.PP_EDT_Laser_A_DN.WordWrap = False
		'
		'PP_EDT_Laser_B_UP
		'
		Me.PP_EDT_Laser_B_UP.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Laser_B_UP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Laser_B_UP.ConfigText = ""
		Me.PP_EDT_Laser_B_UP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Laser_B_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Laser_B_UP.Linecount = 4
		Me.PP_EDT_Laser_B_UP.Location = New System.Drawing.Point(300, 160)
		Me.PP_EDT_Laser_B_UP.LayoutKey = "X=2;Y=8;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Laser_B_UP.Multiline = True
		Me.PP_EDT_Laser_B_UP.Name = "PP_EDT_Laser_B_UP"
		Me.PP_EDT_Laser_B_UP.Options = ""
		Me.PP_EDT_Laser_B_UP.Size = New System.Drawing.Size(300, 30)
		Me.PP_EDT_Laser_B_UP.SourceText = "PP_EDT_Laser_B_UP"
		Me.PP_EDT_Laser_B_UP.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Laser_B_UP.TabIndex = 0
		Me.PP_EDT_Laser_B_UP.WordWrap = False
		'
		'PP_EDT_Laser_B_DN
		'
		Me.PP_EDT_Laser_B_DN.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Laser_B_DN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Laser_B_DN.ConfigText = ""
		Me.PP_EDT_Laser_B_DN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Laser_B_DN.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Laser_B_DN.Linecount = 7
		Me.PP_EDT_Laser_B_DN.Location = New System.Drawing.Point(300, 20)
		Me.PP_EDT_Laser_B_DN.LayoutKey = "X=2;Y=2;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Laser_B_DN.Multiline = True
		Me.PP_EDT_Laser_B_DN.Name = "PP_EDT_Laser_B_DN"
		Me.PP_EDT_Laser_B_DN.Options = ""
		Me.PP_EDT_Laser_B_DN.Size = New System.Drawing.Size(300, 30)
		Me.PP_EDT_Laser_B_DN.SourceText = "PP_EDT_Laser_B_DN"
		Me.PP_EDT_Laser_B_DN.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Laser_B_DN.TabIndex = 0
		Me.PP_EDT_Laser_B_DN.WordWrap = False
		'
		'PP_EDT_Operation_Start
		'
		Me.PP_EDT_Operation_Start.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Operation_Start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Operation_Start.ConfigText = ""
		Me.PP_EDT_Operation_Start.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Operation_Start.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Operation_Start.Linecount = 5
		Me.PP_EDT_Operation_Start.Location = New System.Drawing.Point(0, 160)
		Me.PP_EDT_Operation_Start.LayoutKey = "X=1;Y=8;H=2;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Operation_Start.Multiline = True
		Me.PP_EDT_Operation_Start.Name = "PP_EDT_Operation_Start"
		Me.PP_EDT_Operation_Start.Options = ""
		Me.PP_EDT_Operation_Start.Size = New System.Drawing.Size(300, 50)
		Me.PP_EDT_Operation_Start.SourceText = "PP_EDT_Operation_Start"
		Me.PP_EDT_Operation_Start.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Operation_Start.TabIndex = 0
		Me.PP_EDT_Operation_Start.WordWrap = False
		'
		'PP_EDT_Tool_Change
		'
		Me.PP_EDT_Tool_Change.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Tool_Change.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Tool_Change.ConfigText = ""
		Me.PP_EDT_Tool_Change.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Tool_Change.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Tool_Change.Linecount = 5
		Me.PP_EDT_Tool_Change.Location = New System.Drawing.Point(0, 230)
		Me.PP_EDT_Tool_Change.LayoutKey = "X=1;Y=11;H=2;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Tool_Change.Multiline = True
		Me.PP_EDT_Tool_Change.Name = "PP_EDT_Tool_Change"
		Me.PP_EDT_Tool_Change.Options = ""
		Me.PP_EDT_Tool_Change.Size = New System.Drawing.Size(300, 50)
		Me.PP_EDT_Tool_Change.SourceText = "PP_EDT_Tool_Change"
		Me.PP_EDT_Tool_Change.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Tool_Change.TabIndex = 0
		Me.PP_EDT_Tool_Change.WordWrap = False
		'
		'PP_EDT_Laser_A_UP
		'
		Me.PP_EDT_Laser_A_UP.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Laser_A_UP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Laser_A_UP.ConfigText = ""
		Me.PP_EDT_Laser_A_UP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Laser_A_UP.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Laser_A_UP.Linecount = 4
		Me.PP_EDT_Laser_A_UP.Location = New System.Drawing.Point(300, 230)
		Me.PP_EDT_Laser_A_UP.LayoutKey = "X=2;Y=11;W_MIN=300;W_MAX=500"
		Me.PP_EDT_Laser_A_UP.Multiline = True
		Me.PP_EDT_Laser_A_UP.Name = "PP_EDT_Laser_A_UP"
		Me.PP_EDT_Laser_A_UP.Options = ""
		Me.PP_EDT_Laser_A_UP.Size = New System.Drawing.Size(300, 30)
		Me.PP_EDT_Laser_A_UP.SourceText = "PP_EDT_Laser_A_UP"
		Me.PP_EDT_Laser_A_UP.NominalSize = New System.Drawing.Size(300, 20)
		Me.PP_EDT_Laser_A_UP.TabIndex = 0
		Me.PP_EDT_Laser_A_UP.WordWrap = False
		'
		'PP_PNL_Values
		'
		Me.PP_PNL_Values.Controls.Add(Me.PP_BTN_OK_3)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_F_G00Z)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_F_G00Z)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_F_G00)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_N)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_N)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Down_Z)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Up_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Name)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Format)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Scale)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Start_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Repeat)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Enable)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Order)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Format_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_EDT_Name_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Start_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_F_G00)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Enable_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Order_S)
		Me.PP_PNL_Values.Controls.Add(Me.lbl_N)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Down_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Up_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_LBL_Up_Down_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Up_Down_Z)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_F)
		Me.PP_PNL_Values.Controls.Add(Me.PP_UD_Scale_S)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_J)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_X)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_I)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_Y)
		Me.PP_PNL_Values.Controls.Add(Me.PP_CHK_Repeat_Z)
		Me.PP_PNL_Values.Location = New System.Drawing.Point(0, 580)
		Me.PP_PNL_Values.LayoutKey = ""
		Me.PP_PNL_Values.Name = "PP_PNL_Values"
		Me.PP_PNL_Values.Size = New System.Drawing.Size(720, 230)
		Me.PP_PNL_Values.TabIndex = 3
		'
		'PP_BTN_OK_3
		'
		Me.PP_BTN_OK_3.PicSpec = "Yes"
		Me.PP_BTN_OK_3.Align = Alignment.C
		Me.PP_BTN_OK_3.ConfigText = "OK"
		Me.PP_BTN_OK_3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_OK_3.Location = New System.Drawing.Point(0, 200)
		Me.PP_BTN_OK_3.LayoutKey = "X=1;Y=11;L=9"
		Me.PP_BTN_OK_3.Name = "PP_BTN_OK_3"
		Me.PP_BTN_OK_3.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_3.SourceText = "OK"
		Me.PP_BTN_OK_3.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_3.TabIndex = 6
		Me.PP_BTN_OK_3.TabStop = False
		Me.PP_BTN_OK_3.Tag = ""
		'
		'lbl_X
		'
		Me.lbl_X.ConfigText = ""
		Me.lbl_X.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_X.ForeColor = System.Drawing.Color.Black
		Me.lbl_X.Location = New System.Drawing.Point(80, 0)
		Me.lbl_X.LayoutKey = "Y=1;X=2"
		Me.lbl_X.Name = "lbl_X"
		Me.lbl_X.Size = New System.Drawing.Size(80, 20)
		Me.lbl_X.SourceText = """X:"""
		Me.lbl_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_X.TabIndex = 0
		Me.lbl_X.Tag = ""
		Me.lbl_X.Text = "X:"
		Me.lbl_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_LBL_F_G00Z
		'
		Me.PP_LBL_F_G00Z.ConfigText = ""
		Me.PP_LBL_F_G00Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_F_G00Z.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_F_G00Z.Location = New System.Drawing.Point(400, 160)
		Me.PP_LBL_F_G00Z.LayoutKey = "Y=9;X=5;L=2"
		Me.PP_LBL_F_G00Z.Name = "PP_LBL_F_G00Z"
		Me.PP_LBL_F_G00Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_F_G00Z.SourceText = "PP_EDT_F_G00Z"
		Me.PP_LBL_F_G00Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_F_G00Z.TabIndex = 0
		Me.PP_LBL_F_G00Z.Tag = ""
		Me.PP_LBL_F_G00Z.Text = "Eilgang Z:"
		Me.PP_LBL_F_G00Z.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lbl_Y
		'
		Me.lbl_Y.ConfigText = ""
		Me.lbl_Y.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_Y.ForeColor = System.Drawing.Color.Black
		Me.lbl_Y.Location = New System.Drawing.Point(160, 0)
		Me.lbl_Y.LayoutKey = "Y=1;X=3"
		Me.lbl_Y.Name = "lbl_Y"
		Me.lbl_Y.Size = New System.Drawing.Size(80, 20)
		Me.lbl_Y.SourceText = """Y:"""
		Me.lbl_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_Y.TabIndex = 0
		Me.lbl_Y.Tag = ""
		Me.lbl_Y.Text = "Y:"
		Me.lbl_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_F_G00Z
		'
		Me.PP_EDT_F_G00Z.BackColor = System.Drawing.Color.White
		Me.PP_EDT_F_G00Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_F_G00Z.ConfigText = ""
		Me.PP_EDT_F_G00Z.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_F_G00Z.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_F_G00Z.Linecount = 1
		Me.PP_EDT_F_G00Z.Location = New System.Drawing.Point(480, 160)
		Me.PP_EDT_F_G00Z.LayoutKey = "Y=9;X=7"
		Me.PP_EDT_F_G00Z.Name = "PP_EDT_F_G00Z"
		Me.PP_EDT_F_G00Z.Options = ""
		Me.PP_EDT_F_G00Z.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_F_G00Z.SourceText = "PP_EDT_F_G00Z"
		Me.PP_EDT_F_G00Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_F_G00Z.TabIndex = 100
		'
		'lbl_Z
		'
		Me.lbl_Z.ConfigText = ""
		Me.lbl_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_Z.ForeColor = System.Drawing.Color.Black
		Me.lbl_Z.Location = New System.Drawing.Point(240, 0)
		Me.lbl_Z.LayoutKey = "Y=1;X=4"
		Me.lbl_Z.Name = "lbl_Z"
		Me.lbl_Z.Size = New System.Drawing.Size(80, 20)
		Me.lbl_Z.SourceText = """Z:"""
		Me.lbl_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_Z.TabIndex = 0
		Me.lbl_Z.Tag = ""
		Me.lbl_Z.Text = "Z:"
		Me.lbl_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_F_G00
		'
		Me.PP_EDT_F_G00.BackColor = System.Drawing.Color.White
		Me.PP_EDT_F_G00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_F_G00.ConfigText = ""
		Me.PP_EDT_F_G00.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_F_G00.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_F_G00.Linecount = 1
		Me.PP_EDT_F_G00.Location = New System.Drawing.Point(480, 140)
		Me.PP_EDT_F_G00.LayoutKey = "Y=8;X=7"
		Me.PP_EDT_F_G00.Name = "PP_EDT_F_G00"
		Me.PP_EDT_F_G00.Options = ""
		Me.PP_EDT_F_G00.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_F_G00.SourceText = "PP_EDT_F_G00"
		Me.PP_EDT_F_G00.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_F_G00.TabIndex = 100
		'
		'lbl_I
		'
		Me.lbl_I.ConfigText = ""
		Me.lbl_I.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_I.ForeColor = System.Drawing.Color.Black
		Me.lbl_I.Location = New System.Drawing.Point(320, 0)
		Me.lbl_I.LayoutKey = "Y=1;X=5"
		Me.lbl_I.Name = "lbl_I"
		Me.lbl_I.Size = New System.Drawing.Size(80, 20)
		Me.lbl_I.SourceText = """I:"""
		Me.lbl_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_I.TabIndex = 0
		Me.lbl_I.Tag = ""
		Me.lbl_I.Text = "I:"
		Me.lbl_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_Format_N
		'
		Me.PP_EDT_Format_N.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_N.ConfigText = ""
		Me.PP_EDT_Format_N.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_N.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_N.Linecount = 1
		Me.PP_EDT_Format_N.Location = New System.Drawing.Point(640, 40)
		Me.PP_EDT_Format_N.LayoutKey = "Y=3;X=9"
		Me.PP_EDT_Format_N.Name = "PP_EDT_Format_N"
		Me.PP_EDT_Format_N.Options = ""
		Me.PP_EDT_Format_N.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_N.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_N.TabIndex = 100
		'
		'lbl_J
		'
		Me.lbl_J.ConfigText = ""
		Me.lbl_J.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_J.ForeColor = System.Drawing.Color.Black
		Me.lbl_J.Location = New System.Drawing.Point(400, 0)
		Me.lbl_J.LayoutKey = "Y=1;X=6"
		Me.lbl_J.Name = "lbl_J"
		Me.lbl_J.Size = New System.Drawing.Size(80, 20)
		Me.lbl_J.SourceText = """J:"""
		Me.lbl_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_J.TabIndex = 0
		Me.lbl_J.Tag = ""
		Me.lbl_J.Text = "J:"
		Me.lbl_J.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_Name_N
		'
		Me.PP_EDT_Name_N.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_N.ConfigText = ""
		Me.PP_EDT_Name_N.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_N.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_N.Linecount = 1
		Me.PP_EDT_Name_N.Location = New System.Drawing.Point(640, 20)
		Me.PP_EDT_Name_N.LayoutKey = "Y=2;X=9"
		Me.PP_EDT_Name_N.Name = "PP_EDT_Name_N"
		Me.PP_EDT_Name_N.Options = ""
		Me.PP_EDT_Name_N.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_N.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_N.TabIndex = 100
		'
		'lbl_F
		'
		Me.lbl_F.ConfigText = ""
		Me.lbl_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_F.ForeColor = System.Drawing.Color.Black
		Me.lbl_F.Location = New System.Drawing.Point(480, 0)
		Me.lbl_F.LayoutKey = "Y=1;X=7"
		Me.lbl_F.Name = "lbl_F"
		Me.lbl_F.Size = New System.Drawing.Size(80, 20)
		Me.lbl_F.SourceText = """F:"""
		Me.lbl_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_F.TabIndex = 0
		Me.lbl_F.Tag = ""
		Me.lbl_F.Text = "F:"
		Me.lbl_F.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_Down_Z
		'
		Me.PP_EDT_Down_Z.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Down_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Down_Z.ConfigText = ""
		Me.PP_EDT_Down_Z.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Down_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Down_Z.Linecount = 1
		Me.PP_EDT_Down_Z.Location = New System.Drawing.Point(240, 180)
		Me.PP_EDT_Down_Z.LayoutKey = "Y=10;X=4"
		Me.PP_EDT_Down_Z.Name = "PP_EDT_Down_Z"
		Me.PP_EDT_Down_Z.Options = ""
		Me.PP_EDT_Down_Z.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Down_Z.SourceText = "PP_EDT_Down_Z"
		Me.PP_EDT_Down_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Down_Z.TabIndex = 100
		'
		'lbl_S
		'
		Me.lbl_S.ConfigText = ""
		Me.lbl_S.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_S.ForeColor = System.Drawing.Color.Black
		Me.lbl_S.Location = New System.Drawing.Point(560, 0)
		Me.lbl_S.LayoutKey = "Y=1;X=8"
		Me.lbl_S.Name = "lbl_S"
		Me.lbl_S.Size = New System.Drawing.Size(80, 20)
		Me.lbl_S.SourceText = """S:"""
		Me.lbl_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_S.TabIndex = 0
		Me.lbl_S.Tag = ""
		Me.lbl_S.Text = "S:"
		Me.lbl_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_EDT_Up_Z
		'
		Me.PP_EDT_Up_Z.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Up_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Up_Z.ConfigText = ""
		Me.PP_EDT_Up_Z.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Up_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Up_Z.Linecount = 1
		Me.PP_EDT_Up_Z.Location = New System.Drawing.Point(240, 160)
		Me.PP_EDT_Up_Z.LayoutKey = "Y=9;X=4"
		Me.PP_EDT_Up_Z.Name = "PP_EDT_Up_Z"
		Me.PP_EDT_Up_Z.Options = ""
		Me.PP_EDT_Up_Z.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Up_Z.SourceText = "PP_EDT_Up_Z"
		Me.PP_EDT_Up_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Up_Z.TabIndex = 100
		'
		'PP_LBL_Name
		'
		Me.PP_LBL_Name.ConfigText = ""
		Me.PP_LBL_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Name.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Name.Location = New System.Drawing.Point(0, 20)
		Me.PP_LBL_Name.LayoutKey = "Y=2;X=1"
		Me.PP_LBL_Name.Name = "PP_LBL_Name"
		Me.PP_LBL_Name.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Name.SourceText = "PP_EDT_Name"
		Me.PP_LBL_Name.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Name.TabIndex = 0
		Me.PP_LBL_Name.Tag = ""
		Me.PP_LBL_Name.Text = "Name:"
		Me.PP_LBL_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_S
		'
		Me.PP_EDT_Format_S.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_S.ConfigText = ""
		Me.PP_EDT_Format_S.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_S.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_S.Linecount = 1
		Me.PP_EDT_Format_S.Location = New System.Drawing.Point(560, 40)
		Me.PP_EDT_Format_S.LayoutKey = "Y=3;X=8"
		Me.PP_EDT_Format_S.Name = "PP_EDT_Format_S"
		Me.PP_EDT_Format_S.Options = ""
		Me.PP_EDT_Format_S.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_S.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_S.TabIndex = 100
		'
		'PP_LBL_Format
		'
		Me.PP_LBL_Format.ConfigText = ""
		Me.PP_LBL_Format.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Format.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Format.Location = New System.Drawing.Point(0, 40)
		Me.PP_LBL_Format.LayoutKey = "Y=3;X=1"
		Me.PP_LBL_Format.Name = "PP_LBL_Format"
		Me.PP_LBL_Format.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Format.SourceText = "PP_EDT_Format"
		Me.PP_LBL_Format.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Format.TabIndex = 0
		Me.PP_LBL_Format.Tag = ""
		Me.PP_LBL_Format.Text = "Formatierung:"
		Me.PP_LBL_Format.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_F
		'
		Me.PP_EDT_Format_F.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_F.ConfigText = ""
		Me.PP_EDT_Format_F.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_F.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_F.Linecount = 1
		Me.PP_EDT_Format_F.Location = New System.Drawing.Point(480, 40)
		Me.PP_EDT_Format_F.LayoutKey = "Y=3;X=7"
		Me.PP_EDT_Format_F.Name = "PP_EDT_Format_F"
		Me.PP_EDT_Format_F.Options = ""
		Me.PP_EDT_Format_F.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_F.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_F.TabIndex = 100
		'
		'PP_LBL_Scale
		'
		Me.PP_LBL_Scale.ConfigText = ""
		Me.PP_LBL_Scale.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Scale.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Scale.Location = New System.Drawing.Point(0, 80)
		Me.PP_LBL_Scale.LayoutKey = "Y=5;X=1"
		Me.PP_LBL_Scale.Name = "PP_LBL_Scale"
		Me.PP_LBL_Scale.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Scale.SourceText = "PP_UD_Scale"
		Me.PP_LBL_Scale.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Scale.TabIndex = 0
		Me.PP_LBL_Scale.Tag = ""
		Me.PP_LBL_Scale.Text = "Skalierung:"
		Me.PP_LBL_Scale.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_J
		'
		Me.PP_EDT_Format_J.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_J.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_J.ConfigText = ""
		Me.PP_EDT_Format_J.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_J.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_J.Linecount = 1
		Me.PP_EDT_Format_J.Location = New System.Drawing.Point(400, 40)
		Me.PP_EDT_Format_J.LayoutKey = "Y=3;X=6"
		Me.PP_EDT_Format_J.Name = "PP_EDT_Format_J"
		Me.PP_EDT_Format_J.Options = ""
		Me.PP_EDT_Format_J.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_J.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_J.TabIndex = 100
		'
		'PP_LBL_Start_N
		'
		Me.PP_LBL_Start_N.ConfigText = ""
		Me.PP_LBL_Start_N.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Start_N.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Start_N.Location = New System.Drawing.Point(560, 140)
		Me.PP_LBL_Start_N.LayoutKey = "Y=8;X=8"
		Me.PP_LBL_Start_N.Name = "PP_LBL_Start_N"
		Me.PP_LBL_Start_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Start_N.SourceText = "PP_UD_Start_N"
		Me.PP_LBL_Start_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Start_N.TabIndex = 0
		Me.PP_LBL_Start_N.Tag = ""
		Me.PP_LBL_Start_N.Text = "Start:"
		Me.PP_LBL_Start_N.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_I
		'
		Me.PP_EDT_Format_I.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_I.ConfigText = ""
		Me.PP_EDT_Format_I.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_I.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_I.Linecount = 1
		Me.PP_EDT_Format_I.Location = New System.Drawing.Point(320, 40)
		Me.PP_EDT_Format_I.LayoutKey = "Y=3;X=5"
		Me.PP_EDT_Format_I.Name = "PP_EDT_Format_I"
		Me.PP_EDT_Format_I.Options = ""
		Me.PP_EDT_Format_I.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_I.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_I.TabIndex = 100
		'
		'PP_LBL_Repeat
		'
		Me.PP_LBL_Repeat.ConfigText = ""
		Me.PP_LBL_Repeat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Repeat.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Repeat.Location = New System.Drawing.Point(0, 120)
		Me.PP_LBL_Repeat.LayoutKey = "Y=7;X=1"
		Me.PP_LBL_Repeat.Name = "PP_LBL_Repeat"
		Me.PP_LBL_Repeat.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Repeat.SourceText = "PP_CHK_Repeat"
		Me.PP_LBL_Repeat.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Repeat.TabIndex = 0
		Me.PP_LBL_Repeat.Tag = ""
		Me.PP_LBL_Repeat.Text = "Wiederholen:"
		Me.PP_LBL_Repeat.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_Z
		'
		Me.PP_EDT_Format_Z.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_Z.ConfigText = ""
		Me.PP_EDT_Format_Z.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_Z.Linecount = 1
		Me.PP_EDT_Format_Z.Location = New System.Drawing.Point(240, 40)
		Me.PP_EDT_Format_Z.LayoutKey = "Y=3;X=4"
		Me.PP_EDT_Format_Z.Name = "PP_EDT_Format_Z"
		Me.PP_EDT_Format_Z.Options = ""
		Me.PP_EDT_Format_Z.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_Z.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_Z.TabIndex = 100
		'
		'PP_LBL_Enable
		'
		Me.PP_LBL_Enable.ConfigText = ""
		Me.PP_LBL_Enable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Enable.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Enable.Location = New System.Drawing.Point(0, 100)
		Me.PP_LBL_Enable.LayoutKey = "Y=6;X=1"
		Me.PP_LBL_Enable.Name = "PP_LBL_Enable"
		Me.PP_LBL_Enable.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Enable.SourceText = "PP_CHK_Enable"
		Me.PP_LBL_Enable.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Enable.TabIndex = 0
		Me.PP_LBL_Enable.Tag = ""
		Me.PP_LBL_Enable.Text = "Ausgeben:"
		Me.PP_LBL_Enable.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_Y
		'
		Me.PP_EDT_Format_Y.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_Y.ConfigText = ""
		Me.PP_EDT_Format_Y.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_Y.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_Y.Linecount = 1
		Me.PP_EDT_Format_Y.Location = New System.Drawing.Point(160, 40)
		Me.PP_EDT_Format_Y.LayoutKey = "Y=3;X=3"
		Me.PP_EDT_Format_Y.Name = "PP_EDT_Format_Y"
		Me.PP_EDT_Format_Y.Options = ""
		Me.PP_EDT_Format_Y.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_Y.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_Y.TabIndex = 100
		'
		'PP_LBL_Order
		'
		Me.PP_LBL_Order.ConfigText = ""
		Me.PP_LBL_Order.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Order.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Order.Location = New System.Drawing.Point(0, 60)
		Me.PP_LBL_Order.LayoutKey = "Y=4;X=1"
		Me.PP_LBL_Order.Name = "PP_LBL_Order"
		Me.PP_LBL_Order.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Order.SourceText = "PP_UD_Order"
		Me.PP_LBL_Order.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Order.TabIndex = 0
		Me.PP_LBL_Order.Tag = ""
		Me.PP_LBL_Order.Text = "Reihenfolge:"
		Me.PP_LBL_Order.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Format_X
		'
		Me.PP_EDT_Format_X.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Format_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Format_X.ConfigText = ""
		Me.PP_EDT_Format_X.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Format_X.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Format_X.Linecount = 1
		Me.PP_EDT_Format_X.Location = New System.Drawing.Point(80, 40)
		Me.PP_EDT_Format_X.LayoutKey = "Y=3;X=2"
		Me.PP_EDT_Format_X.Name = "PP_EDT_Format_X"
		Me.PP_EDT_Format_X.Options = ""
		Me.PP_EDT_Format_X.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Format_X.SourceText = "PP_EDT_Format"
		Me.PP_EDT_Format_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Format_X.TabIndex = 100
		'
		'PP_CHK_Enable_X
		'
		Me.PP_CHK_Enable_X.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_X.ConfigText = ""
		Me.PP_CHK_Enable_X.DefaultChecked = True
		Me.PP_CHK_Enable_X.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_X.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_X.Location = New System.Drawing.Point(80, 100)
		Me.PP_CHK_Enable_X.LayoutKey = "Y=6;X=2;No_Text;Align=C"
		Me.PP_CHK_Enable_X.Name = "PP_CHK_Enable_X"
		Me.PP_CHK_Enable_X.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_X.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_X.TabIndex = 100
		'
		'PP_EDT_Name_S
		'
		Me.PP_EDT_Name_S.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_S.ConfigText = ""
		Me.PP_EDT_Name_S.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_S.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_S.Linecount = 1
		Me.PP_EDT_Name_S.Location = New System.Drawing.Point(560, 20)
		Me.PP_EDT_Name_S.LayoutKey = "Y=2;X=8"
		Me.PP_EDT_Name_S.Name = "PP_EDT_Name_S"
		Me.PP_EDT_Name_S.Options = ""
		Me.PP_EDT_Name_S.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_S.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_S.TabIndex = 100
		'
		'PP_CHK_Enable_Y
		'
		Me.PP_CHK_Enable_Y.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_Y.ConfigText = ""
		Me.PP_CHK_Enable_Y.DefaultChecked = True
		Me.PP_CHK_Enable_Y.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_Y.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_Y.Location = New System.Drawing.Point(160, 100)
		Me.PP_CHK_Enable_Y.LayoutKey = "Y=6;X=3;No_Text;Align=C"
		Me.PP_CHK_Enable_Y.Name = "PP_CHK_Enable_Y"
		Me.PP_CHK_Enable_Y.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_Y.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_Y.TabIndex = 100
		'
		'PP_EDT_Name_F
		'
		Me.PP_EDT_Name_F.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_F.ConfigText = ""
		Me.PP_EDT_Name_F.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_F.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_F.Linecount = 1
		Me.PP_EDT_Name_F.Location = New System.Drawing.Point(480, 20)
		Me.PP_EDT_Name_F.LayoutKey = "Y=2;X=7"
		Me.PP_EDT_Name_F.Name = "PP_EDT_Name_F"
		Me.PP_EDT_Name_F.Options = ""
		Me.PP_EDT_Name_F.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_F.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_F.TabIndex = 100
		'
		'PP_CHK_Enable_Z
		'
		Me.PP_CHK_Enable_Z.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_Z.ConfigText = ""
		Me.PP_CHK_Enable_Z.DefaultChecked = True
		Me.PP_CHK_Enable_Z.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_Z.Location = New System.Drawing.Point(240, 100)
		Me.PP_CHK_Enable_Z.LayoutKey = "Y=6;X=4;No_Text;Align=C"
		Me.PP_CHK_Enable_Z.Name = "PP_CHK_Enable_Z"
		Me.PP_CHK_Enable_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_Z.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_Z.TabIndex = 100
		'
		'PP_EDT_Name_J
		'
		Me.PP_EDT_Name_J.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_J.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_J.ConfigText = ""
		Me.PP_EDT_Name_J.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_J.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_J.Linecount = 1
		Me.PP_EDT_Name_J.Location = New System.Drawing.Point(400, 20)
		Me.PP_EDT_Name_J.LayoutKey = "Y=2;X=6"
		Me.PP_EDT_Name_J.Name = "PP_EDT_Name_J"
		Me.PP_EDT_Name_J.Options = ""
		Me.PP_EDT_Name_J.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_J.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_J.TabIndex = 100
		'
		'PP_CHK_Enable_I
		'
		Me.PP_CHK_Enable_I.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_I.ConfigText = ""
		Me.PP_CHK_Enable_I.DefaultChecked = True
		Me.PP_CHK_Enable_I.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_I.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_I.Location = New System.Drawing.Point(320, 100)
		Me.PP_CHK_Enable_I.LayoutKey = "Y=6;X=5;No_Text;Align=C"
		Me.PP_CHK_Enable_I.Name = "PP_CHK_Enable_I"
		Me.PP_CHK_Enable_I.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_I.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_I.TabIndex = 100
		'
		'PP_EDT_Name_I
		'
		Me.PP_EDT_Name_I.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_I.ConfigText = ""
		Me.PP_EDT_Name_I.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_I.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_I.Linecount = 1
		Me.PP_EDT_Name_I.Location = New System.Drawing.Point(320, 20)
		Me.PP_EDT_Name_I.LayoutKey = "Y=2;X=5"
		Me.PP_EDT_Name_I.Name = "PP_EDT_Name_I"
		Me.PP_EDT_Name_I.Options = ""
		Me.PP_EDT_Name_I.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_I.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_I.TabIndex = 100
		'
		'PP_CHK_Enable_J
		'
		Me.PP_CHK_Enable_J.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_J.ConfigText = ""
		Me.PP_CHK_Enable_J.DefaultChecked = True
		Me.PP_CHK_Enable_J.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_J.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_J.Location = New System.Drawing.Point(400, 100)
		Me.PP_CHK_Enable_J.LayoutKey = "Y=6;X=6;No_Text;Align=C"
		Me.PP_CHK_Enable_J.Name = "PP_CHK_Enable_J"
		Me.PP_CHK_Enable_J.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_J.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_J.TabIndex = 100
		'
		'PP_EDT_Name_Z
		'
		Me.PP_EDT_Name_Z.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_Z.ConfigText = ""
		Me.PP_EDT_Name_Z.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_Z.Linecount = 1
		Me.PP_EDT_Name_Z.Location = New System.Drawing.Point(240, 20)
		Me.PP_EDT_Name_Z.LayoutKey = "Y=2;X=4"
		Me.PP_EDT_Name_Z.Name = "PP_EDT_Name_Z"
		Me.PP_EDT_Name_Z.Options = ""
		Me.PP_EDT_Name_Z.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_Z.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_Z.TabIndex = 100
		'
		'PP_CHK_Enable_F
		'
		Me.PP_CHK_Enable_F.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_F.ConfigText = ""
		Me.PP_CHK_Enable_F.DefaultChecked = True
		Me.PP_CHK_Enable_F.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_F.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_F.Location = New System.Drawing.Point(480, 100)
		Me.PP_CHK_Enable_F.LayoutKey = "Y=6;X=7;No_Text;Align=C"
		Me.PP_CHK_Enable_F.Name = "PP_CHK_Enable_F"
		Me.PP_CHK_Enable_F.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_F.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_F.TabIndex = 100
		'
		'PP_EDT_Name_Y
		'
		Me.PP_EDT_Name_Y.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_Y.ConfigText = ""
		Me.PP_EDT_Name_Y.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_Y.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_Y.Linecount = 1
		Me.PP_EDT_Name_Y.Location = New System.Drawing.Point(160, 20)
		Me.PP_EDT_Name_Y.LayoutKey = "Y=2;X=3"
		Me.PP_EDT_Name_Y.Name = "PP_EDT_Name_Y"
		Me.PP_EDT_Name_Y.Options = ""
		Me.PP_EDT_Name_Y.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_Y.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_Y.TabIndex = 100
		'
		'PP_CHK_Enable_S
		'
		Me.PP_CHK_Enable_S.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_S.ConfigText = ""
		Me.PP_CHK_Enable_S.DefaultChecked = True
		Me.PP_CHK_Enable_S.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_S.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_S.Location = New System.Drawing.Point(560, 100)
		Me.PP_CHK_Enable_S.LayoutKey = "Y=6;X=8;No_Text;Align=C"
		Me.PP_CHK_Enable_S.Name = "PP_CHK_Enable_S"
		Me.PP_CHK_Enable_S.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_S.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_S.TabIndex = 100
		'
		'PP_EDT_Name_X
		'
		Me.PP_EDT_Name_X.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Name_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Name_X.ConfigText = ""
		Me.PP_EDT_Name_X.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Name_X.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Name_X.Linecount = 1
		Me.PP_EDT_Name_X.Location = New System.Drawing.Point(80, 20)
		Me.PP_EDT_Name_X.LayoutKey = "Y=2;X=2"
		Me.PP_EDT_Name_X.Name = "PP_EDT_Name_X"
		Me.PP_EDT_Name_X.Options = ""
		Me.PP_EDT_Name_X.Size = New System.Drawing.Size(80, 21)
		Me.PP_EDT_Name_X.SourceText = "PP_EDT_Name"
		Me.PP_EDT_Name_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_EDT_Name_X.TabIndex = 100
		'
		'PP_UD_Order_X
		'
		Me.PP_UD_Order_X.Auto = False
		Me.PP_UD_Order_X.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_X.ConfigText = ""
		Me.PP_UD_Order_X.Custom_Format = ""
		Me.PP_UD_Order_X.DefaultValue = 2.0R
		Me.PP_UD_Order_X.Inc = -1.0R
		Me.PP_UD_Order_X.Location = New System.Drawing.Point(80, 60)
		Me.PP_UD_Order_X.LayoutKey = "Y=4;X=2;ALIGN=L"
		Me.PP_UD_Order_X.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_X.Max = 10.0R
		Me.PP_UD_Order_X.Min = 1.0R
		Me.PP_UD_Order_X.Name = "PP_UD_Order_X"
		Me.PP_UD_Order_X.Options = ""
		Me.PP_UD_Order_X.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_X.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_X.Stellen = -1
		Me.PP_UD_Order_X.Steps = False
		Me.PP_UD_Order_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_X.TabIndex = 100
		Me.PP_UD_Order_X.Tag = ""
		Me.PP_UD_Order_X.Unit = Unit2.Int
		'
		'PP_UD_Start_N
		'
		Me.PP_UD_Start_N.Auto = False
		Me.PP_UD_Start_N.BackColor = System.Drawing.Color.White
		Me.PP_UD_Start_N.ConfigText = ""
		Me.PP_UD_Start_N.Custom_Format = ""
		Me.PP_UD_Start_N.DefaultValue = 1.0R
		Me.PP_UD_Start_N.Inc = -1.0R
		Me.PP_UD_Start_N.Location = New System.Drawing.Point(640, 140)
		Me.PP_UD_Start_N.LayoutKey = "Y=8;X=9;ALIGN=L"
		Me.PP_UD_Start_N.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Start_N.Max = 100000.0R
		Me.PP_UD_Start_N.Min = 0.0R
		Me.PP_UD_Start_N.Name = "PP_UD_Start_N"
		Me.PP_UD_Start_N.Options = ""
		Me.PP_UD_Start_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Start_N.SourceText = "PP_UD_Start_N"
		Me.PP_UD_Start_N.Stellen = -1
		Me.PP_UD_Start_N.Steps = False
		Me.PP_UD_Start_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Start_N.TabIndex = 100
		Me.PP_UD_Start_N.Tag = ""
		Me.PP_UD_Start_N.Unit = Unit2.Int
		'
		'PP_UD_Order_Y
		'
		Me.PP_UD_Order_Y.Auto = False
		Me.PP_UD_Order_Y.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_Y.ConfigText = ""
		Me.PP_UD_Order_Y.Custom_Format = ""
		Me.PP_UD_Order_Y.DefaultValue = 3.0R
		Me.PP_UD_Order_Y.Inc = -1.0R
		Me.PP_UD_Order_Y.Location = New System.Drawing.Point(160, 60)
		Me.PP_UD_Order_Y.LayoutKey = "Y=4;X=3;ALIGN=L"
		Me.PP_UD_Order_Y.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_Y.Max = 10.0R
		Me.PP_UD_Order_Y.Min = 1.0R
		Me.PP_UD_Order_Y.Name = "PP_UD_Order_Y"
		Me.PP_UD_Order_Y.Options = ""
		Me.PP_UD_Order_Y.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_Y.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_Y.Stellen = -1
		Me.PP_UD_Order_Y.Steps = False
		Me.PP_UD_Order_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_Y.TabIndex = 100
		Me.PP_UD_Order_Y.Tag = ""
		Me.PP_UD_Order_Y.Unit = Unit2.Int
		'
		'PP_LBL_F_G00
		'
		Me.PP_LBL_F_G00.ConfigText = ""
		Me.PP_LBL_F_G00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_F_G00.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_F_G00.Location = New System.Drawing.Point(400, 140)
		Me.PP_LBL_F_G00.LayoutKey = "Y=8;X=5;L=2"
		Me.PP_LBL_F_G00.Name = "PP_LBL_F_G00"
		Me.PP_LBL_F_G00.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_F_G00.SourceText = "PP_EDT_F_G00"
		Me.PP_LBL_F_G00.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_F_G00.TabIndex = 0
		Me.PP_LBL_F_G00.Tag = ""
		Me.PP_LBL_F_G00.Text = "Eilgang XY:"
		Me.PP_LBL_F_G00.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_UD_Order_Z
		'
		Me.PP_UD_Order_Z.Auto = False
		Me.PP_UD_Order_Z.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_Z.ConfigText = ""
		Me.PP_UD_Order_Z.Custom_Format = ""
		Me.PP_UD_Order_Z.DefaultValue = 4.0R
		Me.PP_UD_Order_Z.Inc = -1.0R
		Me.PP_UD_Order_Z.Location = New System.Drawing.Point(240, 60)
		Me.PP_UD_Order_Z.LayoutKey = "Y=4;X=4;ALIGN=L"
		Me.PP_UD_Order_Z.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_Z.Max = 10.0R
		Me.PP_UD_Order_Z.Min = 1.0R
		Me.PP_UD_Order_Z.Name = "PP_UD_Order_Z"
		Me.PP_UD_Order_Z.Options = ""
		Me.PP_UD_Order_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_Z.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_Z.Stellen = -1
		Me.PP_UD_Order_Z.Steps = False
		Me.PP_UD_Order_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_Z.TabIndex = 100
		Me.PP_UD_Order_Z.Tag = ""
		Me.PP_UD_Order_Z.Unit = Unit2.Int
		'
		'PP_CHK_Repeat_N
		'
		Me.PP_CHK_Repeat_N.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_N.ConfigText = ""
		Me.PP_CHK_Repeat_N.DefaultChecked = False
		Me.PP_CHK_Repeat_N.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_N.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_N.Location = New System.Drawing.Point(640, 120)
		Me.PP_CHK_Repeat_N.LayoutKey = "Y=7;X=9;No_Text;Align=C"
		Me.PP_CHK_Repeat_N.Name = "PP_CHK_Repeat_N"
		Me.PP_CHK_Repeat_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_N.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_N.TabIndex = 100
		Me.PP_CHK_Repeat_N.Visible = False
		'
		'PP_UD_Order_I
		'
		Me.PP_UD_Order_I.Auto = False
		Me.PP_UD_Order_I.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_I.ConfigText = ""
		Me.PP_UD_Order_I.Custom_Format = ""
		Me.PP_UD_Order_I.DefaultValue = 5.0R
		Me.PP_UD_Order_I.Inc = -1.0R
		Me.PP_UD_Order_I.Location = New System.Drawing.Point(320, 60)
		Me.PP_UD_Order_I.LayoutKey = "Y=4;X=5;ALIGN=L"
		Me.PP_UD_Order_I.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_I.Max = 10.0R
		Me.PP_UD_Order_I.Min = 1.0R
		Me.PP_UD_Order_I.Name = "PP_UD_Order_I"
		Me.PP_UD_Order_I.Options = ""
		Me.PP_UD_Order_I.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_I.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_I.Stellen = -1
		Me.PP_UD_Order_I.Steps = False
		Me.PP_UD_Order_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_I.TabIndex = 100
		Me.PP_UD_Order_I.Tag = ""
		Me.PP_UD_Order_I.Unit = Unit2.Int
		'
		'PP_UD_Order_N
		'
		Me.PP_UD_Order_N.Auto = False
		Me.PP_UD_Order_N.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_N.ConfigText = ""
		Me.PP_UD_Order_N.Custom_Format = ""
		Me.PP_UD_Order_N.DefaultValue = 8.0R
		Me.PP_UD_Order_N.Inc = -1.0R
		Me.PP_UD_Order_N.Location = New System.Drawing.Point(640, 60)
		Me.PP_UD_Order_N.LayoutKey = "Y=4;X=9;ALIGN=L"
		Me.PP_UD_Order_N.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_N.Max = 10.0R
		Me.PP_UD_Order_N.Min = 1.0R
		Me.PP_UD_Order_N.Name = "PP_UD_Order_N"
		Me.PP_UD_Order_N.Options = ""
		Me.PP_UD_Order_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_N.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_N.Stellen = -1
		Me.PP_UD_Order_N.Steps = False
		Me.PP_UD_Order_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_N.TabIndex = 100
		Me.PP_UD_Order_N.Tag = ""
		Me.PP_UD_Order_N.Unit = Unit2.Int
		'
		'PP_UD_Order_J
		'
		Me.PP_UD_Order_J.Auto = False
		Me.PP_UD_Order_J.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_J.ConfigText = ""
		Me.PP_UD_Order_J.Custom_Format = ""
		Me.PP_UD_Order_J.DefaultValue = 6.0R
		Me.PP_UD_Order_J.Inc = -1.0R
		Me.PP_UD_Order_J.Location = New System.Drawing.Point(400, 60)
		Me.PP_UD_Order_J.LayoutKey = "Y=4;X=6;ALIGN=L"
		Me.PP_UD_Order_J.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_J.Max = 10.0R
		Me.PP_UD_Order_J.Min = 1.0R
		Me.PP_UD_Order_J.Name = "PP_UD_Order_J"
		Me.PP_UD_Order_J.Options = ""
		Me.PP_UD_Order_J.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_J.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_J.Stellen = -1
		Me.PP_UD_Order_J.Steps = False
		Me.PP_UD_Order_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_J.TabIndex = 100
		Me.PP_UD_Order_J.Tag = ""
		Me.PP_UD_Order_J.Unit = Unit2.Int
		'
		'PP_UD_Scale_N
		'
		Me.PP_UD_Scale_N.Auto = False
		Me.PP_UD_Scale_N.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_N.ConfigText = ""
		Me.PP_UD_Scale_N.Custom_Format = ""
		Me.PP_UD_Scale_N.DefaultValue = 1.0R
		Me.PP_UD_Scale_N.Inc = -1.0R
		Me.PP_UD_Scale_N.Location = New System.Drawing.Point(640, 80)
		Me.PP_UD_Scale_N.LayoutKey = "Y=5;X=9;ALIGN=L"
		Me.PP_UD_Scale_N.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_N.Max = 1000.0R
		Me.PP_UD_Scale_N.Min = -1000.0R
		Me.PP_UD_Scale_N.Name = "PP_UD_Scale_N"
		Me.PP_UD_Scale_N.Options = ""
		Me.PP_UD_Scale_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_N.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_N.Stellen = -1
		Me.PP_UD_Scale_N.Steps = False
		Me.PP_UD_Scale_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_N.TabIndex = 100
		Me.PP_UD_Scale_N.Tag = ""
		Me.PP_UD_Scale_N.Unit = Unit2.Float_Faktor
		'
		'PP_UD_Order_F
		'
		Me.PP_UD_Order_F.Auto = False
		Me.PP_UD_Order_F.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_F.ConfigText = ""
		Me.PP_UD_Order_F.Custom_Format = ""
		Me.PP_UD_Order_F.DefaultValue = 7.0R
		Me.PP_UD_Order_F.Inc = -1.0R
		Me.PP_UD_Order_F.Location = New System.Drawing.Point(480, 60)
		Me.PP_UD_Order_F.LayoutKey = "Y=4;X=7;ALIGN=L"
		Me.PP_UD_Order_F.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_F.Max = 10.0R
		Me.PP_UD_Order_F.Min = 1.0R
		Me.PP_UD_Order_F.Name = "PP_UD_Order_F"
		Me.PP_UD_Order_F.Options = ""
		Me.PP_UD_Order_F.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_F.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_F.Stellen = -1
		Me.PP_UD_Order_F.Steps = False
		Me.PP_UD_Order_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_F.TabIndex = 100
		Me.PP_UD_Order_F.Tag = ""
		Me.PP_UD_Order_F.Unit = Unit2.Int
		'
		'PP_CHK_Enable_N
		'
		Me.PP_CHK_Enable_N.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Enable_N.ConfigText = ""
		Me.PP_CHK_Enable_N.DefaultChecked = True
		Me.PP_CHK_Enable_N.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Enable_N.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Enable_N.Location = New System.Drawing.Point(640, 100)
		Me.PP_CHK_Enable_N.LayoutKey = "Y=6;X=9;No_Text;Align=C"
		Me.PP_CHK_Enable_N.Name = "PP_CHK_Enable_N"
		Me.PP_CHK_Enable_N.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_N.SourceText = "PP_CHK_Enable"
		Me.PP_CHK_Enable_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Enable_N.TabIndex = 100
		'
		'PP_UD_Order_S
		'
		Me.PP_UD_Order_S.Auto = False
		Me.PP_UD_Order_S.BackColor = System.Drawing.Color.White
		Me.PP_UD_Order_S.ConfigText = ""
		Me.PP_UD_Order_S.Custom_Format = ""
		Me.PP_UD_Order_S.DefaultValue = 8.0R
		Me.PP_UD_Order_S.Inc = -1.0R
		Me.PP_UD_Order_S.Location = New System.Drawing.Point(560, 60)
		Me.PP_UD_Order_S.LayoutKey = "Y=4;X=8;ALIGN=L"
		Me.PP_UD_Order_S.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Order_S.Max = 10.0R
		Me.PP_UD_Order_S.Min = 1.0R
		Me.PP_UD_Order_S.Name = "PP_UD_Order_S"
		Me.PP_UD_Order_S.Options = ""
		Me.PP_UD_Order_S.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_S.SourceText = "PP_UD_Order"
		Me.PP_UD_Order_S.Stellen = -1
		Me.PP_UD_Order_S.Steps = False
		Me.PP_UD_Order_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Order_S.TabIndex = 100
		Me.PP_UD_Order_S.Tag = ""
		Me.PP_UD_Order_S.Unit = Unit2.Int
		'
		'lbl_N
		'
		Me.lbl_N.ConfigText = ""
		Me.lbl_N.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.lbl_N.ForeColor = System.Drawing.Color.Black
		Me.lbl_N.Location = New System.Drawing.Point(640, 0)
		Me.lbl_N.LayoutKey = "Y=1;X=9"
		Me.lbl_N.Name = "lbl_N"
		Me.lbl_N.Size = New System.Drawing.Size(80, 20)
		Me.lbl_N.SourceText = """N:"""
		Me.lbl_N.NominalSize = New System.Drawing.Size(80, 20)
		Me.lbl_N.TabIndex = 0
		Me.lbl_N.Tag = ""
		Me.lbl_N.Text = "N:"
		Me.lbl_N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PP_UD_Scale_X
		'
		Me.PP_UD_Scale_X.Auto = False
		Me.PP_UD_Scale_X.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_X.ConfigText = ""
		Me.PP_UD_Scale_X.Custom_Format = ""
		Me.PP_UD_Scale_X.DefaultValue = 1.0R
		Me.PP_UD_Scale_X.Inc = -1.0R
		Me.PP_UD_Scale_X.Location = New System.Drawing.Point(80, 80)
		Me.PP_UD_Scale_X.LayoutKey = "Y=5;X=2;ALIGN=L"
		Me.PP_UD_Scale_X.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_X.Max = 1000.0R
		Me.PP_UD_Scale_X.Min = -1000.0R
		Me.PP_UD_Scale_X.Name = "PP_UD_Scale_X"
		Me.PP_UD_Scale_X.Options = ""
		Me.PP_UD_Scale_X.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_X.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_X.Stellen = -1
		Me.PP_UD_Scale_X.Steps = False
		Me.PP_UD_Scale_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_X.TabIndex = 100
		Me.PP_UD_Scale_X.Tag = ""
		Me.PP_UD_Scale_X.Unit = Unit2.Float_Faktor
		'
		'PP_LBL_Down_Z
		'
		Me.PP_LBL_Down_Z.ConfigText = ""
		Me.PP_LBL_Down_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Down_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Down_Z.Location = New System.Drawing.Point(160, 180)
		Me.PP_LBL_Down_Z.LayoutKey = "Y=10;X=1;L=3"
		Me.PP_LBL_Down_Z.Name = "PP_LBL_Down_Z"
		Me.PP_LBL_Down_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Down_Z.SourceText = "PP_EDT_Down_Z"
		Me.PP_LBL_Down_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Down_Z.TabIndex = 0
		Me.PP_LBL_Down_Z.Tag = ""
		Me.PP_LBL_Down_Z.Text = "Runter:"
		Me.PP_LBL_Down_Z.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_UD_Scale_Y
		'
		Me.PP_UD_Scale_Y.Auto = False
		Me.PP_UD_Scale_Y.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_Y.ConfigText = ""
		Me.PP_UD_Scale_Y.Custom_Format = ""
		Me.PP_UD_Scale_Y.DefaultValue = 1.0R
		Me.PP_UD_Scale_Y.Inc = -1.0R
		Me.PP_UD_Scale_Y.Location = New System.Drawing.Point(160, 80)
		Me.PP_UD_Scale_Y.LayoutKey = "Y=5;X=3;ALIGN=L"
		Me.PP_UD_Scale_Y.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_Y.Max = 1000.0R
		Me.PP_UD_Scale_Y.Min = -1000.0R
		Me.PP_UD_Scale_Y.Name = "PP_UD_Scale_Y"
		Me.PP_UD_Scale_Y.Options = ""
		Me.PP_UD_Scale_Y.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_Y.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_Y.Stellen = -1
		Me.PP_UD_Scale_Y.Steps = False
		Me.PP_UD_Scale_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_Y.TabIndex = 100
		Me.PP_UD_Scale_Y.Tag = ""
		Me.PP_UD_Scale_Y.Unit = Unit2.Float_Faktor
		'
		'PP_LBL_Up_Z
		'
		Me.PP_LBL_Up_Z.ConfigText = ""
		Me.PP_LBL_Up_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Up_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Up_Z.Location = New System.Drawing.Point(160, 160)
		Me.PP_LBL_Up_Z.LayoutKey = "Y=9;X=1;L=3"
		Me.PP_LBL_Up_Z.Name = "PP_LBL_Up_Z"
		Me.PP_LBL_Up_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Up_Z.SourceText = "PP_EDT_Up_Z"
		Me.PP_LBL_Up_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Up_Z.TabIndex = 0
		Me.PP_LBL_Up_Z.Tag = ""
		Me.PP_LBL_Up_Z.Text = "Hoch:"
		Me.PP_LBL_Up_Z.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_UD_Scale_Z
		'
		Me.PP_UD_Scale_Z.Auto = False
		Me.PP_UD_Scale_Z.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_Z.ConfigText = "Scale Z"
		Me.PP_UD_Scale_Z.Custom_Format = ""
		Me.PP_UD_Scale_Z.DefaultValue = 1.0R
		Me.PP_UD_Scale_Z.Inc = -1.0R
		Me.PP_UD_Scale_Z.Location = New System.Drawing.Point(240, 80)
		Me.PP_UD_Scale_Z.LayoutKey = "Y=5;X=4;ALIGN=L"
		Me.PP_UD_Scale_Z.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_Z.Max = 1000.0R
		Me.PP_UD_Scale_Z.Min = -1000.0R
		Me.PP_UD_Scale_Z.Name = "PP_UD_Scale_Z"
		Me.PP_UD_Scale_Z.Options = ""
		Me.PP_UD_Scale_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_Z.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_Z.Stellen = -1
		Me.PP_UD_Scale_Z.Steps = False
		Me.PP_UD_Scale_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_Z.TabIndex = 100
		Me.PP_UD_Scale_Z.Tag = ""
		Me.PP_UD_Scale_Z.Unit = Unit2.Float_Faktor
		'
		'PP_LBL_Up_Down_Z
		'
		Me.PP_LBL_Up_Down_Z.ConfigText = ""
		Me.PP_LBL_Up_Down_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Up_Down_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Up_Down_Z.Location = New System.Drawing.Point(160, 140)
		Me.PP_LBL_Up_Down_Z.LayoutKey = "Y=8;X=1;L=3"
		Me.PP_LBL_Up_Down_Z.Name = "PP_LBL_Up_Down_Z"
		Me.PP_LBL_Up_Down_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Up_Down_Z.SourceText = "PP_CHK_Up_Down_Z"
		Me.PP_LBL_Up_Down_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_LBL_Up_Down_Z.TabIndex = 0
		Me.PP_LBL_Up_Down_Z.Tag = ""
		Me.PP_LBL_Up_Down_Z.Text = "Plotterachse:"
		Me.PP_LBL_Up_Down_Z.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_UD_Scale_I
		'
		Me.PP_UD_Scale_I.Auto = False
		Me.PP_UD_Scale_I.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_I.ConfigText = ""
		Me.PP_UD_Scale_I.Custom_Format = ""
		Me.PP_UD_Scale_I.DefaultValue = 1.0R
		Me.PP_UD_Scale_I.Inc = -1.0R
		Me.PP_UD_Scale_I.Location = New System.Drawing.Point(320, 80)
		Me.PP_UD_Scale_I.LayoutKey = "Y=5;X=5;ALIGN=L"
		Me.PP_UD_Scale_I.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_I.Max = 1000.0R
		Me.PP_UD_Scale_I.Min = -1000.0R
		Me.PP_UD_Scale_I.Name = "PP_UD_Scale_I"
		Me.PP_UD_Scale_I.Options = ""
		Me.PP_UD_Scale_I.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_I.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_I.Stellen = -1
		Me.PP_UD_Scale_I.Steps = False
		Me.PP_UD_Scale_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_I.TabIndex = 100
		Me.PP_UD_Scale_I.Tag = ""
		Me.PP_UD_Scale_I.Unit = Unit2.Float_Faktor
		'
		'PP_CHK_Up_Down_Z
		'
		Me.PP_CHK_Up_Down_Z.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Up_Down_Z.ConfigText = ""
		Me.PP_CHK_Up_Down_Z.DefaultChecked = False
		Me.PP_CHK_Up_Down_Z.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Up_Down_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Up_Down_Z.Location = New System.Drawing.Point(240, 140)
		Me.PP_CHK_Up_Down_Z.LayoutKey = "Y=8;X=4;No_Text;Align=C"
		Me.PP_CHK_Up_Down_Z.Name = "PP_CHK_Up_Down_Z"
		Me.PP_CHK_Up_Down_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Up_Down_Z.SourceText = "PP_CHK_Up_Down_Z"
		Me.PP_CHK_Up_Down_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Up_Down_Z.TabIndex = 100
		'
		'PP_UD_Scale_J
		'
		Me.PP_UD_Scale_J.Auto = False
		Me.PP_UD_Scale_J.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_J.ConfigText = ""
		Me.PP_UD_Scale_J.Custom_Format = ""
		Me.PP_UD_Scale_J.DefaultValue = 1.0R
		Me.PP_UD_Scale_J.Inc = -1.0R
		Me.PP_UD_Scale_J.Location = New System.Drawing.Point(400, 80)
		Me.PP_UD_Scale_J.LayoutKey = "Y=5;X=6;ALIGN=L"
		Me.PP_UD_Scale_J.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_J.Max = 1000.0R
		Me.PP_UD_Scale_J.Min = -1000.0R
		Me.PP_UD_Scale_J.Name = "PP_UD_Scale_J"
		Me.PP_UD_Scale_J.Options = ""
		Me.PP_UD_Scale_J.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_J.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_J.Stellen = -1
		Me.PP_UD_Scale_J.Steps = False
		Me.PP_UD_Scale_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_J.TabIndex = 100
		Me.PP_UD_Scale_J.Tag = ""
		Me.PP_UD_Scale_J.Unit = Unit2.Float_Faktor
		'
		'PP_CHK_Repeat_S
		'
		Me.PP_CHK_Repeat_S.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_S.ConfigText = ""
		Me.PP_CHK_Repeat_S.DefaultChecked = False
		Me.PP_CHK_Repeat_S.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_S.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_S.Location = New System.Drawing.Point(560, 120)
		Me.PP_CHK_Repeat_S.LayoutKey = "Y=7;X=8;No_Text;Align=C"
		Me.PP_CHK_Repeat_S.Name = "PP_CHK_Repeat_S"
		Me.PP_CHK_Repeat_S.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_S.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_S.TabIndex = 100
		'
		'PP_UD_Scale_F
		'
		Me.PP_UD_Scale_F.Auto = False
		Me.PP_UD_Scale_F.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_F.ConfigText = ""
		Me.PP_UD_Scale_F.Custom_Format = ""
		Me.PP_UD_Scale_F.DefaultValue = 1.0R
		Me.PP_UD_Scale_F.Inc = -1.0R
		Me.PP_UD_Scale_F.Location = New System.Drawing.Point(480, 80)
		Me.PP_UD_Scale_F.LayoutKey = "Y=5;X=7;ALIGN=L"
		Me.PP_UD_Scale_F.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_F.Max = 1000.0R
		Me.PP_UD_Scale_F.Min = -1000.0R
		Me.PP_UD_Scale_F.Name = "PP_UD_Scale_F"
		Me.PP_UD_Scale_F.Options = ""
		Me.PP_UD_Scale_F.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_F.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_F.Stellen = -1
		Me.PP_UD_Scale_F.Steps = False
		Me.PP_UD_Scale_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_F.TabIndex = 100
		Me.PP_UD_Scale_F.Tag = ""
		Me.PP_UD_Scale_F.Unit = Unit2.Float_Faktor
		'
		'PP_CHK_Repeat_F
		'
		Me.PP_CHK_Repeat_F.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_F.ConfigText = ""
		Me.PP_CHK_Repeat_F.DefaultChecked = False
		Me.PP_CHK_Repeat_F.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_F.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_F.Location = New System.Drawing.Point(480, 120)
		Me.PP_CHK_Repeat_F.LayoutKey = "Y=7;X=7;No_Text;Align=C"
		Me.PP_CHK_Repeat_F.Name = "PP_CHK_Repeat_F"
		Me.PP_CHK_Repeat_F.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_F.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_F.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_F.TabIndex = 100
		'
		'PP_UD_Scale_S
		'
		Me.PP_UD_Scale_S.Auto = False
		Me.PP_UD_Scale_S.BackColor = System.Drawing.Color.White
		Me.PP_UD_Scale_S.ConfigText = ""
		Me.PP_UD_Scale_S.Custom_Format = ""
		Me.PP_UD_Scale_S.DefaultValue = 1.0R
		Me.PP_UD_Scale_S.Inc = -1.0R
		Me.PP_UD_Scale_S.Location = New System.Drawing.Point(560, 80)
		Me.PP_UD_Scale_S.LayoutKey = "Y=5;X=8;ALIGN=L"
		Me.PP_UD_Scale_S.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_Scale_S.Max = 1000.0R
		Me.PP_UD_Scale_S.Min = -1000.0R
		Me.PP_UD_Scale_S.Name = "PP_UD_Scale_S"
		Me.PP_UD_Scale_S.Options = ""
		Me.PP_UD_Scale_S.Size = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_S.SourceText = "PP_UD_Scale"
		Me.PP_UD_Scale_S.Stellen = -1
		Me.PP_UD_Scale_S.Steps = False
		Me.PP_UD_Scale_S.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_UD_Scale_S.TabIndex = 100
		Me.PP_UD_Scale_S.Tag = ""
		Me.PP_UD_Scale_S.Unit = Unit2.Float_Faktor
		'
		'PP_CHK_Repeat_J
		'
		Me.PP_CHK_Repeat_J.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_J.ConfigText = ""
		Me.PP_CHK_Repeat_J.DefaultChecked = False
		Me.PP_CHK_Repeat_J.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_J.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_J.Location = New System.Drawing.Point(400, 120)
		Me.PP_CHK_Repeat_J.LayoutKey = "Y=7;X=6;No_Text;Align=C"
		Me.PP_CHK_Repeat_J.Name = "PP_CHK_Repeat_J"
		Me.PP_CHK_Repeat_J.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_J.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_J.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_J.TabIndex = 100
		'
		'PP_CHK_Repeat_X
		'
		Me.PP_CHK_Repeat_X.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_X.ConfigText = ""
		Me.PP_CHK_Repeat_X.DefaultChecked = False
		Me.PP_CHK_Repeat_X.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_X.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_X.Location = New System.Drawing.Point(80, 120)
		Me.PP_CHK_Repeat_X.LayoutKey = "Y=7;X=2;No_Text;Align=C"
		Me.PP_CHK_Repeat_X.Name = "PP_CHK_Repeat_X"
		Me.PP_CHK_Repeat_X.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_X.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_X.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_X.TabIndex = 100
		'
		'PP_CHK_Repeat_I
		'
		Me.PP_CHK_Repeat_I.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_I.ConfigText = ""
		Me.PP_CHK_Repeat_I.DefaultChecked = False
		Me.PP_CHK_Repeat_I.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_I.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_I.Location = New System.Drawing.Point(320, 120)
		Me.PP_CHK_Repeat_I.LayoutKey = "Y=7;X=5;No_Text;Align=C"
		Me.PP_CHK_Repeat_I.Name = "PP_CHK_Repeat_I"
		Me.PP_CHK_Repeat_I.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_I.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_I.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_I.TabIndex = 100
		'
		'PP_CHK_Repeat_Y
		'
		Me.PP_CHK_Repeat_Y.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_Y.ConfigText = ""
		Me.PP_CHK_Repeat_Y.DefaultChecked = False
		Me.PP_CHK_Repeat_Y.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_Y.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_Y.Location = New System.Drawing.Point(160, 120)
		Me.PP_CHK_Repeat_Y.LayoutKey = "Y=7;X=3;No_Text;Align=C"
		Me.PP_CHK_Repeat_Y.Name = "PP_CHK_Repeat_Y"
		Me.PP_CHK_Repeat_Y.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_Y.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_Y.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_Y.TabIndex = 100
		'
		'PP_CHK_Repeat_Z
		'
		Me.PP_CHK_Repeat_Z.BackColor = System.Drawing.Color.White
		Me.PP_CHK_Repeat_Z.ConfigText = ""
		Me.PP_CHK_Repeat_Z.DefaultChecked = False
		Me.PP_CHK_Repeat_Z.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_Repeat_Z.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_Repeat_Z.Location = New System.Drawing.Point(240, 120)
		Me.PP_CHK_Repeat_Z.LayoutKey = "Y=7;X=4;No_Text;Align=C"
		Me.PP_CHK_Repeat_Z.Name = "PP_CHK_Repeat_Z"
		Me.PP_CHK_Repeat_Z.Size = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_Z.SourceText = "PP_CHK_Repeat"
		Me.PP_CHK_Repeat_Z.NominalSize = New System.Drawing.Size(80, 20)
		Me.PP_CHK_Repeat_Z.TabIndex = 100
		'
		'PP_PNL_CMDs
		'
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Spindle_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Spindle_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Spindle_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Spindle_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_Repeat)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_G00)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_BTN_OK_4)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_UD_CMD_Order)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Cool_Flood_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_CHK_CMD_Repeat)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Cool_Flood_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_G01)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Cool_Mist_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_G02)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_Cool_Mist_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_G03)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Cool_Mist_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_LBL_CMD_Order)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Cool_Mist_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_CMD_G00)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Cool_Flood_Off)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_CMD_G01)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_Cool_Flood_On)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_CMD_G02)
		Me.PP_PNL_CMDs.Controls.Add(Me.PP_EDT_CMD_G03)
		Me.PP_PNL_CMDs.Location = New System.Drawing.Point(660, 0)
		Me.PP_PNL_CMDs.LayoutKey = ""
		Me.PP_PNL_CMDs.Name = "PP_PNL_CMDs"
		Me.PP_PNL_CMDs.Size = New System.Drawing.Size(400, 150)
		Me.PP_PNL_CMDs.TabIndex = 3
		'
		'PP_LBL_Spindle_On
		'
		Me.PP_LBL_Spindle_On.ConfigText = ""
		Me.PP_LBL_Spindle_On.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Spindle_On.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Spindle_On.Location = New System.Drawing.Point(200, 0)
		Me.PP_LBL_Spindle_On.LayoutKey = "X=4;Y=1"
		Me.PP_LBL_Spindle_On.Name = "PP_LBL_Spindle_On"
		Me.PP_LBL_Spindle_On.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Spindle_On.SourceText = "PP_EDT_Spindle_On"
		Me.PP_LBL_Spindle_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Spindle_On.TabIndex = 102
		Me.PP_LBL_Spindle_On.Tag = ""
		Me.PP_LBL_Spindle_On.Text = "Fräsmotor an:"
		Me.PP_LBL_Spindle_On.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Spindle_Off
		'
		Me.PP_LBL_Spindle_Off.ConfigText = ""
		Me.PP_LBL_Spindle_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Spindle_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Spindle_Off.Location = New System.Drawing.Point(200, 20)
		Me.PP_LBL_Spindle_Off.LayoutKey = "X=4;Y=2"
		Me.PP_LBL_Spindle_Off.Name = "PP_LBL_Spindle_Off"
		Me.PP_LBL_Spindle_Off.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Spindle_Off.SourceText = "PP_EDT_Spindle_Off"
		Me.PP_LBL_Spindle_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Spindle_Off.TabIndex = 101
		Me.PP_LBL_Spindle_Off.Tag = ""
		Me.PP_LBL_Spindle_Off.Text = "Fräsmotor aus:"
		Me.PP_LBL_Spindle_Off.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Spindle_Off
		'
		Me.PP_EDT_Spindle_Off.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Spindle_Off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Spindle_Off.ConfigText = ""
		Me.PP_EDT_Spindle_Off.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Spindle_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Spindle_Off.Linecount = 1
		Me.PP_EDT_Spindle_Off.Location = New System.Drawing.Point(300, 20)
		Me.PP_EDT_Spindle_Off.LayoutKey = "X=5;Y=2"
		Me.PP_EDT_Spindle_Off.Name = "PP_EDT_Spindle_Off"
		Me.PP_EDT_Spindle_Off.Options = ""
		Me.PP_EDT_Spindle_Off.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Spindle_Off.SourceText = "PP_EDT_Spindle_Off"
		Me.PP_EDT_Spindle_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Spindle_Off.TabIndex = 103
		'
		'PP_EDT_Spindle_On
		'
		Me.PP_EDT_Spindle_On.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Spindle_On.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Spindle_On.ConfigText = ""
		Me.PP_EDT_Spindle_On.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Spindle_On.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Spindle_On.Linecount = 1
		Me.PP_EDT_Spindle_On.Location = New System.Drawing.Point(300, 0)
		Me.PP_EDT_Spindle_On.LayoutKey = "X=5;Y=1"
		Me.PP_EDT_Spindle_On.Name = "PP_EDT_Spindle_On"
		Me.PP_EDT_Spindle_On.Options = ""
		Me.PP_EDT_Spindle_On.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Spindle_On.SourceText = "PP_EDT_Spindle_On"
		Me.PP_EDT_Spindle_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Spindle_On.TabIndex = 104
		'
		'PP_LBL_CMD_Repeat
		'
		Me.PP_LBL_CMD_Repeat.ConfigText = ""
		Me.PP_LBL_CMD_Repeat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_Repeat.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_Repeat.Location = New System.Drawing.Point(0, 100)
		Me.PP_LBL_CMD_Repeat.LayoutKey = "Y=6;X=1"
		Me.PP_LBL_CMD_Repeat.Name = "PP_LBL_CMD_Repeat"
		Me.PP_LBL_CMD_Repeat.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_Repeat.SourceText = "PP_CHK_CMD_Repeat"
		Me.PP_LBL_CMD_Repeat.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_Repeat.TabIndex = 19
		Me.PP_LBL_CMD_Repeat.Tag = ""
		Me.PP_LBL_CMD_Repeat.Text = "Wiederholen:"
		Me.PP_LBL_CMD_Repeat.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_CMD_G00
		'
		Me.PP_LBL_CMD_G00.ConfigText = ""
		Me.PP_LBL_CMD_G00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_G00.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_G00.Location = New System.Drawing.Point(0, 0)
		Me.PP_LBL_CMD_G00.LayoutKey = "X=1;Y=1"
		Me.PP_LBL_CMD_G00.Name = "PP_LBL_CMD_G00"
		Me.PP_LBL_CMD_G00.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G00.SourceText = "PP_EDT_CMD_G00"
		Me.PP_LBL_CMD_G00.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G00.TabIndex = 6
		Me.PP_LBL_CMD_G00.Tag = ""
		Me.PP_LBL_CMD_G00.Text = "Positionieren:"
		Me.PP_LBL_CMD_G00.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_BTN_OK_4
		'
		Me.PP_BTN_OK_4.PicSpec = "Yes"
		Me.PP_BTN_OK_4.Align = Alignment.C
		Me.PP_BTN_OK_4.ConfigText = "OK"
		Me.PP_BTN_OK_4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_BTN_OK_4.Location = New System.Drawing.Point(0, 120)
		Me.PP_BTN_OK_4.LayoutKey = "X=1;Y=7;L=5"
		Me.PP_BTN_OK_4.Name = "PP_BTN_OK_4"
		Me.PP_BTN_OK_4.Size = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_4.SourceText = "OK"
		Me.PP_BTN_OK_4.NominalSize = New System.Drawing.Size(200, 30)
		Me.PP_BTN_OK_4.TabIndex = 18
		Me.PP_BTN_OK_4.TabStop = False
		Me.PP_BTN_OK_4.Tag = ""
		'
		'PP_UD_CMD_Order
		'
		Me.PP_UD_CMD_Order.Auto = False
		Me.PP_UD_CMD_Order.BackColor = System.Drawing.Color.White
		Me.PP_UD_CMD_Order.ConfigText = ""
		Me.PP_UD_CMD_Order.Custom_Format = ""
		Me.PP_UD_CMD_Order.DefaultValue = 2.0R
		Me.PP_UD_CMD_Order.Inc = -1.0R
		Me.PP_UD_CMD_Order.Location = New System.Drawing.Point(100, 80)
		Me.PP_UD_CMD_Order.LayoutKey = "X=2;Y=5"
		Me.PP_UD_CMD_Order.Margin = New System.Windows.Forms.Padding(5)
		Me.PP_UD_CMD_Order.Max = 10.0R
		Me.PP_UD_CMD_Order.Min = 1.0R
		Me.PP_UD_CMD_Order.Name = "PP_UD_CMD_Order"
		Me.PP_UD_CMD_Order.Options = ""
		Me.PP_UD_CMD_Order.Size = New System.Drawing.Size(100, 20)
		Me.PP_UD_CMD_Order.SourceText = "PP_UD_CMD_Order"
		Me.PP_UD_CMD_Order.Stellen = -1
		Me.PP_UD_CMD_Order.Steps = False
		Me.PP_UD_CMD_Order.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_UD_CMD_Order.TabIndex = 100
		Me.PP_UD_CMD_Order.Tag = ""
		Me.PP_UD_CMD_Order.Unit = Unit2.Int
		'
		'PP_LBL_Cool_Flood_Off
		'
		Me.PP_LBL_Cool_Flood_Off.ConfigText = ""
		Me.PP_LBL_Cool_Flood_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Cool_Flood_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Cool_Flood_Off.Location = New System.Drawing.Point(200, 100)
		Me.PP_LBL_Cool_Flood_Off.LayoutKey = "X=4;Y=6"
		Me.PP_LBL_Cool_Flood_Off.Name = "PP_LBL_Cool_Flood_Off"
		Me.PP_LBL_Cool_Flood_Off.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Flood_Off.SourceText = "PP_EDT_Cool_Flood_Off"
		Me.PP_LBL_Cool_Flood_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Flood_Off.TabIndex = 17
		Me.PP_LBL_Cool_Flood_Off.Tag = ""
		Me.PP_LBL_Cool_Flood_Off.Text = "Flutkühlung aus:"
		Me.PP_LBL_Cool_Flood_Off.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_CHK_CMD_Repeat
		'
		Me.PP_CHK_CMD_Repeat.BackColor = System.Drawing.Color.White
		Me.PP_CHK_CMD_Repeat.ConfigText = ""
		Me.PP_CHK_CMD_Repeat.DefaultChecked = False
		Me.PP_CHK_CMD_Repeat.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_CHK_CMD_Repeat.ForeColor = System.Drawing.Color.Black
		Me.PP_CHK_CMD_Repeat.Location = New System.Drawing.Point(100, 100)
		Me.PP_CHK_CMD_Repeat.LayoutKey = "X=2;Y=6;No_Text;Align=C"
		Me.PP_CHK_CMD_Repeat.Name = "PP_CHK_CMD_Repeat"
		Me.PP_CHK_CMD_Repeat.Size = New System.Drawing.Size(100, 20)
		Me.PP_CHK_CMD_Repeat.SourceText = "PP_CHK_CMD_Repeat"
		Me.PP_CHK_CMD_Repeat.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_CHK_CMD_Repeat.TabIndex = 100
		'
		'PP_LBL_Cool_Flood_On
		'
		Me.PP_LBL_Cool_Flood_On.ConfigText = ""
		Me.PP_LBL_Cool_Flood_On.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Cool_Flood_On.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Cool_Flood_On.Location = New System.Drawing.Point(200, 80)
		Me.PP_LBL_Cool_Flood_On.LayoutKey = "X=4;Y=5"
		Me.PP_LBL_Cool_Flood_On.Name = "PP_LBL_Cool_Flood_On"
		Me.PP_LBL_Cool_Flood_On.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Flood_On.SourceText = "PP_EDT_Cool_Flood_On"
		Me.PP_LBL_Cool_Flood_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Flood_On.TabIndex = 16
		Me.PP_LBL_Cool_Flood_On.Tag = ""
		Me.PP_LBL_Cool_Flood_On.Text = "Flutkühlung ein:"
		Me.PP_LBL_Cool_Flood_On.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_CMD_G01
		'
		Me.PP_LBL_CMD_G01.ConfigText = ""
		Me.PP_LBL_CMD_G01.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_G01.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_G01.Location = New System.Drawing.Point(0, 20)
		Me.PP_LBL_CMD_G01.LayoutKey = "X=1;Y=2"
		Me.PP_LBL_CMD_G01.Name = "PP_LBL_CMD_G01"
		Me.PP_LBL_CMD_G01.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G01.SourceText = "PP_EDT_CMD_G01"
		Me.PP_LBL_CMD_G01.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G01.TabIndex = 5
		Me.PP_LBL_CMD_G01.Tag = ""
		Me.PP_LBL_CMD_G01.Text = "Lineare Bewegung:"
		Me.PP_LBL_CMD_G01.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Cool_Mist_On
		'
		Me.PP_LBL_Cool_Mist_On.ConfigText = ""
		Me.PP_LBL_Cool_Mist_On.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Cool_Mist_On.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Cool_Mist_On.Location = New System.Drawing.Point(200, 40)
		Me.PP_LBL_Cool_Mist_On.LayoutKey = "X=4;Y=3"
		Me.PP_LBL_Cool_Mist_On.Name = "PP_LBL_Cool_Mist_On"
		Me.PP_LBL_Cool_Mist_On.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Mist_On.SourceText = "PP_EDT_Cool_Mist_On"
		Me.PP_LBL_Cool_Mist_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Mist_On.TabIndex = 15
		Me.PP_LBL_Cool_Mist_On.Tag = ""
		Me.PP_LBL_Cool_Mist_On.Text = "Sprühkühlung ein:"
		Me.PP_LBL_Cool_Mist_On.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_CMD_G02
		'
		Me.PP_LBL_CMD_G02.ConfigText = ""
		Me.PP_LBL_CMD_G02.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_G02.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_G02.Location = New System.Drawing.Point(0, 40)
		Me.PP_LBL_CMD_G02.LayoutKey = "X=1;Y=3"
		Me.PP_LBL_CMD_G02.Name = "PP_LBL_CMD_G02"
		Me.PP_LBL_CMD_G02.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G02.SourceText = "PP_EDT_CMD_G02"
		Me.PP_LBL_CMD_G02.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G02.TabIndex = 7
		Me.PP_LBL_CMD_G02.Tag = ""
		Me.PP_LBL_CMD_G02.Text = "Bogen Uhrzeigersinn:"
		Me.PP_LBL_CMD_G02.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_Cool_Mist_Off
		'
		Me.PP_LBL_Cool_Mist_Off.ConfigText = ""
		Me.PP_LBL_Cool_Mist_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_Cool_Mist_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_Cool_Mist_Off.Location = New System.Drawing.Point(200, 60)
		Me.PP_LBL_Cool_Mist_Off.LayoutKey = "X=4;Y=4"
		Me.PP_LBL_Cool_Mist_Off.Name = "PP_LBL_Cool_Mist_Off"
		Me.PP_LBL_Cool_Mist_Off.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Mist_Off.SourceText = "PP_EDT_Cool_Mist_Off"
		Me.PP_LBL_Cool_Mist_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_Cool_Mist_Off.TabIndex = 14
		Me.PP_LBL_Cool_Mist_Off.Tag = ""
		Me.PP_LBL_Cool_Mist_Off.Text = "Sprühkühlung aus:"
		Me.PP_LBL_Cool_Mist_Off.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_LBL_CMD_G03
		'
		Me.PP_LBL_CMD_G03.ConfigText = ""
		Me.PP_LBL_CMD_G03.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_G03.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_G03.Location = New System.Drawing.Point(0, 60)
		Me.PP_LBL_CMD_G03.LayoutKey = "X=1;Y=4"
		Me.PP_LBL_CMD_G03.Name = "PP_LBL_CMD_G03"
		Me.PP_LBL_CMD_G03.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G03.SourceText = "PP_EDT_CMD_G03"
		Me.PP_LBL_CMD_G03.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_G03.TabIndex = 8
		Me.PP_LBL_CMD_G03.Tag = ""
		Me.PP_LBL_CMD_G03.Text = "Bogen Gegenuhrzeigersinn:"
		Me.PP_LBL_CMD_G03.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Cool_Mist_Off
		'
		Me.PP_EDT_Cool_Mist_Off.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Cool_Mist_Off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Cool_Mist_Off.ConfigText = ""
		Me.PP_EDT_Cool_Mist_Off.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Cool_Mist_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Cool_Mist_Off.Linecount = 1
		Me.PP_EDT_Cool_Mist_Off.Location = New System.Drawing.Point(300, 60)
		Me.PP_EDT_Cool_Mist_Off.LayoutKey = "X=5;Y=4"
		Me.PP_EDT_Cool_Mist_Off.Name = "PP_EDT_Cool_Mist_Off"
		Me.PP_EDT_Cool_Mist_Off.Options = ""
		Me.PP_EDT_Cool_Mist_Off.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Cool_Mist_Off.SourceText = "PP_EDT_Cool_Mist_Off"
		Me.PP_EDT_Cool_Mist_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Cool_Mist_Off.TabIndex = 100
		'
		'PP_LBL_CMD_Order
		'
		Me.PP_LBL_CMD_Order.ConfigText = ""
		Me.PP_LBL_CMD_Order.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_LBL_CMD_Order.ForeColor = System.Drawing.Color.Black
		Me.PP_LBL_CMD_Order.Location = New System.Drawing.Point(0, 80)
		Me.PP_LBL_CMD_Order.LayoutKey = "X=1;Y=5"
		Me.PP_LBL_CMD_Order.Name = "PP_LBL_CMD_Order"
		Me.PP_LBL_CMD_Order.Size = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_Order.SourceText = "PP_UD_CMD_Order"
		Me.PP_LBL_CMD_Order.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_LBL_CMD_Order.TabIndex = 9
		Me.PP_LBL_CMD_Order.Tag = ""
		Me.PP_LBL_CMD_Order.Text = "Reihenfolge:"
		Me.PP_LBL_CMD_Order.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PP_EDT_Cool_Mist_On
		'
		Me.PP_EDT_Cool_Mist_On.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Cool_Mist_On.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Cool_Mist_On.ConfigText = ""
		Me.PP_EDT_Cool_Mist_On.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Cool_Mist_On.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Cool_Mist_On.Linecount = 1
		Me.PP_EDT_Cool_Mist_On.Location = New System.Drawing.Point(300, 40)
		Me.PP_EDT_Cool_Mist_On.LayoutKey = "X=5;Y=3"
		Me.PP_EDT_Cool_Mist_On.Name = "PP_EDT_Cool_Mist_On"
		Me.PP_EDT_Cool_Mist_On.Options = ""
		Me.PP_EDT_Cool_Mist_On.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Cool_Mist_On.SourceText = "PP_EDT_Cool_Mist_On"
		Me.PP_EDT_Cool_Mist_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Cool_Mist_On.TabIndex = 100
		'
		'PP_EDT_CMD_G00
		'
		Me.PP_EDT_CMD_G00.BackColor = System.Drawing.Color.White
		Me.PP_EDT_CMD_G00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_CMD_G00.ConfigText = ""
		Me.PP_EDT_CMD_G00.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_CMD_G00.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_CMD_G00.Linecount = 1
		Me.PP_EDT_CMD_G00.Location = New System.Drawing.Point(100, 0)
		Me.PP_EDT_CMD_G00.LayoutKey = "X=2;Y=1"
		Me.PP_EDT_CMD_G00.Name = "PP_EDT_CMD_G00"
		Me.PP_EDT_CMD_G00.Options = ""
		Me.PP_EDT_CMD_G00.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_CMD_G00.SourceText = "PP_EDT_CMD_G00"
		Me.PP_EDT_CMD_G00.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_CMD_G00.TabIndex = 100
		'
		'PP_EDT_Cool_Flood_Off
		'
		Me.PP_EDT_Cool_Flood_Off.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Cool_Flood_Off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Cool_Flood_Off.ConfigText = ""
		Me.PP_EDT_Cool_Flood_Off.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Cool_Flood_Off.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Cool_Flood_Off.Linecount = 1
		Me.PP_EDT_Cool_Flood_Off.Location = New System.Drawing.Point(300, 100)
		Me.PP_EDT_Cool_Flood_Off.LayoutKey = "X=5;Y=6"
		Me.PP_EDT_Cool_Flood_Off.Name = "PP_EDT_Cool_Flood_Off"
		Me.PP_EDT_Cool_Flood_Off.Options = ""
		Me.PP_EDT_Cool_Flood_Off.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Cool_Flood_Off.SourceText = "PP_EDT_Cool_Flood_Off"
		Me.PP_EDT_Cool_Flood_Off.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Cool_Flood_Off.TabIndex = 100
		'
		'PP_EDT_CMD_G01
		'
		Me.PP_EDT_CMD_G01.BackColor = System.Drawing.Color.White
		Me.PP_EDT_CMD_G01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_CMD_G01.ConfigText = ""
		Me.PP_EDT_CMD_G01.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_CMD_G01.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_CMD_G01.Linecount = 1
		Me.PP_EDT_CMD_G01.Location = New System.Drawing.Point(100, 20)
		Me.PP_EDT_CMD_G01.LayoutKey = "X=2;Y=2"
		Me.PP_EDT_CMD_G01.Name = "PP_EDT_CMD_G01"
		Me.PP_EDT_CMD_G01.Options = ""
		Me.PP_EDT_CMD_G01.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_CMD_G01.SourceText = "PP_EDT_CMD_G01"
		Me.PP_EDT_CMD_G01.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_CMD_G01.TabIndex = 100
		'
		'PP_EDT_Cool_Flood_On
		'
		Me.PP_EDT_Cool_Flood_On.BackColor = System.Drawing.Color.White
		Me.PP_EDT_Cool_Flood_On.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_Cool_Flood_On.ConfigText = ""
		Me.PP_EDT_Cool_Flood_On.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_Cool_Flood_On.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_Cool_Flood_On.Linecount = 1
		Me.PP_EDT_Cool_Flood_On.Location = New System.Drawing.Point(300, 80)
		Me.PP_EDT_Cool_Flood_On.LayoutKey = "X=5;Y=5"
		Me.PP_EDT_Cool_Flood_On.Name = "PP_EDT_Cool_Flood_On"
		Me.PP_EDT_Cool_Flood_On.Options = ""
		Me.PP_EDT_Cool_Flood_On.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_Cool_Flood_On.SourceText = "PP_EDT_Cool_Flood_On"
		Me.PP_EDT_Cool_Flood_On.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_Cool_Flood_On.TabIndex = 100
		'
		'PP_EDT_CMD_G02
		'
		Me.PP_EDT_CMD_G02.BackColor = System.Drawing.Color.White
		Me.PP_EDT_CMD_G02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_CMD_G02.ConfigText = ""
		Me.PP_EDT_CMD_G02.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_CMD_G02.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_CMD_G02.Linecount = 1
		Me.PP_EDT_CMD_G02.Location = New System.Drawing.Point(100, 40)
		Me.PP_EDT_CMD_G02.LayoutKey = "X=2;Y=3"
		Me.PP_EDT_CMD_G02.Name = "PP_EDT_CMD_G02"
		Me.PP_EDT_CMD_G02.Options = ""
		Me.PP_EDT_CMD_G02.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_CMD_G02.SourceText = "PP_EDT_CMD_G02"
		Me.PP_EDT_CMD_G02.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_CMD_G02.TabIndex = 100
		'
		'PP_EDT_CMD_G03
		'
		Me.PP_EDT_CMD_G03.BackColor = System.Drawing.Color.White
		Me.PP_EDT_CMD_G03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PP_EDT_CMD_G03.ConfigText = ""
		Me.PP_EDT_CMD_G03.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
		Me.PP_EDT_CMD_G03.ForeColor = System.Drawing.Color.Black
		Me.PP_EDT_CMD_G03.Linecount = 1
		Me.PP_EDT_CMD_G03.Location = New System.Drawing.Point(100, 60)
		Me.PP_EDT_CMD_G03.LayoutKey = "X=2;Y=4"
		Me.PP_EDT_CMD_G03.Name = "PP_EDT_CMD_G03"
		Me.PP_EDT_CMD_G03.Options = ""
		Me.PP_EDT_CMD_G03.Size = New System.Drawing.Size(100, 21)
		Me.PP_EDT_CMD_G03.SourceText = "PP_EDT_CMD_G03"
		Me.PP_EDT_CMD_G03.NominalSize = New System.Drawing.Size(100, 20)
		Me.PP_EDT_CMD_G03.TabIndex = 100
		'
		'PP_PNL_Format
		'
		Me.PP_PNL_Format.Controls.Add(Me.PP_BTN_OK_5)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Encoder)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Special_Formatter)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Delimiter)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Line_End)
		Me.PP_PNL_Format.Controls.Add(Me.PP_EDT_Delimiter)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Decimal)
		Me.PP_PNL_Format.Controls.Add(Me.PP_EDT_Decimal)
		Me.PP_PNL_Format.Controls.Add(Me.PP_EDT_Line_End)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LST_Special_Formatter)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LBL_Char_Replace)
		Me.PP_PNL_Format.Controls.Add(Me.PP_LST_Encoder)
		Me.PP_PNL_Format.Controls.Add(Me.PP_EDT_Char_Replace)
		Me.PP_PNL_Format.Location = New System.Drawing.Point(610, 260)
		Me.PP_PNL_Format.LayoutKey = ""
		Me.PP_PNL_Format.Name = "PP_PNL_Format"
		Me.PP_PNL_Format.Size = New System.Drawing.Size(300, 130)
		Me.PP_PNL_Format.TabIndex = 3
		'
		'DLG_PP
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(1061, 811)
		Me.Controls.Add(Me.PP_PNL_Format)
		Me.Controls.Add(Me.PP_PNL_CMDs)
		Me.Controls.Add(Me.PP_PNL_Values)
		Me.Controls.Add(Me.PP_PNL_Texts)
		Me.Controls.Add(Me.PP_PNL_Presets)
		Me.Controls.Add(Me.PP_TAB)
		Me.Name = "DLG_PP"
		Me.SourceText = "DLG_PP"
		Me.Text = "DLG_PP"
		Me.TopMost = True
		CType(Me.PP_BTN_OK_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PP_BTN_Save, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PP_BTN_Open, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PP_BTN_OK_5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PP_PNL_Presets.ResumeLayout(False)
		Me.PP_PNL_Texts.ResumeLayout(False)
		CType(Me.PP_BTN_OK_2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PP_PNL_Values.ResumeLayout(False)
		CType(Me.PP_BTN_OK_3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PP_PNL_CMDs.ResumeLayout(False)
		CType(Me.PP_BTN_OK_4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PP_PNL_Format.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
