Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CncSettingsDialog))
        Me.CS_PNL_Outputs_A.Location = New System.Drawing.Point(687, 1083)
        Me.CS_PNL_Outputs_A.LayoutKey = ""
        Me.CS_PNL_Outputs_A.Name = "CS_PNL_Outputs_A"
        Me.CS_PNL_Outputs_A.Size = New System.Drawing.Size(180, 280)
        Me.CS_PNL_Outputs_A.TabIndex = 100
        Me.CS_PNL_Outputs_A.Visible = False
        '
        'CS_PNL_Outputs_I
        '
        Me.CS_PNL_Outputs_I.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_CHK_O_CNC_Lock)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_CHK_O_Autostop_End)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_CHK_O_Autostop_Pause)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_UD_O_Spindle_Lock)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_EDT_O_Description)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_CHK_O_Autostart_CNC)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_EDT_O_Hotkey)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_EDT_O_Text)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_CHK_O_Autostart_Calleza)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_BTN_O_Picture)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_EDT_O_Name)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Spindle_Lock)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Hotkey)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Description)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Text)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Picture)
        Me.CS_PNL_Outputs_I.Controls.Add(Me.CS_LBL_O_Name)
        Me.CS_PNL_Outputs_I.Location = New System.Drawing.Point(60, 0)
        Me.CS_PNL_Outputs_I.LayoutKey = ""
        Me.CS_PNL_Outputs_I.Name = "CS_PNL_Outputs_I"
        Me.CS_PNL_Outputs_I.Size = New System.Drawing.Size(120, 280)
        Me.CS_PNL_Outputs_I.TabIndex = 100
        Me.CS_PNL_Outputs_I.Visible = False
        '
        'CS_CHK_O_CNC_Lock
        '
        Me.CS_CHK_O_CNC_Lock.BackColor = System.Drawing.Color.White
        Me.CS_CHK_O_CNC_Lock.ConfigText = ""
        Me.CS_CHK_O_CNC_Lock.DefaultChecked = False
        Me.CS_CHK_O_CNC_Lock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_O_CNC_Lock.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_O_CNC_Lock.Location = New System.Drawing.Point(0, 160)
        Me.CS_CHK_O_CNC_Lock.LayoutKey = "X=1;Y=7;L=2"
        Me.CS_CHK_O_CNC_Lock.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_O_CNC_Lock.Name = "CS_CHK_O_CNC_Lock"
        Me.CS_CHK_O_CNC_Lock.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_CNC_Lock.SourceText = "CS_CHK_O_CNC_Lock"
        Me.CS_CHK_O_CNC_Lock.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_CNC_Lock.TabIndex = 100
        Me.CS_CHK_O_CNC_Lock.TabStop = False
        Me.CS_CHK_O_CNC_Lock.Visible = False
        '
        'CS_CHK_O_Autostop_End
        '
        Me.CS_CHK_O_Autostop_End.BackColor = System.Drawing.Color.White
        Me.CS_CHK_O_Autostop_End.ConfigText = ""
        Me.CS_CHK_O_Autostop_End.DefaultChecked = False
        Me.CS_CHK_O_Autostop_End.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_O_Autostop_End.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_O_Autostop_End.Location = New System.Drawing.Point(0, 240)
        Me.CS_CHK_O_Autostop_End.LayoutKey = "X=1;Y=11;L=2"
        Me.CS_CHK_O_Autostop_End.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_O_Autostop_End.Name = "CS_CHK_O_Autostop_End"
        Me.CS_CHK_O_Autostop_End.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostop_End.SourceText = "CS_CHK_O_Autostop_End"
        Me.CS_CHK_O_Autostop_End.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostop_End.TabIndex = 100
        Me.CS_CHK_O_Autostop_End.TabStop = False
        Me.CS_CHK_O_Autostop_End.Visible = False
        '
        'CS_CHK_O_Autostop_Pause
        '
        Me.CS_CHK_O_Autostop_Pause.BackColor = System.Drawing.Color.White
        Me.CS_CHK_O_Autostop_Pause.ConfigText = ""
        Me.CS_CHK_O_Autostop_Pause.DefaultChecked = False
        Me.CS_CHK_O_Autostop_Pause.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_O_Autostop_Pause.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_O_Autostop_Pause.Location = New System.Drawing.Point(0, 220)
        Me.CS_CHK_O_Autostop_Pause.LayoutKey = "X=1;Y=10;L=2"
        Me.CS_CHK_O_Autostop_Pause.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_O_Autostop_Pause.Name = "CS_CHK_O_Autostop_Pause"
        Me.CS_CHK_O_Autostop_Pause.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostop_Pause.SourceText = "CS_CHK_O_Autostop_Pause"
        Me.CS_CHK_O_Autostop_Pause.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostop_Pause.TabIndex = 100
        Me.CS_CHK_O_Autostop_Pause.TabStop = False
        Me.CS_CHK_O_Autostop_Pause.Visible = False
        '
        'CS_UD_O_Spindle_Lock
        '
        Me.CS_UD_O_Spindle_Lock.Auto = False
        Me.CS_UD_O_Spindle_Lock.BackColor = System.Drawing.Color.White
        Me.CS_UD_O_Spindle_Lock.ConfigText = ""
        Me.CS_UD_O_Spindle_Lock.Custom_Format = ""
        Me.CS_UD_O_Spindle_Lock.DefaultValue = 0.0R
        Me.CS_UD_O_Spindle_Lock.Inc = -1.0R
        Me.CS_UD_O_Spindle_Lock.Location = New System.Drawing.Point(60, 140)
        Me.CS_UD_O_Spindle_Lock.LayoutKey = "X=2;Y=6"
        Me.CS_UD_O_Spindle_Lock.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_O_Spindle_Lock.Max = 600.0R
        Me.CS_UD_O_Spindle_Lock.Min = 0.0R
        Me.CS_UD_O_Spindle_Lock.Name = "CS_UD_O_Spindle_Lock"
        Me.CS_UD_O_Spindle_Lock.Options = ""
        Me.CS_UD_O_Spindle_Lock.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_O_Spindle_Lock.SourceText = "CS_UD_O_Spindle_Lock"
        Me.CS_UD_O_Spindle_Lock.Stellen = -1
        Me.CS_UD_O_Spindle_Lock.Steps = True
        Me.CS_UD_O_Spindle_Lock.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_O_Spindle_Lock.TabIndex = 100
        Me.CS_UD_O_Spindle_Lock.Tag = ""
        Me.CS_UD_O_Spindle_Lock.Unit = Global.Calleza.Unit2.s
        Me.CS_UD_O_Spindle_Lock.Visible = False
        '
        'CS_EDT_O_Description
        '
        Me.CS_EDT_O_Description.BackColor = System.Drawing.Color.White
        Me.CS_EDT_O_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_O_Description.ConfigText = ""
        Me.CS_EDT_O_Description.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_O_Description.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_O_Description.Linecount = 3
        Me.CS_EDT_O_Description.Location = New System.Drawing.Point(60, 100)
        Me.CS_EDT_O_Description.LayoutKey = "X=2;Y=4"
        Me.CS_EDT_O_Description.Multiline = True
        Me.CS_EDT_O_Description.Name = "CS_EDT_O_Description"
        Me.CS_EDT_O_Description.Options = ""
        Me.CS_EDT_O_Description.Size = New System.Drawing.Size(60, 20)
        Me.CS_EDT_O_Description.SourceText = "CS_EDT_O_Description"
        Me.CS_EDT_O_Description.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_O_Description.TabIndex = 100
        Me.CS_EDT_O_Description.TabStop = False
        Me.CS_EDT_O_Description.Tag = ""
        Me.CS_EDT_O_Description.Visible = False
        '
        'CS_CHK_O_Autostart_CNC
        '
        Me.CS_CHK_O_Autostart_CNC.BackColor = System.Drawing.Color.White
        Me.CS_CHK_O_Autostart_CNC.ConfigText = ""
        Me.CS_CHK_O_Autostart_CNC.DefaultChecked = False
        Me.CS_CHK_O_Autostart_CNC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_O_Autostart_CNC.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_O_Autostart_CNC.Location = New System.Drawing.Point(0, 200)
        Me.CS_CHK_O_Autostart_CNC.LayoutKey = "X=1;Y=9;L=2"
        Me.CS_CHK_O_Autostart_CNC.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_O_Autostart_CNC.Name = "CS_CHK_O_Autostart_CNC"
        Me.CS_CHK_O_Autostart_CNC.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostart_CNC.SourceText = "CS_CHK_O_Autostart_CNC"
        Me.CS_CHK_O_Autostart_CNC.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostart_CNC.TabIndex = 100
        Me.CS_CHK_O_Autostart_CNC.TabStop = False
        Me.CS_CHK_O_Autostart_CNC.Visible = False
        '
        'CS_EDT_O_Hotkey
        '
        Me.CS_EDT_O_Hotkey.BackColor = System.Drawing.Color.White
        Me.CS_EDT_O_Hotkey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_O_Hotkey.ConfigText = ""
        Me.CS_EDT_O_Hotkey.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_O_Hotkey.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_O_Hotkey.Linecount = 1
        Me.CS_EDT_O_Hotkey.Location = New System.Drawing.Point(60, 120)
        Me.CS_EDT_O_Hotkey.LayoutKey = "X=2;Y=5"
        Me.CS_EDT_O_Hotkey.Name = "CS_EDT_O_Hotkey"
        Me.CS_EDT_O_Hotkey.Options = ""
        Me.CS_EDT_O_Hotkey.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_O_Hotkey.SourceText = "CS_EDT_O_Hotkey"
        Me.CS_EDT_O_Hotkey.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_O_Hotkey.TabIndex = 0
        Me.CS_EDT_O_Hotkey.TabStop = False
        Me.CS_EDT_O_Hotkey.Tag = ""
        Me.CS_EDT_O_Hotkey.Visible = False
        '
        'CS_EDT_O_Text
        '
        Me.CS_EDT_O_Text.BackColor = System.Drawing.Color.White
        Me.CS_EDT_O_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_O_Text.ConfigText = ""
        Me.CS_EDT_O_Text.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_O_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_O_Text.Linecount = 1
        Me.CS_EDT_O_Text.Location = New System.Drawing.Point(60, 80)
        Me.CS_EDT_O_Text.LayoutKey = "X=2;Y=3"
        Me.CS_EDT_O_Text.Name = "CS_EDT_O_Text"
        Me.CS_EDT_O_Text.Options = ""
        Me.CS_EDT_O_Text.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_O_Text.SourceText = "CS_EDT_O_Text"
        Me.CS_EDT_O_Text.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_O_Text.TabIndex = 100
        Me.CS_EDT_O_Text.Tag = ""
        Me.CS_EDT_O_Text.Visible = False
        '
        'CS_CHK_O_Autostart_Calleza
        '
        Me.CS_CHK_O_Autostart_Calleza.BackColor = System.Drawing.Color.White
        Me.CS_CHK_O_Autostart_Calleza.ConfigText = ""
        Me.CS_CHK_O_Autostart_Calleza.DefaultChecked = False
        Me.CS_CHK_O_Autostart_Calleza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_O_Autostart_Calleza.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_O_Autostart_Calleza.Location = New System.Drawing.Point(0, 180)
        Me.CS_CHK_O_Autostart_Calleza.LayoutKey = "X=1;Y=8;L=2"
        Me.CS_CHK_O_Autostart_Calleza.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_O_Autostart_Calleza.Name = "CS_CHK_O_Autostart_Calleza"
        Me.CS_CHK_O_Autostart_Calleza.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostart_Calleza.SourceText = "CS_CHK_O_Autostart_Calleza"
        Me.CS_CHK_O_Autostart_Calleza.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_O_Autostart_Calleza.TabIndex = 100
        Me.CS_CHK_O_Autostart_Calleza.TabStop = False
        Me.CS_CHK_O_Autostart_Calleza.Visible = False
        '
        'CS_BTN_O_Picture
        '
        Me.CS_BTN_O_Picture.PicSpec = ""
        Me.CS_BTN_O_Picture.Align = Global.Calleza.Alignment.C
        Me.CS_BTN_O_Picture.ConfigText = "BS"
        Me.CS_BTN_O_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_O_Picture.Location = New System.Drawing.Point(60, 20)
        Me.CS_BTN_O_Picture.LayoutKey = "X=2;Y=2;Fixed_W;Fixed_H;No_Text"
        Me.CS_BTN_O_Picture.Name = "CS_BTN_O_Picture"
        Me.CS_BTN_O_Picture.Size = New System.Drawing.Size(60, 60)
        Me.CS_BTN_O_Picture.SourceText = "CS_BTN_O_Picture"
        Me.CS_BTN_O_Picture.NominalSize = New System.Drawing.Size(60, 60)
        Me.CS_BTN_O_Picture.TabIndex = 100
        Me.CS_BTN_O_Picture.TabStop = False
        Me.CS_BTN_O_Picture.Tag = ""
        Me.CS_BTN_O_Picture.Visible = False
        '
        'CS_EDT_O_Name
        '
        Me.CS_EDT_O_Name.BackColor = System.Drawing.Color.White
        Me.CS_EDT_O_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_O_Name.ConfigText = ""
        Me.CS_EDT_O_Name.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_O_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_O_Name.Linecount = 1
        Me.CS_EDT_O_Name.Location = New System.Drawing.Point(60, 0)
        Me.CS_EDT_O_Name.LayoutKey = "X=2;Y=1"
        Me.CS_EDT_O_Name.Name = "CS_EDT_O_Name"
        Me.CS_EDT_O_Name.Options = ""
        Me.CS_EDT_O_Name.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_O_Name.SourceText = "CS_EDT_O_Name"
        Me.CS_EDT_O_Name.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_O_Name.TabIndex = 100
        Me.CS_EDT_O_Name.Tag = ""
        Me.CS_EDT_O_Name.Visible = False
        '
        'CS_LBL_O_Spindle_Lock
        '
        Me.CS_LBL_O_Spindle_Lock.ConfigText = ""
        Me.CS_LBL_O_Spindle_Lock.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Spindle_Lock.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Spindle_Lock.Location = New System.Drawing.Point(0, 140)
        Me.CS_LBL_O_Spindle_Lock.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_O_Spindle_Lock.Name = "CS_LBL_O_Spindle_Lock"
        Me.CS_LBL_O_Spindle_Lock.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Spindle_Lock.SourceText = "CS_UD_O_Spindle_Lock"
        Me.CS_LBL_O_Spindle_Lock.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Spindle_Lock.TabIndex = 100
        Me.CS_LBL_O_Spindle_Lock.Tag = ""
        Me.CS_LBL_O_Spindle_Lock.Text = "Fräsmotor Sperre:"
        Me.CS_LBL_O_Spindle_Lock.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Spindle_Lock.Visible = False
        '
        'CS_LBL_O_Hotkey
        '
        Me.CS_LBL_O_Hotkey.ConfigText = ""
        Me.CS_LBL_O_Hotkey.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Hotkey.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Hotkey.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_O_Hotkey.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_O_Hotkey.Name = "CS_LBL_O_Hotkey"
        Me.CS_LBL_O_Hotkey.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Hotkey.SourceText = "CS_EDT_O_Hotkey"
        Me.CS_LBL_O_Hotkey.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Hotkey.TabIndex = 100
        Me.CS_LBL_O_Hotkey.Tag = ""
        Me.CS_LBL_O_Hotkey.Text = "Tastenkombination:"
        Me.CS_LBL_O_Hotkey.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Hotkey.Visible = False
        '
        'CS_LBL_O_Description
        '
        Me.CS_LBL_O_Description.ConfigText = ""
        Me.CS_LBL_O_Description.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Description.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Description.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_O_Description.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_O_Description.Name = "CS_LBL_O_Description"
        Me.CS_LBL_O_Description.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Description.SourceText = "CS_EDT_O_Description"
        Me.CS_LBL_O_Description.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Description.TabIndex = 100
        Me.CS_LBL_O_Description.Tag = ""
        Me.CS_LBL_O_Description.Text = "Beschreibung:"
        Me.CS_LBL_O_Description.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Description.Visible = False
        '
        'CS_LBL_O_Text
        '
        Me.CS_LBL_O_Text.ConfigText = ""
        Me.CS_LBL_O_Text.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Text.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_O_Text.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_O_Text.Name = "CS_LBL_O_Text"
        Me.CS_LBL_O_Text.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Text.SourceText = "CS_EDT_O_Text"
        Me.CS_LBL_O_Text.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Text.TabIndex = 100
        Me.CS_LBL_O_Text.Tag = ""
        Me.CS_LBL_O_Text.Text = "Text:"
        Me.CS_LBL_O_Text.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Text.Visible = False
        '
        'CS_LBL_O_Picture
        '
        Me.CS_LBL_O_Picture.ConfigText = ""
        Me.CS_LBL_O_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Picture.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Picture.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_O_Picture.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_O_Picture.Name = "CS_LBL_O_Picture"
        Me.CS_LBL_O_Picture.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Picture.SourceText = "CS_BTN_O_Picture"
        Me.CS_LBL_O_Picture.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Picture.TabIndex = 100
        Me.CS_LBL_O_Picture.Tag = ""
        Me.CS_LBL_O_Picture.Text = "Bild:"
        Me.CS_LBL_O_Picture.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Picture.Visible = False
        '
        'CS_LBL_O_Name
        '
        Me.CS_LBL_O_Name.ConfigText = ""
        Me.CS_LBL_O_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_O_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_O_Name.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_O_Name.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_O_Name.Name = "CS_LBL_O_Name"
        Me.CS_LBL_O_Name.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Name.SourceText = "CS_EDT_O_Name"
        Me.CS_LBL_O_Name.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_O_Name.TabIndex = 100
        Me.CS_LBL_O_Name.Tag = ""
        Me.CS_LBL_O_Name.Text = "Name:"
        Me.CS_LBL_O_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_O_Name.Visible = False
        '
        'CS_TAB_Outputs
        '
        Me.CS_TAB_Outputs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CS_TAB_Outputs.ConfigText = "TAB_O"
        Me.CS_TAB_Outputs.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_TAB_Outputs.Location = New System.Drawing.Point(0, 0)
        Me.CS_TAB_Outputs.LayoutKey = "X=1;Y=1"
        Me.CS_TAB_Outputs.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CS_TAB_Outputs.Name = "CS_TAB_Outputs"
        Me.CS_TAB_Outputs.Size = New System.Drawing.Size(180, 280)
        Me.CS_TAB_Outputs.SourceText = ""
        Me.CS_TAB_Outputs.NominalSize = New System.Drawing.Size(800, 600)
        Me.CS_TAB_Outputs.Tabcolor = System.Drawing.Color.White
        Me.CS_TAB_Outputs.TabIndex = 100
        Me.CS_TAB_Outputs.Tabs = resources.GetString("CS_TAB_Outputs.Tabs")
        '
        'CS_LBL_OK
        '
        Me.CS_LBL_OK.ConfigText = ""
        Me.CS_LBL_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_OK.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_OK.Location = New System.Drawing.Point(120, 90)
        Me.CS_LBL_OK.LayoutKey = "X=6;Y=6"
        Me.CS_LBL_OK.Name = "CS_LBL_OK"
        Me.CS_LBL_OK.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_OK.SourceText = "CS_LED_OK"
        Me.CS_LBL_OK.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_OK.TabIndex = 100
        Me.CS_LBL_OK.Tag = ""
        Me.CS_LBL_OK.Text = "OK Button:"
        Me.CS_LBL_OK.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_OK.Visible = False
        '
        'CS_LED_OK
        '
        Me.CS_LED_OK.ConfigText = ""
        Me.CS_LED_OK.Location = New System.Drawing.Point(180, 90)
        Me.CS_LED_OK.LayoutKey = "X=7;Y=6"
        Me.CS_LED_OK.Name = "CS_LED_OK"
        Me.CS_LED_OK.Size = New System.Drawing.Size(20, 20)
        Me.CS_LED_OK.SourceText = "CS_LED_OK"
        Me.CS_LED_OK.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_LED_OK.TabIndex = 100
        Me.CS_LED_OK.Visible = False
        '
        'CS_LBL_EB
        '
        Me.CS_LBL_EB.ConfigText = ""
        Me.CS_LBL_EB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_EB.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_EB.Location = New System.Drawing.Point(120, 130)
        Me.CS_LBL_EB.LayoutKey = "X=6;Y=8"
        Me.CS_LBL_EB.Name = "CS_LBL_EB"
        Me.CS_LBL_EB.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_EB.SourceText = "CS_LED_E_B"
        Me.CS_LBL_EB.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_EB.TabIndex = 100
        Me.CS_LBL_EB.Tag = ""
        Me.CS_LBL_EB.Text = "Encoder B:"
        Me.CS_LBL_EB.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_EB.Visible = False
        '
        'CS_LBL_EA
        '
        Me.CS_LBL_EA.ConfigText = ""
        Me.CS_LBL_EA.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_EA.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_EA.Location = New System.Drawing.Point(120, 110)
        Me.CS_LBL_EA.LayoutKey = "X=6;Y=7"
        Me.CS_LBL_EA.Name = "CS_LBL_EA"
        Me.CS_LBL_EA.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_EA.SourceText = "CS_LED_E_A"
        Me.CS_LBL_EA.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_EA.TabIndex = 100
        Me.CS_LBL_EA.Tag = ""
        Me.CS_LBL_EA.Text = "Encoder A:"
        Me.CS_LBL_EA.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_EA.Visible = False
        '
        'CS_LED_EB
        '
        Me.CS_LED_EB.ConfigText = ""
        Me.CS_LED_EB.Location = New System.Drawing.Point(180, 130)
        Me.CS_LED_EB.LayoutKey = "X=7;Y=8"
        Me.CS_LED_EB.Name = "CS_LED_EB"
        Me.CS_LED_EB.Size = New System.Drawing.Size(20, 20)
        Me.CS_LED_EB.SourceText = "CS_LED_E_B"
        Me.CS_LED_EB.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_LED_EB.TabIndex = 100
        Me.CS_LED_EB.Visible = False
        '
        'CS_LED_EA
        '
        Me.CS_LED_EA.ConfigText = ""
        Me.CS_LED_EA.Location = New System.Drawing.Point(180, 110)
        Me.CS_LED_EA.LayoutKey = "X=7;Y=7"
        Me.CS_LED_EA.Name = "CS_LED_EA"
        Me.CS_LED_EA.Size = New System.Drawing.Size(20, 20)
        Me.CS_LED_EA.SourceText = "CS_LED_E_A"
        Me.CS_LED_EA.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_LED_EA.TabIndex = 100
        Me.CS_LED_EA.Visible = False
        '
        'CS_SLD_Joy_Z
        '
        Me.CS_SLD_Joy_Z.ConfigText = ""
        Me.CS_SLD_Joy_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_SLD_Joy_Z.Location = New System.Drawing.Point(60, 300)
        Me.CS_SLD_Joy_Z.LayoutKey = "X=6;Y=17"
        Me.CS_SLD_Joy_Z.Max = 100.0R
        Me.CS_SLD_Joy_Z.Min = 0.0R
        Me.CS_SLD_Joy_Z.Name = "CS_SLD_Joy_Z"
        Me.CS_SLD_Joy_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_Z.SourceText = "CS_SLD_Joy_Z"
        Me.CS_SLD_Joy_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_Z.TabIndex = 100
        Me.CS_SLD_Joy_Z.TabStop = False
        Me.CS_SLD_Joy_Z.Tag = ""
        Me.CS_SLD_Joy_Z.Visible = False
        '
        'CS_SLD_Joy_Y
        '
        Me.CS_SLD_Joy_Y.ConfigText = ""
        Me.CS_SLD_Joy_Y.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_SLD_Joy_Y.Location = New System.Drawing.Point(60, 280)
        Me.CS_SLD_Joy_Y.LayoutKey = "X=6;Y=16"
        Me.CS_SLD_Joy_Y.Max = 100.0R
        Me.CS_SLD_Joy_Y.Min = 0.0R
        Me.CS_SLD_Joy_Y.Name = "CS_SLD_Joy_Y"
        Me.CS_SLD_Joy_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_Y.SourceText = "CS_SLD_Joy_Y"
        Me.CS_SLD_Joy_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_Y.TabIndex = 100
        Me.CS_SLD_Joy_Y.TabStop = False
        Me.CS_SLD_Joy_Y.Tag = ""
        Me.CS_SLD_Joy_Y.Visible = False
        '
        'CS_SLD_Joy_X
        '
        Me.CS_SLD_Joy_X.ConfigText = ""
        Me.CS_SLD_Joy_X.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_SLD_Joy_X.Location = New System.Drawing.Point(60, 260)
        Me.CS_SLD_Joy_X.LayoutKey = "X=6;Y=15"
        Me.CS_SLD_Joy_X.Max = 100.0R
        Me.CS_SLD_Joy_X.Min = 0.0R
        Me.CS_SLD_Joy_X.Name = "CS_SLD_Joy_X"
        Me.CS_SLD_Joy_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_X.SourceText = "CS_SLD_Joy_X"
        Me.CS_SLD_Joy_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Joy_X.TabIndex = 100
        Me.CS_SLD_Joy_X.TabStop = False
        Me.CS_SLD_Joy_X.Tag = ""
        Me.CS_SLD_Joy_X.Visible = False
        '
        'CS_LED_S
        '
        Me.CS_LED_S.ConfigText = ""
        Me.CS_LED_S.Location = New System.Drawing.Point(120, 60)
        Me.CS_LED_S.LayoutKey = "X=7;Y=4"
        Me.CS_LED_S.Name = "CS_LED_S"
        Me.CS_LED_S.Size = New System.Drawing.Size(20, 20)
        Me.CS_LED_S.SourceText = "CS_LED_S"
        Me.CS_LED_S.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_LED_S.TabIndex = 100
        Me.CS_LED_S.Visible = False
        '
        'CS_SLD_Poti_S
        '
        Me.CS_SLD_Poti_S.ConfigText = ""
        Me.CS_SLD_Poti_S.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_SLD_Poti_S.Location = New System.Drawing.Point(60, 60)
        Me.CS_SLD_Poti_S.LayoutKey = "X=6;Y=4"
        Me.CS_SLD_Poti_S.Max = 100.0R
        Me.CS_SLD_Poti_S.Min = 0.0R
        Me.CS_SLD_Poti_S.Name = "CS_SLD_Poti_S"
        Me.CS_SLD_Poti_S.Size = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Poti_S.SourceText = "CS_SLD_Poti_S"
        Me.CS_SLD_Poti_S.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Poti_S.TabIndex = 100
        Me.CS_SLD_Poti_S.TabStop = False
        Me.CS_SLD_Poti_S.Tag = ""
        Me.CS_SLD_Poti_S.Visible = False
        '
        'CS_LED_F
        '
        Me.CS_LED_F.ConfigText = ""
        Me.CS_LED_F.Location = New System.Drawing.Point(120, 40)
        Me.CS_LED_F.LayoutKey = "X=7;Y=3"
        Me.CS_LED_F.Name = "CS_LED_F"
        Me.CS_LED_F.Size = New System.Drawing.Size(20, 20)
        Me.CS_LED_F.SourceText = "CS_LED_F"
        Me.CS_LED_F.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_LED_F.TabIndex = 100
        Me.CS_LED_F.Visible = False
        '
        'CS_SLD_Poti_F
        '
        Me.CS_SLD_Poti_F.ConfigText = ""
        Me.CS_SLD_Poti_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_SLD_Poti_F.Location = New System.Drawing.Point(60, 40)
        Me.CS_SLD_Poti_F.LayoutKey = "X=6;Y=3"
        Me.CS_SLD_Poti_F.Max = 100.0R
        Me.CS_SLD_Poti_F.Min = 0.0R
        Me.CS_SLD_Poti_F.Name = "CS_SLD_Poti_F"
        Me.CS_SLD_Poti_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Poti_F.SourceText = "CS_SLD_Poti_F"
        Me.CS_SLD_Poti_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_SLD_Poti_F.TabIndex = 100
        Me.CS_SLD_Poti_F.TabStop = False
        Me.CS_SLD_Poti_F.Tag = ""
        Me.CS_SLD_Poti_F.Visible = False
        '
        'CS_BTN_Joy_Calib
        '
        Me.CS_BTN_Joy_Calib.PicSpec = ""
        Me.CS_BTN_Joy_Calib.Align = Global.Calleza.Alignment.C
        Me.CS_BTN_Joy_Calib.ConfigText = "Joy_Cal"
        Me.CS_BTN_Joy_Calib.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Joy_Calib.Location = New System.Drawing.Point(0, 260)
        Me.CS_BTN_Joy_Calib.LayoutKey = "X=1;Y=15;L=4;H=3"
        Me.CS_BTN_Joy_Calib.Name = "CS_BTN_Joy_Calib"
        Me.CS_BTN_Joy_Calib.Size = New System.Drawing.Size(60, 60)
        Me.CS_BTN_Joy_Calib.SourceText = "CS_BTN_Joy_Calib"
        Me.CS_BTN_Joy_Calib.NominalSize = New System.Drawing.Size(60, 60)
        Me.CS_BTN_Joy_Calib.TabIndex = 100
        Me.CS_BTN_Joy_Calib.TabStop = False
        Me.CS_BTN_Joy_Calib.Tag = ""
        Me.CS_BTN_Joy_Calib.Visible = False
        '
        'CS_LST_ENC_Multiplier
        '
        Me.CS_LST_ENC_Multiplier.BackColor = System.Drawing.Color.White
        Me.CS_LST_ENC_Multiplier.ConfigText = ""
        Me.CS_LST_ENC_Multiplier.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_ENC_Multiplier.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_ENC_Multiplier.Items = "4:1;2:1;1:1;1:2;1:3;1:4"
        Me.CS_LST_ENC_Multiplier.Location = New System.Drawing.Point(60, 130)
        Me.CS_LST_ENC_Multiplier.LayoutKey = "X=2;Y=8;Align=R;L=3"
        Me.CS_LST_ENC_Multiplier.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_ENC_Multiplier.Name = "CS_LST_ENC_Multiplier"
        Me.CS_LST_ENC_Multiplier.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_ENC_Multiplier.SourceText = "CS_LST_ENC_Multiplier"
        Me.CS_LST_ENC_Multiplier.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_ENC_Multiplier.TabIndex = 100
        Me.CS_LST_ENC_Multiplier.TabStop = False
        Me.CS_LST_ENC_Multiplier.Tag = ""
        Me.CS_LST_ENC_Multiplier.Kind = Global.Calleza.ResourceKind.Presets
        Me.CS_LST_ENC_Multiplier.Visible = False
        '
        'CS_LBL_ENC_Multiplier
        '
        Me.CS_LBL_ENC_Multiplier.ConfigText = ""
        Me.CS_LBL_ENC_Multiplier.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ENC_Multiplier.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ENC_Multiplier.Location = New System.Drawing.Point(0, 130)
        Me.CS_LBL_ENC_Multiplier.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_ENC_Multiplier.Name = "CS_LBL_ENC_Multiplier"
        Me.CS_LBL_ENC_Multiplier.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ENC_Multiplier.SourceText = "CS_LST_ENC_Multiplier"
        Me.CS_LBL_ENC_Multiplier.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ENC_Multiplier.TabIndex = 100
        Me.CS_LBL_ENC_Multiplier.Tag = ""
        Me.CS_LBL_ENC_Multiplier.Text = "Kopplung:"
        Me.CS_LBL_ENC_Multiplier.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ENC_Multiplier.Visible = False
        '
        'CS_LBL_ENC_Dir_Change
        '
        Me.CS_LBL_ENC_Dir_Change.ConfigText = ""
        Me.CS_LBL_ENC_Dir_Change.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_ENC_Dir_Change.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_ENC_Dir_Change.Location = New System.Drawing.Point(0, 110)
        Me.CS_LBL_ENC_Dir_Change.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_ENC_Dir_Change.Name = "CS_LBL_ENC_Dir_Change"
        Me.CS_LBL_ENC_Dir_Change.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ENC_Dir_Change.SourceText = "CS_LBL_ENC_Dir_Change"
        Me.CS_LBL_ENC_Dir_Change.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_ENC_Dir_Change.TabIndex = 100
        Me.CS_LBL_ENC_Dir_Change.Tag = ""
        Me.CS_LBL_ENC_Dir_Change.Text = "Richtung umkehren:"
        Me.CS_LBL_ENC_Dir_Change.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_ENC_Dir_Change.Visible = False
        '
        'CS_CHK_ENC_Dir_Z
        '
        Me.CS_CHK_ENC_Dir_Z.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ENC_Dir_Z.ConfigText = ""
        Me.CS_CHK_ENC_Dir_Z.DefaultChecked = False
        Me.CS_CHK_ENC_Dir_Z.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ENC_Dir_Z.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ENC_Dir_Z.Location = New System.Drawing.Point(100, 110)
        Me.CS_CHK_ENC_Dir_Z.LayoutKey = "X=4;Y=7"
        Me.CS_CHK_ENC_Dir_Z.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ENC_Dir_Z.Name = "CS_CHK_ENC_Dir_Z"
        Me.CS_CHK_ENC_Dir_Z.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_Z.SourceText = "CS_CHK_ENC_Dir_Z"
        Me.CS_CHK_ENC_Dir_Z.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_Z.TabIndex = 100
        Me.CS_CHK_ENC_Dir_Z.TabStop = False
        Me.CS_CHK_ENC_Dir_Z.Visible = False
        '
        'CS_CHK_ENC_Dir_X
        '
        Me.CS_CHK_ENC_Dir_X.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ENC_Dir_X.ConfigText = ""
        Me.CS_CHK_ENC_Dir_X.DefaultChecked = False
        Me.CS_CHK_ENC_Dir_X.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ENC_Dir_X.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ENC_Dir_X.Location = New System.Drawing.Point(60, 110)
        Me.CS_CHK_ENC_Dir_X.LayoutKey = "X=2;Y=7"
        Me.CS_CHK_ENC_Dir_X.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ENC_Dir_X.Name = "CS_CHK_ENC_Dir_X"
        Me.CS_CHK_ENC_Dir_X.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_X.SourceText = "CS_CHK_ENC_Dir_X"
        Me.CS_CHK_ENC_Dir_X.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_X.TabIndex = 100
        Me.CS_CHK_ENC_Dir_X.TabStop = False
        Me.CS_CHK_ENC_Dir_X.Visible = False
        '
        'CS_CHK_ENC_Dir_Y
        '
        Me.CS_CHK_ENC_Dir_Y.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ENC_Dir_Y.ConfigText = ""
        Me.CS_CHK_ENC_Dir_Y.DefaultChecked = False
        Me.CS_CHK_ENC_Dir_Y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ENC_Dir_Y.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ENC_Dir_Y.Location = New System.Drawing.Point(80, 110)
        Me.CS_CHK_ENC_Dir_Y.LayoutKey = "X=3;Y=7"
        Me.CS_CHK_ENC_Dir_Y.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ENC_Dir_Y.Name = "CS_CHK_ENC_Dir_Y"
        Me.CS_CHK_ENC_Dir_Y.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_Y.SourceText = "CS_CHK_ENC_Dir_Y"
        Me.CS_CHK_ENC_Dir_Y.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_ENC_Dir_Y.TabIndex = 100
        Me.CS_CHK_ENC_Dir_Y.TabStop = False
        Me.CS_CHK_ENC_Dir_Y.Visible = False
        '
        'CS_CHK_Poti_F
        '
        Me.CS_CHK_Poti_F.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Poti_F.ConfigText = ""
        Me.CS_CHK_Poti_F.DefaultChecked = False
        Me.CS_CHK_Poti_F.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Poti_F.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Poti_F.Location = New System.Drawing.Point(0, 0)
        Me.CS_CHK_Poti_F.LayoutKey = "X=1;Y=1;L=4;Align=L"
        Me.CS_CHK_Poti_F.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Poti_F.Name = "CS_CHK_Poti_F"
        Me.CS_CHK_Poti_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Poti_F.SourceText = "CS_CHK_Poti_F"
        Me.CS_CHK_Poti_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Poti_F.TabIndex = 100
        Me.CS_CHK_Poti_F.TabStop = False
        Me.CS_CHK_Poti_F.Visible = False
        '
        'CS_CHK_Poti_S
        '
        Me.CS_CHK_Poti_S.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Poti_S.ConfigText = ""
        Me.CS_CHK_Poti_S.DefaultChecked = False
        Me.CS_CHK_Poti_S.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Poti_S.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Poti_S.Location = New System.Drawing.Point(0, 20)
        Me.CS_CHK_Poti_S.LayoutKey = "X=1;Y=2;L=4;Align=L"
        Me.CS_CHK_Poti_S.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Poti_S.Name = "CS_CHK_Poti_S"
        Me.CS_CHK_Poti_S.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Poti_S.SourceText = "CS_CHK_Poti_S"
        Me.CS_CHK_Poti_S.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Poti_S.TabIndex = 100
        Me.CS_CHK_Poti_S.TabStop = False
        Me.CS_CHK_Poti_S.Visible = False
        '
        'CS_BTN_Poti_Calib
        '
        Me.CS_BTN_Poti_Calib.PicSpec = ""
        Me.CS_BTN_Poti_Calib.Align = Global.Calleza.Alignment.C
        Me.CS_BTN_Poti_Calib.ConfigText = "FS_Cal"
        Me.CS_BTN_Poti_Calib.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Poti_Calib.Location = New System.Drawing.Point(0, 40)
        Me.CS_BTN_Poti_Calib.LayoutKey = "X=1;Y=3;L=4;H=2"
        Me.CS_BTN_Poti_Calib.Name = "CS_BTN_Poti_Calib"
        Me.CS_BTN_Poti_Calib.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_Poti_Calib.SourceText = "CS_BTN_Poti_Calib"
        Me.CS_BTN_Poti_Calib.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_Poti_Calib.TabIndex = 100
        Me.CS_BTN_Poti_Calib.TabStop = False
        Me.CS_BTN_Poti_Calib.Tag = ""
        Me.CS_BTN_Poti_Calib.Visible = False
        '
        'CS_CHK_ENC
        '
        Me.CS_CHK_ENC.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ENC.ConfigText = ""
        Me.CS_CHK_ENC.DefaultChecked = False
        Me.CS_CHK_ENC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_ENC.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ENC.Location = New System.Drawing.Point(0, 90)
        Me.CS_CHK_ENC.LayoutKey = "X=1;Y=6;Align=L;L=4"
        Me.CS_CHK_ENC.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ENC.Name = "CS_CHK_ENC"
        Me.CS_CHK_ENC.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ENC.SourceText = "CS_CHK_ENC"
        Me.CS_CHK_ENC.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ENC.TabIndex = 100
        Me.CS_CHK_ENC.TabStop = False
        Me.CS_CHK_ENC.Visible = False
        '
        'CS_LBL_Joy_Exp
        '
        Me.CS_LBL_Joy_Exp.ConfigText = ""
        Me.CS_LBL_Joy_Exp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Joy_Exp.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Joy_Exp.Location = New System.Drawing.Point(0, 220)
        Me.CS_LBL_Joy_Exp.LayoutKey = "X=1;Y=13"
        Me.CS_LBL_Joy_Exp.Name = "CS_LBL_Joy_Exp"
        Me.CS_LBL_Joy_Exp.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Exp.SourceText = "CS_UD_Joy_Exp"
        Me.CS_LBL_Joy_Exp.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Exp.TabIndex = 100
        Me.CS_LBL_Joy_Exp.Tag = ""
        Me.CS_LBL_Joy_Exp.Text = "Exponentiale Kennlinie:"
        Me.CS_LBL_Joy_Exp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Joy_Exp.Visible = False
        '
        'CS_UD_Joy_Exp
        '
        Me.CS_UD_Joy_Exp.Auto = False
        Me.CS_UD_Joy_Exp.BackColor = System.Drawing.Color.White
        Me.CS_UD_Joy_Exp.ConfigText = ""
        Me.CS_UD_Joy_Exp.Custom_Format = ""
        Me.CS_UD_Joy_Exp.DefaultValue = 70.0R
        Me.CS_UD_Joy_Exp.Inc = -1.0R
        Me.CS_UD_Joy_Exp.Location = New System.Drawing.Point(60, 220)
        Me.CS_UD_Joy_Exp.LayoutKey = "X=2;Y=13;L=3"
        Me.CS_UD_Joy_Exp.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Joy_Exp.Max = 100.0R
        Me.CS_UD_Joy_Exp.Min = 1.0R
        Me.CS_UD_Joy_Exp.Name = "CS_UD_Joy_Exp"
        Me.CS_UD_Joy_Exp.Options = ""
        Me.CS_UD_Joy_Exp.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Joy_Exp.SourceText = "CS_UD_Joy_Exp"
        Me.CS_UD_Joy_Exp.Stellen = -1
        Me.CS_UD_Joy_Exp.Steps = False
        Me.CS_UD_Joy_Exp.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Joy_Exp.TabIndex = 100
        Me.CS_UD_Joy_Exp.Tag = ""
        Me.CS_UD_Joy_Exp.Unit = Global.Calleza.Unit2.Prozent
        Me.CS_UD_Joy_Exp.Visible = False
        '
        'CS_LST_Joy_Mode
        '
        Me.CS_LST_Joy_Mode.BackColor = System.Drawing.Color.White
        Me.CS_LST_Joy_Mode.ConfigText = ""
        Me.CS_LST_Joy_Mode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Joy_Mode.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Joy_Mode.Items = "CS_LST_Joy_Mode_1D;CS_LST_Joy_Mode_2D;CS_LST_Joy_Mode_3D"
        Me.CS_LST_Joy_Mode.Location = New System.Drawing.Point(60, 200)
        Me.CS_LST_Joy_Mode.LayoutKey = "X=2;Y=12;L=3"
        Me.CS_LST_Joy_Mode.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Joy_Mode.Name = "CS_LST_Joy_Mode"
        Me.CS_LST_Joy_Mode.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Joy_Mode.SourceText = "CS_LST_Joy_Mode"
        Me.CS_LST_Joy_Mode.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Joy_Mode.TabIndex = 100
        Me.CS_LST_Joy_Mode.TabStop = False
        Me.CS_LST_Joy_Mode.Tag = ""
        Me.CS_LST_Joy_Mode.Kind = Global.Calleza.ResourceKind.Presets
        Me.CS_LST_Joy_Mode.Visible = False
        '
        'CS_LBL_Joy_Mode
        '
        Me.CS_LBL_Joy_Mode.ConfigText = ""
        Me.CS_LBL_Joy_Mode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Joy_Mode.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Joy_Mode.Location = New System.Drawing.Point(0, 200)
        Me.CS_LBL_Joy_Mode.LayoutKey = "X=1;Y=12"
        Me.CS_LBL_Joy_Mode.Name = "CS_LBL_Joy_Mode"
        Me.CS_LBL_Joy_Mode.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Mode.SourceText = "CS_LST_Joy_Mode"
        Me.CS_LBL_Joy_Mode.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Mode.TabIndex = 100
        Me.CS_LBL_Joy_Mode.Tag = ""
        Me.CS_LBL_Joy_Mode.Text = "Modus:"
        Me.CS_LBL_Joy_Mode.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Joy_Mode.Visible = False
        '
        'CS_LBL_Joy_Sens
        '
        Me.CS_LBL_Joy_Sens.ConfigText = ""
        Me.CS_LBL_Joy_Sens.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Joy_Sens.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Joy_Sens.Location = New System.Drawing.Point(0, 240)
        Me.CS_LBL_Joy_Sens.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_Joy_Sens.Name = "CS_LBL_Joy_Sens"
        Me.CS_LBL_Joy_Sens.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Sens.SourceText = "CS_UD_Joy_Sens"
        Me.CS_LBL_Joy_Sens.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Sens.TabIndex = 100
        Me.CS_LBL_Joy_Sens.Tag = ""
        Me.CS_LBL_Joy_Sens.Text = "Sensibilität:"
        Me.CS_LBL_Joy_Sens.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Joy_Sens.Visible = False
        '
        'CS_CHK_Joy
        '
        Me.CS_CHK_Joy.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Joy.ConfigText = ""
        Me.CS_CHK_Joy.DefaultChecked = False
        Me.CS_CHK_Joy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Joy.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Joy.Location = New System.Drawing.Point(0, 160)
        Me.CS_CHK_Joy.LayoutKey = "X=1;Y=10;Align=L;L=4"
        Me.CS_CHK_Joy.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Joy.Name = "CS_CHK_Joy"
        Me.CS_CHK_Joy.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Joy.SourceText = "CS_CHK_Joy"
        Me.CS_CHK_Joy.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Joy.TabIndex = 100
        Me.CS_CHK_Joy.TabStop = False
        Me.CS_CHK_Joy.Visible = False
        '
        'CS_UD_Joy_Sens
        '
        Me.CS_UD_Joy_Sens.Auto = False
        Me.CS_UD_Joy_Sens.BackColor = System.Drawing.Color.White
        Me.CS_UD_Joy_Sens.ConfigText = ""
        Me.CS_UD_Joy_Sens.Custom_Format = ""
        Me.CS_UD_Joy_Sens.DefaultValue = 70.0R
        Me.CS_UD_Joy_Sens.Inc = -1.0R
        Me.CS_UD_Joy_Sens.Location = New System.Drawing.Point(60, 240)
        Me.CS_UD_Joy_Sens.LayoutKey = "X=2;Y=14;L=3"
        Me.CS_UD_Joy_Sens.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Joy_Sens.Max = 100.0R
        Me.CS_UD_Joy_Sens.Min = 1.0R
        Me.CS_UD_Joy_Sens.Name = "CS_UD_Joy_Sens"
        Me.CS_UD_Joy_Sens.Options = ""
        Me.CS_UD_Joy_Sens.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Joy_Sens.SourceText = "CS_UD_Joy_Sens"
        Me.CS_UD_Joy_Sens.Stellen = -1
        Me.CS_UD_Joy_Sens.Steps = False
        Me.CS_UD_Joy_Sens.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Joy_Sens.TabIndex = 100
        Me.CS_UD_Joy_Sens.Tag = ""
        Me.CS_UD_Joy_Sens.Unit = Global.Calleza.Unit2.Prozent
        Me.CS_UD_Joy_Sens.Visible = False
        '
        'CS_LBL_Joy_Dir_Change
        '
        Me.CS_LBL_Joy_Dir_Change.ConfigText = ""
        Me.CS_LBL_Joy_Dir_Change.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Joy_Dir_Change.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Joy_Dir_Change.Location = New System.Drawing.Point(0, 180)
        Me.CS_LBL_Joy_Dir_Change.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_Joy_Dir_Change.Name = "CS_LBL_Joy_Dir_Change"
        Me.CS_LBL_Joy_Dir_Change.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Dir_Change.SourceText = "CS_LBL_Joy_Dir_Change"
        Me.CS_LBL_Joy_Dir_Change.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Joy_Dir_Change.TabIndex = 100
        Me.CS_LBL_Joy_Dir_Change.Tag = ""
        Me.CS_LBL_Joy_Dir_Change.Text = "Richtung umkehren:"
        Me.CS_LBL_Joy_Dir_Change.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Joy_Dir_Change.Visible = False
        '
        'CS_CHK_Joy_Dir_Z
        '
        Me.CS_CHK_Joy_Dir_Z.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Joy_Dir_Z.ConfigText = ""
        Me.CS_CHK_Joy_Dir_Z.DefaultChecked = False
        Me.CS_CHK_Joy_Dir_Z.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Joy_Dir_Z.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Joy_Dir_Z.Location = New System.Drawing.Point(100, 180)
        Me.CS_CHK_Joy_Dir_Z.LayoutKey = "X=4;Y=11"
        Me.CS_CHK_Joy_Dir_Z.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Joy_Dir_Z.Name = "CS_CHK_Joy_Dir_Z"
        Me.CS_CHK_Joy_Dir_Z.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_Z.SourceText = "CS_CHK_Joy_Dir_Z"
        Me.CS_CHK_Joy_Dir_Z.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_Z.TabIndex = 100
        Me.CS_CHK_Joy_Dir_Z.TabStop = False
        Me.CS_CHK_Joy_Dir_Z.Visible = False
        '
        'CS_CHK_Joy_Dir_X
        '
        Me.CS_CHK_Joy_Dir_X.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Joy_Dir_X.ConfigText = ""
        Me.CS_CHK_Joy_Dir_X.DefaultChecked = False
        Me.CS_CHK_Joy_Dir_X.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Joy_Dir_X.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Joy_Dir_X.Location = New System.Drawing.Point(60, 180)
        Me.CS_CHK_Joy_Dir_X.LayoutKey = "X=2;Y=11"
        Me.CS_CHK_Joy_Dir_X.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Joy_Dir_X.Name = "CS_CHK_Joy_Dir_X"
        Me.CS_CHK_Joy_Dir_X.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_X.SourceText = "CS_CHK_Joy_Dir_X"
        Me.CS_CHK_Joy_Dir_X.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_X.TabIndex = 100
        Me.CS_CHK_Joy_Dir_X.TabStop = False
        Me.CS_CHK_Joy_Dir_X.Visible = False
        '
        'CS_CHK_Joy_Dir_Y
        '
        Me.CS_CHK_Joy_Dir_Y.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Joy_Dir_Y.ConfigText = ""
        Me.CS_CHK_Joy_Dir_Y.DefaultChecked = False
        Me.CS_CHK_Joy_Dir_Y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Joy_Dir_Y.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Joy_Dir_Y.Location = New System.Drawing.Point(80, 180)
        Me.CS_CHK_Joy_Dir_Y.LayoutKey = "X=3;Y=11"
        Me.CS_CHK_Joy_Dir_Y.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Joy_Dir_Y.Name = "CS_CHK_Joy_Dir_Y"
        Me.CS_CHK_Joy_Dir_Y.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_Y.SourceText = "CS_CHK_Joy_Dir_Y"
        Me.CS_CHK_Joy_Dir_Y.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_Joy_Dir_Y.TabIndex = 100
        Me.CS_CHK_Joy_Dir_Y.TabStop = False
        Me.CS_CHK_Joy_Dir_Y.Visible = False
        '
        'CS_LBL_GP_Sens
        '
        Me.CS_LBL_GP_Sens.ConfigText = ""
        Me.CS_LBL_GP_Sens.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_GP_Sens.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_GP_Sens.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_GP_Sens.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_GP_Sens.Name = "CS_LBL_GP_Sens"
        Me.CS_LBL_GP_Sens.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_GP_Sens.SourceText = "CS_UD_GP_Sens"
        Me.CS_LBL_GP_Sens.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_GP_Sens.TabIndex = 100
        Me.CS_LBL_GP_Sens.Tag = ""
        Me.CS_LBL_GP_Sens.Text = "Sensibilität:"
        Me.CS_LBL_GP_Sens.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_GP_Sens.Visible = False
        '
        'CS_LBL_GP_Exp
        '
        Me.CS_LBL_GP_Exp.ConfigText = ""
        Me.CS_LBL_GP_Exp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_GP_Exp.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_GP_Exp.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_GP_Exp.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_GP_Exp.Name = "CS_LBL_GP_Exp"
        Me.CS_LBL_GP_Exp.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_GP_Exp.SourceText = "CS_UD_GP_Exp"
        Me.CS_LBL_GP_Exp.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_GP_Exp.TabIndex = 100
        Me.CS_LBL_GP_Exp.Tag = ""
        Me.CS_LBL_GP_Exp.Text = "Exponentiale Kennlinie:"
        Me.CS_LBL_GP_Exp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_GP_Exp.Visible = False
        '
        'CS_LBL_GP_F2
        '
        Me.CS_LBL_GP_F2.ConfigText = ""
        Me.CS_LBL_GP_F2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_GP_F2.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_GP_F2.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_GP_F2.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_GP_F2.Name = "CS_LBL_GP_F2"
        Me.CS_LBL_GP_F2.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_GP_F2.SourceText = "CS_UD_GP_F2"
    End Sub

End Class
End Namespace
