Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_Inlay
    Inherits DialogForm

    'Dialog überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.IL_PNL_1 = New PanelControl()
        Me.IL_BTN_Positive = New Calleza.ImageButton()
        Me.IL_BTN_OK = New Calleza.ImageButton()
        Me.IL_BTN_Negative = New Calleza.ImageButton()
        Me.IL_CHK_TR = New Calleza.ImageCheckBox()
        Me.IL_LST_TR = New Calleza.DropDown()
        Me.IL_LBL_TR = New Calleza.InfoLabel()
        Me.IL_UD_Depth_Neg = New Calleza.SteppedNumberBox()
        Me.IL_LBL_Depth_Neg = New Calleza.InfoLabel()
        Me.IL_UD_Depth_Pos = New Calleza.SteppedNumberBox()
        Me.IL_LBL_Depth_Pos = New Calleza.InfoLabel()
        Me.IL_UD_Floor_Roughness = New Calleza.SteppedNumberBox()
        Me.IL_LBL_Floor_Roughness = New Calleza.InfoLabel()
        Me.IL_LST_T1 = New Calleza.DropDown()
        Me.IL_LBL_T1 = New Calleza.InfoLabel()
        Me.IL_PNL_1.SuspendLayout()
        CType(Me.IL_BTN_Positive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IL_BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IL_BTN_Negative, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IL_PNL_1
        '
        Me.IL_PNL_1.Controls.Add(Me.IL_BTN_Positive)
        Me.IL_PNL_1.Controls.Add(Me.IL_BTN_OK)
        Me.IL_PNL_1.Controls.Add(Me.IL_BTN_Negative)
        Me.IL_PNL_1.Controls.Add(Me.IL_CHK_TR)
        Me.IL_PNL_1.Controls.Add(Me.IL_LST_TR)
        Me.IL_PNL_1.Controls.Add(Me.IL_LBL_TR)
        Me.IL_PNL_1.Controls.Add(Me.IL_UD_Depth_Neg)
        Me.IL_PNL_1.Controls.Add(Me.IL_LBL_Depth_Neg)
        Me.IL_PNL_1.Controls.Add(Me.IL_UD_Depth_Pos)
        Me.IL_PNL_1.Controls.Add(Me.IL_LBL_Depth_Pos)
        Me.IL_PNL_1.Controls.Add(Me.IL_UD_Floor_Roughness)
        Me.IL_PNL_1.Controls.Add(Me.IL_LBL_Floor_Roughness)
        Me.IL_PNL_1.Controls.Add(Me.IL_LST_T1)
        Me.IL_PNL_1.Controls.Add(Me.IL_LBL_T1)
        Me.IL_PNL_1.Location = New System.Drawing.Point(2, 2)
        Me.IL_PNL_1.LayoutKey = ""
        Me.IL_PNL_1.Name = "IL_PNL_1"
        Me.IL_PNL_1.Size = New System.Drawing.Size(183, 231)
        Me.IL_PNL_1.TabIndex = 5
        '
        'IL_BTN_Positive
        '
        Me.IL_BTN_Positive.PicSpec = "Save"
        Me.IL_BTN_Positive.Align = Calleza.Alignment.C
        Me.IL_BTN_Positive.ConfigText = "Positive"
        Me.IL_BTN_Positive.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_BTN_Positive.Location = New System.Drawing.Point(0, 121)
        Me.IL_BTN_Positive.LayoutKey = "X=1;Y=8;L=3"
        Me.IL_BTN_Positive.Name = "IL_BTN_Positive"
        Me.IL_BTN_Positive.Size = New System.Drawing.Size(140, 30)
        Me.IL_BTN_Positive.SourceText = "IL_BTN_Positive"
        Me.IL_BTN_Positive.NominalSize = New System.Drawing.Size(140, 30)
        Me.IL_BTN_Positive.TabIndex = 53
        Me.IL_BTN_Positive.TabStop = False
        Me.IL_BTN_Positive.Tag = ""
        '
        'IL_BTN_OK
        '
        Me.IL_BTN_OK.PicSpec = "Yes"
        Me.IL_BTN_OK.Align = Calleza.Alignment.C
        Me.IL_BTN_OK.ConfigText = "OK"
        Me.IL_BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_BTN_OK.Location = New System.Drawing.Point(0, 181)
        Me.IL_BTN_OK.LayoutKey = "X=1;Y=10;L=3"
        Me.IL_BTN_OK.Name = "IL_BTN_OK"
        Me.IL_BTN_OK.Size = New System.Drawing.Size(140, 30)
        Me.IL_BTN_OK.SourceText = "OK"
        Me.IL_BTN_OK.NominalSize = New System.Drawing.Size(140, 30)
        Me.IL_BTN_OK.TabIndex = 51
        Me.IL_BTN_OK.TabStop = False
        Me.IL_BTN_OK.Tag = ""
        '
        'IL_BTN_Negative
        '
        Me.IL_BTN_Negative.PicSpec = "Save"
        Me.IL_BTN_Negative.Align = Calleza.Alignment.C
        Me.IL_BTN_Negative.ConfigText = "Negative"
        Me.IL_BTN_Negative.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_BTN_Negative.Location = New System.Drawing.Point(0, 151)
        Me.IL_BTN_Negative.LayoutKey = "X=1;Y=9;L=3"
        Me.IL_BTN_Negative.Name = "IL_BTN_Negative"
        Me.IL_BTN_Negative.Size = New System.Drawing.Size(140, 30)
        Me.IL_BTN_Negative.SourceText = "IL_BTN_Negative"
        Me.IL_BTN_Negative.NominalSize = New System.Drawing.Size(140, 30)
        Me.IL_BTN_Negative.TabIndex = 47
        Me.IL_BTN_Negative.TabStop = False
        Me.IL_BTN_Negative.Tag = ""
        '
        'IL_CHK_TR
        '
        Me.IL_CHK_TR.BackColor = System.Drawing.Color.White
        Me.IL_CHK_TR.ConfigText = ""
        Me.IL_CHK_TR.DefaultChecked = False
        Me.IL_CHK_TR.ForeColor = System.Drawing.Color.Black
        Me.IL_CHK_TR.Location = New System.Drawing.Point(0, 100)
        Me.IL_CHK_TR.LayoutKey = "X=1;Y=6;L=2"
        Me.IL_CHK_TR.Name = "IL_CHK_TR"
        Me.IL_CHK_TR.Size = New System.Drawing.Size(180, 23)
        Me.IL_CHK_TR.SourceText = "IL_CHK_TR"
        Me.IL_CHK_TR.NominalSize = New System.Drawing.Size(180, 20)
        Me.IL_CHK_TR.TabIndex = 46
        '
        'IL_LST_TR
        '
        Me.IL_LST_TR.AllowDrop = True
        Me.IL_LST_TR.BackColor = System.Drawing.Color.White
        Me.IL_LST_TR.ConfigText = "Update"
        Me.IL_LST_TR.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LST_TR.ForeColor = System.Drawing.Color.Black
        Me.IL_LST_TR.Items = ""
        Me.IL_LST_TR.Location = New System.Drawing.Point(100, 80)
        Me.IL_LST_TR.LayoutKey = "X=2;Y=5"
        Me.IL_LST_TR.Name = "IL_LST_TR"
        Me.IL_LST_TR.Size = New System.Drawing.Size(80, 20)
        Me.IL_LST_TR.SourceText = "IL_LST_TR"
        Me.IL_LST_TR.NominalSize = New System.Drawing.Size(80, 20)
        Me.IL_LST_TR.TabIndex = 45
        Me.IL_LST_TR.Tag = ""
        Me.IL_LST_TR.Kind = Calleza.ResourceKind.Tools_Normal
        '
        'IL_LBL_TR
        '
        Me.IL_LBL_TR.ConfigText = ""
        Me.IL_LBL_TR.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LBL_TR.ForeColor = System.Drawing.Color.Black
        Me.IL_LBL_TR.Location = New System.Drawing.Point(0, 80)
        Me.IL_LBL_TR.LayoutKey = "X=1;Y=5"
        Me.IL_LBL_TR.Name = "IL_LBL_TR"
        Me.IL_LBL_TR.Size = New System.Drawing.Size(100, 20)
        Me.IL_LBL_TR.SourceText = "IL_LST_TR"
        Me.IL_LBL_TR.NominalSize = New System.Drawing.Size(100, 20)
        Me.IL_LBL_TR.TabIndex = 44
        Me.IL_LBL_TR.Tag = ""
        Me.IL_LBL_TR.Text = "Räumwerkzeug:"
        Me.IL_LBL_TR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IL_UD_Depth_Neg
        '
        Me.IL_UD_Depth_Neg.Auto = False
        Me.IL_UD_Depth_Neg.BackColor = System.Drawing.Color.White
        Me.IL_UD_Depth_Neg.ConfigText = "Z_Neg"
        Me.IL_UD_Depth_Neg.Custom_Format = ""
        Me.IL_UD_Depth_Neg.DefaultValue = 0.2R
        Me.IL_UD_Depth_Neg.Inc = -1.0R
        Me.IL_UD_Depth_Neg.Location = New System.Drawing.Point(100, 40)
        Me.IL_UD_Depth_Neg.LayoutKey = "X=2;Y=3"
        Me.IL_UD_Depth_Neg.Margin = New System.Windows.Forms.Padding(5)
        Me.IL_UD_Depth_Neg.Max = 100.0R
        Me.IL_UD_Depth_Neg.Min = 0.2R
        Me.IL_UD_Depth_Neg.Name = "IL_UD_Depth_Neg"
        Me.IL_UD_Depth_Neg.Options = ""
        Me.IL_UD_Depth_Neg.Size = New System.Drawing.Size(80, 20)
        Me.IL_UD_Depth_Neg.SourceText = "IL_UD_Depth_Neg"
        Me.IL_UD_Depth_Neg.Stellen = -1
        Me.IL_UD_Depth_Neg.Steps = True
        Me.IL_UD_Depth_Neg.NominalSize = New System.Drawing.Size(80, 20)
        Me.IL_UD_Depth_Neg.TabIndex = 1002
        Me.IL_UD_Depth_Neg.Tag = ""
        Me.IL_UD_Depth_Neg.Unit = Calleza.Unit2.Length
        '
        'IL_LBL_Depth_Neg
        '
        Me.IL_LBL_Depth_Neg.ConfigText = ""
        Me.IL_LBL_Depth_Neg.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LBL_Depth_Neg.ForeColor = System.Drawing.Color.Black
        Me.IL_LBL_Depth_Neg.Location = New System.Drawing.Point(0, 40)
        Me.IL_LBL_Depth_Neg.LayoutKey = "X=1;Y=3"
        Me.IL_LBL_Depth_Neg.Name = "IL_LBL_Depth_Neg"
        Me.IL_LBL_Depth_Neg.Size = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Depth_Neg.SourceText = "IL_UD_Depth_Neg"
        Me.IL_LBL_Depth_Neg.NominalSize = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Depth_Neg.TabIndex = 42
        Me.IL_LBL_Depth_Neg.Tag = ""
        Me.IL_LBL_Depth_Neg.Text = "Tiefe Negativ:"
        Me.IL_LBL_Depth_Neg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IL_UD_Depth_Pos
        '
        Me.IL_UD_Depth_Pos.Auto = False
        Me.IL_UD_Depth_Pos.BackColor = System.Drawing.Color.White
        Me.IL_UD_Depth_Pos.ConfigText = "Z_Pos"
        Me.IL_UD_Depth_Pos.Custom_Format = ""
        Me.IL_UD_Depth_Pos.DefaultValue = 0.1R
        Me.IL_UD_Depth_Pos.Inc = -1.0R
        Me.IL_UD_Depth_Pos.Location = New System.Drawing.Point(100, 20)
        Me.IL_UD_Depth_Pos.LayoutKey = "X=2;Y=2"
        Me.IL_UD_Depth_Pos.Margin = New System.Windows.Forms.Padding(5)
        Me.IL_UD_Depth_Pos.Max = 100.0R
        Me.IL_UD_Depth_Pos.Min = 0.1R
        Me.IL_UD_Depth_Pos.Name = "IL_UD_Depth_Pos"
        Me.IL_UD_Depth_Pos.Options = ""
        Me.IL_UD_Depth_Pos.Size = New System.Drawing.Size(80, 20)
        Me.IL_UD_Depth_Pos.SourceText = "IL_UD_Depth_Pos"
        Me.IL_UD_Depth_Pos.Stellen = -1
        Me.IL_UD_Depth_Pos.Steps = True
        Me.IL_UD_Depth_Pos.NominalSize = New System.Drawing.Size(80, 20)
        Me.IL_UD_Depth_Pos.TabIndex = 1001
        Me.IL_UD_Depth_Pos.Tag = ""
        Me.IL_UD_Depth_Pos.Unit = Calleza.Unit2.Length
        '
        'IL_LBL_Depth_Pos
        '
        Me.IL_LBL_Depth_Pos.ConfigText = ""
        Me.IL_LBL_Depth_Pos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LBL_Depth_Pos.ForeColor = System.Drawing.Color.Black
        Me.IL_LBL_Depth_Pos.Location = New System.Drawing.Point(0, 20)
        Me.IL_LBL_Depth_Pos.LayoutKey = "X=1;Y=2"
        Me.IL_LBL_Depth_Pos.Name = "IL_LBL_Depth_Pos"
        Me.IL_LBL_Depth_Pos.Size = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Depth_Pos.SourceText = "IL_UD_Depth_Pos"
        Me.IL_LBL_Depth_Pos.NominalSize = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Depth_Pos.TabIndex = 40
        Me.IL_LBL_Depth_Pos.Tag = ""
        Me.IL_LBL_Depth_Pos.Text = "Tiefe Positiv:"
        Me.IL_LBL_Depth_Pos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IL_UD_Floor_Roughness
        '
        Me.IL_UD_Floor_Roughness.Auto = False
        Me.IL_UD_Floor_Roughness.BackColor = System.Drawing.Color.White
        Me.IL_UD_Floor_Roughness.ConfigText = ""
        Me.IL_UD_Floor_Roughness.Custom_Format = ""
        Me.IL_UD_Floor_Roughness.DefaultValue = 0.15R
        Me.IL_UD_Floor_Roughness.Inc = -1.0R
        Me.IL_UD_Floor_Roughness.Location = New System.Drawing.Point(100, 60)
        Me.IL_UD_Floor_Roughness.LayoutKey = "X=2;Y=4"
        Me.IL_UD_Floor_Roughness.Margin = New System.Windows.Forms.Padding(5)
        Me.IL_UD_Floor_Roughness.Max = 1.0R
        Me.IL_UD_Floor_Roughness.Min = 0.01R
        Me.IL_UD_Floor_Roughness.Name = "IL_UD_Floor_Roughness"
        Me.IL_UD_Floor_Roughness.Options = ""
        Me.IL_UD_Floor_Roughness.Size = New System.Drawing.Size(80, 20)
        Me.IL_UD_Floor_Roughness.SourceText = "IL_UD_Floor_Roughness"
        Me.IL_UD_Floor_Roughness.Stellen = -1
        Me.IL_UD_Floor_Roughness.Steps = True
        Me.IL_UD_Floor_Roughness.NominalSize = New System.Drawing.Size(80, 20)
        Me.IL_UD_Floor_Roughness.TabIndex = 1003
        Me.IL_UD_Floor_Roughness.Tag = ""
        Me.IL_UD_Floor_Roughness.Unit = Calleza.Unit2.Length
        '
        'IL_LBL_Floor_Roughness
        '
        Me.IL_LBL_Floor_Roughness.ConfigText = ""
        Me.IL_LBL_Floor_Roughness.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LBL_Floor_Roughness.ForeColor = System.Drawing.Color.Black
        Me.IL_LBL_Floor_Roughness.Location = New System.Drawing.Point(0, 60)
        Me.IL_LBL_Floor_Roughness.LayoutKey = "X=1;Y=4"
        Me.IL_LBL_Floor_Roughness.Name = "IL_LBL_Floor_Roughness"
        Me.IL_LBL_Floor_Roughness.Size = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Floor_Roughness.SourceText = "IL_UD_Floor_Roughness"
        Me.IL_LBL_Floor_Roughness.NominalSize = New System.Drawing.Size(100, 20)
        Me.IL_LBL_Floor_Roughness.TabIndex = 27
        Me.IL_LBL_Floor_Roughness.Tag = ""
        Me.IL_LBL_Floor_Roughness.Text = "Bodenrauhigkeit:"
        Me.IL_LBL_Floor_Roughness.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IL_LST_T1
        '
        Me.IL_LST_T1.AllowDrop = True
        Me.IL_LST_T1.BackColor = System.Drawing.Color.White
        Me.IL_LST_T1.ConfigText = "Update"
        Me.IL_LST_T1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LST_T1.ForeColor = System.Drawing.Color.Black
        Me.IL_LST_T1.Items = ""
        Me.IL_LST_T1.Location = New System.Drawing.Point(100, 0)
        Me.IL_LST_T1.LayoutKey = "X=2;Y=1"
        Me.IL_LST_T1.Name = "IL_LST_T1"
        Me.IL_LST_T1.Size = New System.Drawing.Size(80, 20)
        Me.IL_LST_T1.SourceText = "IL_LST_T1"
        Me.IL_LST_T1.NominalSize = New System.Drawing.Size(80, 20)
        Me.IL_LST_T1.TabIndex = 26
        Me.IL_LST_T1.Tag = ""
        Me.IL_LST_T1.Kind = Calleza.ResourceKind.Tools_Gravur
        '
        'IL_LBL_T1
        '
        Me.IL_LBL_T1.ConfigText = ""
        Me.IL_LBL_T1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.IL_LBL_T1.ForeColor = System.Drawing.Color.Black
        Me.IL_LBL_T1.Location = New System.Drawing.Point(0, 0)
        Me.IL_LBL_T1.LayoutKey = "X=1;Y=1"
        Me.IL_LBL_T1.Name = "IL_LBL_T1"
        Me.IL_LBL_T1.Size = New System.Drawing.Size(100, 20)
        Me.IL_LBL_T1.SourceText = "IL_LST_T1"
        Me.IL_LBL_T1.NominalSize = New System.Drawing.Size(100, 20)
        Me.IL_LBL_T1.TabIndex = 25
        Me.IL_LBL_T1.Tag = ""
        Me.IL_LBL_T1.Text = "Gravierfräser:"
        Me.IL_LBL_T1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dlg_Inlay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 232)
        Me.ControlBox = False
        Me.Controls.Add(Me.IL_PNL_1)
        Me.Name = "dlg_Inlay"
        Me.SourceText = "dlg_Inlay"
        Me.Text = "dlg_Inlay"
        Me.IL_PNL_1.ResumeLayout(False)
        CType(Me.IL_BTN_Positive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IL_BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IL_BTN_Negative, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IL_PNL_1 As PanelControl
    Friend WithEvents IL_LST_T1 As DropDown
    Friend WithEvents IL_LBL_T1 As InfoLabel
    Friend WithEvents IL_LBL_Floor_Roughness As InfoLabel
    Friend WithEvents IL_UD_Floor_Roughness As SteppedNumberBox
    Friend WithEvents IL_UD_Depth_Pos As SteppedNumberBox
    Friend WithEvents IL_LBL_Depth_Pos As InfoLabel
    Friend WithEvents IL_UD_Depth_Neg As SteppedNumberBox
    Friend WithEvents IL_LBL_Depth_Neg As InfoLabel
    Friend WithEvents IL_LST_TR As DropDown
    Friend WithEvents IL_LBL_TR As InfoLabel
    Friend WithEvents IL_CHK_TR As ImageCheckBox
    Friend WithEvents IL_BTN_Negative As ImageButton
    Friend WithEvents IL_BTN_OK As ImageButton
    Friend WithEvents IL_BTN_Positive As ImageButton
End Class
End Namespace
