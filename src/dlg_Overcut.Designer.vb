Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_Overcut
    Inherits DialogForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.OC_UD_Angle = New SteppedNumberBox()
        Me.OC_UD_Tolerance = New SteppedNumberBox()
        Me.OC_BTN_Cancel = New ImageButton()
        Me.OC_BTN_OK = New ImageButton()
        Me.OC_LBL_Tolerance = New InfoLabel()
        Me.OC_LBL_Angle = New InfoLabel()
        Me.OC_LBL_Typ = New InfoLabel()
        Me.OC_LST_Typ = New DropDown()
        Me.OC_LBL_Length = New InfoLabel()
        Me.OC_UD_Length = New SteppedNumberBox()
        Me.OC_CHK_Tenons = New ImageCheckBox()
        Me.OC_CHK_Slots = New ImageCheckBox()
        Me.OC_LBL_COMP = New InfoLabel()
        Me.OC_UD_COMP = New SteppedNumberBox()
        CType(Me.OC_BTN_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OC_BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OC_UD_Angle
        '
        Me.OC_UD_Angle.Auto = False
        Me.OC_UD_Angle.BackColor = System.Drawing.Color.White
        Me.OC_UD_Angle.ConfigText = "Min"
        Me.OC_UD_Angle.Custom_Format = ""
        Me.OC_UD_Angle.DefaultValue = 90.0R
        Me.OC_UD_Angle.Inc = -1.0R
        Me.OC_UD_Angle.Location = New System.Drawing.Point(80, 20)
        Me.OC_UD_Angle.LayoutKey = "X=2;Y=2"
        Me.OC_UD_Angle.Margin = New System.Windows.Forms.Padding(5)
        Me.OC_UD_Angle.Max = 150.0R
        Me.OC_UD_Angle.Min = 30.0R
        Me.OC_UD_Angle.Name = "OC_UD_Angle"
        Me.OC_UD_Angle.Options = ""
        Me.OC_UD_Angle.Size = New System.Drawing.Size(80, 20)
        Me.OC_UD_Angle.SourceText = "OC_UD_Angle"
        Me.OC_UD_Angle.Stellen = -1
        Me.OC_UD_Angle.Steps = True
        Me.OC_UD_Angle.NominalSize = New System.Drawing.Size(80, 20)
        Me.OC_UD_Angle.TabIndex = 230
        Me.OC_UD_Angle.Tag = ""
        Me.OC_UD_Angle.Unit = Unit2.Grad
        '
        'OC_UD_Tolerance
        '
        Me.OC_UD_Tolerance.Auto = False
        Me.OC_UD_Tolerance.BackColor = System.Drawing.Color.White
        Me.OC_UD_Tolerance.ConfigText = "Tol"
        Me.OC_UD_Tolerance.Custom_Format = ""
        Me.OC_UD_Tolerance.DefaultValue = 5.0R
        Me.OC_UD_Tolerance.Inc = 5.0R
        Me.OC_UD_Tolerance.Location = New System.Drawing.Point(200, 20)
        Me.OC_UD_Tolerance.LayoutKey = "X=4;Y=2"
        Me.OC_UD_Tolerance.Margin = New System.Windows.Forms.Padding(5)
        Me.OC_UD_Tolerance.Max = 90.0R
        Me.OC_UD_Tolerance.Min = 0.0R
        Me.OC_UD_Tolerance.Name = "OC_UD_Tolerance"
        Me.OC_UD_Tolerance.Options = ""
        Me.OC_UD_Tolerance.Size = New System.Drawing.Size(60, 20)
        Me.OC_UD_Tolerance.SourceText = "OC_UD_Angle"
        Me.OC_UD_Tolerance.Stellen = -1
        Me.OC_UD_Tolerance.Steps = False
        Me.OC_UD_Tolerance.NominalSize = New System.Drawing.Size(60, 20)
        Me.OC_UD_Tolerance.TabIndex = 232
        Me.OC_UD_Tolerance.Tag = ""
        Me.OC_UD_Tolerance.Unit = Unit2.Grad
        '
        'OC_BTN_Cancel
        '
        Me.OC_BTN_Cancel.PicSpec = "No"
        Me.OC_BTN_Cancel.Align = Alignment.C
        Me.OC_BTN_Cancel.ConfigText = "Cancel"
        Me.OC_BTN_Cancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_BTN_Cancel.Location = New System.Drawing.Point(100, 139)
        Me.OC_BTN_Cancel.LayoutKey = "X=3;Y=8;L=2"
        Me.OC_BTN_Cancel.Name = "OC_BTN_Cancel"
        Me.OC_BTN_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.OC_BTN_Cancel.SourceText = "Cancel"
        Me.OC_BTN_Cancel.NominalSize = New System.Drawing.Size(100, 30)
        Me.OC_BTN_Cancel.TabIndex = 0
        Me.OC_BTN_Cancel.TabStop = False
        Me.OC_BTN_Cancel.Tag = ""
        '
        'OC_BTN_OK
        '
        Me.OC_BTN_OK.PicSpec = "Yes"
        Me.OC_BTN_OK.Align = Alignment.C
        Me.OC_BTN_OK.ConfigText = "OK"
        Me.OC_BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_BTN_OK.Location = New System.Drawing.Point(0, 139)
        Me.OC_BTN_OK.LayoutKey = "X=1;Y=8;L=2"
        Me.OC_BTN_OK.Name = "OC_BTN_OK"
        Me.OC_BTN_OK.Size = New System.Drawing.Size(100, 30)
        Me.OC_BTN_OK.SourceText = "OK"
        Me.OC_BTN_OK.NominalSize = New System.Drawing.Size(100, 30)
        Me.OC_BTN_OK.TabIndex = 0
        Me.OC_BTN_OK.TabStop = False
        Me.OC_BTN_OK.Tag = ""
        '
        'OC_LBL_Tolerance
        '
        Me.OC_LBL_Tolerance.ConfigText = ""
        Me.OC_LBL_Tolerance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LBL_Tolerance.ForeColor = System.Drawing.Color.Black
        Me.OC_LBL_Tolerance.Location = New System.Drawing.Point(180, 20)
        Me.OC_LBL_Tolerance.LayoutKey = "X=3;Y=2"
        Me.OC_LBL_Tolerance.Name = "OC_LBL_Tolerance"
        Me.OC_LBL_Tolerance.Size = New System.Drawing.Size(20, 20)
        Me.OC_LBL_Tolerance.SourceText = """±"""
        Me.OC_LBL_Tolerance.NominalSize = New System.Drawing.Size(20, 20)
        Me.OC_LBL_Tolerance.TabIndex = 1
        Me.OC_LBL_Tolerance.Tag = ""
        Me.OC_LBL_Tolerance.Text = "Winkel:"
        Me.OC_LBL_Tolerance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OC_LBL_Angle
        '
        Me.OC_LBL_Angle.ConfigText = ""
        Me.OC_LBL_Angle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LBL_Angle.ForeColor = System.Drawing.Color.Black
        Me.OC_LBL_Angle.Location = New System.Drawing.Point(0, 20)
        Me.OC_LBL_Angle.LayoutKey = "X=1;Y=2"
        Me.OC_LBL_Angle.Name = "OC_LBL_Angle"
        Me.OC_LBL_Angle.Size = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Angle.SourceText = "OC_UD_Angle"
        Me.OC_LBL_Angle.NominalSize = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Angle.TabIndex = 2
        Me.OC_LBL_Angle.Tag = ""
        Me.OC_LBL_Angle.Text = "Winkel:"
        Me.OC_LBL_Angle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OC_LBL_Typ
        '
        Me.OC_LBL_Typ.ConfigText = ""
        Me.OC_LBL_Typ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LBL_Typ.ForeColor = System.Drawing.Color.Black
        Me.OC_LBL_Typ.Location = New System.Drawing.Point(0, 0)
        Me.OC_LBL_Typ.LayoutKey = "X=1;Y=1"
        Me.OC_LBL_Typ.Name = "OC_LBL_Typ"
        Me.OC_LBL_Typ.Size = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Typ.SourceText = "OC_LST_Typ"
        Me.OC_LBL_Typ.NominalSize = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Typ.TabIndex = 3
        Me.OC_LBL_Typ.Tag = ""
        Me.OC_LBL_Typ.Text = "Typ:"
        Me.OC_LBL_Typ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OC_LST_Typ
        '
        Me.OC_LST_Typ.BackColor = System.Drawing.Color.White
        Me.OC_LST_Typ.ConfigText = "Typ"
        Me.OC_LST_Typ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LST_Typ.ForeColor = System.Drawing.Color.Black
        Me.OC_LST_Typ.Items = "Diag;Straight;Combined"
        Me.OC_LST_Typ.Location = New System.Drawing.Point(80, 0)
        Me.OC_LST_Typ.LayoutKey = "X=2;Y=1;L=3"
        Me.OC_LST_Typ.Margin = New System.Windows.Forms.Padding(5)
        Me.OC_LST_Typ.Name = "OC_LST_Typ"
        Me.OC_LST_Typ.Size = New System.Drawing.Size(100, 20)
        Me.OC_LST_Typ.SourceText = "OC_LST_Typ"
        Me.OC_LST_Typ.NominalSize = New System.Drawing.Size(100, 20)
        Me.OC_LST_Typ.TabIndex = 4
        Me.OC_LST_Typ.TabStop = False
        Me.OC_LST_Typ.Tag = ""
        Me.OC_LST_Typ.Kind = ResourceKind.Presets
        '
        'OC_LBL_Length
        '
        Me.OC_LBL_Length.ConfigText = ""
        Me.OC_LBL_Length.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LBL_Length.ForeColor = System.Drawing.Color.Black
        Me.OC_LBL_Length.Location = New System.Drawing.Point(0, 40)
        Me.OC_LBL_Length.LayoutKey = "X=1;Y=3"
        Me.OC_LBL_Length.Name = "OC_LBL_Length"
        Me.OC_LBL_Length.Size = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Length.SourceText = "OC_UD_Length"
        Me.OC_LBL_Length.NominalSize = New System.Drawing.Size(80, 20)
        Me.OC_LBL_Length.TabIndex = 232
        Me.OC_LBL_Length.Tag = ""
        Me.OC_LBL_Length.Text = "Kantenlänge:"
        Me.OC_LBL_Length.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OC_UD_Length
        '
        Me.OC_UD_Length.Auto = False
        Me.OC_UD_Length.BackColor = System.Drawing.Color.White
        Me.OC_UD_Length.ConfigText = ""
        Me.OC_UD_Length.Custom_Format = ""
        Me.OC_UD_Length.DefaultValue = 1.0R
        Me.OC_UD_Length.Inc = -1.0R
        Me.OC_UD_Length.Location = New System.Drawing.Point(80, 40)
        Me.OC_UD_Length.LayoutKey = "X=2;Y=3;L=3"
        Me.OC_UD_Length.Margin = New System.Windows.Forms.Padding(5)
        Me.OC_UD_Length.Max = 1000.0R
        Me.OC_UD_Length.Min = 0.0R
        Me.OC_UD_Length.Name = "OC_UD_Length"
        Me.OC_UD_Length.Options = ""
        Me.OC_UD_Length.Size = New System.Drawing.Size(100, 20)
        Me.OC_UD_Length.SourceText = "OC_UD_Length"
        Me.OC_UD_Length.Stellen = -1
        Me.OC_UD_Length.Steps = True
        Me.OC_UD_Length.NominalSize = New System.Drawing.Size(100, 20)
        Me.OC_UD_Length.TabIndex = 231
        Me.OC_UD_Length.Tag = ""
        Me.OC_UD_Length.Unit = Unit2.Length
        '
        'OC_CHK_Tenons
        '
        Me.OC_CHK_Tenons.BackColor = System.Drawing.Color.White
        Me.OC_CHK_Tenons.ConfigText = ""
        Me.OC_CHK_Tenons.DefaultChecked = True
        Me.OC_CHK_Tenons.ForeColor = System.Drawing.Color.Black
        Me.OC_CHK_Tenons.Location = New System.Drawing.Point(80, 100)
        Me.OC_CHK_Tenons.LayoutKey = "X=1;Y=6;l=4"
        Me.OC_CHK_Tenons.Name = "OC_CHK_Tenons"
        Me.OC_CHK_Tenons.Size = New System.Drawing.Size(100, 20)
        Me.OC_CHK_Tenons.SourceText = "OC_CHK_Tenons"
        Me.OC_CHK_Tenons.NominalSize = New System.Drawing.Size(100, 20)
        Me.OC_CHK_Tenons.TabIndex = 240
        '
        'OC_CHK_Slots
        '
        Me.OC_CHK_Slots.BackColor = System.Drawing.Color.White
        Me.OC_CHK_Slots.ConfigText = ""
        Me.OC_CHK_Slots.DefaultChecked = True
        Me.OC_CHK_Slots.ForeColor = System.Drawing.Color.Black
        Me.OC_CHK_Slots.Location = New System.Drawing.Point(80, 80)
        Me.OC_CHK_Slots.LayoutKey = "X=1;Y=5;l=4"
        Me.OC_CHK_Slots.Name = "OC_CHK_Slots"
        Me.OC_CHK_Slots.Size = New System.Drawing.Size(100, 20)
        Me.OC_CHK_Slots.SourceText = "OC_CHK_Slots"
        Me.OC_CHK_Slots.NominalSize = New System.Drawing.Size(100, 20)
        Me.OC_CHK_Slots.TabIndex = 239
        '
        'OC_LBL_COMP
        '
        Me.OC_LBL_COMP.ConfigText = ""
        Me.OC_LBL_COMP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OC_LBL_COMP.ForeColor = System.Drawing.Color.Black
        Me.OC_LBL_COMP.Location = New System.Drawing.Point(0, 120)
        Me.OC_LBL_COMP.LayoutKey = "X=1;Y=7"
        Me.OC_LBL_COMP.Name = "OC_LBL_COMP"
        Me.OC_LBL_COMP.Size = New System.Drawing.Size(80, 20)
        Me.OC_LBL_COMP.SourceText = "OC_UD_COMP"
        Me.OC_LBL_COMP.NominalSize = New System.Drawing.Size(80, 20)
        Me.OC_LBL_COMP.TabIndex = 241
        Me.OC_LBL_COMP.Tag = ""
        Me.OC_LBL_COMP.Text = "Materialdicke:"
        Me.OC_LBL_COMP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OC_UD_COMP
        '
        Me.OC_UD_COMP.Auto = False
        Me.OC_UD_COMP.BackColor = System.Drawing.Color.White
        Me.OC_UD_COMP.ConfigText = ""
        Me.OC_UD_COMP.Custom_Format = ""
        Me.OC_UD_COMP.DefaultValue = 10.0R
        Me.OC_UD_COMP.Inc = 0.1R
        Me.OC_UD_COMP.Location = New System.Drawing.Point(80, 120)
        Me.OC_UD_COMP.LayoutKey = "X=2;Y=7;L=3"
        Me.OC_UD_COMP.Margin = New System.Windows.Forms.Padding(5)
        Me.OC_UD_COMP.Max = 1000.0R
        Me.OC_UD_COMP.Min = 0.1R
        Me.OC_UD_COMP.Name = "OC_UD_COMP"
        Me.OC_UD_COMP.Options = ""
        Me.OC_UD_COMP.Size = New System.Drawing.Size(100, 20)
        Me.OC_UD_COMP.SourceText = "OC_UD_COMP"
        Me.OC_UD_COMP.Stellen = -1
        Me.OC_UD_COMP.Steps = False
        Me.OC_UD_COMP.NominalSize = New System.Drawing.Size(100, 20)
        Me.OC_UD_COMP.TabIndex = 242
        Me.OC_UD_COMP.Tag = ""
        Me.OC_UD_COMP.Unit = Unit2.Length
        '
        'dlg_Overcut
        '
        Me.ClientSize = New System.Drawing.Size(270, 169)
        Me.Controls.Add(Me.OC_LBL_COMP)
        Me.Controls.Add(Me.OC_UD_COMP)
        Me.Controls.Add(Me.OC_CHK_Tenons)
        Me.Controls.Add(Me.OC_CHK_Slots)
        Me.Controls.Add(Me.OC_LBL_Length)
        Me.Controls.Add(Me.OC_UD_Length)
        Me.Controls.Add(Me.OC_LST_Typ)
        Me.Controls.Add(Me.OC_LBL_Typ)
        Me.Controls.Add(Me.OC_LBL_Tolerance)
        Me.Controls.Add(Me.OC_LBL_Angle)
        Me.Controls.Add(Me.OC_BTN_Cancel)
        Me.Controls.Add(Me.OC_BTN_OK)
        Me.Controls.Add(Me.OC_UD_Tolerance)
        Me.Controls.Add(Me.OC_UD_Angle)
        Me.Name = "dlg_Overcut"
        Me.SourceText = "dlg_Overcut"
        Me.Text = "Automatisch freifräsen"
        Me.TopMost = True
        CType(Me.OC_BTN_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OC_BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OC_UD_Angle As SteppedNumberBox
    Friend WithEvents OC_UD_Tolerance As SteppedNumberBox
    Friend WithEvents OC_BTN_Cancel As ImageButton
    Friend WithEvents OC_BTN_OK As ImageButton
    Friend WithEvents OC_LBL_Tolerance As InfoLabel
    Friend WithEvents OC_LBL_Angle As InfoLabel
    Friend WithEvents OC_LBL_Typ As InfoLabel
    Friend WithEvents OC_LST_Typ As DropDown
    Friend WithEvents OC_LBL_Length As InfoLabel
    Friend WithEvents OC_UD_Length As SteppedNumberBox
    Friend WithEvents OC_CHK_Tenons As ImageCheckBox
    Friend WithEvents OC_CHK_Slots As ImageCheckBox
    Friend WithEvents OC_LBL_COMP As InfoLabel
    Friend WithEvents OC_UD_COMP As SteppedNumberBox
End Class
End Namespace
