Namespace Calleza
Partial Class CncSettingsDialog
    Inherits Calleza.DialogForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()

        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Out_Cover)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LST_TLS_Out_Cover)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Height)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_F)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_LBL_TLS_Back_Off)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_F)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_Back_Off)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_BTN_TLS_Pos)
        Me.CS_PNL_TLS.Controls.Add(Me.CS_UD_TLS_Height)
        Me.CS_PNL_TLS.Location = New System.Drawing.Point(1288, 1063)
        Me.CS_PNL_TLS.LayoutKey = ""
        Me.CS_PNL_TLS.Name = "CS_PNL_TLS"
        Me.CS_PNL_TLS.Size = New System.Drawing.Size(120, 264)
        Me.CS_PNL_TLS.TabIndex = 100
        Me.CS_PNL_TLS.Visible = False
        '
        'CS_LBL_TLS_Active
        '
        Me.CS_LBL_TLS_Active.ConfigText = ""
        Me.CS_LBL_TLS_Active.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Active.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Active.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_TLS_Active.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_TLS_Active.Name = "CS_LBL_TLS_Active"
        Me.CS_LBL_TLS_Active.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Active.SourceText = "CS_LST_TLS_Active"
        Me.CS_LBL_TLS_Active.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Active.TabIndex = 100
        Me.CS_LBL_TLS_Active.Tag = ""
        Me.CS_LBL_TLS_Active.Text = "Sensor aktiv:"
        Me.CS_LBL_TLS_Active.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Active.Visible = False
        '
        'CS_LST_TLS_Active
        '
        Me.CS_LST_TLS_Active.BackColor = System.Drawing.Color.White
        Me.CS_LST_TLS_Active.ConfigText = ""
        Me.CS_LST_TLS_Active.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_TLS_Active.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_TLS_Active.Items = "TLS_Active_Always;TLS_Active_Manual;TLS_Active_Measurement"
        Me.CS_LST_TLS_Active.Location = New System.Drawing.Point(60, 20)
        Me.CS_LST_TLS_Active.LayoutKey = "X=2;Y=2"
        Me.CS_LST_TLS_Active.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_TLS_Active.Name = "CS_LST_TLS_Active"
        Me.CS_LST_TLS_Active.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Active.SourceText = "CS_LST_TLS_Active"
        Me.CS_LST_TLS_Active.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Active.TabIndex = 100
        Me.CS_LST_TLS_Active.Tag = ""
        Me.CS_LST_TLS_Active.Kind = Calleza.ResourceKind.Presets
        Me.CS_LST_TLS_Active.Visible = False
        '
        'CS_LBL_TLS_Remeasure_Tolerance
        '
        Me.CS_LBL_TLS_Remeasure_Tolerance.ConfigText = ""
        Me.CS_LBL_TLS_Remeasure_Tolerance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Remeasure_Tolerance.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Remeasure_Tolerance.Location = New System.Drawing.Point(0, 200)
        Me.CS_LBL_TLS_Remeasure_Tolerance.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_TLS_Remeasure_Tolerance.Name = "CS_LBL_TLS_Remeasure_Tolerance"
        Me.CS_LBL_TLS_Remeasure_Tolerance.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Tolerance.SourceText = "CS_UD_TLS_Remeasure_Tolerance"
        Me.CS_LBL_TLS_Remeasure_Tolerance.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Tolerance.TabIndex = 100
        Me.CS_LBL_TLS_Remeasure_Tolerance.Tag = ""
        Me.CS_LBL_TLS_Remeasure_Tolerance.Text = "Nachmesstoleranz:"
        Me.CS_LBL_TLS_Remeasure_Tolerance.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Remeasure_Tolerance.Visible = False
        '
        'CS_UD_TLS_Remeasure_Tolerance
        '
        Me.CS_UD_TLS_Remeasure_Tolerance.Auto = False
        Me.CS_UD_TLS_Remeasure_Tolerance.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_Remeasure_Tolerance.ConfigText = ""
        Me.CS_UD_TLS_Remeasure_Tolerance.Custom_Format = ""
        Me.CS_UD_TLS_Remeasure_Tolerance.DefaultValue = 0.0R
        Me.CS_UD_TLS_Remeasure_Tolerance.Inc = -1.0R
        Me.CS_UD_TLS_Remeasure_Tolerance.Location = New System.Drawing.Point(60, 200)
        Me.CS_UD_TLS_Remeasure_Tolerance.LayoutKey = "X=2;Y=10"
        Me.CS_UD_TLS_Remeasure_Tolerance.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_Remeasure_Tolerance.Max = 1000.0R
        Me.CS_UD_TLS_Remeasure_Tolerance.Min = -1000.0R
        Me.CS_UD_TLS_Remeasure_Tolerance.Name = "CS_UD_TLS_Remeasure_Tolerance"
        Me.CS_UD_TLS_Remeasure_Tolerance.Options = ""
        Me.CS_UD_TLS_Remeasure_Tolerance.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Remeasure_Tolerance.SourceText = "CS_UD_TLS_Remeasure_Tolerance"
        Me.CS_UD_TLS_Remeasure_Tolerance.Stellen = -1
        Me.CS_UD_TLS_Remeasure_Tolerance.Steps = True
        Me.CS_UD_TLS_Remeasure_Tolerance.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Remeasure_Tolerance.TabIndex = 100
        Me.CS_UD_TLS_Remeasure_Tolerance.Tag = ""
        Me.CS_UD_TLS_Remeasure_Tolerance.Unit = Calleza.Unit2.Length
        Me.CS_UD_TLS_Remeasure_Tolerance.Visible = False
        '
        'CS_LBL_TLS_Remeasure_Height
        '
        Me.CS_LBL_TLS_Remeasure_Height.ConfigText = ""
        Me.CS_LBL_TLS_Remeasure_Height.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Remeasure_Height.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Remeasure_Height.Location = New System.Drawing.Point(0, 180)
        Me.CS_LBL_TLS_Remeasure_Height.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_TLS_Remeasure_Height.Name = "CS_LBL_TLS_Remeasure_Height"
        Me.CS_LBL_TLS_Remeasure_Height.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Height.SourceText = "CS_UD_TLS_Remeasure_Height"
        Me.CS_LBL_TLS_Remeasure_Height.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Height.TabIndex = 100
        Me.CS_LBL_TLS_Remeasure_Height.Tag = ""
        Me.CS_LBL_TLS_Remeasure_Height.Text = "Nachmesshöhe:"
        Me.CS_LBL_TLS_Remeasure_Height.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Remeasure_Height.Visible = False
        '
        'CS_UD_TLS_Remeasure_Height
        '
        Me.CS_UD_TLS_Remeasure_Height.Auto = False
        Me.CS_UD_TLS_Remeasure_Height.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_Remeasure_Height.ConfigText = ""
        Me.CS_UD_TLS_Remeasure_Height.Custom_Format = ""
        Me.CS_UD_TLS_Remeasure_Height.DefaultValue = 0.0R
        Me.CS_UD_TLS_Remeasure_Height.Inc = -1.0R
        Me.CS_UD_TLS_Remeasure_Height.Location = New System.Drawing.Point(60, 180)
        Me.CS_UD_TLS_Remeasure_Height.LayoutKey = "X=2;Y=9"
        Me.CS_UD_TLS_Remeasure_Height.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_Remeasure_Height.Max = 1000.0R
        Me.CS_UD_TLS_Remeasure_Height.Min = -1000.0R
        Me.CS_UD_TLS_Remeasure_Height.Name = "CS_UD_TLS_Remeasure_Height"
        Me.CS_UD_TLS_Remeasure_Height.Options = ""
        Me.CS_UD_TLS_Remeasure_Height.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Remeasure_Height.SourceText = "CS_UD_TLS_Remeasure_Height"
        Me.CS_UD_TLS_Remeasure_Height.Stellen = -1
        Me.CS_UD_TLS_Remeasure_Height.Steps = True
        Me.CS_UD_TLS_Remeasure_Height.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Remeasure_Height.TabIndex = 100
        Me.CS_UD_TLS_Remeasure_Height.Tag = ""
        Me.CS_UD_TLS_Remeasure_Height.Unit = Calleza.Unit2.Length
        Me.CS_UD_TLS_Remeasure_Height.Visible = False
        '
        'CS_LBL_TLS_Remeasure_Freqency
        '
        Me.CS_LBL_TLS_Remeasure_Freqency.ConfigText = ""
        Me.CS_LBL_TLS_Remeasure_Freqency.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Remeasure_Freqency.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Remeasure_Freqency.Location = New System.Drawing.Point(0, 160)
        Me.CS_LBL_TLS_Remeasure_Freqency.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_TLS_Remeasure_Freqency.Name = "CS_LBL_TLS_Remeasure_Freqency"
        Me.CS_LBL_TLS_Remeasure_Freqency.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Freqency.SourceText = "CS_LST_TLS_Remeasure_Freqency"
        Me.CS_LBL_TLS_Remeasure_Freqency.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Remeasure_Freqency.TabIndex = 100
        Me.CS_LBL_TLS_Remeasure_Freqency.Tag = ""
        Me.CS_LBL_TLS_Remeasure_Freqency.Text = "Nachmesshäufigkeit:"
        Me.CS_LBL_TLS_Remeasure_Freqency.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Remeasure_Freqency.Visible = False
        '
        'CS_LST_TLS_Remeasure_Freqency
        '
        Me.CS_LST_TLS_Remeasure_Freqency.BackColor = System.Drawing.Color.White
        Me.CS_LST_TLS_Remeasure_Freqency.ConfigText = ""
        Me.CS_LST_TLS_Remeasure_Freqency.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_TLS_Remeasure_Freqency.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_TLS_Remeasure_Freqency.Items = "TLS_Never;TLS_Session;TLS_Prog;TLS_Always"
        Me.CS_LST_TLS_Remeasure_Freqency.Location = New System.Drawing.Point(60, 160)
        Me.CS_LST_TLS_Remeasure_Freqency.LayoutKey = "X=2;Y=8"
        Me.CS_LST_TLS_Remeasure_Freqency.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_TLS_Remeasure_Freqency.Name = "CS_LST_TLS_Remeasure_Freqency"
        Me.CS_LST_TLS_Remeasure_Freqency.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Remeasure_Freqency.SourceText = "CS_LST_TLS_Remeasure_Freqency"
        Me.CS_LST_TLS_Remeasure_Freqency.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Remeasure_Freqency.TabIndex = 100
        Me.CS_LST_TLS_Remeasure_Freqency.TabStop = False
        Me.CS_LST_TLS_Remeasure_Freqency.Tag = ""
        Me.CS_LST_TLS_Remeasure_Freqency.Kind = Calleza.ResourceKind.Presets
        Me.CS_LST_TLS_Remeasure_Freqency.Visible = False
        '
        'CS_UD_TLS_Z_Approach
        '
        Me.CS_UD_TLS_Z_Approach.Auto = True
        Me.CS_UD_TLS_Z_Approach.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_Z_Approach.ConfigText = ""
        Me.CS_UD_TLS_Z_Approach.Custom_Format = ""
        Me.CS_UD_TLS_Z_Approach.DefaultValue = 0.0R
        Me.CS_UD_TLS_Z_Approach.Inc = -1.0R
        Me.CS_UD_TLS_Z_Approach.Location = New System.Drawing.Point(60, 140)
        Me.CS_UD_TLS_Z_Approach.LayoutKey = "X=2;Y=7"
        Me.CS_UD_TLS_Z_Approach.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_Z_Approach.Max = 10000.0R
        Me.CS_UD_TLS_Z_Approach.Min = 0.0R
        Me.CS_UD_TLS_Z_Approach.Name = "CS_UD_TLS_Z_Approach"
        Me.CS_UD_TLS_Z_Approach.Options = ""
        Me.CS_UD_TLS_Z_Approach.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Z_Approach.SourceText = "CS_UD_TLS_Z_Approach"
        Me.CS_UD_TLS_Z_Approach.Stellen = -1
        Me.CS_UD_TLS_Z_Approach.Steps = False
        Me.CS_UD_TLS_Z_Approach.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Z_Approach.TabIndex = 100
        Me.CS_UD_TLS_Z_Approach.Tag = ""
        Me.CS_UD_TLS_Z_Approach.Unit = Calleza.Unit2.Length
        Me.CS_UD_TLS_Z_Approach.Visible = False
        '
        'CS_LBL_TLS_Z_Approach
        '
        Me.CS_LBL_TLS_Z_Approach.ConfigText = ""
        Me.CS_LBL_TLS_Z_Approach.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Z_Approach.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Z_Approach.Location = New System.Drawing.Point(0, 140)
        Me.CS_LBL_TLS_Z_Approach.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_TLS_Z_Approach.Name = "CS_LBL_TLS_Z_Approach"
        Me.CS_LBL_TLS_Z_Approach.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Z_Approach.SourceText = "CS_UD_TLS_Z_Approach"
        Me.CS_LBL_TLS_Z_Approach.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_TLS_Z_Approach.TabIndex = 100
        Me.CS_LBL_TLS_Z_Approach.Tag = ""
        Me.CS_LBL_TLS_Z_Approach.Text = "Anfahrhöhe:"
        Me.CS_LBL_TLS_Z_Approach.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Z_Approach.Visible = False
        '
        'CS_LBL_TLS_Mode
        '
        Me.CS_LBL_TLS_Mode.ConfigText = ""
        Me.CS_LBL_TLS_Mode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Mode.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Mode.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_TLS_Mode.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_TLS_Mode.Name = "CS_LBL_TLS_Mode"
        Me.CS_LBL_TLS_Mode.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Mode.SourceText = "CS_LST_TLS_Mode"
        Me.CS_LBL_TLS_Mode.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Mode.TabIndex = 100
        Me.CS_LBL_TLS_Mode.Tag = ""
        Me.CS_LBL_TLS_Mode.Text = "Modus:"
        Me.CS_LBL_TLS_Mode.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Mode.Visible = False
        '
        'CS_LST_TLS_Mode
        '
        Me.CS_LST_TLS_Mode.BackColor = System.Drawing.Color.White
        Me.CS_LST_TLS_Mode.ConfigText = ""
        Me.CS_LST_TLS_Mode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_TLS_Mode.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_TLS_Mode.Items = "TLS_Man_Work;TLS_Man_Free;TLS_Man_Fixed;TLS_Auto"
        Me.CS_LST_TLS_Mode.Location = New System.Drawing.Point(60, 0)
        Me.CS_LST_TLS_Mode.LayoutKey = "X=2;Y=1"
        Me.CS_LST_TLS_Mode.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_TLS_Mode.Name = "CS_LST_TLS_Mode"
        Me.CS_LST_TLS_Mode.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Mode.SourceText = "CS_LST_TLS_Mode"
        Me.CS_LST_TLS_Mode.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Mode.TabIndex = 100
        Me.CS_LST_TLS_Mode.Tag = ""
        Me.CS_LST_TLS_Mode.Kind = Calleza.ResourceKind.Presets
        Me.CS_LST_TLS_Mode.Visible = False
        '
        'CS_LBL_TLS_Out_Blow
        '
        Me.CS_LBL_TLS_Out_Blow.ConfigText = ""
        Me.CS_LBL_TLS_Out_Blow.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Out_Blow.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Out_Blow.Location = New System.Drawing.Point(0, 241)
        Me.CS_LBL_TLS_Out_Blow.LayoutKey = "X=1;Y=12"
        Me.CS_LBL_TLS_Out_Blow.Name = "CS_LBL_TLS_Out_Blow"
        Me.CS_LBL_TLS_Out_Blow.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Out_Blow.SourceText = "CS_LST_TLS_Out_Blow"
        Me.CS_LBL_TLS_Out_Blow.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Out_Blow.TabIndex = 100
        Me.CS_LBL_TLS_Out_Blow.Tag = ""
        Me.CS_LBL_TLS_Out_Blow.Text = "Ausgang Reinungungsluft:"
        Me.CS_LBL_TLS_Out_Blow.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Out_Blow.Visible = False
        '
        'CS_LST_TLS_Out_Blow
        '
        Me.CS_LST_TLS_Out_Blow.BackColor = System.Drawing.Color.White
        Me.CS_LST_TLS_Out_Blow.ConfigText = ""
        Me.CS_LST_TLS_Out_Blow.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_TLS_Out_Blow.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_TLS_Out_Blow.Items = ""
        Me.CS_LST_TLS_Out_Blow.Location = New System.Drawing.Point(60, 241)
        Me.CS_LST_TLS_Out_Blow.LayoutKey = "X=2;Y=12"
        Me.CS_LST_TLS_Out_Blow.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_TLS_Out_Blow.Name = "CS_LST_TLS_Out_Blow"
        Me.CS_LST_TLS_Out_Blow.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Out_Blow.SourceText = "CS_LST_TLS_Out_Blow"
        Me.CS_LST_TLS_Out_Blow.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Out_Blow.TabIndex = 100
        Me.CS_LST_TLS_Out_Blow.TabStop = False
        Me.CS_LST_TLS_Out_Blow.Tag = ""
        Me.CS_LST_TLS_Out_Blow.Kind = Calleza.ResourceKind.CNC_Outputs
        Me.CS_LST_TLS_Out_Blow.Visible = False
        '
        'CS_LBL_TLS_Out_Cover
        '
        Me.CS_LBL_TLS_Out_Cover.ConfigText = ""
        Me.CS_LBL_TLS_Out_Cover.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Out_Cover.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Out_Cover.Location = New System.Drawing.Point(0, 219)
        Me.CS_LBL_TLS_Out_Cover.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_TLS_Out_Cover.Name = "CS_LBL_TLS_Out_Cover"
        Me.CS_LBL_TLS_Out_Cover.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Out_Cover.SourceText = "CS_LST_TLS_Out_Cover"
        Me.CS_LBL_TLS_Out_Cover.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Out_Cover.TabIndex = 100
        Me.CS_LBL_TLS_Out_Cover.Tag = ""
        Me.CS_LBL_TLS_Out_Cover.Text = "Ausgang Abdeckung öffnen:"
        Me.CS_LBL_TLS_Out_Cover.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Out_Cover.Visible = False
        '
        'CS_LST_TLS_Out_Cover
        '
        Me.CS_LST_TLS_Out_Cover.BackColor = System.Drawing.Color.White
        Me.CS_LST_TLS_Out_Cover.ConfigText = ""
        Me.CS_LST_TLS_Out_Cover.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_TLS_Out_Cover.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_TLS_Out_Cover.Items = ""
        Me.CS_LST_TLS_Out_Cover.Location = New System.Drawing.Point(60, 219)
        Me.CS_LST_TLS_Out_Cover.LayoutKey = "X=2;Y=11"
        Me.CS_LST_TLS_Out_Cover.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_TLS_Out_Cover.Name = "CS_LST_TLS_Out_Cover"
        Me.CS_LST_TLS_Out_Cover.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Out_Cover.SourceText = "CS_LST_TLS_Out_Cover"
        Me.CS_LST_TLS_Out_Cover.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_TLS_Out_Cover.TabIndex = 100
        Me.CS_LST_TLS_Out_Cover.TabStop = False
        Me.CS_LST_TLS_Out_Cover.Tag = ""
        Me.CS_LST_TLS_Out_Cover.Kind = Calleza.ResourceKind.CNC_Outputs
        Me.CS_LST_TLS_Out_Cover.Visible = False
        '
        'CS_LBL_TLS_Height
        '
        Me.CS_LBL_TLS_Height.ConfigText = ""
        Me.CS_LBL_TLS_Height.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Height.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Height.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_TLS_Height.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_TLS_Height.Name = "CS_LBL_TLS_Height"
        Me.CS_LBL_TLS_Height.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Height.SourceText = "CS_UD_TLS_Height"
        Me.CS_LBL_TLS_Height.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Height.TabIndex = 100
        Me.CS_LBL_TLS_Height.Tag = ""
        Me.CS_LBL_TLS_Height.Text = "Sensorhöhe:"
        Me.CS_LBL_TLS_Height.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Height.Visible = False
        '
        'CS_LBL_TLS_F
        '
        Me.CS_LBL_TLS_F.ConfigText = ""
        Me.CS_LBL_TLS_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_F.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_F.Location = New System.Drawing.Point(0, 40)
        Me.CS_LBL_TLS_F.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_TLS_F.Name = "CS_LBL_TLS_F"
        Me.CS_LBL_TLS_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_F.SourceText = "CS_UD_TLS_F"
        Me.CS_LBL_TLS_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_F.TabIndex = 100
        Me.CS_LBL_TLS_F.Tag = ""
        Me.CS_LBL_TLS_F.Text = "Messgeschwindigkeit:"
        Me.CS_LBL_TLS_F.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_F.Visible = False
        '
        'CS_LBL_TLS_Back_Off
        '
        Me.CS_LBL_TLS_Back_Off.ConfigText = ""
        Me.CS_LBL_TLS_Back_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_TLS_Back_Off.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_TLS_Back_Off.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_TLS_Back_Off.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_TLS_Back_Off.Name = "CS_LBL_TLS_Back_Off"
        Me.CS_LBL_TLS_Back_Off.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Back_Off.SourceText = "CS_UD_TLS_Back_Off"
        Me.CS_LBL_TLS_Back_Off.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_TLS_Back_Off.TabIndex = 100
        Me.CS_LBL_TLS_Back_Off.Tag = ""
        Me.CS_LBL_TLS_Back_Off.Text = "Rückfahrweg:"
        Me.CS_LBL_TLS_Back_Off.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_TLS_Back_Off.Visible = False
        '
        'CS_UD_TLS_F
        '
        Me.CS_UD_TLS_F.Auto = False
        Me.CS_UD_TLS_F.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_F.ConfigText = ""
        Me.CS_UD_TLS_F.Custom_Format = ""
        Me.CS_UD_TLS_F.DefaultValue = 0.1R
        Me.CS_UD_TLS_F.Inc = -1.0R
        Me.CS_UD_TLS_F.Location = New System.Drawing.Point(60, 40)
        Me.CS_UD_TLS_F.LayoutKey = "X=2;Y=3"
        Me.CS_UD_TLS_F.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_F.Max = 10000.0R
        Me.CS_UD_TLS_F.Min = 0.01R
        Me.CS_UD_TLS_F.Name = "CS_UD_TLS_F"
        Me.CS_UD_TLS_F.Options = ""
        Me.CS_UD_TLS_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_F.SourceText = "CS_UD_TLS_F"
        Me.CS_UD_TLS_F.Stellen = -1
        Me.CS_UD_TLS_F.Steps = True
        Me.CS_UD_TLS_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_F.TabIndex = 100
        Me.CS_UD_TLS_F.Tag = ""
        Me.CS_UD_TLS_F.Unit = Calleza.Unit2.Feed
        Me.CS_UD_TLS_F.Visible = False
        '
        'CS_UD_TLS_Back_Off
        '
        Me.CS_UD_TLS_Back_Off.Auto = False
        Me.CS_UD_TLS_Back_Off.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_Back_Off.ConfigText = ""
        Me.CS_UD_TLS_Back_Off.Custom_Format = ""
        Me.CS_UD_TLS_Back_Off.DefaultValue = 1.0R
        Me.CS_UD_TLS_Back_Off.Inc = -1.0R
        Me.CS_UD_TLS_Back_Off.Location = New System.Drawing.Point(60, 60)
        Me.CS_UD_TLS_Back_Off.LayoutKey = "X=2;Y=4"
        Me.CS_UD_TLS_Back_Off.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_Back_Off.Max = 100.0R
        Me.CS_UD_TLS_Back_Off.Min = 0.1R
        Me.CS_UD_TLS_Back_Off.Name = "CS_UD_TLS_Back_Off"
        Me.CS_UD_TLS_Back_Off.Options = ""
        Me.CS_UD_TLS_Back_Off.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Back_Off.SourceText = "CS_UD_TLS_Back_Off"
        Me.CS_UD_TLS_Back_Off.Stellen = -1
        Me.CS_UD_TLS_Back_Off.Steps = True
        Me.CS_UD_TLS_Back_Off.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Back_Off.TabIndex = 100
        Me.CS_UD_TLS_Back_Off.Tag = ""
        Me.CS_UD_TLS_Back_Off.Unit = Calleza.Unit2.Length
        Me.CS_UD_TLS_Back_Off.Visible = False
        '
        'CS_BTN_TLS_Pos
        '
        Me.CS_BTN_TLS_Pos.PicSpec = ""
        Me.CS_BTN_TLS_Pos.Align = Calleza.Alignment.C
        Me.CS_BTN_TLS_Pos.ConfigText = "Pos_TLS"
        Me.CS_BTN_TLS_Pos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_TLS_Pos.Location = New System.Drawing.Point(0, 100)
        Me.CS_BTN_TLS_Pos.LayoutKey = "X=1;Y=6;L=2"
        Me.CS_BTN_TLS_Pos.Name = "CS_BTN_TLS_Pos"
        Me.CS_BTN_TLS_Pos.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_TLS_Pos.SourceText = "CS_BTN_TLS_Pos"
        Me.CS_BTN_TLS_Pos.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_TLS_Pos.TabIndex = 100
        Me.CS_BTN_TLS_Pos.TabStop = False
        Me.CS_BTN_TLS_Pos.Tag = ""
        Me.CS_BTN_TLS_Pos.Visible = False
        '
        'CS_UD_TLS_Height
        '
        Me.CS_UD_TLS_Height.Auto = False
        Me.CS_UD_TLS_Height.BackColor = System.Drawing.Color.White
        Me.CS_UD_TLS_Height.ConfigText = ""
        Me.CS_UD_TLS_Height.Custom_Format = ""
        Me.CS_UD_TLS_Height.DefaultValue = 0.0R
        Me.CS_UD_TLS_Height.Inc = -1.0R
        Me.CS_UD_TLS_Height.Location = New System.Drawing.Point(60, 80)
        Me.CS_UD_TLS_Height.LayoutKey = "X=2;Y=5"
        Me.CS_UD_TLS_Height.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_TLS_Height.Max = 1000.0R
        Me.CS_UD_TLS_Height.Min = -1000.0R
        Me.CS_UD_TLS_Height.Name = "CS_UD_TLS_Height"
        Me.CS_UD_TLS_Height.Options = ""
        Me.CS_UD_TLS_Height.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Height.SourceText = "CS_UD_TLS_Height"
        Me.CS_UD_TLS_Height.Stellen = -1
        Me.CS_UD_TLS_Height.Steps = True
        Me.CS_UD_TLS_Height.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_TLS_Height.TabIndex = 100
        Me.CS_UD_TLS_Height.Tag = ""
        Me.CS_UD_TLS_Height.Unit = Calleza.Unit2.Length
        Me.CS_UD_TLS_Height.Visible = False
        '
        'CS_PNL_Misc
        '
        Me.CS_PNL_Misc.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Sound)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Tooltips)
        Me.CS_PNL_Misc.Controls.Add(Me.GE_LST_Scale)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_UD_Scale)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Stop_BTN)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_LBL_Visible_BTNs)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_LBL_Surface_F)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_UD_Back_Off_Dist)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_LBL_Back_Off_Dist)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_UD_Surface_F)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_TLS_BTN)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Surfacescan_BTN)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Home_BTN)
        Me.CS_PNL_Misc.Controls.Add(Me.CS_CHK_Dragknife_BTN)
        Me.CS_PNL_Misc.Location = New System.Drawing.Point(1110, 520)
        Me.CS_PNL_Misc.LayoutKey = ""
        Me.CS_PNL_Misc.Name = "CS_PNL_Misc"
        Me.CS_PNL_Misc.Size = New System.Drawing.Size(124, 241)
        Me.CS_PNL_Misc.TabIndex = 100
        Me.CS_PNL_Misc.Visible = False
        '
        'CS_CHK_Sound
        '
        Me.CS_CHK_Sound.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Sound.ConfigText = ""
        Me.CS_CHK_Sound.DefaultChecked = False
        Me.CS_CHK_Sound.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Sound.Location = New System.Drawing.Point(0, 220)
        Me.CS_CHK_Sound.LayoutKey = "X=1;Y=13;L=2;ALIGN=R"
        Me.CS_CHK_Sound.Name = "CS_CHK_Sound"
        Me.CS_CHK_Sound.Size = New System.Drawing.Size(120, 20)
        Me.CS_CHK_Sound.SourceText = "CS_CHK_Sound"
        Me.CS_CHK_Sound.NominalSize = New System.Drawing.Size(120, 20)
        Me.CS_CHK_Sound.TabIndex = 100
        '
        'CS_CHK_Tooltips
        '
        Me.CS_CHK_Tooltips.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Tooltips.ConfigText = ""
        Me.CS_CHK_Tooltips.DefaultChecked = False
        Me.CS_CHK_Tooltips.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Tooltips.Location = New System.Drawing.Point(0, 200)
        Me.CS_CHK_Tooltips.LayoutKey = "X=1;Y=12;L=2;ALIGN=R"
        Me.CS_CHK_Tooltips.Name = "CS_CHK_Tooltips"
        Me.CS_CHK_Tooltips.Size = New System.Drawing.Size(120, 20)
        Me.CS_CHK_Tooltips.SourceText = "GE_CHK_Tooltips"
        Me.CS_CHK_Tooltips.NominalSize = New System.Drawing.Size(120, 20)
        Me.CS_CHK_Tooltips.TabIndex = 100
        '
        'GE_LST_Scale
        '
        Me.GE_LST_Scale.ConfigText = ""
        Me.GE_LST_Scale.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.GE_LST_Scale.ForeColor = System.Drawing.Color.Black
        Me.GE_LST_Scale.Location = New System.Drawing.Point(0, 180)
        Me.GE_LST_Scale.LayoutKey = "X=1;Y=11"
        Me.GE_LST_Scale.Name = "GE_LST_Scale"
        Me.GE_LST_Scale.Size = New System.Drawing.Size(60, 20)
        Me.GE_LST_Scale.SourceText = "GE_UD_Scale"
        Me.GE_LST_Scale.NominalSize = New System.Drawing.Size(60, 20)
        Me.GE_LST_Scale.TabIndex = 100
        Me.GE_LST_Scale.Tag = ""
        Me.GE_LST_Scale.Text = "Steuerelementskalierung:"
        Me.GE_LST_Scale.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CS_UD_Scale
        '
        Me.CS_UD_Scale.Auto = False
        Me.CS_UD_Scale.BackColor = System.Drawing.Color.White
        Me.CS_UD_Scale.ConfigText = "Scale"
        Me.CS_UD_Scale.Custom_Format = ""
        Me.CS_UD_Scale.DefaultValue = 1.0R
        Me.CS_UD_Scale.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_UD_Scale.Inc = 0.1R
        Me.CS_UD_Scale.Location = New System.Drawing.Point(60, 180)
        Me.CS_UD_Scale.LayoutKey = "X=2;Y=11;ALIGN=L"
        Me.CS_UD_Scale.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Scale.Max = 5.0R
        Me.CS_UD_Scale.Min = 0.8R
        Me.CS_UD_Scale.Name = "CS_UD_Scale"
        Me.CS_UD_Scale.Options = ""
        Me.CS_UD_Scale.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Scale.SourceText = "GE_UD_Scale"
        Me.CS_UD_Scale.Stellen = -1
        Me.CS_UD_Scale.Steps = True
        Me.CS_UD_Scale.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Scale.TabIndex = 100
        Me.CS_UD_Scale.TabStop = False
        Me.CS_UD_Scale.Tag = ""
        Me.CS_UD_Scale.Unit = Calleza.Unit2.Float_Faktor
        '
        'CS_CHK_Stop_BTN
        '
        Me.CS_CHK_Stop_BTN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Stop_BTN.ConfigText = ""
        Me.CS_CHK_Stop_BTN.DefaultChecked = False
        Me.CS_CHK_Stop_BTN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Stop_BTN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Stop_BTN.Location = New System.Drawing.Point(0, 100)
        Me.CS_CHK_Stop_BTN.LayoutKey = "X=1;Y=6;Align=L;L=2"
        Me.CS_CHK_Stop_BTN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Stop_BTN.Name = "CS_CHK_Stop_BTN"
        Me.CS_CHK_Stop_BTN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Stop_BTN.SourceText = "CS_CHK_Stop_BTN"
        Me.CS_CHK_Stop_BTN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Stop_BTN.TabIndex = 100
        Me.CS_CHK_Stop_BTN.TabStop = False
        Me.CS_CHK_Stop_BTN.Visible = False
        '
        'CS_LBL_Visible_BTNs
        '
        Me.CS_LBL_Visible_BTNs.ConfigText = ""
        Me.CS_LBL_Visible_BTNs.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Visible_BTNs.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Visible_BTNs.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_Visible_BTNs.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_Visible_BTNs.Name = "CS_LBL_Visible_BTNs"
        Me.CS_LBL_Visible_BTNs.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Visible_BTNs.SourceText = "CS_LBL_Visible_BTNs"
        Me.CS_LBL_Visible_BTNs.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Visible_BTNs.TabIndex = 100
        Me.CS_LBL_Visible_BTNs.Tag = ""
        Me.CS_LBL_Visible_BTNs.Text = "Sichtbare Funktionsbuttons:"
        Me.CS_LBL_Visible_BTNs.Visible = False
        '
        'CS_LBL_Surface_F
        '
        Me.CS_LBL_Surface_F.ConfigText = ""
        Me.CS_LBL_Surface_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Surface_F.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Surface_F.Location = New System.Drawing.Point(0, 150)
        Me.CS_LBL_Surface_F.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_Surface_F.Name = "CS_LBL_Surface_F"
        Me.CS_LBL_Surface_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Surface_F.SourceText = "CS_UD_Surface_F"
        Me.CS_LBL_Surface_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Surface_F.TabIndex = 100
        Me.CS_LBL_Surface_F.Tag = ""
        Me.CS_LBL_Surface_F.Text = "Messgeschwindigkeit Oberflächenabtastung:"
        Me.CS_LBL_Surface_F.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Surface_F.Visible = False
        '
        'CS_UD_Back_Off_Dist
        '
        Me.CS_UD_Back_Off_Dist.Auto = False
        Me.CS_UD_Back_Off_Dist.BackColor = System.Drawing.Color.White
        Me.CS_UD_Back_Off_Dist.ConfigText = ""
        Me.CS_UD_Back_Off_Dist.Custom_Format = ""
        Me.CS_UD_Back_Off_Dist.DefaultValue = 1.0R
        Me.CS_UD_Back_Off_Dist.Inc = -1.0R
        Me.CS_UD_Back_Off_Dist.Location = New System.Drawing.Point(60, 130)
        Me.CS_UD_Back_Off_Dist.LayoutKey = "X=2;Y=8"
        Me.CS_UD_Back_Off_Dist.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Back_Off_Dist.Max = 100.0R
        Me.CS_UD_Back_Off_Dist.Min = 0.1R
        Me.CS_UD_Back_Off_Dist.Name = "CS_UD_Back_Off_Dist"
        Me.CS_UD_Back_Off_Dist.Options = ""
        Me.CS_UD_Back_Off_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Back_Off_Dist.SourceText = "CS_UD_Back_Off_Dist"
        Me.CS_UD_Back_Off_Dist.Stellen = -1
        Me.CS_UD_Back_Off_Dist.Steps = True
        Me.CS_UD_Back_Off_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Back_Off_Dist.TabIndex = 100
        Me.CS_UD_Back_Off_Dist.TabStop = False
        Me.CS_UD_Back_Off_Dist.Tag = ""
        Me.CS_UD_Back_Off_Dist.Unit = Calleza.Unit2.Length
        Me.CS_UD_Back_Off_Dist.Visible = False
        '
        'CS_LBL_Back_Off_Dist
        '
        Me.CS_LBL_Back_Off_Dist.ConfigText = ""
        Me.CS_LBL_Back_Off_Dist.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Back_Off_Dist.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Back_Off_Dist.Location = New System.Drawing.Point(0, 130)
        Me.CS_LBL_Back_Off_Dist.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_Back_Off_Dist.Name = "CS_LBL_Back_Off_Dist"
        Me.CS_LBL_Back_Off_Dist.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Back_Off_Dist.SourceText = "CS_UD_Back_Off_Dist"
        Me.CS_LBL_Back_Off_Dist.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Back_Off_Dist.TabIndex = 100
        Me.CS_LBL_Back_Off_Dist.Tag = ""
        Me.CS_LBL_Back_Off_Dist.Text = "Rückfahrweg bei Sensorauslösung:"
        Me.CS_LBL_Back_Off_Dist.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Back_Off_Dist.Visible = False
        '
        'CS_UD_Surface_F
        '
        Me.CS_UD_Surface_F.Auto = False
        Me.CS_UD_Surface_F.BackColor = System.Drawing.Color.White
        Me.CS_UD_Surface_F.ConfigText = ""
        Me.CS_UD_Surface_F.Custom_Format = ""
        Me.CS_UD_Surface_F.DefaultValue = 5.0R
        Me.CS_UD_Surface_F.Inc = -1.0R
        Me.CS_UD_Surface_F.Location = New System.Drawing.Point(60, 150)
        Me.CS_UD_Surface_F.LayoutKey = "X=2;Y=9"
        Me.CS_UD_Surface_F.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Surface_F.Max = 10000.0R
        Me.CS_UD_Surface_F.Min = 0.01R
        Me.CS_UD_Surface_F.Name = "CS_UD_Surface_F"
        Me.CS_UD_Surface_F.Options = ""
        Me.CS_UD_Surface_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Surface_F.SourceText = "CS_UD_Surface_F"
        Me.CS_UD_Surface_F.Stellen = -1
        Me.CS_UD_Surface_F.Steps = True
        Me.CS_UD_Surface_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Surface_F.TabIndex = 100
        Me.CS_UD_Surface_F.TabStop = False
        Me.CS_UD_Surface_F.Tag = ""
        Me.CS_UD_Surface_F.Unit = Calleza.Unit2.Feed
        Me.CS_UD_Surface_F.Visible = False
        '
        'CS_CHK_TLS_BTN
        '
        Me.CS_CHK_TLS_BTN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_TLS_BTN.ConfigText = ""
        Me.CS_CHK_TLS_BTN.DefaultChecked = False
        Me.CS_CHK_TLS_BTN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_TLS_BTN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_TLS_BTN.Location = New System.Drawing.Point(0, 40)
        Me.CS_CHK_TLS_BTN.LayoutKey = "X=1;Y=3;Align=L;L=2"
        Me.CS_CHK_TLS_BTN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_TLS_BTN.Name = "CS_CHK_TLS_BTN"
        Me.CS_CHK_TLS_BTN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_TLS_BTN.SourceText = "CS_CHK_TLS_BTN"
        Me.CS_CHK_TLS_BTN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_TLS_BTN.TabIndex = 100
        Me.CS_CHK_TLS_BTN.TabStop = False
        Me.CS_CHK_TLS_BTN.Visible = False
        '
        'CS_CHK_Surfacescan_BTN
        '
        Me.CS_CHK_Surfacescan_BTN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Surfacescan_BTN.ConfigText = ""
        Me.CS_CHK_Surfacescan_BTN.DefaultChecked = False
        Me.CS_CHK_Surfacescan_BTN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Surfacescan_BTN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Surfacescan_BTN.Location = New System.Drawing.Point(0, 60)
        Me.CS_CHK_Surfacescan_BTN.LayoutKey = "X=1;Y=4;Align=L;L=2"
        Me.CS_CHK_Surfacescan_BTN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Surfacescan_BTN.Name = "CS_CHK_Surfacescan_BTN"
        Me.CS_CHK_Surfacescan_BTN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Surfacescan_BTN.SourceText = "CS_CHK_Surfacescan_BTN"
        Me.CS_CHK_Surfacescan_BTN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Surfacescan_BTN.TabIndex = 100
        Me.CS_CHK_Surfacescan_BTN.TabStop = False
        Me.CS_CHK_Surfacescan_BTN.Visible = False
        '
        'CS_CHK_Home_BTN
        '
        Me.CS_CHK_Home_BTN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Home_BTN.ConfigText = ""
        Me.CS_CHK_Home_BTN.DefaultChecked = False
        Me.CS_CHK_Home_BTN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Home_BTN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Home_BTN.Location = New System.Drawing.Point(0, 80)
        Me.CS_CHK_Home_BTN.LayoutKey = "X=1;Y=5;Align=L;L=2"
        Me.CS_CHK_Home_BTN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Home_BTN.Name = "CS_CHK_Home_BTN"
        Me.CS_CHK_Home_BTN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Home_BTN.SourceText = "CS_CHK_Home_BTN"
        Me.CS_CHK_Home_BTN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Home_BTN.TabIndex = 100
        Me.CS_CHK_Home_BTN.TabStop = False
        Me.CS_CHK_Home_BTN.Visible = False
        '
        'CS_CHK_Dragknife_BTN
        '
        Me.CS_CHK_Dragknife_BTN.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Dragknife_BTN.ConfigText = ""
        Me.CS_CHK_Dragknife_BTN.DefaultChecked = False
        Me.CS_CHK_Dragknife_BTN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Dragknife_BTN.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Dragknife_BTN.Location = New System.Drawing.Point(0, 20)
        Me.CS_CHK_Dragknife_BTN.LayoutKey = "X=1;Y=2;Align=L;L=2"
        Me.CS_CHK_Dragknife_BTN.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Dragknife_BTN.Name = "CS_CHK_Dragknife_BTN"
        Me.CS_CHK_Dragknife_BTN.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Dragknife_BTN.SourceText = "CS_CHK_Dragknife_BTN"
        Me.CS_CHK_Dragknife_BTN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Dragknife_BTN.TabIndex = 100
        Me.CS_CHK_Dragknife_BTN.TabStop = False
        Me.CS_CHK_Dragknife_BTN.Visible = False
        '
        'CS_PNL_GE
        '
        Me.CS_PNL_GE.BackColor = System.Drawing.Color.White
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_XY_Swap)
        Me.CS_PNL_GE.Controls.Add(Me.CS_BTN_HW_Prog)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Preset)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LST_Preset)
        Me.CS_PNL_GE.Controls.Add(Me.CS_BTN_Prog)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Controller)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Min_F)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Max_Feed_Z)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Ports)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Max_Feed_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Pulse_Pause)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Max_Feed_X)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Pulse_Length)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Acc_Dist)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Min_F)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Acc_Dist)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Distance_Rev_X)
        Me.CS_PNL_GE.Controls.Add(Me.CT_Status)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Steps_Rev_X)
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_Pulse_Invert)
        Me.CS_PNL_GE.Controls.Add(Me.CS_BTN_Save)
        Me.CS_PNL_GE.Controls.Add(Me.CS_BTN_Open)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LST_Ports)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Pulse_Pause)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LST_Controller)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Current_Z)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Current_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Current_X)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Steps_Rev_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Current)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Distance_Rev_Z)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Pulse_Length)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Distance_Rev_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_ENA_Invert)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_X_Axis)
        Me.CS_PNL_GE.Controls.Add(Me.CS_BTN_Restore)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Y_Axis)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Invert)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Steps_Rev_Z)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Inertia)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Inertia_Z)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Max_Feed)
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_Invert_X)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Distance_Rev)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Inertia_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Steps_Rev)
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_Invert_Y)
        Me.CS_PNL_GE.Controls.Add(Me.CS_LBL_Z_Axis)
        Me.CS_PNL_GE.Controls.Add(Me.CS_UD_Inertia_X)
        Me.CS_PNL_GE.Controls.Add(Me.CS_CHK_Invert_Z)
        Me.CS_PNL_GE.Location = New System.Drawing.Point(300, 0)
        Me.CS_PNL_GE.LayoutKey = ""
        Me.CS_PNL_GE.Name = "CS_PNL_GE"
        Me.CS_PNL_GE.Size = New System.Drawing.Size(240, 540)
        Me.CS_PNL_GE.TabIndex = 100
        Me.CS_PNL_GE.Visible = False
        '
        'CS_BTN_HW_Prog
        '
        Me.CS_BTN_HW_Prog.PicSpec = ""
        Me.CS_BTN_HW_Prog.Align = Calleza.Alignment.C
        Me.CS_BTN_HW_Prog.ConfigText = "HW_Prog"
        Me.CS_BTN_HW_Prog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_HW_Prog.Location = New System.Drawing.Point(180, 460)
        Me.CS_BTN_HW_Prog.LayoutKey = "X=3;Y=22;L=2"
        Me.CS_BTN_HW_Prog.Name = "CS_BTN_HW_Prog"
        Me.CS_BTN_HW_Prog.Size = New System.Drawing.Size(60, 40)
        Me.CS_BTN_HW_Prog.SourceText = "CS_BTN_HW_Prog"
        Me.CS_BTN_HW_Prog.NominalSize = New System.Drawing.Size(60, 40)
        Me.CS_BTN_HW_Prog.TabIndex = 100
        Me.CS_BTN_HW_Prog.TabStop = False
        Me.CS_BTN_HW_Prog.Tag = ""
        Me.CS_BTN_HW_Prog.Visible = False
        '
        'CS_LBL_Preset
        '
        Me.CS_LBL_Preset.ConfigText = ""
        Me.CS_LBL_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Preset.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_Preset.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_Preset.Name = "CS_LBL_Preset"
        Me.CS_LBL_Preset.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Preset.SourceText = "CS_LST_Preset"
        Me.CS_LBL_Preset.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Preset.TabIndex = 100
        Me.CS_LBL_Preset.Tag = ""
        Me.CS_LBL_Preset.Text = "Voreinstellungen:"
        Me.CS_LBL_Preset.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Preset.Visible = False
        '
        'CS_LST_Preset
        '
        Me.CS_LST_Preset.BackColor = System.Drawing.Color.White
        Me.CS_LST_Preset.ConfigText = "Preset"
        Me.CS_LST_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Preset.Items = ""
        Me.CS_LST_Preset.Location = New System.Drawing.Point(60, 0)
        Me.CS_LST_Preset.LayoutKey = "X=2;Y=1;L=3;ALIGN=L"
        Me.CS_LST_Preset.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Preset.Name = "CS_LST_Preset"
        Me.CS_LST_Preset.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_Preset.SourceText = "CS_LST_Preset"
        Me.CS_LST_Preset.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_Preset.TabIndex = 100
        Me.CS_LST_Preset.TabStop = False
        Me.CS_LST_Preset.Tag = ""
        Me.CS_LST_Preset.Kind = Calleza.ResourceKind.Normal
        Me.CS_LST_Preset.Visible = False
        '
        'CS_BTN_Prog
        '
        Me.CS_BTN_Prog.PicSpec = "Reset"
        Me.CS_BTN_Prog.Align = Calleza.Alignment.C
        Me.CS_BTN_Prog.ConfigText = "Prog"
        Me.CS_BTN_Prog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_Prog.Location = New System.Drawing.Point(0, 460)
        Me.CS_BTN_Prog.LayoutKey = "X=1;Y=22;L=2"
        Me.CS_BTN_Prog.Name = "CS_BTN_Prog"
        Me.CS_BTN_Prog.Size = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Prog.SourceText = "CS_BTN_Prog"
        Me.CS_BTN_Prog.NominalSize = New System.Drawing.Size(120, 40)
        Me.CS_BTN_Prog.TabIndex = 100
        Me.CS_BTN_Prog.TabStop = False
        Me.CS_BTN_Prog.Tag = ""
        Me.CS_BTN_Prog.Visible = False
        '
        'CS_LBL_Controller
        '
        Me.CS_LBL_Controller.ConfigText = ""
        Me.CS_LBL_Controller.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Controller.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Controller.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_Controller.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_Controller.Name = "CS_LBL_Controller"
        Me.CS_LBL_Controller.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Controller.SourceText = "CS_LST_Controller"
        Me.CS_LBL_Controller.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Controller.TabIndex = 100
        Me.CS_LBL_Controller.Tag = ""
        Me.CS_LBL_Controller.Text = "Steuerungselektronik:"
        Me.CS_LBL_Controller.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Controller.Visible = False
        '
        'CS_UD_Min_F
        '
        Me.CS_UD_Min_F.Auto = False
        Me.CS_UD_Min_F.BackColor = System.Drawing.Color.White
        Me.CS_UD_Min_F.ConfigText = "min feed"
        Me.CS_UD_Min_F.Custom_Format = ""
        Me.CS_UD_Min_F.DefaultValue = 1.0R
        Me.CS_UD_Min_F.Inc = -1.0R
        Me.CS_UD_Min_F.Location = New System.Drawing.Point(60, 240)
        Me.CS_UD_Min_F.LayoutKey = "X=2;Y=14"
        Me.CS_UD_Min_F.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Min_F.Max = 1000.0R
        Me.CS_UD_Min_F.Min = 0.01R
        Me.CS_UD_Min_F.Name = "CS_UD_Min_F"
        Me.CS_UD_Min_F.Options = ""
        Me.CS_UD_Min_F.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Min_F.SourceText = "CS_UD_Min_F"
        Me.CS_UD_Min_F.Stellen = -1
        Me.CS_UD_Min_F.Steps = True
        Me.CS_UD_Min_F.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Min_F.TabIndex = 100
        Me.CS_UD_Min_F.TabStop = False
        Me.CS_UD_Min_F.Tag = ""
        Me.CS_UD_Min_F.Unit = Calleza.Unit2.Feed
        Me.CS_UD_Min_F.Visible = False
        '
        'CS_UD_Max_Feed_Z
        '
        Me.CS_UD_Max_Feed_Z.Auto = False
        Me.CS_UD_Max_Feed_Z.BackColor = System.Drawing.Color.White
        Me.CS_UD_Max_Feed_Z.ConfigText = ""
        Me.CS_UD_Max_Feed_Z.Custom_Format = ""
        Me.CS_UD_Max_Feed_Z.DefaultValue = 50.0R
        Me.CS_UD_Max_Feed_Z.Inc = -1.0R
        Me.CS_UD_Max_Feed_Z.Location = New System.Drawing.Point(180, 150)
        Me.CS_UD_Max_Feed_Z.LayoutKey = "X=4;Y=9"
        Me.CS_UD_Max_Feed_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Max_Feed_Z.Max = 1000.0R
        Me.CS_UD_Max_Feed_Z.Min = 1.0R
        Me.CS_UD_Max_Feed_Z.Name = "CS_UD_Max_Feed_Z"
        Me.CS_UD_Max_Feed_Z.Options = ""
        Me.CS_UD_Max_Feed_Z.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_Z.SourceText = "CS_UD_Max_Feed"
        Me.CS_UD_Max_Feed_Z.Stellen = -1
        Me.CS_UD_Max_Feed_Z.Steps = True
        Me.CS_UD_Max_Feed_Z.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_Max_Feed_Z.TabIndex = 100
        Me.CS_UD_Max_Feed_Z.TabStop = False
        Me.CS_UD_Max_Feed_Z.Tag = ""
        Me.CS_UD_Max_Feed_Z.Unit = Calleza.Unit2.Feed
    End Sub

End Class
End Namespace
