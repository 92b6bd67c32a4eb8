Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLG_Info
    Inherits _DLG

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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EDT_Input = New Global.Calleza._EDT()
        Me.BTN_Yes = New Global.Calleza._BTN()
        Me.UD_Value = New Global.Calleza._UD()
        Me.CT_Text = New Global.Calleza._CT()
        Me.BTN_No = New Global.Calleza._BTN()
        Me.BTN_Cancel = New Global.Calleza._BTN()
        Me.BTN_OK = New Global.Calleza._BTN()
        CType(Me.BTN_Yes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_No, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EDT_Input
        '
        Me.EDT_Input.BackColor = System.Drawing.Color.White
        Me.EDT_Input.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EDT_Input.CT = "EDT"
        Me.EDT_Input.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.EDT_Input.ForeColor = System.Drawing.Color.Black
        Me.EDT_Input.Linecount = 1
        Me.EDT_Input.Location = New System.Drawing.Point(200, 240)
        Me.EDT_Input.LYO = "Scale=2;FWD"
        Me.EDT_Input.Name = "ïîï"
        Me.EDT_Input.OPS = ""
        Me.EDT_Input.Size = New System.Drawing.Size(400, 39)
        Me.EDT_Input.ST = ""
        Me.EDT_Input.SZ = New System.Drawing.Size(400, 20)
        Me.EDT_Input.TabIndex = 0
        Me.EDT_Input.Tag = ""
        Me.EDT_Input.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BTN_Yes
        '
        Me.BTN_Yes._Pic = "Yes"
        Me.BTN_Yes.Align = Global.Calleza._ALI.C
        Me.BTN_Yes.CT = "Yes"
        Me.BTN_Yes.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_Yes.Location = New System.Drawing.Point(400, 200)
        Me.BTN_Yes.LYO = "Scale=2"
        Me.BTN_Yes.Name = "iīì"
        Me.BTN_Yes.Size = New System.Drawing.Size(200, 40)
        Me.BTN_Yes.ST = "Yes"
        Me.BTN_Yes.SZ = New System.Drawing.Size(200, 40)
        Me.BTN_Yes.TabIndex = 0
        Me.BTN_Yes.TabStop = False
        Me.BTN_Yes.Tag = ""
        '
        'UD_Value
        '
        Me.UD_Value.Auto = False
        Me.UD_Value.BackColor = System.Drawing.Color.White
        Me.UD_Value.CT = ""
        Me.UD_Value.Custom_Format = ""
        Me.UD_Value.Def = 5.0R
        Me.UD_Value.Inc = -1.0R
        Me.UD_Value.Location = New System.Drawing.Point(0, 240)
        Me.UD_Value.LYO = "Scale=2;FWD"
        Me.UD_Value.Margin = New System.Windows.Forms.Padding(5)
        Me.UD_Value.Max = 1000000.0R
        Me.UD_Value.Min = 0.01R
        Me.UD_Value.Name = "ïĩî"
        Me.UD_Value.OPS = ""
        Me.UD_Value.Size = New System.Drawing.Size(200, 40)
        Me.UD_Value.ST = ""
        Me.UD_Value.Stellen = -1
        Me.UD_Value.Steps = True
        Me.UD_Value.SZ = New System.Drawing.Size(200, 40)
        Me.UD_Value.TabIndex = 0
        Me.UD_Value.Tag = ""
        Me.UD_Value.Unit = Global.Calleza._U.Length
        '
        'CT_Text
        '
        Me.CT_Text.BackColor = System.Drawing.Color.White
        Me.CT_Text.CT = ""
        Me.CT_Text.Font = New System.Drawing.Font("Segoe UI", 200.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CT_Text.Location = New System.Drawing.Point(0, 0)
        Me.CT_Text.LYO = ""
        Me.CT_Text.Name = "îïī"
        Me.CT_Text.Scrollbars = False
        Me.CT_Text.Size = New System.Drawing.Size(800, 200)
        Me.CT_Text.ST = ""
        Me.CT_Text.SZ = New System.Drawing.Size(800, 800)
        Me.CT_Text.T_Refresh = Nothing
        Me.CT_Text.TabIndex = 0
        Me.CT_Text.Tag = ""
        '
        'BTN_No
        '
        Me.BTN_No._Pic = "No"
        Me.BTN_No.Align = Global.Calleza._ALI.C
        Me.BTN_No.CT = "No"
        Me.BTN_No.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_No.Location = New System.Drawing.Point(600, 200)
        Me.BTN_No.LYO = "Scale=2"
        Me.BTN_No.Name = "îíi"
        Me.BTN_No.Size = New System.Drawing.Size(200, 40)
        Me.BTN_No.ST = "No"
        Me.BTN_No.SZ = New System.Drawing.Size(200, 40)
        Me.BTN_No.TabIndex = 0
        Me.BTN_No.TabStop = False
        Me.BTN_No.Tag = ""
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel._Pic = "No"
        Me.BTN_Cancel.Align = Global.Calleza._ALI.C
        Me.BTN_Cancel.CT = "Cancel"
        Me.BTN_Cancel.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_Cancel.Location = New System.Drawing.Point(200, 200)
        Me.BTN_Cancel.LYO = "Scale=2"
        Me.BTN_Cancel.Name = "íīï"
        Me.BTN_Cancel.Size = New System.Drawing.Size(200, 40)
        Me.BTN_Cancel.ST = "Cancel"
        Me.BTN_Cancel.SZ = New System.Drawing.Size(200, 40)
        Me.BTN_Cancel.TabIndex = 0
        Me.BTN_Cancel.TabStop = False
        Me.BTN_Cancel.Tag = ""
        '
        'BTN_OK
        '
        Me.BTN_OK._Pic = "Yes"
        Me.BTN_OK.Align = Global.Calleza._ALI.C
        Me.BTN_OK.CT = "OK"
        Me.BTN_OK.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_OK.Location = New System.Drawing.Point(0, 200)
        Me.BTN_OK.LYO = "Scale=2"
        Me.BTN_OK.Name = "ìĩì"
        Me.BTN_OK.Size = New System.Drawing.Size(200, 40)
        Me.BTN_OK.ST = "OK"
        Me.BTN_OK.SZ = New System.Drawing.Size(200, 40)
        Me.BTN_OK.TabIndex = 4
        Me.BTN_OK.TabStop = False
        Me.BTN_OK.Tag = ""
        '
        'DLG_Info
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(804, 279)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.CT_Text)
        Me.Controls.Add(Me.UD_Value)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_No)
        Me.Controls.Add(Me.EDT_Input)
        Me.Controls.Add(Me.BTN_Yes)
        Me.Name = "íïī"
        Me.ST = "DLG_Info"
        Me.Text = "Calleza"
        Me.TopMost = True
        CType(Me.BTN_Yes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_No, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
