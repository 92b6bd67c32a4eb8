Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CncSettingsDialog))
        '
        'CS_LBL_S_Typ
        '
        Me.CS_LBL_S_Typ.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_S_Typ.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_S_Typ.Name = "CS_LBL_S_Typ"
        Me.CS_LBL_S_Typ.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Typ.SourceText = "CS_LST_S_Typ"
        Me.CS_LBL_S_Typ.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Typ.TabIndex = 100
        Me.CS_LBL_S_Typ.Tag = ""
        Me.CS_LBL_S_Typ.Text = "Sensortyp:"
        Me.CS_LBL_S_Typ.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Typ.Visible = False
        '
        'SpindleTypeList
        '
        Me.SpindleTypeList.BackColor = System.Drawing.Color.White
        Me.SpindleTypeList.ConfigText = "S_Typ"
        Me.SpindleTypeList.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.SpindleTypeList.ForeColor = System.Drawing.Color.Black
        Me.SpindleTypeList.Items = ""
        Me.SpindleTypeList.Location = New System.Drawing.Point(80, 20)
        Me.SpindleTypeList.LayoutKey = "X=2;Y=2;L=3"
        Me.SpindleTypeList.Margin = New System.Windows.Forms.Padding(5)
        Me.SpindleTypeList.Name = "CS_LST_S_Typ"
        Me.SpindleTypeList.Size = New System.Drawing.Size(80, 20)
        Me.SpindleTypeList.SourceText = "CS_LST_S_Typ"
        Me.SpindleTypeList.NominalSize = New System.Drawing.Size(80, 20)
        Me.SpindleTypeList.TabIndex = 100
        Me.SpindleTypeList.TabStop = False
        Me.SpindleTypeList.Tag = ""
        Me.SpindleTypeList.Kind = ResourceKind.Normal
        Me.SpindleTypeList.Visible = False
        '
        'CS_UD_S_OK_Max
        '
        Me.CS_UD_S_OK_Max.Auto = False
        Me.CS_UD_S_OK_Max.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_OK_Max.ConfigText = ""
        Me.CS_UD_S_OK_Max.Custom_Format = ""
        Me.CS_UD_S_OK_Max.DefaultValue = CType(0, Double)
        Me.CS_UD_S_OK_Max.Inc = CType(-1, Double)
        Me.CS_UD_S_OK_Max.Location = New System.Drawing.Point(160, 177)
        Me.CS_UD_S_OK_Max.LayoutKey = "X=3;Y=12"
        Me.CS_UD_S_OK_Max.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_OK_Max.Max = CType(1000000, Double)
        Me.CS_UD_S_OK_Max.Min = CType(-1000000, Double)
        Me.CS_UD_S_OK_Max.Name = "CS_UD_S_OK_Max"
        Me.CS_UD_S_OK_Max.Options = ""
        Me.CS_UD_S_OK_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_OK_Max.SourceText = "CS_UD_S_OK_Max"
        Me.CS_UD_S_OK_Max.Stellen = -1
        Me.CS_UD_S_OK_Max.Steps = False
        Me.CS_UD_S_OK_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_OK_Max.TabIndex = 100
        Me.CS_UD_S_OK_Max.Tag = ""
        Me.CS_UD_S_OK_Max.Unit = Unit2.Float_4
        Me.CS_UD_S_OK_Max.Visible = False
        '
        'CS_UD_S_OK_Min
        '
        Me.CS_UD_S_OK_Min.Auto = False
        Me.CS_UD_S_OK_Min.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_OK_Min.ConfigText = ""
        Me.CS_UD_S_OK_Min.Custom_Format = ""
        Me.CS_UD_S_OK_Min.DefaultValue = CType(0, Double)
        Me.CS_UD_S_OK_Min.Inc = CType(-1, Double)
        Me.CS_UD_S_OK_Min.Location = New System.Drawing.Point(80, 177)
        Me.CS_UD_S_OK_Min.LayoutKey = "X=2;Y=12"
        Me.CS_UD_S_OK_Min.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_OK_Min.Max = CType(1000000, Double)
        Me.CS_UD_S_OK_Min.Min = CType(-1000000, Double)
        Me.CS_UD_S_OK_Min.Name = "CS_UD_S_OK_Min"
        Me.CS_UD_S_OK_Min.Options = ""
        Me.CS_UD_S_OK_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_OK_Min.SourceText = "CS_UD_S_OK_Min"
        Me.CS_UD_S_OK_Min.Stellen = -1
        Me.CS_UD_S_OK_Min.Steps = False
        Me.CS_UD_S_OK_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_OK_Min.TabIndex = 100
        Me.CS_UD_S_OK_Min.Tag = ""
        Me.CS_UD_S_OK_Min.Unit = Unit2.Float_4
        Me.CS_UD_S_OK_Min.Visible = False
        '
        'CS_LBL_S_OK_Range
        '
        Me.CS_LBL_S_OK_Range.ConfigText = ""
        Me.CS_LBL_S_OK_Range.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_OK_Range.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_OK_Range.Location = New System.Drawing.Point(0, 177)
        Me.CS_LBL_S_OK_Range.LayoutKey = "X=1;Y=12"
        Me.CS_LBL_S_OK_Range.Name = "CS_LBL_S_OK_Range"
        Me.CS_LBL_S_OK_Range.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_OK_Range.SourceText = "CS_LBL_S_OK_Range"
        Me.CS_LBL_S_OK_Range.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_OK_Range.TabIndex = 100
        Me.CS_LBL_S_OK_Range.Tag = ""
        Me.CS_LBL_S_OK_Range.Text = "OK Bereich:"
        Me.CS_LBL_S_OK_Range.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_OK_Range.Visible = False
        '
        'CS_UD_S_View_Max
        '
        Me.CS_UD_S_View_Max.Auto = False
        Me.CS_UD_S_View_Max.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_View_Max.ConfigText = ""
        Me.CS_UD_S_View_Max.Custom_Format = ""
        Me.CS_UD_S_View_Max.DefaultValue = CType(0, Double)
        Me.CS_UD_S_View_Max.Inc = CType(-1, Double)
        Me.CS_UD_S_View_Max.Location = New System.Drawing.Point(160, 157)
        Me.CS_UD_S_View_Max.LayoutKey = "X=3;Y=11"
        Me.CS_UD_S_View_Max.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_View_Max.Max = CType(1000000, Double)
        Me.CS_UD_S_View_Max.Min = CType(-1000000, Double)
        Me.CS_UD_S_View_Max.Name = "CS_UD_S_View_Max"
        Me.CS_UD_S_View_Max.Options = ""
        Me.CS_UD_S_View_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_View_Max.SourceText = "CS_UD_S_View_Max"
        Me.CS_UD_S_View_Max.Stellen = -1
        Me.CS_UD_S_View_Max.Steps = False
        Me.CS_UD_S_View_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_View_Max.TabIndex = 100
        Me.CS_UD_S_View_Max.Tag = ""
        Me.CS_UD_S_View_Max.Unit = Unit2.Float_4
        Me.CS_UD_S_View_Max.Visible = False
        '
        'CS_UD_S_View_Min
        '
        Me.CS_UD_S_View_Min.Auto = False
        Me.CS_UD_S_View_Min.BackColor = System.Drawing.Color.White
        Me.CS_UD_S_View_Min.ConfigText = ""
        Me.CS_UD_S_View_Min.Custom_Format = ""
        Me.CS_UD_S_View_Min.DefaultValue = CType(0, Double)
        Me.CS_UD_S_View_Min.Inc = CType(-1, Double)
        Me.CS_UD_S_View_Min.Location = New System.Drawing.Point(80, 157)
        Me.CS_UD_S_View_Min.LayoutKey = "X=2;Y=11"
        Me.CS_UD_S_View_Min.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_S_View_Min.Max = CType(1000000, Double)
        Me.CS_UD_S_View_Min.Min = CType(-1000000, Double)
        Me.CS_UD_S_View_Min.Name = "CS_UD_S_View_Min"
        Me.CS_UD_S_View_Min.Options = ""
        Me.CS_UD_S_View_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_View_Min.SourceText = "CS_UD_S_View_Min"
        Me.CS_UD_S_View_Min.Stellen = -1
        Me.CS_UD_S_View_Min.Steps = False
        Me.CS_UD_S_View_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_S_View_Min.TabIndex = 100
        Me.CS_UD_S_View_Min.Tag = ""
        Me.CS_UD_S_View_Min.Unit = Unit2.Float_4
        Me.CS_UD_S_View_Min.Visible = False
        '
        'CS_LBL_S_View_Range
        '
        Me.CS_LBL_S_View_Range.ConfigText = ""
        Me.CS_LBL_S_View_Range.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_View_Range.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_View_Range.Location = New System.Drawing.Point(0, 157)
        Me.CS_LBL_S_View_Range.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_S_View_Range.Name = "CS_LBL_S_View_Range"
        Me.CS_LBL_S_View_Range.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_View_Range.SourceText = "CS_LBL_S_View_Range"
        Me.CS_LBL_S_View_Range.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_View_Range.TabIndex = 100
        Me.CS_LBL_S_View_Range.Tag = ""
        Me.CS_LBL_S_View_Range.Text = "Anzeige Bereich:"
        Me.CS_LBL_S_View_Range.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_View_Range.Visible = False
        '
        'CS_EDT_S_Name
        '
        Me.CS_EDT_S_Name.BackColor = System.Drawing.Color.White
        Me.CS_EDT_S_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_S_Name.ConfigText = ""
        Me.CS_EDT_S_Name.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_S_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_S_Name.Linecount = 1
        Me.CS_EDT_S_Name.Location = New System.Drawing.Point(80, 0)
        Me.CS_EDT_S_Name.LayoutKey = "X=2;Y=1;L=3"
        Me.CS_EDT_S_Name.Name = "CS_EDT_S_Name"
        Me.CS_EDT_S_Name.Options = ""
        Me.CS_EDT_S_Name.Size = New System.Drawing.Size(80, 20)
        Me.CS_EDT_S_Name.SourceText = "CS_EDT_S_Name"
        Me.CS_EDT_S_Name.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_EDT_S_Name.TabIndex = 100
        Me.CS_EDT_S_Name.Tag = ""
        Me.CS_EDT_S_Name.Visible = False
        '
        'CS_LBL_S_Name
        '
        Me.CS_LBL_S_Name.ConfigText = ""
        Me.CS_LBL_S_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_S_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_S_Name.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_S_Name.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_S_Name.Name = "CS_LBL_S_Name"
        Me.CS_LBL_S_Name.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Name.SourceText = "CS_EDT_S_Name"
        Me.CS_LBL_S_Name.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_S_Name.TabIndex = 100
        Me.CS_LBL_S_Name.Tag = ""
        Me.CS_LBL_S_Name.Text = "Name:"
        Me.CS_LBL_S_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_S_Name.Visible = False
        '
        'CS_CHK_S_Show
        '
        Me.CS_CHK_S_Show.BackColor = System.Drawing.Color.White
        Me.CS_CHK_S_Show.ConfigText = "Layout"
        Me.CS_CHK_S_Show.DefaultChecked = False
        Me.CS_CHK_S_Show.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_S_Show.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_S_Show.Location = New System.Drawing.Point(80, 61)
        Me.CS_CHK_S_Show.LayoutKey = "X=2;Y=4;NO_TEXT;Align=L"
        Me.CS_CHK_S_Show.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_S_Show.Name = "CS_CHK_S_Show"
        Me.CS_CHK_S_Show.Size = New System.Drawing.Size(20, 20)
        Me.CS_CHK_S_Show.SourceText = "CS_CHK_S_Show"
        Me.CS_CHK_S_Show.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_CHK_S_Show.TabIndex = 100
        Me.CS_CHK_S_Show.TabStop = False
        Me.CS_CHK_S_Show.Visible = False
        '
        'CS_LST_S_Conversion
        '
        Me.CS_LST_S_Conversion.BackColor = System.Drawing.Color.White
        Me.CS_LST_S_Conversion.ConfigText = "CS_LST_S_Conversion"
        Me.CS_LST_S_Conversion.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_S_Conversion.Has_Header = False
        Me.CS_LST_S_Conversion.Leftalign = False
        Me.CS_LST_S_Conversion.Linecount = 10
        Me.CS_LST_S_Conversion.Location = New System.Drawing.Point(80, 196)
        Me.CS_LST_S_Conversion.LayoutKey = "X=2;Y=14;L=3"
        Me.CS_LST_S_Conversion.Name = "CS_LST_S_Conversion"
        Me.CS_LST_S_Conversion.Options = ""
        Me.CS_LST_S_Conversion.Size = New System.Drawing.Size(160, 21)
        Me.CS_LST_S_Conversion.SourceText = "CS_LST_S_Conversion"
        Me.CS_LST_S_Conversion.NominalSize = New System.Drawing.Size(200, 210)
        Me.CS_LST_S_Conversion.TabIndex = 100
        Me.CS_LST_S_Conversion.TabStop = False
        Me.CS_LST_S_Conversion.Tag = ""
        '
        'CS_TAB_Sensors
        '
        Me.CS_TAB_Sensors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CS_TAB_Sensors.ConfigText = "TAB_S"
        Me.CS_TAB_Sensors.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_TAB_Sensors.Location = New System.Drawing.Point(0, 0)
        Me.CS_TAB_Sensors.LayoutKey = "X=1;Y=1"
        Me.CS_TAB_Sensors.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CS_TAB_Sensors.Name = "CS_TAB_Sensors"
        Me.CS_TAB_Sensors.Size = New System.Drawing.Size(467, 274)
        Me.CS_TAB_Sensors.SourceText = ""
        Me.CS_TAB_Sensors.NominalSize = New System.Drawing.Size(800, 600)
        Me.CS_TAB_Sensors.Tabcolor = System.Drawing.Color.White
        Me.CS_TAB_Sensors.TabIndex = 100
        Me.CS_TAB_Sensors.Tabs = "CS_TAB_ID_ADC_01;CS_TAB_ID_ADC_02;CS_TAB_ID_ADC_03;CS_TAB_ID_ADC_04;CS_TAB_ID_A" &
    "DC_05;CS_TAB_ID_ADC_06;CS_TAB_ID_ADC_07;CS_TAB_ID_ADC_08;CS_TAB_ID_ADC_09;CS_TAB" &
    "_ID_Freq"
        '
        'CS_PNL_MMS1
        '
        Me.CS_PNL_MMS1.BackColor = System.Drawing.Color.White
        Me.CS_PNL_MMS1.Controls.Add(Me.CS_PNL_MMS2)
        Me.CS_PNL_MMS1.Controls.Add(Me.CS_TAB_MMS)
        Me.CS_PNL_MMS1.Location = New System.Drawing.Point(628, 716)
        Me.CS_PNL_MMS1.LayoutKey = ""
        Me.CS_PNL_MMS1.Name = "CS_PNL_MMS1"
        Me.CS_PNL_MMS1.Size = New System.Drawing.Size(215, 325)
        Me.CS_PNL_MMS1.TabIndex = 100
        Me.CS_PNL_MMS1.Visible = False
        '
        'CS_PNL_MMS2
        '
        Me.CS_PNL_MMS2.BackColor = System.Drawing.Color.White
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_CHK_MMS_Spindle_Link)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LST_MMS_Out_Blow)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Out)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Blow_Length)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_UD_MMS_Blow_Length)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Blow_Interval)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_UD_MMS_Blow_Interval)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Out_Blow)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Pulse_Length)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_UD_MMS_Pulse_Length)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Pulse_Freq)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_UD_MMS_Pulse_Freq)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_EDT_MMS_Text)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_BTN_MMS_Picture)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_EDT_MMS_Name)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Text)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Picture)
        Me.CS_PNL_MMS2.Controls.Add(Me.CS_LBL_MMS_Name)
        Me.CS_PNL_MMS2.Location = New System.Drawing.Point(86, 0)
        Me.CS_PNL_MMS2.LayoutKey = ""
        Me.CS_PNL_MMS2.Name = "CS_PNL_MMS2"
        Me.CS_PNL_MMS2.Size = New System.Drawing.Size(124, 319)
        Me.CS_PNL_MMS2.TabIndex = 100
        Me.CS_PNL_MMS2.Visible = False
        '
        'CS_CHK_MMS_Spindle_Link
        '
        Me.CS_CHK_MMS_Spindle_Link.BackColor = System.Drawing.Color.White
        Me.CS_CHK_MMS_Spindle_Link.ConfigText = ""
        Me.CS_CHK_MMS_Spindle_Link.DefaultChecked = False
        Me.CS_CHK_MMS_Spindle_Link.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_MMS_Spindle_Link.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_MMS_Spindle_Link.Location = New System.Drawing.Point(0, 140)
        Me.CS_CHK_MMS_Spindle_Link.LayoutKey = "X=1;Y=6;L=11"
        Me.CS_CHK_MMS_Spindle_Link.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_MMS_Spindle_Link.Name = "CS_CHK_MMS_Spindle_Link"
        Me.CS_CHK_MMS_Spindle_Link.Size = New System.Drawing.Size(115, 20)
        Me.CS_CHK_MMS_Spindle_Link.SourceText = "CS_CHK_MMS_Spindle_Link"
        Me.CS_CHK_MMS_Spindle_Link.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_MMS_Spindle_Link.TabIndex = 100
        Me.CS_CHK_MMS_Spindle_Link.TabStop = False
        Me.CS_CHK_MMS_Spindle_Link.Visible = False
        '
        'CS_LST_MMS_Out_Blow
        '
        Me.CS_LST_MMS_Out_Blow.BackColor = System.Drawing.Color.White
        Me.CS_LST_MMS_Out_Blow.ConfigText = ""
        Me.CS_LST_MMS_Out_Blow.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_MMS_Out_Blow.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_MMS_Out_Blow.Items = ""
        Me.CS_LST_MMS_Out_Blow.Location = New System.Drawing.Point(59, 263)
        Me.CS_LST_MMS_Out_Blow.LayoutKey = "X=2;Y=13;L=10"
        Me.CS_LST_MMS_Out_Blow.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_MMS_Out_Blow.Name = "CS_LST_MMS_Out_Blow"
        Me.CS_LST_MMS_Out_Blow.Size = New System.Drawing.Size(60, 20)
        Me.CS_LST_MMS_Out_Blow.SourceText = "CS_LST_MMS_Out_Blow"
        Me.CS_LST_MMS_Out_Blow.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LST_MMS_Out_Blow.TabIndex = 100
        Me.CS_LST_MMS_Out_Blow.TabStop = False
        Me.CS_LST_MMS_Out_Blow.Tag = ""
        Me.CS_LST_MMS_Out_Blow.Kind = ResourceKind.Normal
        Me.CS_LST_MMS_Out_Blow.Visible = False
        '
        'CS_LBL_MMS_Out
        '
        Me.CS_LBL_MMS_Out.ConfigText = ""
        Me.CS_LBL_MMS_Out.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Out.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Out.Location = New System.Drawing.Point(0, 160)
        Me.CS_LBL_MMS_Out.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_MMS_Out.Name = "CS_LBL_MMS_Out"
        Me.CS_LBL_MMS_Out.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Out.SourceText = "CS_LST_MMS_Out"
        Me.CS_LBL_MMS_Out.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Out.TabIndex = 100
        Me.CS_LBL_MMS_Out.Tag = ""
        Me.CS_LBL_MMS_Out.Text = "Hilfsausgänge:"
        Me.CS_LBL_MMS_Out.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Out.Visible = False
        '
        'CS_LBL_MMS_Blow_Length
        '
        Me.CS_LBL_MMS_Blow_Length.ConfigText = ""
        Me.CS_LBL_MMS_Blow_Length.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Blow_Length.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Blow_Length.Location = New System.Drawing.Point(0, 303)
        Me.CS_LBL_MMS_Blow_Length.LayoutKey = "X=1;Y=15"
        Me.CS_LBL_MMS_Blow_Length.Name = "CS_LBL_MMS_Blow_Length"
        Me.CS_LBL_MMS_Blow_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Blow_Length.SourceText = "CS_UD_MMS_Blow_Length"
        Me.CS_LBL_MMS_Blow_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Blow_Length.TabIndex = 100
        Me.CS_LBL_MMS_Blow_Length.Tag = ""
        Me.CS_LBL_MMS_Blow_Length.Text = "Ausblasdauer:"
        Me.CS_LBL_MMS_Blow_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Blow_Length.Visible = False
        '
        'CS_UD_MMS_Blow_Length
        '
        Me.CS_UD_MMS_Blow_Length.Auto = False
        Me.CS_UD_MMS_Blow_Length.BackColor = System.Drawing.Color.White
        Me.CS_UD_MMS_Blow_Length.ConfigText = ""
        Me.CS_UD_MMS_Blow_Length.Custom_Format = ""
        Me.CS_UD_MMS_Blow_Length.DefaultValue = CType(0, Double)
        Me.CS_UD_MMS_Blow_Length.Inc = CType(-1, Double)
        Me.CS_UD_MMS_Blow_Length.Location = New System.Drawing.Point(60, 303)
        Me.CS_UD_MMS_Blow_Length.LayoutKey = "X=2;Y=15;L=10"
        Me.CS_UD_MMS_Blow_Length.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MMS_Blow_Length.Max = CType(499, Double)
        Me.CS_UD_MMS_Blow_Length.Min = CType(0, Double)
        Me.CS_UD_MMS_Blow_Length.Name = "CS_UD_MMS_Blow_Length"
        Me.CS_UD_MMS_Blow_Length.Options = ""
        Me.CS_UD_MMS_Blow_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Blow_Length.SourceText = "CS_UD_MMS_Blow_Length"
        Me.CS_UD_MMS_Blow_Length.Stellen = 2
        Me.CS_UD_MMS_Blow_Length.Steps = False
        Me.CS_UD_MMS_Blow_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Blow_Length.TabIndex = 100
        Me.CS_UD_MMS_Blow_Length.Tag = ""
        Me.CS_UD_MMS_Blow_Length.Unit = Unit2.s
        Me.CS_UD_MMS_Blow_Length.Visible = False
        '
        'CS_LBL_MMS_Blow_Interval
        '
        Me.CS_LBL_MMS_Blow_Interval.ConfigText = ""
        Me.CS_LBL_MMS_Blow_Interval.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Blow_Interval.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Blow_Interval.Location = New System.Drawing.Point(0, 283)
        Me.CS_LBL_MMS_Blow_Interval.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_MMS_Blow_Interval.Name = "CS_LBL_MMS_Blow_Interval"
        Me.CS_LBL_MMS_Blow_Interval.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Blow_Interval.SourceText = "CS_UD_MMS_Blow_Interval"
        Me.CS_LBL_MMS_Blow_Interval.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Blow_Interval.TabIndex = 100
        Me.CS_LBL_MMS_Blow_Interval.Tag = ""
        Me.CS_LBL_MMS_Blow_Interval.Text = "Ausblasintervall:"
        Me.CS_LBL_MMS_Blow_Interval.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Blow_Interval.Visible = False
        '
        'CS_UD_MMS_Blow_Interval
        '
        Me.CS_UD_MMS_Blow_Interval.Auto = False
        Me.CS_UD_MMS_Blow_Interval.BackColor = System.Drawing.Color.White
        Me.CS_UD_MMS_Blow_Interval.ConfigText = ""
        Me.CS_UD_MMS_Blow_Interval.Custom_Format = ""
        Me.CS_UD_MMS_Blow_Interval.DefaultValue = CType(0, Double)
        Me.CS_UD_MMS_Blow_Interval.Inc = CType(-1, Double)
        Me.CS_UD_MMS_Blow_Interval.Location = New System.Drawing.Point(60, 283)
        Me.CS_UD_MMS_Blow_Interval.LayoutKey = "X=2;Y=14;L=10"
        Me.CS_UD_MMS_Blow_Interval.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MMS_Blow_Interval.Max = CType(500, Double)
        Me.CS_UD_MMS_Blow_Interval.Min = CType(0, Double)
        Me.CS_UD_MMS_Blow_Interval.Name = "CS_UD_MMS_Blow_Interval"
        Me.CS_UD_MMS_Blow_Interval.Options = ""
        Me.CS_UD_MMS_Blow_Interval.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Blow_Interval.SourceText = "CS_UD_MMS_Blow_Interval"
        Me.CS_UD_MMS_Blow_Interval.Stellen = -1
        Me.CS_UD_MMS_Blow_Interval.Steps = False
        Me.CS_UD_MMS_Blow_Interval.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Blow_Interval.TabIndex = 100
        Me.CS_UD_MMS_Blow_Interval.Tag = ""
        Me.CS_UD_MMS_Blow_Interval.Unit = Unit2.s
        Me.CS_UD_MMS_Blow_Interval.Visible = False
        '
        'CS_LBL_MMS_Out_Blow
        '
        Me.CS_LBL_MMS_Out_Blow.ConfigText = ""
        Me.CS_LBL_MMS_Out_Blow.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Out_Blow.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Out_Blow.Location = New System.Drawing.Point(0, 263)
        Me.CS_LBL_MMS_Out_Blow.LayoutKey = "X=1;Y=13"
        Me.CS_LBL_MMS_Out_Blow.Name = "CS_LBL_MMS_Out_Blow"
        Me.CS_LBL_MMS_Out_Blow.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Out_Blow.SourceText = "CS_LST_MMS_Out_Blow"
        Me.CS_LBL_MMS_Out_Blow.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Out_Blow.TabIndex = 100
        Me.CS_LBL_MMS_Out_Blow.Tag = ""
        Me.CS_LBL_MMS_Out_Blow.Text = "Ausblase Ausgang:"
        Me.CS_LBL_MMS_Out_Blow.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Out_Blow.Visible = False
        '
        'CS_LBL_MMS_Pulse_Length
        '
        Me.CS_LBL_MMS_Pulse_Length.ConfigText = ""
        Me.CS_LBL_MMS_Pulse_Length.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Pulse_Length.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Pulse_Length.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_MMS_Pulse_Length.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_MMS_Pulse_Length.Name = "CS_LBL_MMS_Pulse_Length"
        Me.CS_LBL_MMS_Pulse_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Pulse_Length.SourceText = "CS_UD_MMS_Pulse_Length"
        Me.CS_LBL_MMS_Pulse_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Pulse_Length.TabIndex = 100
        Me.CS_LBL_MMS_Pulse_Length.Tag = ""
        Me.CS_LBL_MMS_Pulse_Length.Text = "Sprühimpulslänge:"
        Me.CS_LBL_MMS_Pulse_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Pulse_Length.Visible = False
        '
        'CS_UD_MMS_Pulse_Length
        '
        Me.CS_UD_MMS_Pulse_Length.Auto = False
        Me.CS_UD_MMS_Pulse_Length.BackColor = System.Drawing.Color.White
        Me.CS_UD_MMS_Pulse_Length.ConfigText = ""
        Me.CS_UD_MMS_Pulse_Length.Custom_Format = ""
        Me.CS_UD_MMS_Pulse_Length.DefaultValue = CType(5, Double)
        Me.CS_UD_MMS_Pulse_Length.Inc = CType(-1, Double)
        Me.CS_UD_MMS_Pulse_Length.Location = New System.Drawing.Point(60, 120)
        Me.CS_UD_MMS_Pulse_Length.LayoutKey = "X=2;Y=5;L=10"
        Me.CS_UD_MMS_Pulse_Length.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MMS_Pulse_Length.Max = CType(1000, Double)
        Me.CS_UD_MMS_Pulse_Length.Min = CType(0.1R, Double)
        Me.CS_UD_MMS_Pulse_Length.Name = "CS_UD_MMS_Pulse_Length"
        Me.CS_UD_MMS_Pulse_Length.Options = ""
        Me.CS_UD_MMS_Pulse_Length.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Pulse_Length.SourceText = "CS_UD_MMS_Pulse_Length"
        Me.CS_UD_MMS_Pulse_Length.Stellen = 1
        Me.CS_UD_MMS_Pulse_Length.Steps = False
        Me.CS_UD_MMS_Pulse_Length.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Pulse_Length.TabIndex = 100
        Me.CS_UD_MMS_Pulse_Length.Tag = ""
        Me.CS_UD_MMS_Pulse_Length.Unit = Unit2.ms
        Me.CS_UD_MMS_Pulse_Length.Visible = False
        '
        'CS_LBL_MMS_Pulse_Freq
        '
        Me.CS_LBL_MMS_Pulse_Freq.ConfigText = ""
        Me.CS_LBL_MMS_Pulse_Freq.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Pulse_Freq.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Pulse_Freq.Location = New System.Drawing.Point(0, 100)
        Me.CS_LBL_MMS_Pulse_Freq.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_MMS_Pulse_Freq.Name = "CS_LBL_MMS_Pulse_Freq"
        Me.CS_LBL_MMS_Pulse_Freq.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Pulse_Freq.SourceText = "CS_UD_MMS_Pulse_Freq"
        Me.CS_LBL_MMS_Pulse_Freq.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Pulse_Freq.TabIndex = 100
        Me.CS_LBL_MMS_Pulse_Freq.Tag = ""
        Me.CS_LBL_MMS_Pulse_Freq.Text = "Sprühimpulse:"
        Me.CS_LBL_MMS_Pulse_Freq.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Pulse_Freq.Visible = False
        '
        'CS_UD_MMS_Pulse_Freq
        '
        Me.CS_UD_MMS_Pulse_Freq.Auto = False
        Me.CS_UD_MMS_Pulse_Freq.BackColor = System.Drawing.Color.White
        Me.CS_UD_MMS_Pulse_Freq.ConfigText = ""
        Me.CS_UD_MMS_Pulse_Freq.Custom_Format = ""
        Me.CS_UD_MMS_Pulse_Freq.DefaultValue = CType(2, Double)
        Me.CS_UD_MMS_Pulse_Freq.Inc = CType(-1, Double)
        Me.CS_UD_MMS_Pulse_Freq.Location = New System.Drawing.Point(60, 100)
        Me.CS_UD_MMS_Pulse_Freq.LayoutKey = "X=2;Y=4;L=10"
        Me.CS_UD_MMS_Pulse_Freq.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MMS_Pulse_Freq.Max = CType(500, Double)
        Me.CS_UD_MMS_Pulse_Freq.Min = CType(0, Double)
        Me.CS_UD_MMS_Pulse_Freq.Name = "CS_UD_MMS_Pulse_Freq"
        Me.CS_UD_MMS_Pulse_Freq.Options = ""
        Me.CS_UD_MMS_Pulse_Freq.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Pulse_Freq.SourceText = "CS_UD_MMS_Pulse_Freq"
        Me.CS_UD_MMS_Pulse_Freq.Stellen = 1
        Me.CS_UD_MMS_Pulse_Freq.Steps = False
        Me.CS_UD_MMS_Pulse_Freq.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MMS_Pulse_Freq.TabIndex = 100
        Me.CS_UD_MMS_Pulse_Freq.Tag = ""
        Me.CS_UD_MMS_Pulse_Freq.Unit = Unit2.Hz
        Me.CS_UD_MMS_Pulse_Freq.Visible = False
        '
        'CS_EDT_MMS_Text
        '
        Me.CS_EDT_MMS_Text.BackColor = System.Drawing.Color.White
        Me.CS_EDT_MMS_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_MMS_Text.ConfigText = ""
        Me.CS_EDT_MMS_Text.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_MMS_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_MMS_Text.Linecount = 1
        Me.CS_EDT_MMS_Text.Location = New System.Drawing.Point(60, 80)
        Me.CS_EDT_MMS_Text.LayoutKey = "X=2;Y=3;L=10"
        Me.CS_EDT_MMS_Text.Name = "CS_EDT_MMS_Text"
        Me.CS_EDT_MMS_Text.Options = ""
        Me.CS_EDT_MMS_Text.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_MMS_Text.SourceText = "CS_EDT_MMS_Text"
        Me.CS_EDT_MMS_Text.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_MMS_Text.TabIndex = 100
        Me.CS_EDT_MMS_Text.Tag = ""
        Me.CS_EDT_MMS_Text.Visible = False
        '
        'CS_BTN_MMS_Picture
        '
        Me.CS_BTN_MMS_Picture.PicSpec = ""
        Me.CS_BTN_MMS_Picture.Align = Alignment.C
        Me.CS_BTN_MMS_Picture.ConfigText = "BS"
        Me.CS_BTN_MMS_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_BTN_MMS_Picture.Location = New System.Drawing.Point(60, 20)
        Me.CS_BTN_MMS_Picture.LayoutKey = "X=2;Y=2;Fixed_W;Fixed_H;No_Text;L=10"
        Me.CS_BTN_MMS_Picture.Name = "CS_BTN_MMS_Picture"
        Me.CS_BTN_MMS_Picture.Size = New System.Drawing.Size(60, 60)
        Me.CS_BTN_MMS_Picture.SourceText = "CS_BTN_MMS_Picture"
        Me.CS_BTN_MMS_Picture.NominalSize = New System.Drawing.Size(60, 60)
        Me.CS_BTN_MMS_Picture.TabIndex = 100
        Me.CS_BTN_MMS_Picture.TabStop = False
        Me.CS_BTN_MMS_Picture.Tag = ""
        Me.CS_BTN_MMS_Picture.Visible = False
        '
        'CS_EDT_MMS_Name
        '
        Me.CS_EDT_MMS_Name.BackColor = System.Drawing.Color.White
        Me.CS_EDT_MMS_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_MMS_Name.ConfigText = ""
        Me.CS_EDT_MMS_Name.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_MMS_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_MMS_Name.Linecount = 1
        Me.CS_EDT_MMS_Name.Location = New System.Drawing.Point(60, 0)
        Me.CS_EDT_MMS_Name.LayoutKey = "X=2;Y=1;L=10"
        Me.CS_EDT_MMS_Name.Name = "CS_EDT_MMS_Name"
        Me.CS_EDT_MMS_Name.Options = ""
        Me.CS_EDT_MMS_Name.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_MMS_Name.SourceText = "CS_EDT_MMS_Name"
        Me.CS_EDT_MMS_Name.NominalSize = New System.Drawing.Size(250, 20)
        Me.CS_EDT_MMS_Name.TabIndex = 100
        Me.CS_EDT_MMS_Name.Tag = ""
        Me.CS_EDT_MMS_Name.Visible = False
        '
        'CS_LBL_MMS_Text
        '
        Me.CS_LBL_MMS_Text.ConfigText = ""
        Me.CS_LBL_MMS_Text.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Text.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Text.Location = New System.Drawing.Point(0, 80)
        Me.CS_LBL_MMS_Text.LayoutKey = "X=1;Y=3"
        Me.CS_LBL_MMS_Text.Name = "CS_LBL_MMS_Text"
        Me.CS_LBL_MMS_Text.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Text.SourceText = "CS_EDT_MMS_Text"
        Me.CS_LBL_MMS_Text.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Text.TabIndex = 100
        Me.CS_LBL_MMS_Text.Tag = ""
        Me.CS_LBL_MMS_Text.Text = "Text:"
        Me.CS_LBL_MMS_Text.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Text.Visible = False
        '
        'CS_LBL_MMS_Picture
        '
        Me.CS_LBL_MMS_Picture.ConfigText = ""
        Me.CS_LBL_MMS_Picture.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Picture.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Picture.Location = New System.Drawing.Point(0, 20)
        Me.CS_LBL_MMS_Picture.LayoutKey = "X=1;Y=2"
        Me.CS_LBL_MMS_Picture.Name = "CS_LBL_MMS_Picture"
        Me.CS_LBL_MMS_Picture.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Picture.SourceText = "CS_BTN_MMS_Picture"
        Me.CS_LBL_MMS_Picture.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Picture.TabIndex = 100
        Me.CS_LBL_MMS_Picture.Tag = ""
        Me.CS_LBL_MMS_Picture.Text = "Bild:"
        Me.CS_LBL_MMS_Picture.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Picture.Visible = False
        '
        'CS_LBL_MMS_Name
        '
        Me.CS_LBL_MMS_Name.ConfigText = ""
        Me.CS_LBL_MMS_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_MMS_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_MMS_Name.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_MMS_Name.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_MMS_Name.Name = "CS_LBL_MMS_Name"
        Me.CS_LBL_MMS_Name.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Name.SourceText = "CS_EDT_MMS_Name"
        Me.CS_LBL_MMS_Name.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_MMS_Name.TabIndex = 100
        Me.CS_LBL_MMS_Name.Tag = ""
        Me.CS_LBL_MMS_Name.Text = "Name:"
        Me.CS_LBL_MMS_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_MMS_Name.Visible = False
        '
        'CS_TAB_MMS
        '
        Me.CS_TAB_MMS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CS_TAB_MMS.ConfigText = "TAB_MMS"
        Me.CS_TAB_MMS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_TAB_MMS.Location = New System.Drawing.Point(0, 0)
        Me.CS_TAB_MMS.LayoutKey = "X=1;Y=1"
        Me.CS_TAB_MMS.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CS_TAB_MMS.Name = "CS_TAB_MMS"
        Me.CS_TAB_MMS.Size = New System.Drawing.Size(210, 319)
        Me.CS_TAB_MMS.SourceText = ""
        Me.CS_TAB_MMS.NominalSize = New System.Drawing.Size(800, 600)
        Me.CS_TAB_MMS.Tabcolor = System.Drawing.Color.White
        Me.CS_TAB_MMS.TabIndex = 100
        Me.CS_TAB_MMS.Tabs = "TAB_MMS_1;TAB_MMS_2;TAB_MMS_3;TAB_MMS_4;TAB_MMS_5"
        '
        'CS_CHK_XY_Swap
        '
        Me.CS_CHK_XY_Swap.BackColor = System.Drawing.Color.White
        Me.CS_CHK_XY_Swap.ConfigText = ""
        Me.CS_CHK_XY_Swap.DefaultChecked = False
        Me.CS_CHK_XY_Swap.Font = New System.Drawing.Font("Segoe UI", 16.66667!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_XY_Swap.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_XY_Swap.Location = New System.Drawing.Point(0, 341)
        Me.CS_CHK_XY_Swap.LayoutKey = "X=1;Y=19;L=2"
        Me.CS_CHK_XY_Swap.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_XY_Swap.Name = "CS_CHK_XY_Swap"
        Me.CS_CHK_XY_Swap.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_XY_Swap.SourceText = "CS_CHK_XY_Swap"
        Me.CS_CHK_XY_Swap.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_XY_Swap.TabIndex = 101
        Me.CS_CHK_XY_Swap.TabStop = False
        Me.CS_CHK_XY_Swap.Visible = False
        '
        'CncSettingsDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1543, 1391)
        Me.Controls.Add(Me.CS_PNL_MMS1)
        Me.Controls.Add(Me.CS_PNL_Sensors)
        Me.Controls.Add(Me.CS_PNL_Webcam)
        Me.Controls.Add(Me.CS_PNL_Keys)
        Me.Controls.Add(Me.CS_PNL_Tastblock)
        Me.Controls.Add(Me.CS_pnl_LPT)
        Me.Controls.Add(Me.CS_PNL_GE)
        Me.Controls.Add(Me.CS_PNL_Misc)
        Me.Controls.Add(Me.CS_PNL_TLS)
        Me.Controls.Add(Me.CS_CT_Info)
        Me.Controls.Add(Me.CS_PNL_TC)
        Me.Controls.Add(Me.CS_PNL_Makros_A)
        Me.Controls.Add(Me.CS_PNL_Softlimits)
        Me.Controls.Add(Me.CS_PNL_Gamepad)
        Me.Controls.Add(Me.CS_PNL_Controls)
        Me.Controls.Add(Me.CS_PNL_Outputs_A)
        Me.Controls.Add(Me.CS_PNL_Inputs)
        Me.Controls.Add(Me.CS_PNL_Spindle)
        Me.Controls.Add(Me.CS_TAB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_CS"
        Me.ShowInTaskbar = True
        Me.SourceText = "dlg_CS"
        Me.Text = "dialog_controllereinstellungen"
        Me.TopMost = True
        Me.CS_PNL_Spindle.ResumeLayout(False)
        Me.CS_PNL_Inputs.ResumeLayout(False)
        Me.CS_PNL_Outputs_A.ResumeLayout(False)
        Me.CS_PNL_Outputs_I.ResumeLayout(False)
        CType(Me.CS_BTN_O_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_SLD_Joy_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_SLD_Joy_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_SLD_Joy_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_SLD_Poti_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_SLD_Poti_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Joy_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Poti_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Parkpos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_Controls.ResumeLayout(False)
        Me.CS_PNL_Gamepad.ResumeLayout(False)
        Me.CS_PNL_Softlimits.ResumeLayout(False)
        Me.CS_PNL_Makros_A.ResumeLayout(False)
        Me.CS_PNL_Makros_I.ResumeLayout(False)
        CType(Me.CS_BTN_M_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_TC.ResumeLayout(False)
        CType(Me.CS_BTN_ATC_Pos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_TC_Pos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_TLS.ResumeLayout(False)
        CType(Me.CS_BTN_TLS_Pos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_Misc.ResumeLayout(False)
        Me.CS_PNL_GE.ResumeLayout(False)
        CType(Me.CS_BTN_HW_Prog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Prog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_Restore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_pnl_LPT.ResumeLayout(False)
        Me.CS_PNL_Tastblock.ResumeLayout(False)
        Me.CS_PNL_Keys.ResumeLayout(False)
        CType(Me.CS_BTN_KEY_STD_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_BTN_KEY_STD_OLD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_NW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_SW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_UP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_DN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_SE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_NE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CS_pic_Key_D_N, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_Webcam.ResumeLayout(False)
        CType(Me.CS_BTN_WC_Path, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CS_PNL_Sensors.ResumeLayout(False)
        Me.CS_PNL_Sensor.ResumeLayout(False)
        Me.CS_PNL_MMS1.ResumeLayout(False)
        Me.CS_PNL_MMS2.ResumeLayout(False)
        CType(Me.CS_BTN_MMS_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
