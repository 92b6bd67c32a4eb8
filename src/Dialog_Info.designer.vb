Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Info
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
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Edt_Input = New Calleza._EDT()
        Me.Btn_Yes = New Calleza._BTN()
        Me.UD_Value = New Calleza._UD()
        Me.CT_Text = New Calleza._CT()
        Me.Btn_No = New Calleza._BTN()
        Me.Btn_Cancel = New Calleza._BTN()
        Me.Btn_OK = New Calleza._BTN()
        CType(Me.Btn_Yes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Btn_No, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Btn_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Btn_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Edt_Input
        '
        Me.Edt_Input.BackColor = System.Drawing.Color.White
        Me.Edt_Input.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Edt_Input.CT = "EDT"
        Me.Edt_Input.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.Edt_Input.ForeColor = System.Drawing.Color.Black
        Me.Edt_Input.Linecount = 1
        Me.Edt_Input.Location = New System.Drawing.Point(200, 240)
        Me.Edt_Input.LYO = "Scale=2;FWD"
        Me.Edt_Input.Name = "Edt_Input"
        Me.Edt_Input.OPS = ""
        Me.Edt_Input.Size = New System.Drawing.Size(400, 39)
        Me.Edt_Input.ST = ""
        Me.Edt_Input.SZ = New System.Drawing.Size(400, 20)
        Me.Edt_Input.TabIndex = 0
        Me.Edt_Input.Tag = ""
        Me.Edt_Input.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Yes
        '
        Me.Btn_Yes._Pic = "Yes"
        Me.Btn_Yes.Align = Global.Calleza._ALI.C
        Me.Btn_Yes.CT = "Yes"
        Me.Btn_Yes.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_Yes.Location = New System.Drawing.Point(400, 200)
        Me.Btn_Yes.LYO = "Scale=2"
        Me.Btn_Yes.Name = "Btn_Yes"
        Me.Btn_Yes.Size = New System.Drawing.Size(200, 40)
        Me.Btn_Yes.ST = "Yes"
        Me.Btn_Yes.SZ = New System.Drawing.Size(200, 40)
        Me.Btn_Yes.TabIndex = 0
        Me.Btn_Yes.TabStop = False
        Me.Btn_Yes.Tag = ""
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
        Me.UD_Value.Name = "UD_Value"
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
        Me.CT_Text.Name = "CT_Text"
        Me.CT_Text.Scrollbars = False
        Me.CT_Text.Size = New System.Drawing.Size(800, 200)
        Me.CT_Text.ST = ""
        Me.CT_Text.SZ = New System.Drawing.Size(800, 800)
        Me.CT_Text.T_Refresh = Nothing
        Me.CT_Text.TabIndex = 0
        Me.CT_Text.Tag = ""
        '
        'Btn_No
        '
        Me.Btn_No._Pic = "No"
        Me.Btn_No.Align = Global.Calleza._ALI.C
        Me.Btn_No.CT = "No"
        Me.Btn_No.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_No.Location = New System.Drawing.Point(600, 200)
        Me.Btn_No.LYO = "Scale=2"
        Me.Btn_No.Name = "Btn_No"
        Me.Btn_No.Size = New System.Drawing.Size(200, 40)
        Me.Btn_No.ST = "No"
        Me.Btn_No.SZ = New System.Drawing.Size(200, 40)
        Me.Btn_No.TabIndex = 0
        Me.Btn_No.TabStop = False
        Me.Btn_No.Tag = ""
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel._Pic = "No"
        Me.Btn_Cancel.Align = Global.Calleza._ALI.C
        Me.Btn_Cancel.CT = "Cancel"
        Me.Btn_Cancel.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_Cancel.Location = New System.Drawing.Point(200, 200)
        Me.Btn_Cancel.LYO = "Scale=2"
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(200, 40)
        Me.Btn_Cancel.ST = "Cancel"
        Me.Btn_Cancel.SZ = New System.Drawing.Size(200, 40)
        Me.Btn_Cancel.TabIndex = 0
        Me.Btn_Cancel.TabStop = False
        Me.Btn_Cancel.Tag = ""
        '
        'Btn_OK
        '
        Me.Btn_OK._Pic = "Yes"
        Me.Btn_OK.Align = Global.Calleza._ALI.C
        Me.Btn_OK.CT = "OK"
        Me.Btn_OK.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_OK.Location = New System.Drawing.Point(0, 200)
        Me.Btn_OK.LYO = "Scale=2"
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(200, 40)
        Me.Btn_OK.ST = "OK"
        Me.Btn_OK.SZ = New System.Drawing.Size(200, 40)
        Me.Btn_OK.TabIndex = 4
        Me.Btn_OK.TabStop = False
        Me.Btn_OK.Tag = ""
        '
        'Dialog_Info
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(804, 279)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.CT_Text)
        Me.Controls.Add(Me.UD_Value)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_No)
        Me.Controls.Add(Me.Edt_Input)
        Me.Controls.Add(Me.Btn_Yes)
        Me.Name = "Dialog_Info"
        Me.ST = "DLG_Info"
        Me.Text = "Calleza"
        Me.TopMost = True
        CType(Me.Btn_Yes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Btn_No, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Btn_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Btn_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Edt_Input As _EDT
    Friend WithEvents CT_Text As _CT
    Friend WithEvents UD_Value As _UD
    Friend WithEvents Btn_Yes As _BTN
    Friend WithEvents Btn_No As _BTN
    Friend WithEvents Btn_Cancel As _BTN
    Friend WithEvents Btn_OK As _BTN
End Class
End Namespace
