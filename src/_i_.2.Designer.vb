Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class îiì
    Inherits _DLG

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BTN_OK = New Calleza._BTN()
        Me.EDT_Mail = New Calleza._EDT()
        Me.LST_Overview = New Calleza._LST()
        Me.BTN_Enable = New Calleza._BTN()
        Me.BTN_Disable = New Calleza._BTN()
        Me.LBL_ID = New Calleza._LBL()
        Me.LBL_Mail = New Calleza._LBL()
        Me.LBL_ID_Value = New Calleza._LBL()
        Me.LBL_Status_Value = New Calleza._LBL()
        Me.LBL_Users_Value = New Calleza._LBL()
        Me.LBL_Status = New Calleza._LBL()
        Me.LBL_Users = New Calleza._LBL()
        Me.LBL_Name_Value = New Calleza._LBL()
        Me.LBL_Name = New Calleza._LBL()
        Me.LBL_Updates = New Calleza._LBL()
        Me.LBL_Updates_Value = New Calleza._LBL()
        CType(Me.BTN_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_Enable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTN_Disable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_OK
        '
        Me.BTN_OK._Pic = "yes"
        Me.BTN_OK.Align = Global.Calleza._ALI.C
        Me.BTN_OK.CT = "OK"
        Me.BTN_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_OK.Location = New System.Drawing.Point(0, 250)
        Me.BTN_OK.LYO = "X=1;Y=11;L=3"
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(200, 30)
        Me.BTN_OK.ST = "OK"
        Me.BTN_OK.SZ = New System.Drawing.Size(200, 30)
        Me.BTN_OK.TabIndex = 0
        Me.BTN_OK.TabStop = False
        Me.BTN_OK.Tag = ""
        '
        'EDT_Mail
        '
        Me.EDT_Mail.BackColor = System.Drawing.Color.White
        Me.EDT_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EDT_Mail.CT = ""
        Me.EDT_Mail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.EDT_Mail.ForeColor = System.Drawing.Color.Black
        Me.EDT_Mail.Linecount = 1
        Me.EDT_Mail.Location = New System.Drawing.Point(50, 170)
        Me.EDT_Mail.LYO = "X=2;Y=8;L=2"
        Me.EDT_Mail.Name = "EDT_Mail"
        Me.EDT_Mail.OPS = ""
        Me.EDT_Mail.Size = New System.Drawing.Size(150, 21)
        Me.EDT_Mail.ST = "LI_EDT_Mail"
        Me.EDT_Mail.SZ = New System.Drawing.Size(150, 20)
        Me.EDT_Mail.TabIndex = 0
        Me.EDT_Mail.Tag = ""
        '
        'LST_Overview
        '
        Me.LST_Overview.BackColor = System.Drawing.Color.White
        Me.LST_Overview.CT = "Overview"
        Me.LST_Overview.ForeColor = System.Drawing.Color.Black
        Me.LST_Overview.Has_Header = False
        Me.LST_Overview.Leftalign = False
        Me.LST_Overview.Linecount = 12
        Me.LST_Overview.Location = New System.Drawing.Point(0, 150)
        Me.LST_Overview.LYO = "X=1;Y=7;L=3"
        Me.LST_Overview.Name = "LST_Overview"
        Me.LST_Overview.OPS = ""
        Me.LST_Overview.Size = New System.Drawing.Size(200, 20)
        Me.LST_Overview.ST = "LI_LST_Overview"
        Me.LST_Overview.SZ = New System.Drawing.Size(400, 20)
        Me.LST_Overview.TabIndex = 0
        Me.LST_Overview.Tag = ""
        '
        'BTN_Enable
        '
        Me.BTN_Enable._Pic = "play"
        Me.BTN_Enable.Align = Global.Calleza._ALI.C
        Me.BTN_Enable.CT = "Enable"
        Me.BTN_Enable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_Enable.Location = New System.Drawing.Point(0, 190)
        Me.BTN_Enable.LYO = "X=1;Y=9;L=3"
        Me.BTN_Enable.Name = "BTN_Enable"
        Me.BTN_Enable.Size = New System.Drawing.Size(200, 30)
        Me.BTN_Enable.ST = "LI_BTN_Enable"
        Me.BTN_Enable.SZ = New System.Drawing.Size(200, 30)
        Me.BTN_Enable.TabIndex = 0
        Me.BTN_Enable.TabStop = False
        Me.BTN_Enable.Tag = ""
        '
        'BTN_Disable
        '
        Me.BTN_Disable._Pic = "pause"
        Me.BTN_Disable.Align = Global.Calleza._ALI.C
        Me.BTN_Disable.CT = "Disable"
        Me.BTN_Disable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.BTN_Disable.Location = New System.Drawing.Point(0, 220)
        Me.BTN_Disable.LYO = "X=1;Y=10;L=3"
        Me.BTN_Disable.Name = "BTN_Disable"
        Me.BTN_Disable.Size = New System.Drawing.Size(200, 30)
        Me.BTN_Disable.ST = "LI_BTN_Disable"
        Me.BTN_Disable.SZ = New System.Drawing.Size(200, 30)
        Me.BTN_Disable.TabIndex = 0
        Me.BTN_Disable.TabStop = False
        Me.BTN_Disable.Tag = ""
        '
        'LBL_ID
        '
        Me.LBL_ID.CT = ""
        Me.LBL_ID.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_ID.ForeColor = System.Drawing.Color.Black
        Me.LBL_ID.Location = New System.Drawing.Point(0, 0)
        Me.LBL_ID.LYO = "X=1;Y=1;L=2;Scale=1.5"
        Me.LBL_ID.Name = "LBL_ID"
        Me.LBL_ID.Size = New System.Drawing.Size(100, 30)
        Me.LBL_ID.ST = "LI_LBL_ID"
        Me.LBL_ID.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_ID.TabIndex = 0
        Me.LBL_ID.Tag = ""
        Me.LBL_ID.Text = "ID dieses Computers:"
        Me.LBL_ID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_Mail
        '
        Me.LBL_Mail.BackColor = System.Drawing.Color.White
        Me.LBL_Mail.CT = ""
        Me.LBL_Mail.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Mail.ForeColor = System.Drawing.Color.Black
        Me.LBL_Mail.Location = New System.Drawing.Point(0, 170)
        Me.LBL_Mail.LYO = "X=1;Y=8"
        Me.LBL_Mail.Name = "LBL_Mail"
        Me.LBL_Mail.Size = New System.Drawing.Size(50, 20)
        Me.LBL_Mail.ST = "LI_EDT_Mail"
        Me.LBL_Mail.SZ = New System.Drawing.Size(50, 20)
        Me.LBL_Mail.TabIndex = 2
        Me.LBL_Mail.Tag = ""
        Me.LBL_Mail.Text = "Email:"
        Me.LBL_Mail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_ID_Value
        '
        Me.LBL_ID_Value.CT = ""
        Me.LBL_ID_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_ID_Value.ForeColor = System.Drawing.Color.Black
        Me.LBL_ID_Value.Location = New System.Drawing.Point(100, 0)
        Me.LBL_ID_Value.LYO = "X=3;Y=1;Scale=1.5"
        Me.LBL_ID_Value.Name = "LBL_ID_Value"
        Me.LBL_ID_Value.Size = New System.Drawing.Size(100, 30)
        Me.LBL_ID_Value.ST = ""
        Me.LBL_ID_Value.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_ID_Value.TabIndex = 3
        Me.LBL_ID_Value.Tag = ""
        Me.LBL_ID_Value.Text = "Computer Identifikationsnummer:"
        '
        'LBL_Status_Value
        '
        Me.LBL_Status_Value.CT = ""
        Me.LBL_Status_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Status_Value.ForeColor = System.Drawing.Color.Black
        Me.LBL_Status_Value.Location = New System.Drawing.Point(100, 60)
        Me.LBL_Status_Value.LYO = "X=3;Y=3;Scale=1.5"
        Me.LBL_Status_Value.Name = "LBL_Status_Value"
        Me.LBL_Status_Value.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Status_Value.ST = ""
        Me.LBL_Status_Value.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Status_Value.TabIndex = 4
        Me.LBL_Status_Value.Tag = ""
        Me.LBL_Status_Value.Text = "Lizenz auf diesem Computer:"
        '
        'LBL_Users_Value
        '
        Me.LBL_Users_Value.CT = ""
        Me.LBL_Users_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Users_Value.ForeColor = System.Drawing.Color.Black
        Me.LBL_Users_Value.Location = New System.Drawing.Point(100, 90)
        Me.LBL_Users_Value.LYO = "X=3;Y=4;Scale=1.5"
        Me.LBL_Users_Value.Name = "LBL_Users_Value"
        Me.LBL_Users_Value.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Users_Value.ST = ""
        Me.LBL_Users_Value.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Users_Value.TabIndex = 5
        Me.LBL_Users_Value.Tag = ""
        Me.LBL_Users_Value.Text = "Genutzte Lizenzen:"
        '
        'LBL_Status
        '
        Me.LBL_Status.CT = ""
        Me.LBL_Status.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Status.ForeColor = System.Drawing.Color.Black
        Me.LBL_Status.Location = New System.Drawing.Point(0, 60)
        Me.LBL_Status.LYO = "X=1;Y=3;L=2;Scale=1.5"
        Me.LBL_Status.Name = "LBL_Status"
        Me.LBL_Status.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Status.ST = "LI_LBL_Status"
        Me.LBL_Status.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Status.TabIndex = 6
        Me.LBL_Status.Tag = ""
        Me.LBL_Status.Text = "Lizenz auf diesem Computer:"
        Me.LBL_Status.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_Users
        '
        Me.LBL_Users.CT = ""
        Me.LBL_Users.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Users.ForeColor = System.Drawing.Color.Black
        Me.LBL_Users.Location = New System.Drawing.Point(0, 90)
        Me.LBL_Users.LYO = "X=1;Y=4;L=2;Scale=1.5"
        Me.LBL_Users.Name = "LBL_Users"
        Me.LBL_Users.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Users.ST = "LI_LBL_Users"
        Me.LBL_Users.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Users.TabIndex = 7
        Me.LBL_Users.Tag = ""
        Me.LBL_Users.Text = "Aktuell genutzte Lizenzen:"
        Me.LBL_Users.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_Name_Value
        '
        Me.LBL_Name_Value.CT = ""
        Me.LBL_Name_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Name_Value.ForeColor = System.Drawing.Color.Black
        Me.LBL_Name_Value.Location = New System.Drawing.Point(100, 30)
        Me.LBL_Name_Value.LYO = "X=3;Y=2;Scale=1.5"
        Me.LBL_Name_Value.Name = "LBL_Name_Value"
        Me.LBL_Name_Value.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Name_Value.ST = ""
        Me.LBL_Name_Value.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Name_Value.TabIndex = 10
        Me.LBL_Name_Value.Tag = ""
        Me.LBL_Name_Value.Text = "Computer Identifikationsnummer:"
        '
        'LBL_Name
        '
        Me.LBL_Name.CT = ""
        Me.LBL_Name.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Name.ForeColor = System.Drawing.Color.Black
        Me.LBL_Name.Location = New System.Drawing.Point(0, 30)
        Me.LBL_Name.LYO = "X=1;Y=2;L=2;Scale=1.5"
        Me.LBL_Name.Name = "LBL_Name"
        Me.LBL_Name.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Name.ST = "LI_LBL_Name"
        Me.LBL_Name.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Name.TabIndex = 9
        Me.LBL_Name.Tag = ""
        Me.LBL_Name.Text = "Name dieses Computers:"
        Me.LBL_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_Updates
        '
        Me.LBL_Updates.CT = ""
        Me.LBL_Updates.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Updates.ForeColor = System.Drawing.Color.Black
        Me.LBL_Updates.Location = New System.Drawing.Point(0, 120)
        Me.LBL_Updates.LYO = "X=1;Y=5;L=2;Scale=1.5"
        Me.LBL_Updates.Name = "LBL_Updates"
        Me.LBL_Updates.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Updates.ST = "LI_LBL_Updates"
        Me.LBL_Updates.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Updates.TabIndex = 12
        Me.LBL_Updates.Tag = ""
        Me.LBL_Updates.Text = "Kostenlose Updates bis:"
        Me.LBL_Updates.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBL_Updates_Value
        '
        Me.LBL_Updates_Value.CT = ""
        Me.LBL_Updates_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LBL_Updates_Value.ForeColor = System.Drawing.Color.Black
        Me.LBL_Updates_Value.Location = New System.Drawing.Point(100, 120)
        Me.LBL_Updates_Value.LYO = "X=3;Y=5;Scale=1.5"
        Me.LBL_Updates_Value.Name = "LBL_Updates_Value"
        Me.LBL_Updates_Value.Size = New System.Drawing.Size(100, 30)
        Me.LBL_Updates_Value.ST = ""
        Me.LBL_Updates_Value.SZ = New System.Drawing.Size(100, 20)
        Me.LBL_Updates_Value.TabIndex = 11
        Me.LBL_Updates_Value.Tag = ""
        Me.LBL_Updates_Value.Text = "Genutzte Lizenzen:"
        '
        'îiì
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.LBL_Updates)
        Me.Controls.Add(Me.LBL_Updates_Value)
        Me.Controls.Add(Me.LBL_Name_Value)
        Me.Controls.Add(Me.LBL_Name)
        Me.Controls.Add(Me.LBL_Mail)
        Me.Controls.Add(Me.EDT_Mail)
        Me.Controls.Add(Me.LBL_Users)
        Me.Controls.Add(Me.LBL_Status)
        Me.Controls.Add(Me.LBL_Users_Value)
        Me.Controls.Add(Me.LBL_Status_Value)
        Me.Controls.Add(Me.LBL_ID_Value)
        Me.Controls.Add(Me.LBL_ID)
        Me.Controls.Add(Me.BTN_Disable)
        Me.Controls.Add(Me.BTN_Enable)
        Me.Controls.Add(Me.LST_Overview)
        Me.Controls.Add(Me.BTN_OK)
        Me.Name = "îiì"
        Me.ST = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.BTN_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_Enable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTN_Disable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_OK As Calleza._BTN
    Friend WithEvents EDT_Mail As Calleza._EDT
    Friend WithEvents LST_Overview As Calleza._LST
    Friend WithEvents BTN_Enable As Calleza._BTN
    Friend WithEvents BTN_Disable As Calleza._BTN
    Friend WithEvents LBL_ID As Calleza._LBL
    Friend WithEvents LBL_Mail As Calleza._LBL
    Friend WithEvents LBL_ID_Value As Calleza._LBL
    Friend WithEvents LBL_Status_Value As Calleza._LBL
    Friend WithEvents LBL_Users_Value As Calleza._LBL
    Friend WithEvents LBL_Status As Calleza._LBL
    Friend WithEvents LBL_Users As Calleza._LBL
    Friend WithEvents LBL_Name_Value As Calleza._LBL
    Friend WithEvents LBL_Name As Calleza._LBL
    Friend WithEvents LBL_Updates As Calleza._LBL
    Friend WithEvents LBL_Updates_Value As Calleza._LBL
End Class
End Namespace
