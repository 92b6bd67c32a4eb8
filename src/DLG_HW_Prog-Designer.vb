Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DLG_HW_Prog
    Inherits DialogForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so it still runs if disposing the component container
        ' throws.
        Try
            ' Only true from an explicit Dispose call, since the other disposable objects may no
            ' longer be touched when disposing is false; the Nothing test is needed because
            ' InitializeComponent never assigns components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.HW_LBL_Prog = New Calleza.InfoLabel()
        Me.HW_LST_Prog = New Calleza.DropDown()
        Me.HW_LBL_Prog_COM = New Calleza.InfoLabel()
        Me.HW_EDT_Prog_COM = New Calleza.EditField()
        Me.HW_EDT_Target_COM = New Calleza.EditField()
        Me.HW_LBL_Target_COM = New Calleza.InfoLabel()
        Me.HW_LBL_Preset = New Calleza.InfoLabel()
        Me.HW_LST_Preset = New Calleza.DropDown()
        Me.HW_CHK_Autosquare = New Calleza.ImageCheckBox()
        Me.HW_CHK_Handwheel = New Calleza.ImageCheckBox()
        Me.HW_LBL_Number_00 = New Calleza.InfoLabel()
        Me.HW_PNL_3 = New PanelControl()
        Me.HW_UD_ADC_CNT = New Calleza.SteppedNumberBox()
        Me.HW_UD_OUT_CNT = New Calleza.SteppedNumberBox()
        Me.HW_UD_INP_CNT = New Calleza.SteppedNumberBox()
        Me.HW_LST_Out_00 = New Calleza.DropDown()
        Me.HW_LBL_Out_Port = New Calleza.InfoLabel()
        Me.HW_LST_ADC_TYP_00 = New Calleza.DropDown()
        Me.HW_LST_ADC_CHN_00 = New Calleza.DropDown()
        Me.HW_LBL_ADC_TYP = New Calleza.InfoLabel()
        Me.HW_LBL_ADC_CHN = New Calleza.InfoLabel()
        Me.HW_LST_INP_00 = New Calleza.DropDown()
        Me.HW_LBL_Dig_Input = New Calleza.InfoLabel()
        Me.HW_CHK_Spindle_Out = New Calleza.ImageCheckBox()
        Me.HW_CHK_USB_ISO = New Calleza.ImageCheckBox()
        Me.HW_CHK_RPM_Out = New Calleza.ImageCheckBox()
        Me.HW_CHK_FRQ_In = New Calleza.ImageCheckBox()
        Me.HW_CHK_MMS_Out = New Calleza.ImageCheckBox()
        Me.HW_CHK_RUN_Out = New Calleza.ImageCheckBox()
        Me.HW_CHK_PWM_Out = New Calleza.ImageCheckBox()
        Me.HW_BTN_Prog = New Calleza.ImageButton()
        Me.HW_CT_Info = New Calleza.ConsoleTextBox()
        Me.HW_PNL_4 = New PanelControl()
        Me.HW_BTN_Calibrate = New Calleza.ImageButton()
        Me.HW_BTN_Prog_Test = New Calleza.ImageButton()
        Me.HW_BTN_Test = New Calleza.ImageButton()
        Me.HW_PIC_Currents = New PictureControl()
        Me.HW_PNL_1 = New PanelControl()
        Me.HW_LST_Test = New Calleza.DropDown()
        Me.HW_LBL_Test_COM = New Calleza.InfoLabel()
        Me.HW_EDT_Test_COM = New Calleza.EditField()
        Me.HW_LBL_Test = New Calleza.InfoLabel()
        Me.HW_BTN_Preset_Open = New Calleza.ImageButton()
        Me.HW_BTN_Preset_Save = New Calleza.ImageButton()
        Me.HW_LST_Target = New Calleza.DropDown()
        Me.HW_LBL_Target = New Calleza.InfoLabel()
        Me.HW_BTN_Current_Profile = New Calleza.ImageButton()
        Me.HW_LBL_Target_Features = New Calleza.InfoLabel()
        Me.HW_LBL_Test_Params = New Calleza.InfoLabel()
        Me.HW_CHK_USB_Orientation = New Calleza.ImageCheckBox()
        Me.HW_UD_I_REF = New Calleza.SteppedNumberBox()
        Me.HW_LBL_I_REF = New Calleza.InfoLabel()
        Me.HW_UD_U_REF = New Calleza.SteppedNumberBox()
        Me.HW_LBL_U_REF = New Calleza.InfoLabel()
        Me.HW_UD_R_REF = New Calleza.SteppedNumberBox()
        Me.HW_LBL_R_REF = New Calleza.InfoLabel()
        Me.HW_CHK_RPM_SCA = New Calleza.ImageCheckBox()
        Me.HW_PNL_2 = New PanelControl()
        Me.HW_PNL_3.SuspendLayout()
        CType(Me.HW_BTN_Prog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HW_PNL_4.SuspendLayout()
        CType(Me.HW_BTN_Calibrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW_BTN_Prog_Test, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW_BTN_Test, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW_PIC_Currents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HW_PNL_1.SuspendLayout()
        CType(Me.HW_BTN_Preset_Open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW_BTN_Preset_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW_BTN_Current_Profile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HW_PNL_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'HW_LBL_Prog
        '
        Me.HW_LBL_Prog.ConfigText = ""
        Me.HW_LBL_Prog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Prog.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Prog.Location = New System.Drawing.Point(0, 20)
        Me.HW_LBL_Prog.LayoutKey = "X=1;Y=2"
        Me.HW_LBL_Prog.Name = "HW_LBL_Prog"
        Me.HW_LBL_Prog.Size = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Prog.SourceText = """Programmer:"""
        Me.HW_LBL_Prog.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Prog.TabIndex = 243
        Me.HW_LBL_Prog.Tag = ""
        Me.HW_LBL_Prog.Text = "Programmer:"
        Me.HW_LBL_Prog.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LST_Prog
        '
        Me.HW_LST_Prog.BackColor = System.Drawing.Color.White
        Me.HW_LST_Prog.ConfigText = ""
        Me.HW_LST_Prog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_Prog.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_Prog.Items = "ESTL;ICE;HEX"
        Me.HW_LST_Prog.Location = New System.Drawing.Point(50, 20)
        Me.HW_LST_Prog.LayoutKey = "X=2;Y=2;ALIGN=L;Setting=Programmer"
        Me.HW_LST_Prog.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_Prog.Name = "HW_LST_Prog"
        Me.HW_LST_Prog.Size = New System.Drawing.Size(100, 20)
        Me.HW_LST_Prog.SourceText = "HW_LST_Prog"
        Me.HW_LST_Prog.NominalSize = New System.Drawing.Size(100, 20)
        Me.HW_LST_Prog.TabIndex = 242
        Me.HW_LST_Prog.TabStop = False
        Me.HW_LST_Prog.Tag = ""
        Me.HW_LST_Prog.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_Prog_COM
        '
        Me.HW_LBL_Prog_COM.ConfigText = ""
        Me.HW_LBL_Prog_COM.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Prog_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Prog_COM.Location = New System.Drawing.Point(150, 20)
        Me.HW_LBL_Prog_COM.LayoutKey = "X=3;Y=2"
        Me.HW_LBL_Prog_COM.Name = "HW_LBL_Prog_COM"
        Me.HW_LBL_Prog_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Prog_COM.SourceText = "HW_LBL_COM"
        Me.HW_LBL_Prog_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Prog_COM.TabIndex = 244
        Me.HW_LBL_Prog_COM.Tag = ""
        Me.HW_LBL_Prog_COM.Text = "COM Port:"
        Me.HW_LBL_Prog_COM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_EDT_Prog_COM
        '
        Me.HW_EDT_Prog_COM.BackColor = System.Drawing.Color.White
        Me.HW_EDT_Prog_COM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HW_EDT_Prog_COM.ConfigText = ""
        Me.HW_EDT_Prog_COM.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_EDT_Prog_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_EDT_Prog_COM.Linecount = 1
        Me.HW_EDT_Prog_COM.Location = New System.Drawing.Point(230, 20)
        Me.HW_EDT_Prog_COM.LayoutKey = "X=4;Y=2;Setting=Programmer Port"
        Me.HW_EDT_Prog_COM.Name = "HW_EDT_Prog_COM"
        Me.HW_EDT_Prog_COM.Options = ""
        Me.HW_EDT_Prog_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Prog_COM.SourceText = "HW_LBL_COM"
        Me.HW_EDT_Prog_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Prog_COM.TabIndex = 245
        Me.HW_EDT_Prog_COM.TabStop = False
        Me.HW_EDT_Prog_COM.Tag = ""
        '
        'HW_EDT_Target_COM
        '
        Me.HW_EDT_Target_COM.BackColor = System.Drawing.Color.White
        Me.HW_EDT_Target_COM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HW_EDT_Target_COM.ConfigText = ""
        Me.HW_EDT_Target_COM.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_EDT_Target_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_EDT_Target_COM.Linecount = 1
        Me.HW_EDT_Target_COM.Location = New System.Drawing.Point(230, 40)
        Me.HW_EDT_Target_COM.LayoutKey = "X=4;Y=3;Setting=Hardware"
        Me.HW_EDT_Target_COM.Name = "HW_EDT_Target_COM"
        Me.HW_EDT_Target_COM.Options = ""
        Me.HW_EDT_Target_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Target_COM.SourceText = "HW_LBL_COM"
        Me.HW_EDT_Target_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Target_COM.TabIndex = 249
        Me.HW_EDT_Target_COM.TabStop = False
        Me.HW_EDT_Target_COM.Tag = ""
        '
        'HW_LBL_Target_COM
        '
        Me.HW_LBL_Target_COM.ConfigText = ""
        Me.HW_LBL_Target_COM.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Target_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Target_COM.Location = New System.Drawing.Point(150, 40)
        Me.HW_LBL_Target_COM.LayoutKey = "X=3;Y=3"
        Me.HW_LBL_Target_COM.Name = "HW_LBL_Target_COM"
        Me.HW_LBL_Target_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Target_COM.SourceText = "HW_LBL_COM"
        Me.HW_LBL_Target_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Target_COM.TabIndex = 248
        Me.HW_LBL_Target_COM.Tag = ""
        Me.HW_LBL_Target_COM.Text = "COM Port:"
        Me.HW_LBL_Target_COM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LBL_Preset
        '
        Me.HW_LBL_Preset.ConfigText = ""
        Me.HW_LBL_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Preset.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Preset.Location = New System.Drawing.Point(0, 0)
        Me.HW_LBL_Preset.LayoutKey = "X=1;Y=1"
        Me.HW_LBL_Preset.Name = "HW_LBL_Preset"
        Me.HW_LBL_Preset.Size = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Preset.SourceText = """Preset:"""
        Me.HW_LBL_Preset.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Preset.TabIndex = 247
        Me.HW_LBL_Preset.Tag = ""
        Me.HW_LBL_Preset.Text = "Preset:"
        Me.HW_LBL_Preset.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LST_Preset
        '
        Me.HW_LST_Preset.BackColor = System.Drawing.Color.White
        Me.HW_LST_Preset.ConfigText = ""
        Me.HW_LST_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_Preset.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_Preset.Items = ""
        Me.HW_LST_Preset.Location = New System.Drawing.Point(50, 0)
        Me.HW_LST_Preset.LayoutKey = "X=2;Y=1;ALIGN=L"
        Me.HW_LST_Preset.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_Preset.Name = "HW_LST_Preset"
        Me.HW_LST_Preset.Size = New System.Drawing.Size(100, 20)
        Me.HW_LST_Preset.SourceText = "HW_LST_Preset"
        Me.HW_LST_Preset.NominalSize = New System.Drawing.Size(100, 20)
        Me.HW_LST_Preset.TabIndex = 246
        Me.HW_LST_Preset.TabStop = False
        Me.HW_LST_Preset.Tag = ""
        Me.HW_LST_Preset.Kind = Calleza.ResourceKind.Normal
        '
        'HW_CHK_Autosquare
        '
        Me.HW_CHK_Autosquare.BackColor = System.Drawing.Color.White
        Me.HW_CHK_Autosquare.ConfigText = ""
        Me.HW_CHK_Autosquare.DefaultChecked = False
        Me.HW_CHK_Autosquare.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_Autosquare.Location = New System.Drawing.Point(0, 40)
        Me.HW_CHK_Autosquare.LayoutKey = "X=1;Y=3;L=2;ALIGN=L"
        Me.HW_CHK_Autosquare.Name = "HW_CHK_Autosquare"
        Me.HW_CHK_Autosquare.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Autosquare.SourceText = """Y left / right (Autosquare)"""
        Me.HW_CHK_Autosquare.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Autosquare.TabIndex = 253
        '
        'HW_CHK_Handwheel
        '
        Me.HW_CHK_Handwheel.BackColor = System.Drawing.Color.White
        Me.HW_CHK_Handwheel.ConfigText = ""
        Me.HW_CHK_Handwheel.DefaultChecked = False
        Me.HW_CHK_Handwheel.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_Handwheel.Location = New System.Drawing.Point(0, 60)
        Me.HW_CHK_Handwheel.LayoutKey = "X=1;Y=4;L=2;ALIGN=L"
        Me.HW_CHK_Handwheel.Name = "HW_CHK_Handwheel"
        Me.HW_CHK_Handwheel.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Handwheel.SourceText = """Handwheel connector"""
        Me.HW_CHK_Handwheel.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Handwheel.TabIndex = 254
        '
        'HW_LBL_Number_00
        '
        Me.HW_LBL_Number_00.ConfigText = ""
        Me.HW_LBL_Number_00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Number_00.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Number_00.Location = New System.Drawing.Point(150, 0)
        Me.HW_LBL_Number_00.LayoutKey = "X=3;Y=1;Multi=16"
        Me.HW_LBL_Number_00.Name = "HW_LBL_Number_00"
        Me.HW_LBL_Number_00.Size = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Number_00.SourceText = "HW_LBL_Number_00"
        Me.HW_LBL_Number_00.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Number_00.TabIndex = 255
        Me.HW_LBL_Number_00.Tag = ""
        Me.HW_LBL_Number_00.Text = "00:"
        '
        'HW_PNL_3
        '
        Me.HW_PNL_3.Controls.Add(Me.HW_UD_ADC_CNT)
        Me.HW_PNL_3.Controls.Add(Me.HW_UD_OUT_CNT)
        Me.HW_PNL_3.Controls.Add(Me.HW_UD_INP_CNT)
        Me.HW_PNL_3.Controls.Add(Me.HW_LST_Out_00)
        Me.HW_PNL_3.Controls.Add(Me.HW_LBL_Out_Port)
        Me.HW_PNL_3.Controls.Add(Me.HW_LST_ADC_TYP_00)
        Me.HW_PNL_3.Controls.Add(Me.HW_LST_ADC_CHN_00)
        Me.HW_PNL_3.Controls.Add(Me.HW_LBL_ADC_TYP)
        Me.HW_PNL_3.Controls.Add(Me.HW_LBL_ADC_CHN)
        Me.HW_PNL_3.Controls.Add(Me.HW_LST_INP_00)
        Me.HW_PNL_3.Controls.Add(Me.HW_LBL_Dig_Input)
        Me.HW_PNL_3.Controls.Add(Me.HW_LBL_Number_00)
        Me.HW_PNL_3.Location = New System.Drawing.Point(0, 300)
        Me.HW_PNL_3.LayoutKey = ""
        Me.HW_PNL_3.Name = "HW_PNL_3"
        Me.HW_PNL_3.Size = New System.Drawing.Size(310, 100)
        Me.HW_PNL_3.TabIndex = 256
        '
        'HW_UD_ADC_CNT
        '
        Me.HW_UD_ADC_CNT.Auto = False
        Me.HW_UD_ADC_CNT.BackColor = System.Drawing.Color.White
        Me.HW_UD_ADC_CNT.ConfigText = ""
        Me.HW_UD_ADC_CNT.Custom_Format = ""
        Me.HW_UD_ADC_CNT.DefaultValue = 0.0R
        Me.HW_UD_ADC_CNT.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_ADC_CNT.Inc = -1.0R
        Me.HW_UD_ADC_CNT.Location = New System.Drawing.Point(0, 58)
        Me.HW_UD_ADC_CNT.LayoutKey = "X=1;Y=4"
        Me.HW_UD_ADC_CNT.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_ADC_CNT.Max = 7.0R
        Me.HW_UD_ADC_CNT.Min = 0.0R
        Me.HW_UD_ADC_CNT.Name = "HW_UD_ADC_CNT"
        Me.HW_UD_ADC_CNT.Options = ""
        Me.HW_UD_ADC_CNT.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_ADC_CNT.SourceText = ""
        Me.HW_UD_ADC_CNT.Stellen = -1
        Me.HW_UD_ADC_CNT.Steps = False
        Me.HW_UD_ADC_CNT.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_ADC_CNT.TabIndex = 272
        Me.HW_UD_ADC_CNT.TabStop = False
        Me.HW_UD_ADC_CNT.Tag = ""
        Me.HW_UD_ADC_CNT.Unit = Calleza.Unit2.None
        '
        'HW_UD_OUT_CNT
        '
        Me.HW_UD_OUT_CNT.Auto = False
        Me.HW_UD_OUT_CNT.BackColor = System.Drawing.Color.White
        Me.HW_UD_OUT_CNT.ConfigText = ""
        Me.HW_UD_OUT_CNT.Custom_Format = ""
        Me.HW_UD_OUT_CNT.DefaultValue = 1.0R
        Me.HW_UD_OUT_CNT.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_OUT_CNT.Inc = -1.0R
        Me.HW_UD_OUT_CNT.Location = New System.Drawing.Point(0, 40)
        Me.HW_UD_OUT_CNT.LayoutKey = "X=1;Y=3"
        Me.HW_UD_OUT_CNT.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_OUT_CNT.Max = 16.0R
        Me.HW_UD_OUT_CNT.Min = 0.0R
        Me.HW_UD_OUT_CNT.Name = "HW_UD_OUT_CNT"
        Me.HW_UD_OUT_CNT.Options = ""
        Me.HW_UD_OUT_CNT.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_OUT_CNT.SourceText = ""
        Me.HW_UD_OUT_CNT.Stellen = -1
        Me.HW_UD_OUT_CNT.Steps = False
        Me.HW_UD_OUT_CNT.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_OUT_CNT.TabIndex = 271
        Me.HW_UD_OUT_CNT.TabStop = False
        Me.HW_UD_OUT_CNT.Tag = ""
        Me.HW_UD_OUT_CNT.Unit = Calleza.Unit2.None
        '
        'HW_UD_INP_CNT
        '
        Me.HW_UD_INP_CNT.Auto = False
        Me.HW_UD_INP_CNT.BackColor = System.Drawing.Color.White
        Me.HW_UD_INP_CNT.ConfigText = ""
        Me.HW_UD_INP_CNT.Custom_Format = ""
        Me.HW_UD_INP_CNT.DefaultValue = 16.0R
        Me.HW_UD_INP_CNT.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_INP_CNT.Inc = -1.0R
        Me.HW_UD_INP_CNT.Location = New System.Drawing.Point(0, 20)
        Me.HW_UD_INP_CNT.LayoutKey = "X=1;Y=2"
        Me.HW_UD_INP_CNT.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_INP_CNT.Max = 16.0R
        Me.HW_UD_INP_CNT.Min = 0.0R
        Me.HW_UD_INP_CNT.Name = "HW_UD_INP_CNT"
        Me.HW_UD_INP_CNT.Options = ""
        Me.HW_UD_INP_CNT.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_INP_CNT.SourceText = ""
        Me.HW_UD_INP_CNT.Stellen = -1
        Me.HW_UD_INP_CNT.Steps = False
        Me.HW_UD_INP_CNT.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_INP_CNT.TabIndex = 270
        Me.HW_UD_INP_CNT.TabStop = False
        Me.HW_UD_INP_CNT.Tag = ""
        Me.HW_UD_INP_CNT.Unit = Calleza.Unit2.None
        '
        'HW_LST_Out_00
        '
        Me.HW_LST_Out_00.BackColor = System.Drawing.Color.White
        Me.HW_LST_Out_00.ConfigText = ""
        Me.HW_LST_Out_00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_Out_00.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_Out_00.Items = """A0"";""A1"";""A6"";""A7"";""B0"";""E3"";""E4"";""E5"";""E6"";""E7"";""F0"";""F1"";""F4"";""F5"""
        Me.HW_LST_Out_00.Location = New System.Drawing.Point(150, 39)
        Me.HW_LST_Out_00.LayoutKey = "X=3;Y=3;ALIGN=L;Multi=16"
        Me.HW_LST_Out_00.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_Out_00.Name = "HW_LST_Out_00"
        Me.HW_LST_Out_00.Size = New System.Drawing.Size(50, 20)
        Me.HW_LST_Out_00.SourceText = ""
        Me.HW_LST_Out_00.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LST_Out_00.TabIndex = 265
        Me.HW_LST_Out_00.TabStop = False
        Me.HW_LST_Out_00.Tag = ""
        Me.HW_LST_Out_00.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_Out_Port
        '
        Me.HW_LBL_Out_Port.ConfigText = ""
        Me.HW_LBL_Out_Port.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Out_Port.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Out_Port.Location = New System.Drawing.Point(50, 39)
        Me.HW_LBL_Out_Port.LayoutKey = "X=2;Y=3"
        Me.HW_LBL_Out_Port.Name = "HW_LBL_Out_Port"
        Me.HW_LBL_Out_Port.Size = New System.Drawing.Size(100, 20)
        Me.HW_LBL_Out_Port.SourceText = """Outputs / Port:"""
        Me.HW_LBL_Out_Port.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Out_Port.TabIndex = 263
        Me.HW_LBL_Out_Port.Tag = ""
        Me.HW_LBL_Out_Port.Text = "Outputs / Port:"
        Me.HW_LBL_Out_Port.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LST_ADC_TYP_00
        '
        Me.HW_LST_ADC_TYP_00.BackColor = System.Drawing.Color.White
        Me.HW_LST_ADC_TYP_00.ConfigText = ""
        Me.HW_LST_ADC_TYP_00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_ADC_TYP_00.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_ADC_TYP_00.Items = """R"";""I"";""U"""
        Me.HW_LST_ADC_TYP_00.Location = New System.Drawing.Point(150, 78)
        Me.HW_LST_ADC_TYP_00.LayoutKey = "X=3;Y=5;ALIGN=L;Multi=7"
        Me.HW_LST_ADC_TYP_00.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_ADC_TYP_00.Name = "HW_LST_ADC_TYP_00"
        Me.HW_LST_ADC_TYP_00.Size = New System.Drawing.Size(50, 20)
        Me.HW_LST_ADC_TYP_00.SourceText = ""
        Me.HW_LST_ADC_TYP_00.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LST_ADC_TYP_00.TabIndex = 262
        Me.HW_LST_ADC_TYP_00.TabStop = False
        Me.HW_LST_ADC_TYP_00.Tag = ""
        Me.HW_LST_ADC_TYP_00.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LST_ADC_CHN_00
        '
        Me.HW_LST_ADC_CHN_00.BackColor = System.Drawing.Color.White
        Me.HW_LST_ADC_CHN_00.ConfigText = ""
        Me.HW_LST_ADC_CHN_00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_ADC_CHN_00.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_ADC_CHN_00.Items = """D0"";""D1"";""D2"";""D3"";""D4"";""D5"";""D6"";""D7"";""E0"";""E1"";""E2"";""E3"";""E4"";""E5"";""E6"";""E7"";""F0"";""F1"";""F2"";""F3"";""F4"";""F5"""
        Me.HW_LST_ADC_CHN_00.Location = New System.Drawing.Point(150, 58)
        Me.HW_LST_ADC_CHN_00.LayoutKey = "X=3;Y=4;ALIGN=L;Multi=7"
        Me.HW_LST_ADC_CHN_00.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_ADC_CHN_00.Name = "HW_LST_ADC_CHN_00"
        Me.HW_LST_ADC_CHN_00.Size = New System.Drawing.Size(50, 20)
        Me.HW_LST_ADC_CHN_00.SourceText = ""
        Me.HW_LST_ADC_CHN_00.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LST_ADC_CHN_00.TabIndex = 261
        Me.HW_LST_ADC_CHN_00.TabStop = False
        Me.HW_LST_ADC_CHN_00.Tag = ""
        Me.HW_LST_ADC_CHN_00.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_ADC_TYP
        '
        Me.HW_LBL_ADC_TYP.ConfigText = ""
        Me.HW_LBL_ADC_TYP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_ADC_TYP.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_ADC_TYP.Location = New System.Drawing.Point(50, 78)
        Me.HW_LBL_ADC_TYP.LayoutKey = "X=2;Y=5"
        Me.HW_LBL_ADC_TYP.Name = "HW_LBL_ADC_TYP"
        Me.HW_LBL_ADC_TYP.Size = New System.Drawing.Size(100, 20)
        Me.HW_LBL_ADC_TYP.SourceText = """ADC Sensors / Type"""
        Me.HW_LBL_ADC_TYP.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_ADC_TYP.TabIndex = 259
        Me.HW_LBL_ADC_TYP.Tag = ""
        Me.HW_LBL_ADC_TYP.Text = "ADC Sensors / Type:"
        Me.HW_LBL_ADC_TYP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LBL_ADC_CHN
        '
        Me.HW_LBL_ADC_CHN.ConfigText = ""
        Me.HW_LBL_ADC_CHN.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_ADC_CHN.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_ADC_CHN.Location = New System.Drawing.Point(50, 58)
        Me.HW_LBL_ADC_CHN.LayoutKey = "X=2;Y=4"
        Me.HW_LBL_ADC_CHN.Name = "HW_LBL_ADC_CHN"
        Me.HW_LBL_ADC_CHN.Size = New System.Drawing.Size(100, 20)
        Me.HW_LBL_ADC_CHN.SourceText = """ADC Sensors / Port"""
        Me.HW_LBL_ADC_CHN.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_ADC_CHN.TabIndex = 258
        Me.HW_LBL_ADC_CHN.Tag = ""
        Me.HW_LBL_ADC_CHN.Text = "ADC Sensors / Port:"
        Me.HW_LBL_ADC_CHN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_LST_INP_00
        '
        Me.HW_LST_INP_00.BackColor = System.Drawing.Color.White
        Me.HW_LST_INP_00.ConfigText = ""
        Me.HW_LST_INP_00.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_INP_00.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_INP_00.Items = """NPN"";""PNP"""
        Me.HW_LST_INP_00.Location = New System.Drawing.Point(150, 20)
        Me.HW_LST_INP_00.LayoutKey = "X=3;Y=2;ALIGN=L;Multi=16"
        Me.HW_LST_INP_00.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_INP_00.Name = "HW_LST_INP_00"
        Me.HW_LST_INP_00.Size = New System.Drawing.Size(50, 20)
        Me.HW_LST_INP_00.SourceText = ""
        Me.HW_LST_INP_00.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LST_INP_00.TabIndex = 257
        Me.HW_LST_INP_00.TabStop = False
        Me.HW_LST_INP_00.Tag = ""
        Me.HW_LST_INP_00.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_Dig_Input
        '
        Me.HW_LBL_Dig_Input.ConfigText = ""
        Me.HW_LBL_Dig_Input.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Dig_Input.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Dig_Input.Location = New System.Drawing.Point(50, 20)
        Me.HW_LBL_Dig_Input.LayoutKey = "X=2;Y=2"
        Me.HW_LBL_Dig_Input.Name = "HW_LBL_Dig_Input"
        Me.HW_LBL_Dig_Input.Size = New System.Drawing.Size(100, 20)
        Me.HW_LBL_Dig_Input.SourceText = """Inputs / Type:"""
        Me.HW_LBL_Dig_Input.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Dig_Input.TabIndex = 256
        Me.HW_LBL_Dig_Input.Tag = ""
        Me.HW_LBL_Dig_Input.Text = "Inputs / Type:"
        Me.HW_LBL_Dig_Input.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_CHK_Spindle_Out
        '
        Me.HW_CHK_Spindle_Out.BackColor = System.Drawing.Color.White
        Me.HW_CHK_Spindle_Out.ConfigText = ""
        Me.HW_CHK_Spindle_Out.DefaultChecked = False
        Me.HW_CHK_Spindle_Out.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_Spindle_Out.Location = New System.Drawing.Point(0, 80)
        Me.HW_CHK_Spindle_Out.LayoutKey = "X=1;Y=5;L=2;ALIGN=L"
        Me.HW_CHK_Spindle_Out.Name = "HW_CHK_Spindle_Out"
        Me.HW_CHK_Spindle_Out.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Spindle_Out.SourceText = """Spindle motor output"""
        Me.HW_CHK_Spindle_Out.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_Spindle_Out.TabIndex = 259
        '
        'HW_CHK_USB_ISO
        '
        Me.HW_CHK_USB_ISO.BackColor = System.Drawing.Color.White
        Me.HW_CHK_USB_ISO.ConfigText = ""
        Me.HW_CHK_USB_ISO.DefaultChecked = False
        Me.HW_CHK_USB_ISO.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_USB_ISO.Location = New System.Drawing.Point(0, 20)
        Me.HW_CHK_USB_ISO.LayoutKey = "X=1;Y=2;L=2;ALIGN=L"
        Me.HW_CHK_USB_ISO.Name = "HW_CHK_USB_ISO"
        Me.HW_CHK_USB_ISO.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_USB_ISO.SourceText = """USB isolated"""
        Me.HW_CHK_USB_ISO.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_USB_ISO.TabIndex = 258
        '
        'HW_CHK_RPM_Out
        '
        Me.HW_CHK_RPM_Out.BackColor = System.Drawing.Color.White
        Me.HW_CHK_RPM_Out.ConfigText = ""
        Me.HW_CHK_RPM_Out.DefaultChecked = False
        Me.HW_CHK_RPM_Out.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_RPM_Out.Location = New System.Drawing.Point(0, 100)
        Me.HW_CHK_RPM_Out.LayoutKey = "X=1;Y=6;L=2;ALIGN=L"
        Me.HW_CHK_RPM_Out.Name = "HW_CHK_RPM_Out"
        Me.HW_CHK_RPM_Out.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RPM_Out.SourceText = """0-10V RPM output"""
        Me.HW_CHK_RPM_Out.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RPM_Out.TabIndex = 260
        '
        'HW_CHK_FRQ_In
        '
        Me.HW_CHK_FRQ_In.BackColor = System.Drawing.Color.White
        Me.HW_CHK_FRQ_In.ConfigText = ""
        Me.HW_CHK_FRQ_In.DefaultChecked = False
        Me.HW_CHK_FRQ_In.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_FRQ_In.Location = New System.Drawing.Point(0, 200)
        Me.HW_CHK_FRQ_In.LayoutKey = "X=1;Y=11;L=4;ALIGN=L"
        Me.HW_CHK_FRQ_In.Name = "HW_CHK_FRQ_In"
        Me.HW_CHK_FRQ_In.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_FRQ_In.SourceText = """FRQ input"""
        Me.HW_CHK_FRQ_In.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_FRQ_In.TabIndex = 264
        '
        'HW_CHK_MMS_Out
        '
        Me.HW_CHK_MMS_Out.BackColor = System.Drawing.Color.White
        Me.HW_CHK_MMS_Out.ConfigText = ""
        Me.HW_CHK_MMS_Out.DefaultChecked = False
        Me.HW_CHK_MMS_Out.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_MMS_Out.Location = New System.Drawing.Point(0, 180)
        Me.HW_CHK_MMS_Out.LayoutKey = "X=1;Y=10;L=4;ALIGN=L"
        Me.HW_CHK_MMS_Out.Name = "HW_CHK_MMS_Out"
        Me.HW_CHK_MMS_Out.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_MMS_Out.SourceText = """MMS output"""
        Me.HW_CHK_MMS_Out.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_MMS_Out.TabIndex = 263
        '
        'HW_CHK_RUN_Out
        '
        Me.HW_CHK_RUN_Out.BackColor = System.Drawing.Color.White
        Me.HW_CHK_RUN_Out.ConfigText = ""
        Me.HW_CHK_RUN_Out.DefaultChecked = False
        Me.HW_CHK_RUN_Out.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_RUN_Out.Location = New System.Drawing.Point(0, 160)
        Me.HW_CHK_RUN_Out.LayoutKey = "X=1;Y=9;L=4;ALIGN=L"
        Me.HW_CHK_RUN_Out.Name = "HW_CHK_RUN_Out"
        Me.HW_CHK_RUN_Out.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RUN_Out.SourceText = """RUN output"""
        Me.HW_CHK_RUN_Out.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RUN_Out.TabIndex = 262
        '
        'HW_CHK_PWM_Out
        '
        Me.HW_CHK_PWM_Out.BackColor = System.Drawing.Color.White
        Me.HW_CHK_PWM_Out.ConfigText = ""
        Me.HW_CHK_PWM_Out.DefaultChecked = False
        Me.HW_CHK_PWM_Out.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_PWM_Out.Location = New System.Drawing.Point(0, 140)
        Me.HW_CHK_PWM_Out.LayoutKey = "X=1;Y=8;L=4;ALIGN=L"
        Me.HW_CHK_PWM_Out.Name = "HW_CHK_PWM_Out"
        Me.HW_CHK_PWM_Out.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_PWM_Out.SourceText = """PWM output"""
        Me.HW_CHK_PWM_Out.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_PWM_Out.TabIndex = 261
        '
        'HW_BTN_Prog
        '
        Me.HW_BTN_Prog.PicSpec = ""
        Me.HW_BTN_Prog.Align = Calleza.Alignment.C
        Me.HW_BTN_Prog.ConfigText = ""
        Me.HW_BTN_Prog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Prog.Location = New System.Drawing.Point(0, 100)
        Me.HW_BTN_Prog.LayoutKey = "X=1;Y=2"
        Me.HW_BTN_Prog.Name = "HW_BTN_Prog"
        Me.HW_BTN_Prog.Size = New System.Drawing.Size(200, 40)
        Me.HW_BTN_Prog.SourceText = """Program Bootloader"""
        Me.HW_BTN_Prog.NominalSize = New System.Drawing.Size(200, 40)
        Me.HW_BTN_Prog.TabIndex = 265
        Me.HW_BTN_Prog.TabStop = False
        Me.HW_BTN_Prog.Tag = ""
        '
        'HW_CT_Info
        '
        Me.HW_CT_Info.BackColor = System.Drawing.Color.Gainsboro
        Me.HW_CT_Info.ConfigText = ""
        Me.HW_CT_Info.Location = New System.Drawing.Point(0, 0)
        Me.HW_CT_Info.LayoutKey = "X=1;Y=1;L=4;FIXED_H;SZ_MEASURE"
        Me.HW_CT_Info.Name = "HW_CT_Info"
        Me.HW_CT_Info.Scrollbars = False
        Me.HW_CT_Info.Size = New System.Drawing.Size(800, 100)
        Me.HW_CT_Info.SourceText = ""
        Me.HW_CT_Info.NominalSize = New System.Drawing.Size(500, 300)
        Me.HW_CT_Info.T_Refresh = Nothing
        Me.HW_CT_Info.TabIndex = 106
        '
        'HW_PNL_4
        '
        Me.HW_PNL_4.Controls.Add(Me.HW_BTN_Calibrate)
        Me.HW_PNL_4.Controls.Add(Me.HW_BTN_Prog_Test)
        Me.HW_PNL_4.Controls.Add(Me.HW_BTN_Test)
        Me.HW_PNL_4.Controls.Add(Me.HW_CT_Info)
        Me.HW_PNL_4.Controls.Add(Me.HW_BTN_Prog)
        Me.HW_PNL_4.Location = New System.Drawing.Point(0, 400)
        Me.HW_PNL_4.LayoutKey = ""
        Me.HW_PNL_4.Name = "HW_PNL_4"
        Me.HW_PNL_4.Size = New System.Drawing.Size(809, 141)
        Me.HW_PNL_4.TabIndex = 266
        '
        'HW_BTN_Calibrate
        '
        Me.HW_BTN_Calibrate.PicSpec = ""
        Me.HW_BTN_Calibrate.Align = Calleza.Alignment.C
        Me.HW_BTN_Calibrate.ConfigText = ""
        Me.HW_BTN_Calibrate.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Calibrate.Location = New System.Drawing.Point(300, 100)
        Me.HW_BTN_Calibrate.LayoutKey = "X=3;Y=2"
        Me.HW_BTN_Calibrate.Name = "HW_BTN_Calibrate"
        Me.HW_BTN_Calibrate.Size = New System.Drawing.Size(100, 40)
        Me.HW_BTN_Calibrate.SourceText = """Calibrate"""
        Me.HW_BTN_Calibrate.NominalSize = New System.Drawing.Size(100, 40)
        Me.HW_BTN_Calibrate.TabIndex = 271
        Me.HW_BTN_Calibrate.TabStop = False
        Me.HW_BTN_Calibrate.Tag = ""
        '
        'HW_BTN_Prog_Test
        '
        Me.HW_BTN_Prog_Test.PicSpec = ""
        Me.HW_BTN_Prog_Test.Align = Calleza.Alignment.C
        Me.HW_BTN_Prog_Test.ConfigText = ""
        Me.HW_BTN_Prog_Test.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Prog_Test.Location = New System.Drawing.Point(400, 100)
        Me.HW_BTN_Prog_Test.LayoutKey = "X=4;Y=2"
        Me.HW_BTN_Prog_Test.Name = "HW_BTN_Prog_Test"
        Me.HW_BTN_Prog_Test.Size = New System.Drawing.Size(200, 40)
        Me.HW_BTN_Prog_Test.SourceText = """Program, Test, Calibrate"""
        Me.HW_BTN_Prog_Test.NominalSize = New System.Drawing.Size(200, 40)
        Me.HW_BTN_Prog_Test.TabIndex = 269
        Me.HW_BTN_Prog_Test.TabStop = False
        Me.HW_BTN_Prog_Test.Tag = ""
        '
        'HW_BTN_Test
        '
        Me.HW_BTN_Test.PicSpec = ""
        Me.HW_BTN_Test.Align = Calleza.Alignment.C
        Me.HW_BTN_Test.ConfigText = ""
        Me.HW_BTN_Test.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Test.Location = New System.Drawing.Point(200, 100)
        Me.HW_BTN_Test.LayoutKey = "X=2;Y=2"
        Me.HW_BTN_Test.Name = "HW_BTN_Test"
        Me.HW_BTN_Test.Size = New System.Drawing.Size(100, 40)
        Me.HW_BTN_Test.SourceText = """Test"""
        Me.HW_BTN_Test.NominalSize = New System.Drawing.Size(100, 40)
        Me.HW_BTN_Test.TabIndex = 266
        Me.HW_BTN_Test.TabStop = False
        Me.HW_BTN_Test.Tag = ""
        '
        'HW_PIC_Currents
        '
        Me.HW_PIC_Currents.PicSpec = ""
        Me.HW_PIC_Currents.ConfigText = ""
        Me.HW_PIC_Currents.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_PIC_Currents.Location = New System.Drawing.Point(309, 0)
        Me.HW_PIC_Currents.LayoutKey = ""
        Me.HW_PIC_Currents.Name = "HW_PIC_Currents"
        Me.HW_PIC_Currents.Size = New System.Drawing.Size(500, 200)
        Me.HW_PIC_Currents.SourceText = ""
        Me.HW_PIC_Currents.NominalSize = New System.Drawing.Size(500, 200)
        Me.HW_PIC_Currents.TabIndex = 271
        Me.HW_PIC_Currents.TabStop = False
        Me.HW_PIC_Currents.Tag = ""
        '
        'HW_PNL_1
        '
        Me.HW_PNL_1.Controls.Add(Me.HW_LST_Test)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Test_COM)
        Me.HW_PNL_1.Controls.Add(Me.HW_EDT_Test_COM)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Test)
        Me.HW_PNL_1.Controls.Add(Me.HW_BTN_Preset_Open)
        Me.HW_PNL_1.Controls.Add(Me.HW_BTN_Preset_Save)
        Me.HW_PNL_1.Controls.Add(Me.HW_LST_Target)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Target)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Prog)
        Me.HW_PNL_1.Controls.Add(Me.HW_LST_Prog)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Prog_COM)
        Me.HW_PNL_1.Controls.Add(Me.HW_EDT_Prog_COM)
        Me.HW_PNL_1.Controls.Add(Me.HW_LST_Preset)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Preset)
        Me.HW_PNL_1.Controls.Add(Me.HW_LBL_Target_COM)
        Me.HW_PNL_1.Controls.Add(Me.HW_EDT_Target_COM)
        Me.HW_PNL_1.Location = New System.Drawing.Point(0, 0)
        Me.HW_PNL_1.LayoutKey = ""
        Me.HW_PNL_1.Name = "HW_PNL_1"
        Me.HW_PNL_1.Size = New System.Drawing.Size(310, 80)
        Me.HW_PNL_1.TabIndex = 267
        '
        'HW_LST_Test
        '
        Me.HW_LST_Test.BackColor = System.Drawing.Color.White
        Me.HW_LST_Test.ConfigText = ""
        Me.HW_LST_Test.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_Test.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_Test.Items = "None;TATB"
        Me.HW_LST_Test.Location = New System.Drawing.Point(50, 57)
        Me.HW_LST_Test.LayoutKey = "X=2;Y=4;ALIGN=L;Setting=Test board"
        Me.HW_LST_Test.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_Test.Name = "HW_LST_Test"
        Me.HW_LST_Test.Size = New System.Drawing.Size(100, 20)
        Me.HW_LST_Test.SourceText = "HW_LST_Test"
        Me.HW_LST_Test.NominalSize = New System.Drawing.Size(100, 20)
        Me.HW_LST_Test.TabIndex = 284
        Me.HW_LST_Test.TabStop = False
        Me.HW_LST_Test.Tag = ""
        Me.HW_LST_Test.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_Test_COM
        '
        Me.HW_LBL_Test_COM.ConfigText = ""
        Me.HW_LBL_Test_COM.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Test_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Test_COM.Location = New System.Drawing.Point(150, 59)
        Me.HW_LBL_Test_COM.LayoutKey = "X=3;Y=4"
        Me.HW_LBL_Test_COM.Name = "HW_LBL_Test_COM"
        Me.HW_LBL_Test_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Test_COM.SourceText = "HW_LBL_COM"
        Me.HW_LBL_Test_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Test_COM.TabIndex = 279
        Me.HW_LBL_Test_COM.Tag = ""
        Me.HW_LBL_Test_COM.Text = "COM Port:"
        Me.HW_LBL_Test_COM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_EDT_Test_COM
        '
        Me.HW_EDT_Test_COM.BackColor = System.Drawing.Color.White
        Me.HW_EDT_Test_COM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HW_EDT_Test_COM.ConfigText = ""
        Me.HW_EDT_Test_COM.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_EDT_Test_COM.ForeColor = System.Drawing.Color.Black
        Me.HW_EDT_Test_COM.Linecount = 1
        Me.HW_EDT_Test_COM.Location = New System.Drawing.Point(230, 59)
        Me.HW_EDT_Test_COM.LayoutKey = "X=4;Y=4;Setting=Test board"
        Me.HW_EDT_Test_COM.Name = "HW_EDT_Test_COM"
        Me.HW_EDT_Test_COM.Options = ""
        Me.HW_EDT_Test_COM.Size = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Test_COM.SourceText = "HW_LBL_COM"
        Me.HW_EDT_Test_COM.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_EDT_Test_COM.TabIndex = 280
        Me.HW_EDT_Test_COM.TabStop = False
        Me.HW_EDT_Test_COM.Tag = ""
        '
        'HW_LBL_Test
        '
        Me.HW_LBL_Test.ConfigText = ""
        Me.HW_LBL_Test.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Test.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Test.Location = New System.Drawing.Point(0, 57)
        Me.HW_LBL_Test.LayoutKey = "X=1;Y=4"
        Me.HW_LBL_Test.Name = "HW_LBL_Test"
        Me.HW_LBL_Test.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Test.SourceText = """Test Board:"""
        Me.HW_LBL_Test.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Test.TabIndex = 278
        Me.HW_LBL_Test.Tag = ""
        Me.HW_LBL_Test.Text = "Test Board:"
        Me.HW_LBL_Test.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_BTN_Preset_Open
        '
        Me.HW_BTN_Preset_Open.PicSpec = ""
        Me.HW_BTN_Preset_Open.Align = Calleza.Alignment.C
        Me.HW_BTN_Preset_Open.ConfigText = ""
        Me.HW_BTN_Preset_Open.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Preset_Open.Location = New System.Drawing.Point(230, 0)
        Me.HW_BTN_Preset_Open.LayoutKey = "X=4;Y=1"
        Me.HW_BTN_Preset_Open.Name = "HW_BTN_Preset_Open"
        Me.HW_BTN_Preset_Open.Size = New System.Drawing.Size(80, 20)
        Me.HW_BTN_Preset_Open.SourceText = """Open"""
        Me.HW_BTN_Preset_Open.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_BTN_Preset_Open.TabIndex = 271
        Me.HW_BTN_Preset_Open.TabStop = False
        Me.HW_BTN_Preset_Open.Tag = ""
        '
        'HW_BTN_Preset_Save
        '
        Me.HW_BTN_Preset_Save.PicSpec = ""
        Me.HW_BTN_Preset_Save.Align = Calleza.Alignment.C
        Me.HW_BTN_Preset_Save.ConfigText = ""
        Me.HW_BTN_Preset_Save.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Preset_Save.Location = New System.Drawing.Point(150, 0)
        Me.HW_BTN_Preset_Save.LayoutKey = "X=3;Y=1"
        Me.HW_BTN_Preset_Save.Name = "HW_BTN_Preset_Save"
        Me.HW_BTN_Preset_Save.Size = New System.Drawing.Size(80, 20)
        Me.HW_BTN_Preset_Save.SourceText = """Save"""
        Me.HW_BTN_Preset_Save.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_BTN_Preset_Save.TabIndex = 270
        Me.HW_BTN_Preset_Save.TabStop = False
        Me.HW_BTN_Preset_Save.Tag = ""
        '
        'HW_LST_Target
        '
        Me.HW_LST_Target.BackColor = System.Drawing.Color.White
        Me.HW_LST_Target.ConfigText = ""
        Me.HW_LST_Target.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LST_Target.ForeColor = System.Drawing.Color.Black
        Me.HW_LST_Target.Items = "TA;LP;HW;TATB"
        Me.HW_LST_Target.Location = New System.Drawing.Point(50, 40)
        Me.HW_LST_Target.LayoutKey = "X=2;Y=3;ALIGN=L;Setting=Hardware"
        Me.HW_LST_Target.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_LST_Target.Name = "HW_LST_Target"
        Me.HW_LST_Target.Size = New System.Drawing.Size(100, 20)
        Me.HW_LST_Target.SourceText = "HW_LST_Target"
        Me.HW_LST_Target.NominalSize = New System.Drawing.Size(100, 20)
        Me.HW_LST_Target.TabIndex = 250
        Me.HW_LST_Target.TabStop = False
        Me.HW_LST_Target.Tag = ""
        Me.HW_LST_Target.Kind = Calleza.ResourceKind.Presets
        '
        'HW_LBL_Target
        '
        Me.HW_LBL_Target.ConfigText = ""
        Me.HW_LBL_Target.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Target.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Target.Location = New System.Drawing.Point(0, 40)
        Me.HW_LBL_Target.LayoutKey = "X=1;Y=3"
        Me.HW_LBL_Target.Name = "HW_LBL_Target"
        Me.HW_LBL_Target.Size = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Target.SourceText = """Hardware to program:"""
        Me.HW_LBL_Target.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_Target.TabIndex = 251
        Me.HW_LBL_Target.Tag = ""
        Me.HW_LBL_Target.Text = "Hardware to program:"
        Me.HW_LBL_Target.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_BTN_Current_Profile
        '
        Me.HW_BTN_Current_Profile.PicSpec = ""
        Me.HW_BTN_Current_Profile.Align = Calleza.Alignment.C
        Me.HW_BTN_Current_Profile.ConfigText = ""
        Me.HW_BTN_Current_Profile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_BTN_Current_Profile.Location = New System.Drawing.Point(150, 120)
        Me.HW_BTN_Current_Profile.LayoutKey = "X=3;Y=6;L=2"
        Me.HW_BTN_Current_Profile.Name = "HW_BTN_Current_Profile"
        Me.HW_BTN_Current_Profile.Size = New System.Drawing.Size(150, 20)
        Me.HW_BTN_Current_Profile.SourceText = """Reset current profile"""
        Me.HW_BTN_Current_Profile.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_BTN_Current_Profile.TabIndex = 287
        Me.HW_BTN_Current_Profile.TabStop = False
        Me.HW_BTN_Current_Profile.Tag = ""
        '
        'HW_LBL_Target_Features
        '
        Me.HW_LBL_Target_Features.ConfigText = ""
        Me.HW_LBL_Target_Features.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Target_Features.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Target_Features.Location = New System.Drawing.Point(0, 0)
        Me.HW_LBL_Target_Features.LayoutKey = "X=1;Y=1;L=2;ALIGN=L"
        Me.HW_LBL_Target_Features.Name = "HW_LBL_Target_Features"
        Me.HW_LBL_Target_Features.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Target_Features.SourceText = """Hardware Features:"""
        Me.HW_LBL_Target_Features.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Target_Features.TabIndex = 286
        Me.HW_LBL_Target_Features.Tag = ""
        Me.HW_LBL_Target_Features.Text = "Hardware Features:"
        '
        'HW_LBL_Test_Params
        '
        Me.HW_LBL_Test_Params.ConfigText = ""
        Me.HW_LBL_Test_Params.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_Test_Params.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_Test_Params.Location = New System.Drawing.Point(150, 0)
        Me.HW_LBL_Test_Params.LayoutKey = "X=3;Y=1;L=2;ALIGN=L"
        Me.HW_LBL_Test_Params.Name = "HW_LBL_Test_Params"
        Me.HW_LBL_Test_Params.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Test_Params.SourceText = """Test Board Parameters:"""
        Me.HW_LBL_Test_Params.NominalSize = New System.Drawing.Size(80, 20)
        Me.HW_LBL_Test_Params.TabIndex = 285
        Me.HW_LBL_Test_Params.Tag = ""
        Me.HW_LBL_Test_Params.Text = "Test Board Parameters:"
        '
        'HW_CHK_USB_Orientation
        '
        Me.HW_CHK_USB_Orientation.BackColor = System.Drawing.Color.White
        Me.HW_CHK_USB_Orientation.ConfigText = ""
        Me.HW_CHK_USB_Orientation.DefaultChecked = False
        Me.HW_CHK_USB_Orientation.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_USB_Orientation.Location = New System.Drawing.Point(150, 100)
        Me.HW_CHK_USB_Orientation.LayoutKey = "X=3;Y=5;L=2;ALIGN=R"
        Me.HW_CHK_USB_Orientation.Name = "HW_CHK_USB_Orientation"
        Me.HW_CHK_USB_Orientation.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_USB_Orientation.SourceText = """USB orientation check"""
        Me.HW_CHK_USB_Orientation.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_USB_Orientation.TabIndex = 281
        '
        'HW_UD_I_REF
        '
        Me.HW_UD_I_REF.Auto = False
        Me.HW_UD_I_REF.BackColor = System.Drawing.Color.White
        Me.HW_UD_I_REF.ConfigText = ""
        Me.HW_UD_I_REF.Custom_Format = ""
        Me.HW_UD_I_REF.DefaultValue = 20.0R
        Me.HW_UD_I_REF.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_I_REF.Inc = -1.0R
        Me.HW_UD_I_REF.Location = New System.Drawing.Point(230, 60)
        Me.HW_UD_I_REF.LayoutKey = "X=4;Y=4"
        Me.HW_UD_I_REF.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_I_REF.Max = 24.0R
        Me.HW_UD_I_REF.Min = 16.0R
        Me.HW_UD_I_REF.Name = "HW_UD_I_REF"
        Me.HW_UD_I_REF.Options = ""
        Me.HW_UD_I_REF.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_I_REF.SourceText = "HW_UD_I_REF"
        Me.HW_UD_I_REF.Stellen = -1
        Me.HW_UD_I_REF.Steps = False
        Me.HW_UD_I_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_I_REF.TabIndex = 277
        Me.HW_UD_I_REF.TabStop = False
        Me.HW_UD_I_REF.Tag = ""
        Me.HW_UD_I_REF.Unit = Calleza.Unit2.mA
        '
        'HW_LBL_I_REF
        '
        Me.HW_LBL_I_REF.ConfigText = ""
        Me.HW_LBL_I_REF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_I_REF.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_I_REF.Location = New System.Drawing.Point(150, 61)
        Me.HW_LBL_I_REF.LayoutKey = "X=3;Y=4"
        Me.HW_LBL_I_REF.Name = "HW_LBL_I_REF"
        Me.HW_LBL_I_REF.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_I_REF.SourceText = """I reference:"""
        Me.HW_LBL_I_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_I_REF.TabIndex = 276
        Me.HW_LBL_I_REF.Tag = ""
        Me.HW_LBL_I_REF.Text = "I reference:"
        Me.HW_LBL_I_REF.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_UD_U_REF
        '
        Me.HW_UD_U_REF.Auto = False
        Me.HW_UD_U_REF.BackColor = System.Drawing.Color.White
        Me.HW_UD_U_REF.ConfigText = ""
        Me.HW_UD_U_REF.Custom_Format = ""
        Me.HW_UD_U_REF.DefaultValue = 10.0R
        Me.HW_UD_U_REF.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_U_REF.Inc = -1.0R
        Me.HW_UD_U_REF.Location = New System.Drawing.Point(230, 40)
        Me.HW_UD_U_REF.LayoutKey = "X=4;Y=3"
        Me.HW_UD_U_REF.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_U_REF.Max = 12.0R
        Me.HW_UD_U_REF.Min = 8.0R
        Me.HW_UD_U_REF.Name = "HW_UD_U_REF"
        Me.HW_UD_U_REF.Options = ""
        Me.HW_UD_U_REF.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_U_REF.SourceText = "HW_UD_U_REF"
        Me.HW_UD_U_REF.Stellen = -1
        Me.HW_UD_U_REF.Steps = False
        Me.HW_UD_U_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_U_REF.TabIndex = 275
        Me.HW_UD_U_REF.TabStop = False
        Me.HW_UD_U_REF.Tag = ""
        Me.HW_UD_U_REF.Unit = Calleza.Unit2.V
        '
        'HW_LBL_U_REF
        '
        Me.HW_LBL_U_REF.ConfigText = ""
        Me.HW_LBL_U_REF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_U_REF.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_U_REF.Location = New System.Drawing.Point(150, 41)
        Me.HW_LBL_U_REF.LayoutKey = "X=3;Y=3"
        Me.HW_LBL_U_REF.Name = "HW_LBL_U_REF"
        Me.HW_LBL_U_REF.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_U_REF.SourceText = """U reference:"""
        Me.HW_LBL_U_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_U_REF.TabIndex = 274
        Me.HW_LBL_U_REF.Tag = ""
        Me.HW_LBL_U_REF.Text = "U reference:"
        Me.HW_LBL_U_REF.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_UD_R_REF
        '
        Me.HW_UD_R_REF.Auto = False
        Me.HW_UD_R_REF.BackColor = System.Drawing.Color.White
        Me.HW_UD_R_REF.ConfigText = ""
        Me.HW_UD_R_REF.Custom_Format = ""
        Me.HW_UD_R_REF.DefaultValue = 1000.0R
        Me.HW_UD_R_REF.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_UD_R_REF.Inc = -1.0R
        Me.HW_UD_R_REF.Location = New System.Drawing.Point(230, 18)
        Me.HW_UD_R_REF.LayoutKey = "X=4;Y=2"
        Me.HW_UD_R_REF.Margin = New System.Windows.Forms.Padding(5)
        Me.HW_UD_R_REF.Max = 1100.0R
        Me.HW_UD_R_REF.Min = 900.0R
        Me.HW_UD_R_REF.Name = "HW_UD_R_REF"
        Me.HW_UD_R_REF.Options = ""
        Me.HW_UD_R_REF.Size = New System.Drawing.Size(50, 20)
        Me.HW_UD_R_REF.SourceText = "HW_UD_R_REF"
        Me.HW_UD_R_REF.Stellen = -1
        Me.HW_UD_R_REF.Steps = False
        Me.HW_UD_R_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_UD_R_REF.TabIndex = 273
        Me.HW_UD_R_REF.TabStop = False
        Me.HW_UD_R_REF.Tag = ""
        Me.HW_UD_R_REF.Unit = Calleza.Unit2.Ohm
        '
        'HW_LBL_R_REF
        '
        Me.HW_LBL_R_REF.ConfigText = ""
        Me.HW_LBL_R_REF.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HW_LBL_R_REF.ForeColor = System.Drawing.Color.Black
        Me.HW_LBL_R_REF.Location = New System.Drawing.Point(150, 20)
        Me.HW_LBL_R_REF.LayoutKey = "X=3;Y=2"
        Me.HW_LBL_R_REF.Name = "HW_LBL_R_REF"
        Me.HW_LBL_R_REF.Size = New System.Drawing.Size(80, 20)
        Me.HW_LBL_R_REF.SourceText = """R reference:"""
        Me.HW_LBL_R_REF.NominalSize = New System.Drawing.Size(50, 20)
        Me.HW_LBL_R_REF.TabIndex = 272
        Me.HW_LBL_R_REF.Tag = ""
        Me.HW_LBL_R_REF.Text = "R reference:"
        Me.HW_LBL_R_REF.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HW_CHK_RPM_SCA
        '
        Me.HW_CHK_RPM_SCA.BackColor = System.Drawing.Color.White
        Me.HW_CHK_RPM_SCA.ConfigText = ""
        Me.HW_CHK_RPM_SCA.DefaultChecked = False
        Me.HW_CHK_RPM_SCA.ForeColor = System.Drawing.Color.Black
        Me.HW_CHK_RPM_SCA.Location = New System.Drawing.Point(0, 120)
        Me.HW_CHK_RPM_SCA.LayoutKey = "X=1;Y=7;L=2;ALIGN=L"
        Me.HW_CHK_RPM_SCA.Name = "HW_CHK_RPM_SCA"
        Me.HW_CHK_RPM_SCA.Size = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RPM_SCA.SourceText = """0-10V RPM software calibration"""
        Me.HW_CHK_RPM_SCA.NominalSize = New System.Drawing.Size(150, 20)
        Me.HW_CHK_RPM_SCA.TabIndex = 268
        '
        'HW_PNL_2
        '
        Me.HW_PNL_2.Controls.Add(Me.HW_BTN_Current_Profile)
        Me.HW_PNL_2.Controls.Add(Me.HW_LBL_Target_Features)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_Autosquare)
        Me.HW_PNL_2.Controls.Add(Me.HW_LBL_Test_Params)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_Handwheel)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_USB_ISO)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_USB_Orientation)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_Spindle_Out)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_RPM_Out)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_PWM_Out)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_RUN_Out)
        Me.HW_PNL_2.Controls.Add(Me.HW_UD_I_REF)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_MMS_Out)
        Me.HW_PNL_2.Controls.Add(Me.HW_LBL_I_REF)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_FRQ_In)
        Me.HW_PNL_2.Controls.Add(Me.HW_UD_U_REF)
        Me.HW_PNL_2.Controls.Add(Me.HW_CHK_RPM_SCA)
        Me.HW_PNL_2.Controls.Add(Me.HW_LBL_U_REF)
        Me.HW_PNL_2.Controls.Add(Me.HW_LBL_R_REF)
        Me.HW_PNL_2.Controls.Add(Me.HW_UD_R_REF)
        Me.HW_PNL_2.Location = New System.Drawing.Point(0, 80)
        Me.HW_PNL_2.LayoutKey = ""
        Me.HW_PNL_2.Name = "HW_PNL_2"
        Me.HW_PNL_2.Size = New System.Drawing.Size(310, 220)
        Me.HW_PNL_2.TabIndex = 272
        '
        'DLG_HW_Prog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(809, 541)
        Me.Controls.Add(Me.HW_PNL_2)
        Me.Controls.Add(Me.HW_PIC_Currents)
        Me.Controls.Add(Me.HW_PNL_1)
        Me.Controls.Add(Me.HW_PNL_4)
        Me.Controls.Add(Me.HW_PNL_3)
        Me.Name = "DLG_HW_Prog"
        Me.SourceText = "DLG_HW_Prog"
        Me.Text = "DLG_HW_Prog"
        Me.HW_PNL_3.ResumeLayout(False)
        CType(Me.HW_BTN_Prog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HW_PNL_4.ResumeLayout(False)
        CType(Me.HW_BTN_Calibrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW_BTN_Prog_Test, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW_BTN_Test, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW_PIC_Currents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HW_PNL_1.ResumeLayout(False)
        CType(Me.HW_BTN_Preset_Open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW_BTN_Preset_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW_BTN_Current_Profile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HW_PNL_2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HW_LBL_Prog As InfoLabel
    ''' <summary>
    ''' Its choices come from the semicolon-separated Items string "ESTL;ICE;HEX". Its LayoutKey
    ''' carries "Setting=Programmer", the same tag used by HW_EDT_Prog_COM.
    ''' </summary>
    Friend WithEvents HW_LST_Prog As DropDown
    Friend WithEvents HW_LBL_Prog_COM As InfoLabel
    ''' <summary>
    ''' The port timer only fills the focused control whose name contains "COM", so these edit
    ''' fields must keep "COM" in their names.
    ''' </summary>
    Friend WithEvents HW_EDT_Prog_COM As EditField
    ''' <summary>
    ''' Shares the "Setting=Hardware" tag in its LayoutKey with HW_LST_Target, which sits left of it
    ''' in grid row 3 of HW_PNL_1.
    ''' </summary>
    Friend WithEvents HW_EDT_Target_COM As EditField
    Friend WithEvents HW_LBL_Target_COM As InfoLabel
    Friend WithEvents HW_LBL_Preset As InfoLabel
    Friend WithEvents HW_LST_Preset As DropDown
    Friend WithEvents HW_CHK_Autosquare As ImageCheckBox
    Friend WithEvents HW_CHK_Handwheel As ImageCheckBox
    ''' <summary>
    ''' Update_Layout finds the row labels by name, "HW_LBL_Number_" plus a two-digit index from 00
    ''' to 15, so this naming scheme must be kept.
    ''' </summary>
    Friend WithEvents HW_LBL_Number_00 As InfoLabel
    ''' <summary>
    ''' Holds only the 00 instance of each row group. The "Multi=16" and "Multi=7" keys match the
    ''' maxima of 16 on the input and output counters and 7 on the sensor counter.
    ''' </summary>
    Friend WithEvents HW_PNL_3 As PanelControl
    Friend WithEvents HW_LBL_Dig_Input As InfoLabel
    Friend WithEvents HW_CHK_Spindle_Out As ImageCheckBox
    Friend WithEvents HW_CHK_USB_ISO As ImageCheckBox
    Friend WithEvents HW_CHK_RPM_Out As ImageCheckBox
    Friend WithEvents HW_CHK_FRQ_In As ImageCheckBox
    Friend WithEvents HW_CHK_MMS_Out As ImageCheckBox
    Friend WithEvents HW_CHK_RUN_Out As ImageCheckBox
    Friend WithEvents HW_CHK_PWM_Out As ImageCheckBox
    Friend WithEvents HW_LBL_ADC_CHN As InfoLabel
    Friend WithEvents HW_LBL_ADC_TYP As InfoLabel
    ''' <summary>
    ''' Sensor rows are found by name with indexes 00 to 06. That matches the maximum of 7 on
    ''' HW_UD_ADC_CNT.
    ''' </summary>
    Friend WithEvents HW_LST_ADC_TYP_00 As DropDown
    ''' <summary>
    ''' Offers 22 channel names, D0 to D7, E0 to E7 and F0 to F5, against the 14 names offered for
    ''' output ports.
    ''' </summary>
    Friend WithEvents HW_LST_ADC_CHN_00 As DropDown
    ''' <summary>
    ''' Rows are found by name as "HW_LST_OUT_" plus 00 to 15. Update_Layout hides every row at or
    ''' above the output count.
    ''' </summary>
    Friend WithEvents HW_LST_Out_00 As DropDown
    Friend WithEvents HW_LBL_Out_Port As InfoLabel
    ''' <summary>
    ''' HandleGlobalChange picks the action by comparing the upper-cased control name, so renaming a
    ''' button breaks its action.
    ''' </summary>
    Friend WithEvents HW_BTN_Prog As ImageButton
    ''' <summary>
    ''' Its Size of 800 by 100 differs from its NominalSize of 500 by 300. It spans four grid
    ''' columns through "L=4" in its LayoutKey.
    ''' </summary>
    Friend WithEvents HW_CT_Info As ConsoleTextBox
    Friend WithEvents HW_PNL_4 As PanelControl
    Friend WithEvents HW_BTN_Test As ImageButton
    Friend WithEvents HW_PNL_1 As PanelControl
    ''' <summary>
    ''' Designer range is 0 to 16 with a default of 16. HW_UD_OUT_CNT defaults to 1 of at most 16,
    ''' and HW_UD_ADC_CNT to 0 of at most 7.
    ''' </summary>
    Friend WithEvents HW_UD_INP_CNT As SteppedNumberBox
    Friend WithEvents HW_UD_ADC_CNT As SteppedNumberBox
    Friend WithEvents HW_UD_OUT_CNT As SteppedNumberBox
    Friend WithEvents HW_CHK_RPM_SCA As ImageCheckBox
    Friend WithEvents HW_PIC_Currents As PictureControl
    ''' <summary>
    ''' Items "TA;LP;HW;TATB". TATB is also the only non-None choice in HW_LST_Test.
    ''' </summary>
    Friend WithEvents HW_LST_Target As DropDown
    Friend WithEvents HW_LBL_Target As InfoLabel
    Friend WithEvents HW_BTN_Preset_Save As ImageButton
    Friend WithEvents HW_BTN_Preset_Open As ImageButton
    Friend WithEvents HW_LBL_R_REF As InfoLabel
    ''' <summary>
    ''' Limited to 900 to 1100 Ohm with a default of 1000. I_REF (16 to 24 mA, default 20) and U_REF
    ''' (8 to 12 V, default 10) likewise default to the middle of their ranges.
    ''' </summary>
    Friend WithEvents HW_UD_R_REF As SteppedNumberBox
    Friend WithEvents HW_UD_I_REF As SteppedNumberBox
    Friend WithEvents HW_LBL_I_REF As InfoLabel
    Friend WithEvents HW_UD_U_REF As SteppedNumberBox
    Friend WithEvents HW_LBL_U_REF As InfoLabel
    Friend WithEvents HW_LBL_Test_COM As InfoLabel
    Friend WithEvents HW_EDT_Test_COM As EditField
    Friend WithEvents HW_LBL_Test As InfoLabel
    Friend WithEvents HW_CHK_USB_Orientation As ImageCheckBox
    Friend WithEvents HW_BTN_Prog_Test As ImageButton
    Friend WithEvents HW_LST_Test As DropDown
    Friend WithEvents HW_LBL_Test_Params As InfoLabel
    Friend WithEvents HW_LBL_Target_Features As InfoLabel
    Friend WithEvents HW_LST_INP_00 As DropDown
    Friend WithEvents HW_BTN_Current_Profile As ImageButton
    Friend WithEvents HW_PNL_2 As PanelControl
    ''' <summary>
    ''' Third of four buttons in row 2 of HW_PNL_4, at x = 300 between HW_BTN_Test at 200 and
    ''' HW_BTN_Prog_Test at 400.
    ''' </summary>
    Friend WithEvents HW_BTN_Calibrate As ImageButton
End Class
End Namespace
