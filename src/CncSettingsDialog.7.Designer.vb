Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'CS_LBL_Pin_4
        '
        Me.CS_LBL_Pin_4.ConfigText = ""
        Me.CS_LBL_Pin_4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_4.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_4.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_Pin_4.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_Pin_4.Name = "CS_LBL_Pin_4"
        Me.CS_LBL_Pin_4.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_4.SourceText = "CS_LST_Pin_4"
        Me.CS_LBL_Pin_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_4.TabIndex = 100
        Me.CS_LBL_Pin_4.Tag = ""
        Me.CS_LBL_Pin_4.Text = "Pin 4:"
        Me.CS_LBL_Pin_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_4.Visible = False
        '
        'CS_LBL_Pin_3
        '
        Me.CS_LBL_Pin_3.ConfigText = ""
        Me.CS_LBL_Pin_3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_3.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_3.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_Pin_3.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_Pin_3.Name = "CS_LBL_Pin_3"
        Me.CS_LBL_Pin_3.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_3.SourceText = "CS_LST_Pin_3"
        Me.CS_LBL_Pin_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_3.TabIndex = 100
        Me.CS_LBL_Pin_3.Tag = ""
        Me.CS_LBL_Pin_3.Text = "Pin 3:"
        Me.CS_LBL_Pin_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_3.Visible = False
        '
        'CS_LBL_Pin_2
        '
        Me.CS_LBL_Pin_2.ConfigText = ""
        Me.CS_LBL_Pin_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_2.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_2.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_Pin_2.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_Pin_2.Name = "CS_LBL_Pin_2"
        Me.CS_LBL_Pin_2.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_2.SourceText = "CS_LST_Pin_2"
        Me.CS_LBL_Pin_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_2.TabIndex = 100
        Me.CS_LBL_Pin_2.Tag = ""
        Me.CS_LBL_Pin_2.Text = "Pin 2:"
        Me.CS_LBL_Pin_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_2.Visible = False
        '
        'CS_LBL_Pin_1
        '
        Me.CS_LBL_Pin_1.ConfigText = ""
        Me.CS_LBL_Pin_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_1.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_1.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_Pin_1.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_Pin_1.Name = "CS_LBL_Pin_1"
        Me.CS_LBL_Pin_1.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_1.SourceText = "CS_LST_Pin_1"
        Me.CS_LBL_Pin_1.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_1.TabIndex = 100
        Me.CS_LBL_Pin_1.Tag = ""
        Me.CS_LBL_Pin_1.Text = "Pin 1:"
        Me.CS_LBL_Pin_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_1.Visible = False
        '
        'CS_LST_Pin_17
        '
        Me.CS_LST_Pin_17.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_17.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_17.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_17.Items = ""
        Me.CS_LST_Pin_17.Location = New System.Drawing.Point(180, 100)
        Me.CS_LST_Pin_17.LayoutKey = "X=5;Y=6"
        Me.CS_LST_Pin_17.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_17.Name = "CS_LST_Pin_17"
        Me.CS_LST_Pin_17.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_17.SourceText = "CS_LST_Pin_17"
        Me.CS_LST_Pin_17.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_17.TabIndex = 100
        Me.CS_LST_Pin_17.TabStop = False
        Me.CS_LST_Pin_17.Tag = ""
        Me.CS_LST_Pin_17.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_17.Visible = False
        '
        'CS_LST_Pin_16
        '
        Me.CS_LST_Pin_16.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_16.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_16.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_16.Items = ""
        Me.CS_LST_Pin_16.Location = New System.Drawing.Point(180, 80)
        Me.CS_LST_Pin_16.LayoutKey = "X=5;Y=5"
        Me.CS_LST_Pin_16.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_16.Name = "CS_LST_Pin_16"
        Me.CS_LST_Pin_16.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_16.SourceText = "CS_LST_Pin_16"
        Me.CS_LST_Pin_16.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_16.TabIndex = 100
        Me.CS_LST_Pin_16.TabStop = False
        Me.CS_LST_Pin_16.Tag = ""
        Me.CS_LST_Pin_16.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_16.Visible = False
        '
        'CS_LST_Pin_14
        '
        Me.CS_LST_Pin_14.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_14.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_14.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_14.Items = ""
        Me.CS_LST_Pin_14.Location = New System.Drawing.Point(180, 60)
        Me.CS_LST_Pin_14.LayoutKey = "X=5;Y=4"
        Me.CS_LST_Pin_14.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_14.Name = "CS_LST_Pin_14"
        Me.CS_LST_Pin_14.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_14.SourceText = "CS_LST_Pin_14"
        Me.CS_LST_Pin_14.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_14.TabIndex = 100
        Me.CS_LST_Pin_14.TabStop = False
        Me.CS_LST_Pin_14.Tag = ""
        Me.CS_LST_Pin_14.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_14.Visible = False
        '
        'CS_LST_Pin_9
        '
        Me.CS_LST_Pin_9.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_9.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_9.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_9.Items = ""
        Me.CS_LST_Pin_9.Location = New System.Drawing.Point(180, 40)
        Me.CS_LST_Pin_9.LayoutKey = "X=5;Y=3"
        Me.CS_LST_Pin_9.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_9.Name = "CS_LST_Pin_9"
        Me.CS_LST_Pin_9.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_9.SourceText = "CS_LST_Pin_9"
        Me.CS_LST_Pin_9.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_9.TabIndex = 100
        Me.CS_LST_Pin_9.TabStop = False
        Me.CS_LST_Pin_9.Tag = ""
        Me.CS_LST_Pin_9.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_9.Visible = False
        '
        'CS_LST_Pin_8
        '
        Me.CS_LST_Pin_8.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_8.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_8.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_8.Items = ""
        Me.CS_LST_Pin_8.Location = New System.Drawing.Point(180, 20)
        Me.CS_LST_Pin_8.LayoutKey = "X=5;Y=2"
        Me.CS_LST_Pin_8.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_8.Name = "CS_LST_Pin_8"
        Me.CS_LST_Pin_8.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_8.SourceText = "CS_LST_Pin_8"
        Me.CS_LST_Pin_8.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_8.TabIndex = 100
        Me.CS_LST_Pin_8.TabStop = False
        Me.CS_LST_Pin_8.Tag = ""
        Me.CS_LST_Pin_8.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_8.Visible = False
        '
        'CS_LST_Pin_7
        '
        Me.CS_LST_Pin_7.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_7.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_7.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_7.Items = ""
        Me.CS_LST_Pin_7.Location = New System.Drawing.Point(180, 0)
        Me.CS_LST_Pin_7.LayoutKey = "X=5;Y=1"
        Me.CS_LST_Pin_7.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_7.Name = "CS_LST_Pin_7"
        Me.CS_LST_Pin_7.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_7.SourceText = "CS_LST_Pin_7"
        Me.CS_LST_Pin_7.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_7.TabIndex = 100
        Me.CS_LST_Pin_7.TabStop = False
        Me.CS_LST_Pin_7.Tag = ""
        Me.CS_LST_Pin_7.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_7.Visible = False
        '
        'CS_LST_Pin_6
        '
        Me.CS_LST_Pin_6.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_6.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_6.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_6.Items = ""
        Me.CS_LST_Pin_6.Location = New System.Drawing.Point(60, 100)
        Me.CS_LST_Pin_6.LayoutKey = "X=2;Y=6"
        Me.CS_LST_Pin_6.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_6.Name = "CS_LST_Pin_6"
        Me.CS_LST_Pin_6.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_6.SourceText = "CS_LST_Pin_6"
        Me.CS_LST_Pin_6.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_6.TabIndex = 100
        Me.CS_LST_Pin_6.TabStop = False
        Me.CS_LST_Pin_6.Tag = ""
        Me.CS_LST_Pin_6.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_6.Visible = False
        '
        'CS_LST_Pin_5
        '
        Me.CS_LST_Pin_5.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_5.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_5.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_5.Items = ""
        Me.CS_LST_Pin_5.Location = New System.Drawing.Point(60, 80)
        Me.CS_LST_Pin_5.LayoutKey = "X=2;Y=5"
        Me.CS_LST_Pin_5.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_5.Name = "CS_LST_Pin_5"
        Me.CS_LST_Pin_5.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_5.SourceText = "CS_LST_Pin_5"
        Me.CS_LST_Pin_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_5.TabIndex = 100
        Me.CS_LST_Pin_5.TabStop = False
        Me.CS_LST_Pin_5.Tag = ""
        Me.CS_LST_Pin_5.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_5.Visible = False
        '
        'CS_LST_Pin_4
        '
        Me.CS_LST_Pin_4.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_4.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_4.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_4.Items = ""
        Me.CS_LST_Pin_4.Location = New System.Drawing.Point(60, 60)
        Me.CS_LST_Pin_4.LayoutKey = "X=2;Y=4"
        Me.CS_LST_Pin_4.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_4.Name = "CS_LST_Pin_4"
        Me.CS_LST_Pin_4.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_4.SourceText = "CS_LST_Pin_4"
        Me.CS_LST_Pin_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_4.TabIndex = 100
        Me.CS_LST_Pin_4.TabStop = False
        Me.CS_LST_Pin_4.Tag = ""
        Me.CS_LST_Pin_4.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_4.Visible = False
        '
        'CS_LST_Pin_3
        '
        Me.CS_LST_Pin_3.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_3.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_3.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_3.Items = ""
        Me.CS_LST_Pin_3.Location = New System.Drawing.Point(60, 40)
        Me.CS_LST_Pin_3.LayoutKey = "X=2;Y=3"
        Me.CS_LST_Pin_3.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_3.Name = "CS_LST_Pin_3"
        Me.CS_LST_Pin_3.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_3.SourceText = "CS_LST_Pin_3"
        Me.CS_LST_Pin_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_3.TabIndex = 100
        Me.CS_LST_Pin_3.TabStop = False
        Me.CS_LST_Pin_3.Tag = ""
        Me.CS_LST_Pin_3.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_3.Visible = False
        '
        'CS_LST_Pin_2
        '
        Me.CS_LST_Pin_2.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_2.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_2.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_2.Items = ""
        Me.CS_LST_Pin_2.Location = New System.Drawing.Point(60, 20)
        Me.CS_LST_Pin_2.LayoutKey = "X=2;Y=2"
        Me.CS_LST_Pin_2.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_2.Name = "CS_LST_Pin_2"
        Me.CS_LST_Pin_2.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_2.SourceText = "CS_LST_Pin_2"
        Me.CS_LST_Pin_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_2.TabIndex = 100
        Me.CS_LST_Pin_2.TabStop = False
        Me.CS_LST_Pin_2.Tag = ""
        Me.CS_LST_Pin_2.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_2.Visible = False
        '
        'CS_LST_Pin_1
        '
        Me.CS_LST_Pin_1.BackColor = System.Drawing.Color.White
        Me.CS_LST_Pin_1.ConfigText = "LPT Pin"
        Me.CS_LST_Pin_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Pin_1.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Pin_1.Items = ""
        Me.CS_LST_Pin_1.Location = New System.Drawing.Point(60, 0)
        Me.CS_LST_Pin_1.LayoutKey = "X=2;Y=1"
        Me.CS_LST_Pin_1.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Pin_1.Name = "CS_LST_Pin_1"
        Me.CS_LST_Pin_1.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_1.SourceText = "CS_LST_Pin_1"
        Me.CS_LST_Pin_1.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Pin_1.TabIndex = 100
        Me.CS_LST_Pin_1.TabStop = False
        Me.CS_LST_Pin_1.Tag = ""
        Me.CS_LST_Pin_1.Kind = ResourceKind.LPT
        Me.CS_LST_Pin_1.Visible = False
        '
        'CS_PNL_Tastblock
        '
        Me.CS_PNL_Tastblock.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Back_Off)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Back_Off)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Touch_Dist)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_F)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Margin_X)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_F)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Margin_Y)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Margin_X)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Margin_Z)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Margin_Y)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_LBL_TP_Angle_Dist)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Margin_Z)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Touch_Dist)
        Me.CS_PNL_Tastblock.Controls.Add(Me.CS_UD_TP_Angle_Dist)
        Me.CS_PNL_Tastblock.Location = New System.Drawing.Point(1240, 500)
        Me.CS_PNL_Tastblock.LayoutKey = ""
        Me.CS_PNL_Tastblock.Name = "CS_PNL_Tastblock"
        Me.CS_PNL_Tastblock.Size = New System.Drawing.Size(120, 140)
        Me.CS_PNL_Tastblock.TabIndex = 100
        Me.CS_PNL_Tastblock.Visible = False
        '
        'CS_LBL_TP_Back_Off
        '
        Me.CS_LBL_TP_Back_Off.ConfigText = ""
        Me.CS_LBL_TP_Back_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Back_Off.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Back_Off.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_TP_Back_Off.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_TP_Back_Off.Name = "CS_LBL_TP_Back_Off"
        Me.CS_LBL_TP_Back_Off.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Back_Off.SourceText = "CS_UD_TP_Back_Off"
        Me.CS_LBL_TP_Back_Off.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Back_Off.TabIndex = 100
        Me.CS_LBL_TP_Back_Off.Tag = ""
        Me.CS_LBL_TP_Back_Off.Text = "Rückfahrweg:"
        Me.CS_LBL_TP_Back_Off.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Back_Off.Visible = False
        '
        'CS_UD_TP_Back_Off
        '
        Me.CS_UD_TP_Back_Off.Auto = False
        Me.CS_UD_TP_Back_Off.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Back_Off.ConfigText = ""
        Me.CS_UD_TP_Back_Off.Custom_Format = ""
        Me.CS_UD_TP_Back_Off.DefaultValue = 20
        Me.CS_UD_TP_Back_Off.Inc = -1
        Me.CS_UD_TP_Back_Off.Location = New System.Drawing.Point(60, 120)
        Me.CS_UD_TP_Back_Off.LayoutKey = "X=2;Y=7"
        Me.CS_UD_TP_Back_Off.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Back_Off.Max = 1000
        Me.CS_UD_TP_Back_Off.Min = 1
        Me.CS_UD_TP_Back_Off.Name = "CS_UD_TP_Back_Off"
        Me.CS_UD_TP_Back_Off.Options = ""
        Me.CS_UD_TP_Back_Off.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Back_Off.SourceText = "CS_UD_TP_Back_Off"
        Me.CS_UD_TP_Back_Off.Stellen = -1
        Me.CS_UD_TP_Back_Off.Steps = True
        Me.CS_UD_TP_Back_Off.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Back_Off.TabIndex = 100
        Me.CS_UD_TP_Back_Off.Tag = ""
        Me.CS_UD_TP_Back_Off.Unit = Unit2.Length
        Me.CS_UD_TP_Back_Off.Visible = False
        '
        'CS_LBL_TP_Touch_Dist
        '
        Me.CS_LBL_TP_Touch_Dist.ConfigText = ""
        Me.CS_LBL_TP_Touch_Dist.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Touch_Dist.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Touch_Dist.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_TP_Touch_Dist.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_TP_Touch_Dist.Name = "CS_LBL_TP_Touch_Dist"
        Me.CS_LBL_TP_Touch_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Touch_Dist.SourceText = "CS_UD_TP_Touch_Dist"
        Me.CS_LBL_TP_Touch_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Touch_Dist.TabIndex = 100
        Me.CS_LBL_TP_Touch_Dist.Tag = ""
        Me.CS_LBL_TP_Touch_Dist.Text = "Maximaler Eckabstand:"
        Me.CS_LBL_TP_Touch_Dist.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Touch_Dist.Visible = False
        '
        'CS_LBL_TP_F
        '
        Me.CS_LBL_TP_F.ConfigText = ""
        Me.CS_LBL_TP_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_F.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_F.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_TP_F.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_TP_F.Name = "CS_LBL_TP_F"
        Me.CS_LBL_TP_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_F.SourceText = "CS_UD_TP_F"
        Me.CS_LBL_TP_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_F.TabIndex = 100
        Me.CS_LBL_TP_F.Tag = ""
        Me.CS_LBL_TP_F.Text = "Messgeschwindigkeit:"
        Me.CS_LBL_TP_F.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_F.Visible = False
        '
        'CS_LBL_TP_Margin_X
        '
        Me.CS_LBL_TP_Margin_X.ConfigText = ""
        Me.CS_LBL_TP_Margin_X.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Margin_X.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Margin_X.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_TP_Margin_X.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_TP_Margin_X.Name = "CS_LBL_TP_Margin_X"
        Me.CS_LBL_TP_Margin_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_X.SourceText = "CS_UD_TP_Margin_X"
        Me.CS_LBL_TP_Margin_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_X.TabIndex = 100
        Me.CS_LBL_TP_Margin_X.Tag = ""
        Me.CS_LBL_TP_Margin_X.Text = "Rand X:"
        Me.CS_LBL_TP_Margin_X.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Margin_X.Visible = False
        '
        'CS_UD_TP_F
        '
        Me.CS_UD_TP_F.Auto = False
        Me.CS_UD_TP_F.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_F.ConfigText = ""
        Me.CS_UD_TP_F.Custom_Format = ""
        Me.CS_UD_TP_F.DefaultValue = 5.0R
        Me.CS_UD_TP_F.Inc = -1
        Me.CS_UD_TP_F.Location = New System.Drawing.Point(60, 0)
        Me.CS_UD_TP_F.LayoutKey = "X=2;Y=1"
        Me.CS_UD_TP_F.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_F.Max = 10000.0R
        Me.CS_UD_TP_F.Min = 0.01R
        Me.CS_UD_TP_F.Name = "CS_UD_TP_F"
        Me.CS_UD_TP_F.Options = ""
        Me.CS_UD_TP_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_F.SourceText = "CS_UD_TP_F"
        Me.CS_UD_TP_F.Stellen = -1
        Me.CS_UD_TP_F.Steps = True
        Me.CS_UD_TP_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_F.TabIndex = 100
        Me.CS_UD_TP_F.Tag = ""
        Me.CS_UD_TP_F.Unit = Unit2.Feed
        Me.CS_UD_TP_F.Visible = False
        '
        'CS_LBL_TP_Margin_Y
        '
        Me.CS_LBL_TP_Margin_Y.ConfigText = ""
        Me.CS_LBL_TP_Margin_Y.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Margin_Y.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Margin_Y.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_TP_Margin_Y.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_TP_Margin_Y.Name = "CS_LBL_TP_Margin_Y"
        Me.CS_LBL_TP_Margin_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_Y.SourceText = "CS_UD_TP_Margin_Y"
        Me.CS_LBL_TP_Margin_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_Y.TabIndex = 100
        Me.CS_LBL_TP_Margin_Y.Tag = ""
        Me.CS_LBL_TP_Margin_Y.Text = "Rand Y:"
        Me.CS_LBL_TP_Margin_Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Margin_Y.Visible = False
        '
        'CS_UD_TP_Margin_X
        '
        Me.CS_UD_TP_Margin_X.Auto = False
        Me.CS_UD_TP_Margin_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Margin_X.ConfigText = ""
        Me.CS_UD_TP_Margin_X.Custom_Format = ""
        Me.CS_UD_TP_Margin_X.DefaultValue = 5
        Me.CS_UD_TP_Margin_X.Inc = -1
        Me.CS_UD_TP_Margin_X.Location = New System.Drawing.Point(60, 60)
        Me.CS_UD_TP_Margin_X.LayoutKey = "X=2;Y=4"
        Me.CS_UD_TP_Margin_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Margin_X.Max = 1000
        Me.CS_UD_TP_Margin_X.Min = -1000
        Me.CS_UD_TP_Margin_X.Name = "CS_UD_TP_Margin_X"
        Me.CS_UD_TP_Margin_X.Options = ""
        Me.CS_UD_TP_Margin_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_X.SourceText = "CS_UD_TP_Margin_X"
        Me.CS_UD_TP_Margin_X.Stellen = -1
        Me.CS_UD_TP_Margin_X.Steps = True
        Me.CS_UD_TP_Margin_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_X.TabIndex = 100
        Me.CS_UD_TP_Margin_X.Tag = ""
        Me.CS_UD_TP_Margin_X.Unit = Unit2.Length
        Me.CS_UD_TP_Margin_X.Visible = False
        '
        'CS_LBL_TP_Margin_Z
        '
        Me.CS_LBL_TP_Margin_Z.ConfigText = ""
        Me.CS_LBL_TP_Margin_Z.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Margin_Z.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Margin_Z.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_TP_Margin_Z.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_TP_Margin_Z.Name = "CS_LBL_TP_Margin_Z"
        Me.CS_LBL_TP_Margin_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_Z.SourceText = "CS_UD_TP_Margin_Z"
        Me.CS_LBL_TP_Margin_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Margin_Z.TabIndex = 100
        Me.CS_LBL_TP_Margin_Z.Tag = ""
        Me.CS_LBL_TP_Margin_Z.Text = "Dicke Z:"
        Me.CS_LBL_TP_Margin_Z.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Margin_Z.Visible = False
        '
        'CS_UD_TP_Margin_Y
        '
        Me.CS_UD_TP_Margin_Y.Auto = False
        Me.CS_UD_TP_Margin_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Margin_Y.ConfigText = ""
        Me.CS_UD_TP_Margin_Y.Custom_Format = ""
        Me.CS_UD_TP_Margin_Y.DefaultValue = 5.0R
        Me.CS_UD_TP_Margin_Y.Inc = -1
        Me.CS_UD_TP_Margin_Y.Location = New System.Drawing.Point(60, 80)
        Me.CS_UD_TP_Margin_Y.LayoutKey = "X=2;Y=5"
        Me.CS_UD_TP_Margin_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Margin_Y.Max = 1000
        Me.CS_UD_TP_Margin_Y.Min = -1000
        Me.CS_UD_TP_Margin_Y.Name = "CS_UD_TP_Margin_Y"
        Me.CS_UD_TP_Margin_Y.Options = ""
        Me.CS_UD_TP_Margin_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_Y.SourceText = "CS_UD_TP_Margin_Y"
        Me.CS_UD_TP_Margin_Y.Stellen = -1
        Me.CS_UD_TP_Margin_Y.Steps = True
        Me.CS_UD_TP_Margin_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_Y.TabIndex = 100
        Me.CS_UD_TP_Margin_Y.Tag = ""
        Me.CS_UD_TP_Margin_Y.Unit = Unit2.Length
        Me.CS_UD_TP_Margin_Y.Visible = False
        '
        'CS_LBL_TP_Angle_Dist
        '
        Me.CS_LBL_TP_Angle_Dist.ConfigText = ""
        Me.CS_LBL_TP_Angle_Dist.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TP_Angle_Dist.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TP_Angle_Dist.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_TP_Angle_Dist.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_TP_Angle_Dist.Name = "CS_LBL_TP_Angle_Dist"
        Me.CS_LBL_TP_Angle_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Angle_Dist.SourceText = "CS_UD_TP_Angle_Dist"
        Me.CS_LBL_TP_Angle_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TP_Angle_Dist.TabIndex = 100
        Me.CS_LBL_TP_Angle_Dist.Tag = ""
        Me.CS_LBL_TP_Angle_Dist.Text = "Winkelmessabstand:"
        Me.CS_LBL_TP_Angle_Dist.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TP_Angle_Dist.Visible = False
        '
        'CS_UD_TP_Margin_Z
        '
        Me.CS_UD_TP_Margin_Z.Auto = False
        Me.CS_UD_TP_Margin_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Margin_Z.ConfigText = ""
        Me.CS_UD_TP_Margin_Z.Custom_Format = ""
        Me.CS_UD_TP_Margin_Z.DefaultValue = 10.0R
        Me.CS_UD_TP_Margin_Z.Inc = -1
        Me.CS_UD_TP_Margin_Z.Location = New System.Drawing.Point(60, 100)
        Me.CS_UD_TP_Margin_Z.LayoutKey = "X=2;Y=6"
        Me.CS_UD_TP_Margin_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Margin_Z.Max = 1000
        Me.CS_UD_TP_Margin_Z.Min = -1000
        Me.CS_UD_TP_Margin_Z.Name = "CS_UD_TP_Margin_Z"
        Me.CS_UD_TP_Margin_Z.Options = ""
        Me.CS_UD_TP_Margin_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_Z.SourceText = "CS_UD_TP_Margin_Z"
        Me.CS_UD_TP_Margin_Z.Stellen = -1
        Me.CS_UD_TP_Margin_Z.Steps = True
        Me.CS_UD_TP_Margin_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Margin_Z.TabIndex = 100
        Me.CS_UD_TP_Margin_Z.Tag = ""
        Me.CS_UD_TP_Margin_Z.Unit = Unit2.Length
        Me.CS_UD_TP_Margin_Z.Visible = False
        '
        'CS_UD_TP_Touch_Dist
        '
        Me.CS_UD_TP_Touch_Dist.Auto = False
        Me.CS_UD_TP_Touch_Dist.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Touch_Dist.ConfigText = ""
        Me.CS_UD_TP_Touch_Dist.Custom_Format = ""
        Me.CS_UD_TP_Touch_Dist.DefaultValue = 25.0R
        Me.CS_UD_TP_Touch_Dist.Inc = -1
        Me.CS_UD_TP_Touch_Dist.Location = New System.Drawing.Point(60, 20)
        Me.CS_UD_TP_Touch_Dist.LayoutKey = "X=2;Y=2"
        Me.CS_UD_TP_Touch_Dist.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Touch_Dist.Max = 1000.0R
        Me.CS_UD_TP_Touch_Dist.Min = 0.1R
        Me.CS_UD_TP_Touch_Dist.Name = "CS_UD_TP_Touch_Dist"
        Me.CS_UD_TP_Touch_Dist.Options = ""
        Me.CS_UD_TP_Touch_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Touch_Dist.SourceText = "CS_UD_TP_Touch_Dist"
        Me.CS_UD_TP_Touch_Dist.Stellen = -1
        Me.CS_UD_TP_Touch_Dist.Steps = True
        Me.CS_UD_TP_Touch_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Touch_Dist.TabIndex = 100
        Me.CS_UD_TP_Touch_Dist.Tag = ""
        Me.CS_UD_TP_Touch_Dist.Unit = Unit2.Length
        Me.CS_UD_TP_Touch_Dist.Visible = False
        '
        'CS_UD_TP_Angle_Dist
        '
        Me.CS_UD_TP_Angle_Dist.Auto = False
        Me.CS_UD_TP_Angle_Dist.BackColor = System.Drawing.Color.White
        Me.CS_UD_TP_Angle_Dist.ConfigText = ""
        Me.CS_UD_TP_Angle_Dist.Custom_Format = ""
        Me.CS_UD_TP_Angle_Dist.DefaultValue = 50.0R
        Me.CS_UD_TP_Angle_Dist.Inc = -1
        Me.CS_UD_TP_Angle_Dist.Location = New System.Drawing.Point(60, 41)
        Me.CS_UD_TP_Angle_Dist.LayoutKey = "X=2;Y=3"
        Me.CS_UD_TP_Angle_Dist.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TP_Angle_Dist.Max = 1000.0R
        Me.CS_UD_TP_Angle_Dist.Min = 0.1R
        Me.CS_UD_TP_Angle_Dist.Name = "CS_UD_TP_Angle_Dist"
        Me.CS_UD_TP_Angle_Dist.Options = ""
        Me.CS_UD_TP_Angle_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Angle_Dist.SourceText = "CS_UD_TP_Angle_Dist"
        Me.CS_UD_TP_Angle_Dist.Stellen = -1
        Me.CS_UD_TP_Angle_Dist.Steps = True
        Me.CS_UD_TP_Angle_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TP_Angle_Dist.TabIndex = 100
        Me.CS_UD_TP_Angle_Dist.Tag = ""
        Me.CS_UD_TP_Angle_Dist.Unit = Unit2.Length
        Me.CS_UD_TP_Angle_Dist.Visible = False
        '
        'CS_PNL_Keys
        '
        Me.CS_PNL_Keys.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Keys.Controls.Add(Me.CS_BTN_KEY_STD_NEW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_BTN_KEY_STD_OLD)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_CHK_MW_Speed_LVL_Lock)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_CHK_MW_DIR)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_CNC_Start)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_CNC_Start)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_Spindle_Start)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_Spindle_Start)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_WLS)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_WLS)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_OK)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_OK)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_1)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Mausrad)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_MW_2)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_MW_3)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_MW_5)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_MW_1)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_MW_4)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_OVR)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_OVR)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_NW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_CHK_Mouse_ENA)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_SW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_CHK_Touch_ENA)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_S)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_S)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_N)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_W)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_SE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_W)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_E)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_E)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_SE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_NW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_NE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_pic_Key_D_N)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_NE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_KB_EN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_D_SW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_KB_EN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_F_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_F_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_F_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_F_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_NW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_W)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_SS)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_SW)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_S)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Feed)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_DN)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_1)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_UP)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_2)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_SE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_SS)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_E)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_2)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_NE)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_S_2)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_D_N)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_S_3)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_S_5)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_CHK_Keyboard_ENA)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_S_1)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_UD_S_4)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_5)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_3)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_4)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_4)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_LBL_Key_S_3)
        Me.CS_PNL_Keys.Controls.Add(Me.CS_EDT_Key_S_5)
        Me.CS_PNL_Keys.Location = New System.Drawing.Point(996, 1)
        Me.CS_PNL_Keys.LayoutKey = ""
        Me.CS_PNL_Keys.Name = "CS_PNL_Keys"
        Me.CS_PNL_Keys.Size = New System.Drawing.Size(509, 489)
        Me.CS_PNL_Keys.TabIndex = 100
        Me.CS_PNL_Keys.Visible = False
        '
        'CS_BTN_KEY_STD_NEW
        '
        Me.CS_BTN_KEY_STD_NEW.PicSpec = ""
        Me.CS_BTN_KEY_STD_NEW.Align = Alignment.C
        Me.CS_BTN_KEY_STD_NEW.ConfigText = "KEY_STD_NEW"
        Me.CS_BTN_KEY_STD_NEW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_KEY_STD_NEW.Location = New System.Drawing.Point(153, 347)
        Me.CS_BTN_KEY_STD_NEW.LayoutKey = "X=5;Y=19;L=4;H=2"
        Me.CS_BTN_KEY_STD_NEW.Name = "CS_BTN_KEY_STD_NEW"
        Me.CS_BTN_KEY_STD_NEW.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_KEY_STD_NEW.SourceText = "CS_BTN_KEY_STD_NEW"
        Me.CS_BTN_KEY_STD_NEW.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_KEY_STD_NEW.TabIndex = 100
        Me.CS_BTN_KEY_STD_NEW.TabStop = False
        Me.CS_BTN_KEY_STD_NEW.Tag = ""
        Me.CS_BTN_KEY_STD_NEW.Visible = False
        '
        'CS_BTN_KEY_STD_OLD
        '
        Me.CS_BTN_KEY_STD_OLD.PicSpec = ""
        Me.CS_BTN_KEY_STD_OLD.Align = Alignment.C
        Me.CS_BTN_KEY_STD_OLD.ConfigText = "KEY_STD_OLD"
        Me.CS_BTN_KEY_STD_OLD.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_KEY_STD_OLD.Location = New System.Drawing.Point(153, 301)
        Me.CS_BTN_KEY_STD_OLD.LayoutKey = "X=5;Y=17;L=4;H=2"
        Me.CS_BTN_KEY_STD_OLD.Name = "CS_BTN_KEY_STD_OLD"
        Me.CS_BTN_KEY_STD_OLD.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_KEY_STD_OLD.SourceText = "CS_BTN_KEY_STD_OLD"
        Me.CS_BTN_KEY_STD_OLD.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_KEY_STD_OLD.TabIndex = 100
        Me.CS_BTN_KEY_STD_OLD.TabStop = False
        Me.CS_BTN_KEY_STD_OLD.Tag = ""
        Me.CS_BTN_KEY_STD_OLD.Visible = False
        '
        'CS_CHK_MW_Speed_LVL_Lock
        '
        Me.CS_CHK_MW_Speed_LVL_Lock.BackColor = System.Drawing.Color.White
        Me.CS_CHK_MW_Speed_LVL_Lock.ConfigText = ""
        Me.CS_CHK_MW_Speed_LVL_Lock.DefaultChecked = False
        Me.CS_CHK_MW_Speed_LVL_Lock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_MW_Speed_LVL_Lock.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_MW_Speed_LVL_Lock.Location = New System.Drawing.Point(330, 231)
        Me.CS_CHK_MW_Speed_LVL_Lock.LayoutKey = "X=5;Y=13;L=4"
        Me.CS_CHK_MW_Speed_LVL_Lock.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_MW_Speed_LVL_Lock.Name = "CS_CHK_MW_Speed_LVL_Lock"
        Me.CS_CHK_MW_Speed_LVL_Lock.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_MW_Speed_LVL_Lock.SourceText = "CS_CHK_MW_Speed_LVL_Lock"
        Me.CS_CHK_MW_Speed_LVL_Lock.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_MW_Speed_LVL_Lock.TabIndex = 100
        Me.CS_CHK_MW_Speed_LVL_Lock.TabStop = False
        Me.CS_CHK_MW_Speed_LVL_Lock.Visible = False
        '
        'CS_CHK_MW_DIR
        '
        Me.CS_CHK_MW_DIR.BackColor = System.Drawing.Color.White
        Me.CS_CHK_MW_DIR.ConfigText = ""
        Me.CS_CHK_MW_DIR.DefaultChecked = False
        Me.CS_CHK_MW_DIR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_MW_DIR.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_MW_DIR.Location = New System.Drawing.Point(330, 210)
        Me.CS_CHK_MW_DIR.LayoutKey = "X=5;Y=12;L=4"
        Me.CS_CHK_MW_DIR.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_MW_DIR.Name = "CS_CHK_MW_DIR"
        Me.CS_CHK_MW_DIR.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_MW_DIR.SourceText = "CS_CHK_MW_DIR"
        Me.CS_CHK_MW_DIR.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_MW_DIR.TabIndex = 100
        Me.CS_CHK_MW_DIR.TabStop = False
        Me.CS_CHK_MW_DIR.Visible = False
        '
        'CS_LBL_Key_CNC_Start
        '
        Me.CS_LBL_Key_CNC_Start.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_CNC_Start.ConfigText = ""
        Me.CS_LBL_Key_CNC_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_CNC_Start.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_CNC_Start.Location = New System.Drawing.Point(0, 460)
        Me.CS_LBL_Key_CNC_Start.LayoutKey = "X=1;Y=25;L=2"
        Me.CS_LBL_Key_CNC_Start.Name = "CS_LBL_Key_CNC_Start"
        Me.CS_LBL_Key_CNC_Start.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_CNC_Start.SourceText = "CS_EDT_Key_CNC_Start"
        Me.CS_LBL_Key_CNC_Start.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_CNC_Start.TabIndex = 100
        Me.CS_LBL_Key_CNC_Start.Tag = ""
        Me.CS_LBL_Key_CNC_Start.Text = "CNC Programmstart:"
        Me.CS_LBL_Key_CNC_Start.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_CNC_Start.Visible = False
        '
        'CS_EDT_Key_CNC_Start
        '
        Me.CS_EDT_Key_CNC_Start.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_CNC_Start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_CNC_Start.ConfigText = "KEY;CNC_Start"
        Me.CS_EDT_Key_CNC_Start.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_CNC_Start.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_CNC_Start.Linecount = 1
        Me.CS_EDT_Key_CNC_Start.Location = New System.Drawing.Point(80, 460)
        Me.CS_EDT_Key_CNC_Start.LayoutKey = "X=3;Y=25"
        Me.CS_EDT_Key_CNC_Start.Name = "CS_EDT_Key_CNC_Start"
        Me.CS_EDT_Key_CNC_Start.Options = ""
        Me.CS_EDT_Key_CNC_Start.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_CNC_Start.SourceText = "CS_EDT_Key_CNC_Start"
        Me.CS_EDT_Key_CNC_Start.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_CNC_Start.TabIndex = 0
        Me.CS_EDT_Key_CNC_Start.TabStop = False
        Me.CS_EDT_Key_CNC_Start.Tag = ""
        Me.CS_EDT_Key_CNC_Start.Visible = False
        '
        'CS_LBL_Key_Spindle_Start
        '
        Me.CS_LBL_Key_Spindle_Start.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_Spindle_Start.ConfigText = ""
        Me.CS_LBL_Key_Spindle_Start.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_Spindle_Start.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_Spindle_Start.Location = New System.Drawing.Point(0, 440)
        Me.CS_LBL_Key_Spindle_Start.LayoutKey = "X=1;Y=24;L=2"
        Me.CS_LBL_Key_Spindle_Start.Name = "CS_LBL_Key_Spindle_Start"
        Me.CS_LBL_Key_Spindle_Start.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_Spindle_Start.SourceText = "CS_EDT_Key_Spindle_Start"
        Me.CS_LBL_Key_Spindle_Start.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_Spindle_Start.TabIndex = 100
        Me.CS_LBL_Key_Spindle_Start.Tag = ""
        Me.CS_LBL_Key_Spindle_Start.Text = "Fräsmotorstart:"
        Me.CS_LBL_Key_Spindle_Start.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_Spindle_Start.Visible = False
        '
        'CS_EDT_Key_Spindle_Start
        '
        Me.CS_EDT_Key_Spindle_Start.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_Spindle_Start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_Spindle_Start.ConfigText = "KEY;Spindle_Start"
        Me.CS_EDT_Key_Spindle_Start.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_Spindle_Start.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_Spindle_Start.Linecount = 1
        Me.CS_EDT_Key_Spindle_Start.Location = New System.Drawing.Point(80, 440)
        Me.CS_EDT_Key_Spindle_Start.LayoutKey = "X=3;Y=24"
        Me.CS_EDT_Key_Spindle_Start.Name = "CS_EDT_Key_Spindle_Start"
        Me.CS_EDT_Key_Spindle_Start.Options = ""
        Me.CS_EDT_Key_Spindle_Start.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_Spindle_Start.SourceText = "CS_EDT_Key_Spindle_Start"
        Me.CS_EDT_Key_Spindle_Start.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_Spindle_Start.TabIndex = 0
        Me.CS_EDT_Key_Spindle_Start.TabStop = False
        Me.CS_EDT_Key_Spindle_Start.Tag = ""
        Me.CS_EDT_Key_Spindle_Start.Visible = False
        '
        'CS_LBL_Key_WLS
        '
        Me.CS_LBL_Key_WLS.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_WLS.ConfigText = ""
        Me.CS_LBL_Key_WLS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_WLS.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_WLS.Location = New System.Drawing.Point(0, 420)
        Me.CS_LBL_Key_WLS.LayoutKey = "X=1;Y=23;L=2"
        Me.CS_LBL_Key_WLS.Name = "CS_LBL_Key_WLS"
        Me.CS_LBL_Key_WLS.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_WLS.SourceText = "CS_EDT_Key_WLS"
        Me.CS_LBL_Key_WLS.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_WLS.TabIndex = 100
        Me.CS_LBL_Key_WLS.Tag = ""
        Me.CS_LBL_Key_WLS.Text = "Werkzeuglängenmessung:"
        Me.CS_LBL_Key_WLS.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_WLS.Visible = False
        '
        'CS_EDT_Key_WLS
        '
        Me.CS_EDT_Key_WLS.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_WLS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_WLS.ConfigText = "KEY;WLS"
        Me.CS_EDT_Key_WLS.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_WLS.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_WLS.Linecount = 1
        Me.CS_EDT_Key_WLS.Location = New System.Drawing.Point(80, 420)
        Me.CS_EDT_Key_WLS.LayoutKey = "X=3;Y=23"
        Me.CS_EDT_Key_WLS.Name = "CS_EDT_Key_WLS"
        Me.CS_EDT_Key_WLS.Options = ""
        Me.CS_EDT_Key_WLS.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_WLS.SourceText = "CS_EDT_Key_WLS"
        Me.CS_EDT_Key_WLS.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_WLS.TabIndex = 0
        Me.CS_EDT_Key_WLS.TabStop = False
        Me.CS_EDT_Key_WLS.Tag = ""
        Me.CS_EDT_Key_WLS.Visible = False
        '
        'CS_LBL_Key_OK
        '
        Me.CS_LBL_Key_OK.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_OK.ConfigText = ""
        Me.CS_LBL_Key_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_OK.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_OK.Location = New System.Drawing.Point(0, 400)
        Me.CS_LBL_Key_OK.LayoutKey = "X=1;Y=22;L=2"
        Me.CS_LBL_Key_OK.Name = "CS_LBL_Key_OK"
        Me.CS_LBL_Key_OK.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_OK.SourceText = "CS_EDT_Key_OK"
        Me.CS_LBL_Key_OK.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_OK.TabIndex = 100
        Me.CS_LBL_Key_OK.Tag = ""
        Me.CS_LBL_Key_OK.Text = "Abnullen / OK:"
        Me.CS_LBL_Key_OK.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_OK.Visible = False
        '
        'CS_EDT_Key_OK
        '
        Me.CS_EDT_Key_OK.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_OK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_OK.ConfigText = "KEY;OK"
        Me.CS_EDT_Key_OK.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_OK.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_OK.Linecount = 1
        Me.CS_EDT_Key_OK.Location = New System.Drawing.Point(80, 400)
        Me.CS_EDT_Key_OK.LayoutKey = "X=3;Y=22"
        Me.CS_EDT_Key_OK.Name = "CS_EDT_Key_OK"
        Me.CS_EDT_Key_OK.Options = ""
        Me.CS_EDT_Key_OK.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_OK.SourceText = "CS_EDT_Key_OK"
        Me.CS_EDT_Key_OK.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_OK.TabIndex = 0
        Me.CS_EDT_Key_OK.TabStop = False
        Me.CS_EDT_Key_OK.Tag = ""
        Me.CS_EDT_Key_OK.Visible = False
        '
        'CS_EDT_Key_S_1
        '
        Me.CS_EDT_Key_S_1.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_1.ConfigText = "KEY;S1"
        Me.CS_EDT_Key_S_1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_1.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_1.Linecount = 1
        Me.CS_EDT_Key_S_1.Location = New System.Drawing.Point(210, 110)
        Me.CS_EDT_Key_S_1.LayoutKey = "X=6;Y=7"
        Me.CS_EDT_Key_S_1.Name = "CS_EDT_Key_S_1"
        Me.CS_EDT_Key_S_1.Options = ""
        Me.CS_EDT_Key_S_1.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_1.SourceText = "CS_EDT_Key_S_1"
        Me.CS_EDT_Key_S_1.NominalSize = New System.Drawing.Size(60, 20)
    End Sub

End Class
End Namespace
