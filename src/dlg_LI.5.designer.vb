Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_LI
    Inherits _DLG

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.Btn_OK = New Calleza._BTN()
        Me.Edt_Mail = New Calleza._EDT()
        Me.Lst_Overview = New Calleza._LST()
        Me.Btn_Enable = New Calleza._BTN()
        Me.Btn_Disable = New Calleza._BTN()
        Me.Lbl_ID = New Calleza._LBL()
        Me.Lbl_Mail = New Calleza._LBL()
        Me.Lbl_ID_Value = New Calleza._LBL()
        Me.Lbl_Status_Value = New Calleza._LBL()
        Me.Lbl_Users_Value = New Calleza._LBL()
        Me.Lbl_Status = New Calleza._LBL()
        Me.Lbl_Users = New Calleza._LBL()
        Me.Lbl_Name_Value = New Calleza._LBL()
        Me.Lbl_Name = New Calleza._LBL()
        Me.Lbl_Updates = New Calleza._LBL()
        Me.Lbl_Updates_Value = New Calleza._LBL()
        CType(Me.Btn_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Btn_Enable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Btn_Disable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_OK
        '
        Me.Btn_OK._Pic = "yes"
        Me.Btn_OK.Align = Calleza._ALI.C
        Me.Btn_OK.CT = "OK"
        Me.Btn_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_OK.Location = New System.Drawing.Point(0, 250)
        Me.Btn_OK.LYO = "X=1;Y=11;L=3"
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(200, 30)
        Me.Btn_OK.ST = "OK"
        Me.Btn_OK.SZ = New System.Drawing.Size(200, 30)
        Me.Btn_OK.TabIndex = 0
        Me.Btn_OK.TabStop = False
        Me.Btn_OK.Tag = ""
        '
        'Edt_Mail
        '
        Me.Edt_Mail.BackColor = System.Drawing.Color.White
        Me.Edt_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Edt_Mail.CT = ""
        Me.Edt_Mail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.Edt_Mail.ForeColor = System.Drawing.Color.Black
        Me.Edt_Mail.Linecount = 1
        Me.Edt_Mail.Location = New System.Drawing.Point(50, 170)
        Me.Edt_Mail.LYO = "X=2;Y=8;L=2"
        Me.Edt_Mail.Name = "Edt_Mail"
        Me.Edt_Mail.OPS = ""
        Me.Edt_Mail.Size = New System.Drawing.Size(150, 21)
        Me.Edt_Mail.ST = "LI_EDT_Mail"
        Me.Edt_Mail.SZ = New System.Drawing.Size(150, 20)
        Me.Edt_Mail.TabIndex = 0
        Me.Edt_Mail.Tag = ""
        '
        'Lst_Overview
        '
        Me.Lst_Overview.BackColor = System.Drawing.Color.White
        Me.Lst_Overview.CT = "Overview"
        Me.Lst_Overview.ForeColor = System.Drawing.Color.Black
        Me.Lst_Overview.Has_Header = False
        Me.Lst_Overview.Leftalign = False
        Me.Lst_Overview.Linecount = 12
        Me.Lst_Overview.Location = New System.Drawing.Point(0, 150)
        Me.Lst_Overview.LYO = "X=1;Y=7;L=3"
        Me.Lst_Overview.Name = "Lst_Overview"
        Me.Lst_Overview.OPS = ""
        Me.Lst_Overview.Size = New System.Drawing.Size(200, 20)
        Me.Lst_Overview.ST = "LI_LST_Overview"
        Me.Lst_Overview.SZ = New System.Drawing.Size(400, 20)
        Me.Lst_Overview.TabIndex = 0
        Me.Lst_Overview.Tag = ""
        '
        'Btn_Enable
        '
        Me.Btn_Enable._Pic = "play"
        Me.Btn_Enable.Align = Calleza._ALI.C
        Me.Btn_Enable.CT = "Enable"
        Me.Btn_Enable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_Enable.Location = New System.Drawing.Point(0, 190)
        Me.Btn_Enable.LYO = "X=1;Y=9;L=3"
        Me.Btn_Enable.Name = "Btn_Enable"
        Me.Btn_Enable.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Enable.ST = "LI_BTN_Enable"
        Me.Btn_Enable.SZ = New System.Drawing.Size(200, 30)
        Me.Btn_Enable.TabIndex = 0
        Me.Btn_Enable.TabStop = False
        Me.Btn_Enable.Tag = ""
        '
        'Btn_Disable
        '
        Me.Btn_Disable._Pic = "pause"
        Me.Btn_Disable.Align = Calleza._ALI.C
        Me.Btn_Disable.CT = "Disable"
        Me.Btn_Disable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_Disable.Location = New System.Drawing.Point(0, 220)
        Me.Btn_Disable.LYO = "X=1;Y=10;L=3"
        Me.Btn_Disable.Name = "Btn_Disable"
        Me.Btn_Disable.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Disable.ST = "LI_BTN_Disable"
        Me.Btn_Disable.SZ = New System.Drawing.Size(200, 30)
        Me.Btn_Disable.TabIndex = 0
        Me.Btn_Disable.TabStop = False
        Me.Btn_Disable.Tag = ""
        '
        'Lbl_ID
        '
        Me.Lbl_ID.CT = ""
        Me.Lbl_ID.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_ID.ForeColor = System.Drawing.Color.Black
        Me.Lbl_ID.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_ID.LYO = "X=1;Y=1;L=2;Scale=1.5"
        Me.Lbl_ID.Name = "Lbl_ID"
        Me.Lbl_ID.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_ID.ST = "LI_LBL_ID"
        Me.Lbl_ID.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_ID.TabIndex = 0
        Me.Lbl_ID.Tag = ""
        Me.Lbl_ID.Text = "ID dieses Computers:"
        Me.Lbl_ID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Mail
        '
        Me.Lbl_Mail.BackColor = System.Drawing.Color.White
        Me.Lbl_Mail.CT = ""
        Me.Lbl_Mail.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Mail.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Mail.Location = New System.Drawing.Point(0, 170)
        Me.Lbl_Mail.LYO = "X=1;Y=8"
        Me.Lbl_Mail.Name = "Lbl_Mail"
        Me.Lbl_Mail.Size = New System.Drawing.Size(50, 20)
        Me.Lbl_Mail.ST = "LI_EDT_Mail"
        Me.Lbl_Mail.SZ = New System.Drawing.Size(50, 20)
        Me.Lbl_Mail.TabIndex = 2
        Me.Lbl_Mail.Tag = ""
        Me.Lbl_Mail.Text = "Email:"
        Me.Lbl_Mail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_ID_Value
        '
        Me.Lbl_ID_Value.CT = ""
        Me.Lbl_ID_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_ID_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_ID_Value.Location = New System.Drawing.Point(100, 0)
        Me.Lbl_ID_Value.LYO = "X=3;Y=1;Scale=1.5"
        Me.Lbl_ID_Value.Name = "Lbl_ID_Value"
        Me.Lbl_ID_Value.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_ID_Value.ST = ""
        Me.Lbl_ID_Value.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_ID_Value.TabIndex = 3
        Me.Lbl_ID_Value.Tag = ""
        Me.Lbl_ID_Value.Text = "Computer Identifikationsnummer:"
        '
        'Lbl_Status_Value
        '
        Me.Lbl_Status_Value.CT = ""
        Me.Lbl_Status_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Status_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Status_Value.Location = New System.Drawing.Point(100, 60)
        Me.Lbl_Status_Value.LYO = "X=3;Y=3;Scale=1.5"
        Me.Lbl_Status_Value.Name = "Lbl_Status_Value"
        Me.Lbl_Status_Value.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Status_Value.ST = ""
        Me.Lbl_Status_Value.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Status_Value.TabIndex = 4
        Me.Lbl_Status_Value.Tag = ""
        Me.Lbl_Status_Value.Text = "Lizenz auf diesem Computer:"
        '
        'Lbl_Users_Value
        '
        Me.Lbl_Users_Value.CT = ""
        Me.Lbl_Users_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Users_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Users_Value.Location = New System.Drawing.Point(100, 90)
        Me.Lbl_Users_Value.LYO = "X=3;Y=4;Scale=1.5"
        Me.Lbl_Users_Value.Name = "Lbl_Users_Value"
        Me.Lbl_Users_Value.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Users_Value.ST = ""
        Me.Lbl_Users_Value.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Users_Value.TabIndex = 5
        Me.Lbl_Users_Value.Tag = ""
        Me.Lbl_Users_Value.Text = "Genutzte Lizenzen:"
        '
        'Lbl_Status
        '
        Me.Lbl_Status.CT = ""
        Me.Lbl_Status.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Status.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Status.Location = New System.Drawing.Point(0, 60)
        Me.Lbl_Status.LYO = "X=1;Y=3;L=2;Scale=1.5"
        Me.Lbl_Status.Name = "Lbl_Status"
        Me.Lbl_Status.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Status.ST = "LI_LBL_Status"
        Me.Lbl_Status.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Status.TabIndex = 6
        Me.Lbl_Status.Tag = ""
        Me.Lbl_Status.Text = "Lizenz auf diesem Computer:"
        Me.Lbl_Status.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Users
        '
        Me.Lbl_Users.CT = ""
        Me.Lbl_Users.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Users.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Users.Location = New System.Drawing.Point(0, 90)
        Me.Lbl_Users.LYO = "X=1;Y=4;L=2;Scale=1.5"
        Me.Lbl_Users.Name = "Lbl_Users"
        Me.Lbl_Users.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Users.ST = "LI_LBL_Users"
        Me.Lbl_Users.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Users.TabIndex = 7
        Me.Lbl_Users.Tag = ""
        Me.Lbl_Users.Text = "Aktuell genutzte Lizenzen:"
        Me.Lbl_Users.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Name_Value
        '
        Me.Lbl_Name_Value.CT = ""
        Me.Lbl_Name_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Name_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Name_Value.Location = New System.Drawing.Point(100, 30)
        Me.Lbl_Name_Value.LYO = "X=3;Y=2;Scale=1.5"
        Me.Lbl_Name_Value.Name = "Lbl_Name_Value"
        Me.Lbl_Name_Value.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Name_Value.ST = ""
        Me.Lbl_Name_Value.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Name_Value.TabIndex = 10
        Me.Lbl_Name_Value.Tag = ""
        Me.Lbl_Name_Value.Text = "Computer Identifikationsnummer:"
        '
        'Lbl_Name
        '
        Me.Lbl_Name.CT = ""
        Me.Lbl_Name.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Name.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Name.Location = New System.Drawing.Point(0, 30)
        Me.Lbl_Name.LYO = "X=1;Y=2;L=2;Scale=1.5"
        Me.Lbl_Name.Name = "Lbl_Name"
        Me.Lbl_Name.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Name.ST = "LI_LBL_Name"
        Me.Lbl_Name.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Name.TabIndex = 9
        Me.Lbl_Name.Tag = ""
        Me.Lbl_Name.Text = "Name dieses Computers:"
        Me.Lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Updates
        '
        Me.Lbl_Updates.CT = ""
        Me.Lbl_Updates.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Updates.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Updates.Location = New System.Drawing.Point(0, 120)
        Me.Lbl_Updates.LYO = "X=1;Y=5;L=2;Scale=1.5"
        Me.Lbl_Updates.Name = "Lbl_Updates"
        Me.Lbl_Updates.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Updates.ST = "LI_LBL_Updates"
        Me.Lbl_Updates.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Updates.TabIndex = 12
        Me.Lbl_Updates.Tag = ""
        Me.Lbl_Updates.Text = "Kostenlose Updates bis:"
        Me.Lbl_Updates.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Updates_Value
        '
        Me.Lbl_Updates_Value.CT = ""
        Me.Lbl_Updates_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Lbl_Updates_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Updates_Value.Location = New System.Drawing.Point(100, 120)
        Me.Lbl_Updates_Value.LYO = "X=3;Y=5;Scale=1.5"
        Me.Lbl_Updates_Value.Name = "Lbl_Updates_Value"
        Me.Lbl_Updates_Value.Size = New System.Drawing.Size(100, 30)
        Me.Lbl_Updates_Value.ST = ""
        Me.Lbl_Updates_Value.SZ = New System.Drawing.Size(100, 20)
        Me.Lbl_Updates_Value.TabIndex = 11
        Me.Lbl_Updates_Value.Tag = ""
        Me.Lbl_Updates_Value.Text = "Genutzte Lizenzen:"
        '
        'dlg_LI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.Lbl_Updates)
        Me.Controls.Add(Me.Lbl_Updates_Value)
        Me.Controls.Add(Me.Lbl_Name_Value)
        Me.Controls.Add(Me.Lbl_Name)
        Me.Controls.Add(Me.Lbl_Mail)
        Me.Controls.Add(Me.Edt_Mail)
        Me.Controls.Add(Me.Lbl_Users)
        Me.Controls.Add(Me.Lbl_Status)
        Me.Controls.Add(Me.Lbl_Users_Value)
        Me.Controls.Add(Me.Lbl_Status_Value)
        Me.Controls.Add(Me.Lbl_ID_Value)
        Me.Controls.Add(Me.Lbl_ID)
        Me.Controls.Add(Me.Btn_Disable)
        Me.Controls.Add(Me.Btn_Enable)
        Me.Controls.Add(Me.Lst_Overview)
        Me.Controls.Add(Me.Btn_OK)
        Me.Name = "dlg_LI"
        Me.ST = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.Btn_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Btn_Enable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Btn_Disable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
