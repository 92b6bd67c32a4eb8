Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.CS_UD_Max_Feed_Z.Visible = False
        '
        'CS_LBL_Ports
        '
        Me.CS_LBL_Ports.ConfigText = ""
        Me.CS_LBL_Ports.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Ports.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Ports.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_Ports.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_Ports.Name = "CS_LBL_Ports"
        Me.CS_LBL_Ports.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Ports.SourceText = "CS_LST_Ports"
        Me.CS_LBL_Ports.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Ports.TabIndex = 100
        Me.CS_LBL_Ports.Tag = ""
        Me.CS_LBL_Ports.Text = "USB / COM Anschluss:"
        Me.CS_LBL_Ports.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Ports.Visible = False
        '
        'CS_UD_Max_Feed_Y
        '
        Me.CS_UD_Max_Feed_Y.Auto = False
        Me.CS_UD_Max_Feed_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_Max_Feed_Y.ConfigText = ""
        Me.CS_UD_Max_Feed_Y.Custom_Format = ""
        Me.CS_UD_Max_Feed_Y.DefaultValue = 50.0R
        Me.CS_UD_Max_Feed_Y.Inc = -1.0R
        Me.CS_UD_Max_Feed_Y.Location = New System.Drawing.Point(120, 150)
        Me.CS_UD_Max_Feed_Y.LayoutKey = "X=3;Y=9"
        Me.CS_UD_Max_Feed_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Max_Feed_Y.Max = 1000.0R
        Me.CS_UD_Max_Feed_Y.Min = 1.0R
        Me.CS_UD_Max_Feed_Y.Name = "CS_UD_Max_Feed_Y"
        Me.CS_UD_Max_Feed_Y.Options = ""
        Me.CS_UD_Max_Feed_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_Y.SourceText = "CS_UD_Max_Feed"
        Me.CS_UD_Max_Feed_Y.Stellen = -1
        Me.CS_UD_Max_Feed_Y.Steps = True
        Me.CS_UD_Max_Feed_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_Y.TabIndex = 100
        Me.CS_UD_Max_Feed_Y.TabStop = False
        Me.CS_UD_Max_Feed_Y.Tag = ""
        Me.CS_UD_Max_Feed_Y.Unit = Calleza.Unit2.Feed
        Me.CS_UD_Max_Feed_Y.Visible = False
        '
        'CS_LBL_Pulse_Pause
        '
        Me.CS_LBL_Pulse_Pause.ConfigText = ""
        Me.CS_LBL_Pulse_Pause.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pulse_Pause.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pulse_Pause.Location = New System.Drawing.Point(0, 280)
        Me.CS_LBL_Pulse_Pause.LayoutKey = "X=1;Y=16"
        Me.CS_LBL_Pulse_Pause.Name = "CS_LBL_Pulse_Pause"
        Me.CS_LBL_Pulse_Pause.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pulse_Pause.SourceText = "CS_UD_Pulse_Pause"
        Me.CS_LBL_Pulse_Pause.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pulse_Pause.TabIndex = 100
        Me.CS_LBL_Pulse_Pause.Tag = ""
        Me.CS_LBL_Pulse_Pause.Text = "Schrittimpulspause:"
        Me.CS_LBL_Pulse_Pause.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pulse_Pause.Visible = False
        '
        'CS_UD_Max_Feed_X
        '
        Me.CS_UD_Max_Feed_X.Auto = False
        Me.CS_UD_Max_Feed_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_Max_Feed_X.ConfigText = ""
        Me.CS_UD_Max_Feed_X.Custom_Format = ""
        Me.CS_UD_Max_Feed_X.DefaultValue = 50.0R
        Me.CS_UD_Max_Feed_X.Inc = -1.0R
        Me.CS_UD_Max_Feed_X.Location = New System.Drawing.Point(60, 150)
        Me.CS_UD_Max_Feed_X.LayoutKey = "X=2;Y=9"
        Me.CS_UD_Max_Feed_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Max_Feed_X.Max = 1000.0R
        Me.CS_UD_Max_Feed_X.Min = 1.0R
        Me.CS_UD_Max_Feed_X.Name = "CS_UD_Max_Feed_X"
        Me.CS_UD_Max_Feed_X.Options = ""
        Me.CS_UD_Max_Feed_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_X.SourceText = "CS_UD_Max_Feed"
        Me.CS_UD_Max_Feed_X.Stellen = -1
        Me.CS_UD_Max_Feed_X.Steps = True
        Me.CS_UD_Max_Feed_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_X.TabIndex = 100
        Me.CS_UD_Max_Feed_X.TabStop = False
        Me.CS_UD_Max_Feed_X.Tag = ""
        Me.CS_UD_Max_Feed_X.Unit = Calleza.Unit2.Feed
        Me.CS_UD_Max_Feed_X.Visible = False
        '
        'CS_LBL_Pulse_Length
        '
        Me.CS_LBL_Pulse_Length.ConfigText = ""
        Me.CS_LBL_Pulse_Length.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pulse_Length.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pulse_Length.Location = New System.Drawing.Point(0, 260)
        Me.CS_LBL_Pulse_Length.LayoutKey = "X=1;Y=15"
        Me.CS_LBL_Pulse_Length.Name = "CS_LBL_Pulse_Length"
        Me.CS_LBL_Pulse_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pulse_Length.SourceText = "CS_UD_Pulse_Length"
        Me.CS_LBL_Pulse_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pulse_Length.TabIndex = 100
        Me.CS_LBL_Pulse_Length.Tag = ""
        Me.CS_LBL_Pulse_Length.Text = "Schrittimpulslänge:"
        Me.CS_LBL_Pulse_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pulse_Length.Visible = False
        '
        'CS_UD_Acc_Dist
        '
        Me.CS_UD_Acc_Dist.Auto = False
        Me.CS_UD_Acc_Dist.BackColor = System.Drawing.Color.White
        Me.CS_UD_Acc_Dist.ConfigText = "acceleration distance"
        Me.CS_UD_Acc_Dist.Custom_Format = ""
        Me.CS_UD_Acc_Dist.DefaultValue = 5.0R
        Me.CS_UD_Acc_Dist.Inc = -1.0R
        Me.CS_UD_Acc_Dist.Location = New System.Drawing.Point(60, 220)
        Me.CS_UD_Acc_Dist.LayoutKey = "X=2;Y=13"
        Me.CS_UD_Acc_Dist.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Acc_Dist.Max = 1000.0R
        Me.CS_UD_Acc_Dist.Min = 0.1R
        Me.CS_UD_Acc_Dist.Name = "CS_UD_Acc_Dist"
        Me.CS_UD_Acc_Dist.Options = ""
        Me.CS_UD_Acc_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Acc_Dist.SourceText = "CS_UD_Acc_Dist"
        Me.CS_UD_Acc_Dist.Stellen = -1
        Me.CS_UD_Acc_Dist.Steps = True
        Me.CS_UD_Acc_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Acc_Dist.TabIndex = 100
        Me.CS_UD_Acc_Dist.TabStop = False
        Me.CS_UD_Acc_Dist.Tag = ""
        Me.CS_UD_Acc_Dist.Unit = Calleza.Unit2.Length
        Me.CS_UD_Acc_Dist.Visible = False
        '
        'CS_LBL_Min_F
        '
        Me.CS_LBL_Min_F.ConfigText = ""
        Me.CS_LBL_Min_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Min_F.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Min_F.Location = New System.Drawing.Point(0, 240)
        Me.CS_LBL_Min_F.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_Min_F.Name = "CS_LBL_Min_F"
        Me.CS_LBL_Min_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Min_F.SourceText = "CS_UD_Min_F"
        Me.CS_LBL_Min_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Min_F.TabIndex = 100
        Me.CS_LBL_Min_F.Tag = ""
        Me.CS_LBL_Min_F.Text = "Mindestvorschub:"
        Me.CS_LBL_Min_F.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Min_F.Visible = False
        '
        'CS_LBL_Acc_Dist
        '
        Me.CS_LBL_Acc_Dist.ConfigText = ""
        Me.CS_LBL_Acc_Dist.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Acc_Dist.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Acc_Dist.Location = New System.Drawing.Point(0, 220)
        Me.CS_LBL_Acc_Dist.LayoutKey = "X=1;Y=13"
        Me.CS_LBL_Acc_Dist.Name = "CS_LBL_Acc_Dist"
        Me.CS_LBL_Acc_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Acc_Dist.SourceText = "CS_UD_Acc_Dist"
        Me.CS_LBL_Acc_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Acc_Dist.TabIndex = 100
        Me.CS_LBL_Acc_Dist.Tag = ""
        Me.CS_LBL_Acc_Dist.Text = "Beschleunigungsweg:"
        Me.CS_LBL_Acc_Dist.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Acc_Dist.Visible = False
        '
        'CS_UD_Distance_Rev_X
        '
        Me.CS_UD_Distance_Rev_X.Auto = False
        Me.CS_UD_Distance_Rev_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_Distance_Rev_X.ConfigText = ""
        Me.CS_UD_Distance_Rev_X.Custom_Format = ""
        Me.CS_UD_Distance_Rev_X.DefaultValue = 5.0R
        Me.CS_UD_Distance_Rev_X.Inc = -1.0R
        Me.CS_UD_Distance_Rev_X.Location = New System.Drawing.Point(60, 130)
        Me.CS_UD_Distance_Rev_X.LayoutKey = "X=2;Y=8"
        Me.CS_UD_Distance_Rev_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Distance_Rev_X.Max = 500.0R
        Me.CS_UD_Distance_Rev_X.Min = 0.0001R
        Me.CS_UD_Distance_Rev_X.Name = "CS_UD_Distance_Rev_X"
        Me.CS_UD_Distance_Rev_X.Options = ""
        Me.CS_UD_Distance_Rev_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_X.SourceText = "CS_UD_Distance_Rev"
        Me.CS_UD_Distance_Rev_X.Stellen = -1
        Me.CS_UD_Distance_Rev_X.Steps = True
        Me.CS_UD_Distance_Rev_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_X.TabIndex = 100
        Me.CS_UD_Distance_Rev_X.TabStop = False
        Me.CS_UD_Distance_Rev_X.Tag = ""
        Me.CS_UD_Distance_Rev_X.Unit = Calleza.Unit2.Length
        Me.CS_UD_Distance_Rev_X.Visible = False
        '
        'CT_Status
        '
        Me.CT_Status.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CT_Status.ConfigText = ""
        Me.CT_Status.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CT_Status.Location = New System.Drawing.Point(0, 360)
        Me.CT_Status.LayoutKey = "X=1;Y=21;L=4;FIXED_H"
        Me.CT_Status.Name = "CT_Status"
        Me.CT_Status.Scrollbars = False
        Me.CT_Status.Size = New System.Drawing.Size(240, 100)
        Me.CT_Status.SourceText = ""
        Me.CT_Status.NominalSize = New System.Drawing.Size(240, 120)
        Me.CT_Status.T_Refresh = Nothing
        Me.CT_Status.TabIndex = 100
        Me.CT_Status.TabStop = False
        Me.CT_Status.Tag = ""
        Me.CT_Status.Visible = False
        '
        'CS_UD_Steps_Rev_X
        '
        Me.CS_UD_Steps_Rev_X.Auto = False
        Me.CS_UD_Steps_Rev_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_Steps_Rev_X.ConfigText = ""
        Me.CS_UD_Steps_Rev_X.Custom_Format = ""
        Me.CS_UD_Steps_Rev_X.DefaultValue = 1600.0R
        Me.CS_UD_Steps_Rev_X.Inc = -1.0R
        Me.CS_UD_Steps_Rev_X.Location = New System.Drawing.Point(60, 110)
        Me.CS_UD_Steps_Rev_X.LayoutKey = "X=2;Y=7"
        Me.CS_UD_Steps_Rev_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Steps_Rev_X.Max = 100000.0R
        Me.CS_UD_Steps_Rev_X.Min = 1.0R
        Me.CS_UD_Steps_Rev_X.Name = "CS_UD_Steps_Rev_X"
        Me.CS_UD_Steps_Rev_X.Options = ""
        Me.CS_UD_Steps_Rev_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_X.SourceText = "CS_UD_Steps_Rev"
        Me.CS_UD_Steps_Rev_X.Stellen = -1
        Me.CS_UD_Steps_Rev_X.Steps = True
        Me.CS_UD_Steps_Rev_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_X.TabIndex = 100
        Me.CS_UD_Steps_Rev_X.TabStop = False
        Me.CS_UD_Steps_Rev_X.Tag = ""
        Me.CS_UD_Steps_Rev_X.Unit = Calleza.Unit2.Int
        Me.CS_UD_Steps_Rev_X.Visible = False
        '
        'CS_CHK_Pulse_Invert
        '
        Me.CS_CHK_Pulse_Invert.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Pulse_Invert.ConfigText = ""
        Me.CS_CHK_Pulse_Invert.DefaultChecked = False
        Me.CS_CHK_Pulse_Invert.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Pulse_Invert.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Pulse_Invert.Location = New System.Drawing.Point(0, 300)
        Me.CS_CHK_Pulse_Invert.LayoutKey = "X=1;Y=17;L=2"
        Me.CS_CHK_Pulse_Invert.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Pulse_Invert.Name = "CS_CHK_Pulse_Invert"
        Me.CS_CHK_Pulse_Invert.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Pulse_Invert.SourceText = "CS_CHK_Pulse_Invert"
        Me.CS_CHK_Pulse_Invert.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Pulse_Invert.TabIndex = 100
        Me.CS_CHK_Pulse_Invert.TabStop = False
        Me.CS_CHK_Pulse_Invert.Visible = False
        '
        'CS_BTN_Save
        '
        Me.CS_BTN_Save.PicSpec = ""
        Me.CS_BTN_Save.Align = Calleza.Alignment.C
        Me.CS_BTN_Save.ConfigText = "Save"
        Me.CS_BTN_Save.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Save.Location = New System.Drawing.Point(120, 499)
        Me.CS_BTN_Save.LayoutKey = "X=3;Y=24;L=2"
        Me.CS_BTN_Save.Name = "CS_BTN_Save"
        Me.CS_BTN_Save.Size = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Save.SourceText = "CS_BTN_Save"
        Me.CS_BTN_Save.NominalSize = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Save.TabIndex = 100
        Me.CS_BTN_Save.TabStop = False
        Me.CS_BTN_Save.Tag = ""
        Me.CS_BTN_Save.Visible = False
        '
        'CS_BTN_Open
        '
        Me.CS_BTN_Open.PicSpec = ""
        Me.CS_BTN_Open.Align = Calleza.Alignment.C
        Me.CS_BTN_Open.ConfigText = "Open"
        Me.CS_BTN_Open.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Open.Location = New System.Drawing.Point(0, 499)
        Me.CS_BTN_Open.LayoutKey = "X=1;Y=24;L=2"
        Me.CS_BTN_Open.Name = "CS_BTN_Open"
        Me.CS_BTN_Open.Size = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Open.SourceText = "CS_BTN_Open"
        Me.CS_BTN_Open.NominalSize = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Open.TabIndex = 100
        Me.CS_BTN_Open.TabStop = False
        Me.CS_BTN_Open.Tag = ""
        Me.CS_BTN_Open.Visible = False
        '
        'CS_LST_Ports
        '
        Me.CS_LST_Ports.BackColor = System.Drawing.Color.White
        Me.CS_LST_Ports.ConfigText = "Port"
        Me.CS_LST_Ports.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Ports.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Ports.Items = ""
        Me.CS_LST_Ports.Location = New System.Drawing.Point(60, 40)
        Me.CS_LST_Ports.LayoutKey = "X=2;Y=3;L=3;ALIGN=L"
        Me.CS_LST_Ports.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Ports.Name = "CS_LST_Ports"
        Me.CS_LST_Ports.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Ports.SourceText = "CS_LST_Ports"
        Me.CS_LST_Ports.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Ports.TabIndex = 100
        Me.CS_LST_Ports.TabStop = False
        Me.CS_LST_Ports.Tag = ""
        Me.CS_LST_Ports.Kind = Calleza.ResourceKind.Ports
        Me.CS_LST_Ports.Visible = False
        '
        'CS_UD_Pulse_Pause
        '
        Me.CS_UD_Pulse_Pause.Auto = False
        Me.CS_UD_Pulse_Pause.BackColor = System.Drawing.Color.White
        Me.CS_UD_Pulse_Pause.ConfigText = "pulse pause"
        Me.CS_UD_Pulse_Pause.Custom_Format = ""
        Me.CS_UD_Pulse_Pause.DefaultValue = 0.0R
        Me.CS_UD_Pulse_Pause.Inc = -1.0R
        Me.CS_UD_Pulse_Pause.Location = New System.Drawing.Point(60, 280)
        Me.CS_UD_Pulse_Pause.LayoutKey = "X=2;Y=16"
        Me.CS_UD_Pulse_Pause.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Pulse_Pause.Max = 5.0R
        Me.CS_UD_Pulse_Pause.Min = 0.0R
        Me.CS_UD_Pulse_Pause.Name = "CS_UD_Pulse_Pause"
        Me.CS_UD_Pulse_Pause.Options = ""
        Me.CS_UD_Pulse_Pause.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Pulse_Pause.SourceText = "CS_UD_Pulse_Pause"
        Me.CS_UD_Pulse_Pause.Stellen = -1
        Me.CS_UD_Pulse_Pause.Steps = False
        Me.CS_UD_Pulse_Pause.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Pulse_Pause.TabIndex = 100
        Me.CS_UD_Pulse_Pause.TabStop = False
        Me.CS_UD_Pulse_Pause.Tag = ""
        Me.CS_UD_Pulse_Pause.Unit = Calleza.Unit2.Int
        Me.CS_UD_Pulse_Pause.Visible = False
        '
        'CS_LST_Controller
        '
        Me.CS_LST_Controller.BackColor = System.Drawing.Color.White
        Me.CS_LST_Controller.ConfigText = "Controller"
        Me.CS_LST_Controller.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Controller.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Controller.Items = ""
        Me.CS_LST_Controller.Location = New System.Drawing.Point(60, 20)
        Me.CS_LST_Controller.LayoutKey = "X=2;Y=2;L=3;ALIGN=L"
        Me.CS_LST_Controller.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Controller.Name = "CS_LST_Controller"
        Me.CS_LST_Controller.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Controller.SourceText = "CS_LST_Controller"
        Me.CS_LST_Controller.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Controller.TabIndex = 100
        Me.CS_LST_Controller.TabStop = False
        Me.CS_LST_Controller.Tag = ""
        Me.CS_LST_Controller.Kind = Calleza.ResourceKind.Normal
        Me.CS_LST_Controller.Visible = False
        '
        'CS_UD_Current_Z
        '
        Me.CS_UD_Current_Z.Auto = False
        Me.CS_UD_Current_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_Current_Z.ConfigText = "Current"
        Me.CS_UD_Current_Z.Custom_Format = ""
        Me.CS_UD_Current_Z.DefaultValue = 0.5R
        Me.CS_UD_Current_Z.Inc = -1.0R
        Me.CS_UD_Current_Z.Location = New System.Drawing.Point(180, 90)
        Me.CS_UD_Current_Z.LayoutKey = "X=4;Y=6"
        Me.CS_UD_Current_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Current_Z.Max = 4.0R
        Me.CS_UD_Current_Z.Min = 0.1R
        Me.CS_UD_Current_Z.Name = "CS_UD_Current_Z"
        Me.CS_UD_Current_Z.Options = ""
        Me.CS_UD_Current_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_Z.SourceText = "CS_UD_Current"
        Me.CS_UD_Current_Z.Stellen = -1
        Me.CS_UD_Current_Z.Steps = False
        Me.CS_UD_Current_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_Z.TabIndex = 100
        Me.CS_UD_Current_Z.TabStop = False
        Me.CS_UD_Current_Z.Tag = ""
        Me.CS_UD_Current_Z.Unit = Calleza.Unit2.A
        Me.CS_UD_Current_Z.Visible = False
        '
        'CS_UD_Current_Y
        '
        Me.CS_UD_Current_Y.Auto = False
        Me.CS_UD_Current_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_Current_Y.ConfigText = "Current"
        Me.CS_UD_Current_Y.Custom_Format = ""
        Me.CS_UD_Current_Y.DefaultValue = 0.5R
        Me.CS_UD_Current_Y.Inc = -1.0R
        Me.CS_UD_Current_Y.Location = New System.Drawing.Point(120, 90)
        Me.CS_UD_Current_Y.LayoutKey = "X=3;Y=6"
        Me.CS_UD_Current_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Current_Y.Max = 4.0R
        Me.CS_UD_Current_Y.Min = 0.1R
        Me.CS_UD_Current_Y.Name = "CS_UD_Current_Y"
        Me.CS_UD_Current_Y.Options = ""
        Me.CS_UD_Current_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_Y.SourceText = "CS_UD_Current"
        Me.CS_UD_Current_Y.Stellen = -1
        Me.CS_UD_Current_Y.Steps = False
        Me.CS_UD_Current_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_Y.TabIndex = 100
        Me.CS_UD_Current_Y.TabStop = False
        Me.CS_UD_Current_Y.Tag = ""
        Me.CS_UD_Current_Y.Unit = Calleza.Unit2.A
        Me.CS_UD_Current_Y.Visible = False
        '
        'CS_UD_Current_X
        '
        Me.CS_UD_Current_X.Auto = False
        Me.CS_UD_Current_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_Current_X.ConfigText = "Current"
        Me.CS_UD_Current_X.Custom_Format = ""
        Me.CS_UD_Current_X.DefaultValue = 0.5R
        Me.CS_UD_Current_X.Inc = -1.0R
        Me.CS_UD_Current_X.Location = New System.Drawing.Point(60, 90)
        Me.CS_UD_Current_X.LayoutKey = "X=2;Y=6"
        Me.CS_UD_Current_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Current_X.Max = 4.0R
        Me.CS_UD_Current_X.Min = 0.1R
        Me.CS_UD_Current_X.Name = "CS_UD_Current_X"
        Me.CS_UD_Current_X.Options = ""
        Me.CS_UD_Current_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_X.SourceText = "CS_UD_Current"
        Me.CS_UD_Current_X.Stellen = -1
        Me.CS_UD_Current_X.Steps = False
        Me.CS_UD_Current_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Current_X.TabIndex = 100
        Me.CS_UD_Current_X.TabStop = False
        Me.CS_UD_Current_X.Tag = ""
        Me.CS_UD_Current_X.Unit = Calleza.Unit2.A
        Me.CS_UD_Current_X.Visible = False
        '
        'CS_UD_Steps_Rev_Y
        '
        Me.CS_UD_Steps_Rev_Y.Auto = False
        Me.CS_UD_Steps_Rev_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_Steps_Rev_Y.ConfigText = ""
        Me.CS_UD_Steps_Rev_Y.Custom_Format = ""
        Me.CS_UD_Steps_Rev_Y.DefaultValue = 1600.0R
        Me.CS_UD_Steps_Rev_Y.Inc = -1.0R
        Me.CS_UD_Steps_Rev_Y.Location = New System.Drawing.Point(120, 110)
        Me.CS_UD_Steps_Rev_Y.LayoutKey = "X=3;Y=7"
        Me.CS_UD_Steps_Rev_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Steps_Rev_Y.Max = 100000.0R
        Me.CS_UD_Steps_Rev_Y.Min = 1.0R
        Me.CS_UD_Steps_Rev_Y.Name = "CS_UD_Steps_Rev_Y"
        Me.CS_UD_Steps_Rev_Y.Options = ""
        Me.CS_UD_Steps_Rev_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_Y.SourceText = "CS_UD_Steps_Rev"
        Me.CS_UD_Steps_Rev_Y.Stellen = -1
        Me.CS_UD_Steps_Rev_Y.Steps = True
        Me.CS_UD_Steps_Rev_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_Y.TabIndex = 100
        Me.CS_UD_Steps_Rev_Y.TabStop = False
        Me.CS_UD_Steps_Rev_Y.Tag = ""
        Me.CS_UD_Steps_Rev_Y.Unit = Calleza.Unit2.Int
        Me.CS_UD_Steps_Rev_Y.Visible = False
        '
        'CS_LBL_Current
        '
        Me.CS_LBL_Current.ConfigText = ""
        Me.CS_LBL_Current.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Current.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Current.Location = New System.Drawing.Point(0, 90)
        Me.CS_LBL_Current.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_Current.Name = "CS_LBL_Current"
        Me.CS_LBL_Current.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Current.SourceText = "CS_UD_Current"
        Me.CS_LBL_Current.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Current.TabIndex = 100
        Me.CS_LBL_Current.Tag = ""
        Me.CS_LBL_Current.Text = "Strom:"
        Me.CS_LBL_Current.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Current.Visible = False
        '
        'CS_UD_Distance_Rev_Z
        '
        Me.CS_UD_Distance_Rev_Z.Auto = False
        Me.CS_UD_Distance_Rev_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_Distance_Rev_Z.ConfigText = ""
        Me.CS_UD_Distance_Rev_Z.Custom_Format = ""
        Me.CS_UD_Distance_Rev_Z.DefaultValue = 5.0R
        Me.CS_UD_Distance_Rev_Z.Inc = -1.0R
        Me.CS_UD_Distance_Rev_Z.Location = New System.Drawing.Point(180, 130)
        Me.CS_UD_Distance_Rev_Z.LayoutKey = "X=4;Y=8"
        Me.CS_UD_Distance_Rev_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Distance_Rev_Z.Max = 500.0R
        Me.CS_UD_Distance_Rev_Z.Min = 0.0001R
        Me.CS_UD_Distance_Rev_Z.Name = "CS_UD_Distance_Rev_Z"
        Me.CS_UD_Distance_Rev_Z.Options = ""
        Me.CS_UD_Distance_Rev_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_Z.SourceText = "CS_UD_Distance_Rev"
        Me.CS_UD_Distance_Rev_Z.Stellen = -1
        Me.CS_UD_Distance_Rev_Z.Steps = True
        Me.CS_UD_Distance_Rev_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_Z.TabIndex = 100
        Me.CS_UD_Distance_Rev_Z.TabStop = False
        Me.CS_UD_Distance_Rev_Z.Tag = ""
        Me.CS_UD_Distance_Rev_Z.Unit = Calleza.Unit2.Length
        Me.CS_UD_Distance_Rev_Z.Visible = False
        '
        'CS_UD_Pulse_Length
        '
        Me.CS_UD_Pulse_Length.Auto = True
        Me.CS_UD_Pulse_Length.BackColor = System.Drawing.Color.White
        Me.CS_UD_Pulse_Length.ConfigText = ""
        Me.CS_UD_Pulse_Length.Custom_Format = ""
        Me.CS_UD_Pulse_Length.DefaultValue = 2.0R
        Me.CS_UD_Pulse_Length.Inc = -1.0R
        Me.CS_UD_Pulse_Length.Location = New System.Drawing.Point(60, 260)
        Me.CS_UD_Pulse_Length.LayoutKey = "X=2;Y=15"
        Me.CS_UD_Pulse_Length.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Pulse_Length.Max = 100.0R
        Me.CS_UD_Pulse_Length.Min = 1.0R
        Me.CS_UD_Pulse_Length.Name = "CS_UD_Pulse_Length"
        Me.CS_UD_Pulse_Length.Options = ""
        Me.CS_UD_Pulse_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Pulse_Length.SourceText = "CS_UD_Pulse_Length"
        Me.CS_UD_Pulse_Length.Stellen = -1
        Me.CS_UD_Pulse_Length.Steps = True
        Me.CS_UD_Pulse_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Pulse_Length.TabIndex = 100
        Me.CS_UD_Pulse_Length.TabStop = False
        Me.CS_UD_Pulse_Length.Tag = ""
        Me.CS_UD_Pulse_Length.Unit = Calleza.Unit2.µs
        Me.CS_UD_Pulse_Length.Visible = False
        '
        'CS_UD_Distance_Rev_Y
        '
        Me.CS_UD_Distance_Rev_Y.Auto = False
        Me.CS_UD_Distance_Rev_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_Distance_Rev_Y.ConfigText = ""
        Me.CS_UD_Distance_Rev_Y.Custom_Format = ""
        Me.CS_UD_Distance_Rev_Y.DefaultValue = 5.0R
        Me.CS_UD_Distance_Rev_Y.Inc = -1.0R
        Me.CS_UD_Distance_Rev_Y.Location = New System.Drawing.Point(120, 130)
        Me.CS_UD_Distance_Rev_Y.LayoutKey = "X=3;Y=8"
        Me.CS_UD_Distance_Rev_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Distance_Rev_Y.Max = 500.0R
        Me.CS_UD_Distance_Rev_Y.Min = 0.0001R
        Me.CS_UD_Distance_Rev_Y.Name = "CS_UD_Distance_Rev_Y"
        Me.CS_UD_Distance_Rev_Y.Options = ""
        Me.CS_UD_Distance_Rev_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_Y.SourceText = "CS_UD_Distance_Rev"
        Me.CS_UD_Distance_Rev_Y.Stellen = -1
        Me.CS_UD_Distance_Rev_Y.Steps = True
        Me.CS_UD_Distance_Rev_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Distance_Rev_Y.TabIndex = 100
        Me.CS_UD_Distance_Rev_Y.TabStop = False
        Me.CS_UD_Distance_Rev_Y.Tag = ""
        Me.CS_UD_Distance_Rev_Y.Unit = Calleza.Unit2.Length
        Me.CS_UD_Distance_Rev_Y.Visible = False
        '
        'CS_CHK_ENA_Invert
        '
        Me.CS_CHK_ENA_Invert.BackColor = System.Drawing.Color.White
        Me.CS_CHK_ENA_Invert.ConfigText = ""
        Me.CS_CHK_ENA_Invert.DefaultChecked = False
        Me.CS_CHK_ENA_Invert.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_ENA_Invert.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_ENA_Invert.Location = New System.Drawing.Point(0, 320)
        Me.CS_CHK_ENA_Invert.LayoutKey = "X=1;Y=18;L=2"
        Me.CS_CHK_ENA_Invert.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_ENA_Invert.Name = "CS_CHK_ENA_Invert"
        Me.CS_CHK_ENA_Invert.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ENA_Invert.SourceText = "CS_CHK_ENA_Invert"
        Me.CS_CHK_ENA_Invert.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_ENA_Invert.TabIndex = 100
        Me.CS_CHK_ENA_Invert.TabStop = False
        Me.CS_CHK_ENA_Invert.Visible = False
        '
        'CS_LBL_X_Axis
        '
        Me.CS_LBL_X_Axis.ConfigText = ""
        Me.CS_LBL_X_Axis.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_X_Axis.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_X_Axis.Location = New System.Drawing.Point(60, 70)
        Me.CS_LBL_X_Axis.LayoutKey = "X=2;Y=5"
        Me.CS_LBL_X_Axis.Name = "CS_LBL_X_Axis"
        Me.CS_LBL_X_Axis.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_X_Axis.SourceText = "X_Axis"
        Me.CS_LBL_X_Axis.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_X_Axis.TabIndex = 100
        Me.CS_LBL_X_Axis.Tag = ""
        Me.CS_LBL_X_Axis.Text = "X-Achse:"
        Me.CS_LBL_X_Axis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_X_Axis.Visible = False
        '
        'CS_BTN_Restore
        '
        Me.CS_BTN_Restore.PicSpec = ""
        Me.CS_BTN_Restore.Align = Calleza.Alignment.C
        Me.CS_BTN_Restore.ConfigText = "Restore"
        Me.CS_BTN_Restore.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Restore.Location = New System.Drawing.Point(120, 460)
        Me.CS_BTN_Restore.LayoutKey = "X=3;Y=22;L=2"
        Me.CS_BTN_Restore.Name = "CS_BTN_Restore"
        Me.CS_BTN_Restore.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_Restore.SourceText = "CS_BTN_Restore"
        Me.CS_BTN_Restore.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_Restore.TabIndex = 100
        Me.CS_BTN_Restore.TabStop = False
        Me.CS_BTN_Restore.Tag = ""
        Me.CS_BTN_Restore.Visible = False
        '
        'CS_LBL_Y_Axis
        '
        Me.CS_LBL_Y_Axis.ConfigText = ""
        Me.CS_LBL_Y_Axis.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Y_Axis.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Y_Axis.Location = New System.Drawing.Point(120, 70)
        Me.CS_LBL_Y_Axis.LayoutKey = "X=3;Y=5"
        Me.CS_LBL_Y_Axis.Name = "CS_LBL_Y_Axis"
        Me.CS_LBL_Y_Axis.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Y_Axis.SourceText = "Y_Axis"
        Me.CS_LBL_Y_Axis.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Y_Axis.TabIndex = 100
        Me.CS_LBL_Y_Axis.Tag = ""
        Me.CS_LBL_Y_Axis.Text = "Y-Achse:"
        Me.CS_LBL_Y_Axis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_Y_Axis.Visible = False
        '
        'CS_LBL_Invert
        '
        Me.CS_LBL_Invert.ConfigText = ""
        Me.CS_LBL_Invert.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Invert.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Invert.Location = New System.Drawing.Point(0, 190)
        Me.CS_LBL_Invert.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_Invert.Name = "CS_LBL_Invert"
        Me.CS_LBL_Invert.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Invert.SourceText = "CS_CHK_Invert"
        Me.CS_LBL_Invert.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Invert.TabIndex = 100
        Me.CS_LBL_Invert.Tag = ""
        Me.CS_LBL_Invert.Text = "Richtung umkehren:"
        Me.CS_LBL_Invert.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Invert.Visible = False
        '
        'CS_UD_Steps_Rev_Z
        '
        Me.CS_UD_Steps_Rev_Z.Auto = False
        Me.CS_UD_Steps_Rev_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_Steps_Rev_Z.ConfigText = ""
        Me.CS_UD_Steps_Rev_Z.Custom_Format = ""
        Me.CS_UD_Steps_Rev_Z.DefaultValue = 1600.0R
        Me.CS_UD_Steps_Rev_Z.Inc = -1.0R
        Me.CS_UD_Steps_Rev_Z.Location = New System.Drawing.Point(180, 110)
        Me.CS_UD_Steps_Rev_Z.LayoutKey = "X=4;Y=7"
        Me.CS_UD_Steps_Rev_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Steps_Rev_Z.Max = 100000.0R
        Me.CS_UD_Steps_Rev_Z.Min = 1.0R
        Me.CS_UD_Steps_Rev_Z.Name = "CS_UD_Steps_Rev_Z"
        Me.CS_UD_Steps_Rev_Z.Options = ""
        Me.CS_UD_Steps_Rev_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_Z.SourceText = "CS_UD_Steps_Rev"
        Me.CS_UD_Steps_Rev_Z.Stellen = -1
        Me.CS_UD_Steps_Rev_Z.Steps = True
        Me.CS_UD_Steps_Rev_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Steps_Rev_Z.TabIndex = 100
        Me.CS_UD_Steps_Rev_Z.TabStop = False
        Me.CS_UD_Steps_Rev_Z.Tag = ""
        Me.CS_UD_Steps_Rev_Z.Unit = Calleza.Unit2.Int
        Me.CS_UD_Steps_Rev_Z.Visible = False
        '
        'CS_LBL_Inertia
        '
        Me.CS_LBL_Inertia.ConfigText = ""
        Me.CS_LBL_Inertia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Inertia.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Inertia.Location = New System.Drawing.Point(0, 170)
        Me.CS_LBL_Inertia.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_Inertia.Name = "CS_LBL_Inertia"
        Me.CS_LBL_Inertia.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Inertia.SourceText = "CS_UD_Inertia"
        Me.CS_LBL_Inertia.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Inertia.TabIndex = 100
        Me.CS_LBL_Inertia.Tag = ""
        Me.CS_LBL_Inertia.Text = "Trägheit:"
        Me.CS_LBL_Inertia.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Inertia.Visible = False
        '
        'CS_UD_Inertia_Z
        '
        Me.CS_UD_Inertia_Z.Auto = False
        Me.CS_UD_Inertia_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_Inertia_Z.ConfigText = ""
        Me.CS_UD_Inertia_Z.Custom_Format = ""
        Me.CS_UD_Inertia_Z.DefaultValue = 85.0R
        Me.CS_UD_Inertia_Z.Inc = -1.0R
        Me.CS_UD_Inertia_Z.Location = New System.Drawing.Point(180, 169)
        Me.CS_UD_Inertia_Z.LayoutKey = "X=4;Y=10"
        Me.CS_UD_Inertia_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Inertia_Z.Max = 99.0R
        Me.CS_UD_Inertia_Z.Min = 1.0R
        Me.CS_UD_Inertia_Z.Name = "CS_UD_Inertia_Z"
        Me.CS_UD_Inertia_Z.Options = ""
        Me.CS_UD_Inertia_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_Z.SourceText = "CS_UD_Inertia"
        Me.CS_UD_Inertia_Z.Stellen = -1
        Me.CS_UD_Inertia_Z.Steps = True
        Me.CS_UD_Inertia_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_Z.TabIndex = 100
        Me.CS_UD_Inertia_Z.TabStop = False
        Me.CS_UD_Inertia_Z.Tag = ""
        Me.CS_UD_Inertia_Z.Unit = Calleza.Unit2.Prozent
        Me.CS_UD_Inertia_Z.Visible = False
        '
        'CS_LBL_Max_Feed
        '
        Me.CS_LBL_Max_Feed.ConfigText = ""
        Me.CS_LBL_Max_Feed.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Max_Feed.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Max_Feed.Location = New System.Drawing.Point(0, 150)
        Me.CS_LBL_Max_Feed.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_Max_Feed.Name = "CS_LBL_Max_Feed"
        Me.CS_LBL_Max_Feed.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Max_Feed.SourceText = "CS_UD_Max_Feed"
        Me.CS_LBL_Max_Feed.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Max_Feed.TabIndex = 100
        Me.CS_LBL_Max_Feed.Tag = ""
        Me.CS_LBL_Max_Feed.Text = "Maximalvorschub:"
        Me.CS_LBL_Max_Feed.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Max_Feed.Visible = False
        '
        'CS_CHK_Invert_X
        '
        Me.CS_CHK_Invert_X.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Invert_X.ConfigText = ""
        Me.CS_CHK_Invert_X.DefaultChecked = False
        Me.CS_CHK_Invert_X.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Invert_X.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Invert_X.Location = New System.Drawing.Point(60, 190)
        Me.CS_CHK_Invert_X.LayoutKey = "X=2;Y=11;No_Text;ALIGN=C"
        Me.CS_CHK_Invert_X.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Invert_X.Name = "CS_CHK_Invert_X"
        Me.CS_CHK_Invert_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_X.SourceText = "CS_CHK_Invert"
        Me.CS_CHK_Invert_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_X.TabIndex = 100
        Me.CS_CHK_Invert_X.TabStop = False
        Me.CS_CHK_Invert_X.Visible = False
        '
        'CS_LBL_Distance_Rev
        '
        Me.CS_LBL_Distance_Rev.ConfigText = ""
        Me.CS_LBL_Distance_Rev.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Distance_Rev.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Distance_Rev.Location = New System.Drawing.Point(0, 130)
        Me.CS_LBL_Distance_Rev.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_Distance_Rev.Name = "CS_LBL_Distance_Rev"
        Me.CS_LBL_Distance_Rev.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Distance_Rev.SourceText = "CS_UD_Distance_Rev"
        Me.CS_LBL_Distance_Rev.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Distance_Rev.TabIndex = 100
        Me.CS_LBL_Distance_Rev.Tag = ""
        Me.CS_LBL_Distance_Rev.Text = "Weg je Umdrehung:"
        Me.CS_LBL_Distance_Rev.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Distance_Rev.Visible = False
        '
        'CS_UD_Inertia_Y
        '
        Me.CS_UD_Inertia_Y.Auto = False
        Me.CS_UD_Inertia_Y.BackColor = System.Drawing.Color.White
        Me.CS_UD_Inertia_Y.ConfigText = ""
        Me.CS_UD_Inertia_Y.Custom_Format = ""
        Me.CS_UD_Inertia_Y.DefaultValue = 85.0R
        Me.CS_UD_Inertia_Y.Inc = -1.0R
        Me.CS_UD_Inertia_Y.Location = New System.Drawing.Point(120, 170)
        Me.CS_UD_Inertia_Y.LayoutKey = "X=3;Y=10"
        Me.CS_UD_Inertia_Y.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Inertia_Y.Max = 99.0R
        Me.CS_UD_Inertia_Y.Min = 1.0R
        Me.CS_UD_Inertia_Y.Name = "CS_UD_Inertia_Y"
        Me.CS_UD_Inertia_Y.Options = ""
        Me.CS_UD_Inertia_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_Y.SourceText = "CS_UD_Inertia"
        Me.CS_UD_Inertia_Y.Stellen = -1
        Me.CS_UD_Inertia_Y.Steps = True
        Me.CS_UD_Inertia_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_Y.TabIndex = 100
        Me.CS_UD_Inertia_Y.TabStop = False
        Me.CS_UD_Inertia_Y.Tag = ""
        Me.CS_UD_Inertia_Y.Unit = Calleza.Unit2.Prozent
        Me.CS_UD_Inertia_Y.Visible = False
        '
        'CS_LBL_Steps_Rev
        '
        Me.CS_LBL_Steps_Rev.ConfigText = ""
        Me.CS_LBL_Steps_Rev.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Steps_Rev.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Steps_Rev.Location = New System.Drawing.Point(0, 110)
        Me.CS_LBL_Steps_Rev.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_Steps_Rev.Name = "CS_LBL_Steps_Rev"
        Me.CS_LBL_Steps_Rev.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Steps_Rev.SourceText = "CS_UD_Steps_Rev"
        Me.CS_LBL_Steps_Rev.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Steps_Rev.TabIndex = 100
        Me.CS_LBL_Steps_Rev.Tag = ""
        Me.CS_LBL_Steps_Rev.Text = "Schritte je Umdrehung:"
        Me.CS_LBL_Steps_Rev.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Steps_Rev.Visible = False
        '
        'CS_CHK_Invert_Y
        '
        Me.CS_CHK_Invert_Y.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Invert_Y.ConfigText = ""
        Me.CS_CHK_Invert_Y.DefaultChecked = False
        Me.CS_CHK_Invert_Y.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Invert_Y.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Invert_Y.Location = New System.Drawing.Point(120, 190)
        Me.CS_CHK_Invert_Y.LayoutKey = "X=3;Y=11;No_Text;ALIGN=C"
        Me.CS_CHK_Invert_Y.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Invert_Y.Name = "CS_CHK_Invert_Y"
        Me.CS_CHK_Invert_Y.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_Y.SourceText = "CS_CHK_Invert"
        Me.CS_CHK_Invert_Y.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_Y.TabIndex = 100
        Me.CS_CHK_Invert_Y.TabStop = False
        Me.CS_CHK_Invert_Y.Visible = False
        '
        'CS_LBL_Z_Axis
        '
        Me.CS_LBL_Z_Axis.ConfigText = ""
        Me.CS_LBL_Z_Axis.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Z_Axis.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Z_Axis.Location = New System.Drawing.Point(180, 70)
        Me.CS_LBL_Z_Axis.LayoutKey = "X=4;Y=5"
        Me.CS_LBL_Z_Axis.Name = "CS_LBL_Z_Axis"
        Me.CS_LBL_Z_Axis.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Z_Axis.SourceText = "Z_Axis"
        Me.CS_LBL_Z_Axis.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Z_Axis.TabIndex = 100
        Me.CS_LBL_Z_Axis.Tag = ""
        Me.CS_LBL_Z_Axis.Text = "Z-Achse:"
        Me.CS_LBL_Z_Axis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_Z_Axis.Visible = False
        '
        'CS_UD_Inertia_X
        '
        Me.CS_UD_Inertia_X.Auto = False
        Me.CS_UD_Inertia_X.BackColor = System.Drawing.Color.White
        Me.CS_UD_Inertia_X.ConfigText = ""
        Me.CS_UD_Inertia_X.Custom_Format = ""
        Me.CS_UD_Inertia_X.DefaultValue = 85.0R
        Me.CS_UD_Inertia_X.Inc = -1.0R
        Me.CS_UD_Inertia_X.Location = New System.Drawing.Point(60, 170)
        Me.CS_UD_Inertia_X.LayoutKey = "X=2;Y=10"
        Me.CS_UD_Inertia_X.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Inertia_X.Max = 99.0R
        Me.CS_UD_Inertia_X.Min = 1.0R
        Me.CS_UD_Inertia_X.Name = "CS_UD_Inertia_X"
        Me.CS_UD_Inertia_X.Options = ""
        Me.CS_UD_Inertia_X.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_X.SourceText = "CS_UD_Inertia"
        Me.CS_UD_Inertia_X.Stellen = -1
        Me.CS_UD_Inertia_X.Steps = True
        Me.CS_UD_Inertia_X.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Inertia_X.TabIndex = 100
        Me.CS_UD_Inertia_X.TabStop = False
        Me.CS_UD_Inertia_X.Tag = ""
        Me.CS_UD_Inertia_X.Unit = Calleza.Unit2.Prozent
        Me.CS_UD_Inertia_X.Visible = False
        '
        'CS_CHK_Invert_Z
        '
        Me.CS_CHK_Invert_Z.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Invert_Z.ConfigText = ""
        Me.CS_CHK_Invert_Z.DefaultChecked = False
        Me.CS_CHK_Invert_Z.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Invert_Z.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Invert_Z.Location = New System.Drawing.Point(180, 190)
        Me.CS_CHK_Invert_Z.LayoutKey = "X=4;Y=11;No_Text;ALIGN=C"
        Me.CS_CHK_Invert_Z.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Invert_Z.Name = "CS_CHK_Invert_Z"
        Me.CS_CHK_Invert_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_Z.SourceText = "CS_CHK_Invert"
        Me.CS_CHK_Invert_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Invert_Z.TabIndex = 100
        Me.CS_CHK_Invert_Z.TabStop = False
        Me.CS_CHK_Invert_Z.Visible = False
        '
        'CS_pnl_LPT
        '
        Me.CS_pnl_LPT.BackColor = System.Drawing.Color.White
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_17)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_16)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_14)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_9)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_8)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_7)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_6)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_5)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_4)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_3)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_2)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LBL_Pin_1)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_17)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_16)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_14)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_9)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_8)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_7)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_6)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_5)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_4)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_3)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_2)
        Me.CS_pnl_LPT.Controls.Add(Me.CS_LST_Pin_1)
        Me.CS_pnl_LPT.Location = New System.Drawing.Point(568, 128)
        Me.CS_pnl_LPT.LayoutKey = "X=6;Y=1;H=19"
        Me.CS_pnl_LPT.Name = "CS_pnl_LPT"
        Me.CS_pnl_LPT.Size = New System.Drawing.Size(244, 123)
        Me.CS_pnl_LPT.TabIndex = 100
        Me.CS_pnl_LPT.Visible = False
        '
        'CS_LBL_Pin_17
        '
        Me.CS_LBL_Pin_17.ConfigText = ""
        Me.CS_LBL_Pin_17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_17.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_17.Location = New System.Drawing.Point(120, 100)
        Me.CS_LBL_Pin_17.LayoutKey = "X=4;Y=6"
        Me.CS_LBL_Pin_17.Name = "CS_LBL_Pin_17"
        Me.CS_LBL_Pin_17.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_17.SourceText = "CS_LST_Pin_17"
        Me.CS_LBL_Pin_17.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_17.TabIndex = 100
        Me.CS_LBL_Pin_17.Tag = ""
        Me.CS_LBL_Pin_17.Text = "Pin 17:"
        Me.CS_LBL_Pin_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_17.Visible = False
        '
        'CS_LBL_Pin_16
        '
        Me.CS_LBL_Pin_16.ConfigText = ""
        Me.CS_LBL_Pin_16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_16.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_16.Location = New System.Drawing.Point(120, 80)
        Me.CS_LBL_Pin_16.LayoutKey = "X=4;Y=5"
        Me.CS_LBL_Pin_16.Name = "CS_LBL_Pin_16"
        Me.CS_LBL_Pin_16.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_16.SourceText = "CS_LST_Pin_16"
        Me.CS_LBL_Pin_16.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_16.TabIndex = 100
        Me.CS_LBL_Pin_16.Tag = ""
        Me.CS_LBL_Pin_16.Text = "Pin 16:"
        Me.CS_LBL_Pin_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_16.Visible = False
        '
        'CS_LBL_Pin_14
        '
        Me.CS_LBL_Pin_14.ConfigText = ""
        Me.CS_LBL_Pin_14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_14.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_14.Location = New System.Drawing.Point(120, 60)
        Me.CS_LBL_Pin_14.LayoutKey = "X=4;Y=4"
        Me.CS_LBL_Pin_14.Name = "CS_LBL_Pin_14"
        Me.CS_LBL_Pin_14.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_14.SourceText = "CS_LST_Pin_14"
        Me.CS_LBL_Pin_14.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_14.TabIndex = 100
        Me.CS_LBL_Pin_14.Tag = ""
        Me.CS_LBL_Pin_14.Text = "Pin 14:"
        Me.CS_LBL_Pin_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_14.Visible = False
        '
        'CS_LBL_Pin_9
        '
        Me.CS_LBL_Pin_9.ConfigText = ""
        Me.CS_LBL_Pin_9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_9.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_9.Location = New System.Drawing.Point(120, 40)
        Me.CS_LBL_Pin_9.LayoutKey = "X=4;Y=3"
        Me.CS_LBL_Pin_9.Name = "CS_LBL_Pin_9"
        Me.CS_LBL_Pin_9.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_9.SourceText = "CS_LST_Pin_9"
        Me.CS_LBL_Pin_9.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_9.TabIndex = 100
        Me.CS_LBL_Pin_9.Tag = ""
        Me.CS_LBL_Pin_9.Text = "Pin 9:"
        Me.CS_LBL_Pin_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_9.Visible = False
        '
        'CS_LBL_Pin_8
        '
        Me.CS_LBL_Pin_8.ConfigText = ""
        Me.CS_LBL_Pin_8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_8.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_8.Location = New System.Drawing.Point(120, 20)
        Me.CS_LBL_Pin_8.LayoutKey = "X=4;Y=2"
        Me.CS_LBL_Pin_8.Name = "CS_LBL_Pin_8"
        Me.CS_LBL_Pin_8.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_8.SourceText = "CS_LST_Pin_8"
        Me.CS_LBL_Pin_8.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_8.TabIndex = 100
        Me.CS_LBL_Pin_8.Tag = ""
        Me.CS_LBL_Pin_8.Text = "Pin 8:"
        Me.CS_LBL_Pin_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_8.Visible = False
        '
        'CS_LBL_Pin_7
        '
        Me.CS_LBL_Pin_7.ConfigText = ""
        Me.CS_LBL_Pin_7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_7.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_7.Location = New System.Drawing.Point(120, 0)
        Me.CS_LBL_Pin_7.LayoutKey = "X=4;Y=1"
        Me.CS_LBL_Pin_7.Name = "CS_LBL_Pin_7"
        Me.CS_LBL_Pin_7.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_7.SourceText = "CS_LST_Pin_7"
        Me.CS_LBL_Pin_7.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_7.TabIndex = 100
        Me.CS_LBL_Pin_7.Tag = ""
        Me.CS_LBL_Pin_7.Text = "Pin 7:"
        Me.CS_LBL_Pin_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_7.Visible = False
        '
        'CS_LBL_Pin_6
        '
        Me.CS_LBL_Pin_6.ConfigText = ""
        Me.CS_LBL_Pin_6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_6.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_6.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_Pin_6.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_Pin_6.Name = "CS_LBL_Pin_6"
        Me.CS_LBL_Pin_6.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_6.SourceText = "CS_LST_Pin_6"
        Me.CS_LBL_Pin_6.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_6.TabIndex = 100
        Me.CS_LBL_Pin_6.Tag = ""
        Me.CS_LBL_Pin_6.Text = "Pin 6:"
        Me.CS_LBL_Pin_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_6.Visible = False
        '
        'CS_LBL_Pin_5
        '
        Me.CS_LBL_Pin_5.ConfigText = ""
        Me.CS_LBL_Pin_5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Pin_5.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Pin_5.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_Pin_5.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_Pin_5.Name = "CS_LBL_Pin_5"
        Me.CS_LBL_Pin_5.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_5.SourceText = "CS_LST_Pin_5"
        Me.CS_LBL_Pin_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Pin_5.TabIndex = 100
        Me.CS_LBL_Pin_5.Tag = ""
        Me.CS_LBL_Pin_5.Text = "Pin 5:"
        Me.CS_LBL_Pin_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Pin_5.Visible = False
        '
    End Sub

End Class
End Namespace
