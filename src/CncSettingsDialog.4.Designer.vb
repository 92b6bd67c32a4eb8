Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        '
        'CS_EDT_M_Description
        '
        Me.CS_EDT_M_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_M_Description.ConfigText = ""
        Me.CS_EDT_M_Description.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_M_Description.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_M_Description.Linecount = 3
        Me.CS_EDT_M_Description.Location = New System.Drawing.Point(60, 100)
        Me.CS_EDT_M_Description.LayoutKey = "X=2;Y=4"
        Me.CS_EDT_M_Description.Multiline = True
        Me.CS_EDT_M_Description.Name = "CS_EDT_M_Description"
        Me.CS_EDT_M_Description.Options = ""
        Me.CS_EDT_M_Description.Size = New System.Drawing.Size(60, 20)
        Me.CS_EDT_M_Description.SourceText = "CS_EDT_M_Description"
        Me.CS_EDT_M_Description.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_M_Description.TabIndex = 100
        Me.CS_EDT_M_Description.Tag = ""
        Me.CS_EDT_M_Description.Visible = False
        '
        'CS_EDT_M_Hotkey
        '
        Me.CS_EDT_M_Hotkey.BackColor = System.Drawing.Color.White
        Me.CS_EDT_M_Hotkey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_M_Hotkey.ConfigText = ""
        Me.CS_EDT_M_Hotkey.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_M_Hotkey.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_M_Hotkey.Linecount = 1
        Me.CS_EDT_M_Hotkey.Location = New System.Drawing.Point(60, 120)
        Me.CS_EDT_M_Hotkey.LayoutKey = "X=2;Y=5"
        Me.CS_EDT_M_Hotkey.Name = "CS_EDT_M_Hotkey"
        Me.CS_EDT_M_Hotkey.Options = ""
        Me.CS_EDT_M_Hotkey.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_M_Hotkey.SourceText = "CS_EDT_M_Hotkey"
        Me.CS_EDT_M_Hotkey.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_M_Hotkey.TabIndex = 0
        Me.CS_EDT_M_Hotkey.Tag = ""
        Me.CS_EDT_M_Hotkey.Visible = False
        '
        'CS_EDT_M_Text
        '
        Me.CS_EDT_M_Text.BackColor = System.Drawing.Color.White
        Me.CS_EDT_M_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_M_Text.ConfigText = ""
        Me.CS_EDT_M_Text.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_M_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_M_Text.Linecount = 1
        Me.CS_EDT_M_Text.Location = New System.Drawing.Point(60, 80)
        Me.CS_EDT_M_Text.LayoutKey = "X=2;Y=3"
        Me.CS_EDT_M_Text.Name = "CS_EDT_M_Text"
        Me.CS_EDT_M_Text.Options = ""
        Me.CS_EDT_M_Text.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_M_Text.SourceText = "CS_EDT_M_Text"
        Me.CS_EDT_M_Text.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_M_Text.TabIndex = 100
        Me.CS_EDT_M_Text.Tag = ""
        Me.CS_EDT_M_Text.Visible = False
        '
        'CS_BTN_M_Picture
        '
        Me.CS_BTN_M_Picture.PicSpec = ""
        Me.CS_BTN_M_Picture.Align = Alignment.C
        Me.CS_BTN_M_Picture.ConfigText = "BS"
        Me.CS_BTN_M_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_M_Picture.Location = New System.Drawing.Point(60, 20)
        Me.CS_BTN_M_Picture.LayoutKey = "X=2;Y=2;Fixed_W;Fixed_H;No_Text"
        Me.CS_BTN_M_Picture.Name = "CS_BTN_M_Picture"
        Me.CS_BTN_M_Picture.Size = New System.Drawing.Size(60, 60)
        Me.CS_BTN_M_Picture.SourceText = "CS_BTN_M_Picture"
        Me.CS_BTN_M_Picture.NominalSize = New System.Drawing.Size(60, 60)
        Me.CS_BTN_M_Picture.TabIndex = 100
        Me.CS_BTN_M_Picture.TabStop = False
        Me.CS_BTN_M_Picture.Tag = ""
        Me.CS_BTN_M_Picture.Visible = False
        '
        'CS_EDT_M_Name
        '
        Me.CS_EDT_M_Name.BackColor = System.Drawing.Color.White
        Me.CS_EDT_M_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_M_Name.ConfigText = ""
        Me.CS_EDT_M_Name.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_M_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_M_Name.Linecount = 1
        Me.CS_EDT_M_Name.Location = New System.Drawing.Point(60, 0)
        Me.CS_EDT_M_Name.LayoutKey = "X=2;Y=1"
        Me.CS_EDT_M_Name.Name = "CS_EDT_M_Name"
        Me.CS_EDT_M_Name.Options = ""
        Me.CS_EDT_M_Name.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_M_Name.SourceText = "CS_EDT_M_Name"
        Me.CS_EDT_M_Name.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_M_Name.TabIndex = 100
        Me.CS_EDT_M_Name.Tag = ""
        Me.CS_EDT_M_Name.Visible = False
        '
        'CS_LBL_M_Repeat
        '
        Me.CS_LBL_M_Repeat.ConfigText = ""
        Me.CS_LBL_M_Repeat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Repeat.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Repeat.Location = New System.Drawing.Point(0, 180)
        Me.CS_LBL_M_Repeat.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_M_Repeat.Name = "CS_LBL_M_Repeat"
        Me.CS_LBL_M_Repeat.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Repeat.SourceText = "CS_EDT_M_Repeat"
        Me.CS_LBL_M_Repeat.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Repeat.TabIndex = 100
        Me.CS_LBL_M_Repeat.Tag = ""
        Me.CS_LBL_M_Repeat.Text = "Wiederholung:"
        Me.CS_LBL_M_Repeat.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Repeat.Visible = False
        '
        'CS_LBL_M_Release
        '
        Me.CS_LBL_M_Release.ConfigText = ""
        Me.CS_LBL_M_Release.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Release.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Release.Location = New System.Drawing.Point(0, 160)
        Me.CS_LBL_M_Release.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_M_Release.Name = "CS_LBL_M_Release"
        Me.CS_LBL_M_Release.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Release.SourceText = "CS_EDT_M_Release"
        Me.CS_LBL_M_Release.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Release.TabIndex = 100
        Me.CS_LBL_M_Release.Tag = ""
        Me.CS_LBL_M_Release.Text = "Loslassen:"
        Me.CS_LBL_M_Release.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Release.Visible = False
        '
        'CS_LBL_M_Macro
        '
        Me.CS_LBL_M_Macro.ConfigText = ""
        Me.CS_LBL_M_Macro.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Macro.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Macro.Location = New System.Drawing.Point(0, 140)
        Me.CS_LBL_M_Macro.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_M_Macro.Name = "CS_LBL_M_Macro"
        Me.CS_LBL_M_Macro.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Macro.SourceText = "CS_EDT_M_Macro"
        Me.CS_LBL_M_Macro.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Macro.TabIndex = 100
        Me.CS_LBL_M_Macro.Tag = ""
        Me.CS_LBL_M_Macro.Text = "Makro:"
        Me.CS_LBL_M_Macro.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Macro.Visible = False
        '
        'CS_LBL_M_Hotkey
        '
        Me.CS_LBL_M_Hotkey.ConfigText = ""
        Me.CS_LBL_M_Hotkey.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Hotkey.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Hotkey.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_M_Hotkey.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_M_Hotkey.Name = "CS_LBL_M_Hotkey"
        Me.CS_LBL_M_Hotkey.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Hotkey.SourceText = "CS_EDT_M_Hotkey"
        Me.CS_LBL_M_Hotkey.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Hotkey.TabIndex = 100
        Me.CS_LBL_M_Hotkey.Tag = ""
        Me.CS_LBL_M_Hotkey.Text = "Tastenkombination:"
        Me.CS_LBL_M_Hotkey.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Hotkey.Visible = False
        '
        'CS_LBL_M_Description
        '
        Me.CS_LBL_M_Description.ConfigText = ""
        Me.CS_LBL_M_Description.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Description.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Description.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_M_Description.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_M_Description.Name = "CS_LBL_M_Description"
        Me.CS_LBL_M_Description.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Description.SourceText = "CS_EDT_M_Description"
        Me.CS_LBL_M_Description.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Description.TabIndex = 100
        Me.CS_LBL_M_Description.Tag = ""
        Me.CS_LBL_M_Description.Text = "Beschreibung:"
        Me.CS_LBL_M_Description.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Description.Visible = False
        '
        'CS_LBL_M_Text
        '
        Me.CS_LBL_M_Text.ConfigText = ""
        Me.CS_LBL_M_Text.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Text.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_M_Text.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_M_Text.Name = "CS_LBL_M_Text"
        Me.CS_LBL_M_Text.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Text.SourceText = "CS_EDT_M_Text"
        Me.CS_LBL_M_Text.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Text.TabIndex = 100
        Me.CS_LBL_M_Text.Tag = ""
        Me.CS_LBL_M_Text.Text = "Text:"
        Me.CS_LBL_M_Text.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Text.Visible = False
        '
        'CS_LBL_M_Picture
        '
        Me.CS_LBL_M_Picture.ConfigText = ""
        Me.CS_LBL_M_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Picture.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Picture.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_M_Picture.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_M_Picture.Name = "CS_LBL_M_Picture"
        Me.CS_LBL_M_Picture.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Picture.SourceText = "CS_BTN_M_Picture"
        Me.CS_LBL_M_Picture.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Picture.TabIndex = 100
        Me.CS_LBL_M_Picture.Tag = ""
        Me.CS_LBL_M_Picture.Text = "Bild:"
        Me.CS_LBL_M_Picture.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Picture.Visible = False
        '
        'CS_LBL_M_Name
        '
        Me.CS_LBL_M_Name.ConfigText = ""
        Me.CS_LBL_M_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_M_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_M_Name.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_M_Name.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_M_Name.Name = "CS_LBL_M_Name"
        Me.CS_LBL_M_Name.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Name.SourceText = "CS_EDT_M_Name"
        Me.CS_LBL_M_Name.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_M_Name.TabIndex = 100
        Me.CS_LBL_M_Name.Tag = ""
        Me.CS_LBL_M_Name.Text = "Name:"
        Me.CS_LBL_M_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_M_Name.Visible = False
        '
        'CS_TAB_Makros
        '
        Me.CS_TAB_Makros.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CS_TAB_Makros.ConfigText = "TAB_M"
        Me.CS_TAB_Makros.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_TAB_Makros.Location = New System.Drawing.Point(0, 0)
        Me.CS_TAB_Makros.LayoutKey = "X=1;Y=1"
        Me.CS_TAB_Makros.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CS_TAB_Makros.Name = "CS_TAB_Makros"
        Me.CS_TAB_Makros.Size = New System.Drawing.Size(180, 200)
        Me.CS_TAB_Makros.SourceText = ""
        Me.CS_TAB_Makros.NominalSize = New System.Drawing.Size(800, 600)
        Me.CS_TAB_Makros.Tabcolor = System.Drawing.Color.White
        Me.CS_TAB_Makros.TabIndex = 100
        Me.CS_TAB_Makros.Tabs = "Tab_Macro_1;Tab_Macro_2;Tab_Macro_3;Tab_Macro_4;Tab_Macro_5;Tab_Macro_6;Tab_Macro_7;Tab_Macro_8;Tab_Macro_9;Tab_Macro_10"
        '
        'CS_PNL_TC
        '
        Me.CS_PNL_TC.BackColor = System.Drawing.Color.White
        Me.CS_PNL_TC.Controls.Add(Me.CS_CHK_ATC_T1_Probe)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Air_Pressure_Min)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Air_Pressure_Min)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Air_Pressure_In)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LST_ATC_Air_Pressure_In)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Out_Tool_Release_Delay)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Out_Tool_Release_Delay)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Out_Cleaning)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LST_ATC_Out_Cleaning)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Out_Tool_Release)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LST_ATC_Out_Tool_Release)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Mag_Cover_Out)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LST_ATC_Mag_Cover_Out)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_XY_In_Out)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_XY_In_Out)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Z_Clear)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Z_Clear)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Z_Lift)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Z_Lift)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Z_Approach)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Z_Approach)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Location)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LST_ATC_Location)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Socket_Spacing)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Socket_Spacing)
        Me.CS_PNL_TC.Controls.Add(Me.CS_BTN_ATC_Pos)
        Me.CS_PNL_TC.Controls.Add(Me.CS_CHK_ATC_EN)
        Me.CS_PNL_TC.Controls.Add(Me.CS_UD_ATC_Sockets)
        Me.CS_PNL_TC.Controls.Add(Me.CS_LBL_ATC_Sockets)
        Me.CS_PNL_TC.Controls.Add(Me.CS_CHK_TC_Pos_EN)
        Me.CS_PNL_TC.Controls.Add(Me.CS_BTN_TC_Pos)
        Me.CS_PNL_TC.Location = New System.Drawing.Point(210, 821)
        Me.CS_PNL_TC.LayoutKey = ""
        Me.CS_PNL_TC.Name = "CS_PNL_TC"
        Me.CS_PNL_TC.Size = New System.Drawing.Size(140, 400)
        Me.CS_PNL_TC.TabIndex = 100
        Me.CS_PNL_TC.Visible = False
        '
        'CS_CHK_ATC_T1_Probe
        '
        Me.CS_CHK_ATC_T1_Probe.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ATC_T1_Probe.ConfigText = ""
        Me.CS_CHK_ATC_T1_Probe.DefaultChecked = True
        Me.CS_CHK_ATC_T1_Probe.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ATC_T1_Probe.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ATC_T1_Probe.Location = New System.Drawing.Point(0, 380)
        Me.CS_CHK_ATC_T1_Probe.LayoutKey = "X=1;Y=21;L=2;Align=L"
        Me.CS_CHK_ATC_T1_Probe.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ATC_T1_Probe.Name = "CS_CHK_ATC_T1_Probe"
        Me.CS_CHK_ATC_T1_Probe.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ATC_T1_Probe.SourceText = "CS_CHK_ATC_T1_Probe"
        Me.CS_CHK_ATC_T1_Probe.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ATC_T1_Probe.TabIndex = 100
        Me.CS_CHK_ATC_T1_Probe.TabStop = False
        Me.CS_CHK_ATC_T1_Probe.Visible = False
        '
        'CS_UD_ATC_Air_Pressure_Min
        '
        Me.CS_UD_ATC_Air_Pressure_Min.Auto = False
        Me.CS_UD_ATC_Air_Pressure_Min.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Air_Pressure_Min.ConfigText = ""
        Me.CS_UD_ATC_Air_Pressure_Min.Custom_Format = ""
        Me.CS_UD_ATC_Air_Pressure_Min.DefaultValue = 0.0R
        Me.CS_UD_ATC_Air_Pressure_Min.Inc = -1.0R
        Me.CS_UD_ATC_Air_Pressure_Min.Location = New System.Drawing.Point(60, 360)
        Me.CS_UD_ATC_Air_Pressure_Min.LayoutKey = "X=2;Y=19"
        Me.CS_UD_ATC_Air_Pressure_Min.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Air_Pressure_Min.Max = 100.0R
        Me.CS_UD_ATC_Air_Pressure_Min.Min = 0.0R
        Me.CS_UD_ATC_Air_Pressure_Min.Name = "CS_UD_ATC_Air_Pressure_Min"
        Me.CS_UD_ATC_Air_Pressure_Min.Options = ""
        Me.CS_UD_ATC_Air_Pressure_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Air_Pressure_Min.SourceText = "CS_UD_ATC_Air_Pressure_Min"
        Me.CS_UD_ATC_Air_Pressure_Min.Stellen = -1
        Me.CS_UD_ATC_Air_Pressure_Min.Steps = False
        Me.CS_UD_ATC_Air_Pressure_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Air_Pressure_Min.TabIndex = 100
        Me.CS_UD_ATC_Air_Pressure_Min.TabStop = False
        Me.CS_UD_ATC_Air_Pressure_Min.Tag = ""
        Me.CS_UD_ATC_Air_Pressure_Min.Unit = Unit2.Bar
        Me.CS_UD_ATC_Air_Pressure_Min.Visible = False
        '
        'CS_LBL_ATC_Air_Pressure_Min
        '
        Me.CS_LBL_ATC_Air_Pressure_Min.ConfigText = ""
        Me.CS_LBL_ATC_Air_Pressure_Min.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Air_Pressure_Min.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Air_Pressure_Min.Location = New System.Drawing.Point(-2, 359)
        Me.CS_LBL_ATC_Air_Pressure_Min.LayoutKey = "X=1;Y=19"
        Me.CS_LBL_ATC_Air_Pressure_Min.Name = "CS_LBL_ATC_Air_Pressure_Min"
        Me.CS_LBL_ATC_Air_Pressure_Min.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Air_Pressure_Min.SourceText = "CS_UD_ATC_Air_Pressure_Min"
        Me.CS_LBL_ATC_Air_Pressure_Min.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Air_Pressure_Min.TabIndex = 100
        Me.CS_LBL_ATC_Air_Pressure_Min.Tag = ""
        Me.CS_LBL_ATC_Air_Pressure_Min.Text = "Mindestdruck:"
        Me.CS_LBL_ATC_Air_Pressure_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Air_Pressure_Min.Visible = False
        '
        'CS_LBL_ATC_Air_Pressure_In
        '
        Me.CS_LBL_ATC_Air_Pressure_In.ConfigText = ""
        Me.CS_LBL_ATC_Air_Pressure_In.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Air_Pressure_In.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Air_Pressure_In.Location = New System.Drawing.Point(0, 340)
        Me.CS_LBL_ATC_Air_Pressure_In.LayoutKey = "X=1;Y=18"
        Me.CS_LBL_ATC_Air_Pressure_In.Name = "CS_LBL_ATC_Air_Pressure_In"
        Me.CS_LBL_ATC_Air_Pressure_In.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Air_Pressure_In.SourceText = "CS_LST_ATC_Air_Pressure_In"
        Me.CS_LBL_ATC_Air_Pressure_In.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Air_Pressure_In.TabIndex = 100
        Me.CS_LBL_ATC_Air_Pressure_In.Tag = ""
        Me.CS_LBL_ATC_Air_Pressure_In.Text = "Analogsensor Druckluft:"
        Me.CS_LBL_ATC_Air_Pressure_In.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Air_Pressure_In.Visible = False
        '
        'CS_LST_ATC_Air_Pressure_In
        '
        Me.CS_LST_ATC_Air_Pressure_In.BackColor = System.Drawing.Color.White
        Me.CS_LST_ATC_Air_Pressure_In.ConfigText = ""
        Me.CS_LST_ATC_Air_Pressure_In.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ATC_Air_Pressure_In.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ATC_Air_Pressure_In.Items = ""
        Me.CS_LST_ATC_Air_Pressure_In.Location = New System.Drawing.Point(60, 340)
        Me.CS_LST_ATC_Air_Pressure_In.LayoutKey = "X=2;Y=18"
        Me.CS_LST_ATC_Air_Pressure_In.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ATC_Air_Pressure_In.Name = "CS_LST_ATC_Air_Pressure_In"
        Me.CS_LST_ATC_Air_Pressure_In.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Air_Pressure_In.SourceText = "CS_LST_ATC_Air_Pressure_In"
        Me.CS_LST_ATC_Air_Pressure_In.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Air_Pressure_In.TabIndex = 100
        Me.CS_LST_ATC_Air_Pressure_In.TabStop = False
        Me.CS_LST_ATC_Air_Pressure_In.Tag = ""
        Me.CS_LST_ATC_Air_Pressure_In.Kind = ResourceKind.CNC_ADC_Inputs
        Me.CS_LST_ATC_Air_Pressure_In.Visible = False
        '
        'CS_UD_ATC_Out_Tool_Release_Delay
        '
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Auto = False
        Me.CS_UD_ATC_Out_Tool_Release_Delay.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Out_Tool_Release_Delay.ConfigText = ""
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Custom_Format = ""
        Me.CS_UD_ATC_Out_Tool_Release_Delay.DefaultValue = 0.0R
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Inc = -1.0R
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Location = New System.Drawing.Point(60, 320)
        Me.CS_UD_ATC_Out_Tool_Release_Delay.LayoutKey = "X=2;Y=17"
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Max = 5.0R
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Min = 0.0R
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Name = "CS_UD_ATC_Out_Tool_Release_Delay"
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Options = ""
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Out_Tool_Release_Delay.SourceText = "CS_UD_ATC_Out_Tool_Release_Delay"
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Stellen = -1
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Steps = False
        Me.CS_UD_ATC_Out_Tool_Release_Delay.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Out_Tool_Release_Delay.TabIndex = 100
        Me.CS_UD_ATC_Out_Tool_Release_Delay.TabStop = False
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Tag = ""
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Unit = Unit2.s
        Me.CS_UD_ATC_Out_Tool_Release_Delay.Visible = False
        '
        'CS_LBL_ATC_Out_Tool_Release_Delay
        '
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.ConfigText = ""
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Location = New System.Drawing.Point(0, 320)
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.LayoutKey = "X=1;Y=17"
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Name = "CS_LBL_ATC_Out_Tool_Release_Delay"
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.SourceText = "CS_UD_ATC_Out_Tool_Release_Delay"
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.TabIndex = 100
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Tag = ""
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Text = "Wartezeit Werkzeugauswurf:"
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Out_Tool_Release_Delay.Visible = False
        '
        'CS_LBL_ATC_Out_Cleaning
        '
        Me.CS_LBL_ATC_Out_Cleaning.ConfigText = ""
        Me.CS_LBL_ATC_Out_Cleaning.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Out_Cleaning.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Out_Cleaning.Location = New System.Drawing.Point(0, 280)
        Me.CS_LBL_ATC_Out_Cleaning.LayoutKey = "X=1;Y=15"
        Me.CS_LBL_ATC_Out_Cleaning.Name = "CS_LBL_ATC_Out_Cleaning"
        Me.CS_LBL_ATC_Out_Cleaning.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Cleaning.SourceText = "CS_LST_ATC_Out_Cleaning"
        Me.CS_LBL_ATC_Out_Cleaning.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Cleaning.TabIndex = 100
        Me.CS_LBL_ATC_Out_Cleaning.Tag = ""
        Me.CS_LBL_ATC_Out_Cleaning.Text = "Ausgang Ausblasen:"
        Me.CS_LBL_ATC_Out_Cleaning.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Out_Cleaning.Visible = False
        '
        'CS_LST_ATC_Out_Cleaning
        '
        Me.CS_LST_ATC_Out_Cleaning.BackColor = System.Drawing.Color.White
        Me.CS_LST_ATC_Out_Cleaning.ConfigText = ""
        Me.CS_LST_ATC_Out_Cleaning.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ATC_Out_Cleaning.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ATC_Out_Cleaning.Items = ""
        Me.CS_LST_ATC_Out_Cleaning.Location = New System.Drawing.Point(60, 280)
        Me.CS_LST_ATC_Out_Cleaning.LayoutKey = "X=2;Y=15"
        Me.CS_LST_ATC_Out_Cleaning.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ATC_Out_Cleaning.Name = "CS_LST_ATC_Out_Cleaning"
        Me.CS_LST_ATC_Out_Cleaning.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Out_Cleaning.SourceText = "CS_LST_ATC_Out_Cleaning"
        Me.CS_LST_ATC_Out_Cleaning.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Out_Cleaning.TabIndex = 100
        Me.CS_LST_ATC_Out_Cleaning.TabStop = False
        Me.CS_LST_ATC_Out_Cleaning.Tag = ""
        Me.CS_LST_ATC_Out_Cleaning.Kind = ResourceKind.CNC_Outputs
        Me.CS_LST_ATC_Out_Cleaning.Visible = False
        '
        'CS_LBL_ATC_Out_Tool_Release
        '
        Me.CS_LBL_ATC_Out_Tool_Release.ConfigText = ""
        Me.CS_LBL_ATC_Out_Tool_Release.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Out_Tool_Release.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Out_Tool_Release.Location = New System.Drawing.Point(0, 300)
        Me.CS_LBL_ATC_Out_Tool_Release.LayoutKey = "X=1;Y=16"
        Me.CS_LBL_ATC_Out_Tool_Release.Name = "CS_LBL_ATC_Out_Tool_Release"
        Me.CS_LBL_ATC_Out_Tool_Release.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Tool_Release.SourceText = "CS_LST_ATC_Out_Tool_Release"
        Me.CS_LBL_ATC_Out_Tool_Release.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Out_Tool_Release.TabIndex = 100
        Me.CS_LBL_ATC_Out_Tool_Release.Tag = ""
        Me.CS_LBL_ATC_Out_Tool_Release.Text = "Ausgang Werkzeugauswurf:"
        Me.CS_LBL_ATC_Out_Tool_Release.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Out_Tool_Release.Visible = False
        '
        'CS_LST_ATC_Out_Tool_Release
        '
        Me.CS_LST_ATC_Out_Tool_Release.BackColor = System.Drawing.Color.White
        Me.CS_LST_ATC_Out_Tool_Release.ConfigText = ""
        Me.CS_LST_ATC_Out_Tool_Release.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ATC_Out_Tool_Release.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ATC_Out_Tool_Release.Items = ""
        Me.CS_LST_ATC_Out_Tool_Release.Location = New System.Drawing.Point(60, 300)
        Me.CS_LST_ATC_Out_Tool_Release.LayoutKey = "X=2;Y=16"
        Me.CS_LST_ATC_Out_Tool_Release.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ATC_Out_Tool_Release.Name = "CS_LST_ATC_Out_Tool_Release"
        Me.CS_LST_ATC_Out_Tool_Release.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Out_Tool_Release.SourceText = "CS_LST_ATC_Out_Tool_Release"
        Me.CS_LST_ATC_Out_Tool_Release.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Out_Tool_Release.TabIndex = 100
        Me.CS_LST_ATC_Out_Tool_Release.TabStop = False
        Me.CS_LST_ATC_Out_Tool_Release.Tag = ""
        Me.CS_LST_ATC_Out_Tool_Release.Kind = ResourceKind.CNC_Outputs
        Me.CS_LST_ATC_Out_Tool_Release.Visible = False
        '
        'CS_LBL_ATC_Mag_Cover_Out
        '
        Me.CS_LBL_ATC_Mag_Cover_Out.ConfigText = ""
        Me.CS_LBL_ATC_Mag_Cover_Out.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Mag_Cover_Out.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Mag_Cover_Out.Location = New System.Drawing.Point(0, 260)
        Me.CS_LBL_ATC_Mag_Cover_Out.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_ATC_Mag_Cover_Out.Name = "CS_LBL_ATC_Mag_Cover_Out"
        Me.CS_LBL_ATC_Mag_Cover_Out.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Mag_Cover_Out.SourceText = "CS_LST_ATC_Mag_Cover_Out"
        Me.CS_LBL_ATC_Mag_Cover_Out.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Mag_Cover_Out.TabIndex = 100
        Me.CS_LBL_ATC_Mag_Cover_Out.Tag = ""
        Me.CS_LBL_ATC_Mag_Cover_Out.Text = "Ausgang Abdeckung öffnen:"
        Me.CS_LBL_ATC_Mag_Cover_Out.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Mag_Cover_Out.Visible = False
        '
        'CS_LST_ATC_Mag_Cover_Out
        '
        Me.CS_LST_ATC_Mag_Cover_Out.BackColor = System.Drawing.Color.White
        Me.CS_LST_ATC_Mag_Cover_Out.ConfigText = ""
        Me.CS_LST_ATC_Mag_Cover_Out.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ATC_Mag_Cover_Out.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ATC_Mag_Cover_Out.Items = ""
        Me.CS_LST_ATC_Mag_Cover_Out.Location = New System.Drawing.Point(60, 260)
        Me.CS_LST_ATC_Mag_Cover_Out.LayoutKey = "X=2;Y=14"
        Me.CS_LST_ATC_Mag_Cover_Out.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ATC_Mag_Cover_Out.Name = "CS_LST_ATC_Mag_Cover_Out"
        Me.CS_LST_ATC_Mag_Cover_Out.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Mag_Cover_Out.SourceText = "CS_LST_ATC_Mag_Cover_Out"
        Me.CS_LST_ATC_Mag_Cover_Out.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Mag_Cover_Out.TabIndex = 100
        Me.CS_LST_ATC_Mag_Cover_Out.TabStop = False
        Me.CS_LST_ATC_Mag_Cover_Out.Tag = ""
        Me.CS_LST_ATC_Mag_Cover_Out.Kind = ResourceKind.CNC_Outputs
        Me.CS_LST_ATC_Mag_Cover_Out.Visible = False
        '
        'CS_UD_ATC_XY_In_Out
        '
        Me.CS_UD_ATC_XY_In_Out.Auto = False
        Me.CS_UD_ATC_XY_In_Out.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_XY_In_Out.ConfigText = ""
        Me.CS_UD_ATC_XY_In_Out.Custom_Format = ""
        Me.CS_UD_ATC_XY_In_Out.DefaultValue = 0.0R
        Me.CS_UD_ATC_XY_In_Out.Inc = -1.0R
        Me.CS_UD_ATC_XY_In_Out.Location = New System.Drawing.Point(60, 240)
        Me.CS_UD_ATC_XY_In_Out.LayoutKey = "X=2;Y=12"
        Me.CS_UD_ATC_XY_In_Out.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_XY_In_Out.Max = 10000.0R
        Me.CS_UD_ATC_XY_In_Out.Min = 0.0R
        Me.CS_UD_ATC_XY_In_Out.Name = "CS_UD_ATC_XY_In_Out"
        Me.CS_UD_ATC_XY_In_Out.Options = ""
        Me.CS_UD_ATC_XY_In_Out.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_XY_In_Out.SourceText = "CS_UD_ATC_XY_In_Out"
        Me.CS_UD_ATC_XY_In_Out.Stellen = -1
        Me.CS_UD_ATC_XY_In_Out.Steps = False
        Me.CS_UD_ATC_XY_In_Out.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_XY_In_Out.TabIndex = 100
        Me.CS_UD_ATC_XY_In_Out.TabStop = False
        Me.CS_UD_ATC_XY_In_Out.Tag = ""
        Me.CS_UD_ATC_XY_In_Out.Unit = Unit2.Length
        Me.CS_UD_ATC_XY_In_Out.Visible = False
        '
        'CS_LBL_ATC_XY_In_Out
        '
        Me.CS_LBL_ATC_XY_In_Out.ConfigText = ""
        Me.CS_LBL_ATC_XY_In_Out.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_XY_In_Out.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_XY_In_Out.Location = New System.Drawing.Point(0, 240)
        Me.CS_LBL_ATC_XY_In_Out.LayoutKey = "X=1;Y=12"
        Me.CS_LBL_ATC_XY_In_Out.Name = "CS_LBL_ATC_XY_In_Out"
        Me.CS_LBL_ATC_XY_In_Out.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_XY_In_Out.SourceText = "CS_UD_ATC_XY_In_Out"
        Me.CS_LBL_ATC_XY_In_Out.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_XY_In_Out.TabIndex = 100
        Me.CS_LBL_ATC_XY_In_Out.Tag = ""
        Me.CS_LBL_ATC_XY_In_Out.Text = "Ein / Ausfahrweg:"
        Me.CS_LBL_ATC_XY_In_Out.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_XY_In_Out.Visible = False
        '
        'CS_UD_ATC_Z_Clear
        '
        Me.CS_UD_ATC_Z_Clear.Auto = True
        Me.CS_UD_ATC_Z_Clear.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Z_Clear.ConfigText = ""
        Me.CS_UD_ATC_Z_Clear.Custom_Format = ""
        Me.CS_UD_ATC_Z_Clear.DefaultValue = 0.0R
        Me.CS_UD_ATC_Z_Clear.Inc = -1.0R
        Me.CS_UD_ATC_Z_Clear.Location = New System.Drawing.Point(60, 220)
        Me.CS_UD_ATC_Z_Clear.LayoutKey = "X=2;Y=11"
        Me.CS_UD_ATC_Z_Clear.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Z_Clear.Max = 10000.0R
        Me.CS_UD_ATC_Z_Clear.Min = 0.0R
        Me.CS_UD_ATC_Z_Clear.Name = "CS_UD_ATC_Z_Clear"
        Me.CS_UD_ATC_Z_Clear.Options = ""
        Me.CS_UD_ATC_Z_Clear.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Clear.SourceText = "CS_UD_ATC_Z_Clear"
        Me.CS_UD_ATC_Z_Clear.Stellen = -1
        Me.CS_UD_ATC_Z_Clear.Steps = False
        Me.CS_UD_ATC_Z_Clear.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Clear.TabIndex = 100
        Me.CS_UD_ATC_Z_Clear.TabStop = False
        Me.CS_UD_ATC_Z_Clear.Tag = ""
        Me.CS_UD_ATC_Z_Clear.Unit = Unit2.Length
        Me.CS_UD_ATC_Z_Clear.Visible = False
        '
        'CS_LBL_ATC_Z_Clear
        '
        Me.CS_LBL_ATC_Z_Clear.ConfigText = ""
        Me.CS_LBL_ATC_Z_Clear.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Z_Clear.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Z_Clear.Location = New System.Drawing.Point(0, 220)
        Me.CS_LBL_ATC_Z_Clear.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_ATC_Z_Clear.Name = "CS_LBL_ATC_Z_Clear"
        Me.CS_LBL_ATC_Z_Clear.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Clear.SourceText = "CS_UD_ATC_Z_Clear"
        Me.CS_LBL_ATC_Z_Clear.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Clear.TabIndex = 100
        Me.CS_LBL_ATC_Z_Clear.Tag = ""
        Me.CS_LBL_ATC_Z_Clear.Text = "Ein / Ausfahrhöhe:"
        Me.CS_LBL_ATC_Z_Clear.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Z_Clear.Visible = False
        '
        'CS_UD_ATC_Z_Lift
        '
        Me.CS_UD_ATC_Z_Lift.Auto = False
        Me.CS_UD_ATC_Z_Lift.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Z_Lift.ConfigText = ""
        Me.CS_UD_ATC_Z_Lift.Custom_Format = ""
        Me.CS_UD_ATC_Z_Lift.DefaultValue = 0.0R
        Me.CS_UD_ATC_Z_Lift.Inc = -1.0R
        Me.CS_UD_ATC_Z_Lift.Location = New System.Drawing.Point(60, 200)
        Me.CS_UD_ATC_Z_Lift.LayoutKey = "X=2;Y=10"
        Me.CS_UD_ATC_Z_Lift.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Z_Lift.Max = 10000.0R
        Me.CS_UD_ATC_Z_Lift.Min = 0.0R
        Me.CS_UD_ATC_Z_Lift.Name = "CS_UD_ATC_Z_Lift"
        Me.CS_UD_ATC_Z_Lift.Options = ""
        Me.CS_UD_ATC_Z_Lift.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Lift.SourceText = "CS_UD_ATC_Z_Lift"
        Me.CS_UD_ATC_Z_Lift.Stellen = -1
        Me.CS_UD_ATC_Z_Lift.Steps = False
        Me.CS_UD_ATC_Z_Lift.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Lift.TabIndex = 100
        Me.CS_UD_ATC_Z_Lift.TabStop = False
        Me.CS_UD_ATC_Z_Lift.Tag = ""
        Me.CS_UD_ATC_Z_Lift.Unit = Unit2.Length
        Me.CS_UD_ATC_Z_Lift.Visible = False
        '
        'CS_LBL_ATC_Z_Lift
        '
        Me.CS_LBL_ATC_Z_Lift.ConfigText = ""
        Me.CS_LBL_ATC_Z_Lift.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Z_Lift.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Z_Lift.Location = New System.Drawing.Point(0, 200)
        Me.CS_LBL_ATC_Z_Lift.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_ATC_Z_Lift.Name = "CS_LBL_ATC_Z_Lift"
        Me.CS_LBL_ATC_Z_Lift.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Lift.SourceText = "CS_UD_ATC_Z_Lift"
        Me.CS_LBL_ATC_Z_Lift.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Lift.TabIndex = 100
        Me.CS_LBL_ATC_Z_Lift.Tag = ""
        Me.CS_LBL_ATC_Z_Lift.Text = "Werkzeug anheben:"
        Me.CS_LBL_ATC_Z_Lift.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Z_Lift.Visible = False
        '
        'CS_UD_ATC_Z_Approach
        '
        Me.CS_UD_ATC_Z_Approach.Auto = True
        Me.CS_UD_ATC_Z_Approach.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Z_Approach.ConfigText = ""
        Me.CS_UD_ATC_Z_Approach.Custom_Format = ""
        Me.CS_UD_ATC_Z_Approach.DefaultValue = 0.0R
        Me.CS_UD_ATC_Z_Approach.Inc = -1.0R
        Me.CS_UD_ATC_Z_Approach.Location = New System.Drawing.Point(60, 180)
        Me.CS_UD_ATC_Z_Approach.LayoutKey = "X=2;Y=9"
        Me.CS_UD_ATC_Z_Approach.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Z_Approach.Max = 10000.0R
        Me.CS_UD_ATC_Z_Approach.Min = 0.0R
        Me.CS_UD_ATC_Z_Approach.Name = "CS_UD_ATC_Z_Approach"
        Me.CS_UD_ATC_Z_Approach.Options = ""
        Me.CS_UD_ATC_Z_Approach.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Approach.SourceText = "CS_UD_ATC_Z_Approach"
        Me.CS_UD_ATC_Z_Approach.Stellen = -1
        Me.CS_UD_ATC_Z_Approach.Steps = False
        Me.CS_UD_ATC_Z_Approach.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Z_Approach.TabIndex = 100
        Me.CS_UD_ATC_Z_Approach.TabStop = False
        Me.CS_UD_ATC_Z_Approach.Tag = ""
        Me.CS_UD_ATC_Z_Approach.Unit = Unit2.Length
        Me.CS_UD_ATC_Z_Approach.Visible = False
        '
        'CS_LBL_ATC_Z_Approach
        '
        Me.CS_LBL_ATC_Z_Approach.ConfigText = ""
        Me.CS_LBL_ATC_Z_Approach.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Z_Approach.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Z_Approach.Location = New System.Drawing.Point(0, 180)
        Me.CS_LBL_ATC_Z_Approach.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_ATC_Z_Approach.Name = "CS_LBL_ATC_Z_Approach"
        Me.CS_LBL_ATC_Z_Approach.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Approach.SourceText = "CS_UD_ATC_Z_Approach"
        Me.CS_LBL_ATC_Z_Approach.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Z_Approach.TabIndex = 100
        Me.CS_LBL_ATC_Z_Approach.Tag = ""
        Me.CS_LBL_ATC_Z_Approach.Text = "Anfahrhöhe:"
        Me.CS_LBL_ATC_Z_Approach.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Z_Approach.Visible = False
        '
        'CS_LBL_ATC_Location
        '
        Me.CS_LBL_ATC_Location.ConfigText = ""
        Me.CS_LBL_ATC_Location.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Location.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Location.Location = New System.Drawing.Point(0, 160)
        Me.CS_LBL_ATC_Location.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_ATC_Location.Name = "CS_LBL_ATC_Location"
        Me.CS_LBL_ATC_Location.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Location.SourceText = "CS_LST_ATC_Location"
        Me.CS_LBL_ATC_Location.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Location.TabIndex = 100
        Me.CS_LBL_ATC_Location.Tag = ""
        Me.CS_LBL_ATC_Location.Text = "Lage des Magazins:"
        Me.CS_LBL_ATC_Location.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Location.Visible = False
        '
        'CS_LST_ATC_Location
        '
        Me.CS_LST_ATC_Location.BackColor = System.Drawing.Color.White
        Me.CS_LST_ATC_Location.ConfigText = ""
        Me.CS_LST_ATC_Location.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ATC_Location.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ATC_Location.Items = "ATC_Location_Back;ATC_Location_Front;ATC_Location_Left;ATC_Location_Right"
        Me.CS_LST_ATC_Location.Location = New System.Drawing.Point(60, 160)
        Me.CS_LST_ATC_Location.LayoutKey = "X=2;Y=8"
        Me.CS_LST_ATC_Location.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ATC_Location.Name = "CS_LST_ATC_Location"
        Me.CS_LST_ATC_Location.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Location.SourceText = "CS_LST_ATC_Location"
        Me.CS_LST_ATC_Location.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ATC_Location.TabIndex = 100
        Me.CS_LST_ATC_Location.TabStop = False
        Me.CS_LST_ATC_Location.Tag = ""
        Me.CS_LST_ATC_Location.Kind = ResourceKind.Presets
        Me.CS_LST_ATC_Location.Visible = False
        '
        'CS_UD_ATC_Socket_Spacing
        '
        Me.CS_UD_ATC_Socket_Spacing.Auto = False
        Me.CS_UD_ATC_Socket_Spacing.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Socket_Spacing.ConfigText = ""
        Me.CS_UD_ATC_Socket_Spacing.Custom_Format = ""
        Me.CS_UD_ATC_Socket_Spacing.DefaultValue = 50.0R
        Me.CS_UD_ATC_Socket_Spacing.Inc = -1.0R
        Me.CS_UD_ATC_Socket_Spacing.Location = New System.Drawing.Point(60, 140)
        Me.CS_UD_ATC_Socket_Spacing.LayoutKey = "X=2;Y=7"
        Me.CS_UD_ATC_Socket_Spacing.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Socket_Spacing.Max = 500.0R
        Me.CS_UD_ATC_Socket_Spacing.Min = 10.0R
        Me.CS_UD_ATC_Socket_Spacing.Name = "CS_UD_ATC_Socket_Spacing"
        Me.CS_UD_ATC_Socket_Spacing.Options = ""
        Me.CS_UD_ATC_Socket_Spacing.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Socket_Spacing.SourceText = "CS_UD_ATC_Socket_Spacing"
        Me.CS_UD_ATC_Socket_Spacing.Stellen = -1
        Me.CS_UD_ATC_Socket_Spacing.Steps = False
        Me.CS_UD_ATC_Socket_Spacing.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Socket_Spacing.TabIndex = 100
        Me.CS_UD_ATC_Socket_Spacing.TabStop = False
        Me.CS_UD_ATC_Socket_Spacing.Tag = ""
        Me.CS_UD_ATC_Socket_Spacing.Unit = Unit2.Length
        Me.CS_UD_ATC_Socket_Spacing.Visible = False
        '
        'CS_LBL_ATC_Socket_Spacing
        '
        Me.CS_LBL_ATC_Socket_Spacing.ConfigText = ""
        Me.CS_LBL_ATC_Socket_Spacing.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Socket_Spacing.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Socket_Spacing.Location = New System.Drawing.Point(0, 140)
        Me.CS_LBL_ATC_Socket_Spacing.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_ATC_Socket_Spacing.Name = "CS_LBL_ATC_Socket_Spacing"
        Me.CS_LBL_ATC_Socket_Spacing.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Socket_Spacing.SourceText = "CS_UD_ATC_Socket_Spacing"
        Me.CS_LBL_ATC_Socket_Spacing.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Socket_Spacing.TabIndex = 100
        Me.CS_LBL_ATC_Socket_Spacing.Tag = ""
        Me.CS_LBL_ATC_Socket_Spacing.Text = "Halter Abstand:"
        Me.CS_LBL_ATC_Socket_Spacing.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Socket_Spacing.Visible = False
        '
        'CS_BTN_ATC_Pos
        '
        Me.CS_BTN_ATC_Pos.PicSpec = ""
        Me.CS_BTN_ATC_Pos.Align = Alignment.C
        Me.CS_BTN_ATC_Pos.ConfigText = "Pos_ATC"
        Me.CS_BTN_ATC_Pos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_ATC_Pos.Location = New System.Drawing.Point(0, 80)
        Me.CS_BTN_ATC_Pos.LayoutKey = "X=1;Y=5;L=2"
        Me.CS_BTN_ATC_Pos.Name = "CS_BTN_ATC_Pos"
        Me.CS_BTN_ATC_Pos.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_ATC_Pos.SourceText = "CS_BTN_ATC_Pos"
        Me.CS_BTN_ATC_Pos.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_ATC_Pos.TabIndex = 100
        Me.CS_BTN_ATC_Pos.TabStop = False
        Me.CS_BTN_ATC_Pos.Tag = ""
        Me.CS_BTN_ATC_Pos.Visible = False
        '
        'CS_CHK_ATC_EN
        '
        Me.CS_CHK_ATC_EN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ATC_EN.ConfigText = "ATC EN"
        Me.CS_CHK_ATC_EN.DefaultChecked = True
        Me.CS_CHK_ATC_EN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ATC_EN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ATC_EN.Location = New System.Drawing.Point(0, 60)
        Me.CS_CHK_ATC_EN.LayoutKey = "X=1;Y=4;L=2;Align=L"
        Me.CS_CHK_ATC_EN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ATC_EN.Name = "CS_CHK_ATC_EN"
        Me.CS_CHK_ATC_EN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ATC_EN.SourceText = "CS_CHK_ATC_EN"
        Me.CS_CHK_ATC_EN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ATC_EN.TabIndex = 100
        Me.CS_CHK_ATC_EN.TabStop = False
        Me.CS_CHK_ATC_EN.Visible = False
        '
        'CS_UD_ATC_Sockets
        '
        Me.CS_UD_ATC_Sockets.Auto = False
        Me.CS_UD_ATC_Sockets.BackColor = System.Drawing.Color.White
        Me.CS_UD_ATC_Sockets.ConfigText = ""
        Me.CS_UD_ATC_Sockets.Custom_Format = ""
        Me.CS_UD_ATC_Sockets.DefaultValue = 5.0R
        Me.CS_UD_ATC_Sockets.Inc = -1.0R
        Me.CS_UD_ATC_Sockets.Location = New System.Drawing.Point(60, 120)
        Me.CS_UD_ATC_Sockets.LayoutKey = "X=2;Y=6"
        Me.CS_UD_ATC_Sockets.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_ATC_Sockets.Max = 25.0R
        Me.CS_UD_ATC_Sockets.Min = 2.0R
        Me.CS_UD_ATC_Sockets.Name = "CS_UD_ATC_Sockets"
        Me.CS_UD_ATC_Sockets.Options = ""
        Me.CS_UD_ATC_Sockets.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Sockets.SourceText = "CS_UD_ATC_Sockets"
        Me.CS_UD_ATC_Sockets.Stellen = -1
        Me.CS_UD_ATC_Sockets.Steps = False
        Me.CS_UD_ATC_Sockets.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_ATC_Sockets.TabIndex = 100
        Me.CS_UD_ATC_Sockets.TabStop = False
        Me.CS_UD_ATC_Sockets.Tag = ""
        Me.CS_UD_ATC_Sockets.Unit = Unit2.Int
        Me.CS_UD_ATC_Sockets.Visible = False
        '
        'CS_LBL_ATC_Sockets
        '
        Me.CS_LBL_ATC_Sockets.ConfigText = ""
        Me.CS_LBL_ATC_Sockets.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ATC_Sockets.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ATC_Sockets.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_ATC_Sockets.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_ATC_Sockets.Name = "CS_LBL_ATC_Sockets"
        Me.CS_LBL_ATC_Sockets.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Sockets.SourceText = "CS_UD_ATC_Sockets"
        Me.CS_LBL_ATC_Sockets.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ATC_Sockets.TabIndex = 100
        Me.CS_LBL_ATC_Sockets.Tag = ""
        Me.CS_LBL_ATC_Sockets.Text = "Halter Anzahl:"
        Me.CS_LBL_ATC_Sockets.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ATC_Sockets.Visible = False
        '
        'CS_CHK_TC_Pos_EN
        '
        Me.CS_CHK_TC_Pos_EN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_TC_Pos_EN.ConfigText = ""
        Me.CS_CHK_TC_Pos_EN.DefaultChecked = True
        Me.CS_CHK_TC_Pos_EN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_TC_Pos_EN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_TC_Pos_EN.Location = New System.Drawing.Point(0, 0)
        Me.CS_CHK_TC_Pos_EN.LayoutKey = "X=1;Y=1;L=2;Align=L"
        Me.CS_CHK_TC_Pos_EN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_TC_Pos_EN.Name = "CS_CHK_TC_Pos_EN"
        Me.CS_CHK_TC_Pos_EN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_TC_Pos_EN.SourceText = "CS_CHK_TC_Pos_EN"
        Me.CS_CHK_TC_Pos_EN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_TC_Pos_EN.TabIndex = 100
        Me.CS_CHK_TC_Pos_EN.TabStop = False
        Me.CS_CHK_TC_Pos_EN.Visible = False
        '
        'CS_BTN_TC_Pos
        '
        Me.CS_BTN_TC_Pos.PicSpec = ""
        Me.CS_BTN_TC_Pos.Align = Alignment.C
        Me.CS_BTN_TC_Pos.ConfigText = "Pos_TC"
        Me.CS_BTN_TC_Pos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_TC_Pos.Location = New System.Drawing.Point(0, 20)
        Me.CS_BTN_TC_Pos.LayoutKey = "X=1;Y=2;L=2"
        Me.CS_BTN_TC_Pos.Name = "CS_BTN_TC_Pos"
        Me.CS_BTN_TC_Pos.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_TC_Pos.SourceText = "CS_BTN_TC_Pos"
        Me.CS_BTN_TC_Pos.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_TC_Pos.TabIndex = 100
        Me.CS_BTN_TC_Pos.TabStop = False
        Me.CS_BTN_TC_Pos.Tag = ""
        Me.CS_BTN_TC_Pos.Visible = False
        '
        'CS_PNL_TLS
        '
        Me.CS_PNL_TLS.BackColor = System.Drawing.Color.White
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Active)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LST_TLS_Active)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Remeasure_Tolerance)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_Remeasure_Tolerance)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Remeasure_Height)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_Remeasure_Height)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Remeasure_Freqency)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LST_TLS_Remeasure_Freqency)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_Z_Approach)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Z_Approach)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Mode)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LST_TLS_Mode)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Out_Blow)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LST_TLS_Out_Blow)
    End Sub

End Class
End Namespace
