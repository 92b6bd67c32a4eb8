Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_Auto
    Inherits DialogForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.AU_UD_Drill_A = New Calleza.SteppedNumberBox()
        Me.AU_BTN_Cancel = New Calleza.ImageButton()
        Me.AU_BTN_OK = New Calleza.ImageButton()
        Me.AU_CHK_drill = New Calleza.ImageCheckBox()
        Me.AU_CHK_CP = New Calleza.ImageCheckBox()
        Me.AU_UD_Drill_B = New Calleza.SteppedNumberBox()
        Me.AU_UD_CP_B = New Calleza.SteppedNumberBox()
        Me.AU_UD_CP_A = New Calleza.SteppedNumberBox()
        Me.AU_CHK_C1 = New Calleza.ImageCheckBox()
        Me.AU_CHK_OE = New Calleza.ImageCheckBox()
        Me.AU_CHK_C2 = New Calleza.ImageCheckBox()
        Me.AU_CHK_CE = New Calleza.ImageCheckBox()
        Me.AU_CHK_CC = New Calleza.ImageCheckBox()
        Me.AU_CHK_OC = New Calleza.ImageCheckBox()
        Me.AU_LBL_Circles = New Calleza.InfoLabel()
        Me.AU_LBL_C = New Calleza.InfoLabel()
        Me.AU_LBL_O = New Calleza.InfoLabel()
        Me.AU_CHK_CCI = New Calleza.ImageCheckBox()
        Me.AU_CHK_CCA = New Calleza.ImageCheckBox()
        Me.AU_LBL_Bis_1 = New Calleza.InfoLabel()
        Me.AU_LBL_Bis_2 = New Calleza.InfoLabel()
        Me.AU_PNL_3 = New PanelControl()
        Me.AU_PNL_1 = New PanelControl()
        Me.AU_PNL_2 = New PanelControl()
        Me.AU_CHK_Frame = New Calleza.ImageCheckBox()
        CType(Me.AU_BTN_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AU_BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AU_PNL_3.SuspendLayout()
        Me.AU_PNL_1.SuspendLayout()
        Me.AU_PNL_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AU_UD_Drill_A
        '
        Me.AU_UD_Drill_A.Auto = False
        Me.AU_UD_Drill_A.BackColor = System.Drawing.Color.White
        Me.AU_UD_Drill_A.ConfigText = "DA"
        Me.AU_UD_Drill_A.Custom_Format = ""
        Me.AU_UD_Drill_A.DefaultValue = 3R
        Me.AU_UD_Drill_A.Inc = -1R
        Me.AU_UD_Drill_A.Location = New System.Drawing.Point(100, 20)
        Me.AU_UD_Drill_A.LayoutKey = "X=3;Y=2"
        Me.AU_UD_Drill_A.Margin = New System.Windows.Forms.Padding(5)
        Me.AU_UD_Drill_A.Max = 1000R
        Me.AU_UD_Drill_A.Min = 0R
        Me.AU_UD_Drill_A.Name = "AU_UD_Drill_A"
        Me.AU_UD_Drill_A.Options = ""
        Me.AU_UD_Drill_A.Size = New System.Drawing.Size(80, 20)
        Me.AU_UD_Drill_A.SourceText = "AU_UD_Drill_A"
        Me.AU_UD_Drill_A.Stellen = -1
        Me.AU_UD_Drill_A.Steps = True
        Me.AU_UD_Drill_A.NominalSize = New System.Drawing.Size(80, 20)
        Me.AU_UD_Drill_A.TabIndex = 1001
        Me.AU_UD_Drill_A.Tag = ""
        Me.AU_UD_Drill_A.Unit = Calleza.Unit2.Length
        '
        'AU_BTN_Cancel
        '
        Me.AU_BTN_Cancel.PicSpec = "No"
        Me.AU_BTN_Cancel.Align = Calleza.Alignment.C
        Me.AU_BTN_Cancel.ConfigText = "Cancel"
        Me.AU_BTN_Cancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_BTN_Cancel.Location = New System.Drawing.Point(0, 0)
        Me.AU_BTN_Cancel.LayoutKey = "X=1;Y=1"
        Me.AU_BTN_Cancel.Name = "AU_BTN_Cancel"
        Me.AU_BTN_Cancel.Size = New System.Drawing.Size(140, 30)
        Me.AU_BTN_Cancel.SourceText = "Cancel"
        Me.AU_BTN_Cancel.NominalSize = New System.Drawing.Size(140, 30)
        Me.AU_BTN_Cancel.TabIndex = 0
        Me.AU_BTN_Cancel.TabStop = False
        Me.AU_BTN_Cancel.Tag = ""
        '
        'AU_BTN_OK
        '
        Me.AU_BTN_OK.PicSpec = "Yes"
        Me.AU_BTN_OK.Align = Calleza.Alignment.C
        Me.AU_BTN_OK.ConfigText = "OK"
        Me.AU_BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_BTN_OK.Location = New System.Drawing.Point(140, 0)
        Me.AU_BTN_OK.LayoutKey = "X=2;Y=1"
        Me.AU_BTN_OK.Name = "AU_BTN_OK"
        Me.AU_BTN_OK.Size = New System.Drawing.Size(140, 30)
        Me.AU_BTN_OK.SourceText = "OK"
        Me.AU_BTN_OK.NominalSize = New System.Drawing.Size(140, 30)
        Me.AU_BTN_OK.TabIndex = 0
        Me.AU_BTN_OK.TabStop = False
        Me.AU_BTN_OK.Tag = ""
        '
        'AU_CHK_drill
        '
        Me.AU_CHK_drill.AutoSize = True
        Me.AU_CHK_drill.BackColor = System.Drawing.Color.White
        Me.AU_CHK_drill.ConfigText = ""
        Me.AU_CHK_drill.DefaultChecked = True
        Me.AU_CHK_drill.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_drill.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_drill.Location = New System.Drawing.Point(0, 20)
        Me.AU_CHK_drill.LayoutKey = "X=2;Y=2;Align=L"
        Me.AU_CHK_drill.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_drill.Name = "AU_CHK_drill"
        Me.AU_CHK_drill.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_drill.SourceText = "AU_CHK_drill"
        Me.AU_CHK_drill.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_drill.TabIndex = 0
        '
        'AU_CHK_CP
        '
        Me.AU_CHK_CP.AutoSize = True
        Me.AU_CHK_CP.BackColor = System.Drawing.Color.White
        Me.AU_CHK_CP.ConfigText = ""
        Me.AU_CHK_CP.DefaultChecked = True
        Me.AU_CHK_CP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_CP.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_CP.Location = New System.Drawing.Point(0, 40)
        Me.AU_CHK_CP.LayoutKey = "X=2;Y=3;Align=L"
        Me.AU_CHK_CP.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_CP.Name = "AU_CHK_CP"
        Me.AU_CHK_CP.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CP.SourceText = "AU_CHK_CP"
        Me.AU_CHK_CP.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CP.TabIndex = 0
        '
        'AU_UD_Drill_B
        '
        Me.AU_UD_Drill_B.Auto = False
        Me.AU_UD_Drill_B.BackColor = System.Drawing.Color.White
        Me.AU_UD_Drill_B.ConfigText = "DB"
        Me.AU_UD_Drill_B.Custom_Format = ""
        Me.AU_UD_Drill_B.DefaultValue = 3R
        Me.AU_UD_Drill_B.Inc = -1R
        Me.AU_UD_Drill_B.Location = New System.Drawing.Point(230, 20)
        Me.AU_UD_Drill_B.LayoutKey = "X=5;Y=2"
        Me.AU_UD_Drill_B.Margin = New System.Windows.Forms.Padding(5)
        Me.AU_UD_Drill_B.Max = 1000R
        Me.AU_UD_Drill_B.Min = 0R
        Me.AU_UD_Drill_B.Name = "AU_UD_Drill_B"
        Me.AU_UD_Drill_B.Options = ""
        Me.AU_UD_Drill_B.Size = New System.Drawing.Size(80, 20)
        Me.AU_UD_Drill_B.SourceText = "AU_UD_Drill_B"
        Me.AU_UD_Drill_B.Stellen = -1
        Me.AU_UD_Drill_B.Steps = True
        Me.AU_UD_Drill_B.NominalSize = New System.Drawing.Size(80, 20)
        Me.AU_UD_Drill_B.TabIndex = 1002
        Me.AU_UD_Drill_B.Tag = ""
        Me.AU_UD_Drill_B.Unit = Calleza.Unit2.Length
        '
        'AU_UD_CP_B
        '
        Me.AU_UD_CP_B.Auto = False
        Me.AU_UD_CP_B.BackColor = System.Drawing.Color.White
        Me.AU_UD_CP_B.ConfigText = "PB"
        Me.AU_UD_CP_B.Custom_Format = ""
        Me.AU_UD_CP_B.DefaultValue = 3R
        Me.AU_UD_CP_B.Inc = -1R
        Me.AU_UD_CP_B.Location = New System.Drawing.Point(230, 40)
        Me.AU_UD_CP_B.LayoutKey = "X=5;Y=3"
        Me.AU_UD_CP_B.Margin = New System.Windows.Forms.Padding(5)
        Me.AU_UD_CP_B.Max = 1000R
        Me.AU_UD_CP_B.Min = 0R
        Me.AU_UD_CP_B.Name = "AU_UD_CP_B"
        Me.AU_UD_CP_B.Options = ""
        Me.AU_UD_CP_B.Size = New System.Drawing.Size(80, 20)
        Me.AU_UD_CP_B.SourceText = "AU_UD_CP_B"
        Me.AU_UD_CP_B.Stellen = -1
        Me.AU_UD_CP_B.Steps = True
        Me.AU_UD_CP_B.NominalSize = New System.Drawing.Size(80, 20)
        Me.AU_UD_CP_B.TabIndex = 1004
        Me.AU_UD_CP_B.Tag = ""
        Me.AU_UD_CP_B.Unit = Calleza.Unit2.Length
        '
        'AU_UD_CP_A
        '
        Me.AU_UD_CP_A.Auto = False
        Me.AU_UD_CP_A.BackColor = System.Drawing.Color.White
        Me.AU_UD_CP_A.ConfigText = "PA"
        Me.AU_UD_CP_A.Custom_Format = ""
        Me.AU_UD_CP_A.DefaultValue = 3R
        Me.AU_UD_CP_A.Inc = -1R
        Me.AU_UD_CP_A.Location = New System.Drawing.Point(100, 40)
        Me.AU_UD_CP_A.LayoutKey = "X=3;Y=3"
        Me.AU_UD_CP_A.Margin = New System.Windows.Forms.Padding(5)
        Me.AU_UD_CP_A.Max = 1000R
        Me.AU_UD_CP_A.Min = 0R
        Me.AU_UD_CP_A.Name = "AU_UD_CP_A"
        Me.AU_UD_CP_A.Options = ""
        Me.AU_UD_CP_A.Size = New System.Drawing.Size(80, 20)
        Me.AU_UD_CP_A.SourceText = "AU_UD_CP_A"
        Me.AU_UD_CP_A.Stellen = -1
        Me.AU_UD_CP_A.Steps = True
        Me.AU_UD_CP_A.NominalSize = New System.Drawing.Size(80, 20)
        Me.AU_UD_CP_A.TabIndex = 1003
        Me.AU_UD_CP_A.Tag = ""
        Me.AU_UD_CP_A.Unit = Calleza.Unit2.Length
        '
        'AU_CHK_C1
        '
        Me.AU_CHK_C1.AutoSize = True
        Me.AU_CHK_C1.BackColor = System.Drawing.Color.White
        Me.AU_CHK_C1.ConfigText = "C"
        Me.AU_CHK_C1.DefaultChecked = True
        Me.AU_CHK_C1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_C1.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_C1.Location = New System.Drawing.Point(0, 20)
        Me.AU_CHK_C1.LayoutKey = "X=2;Y=2;Align=L;GRP=C"
        Me.AU_CHK_C1.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_C1.Name = "AU_CHK_C1"
        Me.AU_CHK_C1.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_C1.SourceText = "AU_CHK_C1"
        Me.AU_CHK_C1.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_C1.TabIndex = 0
        '
        'AU_CHK_OE
        '
        Me.AU_CHK_OE.AutoSize = True
        Me.AU_CHK_OE.BackColor = System.Drawing.Color.White
        Me.AU_CHK_OE.ConfigText = "O"
        Me.AU_CHK_OE.DefaultChecked = True
        Me.AU_CHK_OE.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_OE.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_OE.Location = New System.Drawing.Point(0, 160)
        Me.AU_CHK_OE.LayoutKey = "X=2;Y=9;Align=L;GRP=O"
        Me.AU_CHK_OE.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_OE.Name = "AU_CHK_OE"
        Me.AU_CHK_OE.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_OE.SourceText = "AU_CHK_OE"
        Me.AU_CHK_OE.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_OE.TabIndex = 0
        '
        'AU_CHK_C2
        '
        Me.AU_CHK_C2.AutoSize = True
        Me.AU_CHK_C2.BackColor = System.Drawing.Color.White
        Me.AU_CHK_C2.ConfigText = "C"
        Me.AU_CHK_C2.DefaultChecked = False
        Me.AU_CHK_C2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_C2.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_C2.Location = New System.Drawing.Point(0, 40)
        Me.AU_CHK_C2.LayoutKey = "X=2;Y=3;Align=L;GRP=C"
        Me.AU_CHK_C2.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_C2.Name = "AU_CHK_C2"
        Me.AU_CHK_C2.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_C2.SourceText = "AU_CHK_C2"
        Me.AU_CHK_C2.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_C2.TabIndex = 0
        '
        'AU_CHK_CE
        '
        Me.AU_CHK_CE.AutoSize = True
        Me.AU_CHK_CE.BackColor = System.Drawing.Color.White
        Me.AU_CHK_CE.ConfigText = "C"
        Me.AU_CHK_CE.DefaultChecked = False
        Me.AU_CHK_CE.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_CE.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_CE.Location = New System.Drawing.Point(0, 60)
        Me.AU_CHK_CE.LayoutKey = "X=2;Y=4;Align=L;GRP=C"
        Me.AU_CHK_CE.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_CE.Name = "AU_CHK_CE"
        Me.AU_CHK_CE.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CE.SourceText = "AU_CHK_CE"
        Me.AU_CHK_CE.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CE.TabIndex = 0
        '
        'AU_CHK_CC
        '
        Me.AU_CHK_CC.AutoSize = True
        Me.AU_CHK_CC.BackColor = System.Drawing.Color.White
        Me.AU_CHK_CC.ConfigText = "C"
        Me.AU_CHK_CC.DefaultChecked = False
        Me.AU_CHK_CC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_CC.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_CC.Location = New System.Drawing.Point(0, 120)
        Me.AU_CHK_CC.LayoutKey = "X=2;Y=7;Align=L;GRP=C"
        Me.AU_CHK_CC.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_CC.Name = "AU_CHK_CC"
        Me.AU_CHK_CC.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CC.SourceText = "AU_CHK_CC"
        Me.AU_CHK_CC.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CC.TabIndex = 0
        '
        'AU_CHK_OC
        '
        Me.AU_CHK_OC.AutoSize = True
        Me.AU_CHK_OC.BackColor = System.Drawing.Color.White
        Me.AU_CHK_OC.ConfigText = "O"
        Me.AU_CHK_OC.DefaultChecked = False
        Me.AU_CHK_OC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_OC.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_OC.Location = New System.Drawing.Point(0, 180)
        Me.AU_CHK_OC.LayoutKey = "X=2;Y=10;Align=L;GRP=O"
        Me.AU_CHK_OC.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_OC.Name = "AU_CHK_OC"
        Me.AU_CHK_OC.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_OC.SourceText = "AU_CHK_OC"
        Me.AU_CHK_OC.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_OC.TabIndex = 0
        '
        'AU_LBL_Circles
        '
        Me.AU_LBL_Circles.ConfigText = ""
        Me.AU_LBL_Circles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_LBL_Circles.ForeColor = System.Drawing.Color.Black
        Me.AU_LBL_Circles.Location = New System.Drawing.Point(0, 0)
        Me.AU_LBL_Circles.LayoutKey = "X=1;Y=1;L=5"
        Me.AU_LBL_Circles.Name = "AU_LBL_Circles"
        Me.AU_LBL_Circles.Size = New System.Drawing.Size(100, 20)
        Me.AU_LBL_Circles.SourceText = "AU_LBL_Circles"
        Me.AU_LBL_Circles.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_LBL_Circles.TabIndex = 0
        Me.AU_LBL_Circles.Tag = ""
        Me.AU_LBL_Circles.Text = "Kreise:"
        '
        'AU_LBL_C
        '
        Me.AU_LBL_C.ConfigText = ""
        Me.AU_LBL_C.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_LBL_C.ForeColor = System.Drawing.Color.Black
        Me.AU_LBL_C.Location = New System.Drawing.Point(0, 0)
        Me.AU_LBL_C.LayoutKey = "X=1;Y=1;L=2"
        Me.AU_LBL_C.Name = "AU_LBL_C"
        Me.AU_LBL_C.Size = New System.Drawing.Size(100, 20)
        Me.AU_LBL_C.SourceText = "AU_LBL_C"
        Me.AU_LBL_C.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_LBL_C.TabIndex = 0
        Me.AU_LBL_C.Tag = ""
        Me.AU_LBL_C.Text = "Geschlossene Konturen:"
        '
        'AU_LBL_O
        '
        Me.AU_LBL_O.ConfigText = ""
        Me.AU_LBL_O.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_LBL_O.ForeColor = System.Drawing.Color.Black
        Me.AU_LBL_O.Location = New System.Drawing.Point(0, 140)
        Me.AU_LBL_O.LayoutKey = "X=1;Y=8;L=2"
        Me.AU_LBL_O.Name = "AU_LBL_O"
        Me.AU_LBL_O.Size = New System.Drawing.Size(100, 20)
        Me.AU_LBL_O.SourceText = "AU_LBL_O"
        Me.AU_LBL_O.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_LBL_O.TabIndex = 0
        Me.AU_LBL_O.Tag = ""
        Me.AU_LBL_O.Text = "Offene Konturen:"
        '
        'AU_CHK_CCI
        '
        Me.AU_CHK_CCI.AutoSize = True
        Me.AU_CHK_CCI.BackColor = System.Drawing.Color.White
        Me.AU_CHK_CCI.ConfigText = "C"
        Me.AU_CHK_CCI.DefaultChecked = False
        Me.AU_CHK_CCI.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_CCI.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_CCI.Location = New System.Drawing.Point(0, 79)
        Me.AU_CHK_CCI.LayoutKey = "X=2;Y=5;Align=L;GRP=C"
        Me.AU_CHK_CCI.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_CCI.Name = "AU_CHK_CCI"
        Me.AU_CHK_CCI.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CCI.SourceText = "AU_CHK_CCI"
        Me.AU_CHK_CCI.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CCI.TabIndex = 0
        '
        'AU_CHK_CCA
        '
        Me.AU_CHK_CCA.AutoSize = True
        Me.AU_CHK_CCA.BackColor = System.Drawing.Color.White
        Me.AU_CHK_CCA.ConfigText = "C"
        Me.AU_CHK_CCA.DefaultChecked = False
        Me.AU_CHK_CCA.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_CCA.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_CCA.Location = New System.Drawing.Point(0, 99)
        Me.AU_CHK_CCA.LayoutKey = "X=2;Y=6;Align=L;GRP=C"
        Me.AU_CHK_CCA.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_CCA.Name = "AU_CHK_CCA"
        Me.AU_CHK_CCA.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CCA.SourceText = "AU_CHK_CCA"
        Me.AU_CHK_CCA.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_CCA.TabIndex = 0
        '
        'AU_LBL_Bis_1
        '
        Me.AU_LBL_Bis_1.ConfigText = ""
        Me.AU_LBL_Bis_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_LBL_Bis_1.ForeColor = System.Drawing.Color.Black
        Me.AU_LBL_Bis_1.Location = New System.Drawing.Point(180, 20)
        Me.AU_LBL_Bis_1.LayoutKey = "X=4;Y=2"
        Me.AU_LBL_Bis_1.Name = "AU_LBL_Bis_1"
        Me.AU_LBL_Bis_1.Size = New System.Drawing.Size(50, 20)
        Me.AU_LBL_Bis_1.SourceText = "AU_LBL_Bis"
        Me.AU_LBL_Bis_1.NominalSize = New System.Drawing.Size(50, 20)
        Me.AU_LBL_Bis_1.TabIndex = 1
        Me.AU_LBL_Bis_1.Tag = ""
        Me.AU_LBL_Bis_1.Text = "bis:"
        '
        'AU_LBL_Bis_2
        '
        Me.AU_LBL_Bis_2.ConfigText = ""
        Me.AU_LBL_Bis_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.AU_LBL_Bis_2.ForeColor = System.Drawing.Color.Black
        Me.AU_LBL_Bis_2.Location = New System.Drawing.Point(180, 40)
        Me.AU_LBL_Bis_2.LayoutKey = "X=4;Y=3"
        Me.AU_LBL_Bis_2.Name = "AU_LBL_Bis_2"
        Me.AU_LBL_Bis_2.Size = New System.Drawing.Size(50, 20)
        Me.AU_LBL_Bis_2.SourceText = "AU_LBL_Bis"
        Me.AU_LBL_Bis_2.NominalSize = New System.Drawing.Size(50, 20)
        Me.AU_LBL_Bis_2.TabIndex = 2
        Me.AU_LBL_Bis_2.Tag = ""
        Me.AU_LBL_Bis_2.Text = "bis:"
        '
        'AU_PNL_3
        '
        Me.AU_PNL_3.Controls.Add(Me.AU_BTN_Cancel)
        Me.AU_PNL_3.Controls.Add(Me.AU_BTN_OK)
        Me.AU_PNL_3.Location = New System.Drawing.Point(0, 283)
        Me.AU_PNL_3.LayoutKey = ""
        Me.AU_PNL_3.Name = "AU_PNL_3"
        Me.AU_PNL_3.Size = New System.Drawing.Size(280, 30)
        Me.AU_PNL_3.TabIndex = 3
        '
        'AU_PNL_1
        '
        Me.AU_PNL_1.Controls.Add(Me.AU_LBL_Circles)
        Me.AU_PNL_1.Controls.Add(Me.AU_UD_Drill_A)
        Me.AU_PNL_1.Controls.Add(Me.AU_LBL_Bis_2)
        Me.AU_PNL_1.Controls.Add(Me.AU_CHK_drill)
        Me.AU_PNL_1.Controls.Add(Me.AU_LBL_Bis_1)
        Me.AU_PNL_1.Controls.Add(Me.AU_CHK_CP)
        Me.AU_PNL_1.Controls.Add(Me.AU_UD_Drill_B)
        Me.AU_PNL_1.Controls.Add(Me.AU_UD_CP_A)
        Me.AU_PNL_1.Controls.Add(Me.AU_UD_CP_B)
        Me.AU_PNL_1.Location = New System.Drawing.Point(0, 0)
        Me.AU_PNL_1.LayoutKey = ""
        Me.AU_PNL_1.Name = "AU_PNL_1"
        Me.AU_PNL_1.Size = New System.Drawing.Size(310, 60)
        Me.AU_PNL_1.TabIndex = 4
        '
        'AU_PNL_2
        '
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_Frame)
        Me.AU_PNL_2.Controls.Add(Me.AU_LBL_C)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_C1)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_OE)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_CCA)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_C2)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_CCI)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_CE)
        Me.AU_PNL_2.Controls.Add(Me.AU_LBL_O)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_CC)
        Me.AU_PNL_2.Controls.Add(Me.AU_CHK_OC)
        Me.AU_PNL_2.Location = New System.Drawing.Point(0, 60)
        Me.AU_PNL_2.LayoutKey = ""
        Me.AU_PNL_2.Name = "AU_PNL_2"
        Me.AU_PNL_2.Size = New System.Drawing.Size(100, 224)
        Me.AU_PNL_2.TabIndex = 5
        '
        'AU_CHK_Frame
        '
        Me.AU_CHK_Frame.AutoSize = True
        Me.AU_CHK_Frame.BackColor = System.Drawing.Color.White
        Me.AU_CHK_Frame.ConfigText = ""
        Me.AU_CHK_Frame.DefaultChecked = False
        Me.AU_CHK_Frame.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.AU_CHK_Frame.ForeColor = System.Drawing.Color.Black
        Me.AU_CHK_Frame.Location = New System.Drawing.Point(0, 204)
        Me.AU_CHK_Frame.LayoutKey = "X=1;Y=12;Align=L;L=2"
        Me.AU_CHK_Frame.Margin = New System.Windows.Forms.Padding(4)
        Me.AU_CHK_Frame.Name = "AU_CHK_Frame"
        Me.AU_CHK_Frame.Size = New System.Drawing.Size(100, 20)
        Me.AU_CHK_Frame.SourceText = "AU_CHK_Frame"
        Me.AU_CHK_Frame.NominalSize = New System.Drawing.Size(100, 20)
        Me.AU_CHK_Frame.TabIndex = 1
        '
        'dlg_Auto
        '
        Me.ClientSize = New System.Drawing.Size(310, 344)
        Me.Controls.Add(Me.AU_PNL_2)
        Me.Controls.Add(Me.AU_PNL_1)
        Me.Controls.Add(Me.AU_PNL_3)
        Me.Name = "dlg_Auto"
        Me.SourceText = "dlg_Auto"
        Me.Text = "Automatische Fräsbahnerkennung"
        Me.TopMost = True
        CType(Me.AU_BTN_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AU_BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AU_PNL_3.ResumeLayout(False)
        Me.AU_PNL_1.ResumeLayout(False)
        Me.AU_PNL_1.PerformLayout()
        Me.AU_PNL_2.ResumeLayout(False)
        Me.AU_PNL_2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AU_BTN_Cancel As ImageButton
    Friend WithEvents AU_BTN_OK As ImageButton
    Friend WithEvents AU_UD_Drill_A As SteppedNumberBox
    Friend WithEvents AU_CHK_drill As ImageCheckBox
    Friend WithEvents AU_CHK_CP As ImageCheckBox
    Friend WithEvents AU_UD_Drill_B As SteppedNumberBox
    Friend WithEvents AU_UD_CP_B As SteppedNumberBox
    Friend WithEvents AU_UD_CP_A As SteppedNumberBox
    Friend WithEvents AU_CHK_C1 As ImageCheckBox
    Friend WithEvents AU_CHK_OE As ImageCheckBox
    Friend WithEvents AU_CHK_C2 As ImageCheckBox
    Friend WithEvents AU_CHK_CE As ImageCheckBox
    Friend WithEvents AU_CHK_CC As ImageCheckBox
    Friend WithEvents AU_CHK_OC As ImageCheckBox
    Friend WithEvents AU_LBL_Circles As InfoLabel
    Friend WithEvents AU_LBL_C As InfoLabel
    Friend WithEvents AU_LBL_O As InfoLabel
    Friend WithEvents AU_CHK_CCI As ImageCheckBox
    Friend WithEvents AU_CHK_CCA As ImageCheckBox
    Friend WithEvents AU_LBL_Bis_1 As InfoLabel
    Friend WithEvents AU_LBL_Bis_2 As InfoLabel
    Friend WithEvents AU_PNL_3 As PanelControl
    Friend WithEvents AU_PNL_1 As PanelControl
    Friend WithEvents AU_PNL_2 As PanelControl
    Friend WithEvents AU_CHK_Frame As ImageCheckBox
End Class
End Namespace
