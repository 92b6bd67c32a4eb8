Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_Gehrung
    Inherits DialogForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainPanel = New PanelControl()
        Me.MI_UD_Tab = New SteppedNumberBox()
        Me.MI_LBL_Tab = New InfoLabel()
        Me.MI_UD_Cutoff = New SteppedNumberBox()
        Me.MI_LBL_Cutoff = New InfoLabel()
        Me.MI_CT_Instructions = New ConsoleTextBox()
        Me.MI_UD_Step = New SteppedNumberBox()
        Me.MI_LBL_Step = New InfoLabel()
        Me.MI_UD_Spiel = New SteppedNumberBox()
        Me.MI_LBL_Spiel = New InfoLabel()
        Me.BottomBox = New SteppedNumberBox()
        Me.BottomLabel = New InfoLabel()
        Me.MI_UD_Top = New SteppedNumberBox()
        Me.MI_LBL_Top = New InfoLabel()
        Me.MI_UD_Rand = New SteppedNumberBox()
        Me.MI_LBL_Rand = New InfoLabel()
        Me.MI_UD_Teilung = New SteppedNumberBox()
        Me.MI_LBL_Teilung = New InfoLabel()
        Me.MI_UD_Thickness = New SteppedNumberBox()
        Me.MI_LBL_Thickness = New InfoLabel()
        Me.MI_BTN_OK = New ImageButton()
        Me.MI_BTN_Delete = New ImageButton()
        Me.HiddenSpinner = New SteppedNumberBox()
        Me.MainPanel.SuspendLayout()
        CType(Me.MI_BTN_OK,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.MI_BTN_Delete,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.MI_UD_Tab)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Tab)
        Me.MainPanel.Controls.Add(Me.MI_UD_Cutoff)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Cutoff)
        Me.MainPanel.Controls.Add(Me.MI_CT_Instructions)
        Me.MainPanel.Controls.Add(Me.MI_UD_Step)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Step)
        Me.MainPanel.Controls.Add(Me.MI_UD_Spiel)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Spiel)
        Me.MainPanel.Controls.Add(Me.BottomBox)
        Me.MainPanel.Controls.Add(Me.BottomLabel)
        Me.MainPanel.Controls.Add(Me.MI_UD_Top)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Top)
        Me.MainPanel.Controls.Add(Me.MI_UD_Rand)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Rand)
        Me.MainPanel.Controls.Add(Me.MI_UD_Teilung)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Teilung)
        Me.MainPanel.Controls.Add(Me.MI_UD_Thickness)
        Me.MainPanel.Controls.Add(Me.MI_LBL_Thickness)
        Me.MainPanel.Controls.Add(Me.MI_BTN_OK)
        Me.MainPanel.Controls.Add(Me.MI_BTN_Delete)
        Me.MainPanel.Controls.Add(Me.HiddenSpinner)
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.LayoutKey = ""
        Me.MainPanel.Name = "MI_PNL_1"
        Me.MainPanel.Size = New System.Drawing.Size(455, 233)
        Me.MainPanel.TabIndex = 2
        '
        'MI_UD_Tab
        '
        Me.MI_UD_Tab.Auto = false
        Me.MI_UD_Tab.BackColor = System.Drawing.Color.White
        Me.MI_UD_Tab.ConfigText = ""
        Me.MI_UD_Tab.Custom_Format = ""
        Me.MI_UD_Tab.DefaultValue = 0R
        Me.MI_UD_Tab.Inc = -1R
        Me.MI_UD_Tab.Location = New System.Drawing.Point(100, 114)
        Me.MI_UD_Tab.LayoutKey = "X=2;Y=7"
        Me.MI_UD_Tab.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Tab.Max = 50R
        Me.MI_UD_Tab.Min = 0R
        Me.MI_UD_Tab.Name = "MI_UD_Tab"
        Me.MI_UD_Tab.Options = ""
        Me.MI_UD_Tab.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Tab.SourceText = "MI_UD_Tab"
        Me.MI_UD_Tab.Stellen = -1
        Me.MI_UD_Tab.Steps = false
        Me.MI_UD_Tab.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Tab.TabIndex = 3808
        Me.MI_UD_Tab.Tag = ""
        Me.MI_UD_Tab.Unit = Unit2.Length
        '
        'MI_LBL_Tab
        '
        Me.MI_LBL_Tab.ConfigText = ""
        Me.MI_LBL_Tab.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Tab.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Tab.Location = New System.Drawing.Point(0, 114)
        Me.MI_LBL_Tab.LayoutKey = "X=1;Y=7"
        Me.MI_LBL_Tab.Name = "MI_LBL_Tab"
        Me.MI_LBL_Tab.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Tab.SourceText = "MI_UD_Tab"
        Me.MI_LBL_Tab.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Tab.TabIndex = 3809
        Me.MI_LBL_Tab.Tag = ""
        Me.MI_LBL_Tab.Text = "Lasche:"
        Me.MI_LBL_Tab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Cutoff
        '
        Me.MI_UD_Cutoff.Auto = false
        Me.MI_UD_Cutoff.BackColor = System.Drawing.Color.White
        Me.MI_UD_Cutoff.ConfigText = ""
        Me.MI_UD_Cutoff.Custom_Format = ""
        Me.MI_UD_Cutoff.DefaultValue = 0R
        Me.MI_UD_Cutoff.Inc = -1R
        Me.MI_UD_Cutoff.Location = New System.Drawing.Point(100, 95)
        Me.MI_UD_Cutoff.LayoutKey = "X=2;Y=6"
        Me.MI_UD_Cutoff.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Cutoff.Max = 50R
        Me.MI_UD_Cutoff.Min = 0R
        Me.MI_UD_Cutoff.Name = "MI_UD_Cutoff"
        Me.MI_UD_Cutoff.Options = ""
        Me.MI_UD_Cutoff.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Cutoff.SourceText = "MI_UD_Cutoff"
        Me.MI_UD_Cutoff.Stellen = -1
        Me.MI_UD_Cutoff.Steps = false
        Me.MI_UD_Cutoff.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Cutoff.TabIndex = 3805
        Me.MI_UD_Cutoff.Tag = ""
        Me.MI_UD_Cutoff.Unit = Unit2.Length
        '
        'MI_LBL_Cutoff
        '
        Me.MI_LBL_Cutoff.ConfigText = ""
        Me.MI_LBL_Cutoff.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Cutoff.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Cutoff.Location = New System.Drawing.Point(0, 95)
        Me.MI_LBL_Cutoff.LayoutKey = "X=1;Y=6"
        Me.MI_LBL_Cutoff.Name = "MI_LBL_Cutoff"
        Me.MI_LBL_Cutoff.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Cutoff.SourceText = "MI_UD_Cutoff"
        Me.MI_LBL_Cutoff.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Cutoff.TabIndex = 3807
        Me.MI_LBL_Cutoff.Tag = ""
        Me.MI_LBL_Cutoff.Text = "Abschneiden:"
        Me.MI_LBL_Cutoff.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_CT_Instructions
        '
        Me.MI_CT_Instructions.ConfigText = ""
        Me.MI_CT_Instructions.Location = New System.Drawing.Point(178, 0)
        Me.MI_CT_Instructions.LayoutKey = "X=3;Y=1;H=11"
        Me.MI_CT_Instructions.Name = "MI_CT_Instructions"
        Me.MI_CT_Instructions.Scrollbars = false
        Me.MI_CT_Instructions.Size = New System.Drawing.Size(275, 202)
        Me.MI_CT_Instructions.SourceText = "MI_CT_Instructions"
        Me.MI_CT_Instructions.NominalSize = New System.Drawing.Size(700, 500)
        Me.MI_CT_Instructions.T_Refresh = Nothing
        Me.MI_CT_Instructions.TabIndex = 54
        '
        'MI_UD_Step
        '
        Me.MI_UD_Step.Auto = false
        Me.MI_UD_Step.BackColor = System.Drawing.Color.White
        Me.MI_UD_Step.ConfigText = ""
        Me.MI_UD_Step.Custom_Format = ""
        Me.MI_UD_Step.DefaultValue = 0.15R
        Me.MI_UD_Step.Inc = -1R
        Me.MI_UD_Step.Location = New System.Drawing.Point(100, 152)
        Me.MI_UD_Step.LayoutKey = "X=2;Y=9"
        Me.MI_UD_Step.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Step.Max = 0.5R
        Me.MI_UD_Step.Min = 0.05R
        Me.MI_UD_Step.Name = "MI_UD_Step"
        Me.MI_UD_Step.Options = ""
        Me.MI_UD_Step.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Step.SourceText = "MI_UD_Step"
        Me.MI_UD_Step.Stellen = -1
        Me.MI_UD_Step.Steps = false
        Me.MI_UD_Step.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Step.TabIndex = 3807
        Me.MI_UD_Step.Tag = ""
        Me.MI_UD_Step.Unit = Unit2.Length
        '
        'MI_LBL_Step
        '
        Me.MI_LBL_Step.ConfigText = ""
        Me.MI_LBL_Step.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Step.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Step.Location = New System.Drawing.Point(0, 152)
        Me.MI_LBL_Step.LayoutKey = "X=1;Y=9"
        Me.MI_LBL_Step.Name = "MI_LBL_Step"
        Me.MI_LBL_Step.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Step.SourceText = "MI_UD_Step"
        Me.MI_LBL_Step.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Step.TabIndex = 53
        Me.MI_LBL_Step.Tag = ""
        Me.MI_LBL_Step.Text = "Schritthöhe:"
        Me.MI_LBL_Step.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Spiel
        '
        Me.MI_UD_Spiel.Auto = false
        Me.MI_UD_Spiel.BackColor = System.Drawing.Color.White
        Me.MI_UD_Spiel.ConfigText = ""
        Me.MI_UD_Spiel.Custom_Format = ""
        Me.MI_UD_Spiel.DefaultValue = 0R
        Me.MI_UD_Spiel.Inc = -1R
        Me.MI_UD_Spiel.Location = New System.Drawing.Point(100, 133)
        Me.MI_UD_Spiel.LayoutKey = "X=2;Y=8"
        Me.MI_UD_Spiel.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Spiel.Max = 0.5R
        Me.MI_UD_Spiel.Min = 0R
        Me.MI_UD_Spiel.Name = "MI_UD_Spiel"
        Me.MI_UD_Spiel.Options = ""
        Me.MI_UD_Spiel.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Spiel.SourceText = "MI_UD_Spiel"
        Me.MI_UD_Spiel.Stellen = -1
        Me.MI_UD_Spiel.Steps = false
        Me.MI_UD_Spiel.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Spiel.TabIndex = 3806
        Me.MI_UD_Spiel.Tag = ""
        Me.MI_UD_Spiel.Unit = Unit2.Length
        '
        'MI_LBL_Spiel
        '
        Me.MI_LBL_Spiel.ConfigText = ""
        Me.MI_LBL_Spiel.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Spiel.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Spiel.Location = New System.Drawing.Point(0, 133)
        Me.MI_LBL_Spiel.LayoutKey = "X=1;Y=8"
        Me.MI_LBL_Spiel.Name = "MI_LBL_Spiel"
        Me.MI_LBL_Spiel.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Spiel.SourceText = "MI_UD_Spiel"
        Me.MI_LBL_Spiel.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Spiel.TabIndex = 51
        Me.MI_LBL_Spiel.Tag = ""
        Me.MI_LBL_Spiel.Text = "Spiel:"
        Me.MI_LBL_Spiel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BottomBox
        '
        Me.BottomBox.Auto = false
        Me.BottomBox.BackColor = System.Drawing.Color.White
        Me.BottomBox.ConfigText = ""
        Me.BottomBox.Custom_Format = ""
        Me.BottomBox.DefaultValue = 3R
        Me.BottomBox.Inc = -1R
        Me.BottomBox.Location = New System.Drawing.Point(100, 76)
        Me.BottomBox.LayoutKey = "X=2;Y=5"
        Me.BottomBox.Margin = New System.Windows.Forms.Padding(5)
        Me.BottomBox.Max = 50R
        Me.BottomBox.Min = 0.5R
        Me.BottomBox.Name = "MI_UD_Bot"
        Me.BottomBox.Options = ""
        Me.BottomBox.Size = New System.Drawing.Size(80, 20)
        Me.BottomBox.SourceText = "MI_UD_Bot"
        Me.BottomBox.Stellen = -1
        Me.BottomBox.Steps = false
        Me.BottomBox.NominalSize = New System.Drawing.Size(80, 20)
        Me.BottomBox.TabIndex = 3804
        Me.BottomBox.Tag = ""
        Me.BottomBox.Unit = Unit2.Length
        '
        'BottomLabel
        '
        Me.BottomLabel.ConfigText = ""
        Me.BottomLabel.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BottomLabel.ForeColor = System.Drawing.Color.Black
        Me.BottomLabel.Location = New System.Drawing.Point(0, 76)
        Me.BottomLabel.LayoutKey = "X=1;Y=5"
        Me.BottomLabel.Name = "MI_LBL_Bot"
        Me.BottomLabel.Size = New System.Drawing.Size(100, 20)
        Me.BottomLabel.SourceText = "MI_UD_Bot"
        Me.BottomLabel.NominalSize = New System.Drawing.Size(100, 20)
        Me.BottomLabel.TabIndex = 47
        Me.BottomLabel.Tag = ""
        Me.BottomLabel.Text = "Gehrung unten:"
        Me.BottomLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Top
        '
        Me.MI_UD_Top.Auto = false
        Me.MI_UD_Top.BackColor = System.Drawing.Color.White
        Me.MI_UD_Top.ConfigText = ""
        Me.MI_UD_Top.Custom_Format = ""
        Me.MI_UD_Top.DefaultValue = 3R
        Me.MI_UD_Top.Inc = -1R
        Me.MI_UD_Top.Location = New System.Drawing.Point(100, 57)
        Me.MI_UD_Top.LayoutKey = "X=2;Y=4"
        Me.MI_UD_Top.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Top.Max = 50R
        Me.MI_UD_Top.Min = 0R
        Me.MI_UD_Top.Name = "MI_UD_Top"
        Me.MI_UD_Top.Options = ""
        Me.MI_UD_Top.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Top.SourceText = "MI_UD_Top"
        Me.MI_UD_Top.Stellen = -1
        Me.MI_UD_Top.Steps = false
        Me.MI_UD_Top.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Top.TabIndex = 3803
        Me.MI_UD_Top.Tag = ""
        Me.MI_UD_Top.Unit = Unit2.Length
        '
        'MI_LBL_Top
        '
        Me.MI_LBL_Top.ConfigText = ""
        Me.MI_LBL_Top.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Top.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Top.Location = New System.Drawing.Point(0, 57)
        Me.MI_LBL_Top.LayoutKey = "X=1;Y=4"
        Me.MI_LBL_Top.Name = "MI_LBL_Top"
        Me.MI_LBL_Top.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Top.SourceText = "MI_UD_Top"
        Me.MI_LBL_Top.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Top.TabIndex = 45
        Me.MI_LBL_Top.Tag = ""
        Me.MI_LBL_Top.Text = "Gehrung oben:"
        Me.MI_LBL_Top.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Rand
        '
        Me.MI_UD_Rand.Auto = false
        Me.MI_UD_Rand.BackColor = System.Drawing.Color.White
        Me.MI_UD_Rand.ConfigText = ""
        Me.MI_UD_Rand.Custom_Format = ""
        Me.MI_UD_Rand.DefaultValue = 10R
        Me.MI_UD_Rand.Inc = -1R
        Me.MI_UD_Rand.Location = New System.Drawing.Point(100, 38)
        Me.MI_UD_Rand.LayoutKey = "X=2;Y=3"
        Me.MI_UD_Rand.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Rand.Max = 50R
        Me.MI_UD_Rand.Min = 5R
        Me.MI_UD_Rand.Name = "MI_UD_Rand"
        Me.MI_UD_Rand.Options = ""
        Me.MI_UD_Rand.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Rand.SourceText = "MI_UD_Rand"
        Me.MI_UD_Rand.Stellen = -1
        Me.MI_UD_Rand.Steps = false
        Me.MI_UD_Rand.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Rand.TabIndex = 3802
        Me.MI_UD_Rand.Tag = ""
        Me.MI_UD_Rand.Unit = Unit2.Length
        '
        'MI_LBL_Rand
        '
        Me.MI_LBL_Rand.ConfigText = ""
        Me.MI_LBL_Rand.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Rand.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Rand.Location = New System.Drawing.Point(0, 38)
        Me.MI_LBL_Rand.LayoutKey = "X=1;Y=3"
        Me.MI_LBL_Rand.Name = "MI_LBL_Rand"
        Me.MI_LBL_Rand.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Rand.SourceText = "MI_UD_Rand"
        Me.MI_LBL_Rand.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Rand.TabIndex = 43
        Me.MI_LBL_Rand.Tag = ""
        Me.MI_LBL_Rand.Text = "Mindestrand:"
        Me.MI_LBL_Rand.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Teilung
        '
        Me.MI_UD_Teilung.Auto = false
        Me.MI_UD_Teilung.BackColor = System.Drawing.Color.White
        Me.MI_UD_Teilung.ConfigText = ""
        Me.MI_UD_Teilung.Custom_Format = ""
        Me.MI_UD_Teilung.DefaultValue = 10R
        Me.MI_UD_Teilung.Inc = -1R
        Me.MI_UD_Teilung.Location = New System.Drawing.Point(100, 19)
        Me.MI_UD_Teilung.LayoutKey = "X=2;Y=2"
        Me.MI_UD_Teilung.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Teilung.Max = 50R
        Me.MI_UD_Teilung.Min = 5R
        Me.MI_UD_Teilung.Name = "MI_UD_Teilung"
        Me.MI_UD_Teilung.Options = ""
        Me.MI_UD_Teilung.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Teilung.SourceText = "MI_UD_Teilung"
        Me.MI_UD_Teilung.Stellen = -1
        Me.MI_UD_Teilung.Steps = false
        Me.MI_UD_Teilung.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Teilung.TabIndex = 3801
        Me.MI_UD_Teilung.Tag = ""
        Me.MI_UD_Teilung.Unit = Unit2.Length
        '
        'MI_LBL_Teilung
        '
        Me.MI_LBL_Teilung.ConfigText = ""
        Me.MI_LBL_Teilung.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Teilung.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Teilung.Location = New System.Drawing.Point(0, 19)
        Me.MI_LBL_Teilung.LayoutKey = "X=1;Y=2"
        Me.MI_LBL_Teilung.Name = "MI_LBL_Teilung"
        Me.MI_LBL_Teilung.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Teilung.SourceText = "MI_UD_Teilung"
        Me.MI_LBL_Teilung.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Teilung.TabIndex = 41
        Me.MI_LBL_Teilung.Tag = ""
        Me.MI_LBL_Teilung.Text = "Zinkenbreite:"
        Me.MI_LBL_Teilung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_UD_Thickness
        '
        Me.MI_UD_Thickness.Auto = false
        Me.MI_UD_Thickness.BackColor = System.Drawing.Color.White
        Me.MI_UD_Thickness.ConfigText = ""
        Me.MI_UD_Thickness.Custom_Format = ""
        Me.MI_UD_Thickness.DefaultValue = 15R
        Me.MI_UD_Thickness.Inc = -1R
        Me.MI_UD_Thickness.Location = New System.Drawing.Point(100, 0)
        Me.MI_UD_Thickness.LayoutKey = "X=2;Y=1"
        Me.MI_UD_Thickness.Margin = New System.Windows.Forms.Padding(5)
        Me.MI_UD_Thickness.Max = 100R
        Me.MI_UD_Thickness.Min = 3R
        Me.MI_UD_Thickness.Name = "MI_UD_Thickness"
        Me.MI_UD_Thickness.Options = ""
        Me.MI_UD_Thickness.Size = New System.Drawing.Size(80, 20)
        Me.MI_UD_Thickness.SourceText = "MI_UD_Thickness"
        Me.MI_UD_Thickness.Stellen = -1
        Me.MI_UD_Thickness.Steps = false
        Me.MI_UD_Thickness.NominalSize = New System.Drawing.Size(80, 20)
        Me.MI_UD_Thickness.TabIndex = 3800
        Me.MI_UD_Thickness.Tag = ""
        Me.MI_UD_Thickness.Unit = Unit2.Length
        '
        'MI_LBL_Thickness
        '
        Me.MI_LBL_Thickness.ConfigText = ""
        Me.MI_LBL_Thickness.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_LBL_Thickness.ForeColor = System.Drawing.Color.Black
        Me.MI_LBL_Thickness.Location = New System.Drawing.Point(0, 0)
        Me.MI_LBL_Thickness.LayoutKey = "X=1;Y=1"
        Me.MI_LBL_Thickness.Name = "MI_LBL_Thickness"
        Me.MI_LBL_Thickness.Size = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Thickness.SourceText = "MI_UD_Thickness"
        Me.MI_LBL_Thickness.NominalSize = New System.Drawing.Size(100, 20)
        Me.MI_LBL_Thickness.TabIndex = 39
        Me.MI_LBL_Thickness.Tag = ""
        Me.MI_LBL_Thickness.Text = "Materialdicke:"
        Me.MI_LBL_Thickness.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MI_BTN_OK
        '
        Me.MI_BTN_OK.PicSpec = "Yes"
        Me.MI_BTN_OK.Align = Alignment.C
        Me.MI_BTN_OK.ConfigText = "OK"
        Me.MI_BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_BTN_OK.Location = New System.Drawing.Point(0, 201)
        Me.MI_BTN_OK.LayoutKey = "X=1;Y=11;L=2"
        Me.MI_BTN_OK.Name = "MI_BTN_OK"
        Me.MI_BTN_OK.Size = New System.Drawing.Size(140, 30)
        Me.MI_BTN_OK.SourceText = "OK"
        Me.MI_BTN_OK.NominalSize = New System.Drawing.Size(140, 30)
        Me.MI_BTN_OK.TabIndex = 31
        Me.MI_BTN_OK.TabStop = false
        Me.MI_BTN_OK.Tag = ""
        '
        'MI_BTN_Delete
        '
        Me.MI_BTN_Delete.PicSpec = "No"
        Me.MI_BTN_Delete.Align = Alignment.C
        Me.MI_BTN_Delete.ConfigText = "Delete"
        Me.MI_BTN_Delete.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MI_BTN_Delete.Location = New System.Drawing.Point(0, 171)
        Me.MI_BTN_Delete.LayoutKey = "X=1;Y=10;L=2"
        Me.MI_BTN_Delete.Name = "MI_BTN_Delete"
        Me.MI_BTN_Delete.Size = New System.Drawing.Size(140, 30)
        Me.MI_BTN_Delete.SourceText = "MI_BTN_Delete"
        Me.MI_BTN_Delete.NominalSize = New System.Drawing.Size(140, 30)
        Me.MI_BTN_Delete.TabIndex = 18
        Me.MI_BTN_Delete.TabStop = false
        Me.MI_BTN_Delete.Tag = ""
        '
        'HiddenSpinner
        '
        Me.HiddenSpinner.Auto = false
        Me.HiddenSpinner.BackColor = System.Drawing.Color.White
        Me.HiddenSpinner.ConfigText = ""
        Me.HiddenSpinner.Custom_Format = ""
        Me.HiddenSpinner.DefaultValue = 0R
        Me.HiddenSpinner.Inc = -1R
        Me.HiddenSpinner.Location = New System.Drawing.Point(329, 134)
        Me.HiddenSpinner.LayoutKey = ""
        Me.HiddenSpinner.Margin = New System.Windows.Forms.Padding(5)
        Me.HiddenSpinner.Max = 1.7976931348623157E+308R
        Me.HiddenSpinner.Min = 0R
        Me.HiddenSpinner.Name = "_UD1"
        Me.HiddenSpinner.Options = ""
        Me.HiddenSpinner.Size = New System.Drawing.Size(1, 1)
        Me.HiddenSpinner.SourceText = ""
        Me.HiddenSpinner.Stellen = -1
        Me.HiddenSpinner.Steps = true
        Me.HiddenSpinner.NominalSize = New System.Drawing.Size(1, 1)
        Me.HiddenSpinner.TabIndex = 4
        Me.HiddenSpinner.Tag = ""
        Me.HiddenSpinner.Unit = Unit2.None
        '
        'dlg_Gehrung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 17!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 233)
        Me.Controls.Add(Me.MainPanel)
        Me.Name = "dlg_Gehrung"
        Me.Text = "dlg_Gehrung"
        Me.MainPanel.ResumeLayout(false)
        CType(Me.MI_BTN_OK,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.MI_BTN_Delete,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents MainPanel As PanelControl
    Friend WithEvents MI_BTN_OK As ImageButton
    Friend WithEvents MI_BTN_Delete As ImageButton
    Friend WithEvents HiddenSpinner As SteppedNumberBox
    Friend WithEvents MI_UD_Thickness As SteppedNumberBox
    Friend WithEvents MI_LBL_Thickness As InfoLabel
    Friend WithEvents MI_UD_Teilung As SteppedNumberBox
    Friend WithEvents MI_LBL_Teilung As InfoLabel
    Friend WithEvents BottomBox As SteppedNumberBox
    Friend WithEvents BottomLabel As InfoLabel
    Friend WithEvents MI_UD_Top As SteppedNumberBox
    Friend WithEvents MI_LBL_Top As InfoLabel
    Friend WithEvents MI_UD_Rand As SteppedNumberBox
    Friend WithEvents MI_LBL_Rand As InfoLabel
    Friend WithEvents MI_UD_Spiel As SteppedNumberBox
    Friend WithEvents MI_LBL_Spiel As InfoLabel
    Friend WithEvents MI_UD_Step As SteppedNumberBox
    Friend WithEvents MI_LBL_Step As InfoLabel
    Friend WithEvents MI_CT_Instructions As ConsoleTextBox
    Friend WithEvents MI_UD_Cutoff As SteppedNumberBox
    Friend WithEvents MI_LBL_Cutoff As InfoLabel
    Friend WithEvents MI_UD_Tab As SteppedNumberBox
    Friend WithEvents MI_LBL_Tab As InfoLabel
End Class
End Namespace
