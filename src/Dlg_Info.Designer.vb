Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dlg_Info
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
        Me.TextInput = New Calleza.EditField()
        Me.YesBtn = New Calleza.ImageButton()
        Me.NumberInput = New Calleza.SteppedNumberBox()
        Me.MessageText = New Calleza.ConsoleTextBox()
        Me.NoBtn = New Calleza.ImageButton()
        Me.CancelBtn = New Calleza.ImageButton()
        Me.OkBtn = New Calleza.ImageButton()
        CType(Me.YesBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CancelBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextInput
        '
        Me.TextInput.BackColor = System.Drawing.Color.White
        Me.TextInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextInput.ConfigText = "EDT"
        Me.TextInput.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.TextInput.ForeColor = System.Drawing.Color.Black
        Me.TextInput.Linecount = 1
        Me.TextInput.Location = New System.Drawing.Point(200, 240)
        Me.TextInput.LayoutKey = "Scale=2;FWD"
        Me.TextInput.Name = "TextInput"
        Me.TextInput.Options = ""
        Me.TextInput.Size = New System.Drawing.Size(400, 39)
        Me.TextInput.SourceText = ""
        Me.TextInput.NominalSize = New System.Drawing.Size(400, 20)
        Me.TextInput.TabIndex = 0
        Me.TextInput.Tag = ""
        Me.TextInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'YesBtn
        '
        Me.YesBtn.PicSpec = "Yes"
        Me.YesBtn.Align = Calleza.Alignment.C
        Me.YesBtn.ConfigText = "Yes"
        Me.YesBtn.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YesBtn.Location = New System.Drawing.Point(400, 200)
        Me.YesBtn.LayoutKey = "Scale=2"
        Me.YesBtn.Name = "YesBtn"
        Me.YesBtn.Size = New System.Drawing.Size(200, 40)
        Me.YesBtn.SourceText = "Yes"
        Me.YesBtn.NominalSize = New System.Drawing.Size(200, 40)
        Me.YesBtn.TabIndex = 0
        Me.YesBtn.TabStop = False
        Me.YesBtn.Tag = ""
        '
        'NumberInput
        '
        Me.NumberInput.Auto = False
        Me.NumberInput.BackColor = System.Drawing.Color.White
        Me.NumberInput.ConfigText = ""
        Me.NumberInput.Custom_Format = ""
        Me.NumberInput.DefaultValue = 5.0R
        Me.NumberInput.Inc = -1.0R
        Me.NumberInput.Location = New System.Drawing.Point(0, 240)
        Me.NumberInput.LayoutKey = "Scale=2;FWD"
        Me.NumberInput.Margin = New System.Windows.Forms.Padding(5)
        Me.NumberInput.Max = 1000000.0R
        Me.NumberInput.Min = 0.01R
        Me.NumberInput.Name = "NumberInput"
        Me.NumberInput.Options = ""
        Me.NumberInput.Size = New System.Drawing.Size(200, 40)
        Me.NumberInput.SourceText = ""
        Me.NumberInput.Stellen = -1
        Me.NumberInput.Steps = True
        Me.NumberInput.NominalSize = New System.Drawing.Size(200, 40)
        Me.NumberInput.TabIndex = 0
        Me.NumberInput.Tag = ""
        Me.NumberInput.Unit = Calleza.Unit2.Length
        '
        'MessageText
        '
        Me.MessageText.BackColor = System.Drawing.Color.White
        Me.MessageText.ConfigText = ""
        Me.MessageText.Font = New System.Drawing.Font("Segoe UI", 200.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.MessageText.Location = New System.Drawing.Point(0, 0)
        Me.MessageText.LayoutKey = ""
        Me.MessageText.Name = "MessageText"
        Me.MessageText.Scrollbars = False
        Me.MessageText.Size = New System.Drawing.Size(800, 200)
        Me.MessageText.SourceText = ""
        Me.MessageText.NominalSize = New System.Drawing.Size(800, 800)
        Me.MessageText.T_Refresh = Nothing
        Me.MessageText.TabIndex = 0
        Me.MessageText.Tag = ""
        '
        'NoBtn
        '
        Me.NoBtn.PicSpec = "No"
        Me.NoBtn.Align = Calleza.Alignment.C
        Me.NoBtn.ConfigText = "No"
        Me.NoBtn.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.NoBtn.Location = New System.Drawing.Point(600, 200)
        Me.NoBtn.LayoutKey = "Scale=2"
        Me.NoBtn.Name = "NoBtn"
        Me.NoBtn.Size = New System.Drawing.Size(200, 40)
        Me.NoBtn.SourceText = "No"
        Me.NoBtn.NominalSize = New System.Drawing.Size(200, 40)
        Me.NoBtn.TabIndex = 0
        Me.NoBtn.TabStop = False
        Me.NoBtn.Tag = ""
        '
        'CancelBtn
        '
        Me.CancelBtn.PicSpec = "No"
        Me.CancelBtn.Align = Calleza.Alignment.C
        Me.CancelBtn.ConfigText = "Cancel"
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CancelBtn.Location = New System.Drawing.Point(200, 200)
        Me.CancelBtn.LayoutKey = "Scale=2"
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(200, 40)
        Me.CancelBtn.SourceText = "Cancel"
        Me.CancelBtn.NominalSize = New System.Drawing.Size(200, 40)
        Me.CancelBtn.TabIndex = 0
        Me.CancelBtn.TabStop = False
        Me.CancelBtn.Tag = ""
        '
        'OkBtn
        '
        Me.OkBtn.PicSpec = "Yes"
        Me.OkBtn.Align = Calleza.Alignment.C
        Me.OkBtn.ConfigText = "OK"
        Me.OkBtn.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.OkBtn.Location = New System.Drawing.Point(0, 200)
        Me.OkBtn.LayoutKey = "Scale=2"
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(200, 40)
        Me.OkBtn.SourceText = "OK"
        Me.OkBtn.NominalSize = New System.Drawing.Size(200, 40)
        Me.OkBtn.TabIndex = 4
        Me.OkBtn.TabStop = False
        Me.OkBtn.Tag = ""
        '
        'Dlg_Info
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(804, 279)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.MessageText)
        Me.Controls.Add(Me.NumberInput)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.NoBtn)
        Me.Controls.Add(Me.TextInput)
        Me.Controls.Add(Me.YesBtn)
        Me.Name = "Dlg_Info"
        Me.SourceText = "DLG_Info"
        Me.Text = "Calleza"
        Me.TopMost = True
        CType(Me.YesBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CancelBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextInput As EditField
    Friend WithEvents MessageText As ConsoleTextBox
    Friend WithEvents NumberInput As SteppedNumberBox
    Friend WithEvents YesBtn As ImageButton
    Friend WithEvents NoBtn As ImageButton
    Friend WithEvents CancelBtn As ImageButton
    Friend WithEvents OkBtn As ImageButton
End Class
End Namespace
