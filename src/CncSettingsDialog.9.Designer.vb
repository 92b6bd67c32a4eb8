Namespace Calleza
Partial Public Class CncSettingsDialog
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        '
        'CS_LBL_Key_D_NE
        '
        Me.CS_LBL_Key_D_NE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_NE.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_NE.Location = New System.Drawing.Point(0, 110)
        Me.CS_LBL_Key_D_NE.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_Key_D_NE.Name = "CS_LBL_Key_D_NE"
        Me.CS_LBL_Key_D_NE.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_NE.SourceText = "CS_EDT_Key_D_NE"
        Me.CS_LBL_Key_D_NE.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_NE.TabIndex = 100
        Me.CS_LBL_Key_D_NE.Tag = ""
        Me.CS_LBL_Key_D_NE.Text = "Nach hinten / rechts:"
        Me.CS_LBL_Key_D_NE.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_NE.Visible = False
        '
        'CS_UD_S_2
        '
        Me.CS_UD_S_2.Auto = False
        Me.CS_UD_S_2.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_2.ConfigText = ""
        Me.CS_UD_S_2.Custom_Format = ""
        Me.CS_UD_S_2.DefaultValue = 1.0R
        Me.CS_UD_S_2.Inc = -1.0R
        Me.CS_UD_S_2.Location = New System.Drawing.Point(270, 130)
        Me.CS_UD_S_2.LayoutKey = "X=7;Y=8"
        Me.CS_UD_S_2.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_2.Max = 100.0R
        Me.CS_UD_S_2.Min = 0.1R
        Me.CS_UD_S_2.Name = "CS_UD_S_2"
        Me.CS_UD_S_2.Options = ""
        Me.CS_UD_S_2.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_2.SourceText = "CS_UD_S_2"
        Me.CS_UD_S_2.Stellen = -1
        Me.CS_UD_S_2.Steps = True
        Me.CS_UD_S_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_2.TabIndex = 100
        Me.CS_UD_S_2.Tag = ""
        Me.CS_UD_S_2.Unit = Unit2.Prozent
        Me.CS_UD_S_2.Visible = False
        '
        'CS_LBL_Key_D_N
        '
        Me.CS_LBL_Key_D_N.ConfigText = ""
        Me.CS_LBL_Key_D_N.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_N.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_N.Location = New System.Drawing.Point(0, 90)
        Me.CS_LBL_Key_D_N.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_Key_D_N.Name = "CS_LBL_Key_D_N"
        Me.CS_LBL_Key_D_N.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_N.SourceText = "CS_EDT_Key_D_N"
        Me.CS_LBL_Key_D_N.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_N.TabIndex = 100
        Me.CS_LBL_Key_D_N.Tag = ""
        Me.CS_LBL_Key_D_N.Text = "Nach hinten:"
        Me.CS_LBL_Key_D_N.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_N.Visible = False
        '
        'CS_UD_S_3
        '
        Me.CS_UD_S_3.Auto = False
        Me.CS_UD_S_3.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_3.ConfigText = ""
        Me.CS_UD_S_3.Custom_Format = ""
        Me.CS_UD_S_3.DefaultValue = 2.0R
        Me.CS_UD_S_3.Inc = -1.0R
        Me.CS_UD_S_3.Location = New System.Drawing.Point(270, 150)
        Me.CS_UD_S_3.LayoutKey = "X=7;Y=9"
        Me.CS_UD_S_3.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_3.Max = 100.0R
        Me.CS_UD_S_3.Min = 0.1R
        Me.CS_UD_S_3.Name = "CS_UD_S_3"
        Me.CS_UD_S_3.Options = ""
        Me.CS_UD_S_3.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_3.SourceText = "CS_UD_S_3"
        Me.CS_UD_S_3.Stellen = -1
        Me.CS_UD_S_3.Steps = True
        Me.CS_UD_S_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_3.TabIndex = 100
        Me.CS_UD_S_3.Tag = ""
        Me.CS_UD_S_3.Unit = Unit2.Prozent
        Me.CS_UD_S_3.Visible = False
        '
        'CS_UD_S_5
        '
        Me.CS_UD_S_5.Auto = False
        Me.CS_UD_S_5.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_5.ConfigText = ""
        Me.CS_UD_S_5.Custom_Format = ""
        Me.CS_UD_S_5.DefaultValue = 100.0R
        Me.CS_UD_S_5.Inc = -1.0R
        Me.CS_UD_S_5.Location = New System.Drawing.Point(270, 190)
        Me.CS_UD_S_5.LayoutKey = "X=7;Y=11"
        Me.CS_UD_S_5.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_5.Max = 100.0R
        Me.CS_UD_S_5.Min = 0.1R
        Me.CS_UD_S_5.Name = "CS_UD_S_5"
        Me.CS_UD_S_5.Options = ""
        Me.CS_UD_S_5.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_5.SourceText = "CS_UD_S_5"
        Me.CS_UD_S_5.Stellen = -1
        Me.CS_UD_S_5.Steps = True
        Me.CS_UD_S_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_5.TabIndex = 100
        Me.CS_UD_S_5.Tag = ""
        Me.CS_UD_S_5.Unit = Unit2.Prozent
        Me.CS_UD_S_5.Visible = False
        '
        'CS_CHK_Keyboard_ENA
        '
        Me.CS_CHK_Keyboard_ENA.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Keyboard_ENA.ConfigText = ""
        Me.CS_CHK_Keyboard_ENA.DefaultChecked = False
        Me.CS_CHK_Keyboard_ENA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Keyboard_ENA.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Keyboard_ENA.Location = New System.Drawing.Point(0, 40)
        Me.CS_CHK_Keyboard_ENA.LayoutKey = "X=1;Y=3;L=3;Align=L"
        Me.CS_CHK_Keyboard_ENA.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Keyboard_ENA.Name = "CS_CHK_Keyboard_ENA"
        Me.CS_CHK_Keyboard_ENA.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Keyboard_ENA.SourceText = "CS_CHK_Keyboard_ENA"
        Me.CS_CHK_Keyboard_ENA.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Keyboard_ENA.TabIndex = 100
        Me.CS_CHK_Keyboard_ENA.TabStop = False
        Me.CS_CHK_Keyboard_ENA.Visible = False
        '
        'CS_UD_S_1
        '
        Me.CS_UD_S_1.Auto = False
        Me.CS_UD_S_1.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_1.ConfigText = ""
        Me.CS_UD_S_1.Custom_Format = ""
        Me.CS_UD_S_1.DefaultValue = 0.0R
        Me.CS_UD_S_1.Inc = -1.0R
        Me.CS_UD_S_1.Location = New System.Drawing.Point(270, 110)
        Me.CS_UD_S_1.LayoutKey = "X=7;Y=7"
        Me.CS_UD_S_1.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_1.Max = 100.0R
        Me.CS_UD_S_1.Min = 0.1R
        Me.CS_UD_S_1.Name = "CS_UD_S_1"
        Me.CS_UD_S_1.Options = ""
        Me.CS_UD_S_1.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_1.SourceText = "CS_UD_S_1"
        Me.CS_UD_S_1.Stellen = -1
        Me.CS_UD_S_1.Steps = True
        Me.CS_UD_S_1.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_1.TabIndex = 100
        Me.CS_UD_S_1.Tag = ""
        Me.CS_UD_S_1.Unit = Unit2.Prozent
        Me.CS_UD_S_1.Visible = False
        '
        'CS_UD_S_4
        '
        Me.CS_UD_S_4.Auto = False
        Me.CS_UD_S_4.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_4.ConfigText = ""
        Me.CS_UD_S_4.Custom_Format = ""
        Me.CS_UD_S_4.DefaultValue = 50.0R
        Me.CS_UD_S_4.Inc = -1.0R
        Me.CS_UD_S_4.Location = New System.Drawing.Point(270, 170)
        Me.CS_UD_S_4.LayoutKey = "X=7;Y=10"
        Me.CS_UD_S_4.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_4.Max = 100.0R
        Me.CS_UD_S_4.Min = 0.1R
        Me.CS_UD_S_4.Name = "CS_UD_S_4"
        Me.CS_UD_S_4.Options = ""
        Me.CS_UD_S_4.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_4.SourceText = "CS_UD_S_4"
        Me.CS_UD_S_4.Stellen = -1
        Me.CS_UD_S_4.Steps = True
        Me.CS_UD_S_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_S_4.TabIndex = 100
        Me.CS_UD_S_4.Tag = ""
        Me.CS_UD_S_4.Unit = Unit2.Prozent
        Me.CS_UD_S_4.Visible = False
        '
        'CS_LBL_Key_S_5
        '
        Me.CS_LBL_Key_S_5.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_5.ConfigText = ""
        Me.CS_LBL_Key_S_5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_5.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_5.Location = New System.Drawing.Point(150, 192)
        Me.CS_LBL_Key_S_5.LayoutKey = "X=5;Y=11"
        Me.CS_LBL_Key_S_5.Name = "CS_LBL_Key_S_5"
        Me.CS_LBL_Key_S_5.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_5.SourceText = "CS_EDT_Key_S_5"
        Me.CS_LBL_Key_S_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_5.TabIndex = 100
        Me.CS_LBL_Key_S_5.Tag = ""
        Me.CS_LBL_Key_S_5.Text = "Geschwindigkeit 5:"
        Me.CS_LBL_Key_S_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_5.Visible = False
        '
        'CS_EDT_Key_S_3
        '
        Me.CS_EDT_Key_S_3.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_3.ConfigText = "KEY;S3"
        Me.CS_EDT_Key_S_3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_3.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_3.Linecount = 1
        Me.CS_EDT_Key_S_3.Location = New System.Drawing.Point(210, 150)
        Me.CS_EDT_Key_S_3.LayoutKey = "X=6;Y=9"
        Me.CS_EDT_Key_S_3.Name = "CS_EDT_Key_S_3"
        Me.CS_EDT_Key_S_3.Options = ""
        Me.CS_EDT_Key_S_3.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_3.SourceText = "CS_EDT_Key_S_3"
        Me.CS_EDT_Key_S_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_Key_S_3.TabIndex = 0
        Me.CS_EDT_Key_S_3.TabStop = False
        Me.CS_EDT_Key_S_3.Tag = ""
        Me.CS_EDT_Key_S_3.Visible = False
        '
        'CS_LBL_Key_S_4
        '
        Me.CS_LBL_Key_S_4.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_4.ConfigText = ""
        Me.CS_LBL_Key_S_4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_4.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_4.Location = New System.Drawing.Point(150, 170)
        Me.CS_LBL_Key_S_4.LayoutKey = "X=5;Y=10"
        Me.CS_LBL_Key_S_4.Name = "CS_LBL_Key_S_4"
        Me.CS_LBL_Key_S_4.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_4.SourceText = "CS_EDT_Key_S_4"
        Me.CS_LBL_Key_S_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_4.TabIndex = 100
        Me.CS_LBL_Key_S_4.Tag = ""
        Me.CS_LBL_Key_S_4.Text = "Geschwindigkeit 4:"
        Me.CS_LBL_Key_S_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_4.Visible = False
        '
        'CS_EDT_Key_S_4
        '
        Me.CS_EDT_Key_S_4.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_4.ConfigText = "KEY;S4"
        Me.CS_EDT_Key_S_4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_4.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_4.Linecount = 1
        Me.CS_EDT_Key_S_4.Location = New System.Drawing.Point(210, 170)
        Me.CS_EDT_Key_S_4.LayoutKey = "X=6;Y=10"
        Me.CS_EDT_Key_S_4.Name = "CS_EDT_Key_S_4"
        Me.CS_EDT_Key_S_4.Options = ""
        Me.CS_EDT_Key_S_4.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_4.SourceText = "CS_EDT_Key_S_4"
        Me.CS_EDT_Key_S_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_Key_S_4.TabIndex = 0
        Me.CS_EDT_Key_S_4.TabStop = False
        Me.CS_EDT_Key_S_4.Tag = ""
        Me.CS_EDT_Key_S_4.Visible = False
        '
        'CS_LBL_Key_S_3
        '
        Me.CS_LBL_Key_S_3.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_3.ConfigText = ""
        Me.CS_LBL_Key_S_3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_3.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_3.Location = New System.Drawing.Point(150, 150)
        Me.CS_LBL_Key_S_3.LayoutKey = "X=5;Y=9"
        Me.CS_LBL_Key_S_3.Name = "CS_LBL_Key_S_3"
        Me.CS_LBL_Key_S_3.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_3.SourceText = "CS_EDT_Key_S_3"
        Me.CS_LBL_Key_S_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_3.TabIndex = 100
        Me.CS_LBL_Key_S_3.Tag = ""
        Me.CS_LBL_Key_S_3.Text = "Geschwindigkeit 3:"
        Me.CS_LBL_Key_S_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_3.Visible = False
        '
        'CS_EDT_Key_S_5
        '
        Me.CS_EDT_Key_S_5.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_5.ConfigText = "KEY;S5"
        Me.CS_EDT_Key_S_5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_5.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_5.Linecount = 1
        Me.CS_EDT_Key_S_5.Location = New System.Drawing.Point(210, 190)
        Me.CS_EDT_Key_S_5.LayoutKey = "X=6;Y=11"
        Me.CS_EDT_Key_S_5.Name = "CS_EDT_Key_S_5"
        Me.CS_EDT_Key_S_5.Options = ""
        Me.CS_EDT_Key_S_5.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_5.SourceText = "CS_EDT_Key_S_5"
        Me.CS_EDT_Key_S_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_Key_S_5.TabIndex = 0
        Me.CS_EDT_Key_S_5.TabStop = False
        Me.CS_EDT_Key_S_5.Tag = ""
        Me.CS_EDT_Key_S_5.Visible = False
        '
        'CS_PNL_Webcam
        '
        Me.CS_PNL_Webcam.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_CHK_WC_Crosshairs)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_Y)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_Path)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_X)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_BTN_WC_Path)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_M_Bottom)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_M_Left)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_M_Top)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_M_Right)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_M_Right)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_M_Top)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_LBL_WC_M_Left)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_M_Bottom)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_X)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_CHK_WC_Align)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_UD_WC_Y)
        Me.CS_PNL_Webcam.Controls.Add(Me.CS_EDT_WC_Path)
        Me.CS_PNL_Webcam.Location = New System.Drawing.Point(853, 496)
        Me.CS_PNL_Webcam.LayoutKey = ""
        Me.CS_PNL_Webcam.Name = "CS_PNL_Webcam"
        Me.CS_PNL_Webcam.Size = New System.Drawing.Size(120, 181)
        Me.CS_PNL_Webcam.TabIndex = 100
        Me.CS_PNL_Webcam.Visible = False
        '
        'CS_CHK_WC_Crosshairs
        '
        Me.CS_CHK_WC_Crosshairs.BackColor = System.Drawing.Color.White
        Me.CS_CHK_WC_Crosshairs.ConfigText = ""
        Me.CS_CHK_WC_Crosshairs.DefaultChecked = False
        Me.CS_CHK_WC_Crosshairs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_WC_Crosshairs.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_WC_Crosshairs.Location = New System.Drawing.Point(60, 160)
        Me.CS_CHK_WC_Crosshairs.LayoutKey = "X=1;Y=9;L=3"
        Me.CS_CHK_WC_Crosshairs.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_WC_Crosshairs.Name = "CS_CHK_WC_Crosshairs"
        Me.CS_CHK_WC_Crosshairs.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_WC_Crosshairs.SourceText = "CS_CHK_WC_Crosshairs"
        Me.CS_CHK_WC_Crosshairs.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_WC_Crosshairs.TabIndex = 100
        Me.CS_CHK_WC_Crosshairs.TabStop = False
        Me.CS_CHK_WC_Crosshairs.Visible = False
        '
        'CS_LBL_WC_Y
        '
        Me.CS_LBL_WC_Y.ConfigText = ""
        Me.CS_LBL_WC_Y.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_Y.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_Y.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_WC_Y.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_WC_Y.Name = "CS_LBL_WC_Y"
        Me.CS_LBL_WC_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_Y.SourceText = "CS_UD_WC_Y"
        Me.CS_LBL_WC_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_Y.TabIndex = 100
        Me.CS_LBL_WC_Y.Tag = ""
        Me.CS_LBL_WC_Y.Text = "Abstand zu Fräser Y:"
        Me.CS_LBL_WC_Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_Y.Visible = False
        '
        'CS_LBL_WC_Path
        '
        Me.CS_LBL_WC_Path.ConfigText = ""
        Me.CS_LBL_WC_Path.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_Path.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_Path.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_WC_Path.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_WC_Path.Name = "CS_LBL_WC_Path"
        Me.CS_LBL_WC_Path.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_Path.SourceText = "CS_EDT_WC_Path"
        Me.CS_LBL_WC_Path.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_Path.TabIndex = 100
        Me.CS_LBL_WC_Path.Tag = ""
        Me.CS_LBL_WC_Path.Text = "Anzeigeprogramm:"
        Me.CS_LBL_WC_Path.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_Path.Visible = False
        '
        'CS_LBL_WC_X
        '
        Me.CS_LBL_WC_X.ConfigText = ""
        Me.CS_LBL_WC_X.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_X.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_X.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_WC_X.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_WC_X.Name = "CS_LBL_WC_X"
        Me.CS_LBL_WC_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_X.SourceText = "CS_UD_WC_X"
        Me.CS_LBL_WC_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_X.TabIndex = 100
        Me.CS_LBL_WC_X.Tag = ""
        Me.CS_LBL_WC_X.Text = "Abstand zu Fräser X:"
        Me.CS_LBL_WC_X.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_X.Visible = False
        '
        'CS_BTN_WC_Path
        '
        Me.CS_BTN_WC_Path.PicSpec = ""
        Me.CS_BTN_WC_Path.Align = Alignment.C
        Me.CS_BTN_WC_Path.ConfigText = "CAM Path"
        Me.CS_BTN_WC_Path.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_WC_Path.Location = New System.Drawing.Point(100, 0)
        Me.CS_BTN_WC_Path.LayoutKey = "X=3;Y=1;Fixed_W;Fixed_H"
        Me.CS_BTN_WC_Path.Name = "CS_BTN_WC_Path"
        Me.CS_BTN_WC_Path.Size = New System.Drawing.Size(20, 20)
        Me.CS_BTN_WC_Path.SourceText = "CS_BTN_WC_Path"
        Me.CS_BTN_WC_Path.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_BTN_WC_Path.TabIndex = 100
        Me.CS_BTN_WC_Path.TabStop = False
        Me.CS_BTN_WC_Path.Tag = ""
        Me.CS_BTN_WC_Path.Visible = False
        '
        'CS_LBL_WC_M_Bottom
        '
        Me.CS_LBL_WC_M_Bottom.ConfigText = ""
        Me.CS_LBL_WC_M_Bottom.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_M_Bottom.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_M_Bottom.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_WC_M_Bottom.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_WC_M_Bottom.Name = "CS_LBL_WC_M_Bottom"
        Me.CS_LBL_WC_M_Bottom.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Bottom.SourceText = "CS_UD_WC_M_#Bottom"
        Me.CS_LBL_WC_M_Bottom.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Bottom.TabIndex = 100
        Me.CS_LBL_WC_M_Bottom.Tag = ""
        Me.CS_LBL_WC_M_Bottom.Text = "Fadenkreuz Rand unten:"
        Me.CS_LBL_WC_M_Bottom.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_M_Bottom.Visible = False
        '
        'CS_UD_WC_M_Left
        '
        Me.CS_UD_WC_M_Left.Auto = False
        Me.CS_UD_WC_M_Left.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_M_Left.ConfigText = ""
        Me.CS_UD_WC_M_Left.Custom_Format = ""
        Me.CS_UD_WC_M_Left.DefaultValue = 0.0R
        Me.CS_UD_WC_M_Left.Inc = -1.0R
        Me.CS_UD_WC_M_Left.Location = New System.Drawing.Point(60, 20)
        Me.CS_UD_WC_M_Left.LayoutKey = "X=2;Y=2;L=2"
        Me.CS_UD_WC_M_Left.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_M_Left.Max = 10000.0R
        Me.CS_UD_WC_M_Left.Min = 0.0R
        Me.CS_UD_WC_M_Left.Name = "CS_UD_WC_M_Left"
        Me.CS_UD_WC_M_Left.Options = ""
        Me.CS_UD_WC_M_Left.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Left.SourceText = "CS_UD_WC_M_#Left"
        Me.CS_UD_WC_M_Left.Stellen = -1
        Me.CS_UD_WC_M_Left.Steps = True
        Me.CS_UD_WC_M_Left.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Left.TabIndex = 100
        Me.CS_UD_WC_M_Left.TabStop = False
        Me.CS_UD_WC_M_Left.Tag = ""
        Me.CS_UD_WC_M_Left.Unit = Unit2.Int
        Me.CS_UD_WC_M_Left.Visible = False
        '
        'CS_LBL_WC_M_Top
        '
        Me.CS_LBL_WC_M_Top.ConfigText = ""
        Me.CS_LBL_WC_M_Top.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_M_Top.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_M_Top.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_WC_M_Top.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_WC_M_Top.Name = "CS_LBL_WC_M_Top"
        Me.CS_LBL_WC_M_Top.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Top.SourceText = "CS_UD_WC_M_#Top"
        Me.CS_LBL_WC_M_Top.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Top.TabIndex = 100
        Me.CS_LBL_WC_M_Top.Tag = ""
        Me.CS_LBL_WC_M_Top.Text = "Fadenkreuz Rand oben:"
        Me.CS_LBL_WC_M_Top.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_M_Top.Visible = False
        '
        'CS_UD_WC_M_Right
        '
        Me.CS_UD_WC_M_Right.Auto = False
        Me.CS_UD_WC_M_Right.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_M_Right.ConfigText = ""
        Me.CS_UD_WC_M_Right.Custom_Format = ""
        Me.CS_UD_WC_M_Right.DefaultValue = 0.0R
        Me.CS_UD_WC_M_Right.Inc = -1.0R
        Me.CS_UD_WC_M_Right.Location = New System.Drawing.Point(60, 40)
        Me.CS_UD_WC_M_Right.LayoutKey = "X=2;Y=3;L=2"
        Me.CS_UD_WC_M_Right.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_M_Right.Max = 10000.0R
        Me.CS_UD_WC_M_Right.Min = 0.0R
        Me.CS_UD_WC_M_Right.Name = "CS_UD_WC_M_Right"
        Me.CS_UD_WC_M_Right.Options = ""
        Me.CS_UD_WC_M_Right.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Right.SourceText = "CS_UD_WC_M_#Right"
        Me.CS_UD_WC_M_Right.Stellen = -1
        Me.CS_UD_WC_M_Right.Steps = True
        Me.CS_UD_WC_M_Right.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Right.TabIndex = 100
        Me.CS_UD_WC_M_Right.TabStop = False
        Me.CS_UD_WC_M_Right.Tag = ""
        Me.CS_UD_WC_M_Right.Unit = Unit2.Int
        Me.CS_UD_WC_M_Right.Visible = False
        '
        'CS_LBL_WC_M_Right
        '
        Me.CS_LBL_WC_M_Right.ConfigText = ""
        Me.CS_LBL_WC_M_Right.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_M_Right.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_M_Right.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_WC_M_Right.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_WC_M_Right.Name = "CS_LBL_WC_M_Right"
        Me.CS_LBL_WC_M_Right.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Right.SourceText = "CS_UD_WC_M_#Right"
        Me.CS_LBL_WC_M_Right.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Right.TabIndex = 100
        Me.CS_LBL_WC_M_Right.Tag = ""
        Me.CS_LBL_WC_M_Right.Text = "Fadenkreuz Rand rechts:"
        Me.CS_LBL_WC_M_Right.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_M_Right.Visible = False
        '
        'CS_UD_WC_M_Top
        '
        Me.CS_UD_WC_M_Top.Auto = False
        Me.CS_UD_WC_M_Top.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_M_Top.ConfigText = ""
        Me.CS_UD_WC_M_Top.Custom_Format = ""
        Me.CS_UD_WC_M_Top.DefaultValue = 0.0R
        Me.CS_UD_WC_M_Top.Inc = -1.0R
        Me.CS_UD_WC_M_Top.Location = New System.Drawing.Point(60, 60)
        Me.CS_UD_WC_M_Top.LayoutKey = "X=2;Y=4;L=2"
        Me.CS_UD_WC_M_Top.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_M_Top.Max = 10000.0R
        Me.CS_UD_WC_M_Top.Min = 0.0R
        Me.CS_UD_WC_M_Top.Name = "CS_UD_WC_M_Top"
        Me.CS_UD_WC_M_Top.Options = ""
        Me.CS_UD_WC_M_Top.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Top.SourceText = "CS_UD_WC_M_#Top"
        Me.CS_UD_WC_M_Top.Stellen = -1
        Me.CS_UD_WC_M_Top.Steps = True
        Me.CS_UD_WC_M_Top.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Top.TabIndex = 100
        Me.CS_UD_WC_M_Top.TabStop = False
        Me.CS_UD_WC_M_Top.Tag = ""
        Me.CS_UD_WC_M_Top.Unit = Unit2.Int
        Me.CS_UD_WC_M_Top.Visible = False
        '
        'CS_LBL_WC_M_Left
        '
        Me.CS_LBL_WC_M_Left.ConfigText = ""
        Me.CS_LBL_WC_M_Left.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_WC_M_Left.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_WC_M_Left.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_WC_M_Left.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_WC_M_Left.Name = "CS_LBL_WC_M_Left"
        Me.CS_LBL_WC_M_Left.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Left.SourceText = "CS_UD_WC_M_#Left"
        Me.CS_LBL_WC_M_Left.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_WC_M_Left.TabIndex = 100
        Me.CS_LBL_WC_M_Left.Tag = ""
        Me.CS_LBL_WC_M_Left.Text = "Fadenkreuz Rand links:"
        Me.CS_LBL_WC_M_Left.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_WC_M_Left.Visible = False
        '
        'CS_UD_WC_M_Bottom
        '
        Me.CS_UD_WC_M_Bottom.Auto = False
        Me.CS_UD_WC_M_Bottom.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_M_Bottom.ConfigText = ""
        Me.CS_UD_WC_M_Bottom.Custom_Format = ""
        Me.CS_UD_WC_M_Bottom.DefaultValue = 0.0R
        Me.CS_UD_WC_M_Bottom.Inc = -1.0R
        Me.CS_UD_WC_M_Bottom.Location = New System.Drawing.Point(60, 80)
        Me.CS_UD_WC_M_Bottom.LayoutKey = "X=2;Y=5;L=2"
        Me.CS_UD_WC_M_Bottom.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_M_Bottom.Max = 10000.0R
        Me.CS_UD_WC_M_Bottom.Min = 0.0R
        Me.CS_UD_WC_M_Bottom.Name = "CS_UD_WC_M_Bottom"
        Me.CS_UD_WC_M_Bottom.Options = ""
        Me.CS_UD_WC_M_Bottom.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Bottom.SourceText = "CS_UD_WC_M_#Bottom"
        Me.CS_UD_WC_M_Bottom.Stellen = -1
        Me.CS_UD_WC_M_Bottom.Steps = True
        Me.CS_UD_WC_M_Bottom.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_M_Bottom.TabIndex = 100
        Me.CS_UD_WC_M_Bottom.TabStop = False
        Me.CS_UD_WC_M_Bottom.Tag = ""
        Me.CS_UD_WC_M_Bottom.Unit = Unit2.Int
        Me.CS_UD_WC_M_Bottom.Visible = False
        '
        'CS_UD_WC_X
        '
        Me.CS_UD_WC_X.Auto = False
        Me.CS_UD_WC_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_X.ConfigText = ""
        Me.CS_UD_WC_X.Custom_Format = ""
        Me.CS_UD_WC_X.DefaultValue = 0.0R
        Me.CS_UD_WC_X.Inc = -1.0R
        Me.CS_UD_WC_X.Location = New System.Drawing.Point(60, 100)
        Me.CS_UD_WC_X.LayoutKey = "X=2;Y=6;L=2"
        Me.CS_UD_WC_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_X.Max = 10000.0R
        Me.CS_UD_WC_X.Min = -10000.0R
        Me.CS_UD_WC_X.Name = "CS_UD_WC_X"
        Me.CS_UD_WC_X.Options = ""
        Me.CS_UD_WC_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_X.SourceText = "CS_UD_WC_X"
        Me.CS_UD_WC_X.Stellen = -1
        Me.CS_UD_WC_X.Steps = True
        Me.CS_UD_WC_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_X.TabIndex = 100
        Me.CS_UD_WC_X.TabStop = False
        Me.CS_UD_WC_X.Tag = ""
        Me.CS_UD_WC_X.Unit = Unit2.Length
        Me.CS_UD_WC_X.Visible = False
        '
        'CS_CHK_WC_Align
        '
        Me.CS_CHK_WC_Align.BackColor = System.Drawing.Color.White
        Me.CS_CHK_WC_Align.ConfigText = ""
        Me.CS_CHK_WC_Align.DefaultChecked = False
        Me.CS_CHK_WC_Align.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_WC_Align.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_WC_Align.Location = New System.Drawing.Point(60, 141)
        Me.CS_CHK_WC_Align.LayoutKey = "X=1;Y=8;L=3"
        Me.CS_CHK_WC_Align.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_WC_Align.Name = "CS_CHK_WC_Align"
        Me.CS_CHK_WC_Align.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_WC_Align.SourceText = "CS_CHK_WC_Align"
        Me.CS_CHK_WC_Align.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_WC_Align.TabIndex = 100
        Me.CS_CHK_WC_Align.TabStop = False
        Me.CS_CHK_WC_Align.Visible = False
        '
        'CS_UD_WC_Y
        '
        Me.CS_UD_WC_Y.Auto = False
        Me.CS_UD_WC_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_WC_Y.ConfigText = ""
        Me.CS_UD_WC_Y.Custom_Format = ""
        Me.CS_UD_WC_Y.DefaultValue = 0.0R
        Me.CS_UD_WC_Y.Inc = -1.0R
        Me.CS_UD_WC_Y.Location = New System.Drawing.Point(60, 120)
        Me.CS_UD_WC_Y.LayoutKey = "X=2;Y=7;L=2"
        Me.CS_UD_WC_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_WC_Y.Max = 10000.0R
        Me.CS_UD_WC_Y.Min = -10000.0R
        Me.CS_UD_WC_Y.Name = "CS_UD_WC_Y"
        Me.CS_UD_WC_Y.Options = ""
        Me.CS_UD_WC_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_Y.SourceText = "CS_UD_WC_Y"
        Me.CS_UD_WC_Y.Stellen = -1
        Me.CS_UD_WC_Y.Steps = True
        Me.CS_UD_WC_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_WC_Y.TabIndex = 100
        Me.CS_UD_WC_Y.TabStop = False
        Me.CS_UD_WC_Y.Tag = ""
        Me.CS_UD_WC_Y.Unit = Unit2.Length
        Me.CS_UD_WC_Y.Visible = False
        '
        'CS_EDT_WC_Path
        '
        Me.CS_EDT_WC_Path.BackColor = System.Drawing.Color.White
        Me.CS_EDT_WC_Path.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_WC_Path.ConfigText = ""
        Me.CS_EDT_WC_Path.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_WC_Path.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_WC_Path.Linecount = 1
        Me.CS_EDT_WC_Path.Location = New System.Drawing.Point(60, 0)
        Me.CS_EDT_WC_Path.LayoutKey = "X=2;Y=1"
        Me.CS_EDT_WC_Path.Name = "CS_EDT_WC_Path"
        Me.CS_EDT_WC_Path.Options = ""
        Me.CS_EDT_WC_Path.Size = New System.Drawing.Size(40, 21)
        Me.CS_EDT_WC_Path.SourceText = "CS_EDT_WC_Path"
        Me.CS_EDT_WC_Path.NominalSize = New System.Drawing.Size(40, 20)
        Me.CS_EDT_WC_Path.TabIndex = 100
        Me.CS_EDT_WC_Path.TabStop = False
        Me.CS_EDT_WC_Path.Tag = ""
        Me.CS_EDT_WC_Path.Visible = False
        '
        'CS_PNL_Sensors
        '
        Me.CS_PNL_Sensors.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Sensors.Controls.Add(Me.CS_PNL_Sensor)
        Me.CS_PNL_Sensors.Controls.Add(Me.CS_TAB_Sensors)
        Me.CS_PNL_Sensors.Location = New System.Drawing.Point(1019, 781)
        Me.CS_PNL_Sensors.LayoutKey = ""
        Me.CS_PNL_Sensors.Name = "CS_PNL_Sensors"
        Me.CS_PNL_Sensors.Size = New System.Drawing.Size(467, 276)
        Me.CS_PNL_Sensors.TabIndex = 100
        Me.CS_PNL_Sensors.Visible = False
        '
        'CS_PNL_Sensor
        '
        Me.CS_PNL_Sensor.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LST_S_Ignore)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Value_CP)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Value_CA)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Ignore)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Show)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Raw_CP)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Raw_CA)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_EDT_S_Unit)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Unit)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Conversion)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Preset)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LST_S_Preset)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Value)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Value)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_Raw)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Raw)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Typ)
        Me.CS_PNL_Sensor.Controls.Add(Me.SpindleTypeList)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_OK_Max)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_OK_Min)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_OK_Range)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_View_Max)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_UD_S_View_Min)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_View_Range)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_EDT_S_Name)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LBL_S_Name)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_CHK_S_Show)
        Me.CS_PNL_Sensor.Controls.Add(Me.CS_LST_S_Conversion)
        Me.CS_PNL_Sensor.Location = New System.Drawing.Point(138, 3)
        Me.CS_PNL_Sensor.LayoutKey = ""
        Me.CS_PNL_Sensor.Name = "CS_PNL_Sensor"
        Me.CS_PNL_Sensor.Size = New System.Drawing.Size(329, 270)
        Me.CS_PNL_Sensor.TabIndex = 100
        Me.CS_PNL_Sensor.Visible = False
        '
        'CS_LST_S_Ignore
        '
        Me.CS_LST_S_Ignore.BackColor = System.Drawing.Color.White
        Me.CS_LST_S_Ignore.ConfigText = "S_Typ"
        Me.CS_LST_S_Ignore.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_S_Ignore.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_S_Ignore.Items = "SI_Yes;SI_No;SI_Auto;SI_Man"
        Me.CS_LST_S_Ignore.Location = New System.Drawing.Point(80, 80)
        Me.CS_LST_S_Ignore.LayoutKey = "X=2;Y=5"
        Me.CS_LST_S_Ignore.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_S_Ignore.Name = "CS_LST_S_Ignore"
        Me.CS_LST_S_Ignore.Size = New System.Drawing.Size(80, 20)
        Me.CS_LST_S_Ignore.SourceText = "CS_LST_S_Ignore"
        Me.CS_LST_S_Ignore.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LST_S_Ignore.TabIndex = 100
        Me.CS_LST_S_Ignore.TabStop = False
        Me.CS_LST_S_Ignore.Tag = ""
        Me.CS_LST_S_Ignore.Kind = ResourceKind.Presets
        Me.CS_LST_S_Ignore.Visible = False
        '
        'CS_UD_S_Value_CP
        '
        Me.CS_UD_S_Value_CP.Auto = False
        Me.CS_UD_S_Value_CP.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Value_CP.ConfigText = "S_Calib"
        Me.CS_UD_S_Value_CP.Custom_Format = ""
        Me.CS_UD_S_Value_CP.DefaultValue = 0.0R
        Me.CS_UD_S_Value_CP.Inc = -1.0R
        Me.CS_UD_S_Value_CP.Location = New System.Drawing.Point(240, 119)
        Me.CS_UD_S_Value_CP.LayoutKey = "X=4;Y=9"
        Me.CS_UD_S_Value_CP.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Value_CP.Max = 20.0R
        Me.CS_UD_S_Value_CP.Min = -20.0R
        Me.CS_UD_S_Value_CP.Name = "CS_UD_S_Value_CP"
        Me.CS_UD_S_Value_CP.Options = ""
        Me.CS_UD_S_Value_CP.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value_CP.SourceText = "CS_UD_S_Value_CP"
        Me.CS_UD_S_Value_CP.Stellen = 2
        Me.CS_UD_S_Value_CP.Steps = False
        Me.CS_UD_S_Value_CP.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value_CP.TabIndex = 100
        Me.CS_UD_S_Value_CP.Tag = ""
        Me.CS_UD_S_Value_CP.Unit = Unit2.Prozent
        Me.CS_UD_S_Value_CP.Visible = False
        '
        'CS_UD_S_Value_CA
        '
        Me.CS_UD_S_Value_CA.Auto = False
        Me.CS_UD_S_Value_CA.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Value_CA.ConfigText = "S_Calib"
        Me.CS_UD_S_Value_CA.Custom_Format = ""
        Me.CS_UD_S_Value_CA.DefaultValue = 0.0R
        Me.CS_UD_S_Value_CA.Inc = -1.0R
        Me.CS_UD_S_Value_CA.Location = New System.Drawing.Point(160, 119)
        Me.CS_UD_S_Value_CA.LayoutKey = "X=3;Y=9"
        Me.CS_UD_S_Value_CA.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Value_CA.Max = 1000000.0R
        Me.CS_UD_S_Value_CA.Min = -1000000.0R
        Me.CS_UD_S_Value_CA.Name = "CS_UD_S_Value_CA"
        Me.CS_UD_S_Value_CA.Options = ""
        Me.CS_UD_S_Value_CA.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value_CA.SourceText = "CS_UD_S_Value_CA"
        Me.CS_UD_S_Value_CA.Stellen = -1
        Me.CS_UD_S_Value_CA.Steps = False
        Me.CS_UD_S_Value_CA.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value_CA.TabIndex = 100
        Me.CS_UD_S_Value_CA.Tag = ""
        Me.CS_UD_S_Value_CA.Unit = Unit2.Float_4
        Me.CS_UD_S_Value_CA.Visible = False
        '
        'CS_LBL_S_Ignore
        '
        Me.CS_LBL_S_Ignore.ConfigText = ""
        Me.CS_LBL_S_Ignore.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Ignore.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Ignore.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_S_Ignore.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_S_Ignore.Name = "CS_LBL_S_Ignore"
        Me.CS_LBL_S_Ignore.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Ignore.SourceText = "CS_LST_S_Ignore"
        Me.CS_LBL_S_Ignore.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Ignore.TabIndex = 100
        Me.CS_LBL_S_Ignore.Tag = ""
        Me.CS_LBL_S_Ignore.Text = "Ignorieren:"
        Me.CS_LBL_S_Ignore.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Ignore.Visible = False
        '
        'CS_LBL_S_Show
        '
        Me.CS_LBL_S_Show.ConfigText = ""
        Me.CS_LBL_S_Show.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Show.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Show.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_S_Show.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_S_Show.Name = "CS_LBL_S_Show"
        Me.CS_LBL_S_Show.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Show.SourceText = "CS_CHK_S_Show"
        Me.CS_LBL_S_Show.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Show.TabIndex = 100
        Me.CS_LBL_S_Show.Tag = ""
        Me.CS_LBL_S_Show.Text = "Anzeigen:"
        Me.CS_LBL_S_Show.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Show.Visible = False
        '
        'CS_UD_S_Raw_CP
        '
        Me.CS_UD_S_Raw_CP.Auto = False
        Me.CS_UD_S_Raw_CP.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Raw_CP.ConfigText = "S_Calib"
        Me.CS_UD_S_Raw_CP.Custom_Format = ""
        Me.CS_UD_S_Raw_CP.DefaultValue = 0.0R
        Me.CS_UD_S_Raw_CP.Inc = -1.0R
        Me.CS_UD_S_Raw_CP.Location = New System.Drawing.Point(240, 40)
        Me.CS_UD_S_Raw_CP.LayoutKey = "X=4;Y=3"
        Me.CS_UD_S_Raw_CP.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Raw_CP.Max = 20.0R
        Me.CS_UD_S_Raw_CP.Min = -20.0R
        Me.CS_UD_S_Raw_CP.Name = "CS_UD_S_Raw_CP"
        Me.CS_UD_S_Raw_CP.Options = ""
        Me.CS_UD_S_Raw_CP.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw_CP.SourceText = "CS_UD_S_Raw_CP"
        Me.CS_UD_S_Raw_CP.Stellen = 2
        Me.CS_UD_S_Raw_CP.Steps = False
        Me.CS_UD_S_Raw_CP.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw_CP.TabIndex = 100
        Me.CS_UD_S_Raw_CP.Tag = ""
        Me.CS_UD_S_Raw_CP.Unit = Unit2.Prozent
        Me.CS_UD_S_Raw_CP.Visible = False
        '
        'CS_UD_S_Raw_CA
        '
        Me.CS_UD_S_Raw_CA.Auto = False
        Me.CS_UD_S_Raw_CA.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Raw_CA.ConfigText = "S_Calib"
        Me.CS_UD_S_Raw_CA.Custom_Format = ""
        Me.CS_UD_S_Raw_CA.DefaultValue = 0.0R
        Me.CS_UD_S_Raw_CA.Inc = -1.0R
        Me.CS_UD_S_Raw_CA.Location = New System.Drawing.Point(160, 40)
        Me.CS_UD_S_Raw_CA.LayoutKey = "X=3;Y=3"
        Me.CS_UD_S_Raw_CA.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Raw_CA.Max = 1000000.0R
        Me.CS_UD_S_Raw_CA.Min = -1000000.0R
        Me.CS_UD_S_Raw_CA.Name = "CS_UD_S_Raw_CA"
        Me.CS_UD_S_Raw_CA.Options = ""
        Me.CS_UD_S_Raw_CA.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw_CA.SourceText = "CS_UD_S_Raw_CA"
        Me.CS_UD_S_Raw_CA.Stellen = -1
        Me.CS_UD_S_Raw_CA.Steps = False
        Me.CS_UD_S_Raw_CA.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw_CA.TabIndex = 100
        Me.CS_UD_S_Raw_CA.Tag = ""
        Me.CS_UD_S_Raw_CA.Unit = Unit2.Float_4
        Me.CS_UD_S_Raw_CA.Visible = False
        '
        'CS_EDT_S_Unit
        '
        Me.CS_EDT_S_Unit.BackColor = System.Drawing.Color.White
        Me.CS_EDT_S_Unit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_S_Unit.ConfigText = "S_Unit"
        Me.CS_EDT_S_Unit.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_S_Unit.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_S_Unit.Linecount = 1
        Me.CS_EDT_S_Unit.Location = New System.Drawing.Point(80, 138)
        Me.CS_EDT_S_Unit.LayoutKey = "X=2;Y=10"
        Me.CS_EDT_S_Unit.Name = "CS_EDT_S_Unit"
        Me.CS_EDT_S_Unit.Options = ""
        Me.CS_EDT_S_Unit.Size = New System.Drawing.Size(80, 20)
        Me.CS_EDT_S_Unit.SourceText = "CS_EDT_S_Unit"
        Me.CS_EDT_S_Unit.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_EDT_S_Unit.TabIndex = 100
        Me.CS_EDT_S_Unit.Tag = ""
        Me.CS_EDT_S_Unit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CS_EDT_S_Unit.Visible = False
        '
        'CS_LBL_S_Unit
        '
        Me.CS_LBL_S_Unit.ConfigText = ""
        Me.CS_LBL_S_Unit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Unit.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Unit.Location = New System.Drawing.Point(0, 138)
        Me.CS_LBL_S_Unit.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_S_Unit.Name = "CS_LBL_S_Unit"
        Me.CS_LBL_S_Unit.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Unit.SourceText = "CS_EDT_S_Unit"
        Me.CS_LBL_S_Unit.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Unit.TabIndex = 100
        Me.CS_LBL_S_Unit.Tag = ""
        Me.CS_LBL_S_Unit.Text = "Messwert Formatierung:"
        Me.CS_LBL_S_Unit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Unit.Visible = False
        '
        'CS_LBL_S_Conversion
        '
        Me.CS_LBL_S_Conversion.ConfigText = ""
        Me.CS_LBL_S_Conversion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Conversion.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Conversion.Location = New System.Drawing.Point(0, 197)
        Me.CS_LBL_S_Conversion.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_S_Conversion.Name = "CS_LBL_S_Conversion"
        Me.CS_LBL_S_Conversion.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Conversion.SourceText = "CS_LST_S_Conversion"
        Me.CS_LBL_S_Conversion.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Conversion.TabIndex = 100
        Me.CS_LBL_S_Conversion.Tag = ""
        Me.CS_LBL_S_Conversion.Text = "Umrechnungstabelle:"
        Me.CS_LBL_S_Conversion.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Conversion.Visible = False
        '
        'CS_LBL_S_Preset
        '
        Me.CS_LBL_S_Preset.ConfigText = ""
        Me.CS_LBL_S_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Preset.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_S_Preset.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_S_Preset.Name = "CS_LBL_S_Preset"
        Me.CS_LBL_S_Preset.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Preset.SourceText = "CS_LST_S_Preset"
        Me.CS_LBL_S_Preset.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Preset.TabIndex = 100
        Me.CS_LBL_S_Preset.Tag = ""
        Me.CS_LBL_S_Preset.Text = "Sensorvoreinstellung:"
        Me.CS_LBL_S_Preset.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Preset.Visible = False
        '
        'CS_LST_S_Preset
        '
        Me.CS_LST_S_Preset.BackColor = System.Drawing.Color.White
        Me.CS_LST_S_Preset.ConfigText = "CS_LST_S_Preset"
        Me.CS_LST_S_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_S_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_S_Preset.Items = ""
        Me.CS_LST_S_Preset.Location = New System.Drawing.Point(80, 100)
        Me.CS_LST_S_Preset.LayoutKey = "X=2;Y=8;L=3"
        Me.CS_LST_S_Preset.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_S_Preset.Name = "CS_LST_S_Preset"
        Me.CS_LST_S_Preset.Size = New System.Drawing.Size(80, 20)
        Me.CS_LST_S_Preset.SourceText = "CS_LST_S_Preset"
        Me.CS_LST_S_Preset.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LST_S_Preset.TabIndex = 100
        Me.CS_LST_S_Preset.TabStop = False
        Me.CS_LST_S_Preset.Tag = ""
        Me.CS_LST_S_Preset.Kind = ResourceKind.Normal
        Me.CS_LST_S_Preset.Visible = False
        '
        'CS_UD_S_Value
        '
        Me.CS_UD_S_Value.Auto = False
        Me.CS_UD_S_Value.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Value.ConfigText = ""
        Me.CS_UD_S_Value.Custom_Format = ""
        Me.CS_UD_S_Value.DefaultValue = 0.0R
        Me.CS_UD_S_Value.Enabled = False
        Me.CS_UD_S_Value.Inc = -1.0R
        Me.CS_UD_S_Value.Location = New System.Drawing.Point(80, 119)
        Me.CS_UD_S_Value.LayoutKey = "X=2;Y=9"
        Me.CS_UD_S_Value.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Value.Max = 1000000.0R
        Me.CS_UD_S_Value.Min = -1000000.0R
        Me.CS_UD_S_Value.Name = "CS_UD_S_Value"
        Me.CS_UD_S_Value.Options = ""
        Me.CS_UD_S_Value.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value.SourceText = "CS_UD_S_Value"
        Me.CS_UD_S_Value.Stellen = -1
        Me.CS_UD_S_Value.Steps = False
        Me.CS_UD_S_Value.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Value.TabIndex = 0
        Me.CS_UD_S_Value.TabStop = False
        Me.CS_UD_S_Value.Tag = ""
        Me.CS_UD_S_Value.Unit = Unit2.Float_4
        Me.CS_UD_S_Value.Visible = False
        '
        'CS_LBL_S_Value
        '
        Me.CS_LBL_S_Value.ConfigText = ""
        Me.CS_LBL_S_Value.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Value.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Value.Location = New System.Drawing.Point(0, 119)
        Me.CS_LBL_S_Value.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_S_Value.Name = "CS_LBL_S_Value"
        Me.CS_LBL_S_Value.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Value.SourceText = "CS_UD_S_Value"
        Me.CS_LBL_S_Value.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Value.TabIndex = 100
        Me.CS_LBL_S_Value.Tag = ""
        Me.CS_LBL_S_Value.Text = "Messwert:"
        Me.CS_LBL_S_Value.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Value.Visible = False
        '
        'CS_UD_S_Raw
        '
        Me.CS_UD_S_Raw.Auto = False
        Me.CS_UD_S_Raw.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_Raw.ConfigText = ""
        Me.CS_UD_S_Raw.Custom_Format = ""
        Me.CS_UD_S_Raw.DefaultValue = 0.0R
        Me.CS_UD_S_Raw.Enabled = False
        Me.CS_UD_S_Raw.Inc = -1.0R
        Me.CS_UD_S_Raw.Location = New System.Drawing.Point(80, 41)
        Me.CS_UD_S_Raw.LayoutKey = "X=2;Y=3"
        Me.CS_UD_S_Raw.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_Raw.Max = 1000000.0R
        Me.CS_UD_S_Raw.Min = -1000000.0R
        Me.CS_UD_S_Raw.Name = "CS_UD_S_Raw"
        Me.CS_UD_S_Raw.Options = ""
        Me.CS_UD_S_Raw.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw.SourceText = "CS_UD_S_Raw"
        Me.CS_UD_S_Raw.Stellen = -1
        Me.CS_UD_S_Raw.Steps = False
        Me.CS_UD_S_Raw.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_Raw.TabIndex = 0
        Me.CS_UD_S_Raw.TabStop = False
        Me.CS_UD_S_Raw.Tag = ""
        Me.CS_UD_S_Raw.Unit = Unit2.Float_4
        Me.CS_UD_S_Raw.Visible = False
        '
        'CS_LBL_S_Raw
        '
        Me.CS_LBL_S_Raw.ConfigText = ""
        Me.CS_LBL_S_Raw.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Raw.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Raw.Location = New System.Drawing.Point(0, 41)
        Me.CS_LBL_S_Raw.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_S_Raw.Name = "CS_LBL_S_Raw"
        Me.CS_LBL_S_Raw.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Raw.SourceText = "CS_UD_S_Raw"
        Me.CS_LBL_S_Raw.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Raw.TabIndex = 100
        Me.CS_LBL_S_Raw.Tag = ""
        Me.CS_LBL_S_Raw.Text = "Sensor Roh-Signal:"
        Me.CS_LBL_S_Raw.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Raw.Visible = False
        '
        'CS_LBL_S_Typ
        '
        Me.CS_LBL_S_Typ.ConfigText = ""
        Me.CS_LBL_S_Typ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Typ.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
End Namespace
