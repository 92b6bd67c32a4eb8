Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_LI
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
        Me.LI_BTN_ENDE = New Calleza._BTN()
        Me.LI_EDT_Mail = New Calleza._EDT()
        Me.LI_LST_Overview = New Calleza._LST()
        Me.LI_BTN_Enable = New Calleza._BTN()
        Me.LI_BTN_Disable = New Calleza._BTN()
        Me.LI_LBL_ID = New Calleza._LBL()
        Me.LI_EDT_Mail_Text = New Calleza._LBL()
        Me.LI_LBL_Text1 = New Calleza._LBL()
        Me.LI_LBL_Text2 = New Calleza._LBL()
        Me.LI_LBL_Text3 = New Calleza._LBL()
        Me.LI_LBL_Status = New Calleza._LBL()
        Me.LI_LBL_Users = New Calleza._LBL()
        Me.LI_LBL_Text1b = New Calleza._LBL()
        Me.LI_LBL_Name = New Calleza._LBL()
        Me.LI_LBL_Text2b = New Calleza._LBL()
        Me.LI_LBL_Updates_Datum = New Calleza._LBL()
        CType(Me.LI_BTN_ENDE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LI_BTN_Enable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LI_BTN_Disable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LI_BTN_ENDE
        '
        Me.LI_BTN_ENDE._Pic = "yes"
        Me.LI_BTN_ENDE.Align = Calleza._ALI.C
        Me.LI_BTN_ENDE.CT = "OK"
        Me.LI_BTN_ENDE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_BTN_ENDE.Location = New System.Drawing.Point(0, 250)
        Me.LI_BTN_ENDE.LYO = "X=1;Y=11;L=3"
        Me.LI_BTN_ENDE.Name = "LI_BTN_ENDE"
        Me.LI_BTN_ENDE.Size = New System.Drawing.Size(200, 30)
        Me.LI_BTN_ENDE.ST = "OK"
        Me.LI_BTN_ENDE.SZ = New System.Drawing.Size(200, 30)
        Me.LI_BTN_ENDE.TabIndex = 0
        Me.LI_BTN_ENDE.TabStop = False
        Me.LI_BTN_ENDE.Tag = ""
        '
        'LI_EDT_Mail
        '
        Me.LI_EDT_Mail.BackColor = System.Drawing.Color.White
        Me.LI_EDT_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LI_EDT_Mail.CT = ""
        Me.LI_EDT_Mail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_EDT_Mail.ForeColor = System.Drawing.Color.Black
        Me.LI_EDT_Mail.Linecount = 1
        Me.LI_EDT_Mail.Location = New System.Drawing.Point(50, 170)
        Me.LI_EDT_Mail.LYO = "X=2;Y=8;L=2"
        Me.LI_EDT_Mail.Name = "LI_EDT_Mail"
        Me.LI_EDT_Mail.OPS = ""
        Me.LI_EDT_Mail.Size = New System.Drawing.Size(150, 21)
        Me.LI_EDT_Mail.ST = "LI_EDT_Mail"
        Me.LI_EDT_Mail.SZ = New System.Drawing.Size(150, 20)
        Me.LI_EDT_Mail.TabIndex = 0
        Me.LI_EDT_Mail.Tag = ""
        '
        'LI_LST_Overview
        '
        Me.LI_LST_Overview.BackColor = System.Drawing.Color.White
        Me.LI_LST_Overview.CT = "Overview"
        Me.LI_LST_Overview.ForeColor = System.Drawing.Color.Black
        Me.LI_LST_Overview.Has_Header = False
        Me.LI_LST_Overview.Leftalign = False
        Me.LI_LST_Overview.Linecount = 12
        Me.LI_LST_Overview.Location = New System.Drawing.Point(0, 150)
        Me.LI_LST_Overview.LYO = "X=1;Y=7;L=3"
        Me.LI_LST_Overview.Name = "LI_LST_Overview"
        Me.LI_LST_Overview.OPS = ""
        Me.LI_LST_Overview.Size = New System.Drawing.Size(200, 20)
        Me.LI_LST_Overview.ST = "LI_LST_Overview"
        Me.LI_LST_Overview.SZ = New System.Drawing.Size(400, 20)
        Me.LI_LST_Overview.TabIndex = 0
        Me.LI_LST_Overview.Tag = ""
        '
        'LI_BTN_Enable
        '
        Me.LI_BTN_Enable._Pic = "play"
        Me.LI_BTN_Enable.Align = Calleza._ALI.C
        Me.LI_BTN_Enable.CT = "Enable"
        Me.LI_BTN_Enable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_BTN_Enable.Location = New System.Drawing.Point(0, 190)
        Me.LI_BTN_Enable.LYO = "X=1;Y=9;L=3"
        Me.LI_BTN_Enable.Name = "LI_BTN_Enable"
        Me.LI_BTN_Enable.Size = New System.Drawing.Size(200, 30)
        Me.LI_BTN_Enable.ST = "LI_BTN_Enable"
        Me.LI_BTN_Enable.SZ = New System.Drawing.Size(200, 30)
        Me.LI_BTN_Enable.TabIndex = 0
        Me.LI_BTN_Enable.TabStop = False
        Me.LI_BTN_Enable.Tag = ""
        '
        'LI_BTN_Disable
        '
        Me.LI_BTN_Disable._Pic = "pause"
        Me.LI_BTN_Disable.Align = Calleza._ALI.C
        Me.LI_BTN_Disable.CT = "Disable"
        Me.LI_BTN_Disable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_BTN_Disable.Location = New System.Drawing.Point(0, 220)
        Me.LI_BTN_Disable.LYO = "X=1;Y=10;L=3"
        Me.LI_BTN_Disable.Name = "LI_BTN_Disable"
        Me.LI_BTN_Disable.Size = New System.Drawing.Size(200, 30)
        Me.LI_BTN_Disable.ST = "LI_BTN_Disable"
        Me.LI_BTN_Disable.SZ = New System.Drawing.Size(200, 30)
        Me.LI_BTN_Disable.TabIndex = 0
        Me.LI_BTN_Disable.TabStop = False
        Me.LI_BTN_Disable.Tag = ""
        '
        'LI_LBL_ID
        '
        Me.LI_LBL_ID.CT = ""
        Me.LI_LBL_ID.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_ID.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_ID.Location = New System.Drawing.Point(0, 0)
        Me.LI_LBL_ID.LYO = "X=1;Y=1;L=2;Scale=1.5"
        Me.LI_LBL_ID.Name = "LI_LBL_ID"
        Me.LI_LBL_ID.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_ID.ST = "LI_LBL_ID"
        Me.LI_LBL_ID.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_ID.TabIndex = 0
        Me.LI_LBL_ID.Tag = ""
        Me.LI_LBL_ID.Text = "ID dieses Computers:"
        Me.LI_LBL_ID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_EDT_Mail_Text
        '
        Me.LI_EDT_Mail_Text.BackColor = System.Drawing.Color.White
        Me.LI_EDT_Mail_Text.CT = ""
        Me.LI_EDT_Mail_Text.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_EDT_Mail_Text.ForeColor = System.Drawing.Color.Black
        Me.LI_EDT_Mail_Text.Location = New System.Drawing.Point(0, 170)
        Me.LI_EDT_Mail_Text.LYO = "X=1;Y=8"
        Me.LI_EDT_Mail_Text.Name = "LI_EDT_Mail_Text"
        Me.LI_EDT_Mail_Text.Size = New System.Drawing.Size(50, 20)
        Me.LI_EDT_Mail_Text.ST = "LI_EDT_Mail"
        Me.LI_EDT_Mail_Text.SZ = New System.Drawing.Size(50, 20)
        Me.LI_EDT_Mail_Text.TabIndex = 2
        Me.LI_EDT_Mail_Text.Tag = ""
        Me.LI_EDT_Mail_Text.Text = "Email:"
        Me.LI_EDT_Mail_Text.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_LBL_Text1
        '
        Me.LI_LBL_Text1.CT = ""
        Me.LI_LBL_Text1.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Text1.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Text1.Location = New System.Drawing.Point(100, 0)
        Me.LI_LBL_Text1.LYO = "X=3;Y=1;Scale=1.5"
        Me.LI_LBL_Text1.Name = "LI_LBL_Text1"
        Me.LI_LBL_Text1.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Text1.ST = ""
        Me.LI_LBL_Text1.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Text1.TabIndex = 3
        Me.LI_LBL_Text1.Tag = ""
        Me.LI_LBL_Text1.Text = "Computer Identifikationsnummer:"
        '
        'LI_LBL_Text2
        '
        Me.LI_LBL_Text2.CT = ""
        Me.LI_LBL_Text2.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Text2.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Text2.Location = New System.Drawing.Point(100, 60)
        Me.LI_LBL_Text2.LYO = "X=3;Y=3;Scale=1.5"
        Me.LI_LBL_Text2.Name = "LI_LBL_Text2"
        Me.LI_LBL_Text2.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Text2.ST = ""
        Me.LI_LBL_Text2.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Text2.TabIndex = 4
        Me.LI_LBL_Text2.Tag = ""
        Me.LI_LBL_Text2.Text = "Lizenz auf diesem Computer:"
        '
        'LI_LBL_Text3
        '
        Me.LI_LBL_Text3.CT = ""
        Me.LI_LBL_Text3.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Text3.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Text3.Location = New System.Drawing.Point(100, 90)
        Me.LI_LBL_Text3.LYO = "X=3;Y=4;Scale=1.5"
        Me.LI_LBL_Text3.Name = "LI_LBL_Text3"
        Me.LI_LBL_Text3.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Text3.ST = ""
        Me.LI_LBL_Text3.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Text3.TabIndex = 5
        Me.LI_LBL_Text3.Tag = ""
        Me.LI_LBL_Text3.Text = "Genutzte Lizenzen:"
        '
        'LI_LBL_Status
        '
        Me.LI_LBL_Status.CT = ""
        Me.LI_LBL_Status.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Status.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Status.Location = New System.Drawing.Point(0, 60)
        Me.LI_LBL_Status.LYO = "X=1;Y=3;L=2;Scale=1.5"
        Me.LI_LBL_Status.Name = "LI_LBL_Status"
        Me.LI_LBL_Status.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Status.ST = "LI_LBL_Status"
        Me.LI_LBL_Status.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Status.TabIndex = 6
        Me.LI_LBL_Status.Tag = ""
        Me.LI_LBL_Status.Text = "Lizenz auf diesem Computer:"
        Me.LI_LBL_Status.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_LBL_Users
        '
        Me.LI_LBL_Users.CT = ""
        Me.LI_LBL_Users.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Users.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Users.Location = New System.Drawing.Point(0, 90)
        Me.LI_LBL_Users.LYO = "X=1;Y=4;L=2;Scale=1.5"
        Me.LI_LBL_Users.Name = "LI_LBL_Users"
        Me.LI_LBL_Users.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Users.ST = "LI_LBL_Users"
        Me.LI_LBL_Users.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Users.TabIndex = 7
        Me.LI_LBL_Users.Tag = ""
        Me.LI_LBL_Users.Text = "Aktuell genutzte Lizenzen:"
        Me.LI_LBL_Users.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_LBL_Text1b
        '
        Me.LI_LBL_Text1b.CT = ""
        Me.LI_LBL_Text1b.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Text1b.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Text1b.Location = New System.Drawing.Point(100, 30)
        Me.LI_LBL_Text1b.LYO = "X=3;Y=2;Scale=1.5"
        Me.LI_LBL_Text1b.Name = "LI_LBL_Text1b"
        Me.LI_LBL_Text1b.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Text1b.ST = ""
        Me.LI_LBL_Text1b.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Text1b.TabIndex = 10
        Me.LI_LBL_Text1b.Tag = ""
        Me.LI_LBL_Text1b.Text = "Computer Identifikationsnummer:"
        '
        'LI_LBL_Name
        '
        Me.LI_LBL_Name.CT = ""
        Me.LI_LBL_Name.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Name.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Name.Location = New System.Drawing.Point(0, 30)
        Me.LI_LBL_Name.LYO = "X=1;Y=2;L=2;Scale=1.5"
        Me.LI_LBL_Name.Name = "LI_LBL_Name"
        Me.LI_LBL_Name.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Name.ST = "LI_LBL_Name"
        Me.LI_LBL_Name.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Name.TabIndex = 9
        Me.LI_LBL_Name.Tag = ""
        Me.LI_LBL_Name.Text = "Name dieses Computers:"
        Me.LI_LBL_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_LBL_Text2b
        '
        Me.LI_LBL_Text2b.CT = ""
        Me.LI_LBL_Text2b.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Text2b.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Text2b.Location = New System.Drawing.Point(0, 120)
        Me.LI_LBL_Text2b.LYO = "X=1;Y=5;L=2;Scale=1.5"
        Me.LI_LBL_Text2b.Name = "LI_LBL_Text2b"
        Me.LI_LBL_Text2b.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Text2b.ST = "LI_LBL_Updates"
        Me.LI_LBL_Text2b.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Text2b.TabIndex = 12
        Me.LI_LBL_Text2b.Tag = ""
        Me.LI_LBL_Text2b.Text = "Kostenlose Updates bis:"
        Me.LI_LBL_Text2b.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LI_LBL_Updates_Datum
        '
        Me.LI_LBL_Updates_Datum.CT = ""
        Me.LI_LBL_Updates_Datum.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LI_LBL_Updates_Datum.ForeColor = System.Drawing.Color.Black
        Me.LI_LBL_Updates_Datum.Location = New System.Drawing.Point(100, 120)
        Me.LI_LBL_Updates_Datum.LYO = "X=3;Y=5;Scale=1.5"
        Me.LI_LBL_Updates_Datum.Name = "LI_LBL_Updates_Datum"
        Me.LI_LBL_Updates_Datum.Size = New System.Drawing.Size(100, 30)
        Me.LI_LBL_Updates_Datum.ST = ""
        Me.LI_LBL_Updates_Datum.SZ = New System.Drawing.Size(100, 20)
        Me.LI_LBL_Updates_Datum.TabIndex = 11
        Me.LI_LBL_Updates_Datum.Tag = ""
        Me.LI_LBL_Updates_Datum.Text = "Genutzte Lizenzen:"
        '
        'dlg_LI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.LI_LBL_Text2b)
        Me.Controls.Add(Me.LI_LBL_Updates_Datum)
        Me.Controls.Add(Me.LI_LBL_Text1b)
        Me.Controls.Add(Me.LI_LBL_Name)
        Me.Controls.Add(Me.LI_EDT_Mail_Text)
        Me.Controls.Add(Me.LI_EDT_Mail)
        Me.Controls.Add(Me.LI_LBL_Users)
        Me.Controls.Add(Me.LI_LBL_Status)
        Me.Controls.Add(Me.LI_LBL_Text3)
        Me.Controls.Add(Me.LI_LBL_Text2)
        Me.Controls.Add(Me.LI_LBL_Text1)
        Me.Controls.Add(Me.LI_LBL_ID)
        Me.Controls.Add(Me.LI_BTN_Disable)
        Me.Controls.Add(Me.LI_BTN_Enable)
        Me.Controls.Add(Me.LI_LST_Overview)
        Me.Controls.Add(Me.LI_BTN_ENDE)
        Me.Name = "dlg_LI"
        Me.ST = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.LI_BTN_ENDE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LI_BTN_Enable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LI_BTN_Disable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LI_BTN_ENDE As _BTN
    Friend WithEvents LI_EDT_Mail As _EDT
    Friend WithEvents LI_LST_Overview As _LST
    Friend WithEvents LI_BTN_Enable As _BTN
    Friend WithEvents LI_BTN_Disable As _BTN
    Friend WithEvents LI_LBL_ID As _LBL
    Friend WithEvents LI_EDT_Mail_Text As _LBL
    Friend WithEvents LI_LBL_Text1 As _LBL
    Friend WithEvents LI_LBL_Text2 As _LBL
    Friend WithEvents LI_LBL_Text3 As _LBL
    Friend WithEvents LI_LBL_Status As _LBL
    Friend WithEvents LI_LBL_Users As _LBL
    Friend WithEvents LI_LBL_Text1b As _LBL
    Friend WithEvents LI_LBL_Name As _LBL
    Friend WithEvents LI_LBL_Text2b As _LBL
    Friend WithEvents LI_LBL_Updates_Datum As _LBL
End Class
End Namespace
