Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()

        '
        'CS_EDT_Key_S_1
        '
        Me.CS_EDT_Key_S_1.TabIndex = 0
        Me.CS_EDT_Key_S_1.TabStop = False
        Me.CS_EDT_Key_S_1.Tag = ""
        Me.CS_EDT_Key_S_1.Visible = False
        '
        'CS_LBL_Mausrad
        '
        Me.CS_LBL_Mausrad.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Mausrad.ConfigText = ""
        Me.CS_LBL_Mausrad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Mausrad.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Mausrad.Location = New System.Drawing.Point(330, 70)
        Me.CS_LBL_Mausrad.LayoutKey = "X=8;Y=5"
        Me.CS_LBL_Mausrad.Name = "CS_LBL_Mausrad"
        Me.CS_LBL_Mausrad.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Mausrad.SourceText = "CS_LBL_Mausrad"
        Me.CS_LBL_Mausrad.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Mausrad.TabIndex = 100
        Me.CS_LBL_Mausrad.Tag = ""
        Me.CS_LBL_Mausrad.Text = "Mausrad:"
        Me.CS_LBL_Mausrad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_Mausrad.Visible = False
        '
        'CS_UD_MW_2
        '
        Me.CS_UD_MW_2.Auto = False
        Me.CS_UD_MW_2.BackColor = System.Drawing.Color.White
        Me.CS_UD_MW_2.ConfigText = ""
        Me.CS_UD_MW_2.Custom_Format = ""
        Me.CS_UD_MW_2.DefaultValue = 1.0R
        Me.CS_UD_MW_2.Inc = -1.0R
        Me.CS_UD_MW_2.Location = New System.Drawing.Point(330, 130)
        Me.CS_UD_MW_2.LayoutKey = "X=8;Y=8"
        Me.CS_UD_MW_2.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MW_2.Max = 0.5R
        Me.CS_UD_MW_2.Min = 0.001R
        Me.CS_UD_MW_2.Name = "CS_UD_MW_2"
        Me.CS_UD_MW_2.Options = ""
        Me.CS_UD_MW_2.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_2.SourceText = "CS_UD_MW_2"
        Me.CS_UD_MW_2.Stellen = -1
        Me.CS_UD_MW_2.Steps = True
        Me.CS_UD_MW_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_2.TabIndex = 100
        Me.CS_UD_MW_2.Tag = ""
        Me.CS_UD_MW_2.Unit = Unit2.Length
        Me.CS_UD_MW_2.Visible = False
        '
        'CS_UD_MW_3
        '
        Me.CS_UD_MW_3.Auto = False
        Me.CS_UD_MW_3.BackColor = System.Drawing.Color.White
        Me.CS_UD_MW_3.ConfigText = ""
        Me.CS_UD_MW_3.Custom_Format = ""
        Me.CS_UD_MW_3.DefaultValue = 1.0R
        Me.CS_UD_MW_3.Inc = -1.0R
        Me.CS_UD_MW_3.Location = New System.Drawing.Point(330, 150)
        Me.CS_UD_MW_3.LayoutKey = "X=8;Y=9"
        Me.CS_UD_MW_3.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MW_3.Max = 0.5R
        Me.CS_UD_MW_3.Min = 0.001R
        Me.CS_UD_MW_3.Name = "CS_UD_MW_3"
        Me.CS_UD_MW_3.Options = ""
        Me.CS_UD_MW_3.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_3.SourceText = "CS_UD_MW_3"
        Me.CS_UD_MW_3.Stellen = -1
        Me.CS_UD_MW_3.Steps = True
        Me.CS_UD_MW_3.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_3.TabIndex = 100
        Me.CS_UD_MW_3.Tag = ""
        Me.CS_UD_MW_3.Unit = Unit2.Length
        Me.CS_UD_MW_3.Visible = False
        '
        'CS_UD_MW_5
        '
        Me.CS_UD_MW_5.Auto = False
        Me.CS_UD_MW_5.BackColor = System.Drawing.Color.White
        Me.CS_UD_MW_5.ConfigText = ""
        Me.CS_UD_MW_5.Custom_Format = ""
        Me.CS_UD_MW_5.DefaultValue = 1.0R
        Me.CS_UD_MW_5.Inc = -1.0R
        Me.CS_UD_MW_5.Location = New System.Drawing.Point(330, 190)
        Me.CS_UD_MW_5.LayoutKey = "X=8;Y=11"
        Me.CS_UD_MW_5.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MW_5.Max = 0.5R
        Me.CS_UD_MW_5.Min = 0.001R
        Me.CS_UD_MW_5.Name = "CS_UD_MW_5"
        Me.CS_UD_MW_5.Options = ""
        Me.CS_UD_MW_5.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_5.SourceText = "CS_UD_MW_5"
        Me.CS_UD_MW_5.Stellen = -1
        Me.CS_UD_MW_5.Steps = True
        Me.CS_UD_MW_5.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_5.TabIndex = 100
        Me.CS_UD_MW_5.Tag = ""
        Me.CS_UD_MW_5.Unit = Unit2.Length
        Me.CS_UD_MW_5.Visible = False
        '
        'CS_UD_MW_1
        '
        Me.CS_UD_MW_1.Auto = False
        Me.CS_UD_MW_1.BackColor = System.Drawing.Color.White
        Me.CS_UD_MW_1.ConfigText = ""
        Me.CS_UD_MW_1.Custom_Format = ""
        Me.CS_UD_MW_1.DefaultValue = 1.0R
        Me.CS_UD_MW_1.Inc = -1.0R
        Me.CS_UD_MW_1.Location = New System.Drawing.Point(330, 110)
        Me.CS_UD_MW_1.LayoutKey = "X=8;Y=7"
        Me.CS_UD_MW_1.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MW_1.Max = 0.5R
        Me.CS_UD_MW_1.Min = 0.001R
        Me.CS_UD_MW_1.Name = "CS_UD_MW_1"
        Me.CS_UD_MW_1.Options = ""
        Me.CS_UD_MW_1.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_1.SourceText = "CS_UD_MW_1"
        Me.CS_UD_MW_1.Stellen = -1
        Me.CS_UD_MW_1.Steps = True
        Me.CS_UD_MW_1.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_1.TabIndex = 100
        Me.CS_UD_MW_1.Tag = ""
        Me.CS_UD_MW_1.Unit = Unit2.Length
        Me.CS_UD_MW_1.Visible = False
        '
        'CS_UD_MW_4
        '
        Me.CS_UD_MW_4.Auto = False
        Me.CS_UD_MW_4.BackColor = System.Drawing.Color.White
        Me.CS_UD_MW_4.ConfigText = ""
        Me.CS_UD_MW_4.Custom_Format = ""
        Me.CS_UD_MW_4.DefaultValue = 1.0R
        Me.CS_UD_MW_4.Inc = -1.0R
        Me.CS_UD_MW_4.Location = New System.Drawing.Point(330, 170)
        Me.CS_UD_MW_4.LayoutKey = "X=8;Y=10"
        Me.CS_UD_MW_4.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_MW_4.Max = 0.5R
        Me.CS_UD_MW_4.Min = 0.001R
        Me.CS_UD_MW_4.Name = "CS_UD_MW_4"
        Me.CS_UD_MW_4.Options = ""
        Me.CS_UD_MW_4.Size = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_4.SourceText = "CS_UD_MW_4"
        Me.CS_UD_MW_4.Stellen = -1
        Me.CS_UD_MW_4.Steps = True
        Me.CS_UD_MW_4.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_UD_MW_4.TabIndex = 100
        Me.CS_UD_MW_4.Tag = ""
        Me.CS_UD_MW_4.Unit = Unit2.Length
        Me.CS_UD_MW_4.Visible = False
        '
        'CS_LBL_Key_OVR
        '
        Me.CS_LBL_Key_OVR.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_OVR.ConfigText = ""
        Me.CS_LBL_Key_OVR.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_OVR.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_OVR.Location = New System.Drawing.Point(0, 380)
        Me.CS_LBL_Key_OVR.LayoutKey = "X=1;Y=21;L=2"
        Me.CS_LBL_Key_OVR.Name = "CS_LBL_Key_OVR"
        Me.CS_LBL_Key_OVR.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_OVR.SourceText = "CS_EDT_Key_OVR"
        Me.CS_LBL_Key_OVR.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_OVR.TabIndex = 100
        Me.CS_LBL_Key_OVR.Tag = ""
        Me.CS_LBL_Key_OVR.Text = "Endschalterüberbrückung:"
        Me.CS_LBL_Key_OVR.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_OVR.Visible = False
        '
        'CS_EDT_Key_OVR
        '
        Me.CS_EDT_Key_OVR.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_OVR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_OVR.ConfigText = "KEY;OVR"
        Me.CS_EDT_Key_OVR.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_OVR.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_OVR.Linecount = 1
        Me.CS_EDT_Key_OVR.Location = New System.Drawing.Point(80, 380)
        Me.CS_EDT_Key_OVR.LayoutKey = "X=3;Y=21"
        Me.CS_EDT_Key_OVR.Name = "CS_EDT_Key_OVR"
        Me.CS_EDT_Key_OVR.Options = ""
        Me.CS_EDT_Key_OVR.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_OVR.SourceText = "CS_EDT_Key_OVR"
        Me.CS_EDT_Key_OVR.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_OVR.TabIndex = 0
        Me.CS_EDT_Key_OVR.TabStop = False
        Me.CS_EDT_Key_OVR.Tag = ""
        Me.CS_EDT_Key_OVR.Visible = False
        '
        'CS_pic_Key_D_NW
        '
        Me.CS_pic_Key_D_NW.PicSpec = "Arrow;135"
        Me.CS_pic_Key_D_NW.ConfigText = ""
        Me.CS_pic_Key_D_NW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_NW.Location = New System.Drawing.Point(60, 230)
        Me.CS_pic_Key_D_NW.LayoutKey = "X=2;Y=13"
        Me.CS_pic_Key_D_NW.Name = "CS_pic_Key_D_NW"
        Me.CS_pic_Key_D_NW.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_NW.SourceText = ""
        Me.CS_pic_Key_D_NW.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_NW.TabIndex = 100
        Me.CS_pic_Key_D_NW.TabStop = False
        Me.CS_pic_Key_D_NW.Tag = ""
        Me.CS_pic_Key_D_NW.Visible = False
        '
        'CS_CHK_Mouse_ENA
        '
        Me.CS_CHK_Mouse_ENA.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Mouse_ENA.ConfigText = ""
        Me.CS_CHK_Mouse_ENA.DefaultChecked = True
        Me.CS_CHK_Mouse_ENA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Mouse_ENA.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Mouse_ENA.Location = New System.Drawing.Point(0, 0)
        Me.CS_CHK_Mouse_ENA.LayoutKey = "X=1;Y=1;L=3;Align=L"
        Me.CS_CHK_Mouse_ENA.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Mouse_ENA.Name = "CS_CHK_Mouse_ENA"
        Me.CS_CHK_Mouse_ENA.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Mouse_ENA.SourceText = "CS_CHK_Mouse_ENA"
        Me.CS_CHK_Mouse_ENA.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Mouse_ENA.TabIndex = 100
        Me.CS_CHK_Mouse_ENA.TabStop = False
        Me.CS_CHK_Mouse_ENA.Visible = False
        '
        'CS_pic_Key_D_SW
        '
        Me.CS_pic_Key_D_SW.PicSpec = "Arrow;-135"
        Me.CS_pic_Key_D_SW.ConfigText = ""
        Me.CS_pic_Key_D_SW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_SW.Location = New System.Drawing.Point(60, 190)
        Me.CS_pic_Key_D_SW.LayoutKey = "X=2;Y=11"
        Me.CS_pic_Key_D_SW.Name = "CS_pic_Key_D_SW"
        Me.CS_pic_Key_D_SW.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_SW.SourceText = ""
        Me.CS_pic_Key_D_SW.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_SW.TabIndex = 100
        Me.CS_pic_Key_D_SW.TabStop = False
        Me.CS_pic_Key_D_SW.Tag = ""
        Me.CS_pic_Key_D_SW.Visible = False
        '
        'CS_CHK_Touch_ENA
        '
        Me.CS_CHK_Touch_ENA.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Touch_ENA.ConfigText = ""
        Me.CS_CHK_Touch_ENA.DefaultChecked = False
        Me.CS_CHK_Touch_ENA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_CHK_Touch_ENA.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Touch_ENA.Location = New System.Drawing.Point(0, 20)
        Me.CS_CHK_Touch_ENA.LayoutKey = "X=1;Y=2;L=3;Align=L"
        Me.CS_CHK_Touch_ENA.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Touch_ENA.Name = "CS_CHK_Touch_ENA"
        Me.CS_CHK_Touch_ENA.Size = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Touch_ENA.SourceText = "CS_CHK_Touch_ENA"
        Me.CS_CHK_Touch_ENA.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_CHK_Touch_ENA.TabIndex = 100
        Me.CS_CHK_Touch_ENA.TabStop = False
        Me.CS_CHK_Touch_ENA.Visible = False
        '
        'CS_EDT_Key_D_S
        '
        Me.CS_EDT_Key_D_S.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_S.ConfigText = "KEY;D_S"
        Me.CS_EDT_Key_D_S.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_S.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_S.Linecount = 1
        Me.CS_EDT_Key_D_S.Location = New System.Drawing.Point(80, 170)
        Me.CS_EDT_Key_D_S.LayoutKey = "X=3;Y=10"
        Me.CS_EDT_Key_D_S.Name = "CS_EDT_Key_D_S"
        Me.CS_EDT_Key_D_S.Options = ""
        Me.CS_EDT_Key_D_S.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_S.SourceText = "CS_EDT_Key_D_S"
        Me.CS_EDT_Key_D_S.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_S.TabIndex = 0
        Me.CS_EDT_Key_D_S.TabStop = False
        Me.CS_EDT_Key_D_S.Tag = ""
        Me.CS_EDT_Key_D_S.Visible = False
        '
        'CS_pic_Key_D_S
        '
        Me.CS_pic_Key_D_S.PicSpec = "Arrow;-90"
        Me.CS_pic_Key_D_S.ConfigText = ""
        Me.CS_pic_Key_D_S.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_S.Location = New System.Drawing.Point(60, 170)
        Me.CS_pic_Key_D_S.LayoutKey = "X=2;Y=10"
        Me.CS_pic_Key_D_S.Name = "CS_pic_Key_D_S"
        Me.CS_pic_Key_D_S.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_S.SourceText = ""
        Me.CS_pic_Key_D_S.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_S.TabIndex = 100
        Me.CS_pic_Key_D_S.TabStop = False
        Me.CS_pic_Key_D_S.Tag = ""
        Me.CS_pic_Key_D_S.Visible = False
        '
        'CS_EDT_Key_D_N
        '
        Me.CS_EDT_Key_D_N.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_N.ConfigText = "KEY;D_N"
        Me.CS_EDT_Key_D_N.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_N.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_N.Linecount = 1
        Me.CS_EDT_Key_D_N.Location = New System.Drawing.Point(80, 90)
        Me.CS_EDT_Key_D_N.LayoutKey = "X=3;Y=6"
        Me.CS_EDT_Key_D_N.Name = "CS_EDT_Key_D_N"
        Me.CS_EDT_Key_D_N.Options = ""
        Me.CS_EDT_Key_D_N.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_N.SourceText = "CS_EDT_Key_D_N"
        Me.CS_EDT_Key_D_N.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_N.TabIndex = 0
        Me.CS_EDT_Key_D_N.TabStop = False
        Me.CS_EDT_Key_D_N.Tag = ""
        Me.CS_EDT_Key_D_N.Visible = False
        '
        'CS_pic_Key_D_W
        '
        Me.CS_pic_Key_D_W.PicSpec = "Arrow;180"
        Me.CS_pic_Key_D_W.ConfigText = ""
        Me.CS_pic_Key_D_W.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_W.Location = New System.Drawing.Point(60, 210)
        Me.CS_pic_Key_D_W.LayoutKey = "X=2;Y=12"
        Me.CS_pic_Key_D_W.Name = "CS_pic_Key_D_W"
        Me.CS_pic_Key_D_W.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_W.SourceText = ""
        Me.CS_pic_Key_D_W.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_W.TabIndex = 100
        Me.CS_pic_Key_D_W.TabStop = False
        Me.CS_pic_Key_D_W.Tag = ""
        Me.CS_pic_Key_D_W.Visible = False
        '
        'CS_EDT_Key_D_SE
        '
        Me.CS_EDT_Key_D_SE.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_SE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_SE.ConfigText = "KEY;D_SE"
        Me.CS_EDT_Key_D_SE.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_SE.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_SE.Linecount = 1
        Me.CS_EDT_Key_D_SE.Location = New System.Drawing.Point(80, 150)
        Me.CS_EDT_Key_D_SE.LayoutKey = "X=3;Y=9"
        Me.CS_EDT_Key_D_SE.Name = "CS_EDT_Key_D_SE"
        Me.CS_EDT_Key_D_SE.Options = ""
        Me.CS_EDT_Key_D_SE.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_SE.SourceText = "CS_EDT_Key_D_SE"
        Me.CS_EDT_Key_D_SE.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_SE.TabIndex = 0
        Me.CS_EDT_Key_D_SE.TabStop = False
        Me.CS_EDT_Key_D_SE.Tag = ""
        Me.CS_EDT_Key_D_SE.Visible = False
        '
        'CS_pic_Key_D_UP
        '
        Me.CS_pic_Key_D_UP.PicSpec = "Arrow;90"
        Me.CS_pic_Key_D_UP.ConfigText = ""
        Me.CS_pic_Key_D_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_UP.Location = New System.Drawing.Point(60, 250)
        Me.CS_pic_Key_D_UP.LayoutKey = "X=2;Y=14"
        Me.CS_pic_Key_D_UP.Name = "CS_pic_Key_D_UP"
        Me.CS_pic_Key_D_UP.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_UP.SourceText = ""
        Me.CS_pic_Key_D_UP.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_UP.TabIndex = 100
        Me.CS_pic_Key_D_UP.TabStop = False
        Me.CS_pic_Key_D_UP.Tag = ""
        Me.CS_pic_Key_D_UP.Visible = False
        '
        'CS_EDT_Key_D_W
        '
        Me.CS_EDT_Key_D_W.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_W.ConfigText = "KEY;D_W"
        Me.CS_EDT_Key_D_W.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_W.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_W.Linecount = 1
        Me.CS_EDT_Key_D_W.Location = New System.Drawing.Point(80, 210)
        Me.CS_EDT_Key_D_W.LayoutKey = "X=3;Y=12"
        Me.CS_EDT_Key_D_W.Name = "CS_EDT_Key_D_W"
        Me.CS_EDT_Key_D_W.Options = ""
        Me.CS_EDT_Key_D_W.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_W.SourceText = "CS_EDT_Key_D_W"
        Me.CS_EDT_Key_D_W.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_W.TabIndex = 0
        Me.CS_EDT_Key_D_W.TabStop = False
        Me.CS_EDT_Key_D_W.Tag = ""
        Me.CS_EDT_Key_D_W.Visible = False
        '
        'CS_pic_Key_D_DN
        '
        Me.CS_pic_Key_D_DN.PicSpec = "Arrow;-90"
        Me.CS_pic_Key_D_DN.ConfigText = ""
        Me.CS_pic_Key_D_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_DN.Location = New System.Drawing.Point(60, 270)
        Me.CS_pic_Key_D_DN.LayoutKey = "X=2;Y=15"
        Me.CS_pic_Key_D_DN.Name = "CS_pic_Key_D_DN"
        Me.CS_pic_Key_D_DN.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_DN.SourceText = ""
        Me.CS_pic_Key_D_DN.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_DN.TabIndex = 100
        Me.CS_pic_Key_D_DN.TabStop = False
        Me.CS_pic_Key_D_DN.Tag = ""
        Me.CS_pic_Key_D_DN.Visible = False
        '
        'CS_EDT_Key_D_E
        '
        Me.CS_EDT_Key_D_E.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_E.ConfigText = "KEY;D_E"
        Me.CS_EDT_Key_D_E.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_E.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_E.Linecount = 1
        Me.CS_EDT_Key_D_E.Location = New System.Drawing.Point(80, 130)
        Me.CS_EDT_Key_D_E.LayoutKey = "X=3;Y=8"
        Me.CS_EDT_Key_D_E.Name = "CS_EDT_Key_D_E"
        Me.CS_EDT_Key_D_E.Options = ""
        Me.CS_EDT_Key_D_E.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_E.SourceText = "CS_EDT_Key_D_E"
        Me.CS_EDT_Key_D_E.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_E.TabIndex = 0
        Me.CS_EDT_Key_D_E.TabStop = False
        Me.CS_EDT_Key_D_E.Tag = ""
        Me.CS_EDT_Key_D_E.Visible = False
        '
        'CS_pic_Key_D_E
        '
        Me.CS_pic_Key_D_E.PicSpec = "Arrow"
        Me.CS_pic_Key_D_E.ConfigText = ""
        Me.CS_pic_Key_D_E.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_E.Location = New System.Drawing.Point(60, 130)
        Me.CS_pic_Key_D_E.LayoutKey = "X=2;Y=8"
        Me.CS_pic_Key_D_E.Name = "CS_pic_Key_D_E"
        Me.CS_pic_Key_D_E.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_E.SourceText = ""
        Me.CS_pic_Key_D_E.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_E.TabIndex = 100
        Me.CS_pic_Key_D_E.TabStop = False
        Me.CS_pic_Key_D_E.Tag = ""
        Me.CS_pic_Key_D_E.Visible = False
        '
        'CS_EDT_Key_D_UP
        '
        Me.CS_EDT_Key_D_UP.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_UP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_UP.ConfigText = "KEY;D_UP"
        Me.CS_EDT_Key_D_UP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_UP.Linecount = 1
        Me.CS_EDT_Key_D_UP.Location = New System.Drawing.Point(80, 250)
        Me.CS_EDT_Key_D_UP.LayoutKey = "X=3;Y=14"
        Me.CS_EDT_Key_D_UP.Name = "CS_EDT_Key_D_UP"
        Me.CS_EDT_Key_D_UP.Options = ""
        Me.CS_EDT_Key_D_UP.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_UP.SourceText = "CS_EDT_Key_D_UP"
        Me.CS_EDT_Key_D_UP.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_UP.TabIndex = 0
        Me.CS_EDT_Key_D_UP.TabStop = False
        Me.CS_EDT_Key_D_UP.Tag = ""
        Me.CS_EDT_Key_D_UP.Visible = False
        '
        'CS_pic_Key_D_SE
        '
        Me.CS_pic_Key_D_SE.PicSpec = "Arrow;-45"
        Me.CS_pic_Key_D_SE.ConfigText = ""
        Me.CS_pic_Key_D_SE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_SE.Location = New System.Drawing.Point(60, 150)
        Me.CS_pic_Key_D_SE.LayoutKey = "X=2;Y=9"
        Me.CS_pic_Key_D_SE.Name = "CS_pic_Key_D_SE"
        Me.CS_pic_Key_D_SE.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_SE.SourceText = "CS_EDT_Key_D_SE"
        Me.CS_pic_Key_D_SE.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_SE.TabIndex = 100
        Me.CS_pic_Key_D_SE.TabStop = False
        Me.CS_pic_Key_D_SE.Tag = ""
        Me.CS_pic_Key_D_SE.Visible = False
        '
        'CS_EDT_Key_D_NW
        '
        Me.CS_EDT_Key_D_NW.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_NW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_NW.ConfigText = "KEY;D_NW"
        Me.CS_EDT_Key_D_NW.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_NW.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_NW.Linecount = 1
        Me.CS_EDT_Key_D_NW.Location = New System.Drawing.Point(80, 230)
        Me.CS_EDT_Key_D_NW.LayoutKey = "X=3;Y=13"
        Me.CS_EDT_Key_D_NW.Name = "CS_EDT_Key_D_NW"
        Me.CS_EDT_Key_D_NW.Options = ""
        Me.CS_EDT_Key_D_NW.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_NW.SourceText = "CS_EDT_Key_D_NW"
        Me.CS_EDT_Key_D_NW.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_NW.TabIndex = 0
        Me.CS_EDT_Key_D_NW.TabStop = False
        Me.CS_EDT_Key_D_NW.Tag = ""
        Me.CS_EDT_Key_D_NW.Visible = False
        '
        'CS_pic_Key_D_NE
        '
        Me.CS_pic_Key_D_NE.PicSpec = "Arrow;45"
        Me.CS_pic_Key_D_NE.ConfigText = ""
        Me.CS_pic_Key_D_NE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_NE.Location = New System.Drawing.Point(60, 110)
        Me.CS_pic_Key_D_NE.LayoutKey = "X=2;Y=7"
        Me.CS_pic_Key_D_NE.Name = "CS_pic_Key_D_NE"
        Me.CS_pic_Key_D_NE.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_NE.SourceText = ""
        Me.CS_pic_Key_D_NE.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_NE.TabIndex = 100
        Me.CS_pic_Key_D_NE.TabStop = False
        Me.CS_pic_Key_D_NE.Tag = ""
        Me.CS_pic_Key_D_NE.Visible = False
        '
        'CS_EDT_Key_D_DN
        '
        Me.CS_EDT_Key_D_DN.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_DN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_DN.ConfigText = "KEY;D_DN"
        Me.CS_EDT_Key_D_DN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_DN.Linecount = 1
        Me.CS_EDT_Key_D_DN.Location = New System.Drawing.Point(80, 270)
        Me.CS_EDT_Key_D_DN.LayoutKey = "X=3;Y=15"
        Me.CS_EDT_Key_D_DN.Name = "CS_EDT_Key_D_DN"
        Me.CS_EDT_Key_D_DN.Options = ""
        Me.CS_EDT_Key_D_DN.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_DN.SourceText = "CS_EDT_Key_D_DN"
        Me.CS_EDT_Key_D_DN.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_DN.TabIndex = 0
        Me.CS_EDT_Key_D_DN.TabStop = False
        Me.CS_EDT_Key_D_DN.Tag = ""
        Me.CS_EDT_Key_D_DN.Visible = False
        '
        'CS_pic_Key_D_N
        '
        Me.CS_pic_Key_D_N.PicSpec = "Arrow;90"
        Me.CS_pic_Key_D_N.ConfigText = ""
        Me.CS_pic_Key_D_N.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_pic_Key_D_N.Location = New System.Drawing.Point(60, 90)
        Me.CS_pic_Key_D_N.LayoutKey = "X=2;Y=6"
        Me.CS_pic_Key_D_N.Name = "CS_pic_Key_D_N"
        Me.CS_pic_Key_D_N.Size = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_N.SourceText = ""
        Me.CS_pic_Key_D_N.NominalSize = New System.Drawing.Size(20, 20)
        Me.CS_pic_Key_D_N.TabIndex = 100
        Me.CS_pic_Key_D_N.TabStop = False
        Me.CS_pic_Key_D_N.Tag = ""
        Me.CS_pic_Key_D_N.Visible = False
        '
        'CS_EDT_Key_D_NE
        '
        Me.CS_EDT_Key_D_NE.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_NE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_NE.ConfigText = "KEY;D_NE"
        Me.CS_EDT_Key_D_NE.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_NE.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_NE.Linecount = 1
        Me.CS_EDT_Key_D_NE.Location = New System.Drawing.Point(80, 110)
        Me.CS_EDT_Key_D_NE.LayoutKey = "X=3;Y=7"
        Me.CS_EDT_Key_D_NE.Name = "CS_EDT_Key_D_NE"
        Me.CS_EDT_Key_D_NE.Options = ""
        Me.CS_EDT_Key_D_NE.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_NE.SourceText = "CS_EDT_Key_D_NE"
        Me.CS_EDT_Key_D_NE.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_NE.TabIndex = 0
        Me.CS_EDT_Key_D_NE.TabStop = False
        Me.CS_EDT_Key_D_NE.Tag = ""
        Me.CS_EDT_Key_D_NE.Visible = False
        '
        'CS_LBL_Key_KB_EN
        '
        Me.CS_LBL_Key_KB_EN.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_KB_EN.ConfigText = ""
        Me.CS_LBL_Key_KB_EN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_KB_EN.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_KB_EN.Location = New System.Drawing.Point(0, 70)
        Me.CS_LBL_Key_KB_EN.LayoutKey = "X=1;Y=5;L=2"
        Me.CS_LBL_Key_KB_EN.Name = "CS_LBL_Key_KB_EN"
        Me.CS_LBL_Key_KB_EN.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_KB_EN.SourceText = "CS_EDT_Key_KB_EN"
        Me.CS_LBL_Key_KB_EN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_KB_EN.TabIndex = 100
        Me.CS_LBL_Key_KB_EN.Tag = ""
        Me.CS_LBL_Key_KB_EN.Text = "Tastatursteuerung aktivieren:"
        Me.CS_LBL_Key_KB_EN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_KB_EN.Visible = False
        '
        'CS_EDT_Key_D_SW
        '
        Me.CS_EDT_Key_D_SW.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_D_SW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_D_SW.ConfigText = "KEY;D_SW"
        Me.CS_EDT_Key_D_SW.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_D_SW.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_D_SW.Linecount = 1
        Me.CS_EDT_Key_D_SW.Location = New System.Drawing.Point(80, 190)
        Me.CS_EDT_Key_D_SW.LayoutKey = "X=3;Y=11"
        Me.CS_EDT_Key_D_SW.Name = "CS_EDT_Key_D_SW"
        Me.CS_EDT_Key_D_SW.Options = ""
        Me.CS_EDT_Key_D_SW.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_D_SW.SourceText = "CS_EDT_Key_D_SW"
        Me.CS_EDT_Key_D_SW.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_D_SW.TabIndex = 0
        Me.CS_EDT_Key_D_SW.TabStop = False
        Me.CS_EDT_Key_D_SW.Tag = ""
        Me.CS_EDT_Key_D_SW.Visible = False
        '
        'CS_LBL_Key_S_DN
        '
        Me.CS_LBL_Key_S_DN.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_DN.ConfigText = ""
        Me.CS_LBL_Key_S_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_DN.Location = New System.Drawing.Point(0, 360)
        Me.CS_LBL_Key_S_DN.LayoutKey = "X=1;Y=20;L=2"
        Me.CS_LBL_Key_S_DN.Name = "CS_LBL_Key_S_DN"
        Me.CS_LBL_Key_S_DN.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_DN.SourceText = "CS_EDT_Key_S_DN"
        Me.CS_LBL_Key_S_DN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_DN.TabIndex = 100
        Me.CS_LBL_Key_S_DN.Tag = ""
        Me.CS_LBL_Key_S_DN.Text = "Drehzahl verringern:"
        Me.CS_LBL_Key_S_DN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_DN.Visible = False
        '
        'CS_EDT_Key_KB_EN
        '
        Me.CS_EDT_Key_KB_EN.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_KB_EN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_KB_EN.ConfigText = "KEY;KB_EN"
        Me.CS_EDT_Key_KB_EN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_KB_EN.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_KB_EN.Linecount = 1
        Me.CS_EDT_Key_KB_EN.Location = New System.Drawing.Point(80, 70)
        Me.CS_EDT_Key_KB_EN.LayoutKey = "X=3;Y=5"
        Me.CS_EDT_Key_KB_EN.Name = "CS_EDT_Key_KB_EN"
        Me.CS_EDT_Key_KB_EN.Options = ""
        Me.CS_EDT_Key_KB_EN.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_KB_EN.SourceText = "CS_EDT_Key_KB_EN;Hotkey_Tip"
        Me.CS_EDT_Key_KB_EN.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_KB_EN.TabIndex = 0
        Me.CS_EDT_Key_KB_EN.TabStop = False
        Me.CS_EDT_Key_KB_EN.Tag = ""
        Me.CS_EDT_Key_KB_EN.Visible = False
        '
        'CS_LBL_Key_S_UP
        '
        Me.CS_LBL_Key_S_UP.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_UP.ConfigText = ""
        Me.CS_LBL_Key_S_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_UP.Location = New System.Drawing.Point(0, 340)
        Me.CS_LBL_Key_S_UP.LayoutKey = "X=1;Y=19;L=2"
        Me.CS_LBL_Key_S_UP.Name = "CS_LBL_Key_S_UP"
        Me.CS_LBL_Key_S_UP.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_UP.SourceText = "CS_EDT_Key_S_UP"
        Me.CS_LBL_Key_S_UP.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_UP.TabIndex = 100
        Me.CS_LBL_Key_S_UP.Tag = ""
        Me.CS_LBL_Key_S_UP.Text = "Drehzahl erhöhen:"
        Me.CS_LBL_Key_S_UP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_UP.Visible = False
        '
        'CS_EDT_Key_F_UP
        '
        Me.CS_EDT_Key_F_UP.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_F_UP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_F_UP.ConfigText = "KEY;F_UP"
        Me.CS_EDT_Key_F_UP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_F_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_F_UP.Linecount = 1
        Me.CS_EDT_Key_F_UP.Location = New System.Drawing.Point(80, 300)
        Me.CS_EDT_Key_F_UP.LayoutKey = "X=3;Y=17"
        Me.CS_EDT_Key_F_UP.Name = "CS_EDT_Key_F_UP"
        Me.CS_EDT_Key_F_UP.Options = ""
        Me.CS_EDT_Key_F_UP.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_F_UP.SourceText = "CS_EDT_Key_F_UP"
        Me.CS_EDT_Key_F_UP.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_F_UP.TabIndex = 0
        Me.CS_EDT_Key_F_UP.TabStop = False
        Me.CS_EDT_Key_F_UP.Tag = ""
        Me.CS_EDT_Key_F_UP.Visible = False
        '
        'CS_LBL_Key_F_DN
        '
        Me.CS_LBL_Key_F_DN.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_F_DN.ConfigText = ""
        Me.CS_LBL_Key_F_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_F_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_F_DN.Location = New System.Drawing.Point(0, 320)
        Me.CS_LBL_Key_F_DN.LayoutKey = "X=1;Y=18;L=2"
        Me.CS_LBL_Key_F_DN.Name = "CS_LBL_Key_F_DN"
        Me.CS_LBL_Key_F_DN.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_F_DN.SourceText = "CS_EDT_Key_F_DN"
        Me.CS_LBL_Key_F_DN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_F_DN.TabIndex = 100
        Me.CS_LBL_Key_F_DN.Tag = ""
        Me.CS_LBL_Key_F_DN.Text = "Vorschub verringern:"
        Me.CS_LBL_Key_F_DN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_F_DN.Visible = False
        '
        'CS_EDT_Key_F_DN
        '
        Me.CS_EDT_Key_F_DN.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_F_DN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_F_DN.ConfigText = "KEY;F_DN"
        Me.CS_EDT_Key_F_DN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_F_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_F_DN.Linecount = 1
        Me.CS_EDT_Key_F_DN.Location = New System.Drawing.Point(80, 320)
        Me.CS_EDT_Key_F_DN.LayoutKey = "X=3;Y=18"
        Me.CS_EDT_Key_F_DN.Name = "CS_EDT_Key_F_DN"
        Me.CS_EDT_Key_F_DN.Options = ""
        Me.CS_EDT_Key_F_DN.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_F_DN.SourceText = "CS_EDT_Key_F_DN"
        Me.CS_EDT_Key_F_DN.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_F_DN.TabIndex = 0
        Me.CS_EDT_Key_F_DN.TabStop = False
        Me.CS_EDT_Key_F_DN.Tag = ""
        Me.CS_EDT_Key_F_DN.Visible = False
        '
        'CS_LBL_Key_F_UP
        '
        Me.CS_LBL_Key_F_UP.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_F_UP.ConfigText = ""
        Me.CS_LBL_Key_F_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_F_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_F_UP.Location = New System.Drawing.Point(0, 300)
        Me.CS_LBL_Key_F_UP.LayoutKey = "X=1;Y=17;L=2"
        Me.CS_LBL_Key_F_UP.Name = "CS_LBL_Key_F_UP"
        Me.CS_LBL_Key_F_UP.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_F_UP.SourceText = "CS_EDT_Key_F_UP"
        Me.CS_LBL_Key_F_UP.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_F_UP.TabIndex = 100
        Me.CS_LBL_Key_F_UP.Tag = ""
        Me.CS_LBL_Key_F_UP.Text = "Vorschub erhöhen:"
        Me.CS_LBL_Key_F_UP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_F_UP.Visible = False
        '
        'CS_EDT_Key_S_UP
        '
        Me.CS_EDT_Key_S_UP.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_UP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_UP.ConfigText = "KEY;S_UP"
        Me.CS_EDT_Key_S_UP.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_UP.Linecount = 1
        Me.CS_EDT_Key_S_UP.Location = New System.Drawing.Point(80, 340)
        Me.CS_EDT_Key_S_UP.LayoutKey = "X=3;Y=19"
        Me.CS_EDT_Key_S_UP.Name = "CS_EDT_Key_S_UP"
        Me.CS_EDT_Key_S_UP.Options = ""
        Me.CS_EDT_Key_S_UP.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_UP.SourceText = "CS_EDT_Key_S_UP"
        Me.CS_EDT_Key_S_UP.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_S_UP.TabIndex = 0
        Me.CS_EDT_Key_S_UP.TabStop = False
        Me.CS_EDT_Key_S_UP.Tag = ""
        Me.CS_EDT_Key_S_UP.Visible = False
        '
        'CS_LBL_Key_D_NW
        '
        Me.CS_LBL_Key_D_NW.ConfigText = ""
        Me.CS_LBL_Key_D_NW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_NW.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_NW.Location = New System.Drawing.Point(0, 230)
        Me.CS_LBL_Key_D_NW.LayoutKey = "X=1;Y=13"
        Me.CS_LBL_Key_D_NW.Name = "CS_LBL_Key_D_NW"
        Me.CS_LBL_Key_D_NW.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_NW.SourceText = "CS_EDT_Key_D_NW"
        Me.CS_LBL_Key_D_NW.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_NW.TabIndex = 100
        Me.CS_LBL_Key_D_NW.Tag = ""
        Me.CS_LBL_Key_D_NW.Text = "Nach hinten / links:"
        Me.CS_LBL_Key_D_NW.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_NW.Visible = False
        '
        'CS_EDT_Key_S_DN
        '
        Me.CS_EDT_Key_S_DN.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_DN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_DN.ConfigText = "KEY;S_DN"
        Me.CS_EDT_Key_S_DN.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_DN.Linecount = 1
        Me.CS_EDT_Key_S_DN.Location = New System.Drawing.Point(80, 360)
        Me.CS_EDT_Key_S_DN.LayoutKey = "X=3;Y=20"
        Me.CS_EDT_Key_S_DN.Name = "CS_EDT_Key_S_DN"
        Me.CS_EDT_Key_S_DN.Options = ""
        Me.CS_EDT_Key_S_DN.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_DN.SourceText = "CS_EDT_Key_S_DN"
        Me.CS_EDT_Key_S_DN.NominalSize = New System.Drawing.Size(100, 20)
        Me.CS_EDT_Key_S_DN.TabIndex = 0
        Me.CS_EDT_Key_S_DN.TabStop = False
        Me.CS_EDT_Key_S_DN.Tag = ""
        Me.CS_EDT_Key_S_DN.Visible = False
        '
        'CS_LBL_Key_D_W
        '
        Me.CS_LBL_Key_D_W.ConfigText = ""
        Me.CS_LBL_Key_D_W.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_W.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_W.Location = New System.Drawing.Point(0, 210)
        Me.CS_LBL_Key_D_W.LayoutKey = "X=1;Y=12"
        Me.CS_LBL_Key_D_W.Name = "CS_LBL_Key_D_W"
        Me.CS_LBL_Key_D_W.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_W.SourceText = "CS_EDT_Key_D_W"
        Me.CS_LBL_Key_D_W.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_W.TabIndex = 100
        Me.CS_LBL_Key_D_W.Tag = ""
        Me.CS_LBL_Key_D_W.Text = "Nach links:"
        Me.CS_LBL_Key_D_W.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_W.Visible = False
        '
        'CS_LBL_Key_SS
        '
        Me.CS_LBL_Key_SS.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_SS.ConfigText = ""
        Me.CS_LBL_Key_SS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_SS.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_SS.Location = New System.Drawing.Point(150, 90)
        Me.CS_LBL_Key_SS.LayoutKey = "X=5;Y=6"
        Me.CS_LBL_Key_SS.Name = "CS_LBL_Key_SS"
        Me.CS_LBL_Key_SS.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_SS.SourceText = "CS_EDT_Key_SS"
        Me.CS_LBL_Key_SS.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_SS.TabIndex = 100
        Me.CS_LBL_Key_SS.Tag = ""
        Me.CS_LBL_Key_SS.Text = "Schrittweise :"
        Me.CS_LBL_Key_SS.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_SS.Visible = False
        '
        'CS_LBL_Key_D_SW
        '
        Me.CS_LBL_Key_D_SW.ConfigText = ""
        Me.CS_LBL_Key_D_SW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_SW.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_SW.Location = New System.Drawing.Point(0, 190)
        Me.CS_LBL_Key_D_SW.LayoutKey = "X=1;Y=11"
        Me.CS_LBL_Key_D_SW.Name = "CS_LBL_Key_D_SW"
        Me.CS_LBL_Key_D_SW.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_SW.SourceText = "CS_EDT_Key_D_SW"
        Me.CS_LBL_Key_D_SW.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_SW.TabIndex = 100
        Me.CS_LBL_Key_D_SW.Tag = ""
        Me.CS_LBL_Key_D_SW.Text = "Nach vorne / links:"
        Me.CS_LBL_Key_D_SW.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_SW.Visible = False
        '
        'CS_LBL_Key
        '
        Me.CS_LBL_Key.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key.ConfigText = ""
        Me.CS_LBL_Key.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key.Location = New System.Drawing.Point(210, 70)
        Me.CS_LBL_Key.LayoutKey = "X=6;Y=5"
        Me.CS_LBL_Key.Name = "CS_LBL_Key"
        Me.CS_LBL_Key.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key.SourceText = "CS_LBL_Key"
        Me.CS_LBL_Key.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key.TabIndex = 100
        Me.CS_LBL_Key.Tag = ""
        Me.CS_LBL_Key.Text = "Taste:"
        Me.CS_LBL_Key.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_Key.Visible = False
        '
        'CS_LBL_Key_D_S
        '
        Me.CS_LBL_Key_D_S.ConfigText = ""
        Me.CS_LBL_Key_D_S.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_S.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_S.Location = New System.Drawing.Point(0, 170)
        Me.CS_LBL_Key_D_S.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_Key_D_S.Name = "CS_LBL_Key_D_S"
        Me.CS_LBL_Key_D_S.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_S.SourceText = "CS_EDT_Key_D_S"
        Me.CS_LBL_Key_D_S.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_S.TabIndex = 100
        Me.CS_LBL_Key_D_S.Tag = ""
        Me.CS_LBL_Key_D_S.Text = "Nach vorne:"
        Me.CS_LBL_Key_D_S.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_S.Visible = False
        '
        'CS_LBL_Feed
        '
        Me.CS_LBL_Feed.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Feed.ConfigText = ""
        Me.CS_LBL_Feed.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Feed.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Feed.Location = New System.Drawing.Point(270, 70)
        Me.CS_LBL_Feed.LayoutKey = "X=7;Y=5"
        Me.CS_LBL_Feed.Name = "CS_LBL_Feed"
        Me.CS_LBL_Feed.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Feed.SourceText = "CS_LBL_Feed"
        Me.CS_LBL_Feed.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Feed.TabIndex = 100
        Me.CS_LBL_Feed.Tag = ""
        Me.CS_LBL_Feed.Text = "Geschw.:"
        Me.CS_LBL_Feed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CS_LBL_Feed.Visible = False
        '
        'CS_LBL_Key_D_DN
        '
        Me.CS_LBL_Key_D_DN.ConfigText = ""
        Me.CS_LBL_Key_D_DN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_DN.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_DN.Location = New System.Drawing.Point(0, 270)
        Me.CS_LBL_Key_D_DN.LayoutKey = "X=1;Y=15"
        Me.CS_LBL_Key_D_DN.Name = "CS_LBL_Key_D_DN"
        Me.CS_LBL_Key_D_DN.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_DN.SourceText = "CS_EDT_Key_D_DN"
        Me.CS_LBL_Key_D_DN.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_DN.TabIndex = 100
        Me.CS_LBL_Key_D_DN.Tag = ""
        Me.CS_LBL_Key_D_DN.Text = "Nach unten:"
        Me.CS_LBL_Key_D_DN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_DN.Visible = False
        '
        'CS_LBL_Key_S_1
        '
        Me.CS_LBL_Key_S_1.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_1.ConfigText = ""
        Me.CS_LBL_Key_S_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_1.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_1.Location = New System.Drawing.Point(150, 110)
        Me.CS_LBL_Key_S_1.LayoutKey = "X=5;Y=7"
        Me.CS_LBL_Key_S_1.Name = "CS_LBL_Key_S_1"
        Me.CS_LBL_Key_S_1.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_1.SourceText = "CS_EDT_Key_S_1"
        Me.CS_LBL_Key_S_1.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_1.TabIndex = 100
        Me.CS_LBL_Key_S_1.Tag = ""
        Me.CS_LBL_Key_S_1.Text = "Geschwindigkeit 1:"
        Me.CS_LBL_Key_S_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_1.Visible = False
        '
        'CS_LBL_Key_D_UP
        '
        Me.CS_LBL_Key_D_UP.ConfigText = ""
        Me.CS_LBL_Key_D_UP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_UP.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_UP.Location = New System.Drawing.Point(0, 250)
        Me.CS_LBL_Key_D_UP.LayoutKey = "X=1;Y=14"
        Me.CS_LBL_Key_D_UP.Name = "CS_LBL_Key_D_UP"
        Me.CS_LBL_Key_D_UP.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_UP.SourceText = "CS_EDT_Key_D_UP"
        Me.CS_LBL_Key_D_UP.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_UP.TabIndex = 100
        Me.CS_LBL_Key_D_UP.Tag = ""
        Me.CS_LBL_Key_D_UP.Text = "Nach oben:"
        Me.CS_LBL_Key_D_UP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_UP.Visible = False
        '
        'CS_LBL_Key_S_2
        '
        Me.CS_LBL_Key_S_2.BackColor = System.Drawing.Color.White
        Me.CS_LBL_Key_S_2.ConfigText = ""
        Me.CS_LBL_Key_S_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_S_2.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_S_2.Location = New System.Drawing.Point(150, 130)
        Me.CS_LBL_Key_S_2.LayoutKey = "X=5;Y=8"
        Me.CS_LBL_Key_S_2.Name = "CS_LBL_Key_S_2"
        Me.CS_LBL_Key_S_2.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_2.SourceText = "CS_EDT_Key_S_2"
        Me.CS_LBL_Key_S_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_S_2.TabIndex = 100
        Me.CS_LBL_Key_S_2.Tag = ""
        Me.CS_LBL_Key_S_2.Text = "Geschwindigkeit 2:"
        Me.CS_LBL_Key_S_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_S_2.Visible = False
        '
        'CS_LBL_Key_D_SE
        '
        Me.CS_LBL_Key_D_SE.ConfigText = ""
        Me.CS_LBL_Key_D_SE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_SE.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_SE.Location = New System.Drawing.Point(0, 150)
        Me.CS_LBL_Key_D_SE.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_Key_D_SE.Name = "CS_LBL_Key_D_SE"
        Me.CS_LBL_Key_D_SE.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_SE.SourceText = "CS_EDT_Key_D_SE"
        Me.CS_LBL_Key_D_SE.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_SE.TabIndex = 100
        Me.CS_LBL_Key_D_SE.Tag = ""
        Me.CS_LBL_Key_D_SE.Text = "Nach vorne / rechts:"
        Me.CS_LBL_Key_D_SE.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_SE.Visible = False
        '
        'CS_EDT_Key_SS
        '
        Me.CS_EDT_Key_SS.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_SS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_SS.ConfigText = "KEY;SS"
        Me.CS_EDT_Key_SS.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_SS.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_SS.Linecount = 1
        Me.CS_EDT_Key_SS.Location = New System.Drawing.Point(210, 90)
        Me.CS_EDT_Key_SS.LayoutKey = "X=6;Y=6"
        Me.CS_EDT_Key_SS.Name = "CS_EDT_Key_SS"
        Me.CS_EDT_Key_SS.Options = ""
        Me.CS_EDT_Key_SS.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_SS.SourceText = "CS_EDT_Key_SS"
        Me.CS_EDT_Key_SS.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_Key_SS.TabIndex = 0
        Me.CS_EDT_Key_SS.TabStop = False
        Me.CS_EDT_Key_SS.Tag = ""
        Me.CS_EDT_Key_SS.Visible = False
        '
        'CS_LBL_Key_D_E
        '
        Me.CS_LBL_Key_D_E.ConfigText = ""
        Me.CS_LBL_Key_D_E.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Key_D_E.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Key_D_E.Location = New System.Drawing.Point(0, 130)
        Me.CS_LBL_Key_D_E.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_Key_D_E.Name = "CS_LBL_Key_D_E"
        Me.CS_LBL_Key_D_E.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_E.SourceText = "CS_EDT_Key_D_E"
        Me.CS_LBL_Key_D_E.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_Key_D_E.TabIndex = 100
        Me.CS_LBL_Key_D_E.Tag = ""
        Me.CS_LBL_Key_D_E.Text = "Nach rechts:"
        Me.CS_LBL_Key_D_E.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Key_D_E.Visible = False
        '
        'CS_EDT_Key_S_2
        '
        Me.CS_EDT_Key_S_2.BackColor = System.Drawing.Color.White
        Me.CS_EDT_Key_S_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CS_EDT_Key_S_2.ConfigText = "KEY;S2"
        Me.CS_EDT_Key_S_2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_EDT_Key_S_2.ForeColor = System.Drawing.Color.Black
        Me.CS_EDT_Key_S_2.Linecount = 1
        Me.CS_EDT_Key_S_2.Location = New System.Drawing.Point(210, 130)
        Me.CS_EDT_Key_S_2.LayoutKey = "X=6;Y=8"
        Me.CS_EDT_Key_S_2.Name = "CS_EDT_Key_S_2"
        Me.CS_EDT_Key_S_2.Options = ""
        Me.CS_EDT_Key_S_2.Size = New System.Drawing.Size(60, 21)
        Me.CS_EDT_Key_S_2.SourceText = "CS_EDT_Key_S_2"
        Me.CS_EDT_Key_S_2.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_EDT_Key_S_2.TabIndex = 0
        Me.CS_EDT_Key_S_2.TabStop = False
        Me.CS_EDT_Key_S_2.Tag = ""
        Me.CS_EDT_Key_S_2.Visible = False
        '
        'CS_LBL_Key_D_NE
        '
        Me.CS_LBL_Key_D_NE.ConfigText = ""
    End Sub

End Class
End Namespace
