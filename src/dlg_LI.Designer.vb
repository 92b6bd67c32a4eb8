Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_LI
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
        Me.btn_OK = New ImageButton()
        Me.edt_Mail = New EditField()
        Me.lst_Overview = New EntryList()
        Me.btn_Enable = New ImageButton()
        Me.btn_Disable = New ImageButton()
        Me.lbl_ID = New InfoLabel()
        Me.lbl_Mail = New InfoLabel()
        Me.lbl_ID_Value = New InfoLabel()
        Me.lbl_Status_Value = New InfoLabel()
        Me.lbl_Users_Value = New InfoLabel()
        Me.lbl_Status = New InfoLabel()
        Me.lbl_Users = New InfoLabel()
        Me.lbl_Name_Value = New InfoLabel()
        Me.lbl_Name = New InfoLabel()
        Me.lbl_Updates = New InfoLabel()
        Me.lbl_Updates_Value = New InfoLabel()
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Enable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_Disable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.PicSpec = "yes"
        Me.btn_OK.Align = Calleza.Alignment.C
        Me.btn_OK.ConfigText = "OK"
        Me.btn_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.btn_OK.Location = New System.Drawing.Point(0, 250)
        Me.btn_OK.LayoutKey = "X=1;Y=11;L=3"
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 30)
        Me.btn_OK.SourceText = "OK"
        Me.btn_OK.NominalSize = New System.Drawing.Size(200, 30)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.TabStop = False
        Me.btn_OK.Tag = ""
        '
        'edt_Mail
        '
        Me.edt_Mail.BackColor = System.Drawing.Color.White
        Me.edt_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edt_Mail.ConfigText = ""
        Me.edt_Mail.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.edt_Mail.ForeColor = System.Drawing.Color.Black
        Me.edt_Mail.Linecount = 1
        Me.edt_Mail.Location = New System.Drawing.Point(50, 170)
        Me.edt_Mail.LayoutKey = "X=2;Y=8;L=2"
        Me.edt_Mail.Name = "edt_Mail"
        Me.edt_Mail.Options = ""
        Me.edt_Mail.Size = New System.Drawing.Size(150, 21)
        Me.edt_Mail.SourceText = "LI_EDT_Mail"
        Me.edt_Mail.NominalSize = New System.Drawing.Size(150, 20)
        Me.edt_Mail.TabIndex = 0
        Me.edt_Mail.Tag = ""
        '
        'lst_Overview
        '
        Me.lst_Overview.BackColor = System.Drawing.Color.White
        Me.lst_Overview.ConfigText = "Overview"
        Me.lst_Overview.ForeColor = System.Drawing.Color.Black
        Me.lst_Overview.Has_Header = False
        Me.lst_Overview.Leftalign = False
        Me.lst_Overview.Linecount = 12
        Me.lst_Overview.Location = New System.Drawing.Point(0, 150)
        Me.lst_Overview.LayoutKey = "X=1;Y=7;L=3"
        Me.lst_Overview.Name = "lst_Overview"
        Me.lst_Overview.Options = ""
        Me.lst_Overview.Size = New System.Drawing.Size(200, 20)
        Me.lst_Overview.SourceText = "LI_LST_Overview"
        Me.lst_Overview.NominalSize = New System.Drawing.Size(400, 20)
        Me.lst_Overview.TabIndex = 0
        Me.lst_Overview.Tag = ""
        '
        'btn_Enable
        '
        Me.btn_Enable.PicSpec = "play"
        Me.btn_Enable.Align = Calleza.Alignment.C
        Me.btn_Enable.ConfigText = "Enable"
        Me.btn_Enable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.btn_Enable.Location = New System.Drawing.Point(0, 190)
        Me.btn_Enable.LayoutKey = "X=1;Y=9;L=3"
        Me.btn_Enable.Name = "btn_Enable"
        Me.btn_Enable.Size = New System.Drawing.Size(200, 30)
        Me.btn_Enable.SourceText = "LI_BTN_Enable"
        Me.btn_Enable.NominalSize = New System.Drawing.Size(200, 30)
        Me.btn_Enable.TabIndex = 0
        Me.btn_Enable.TabStop = False
        Me.btn_Enable.Tag = ""
        '
        'btn_Disable
        '
        Me.btn_Disable.PicSpec = "pause"
        Me.btn_Disable.Align = Calleza.Alignment.C
        Me.btn_Disable.ConfigText = "Disable"
        Me.btn_Disable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.btn_Disable.Location = New System.Drawing.Point(0, 220)
        Me.btn_Disable.LayoutKey = "X=1;Y=10;L=3"
        Me.btn_Disable.Name = "btn_Disable"
        Me.btn_Disable.Size = New System.Drawing.Size(200, 30)
        Me.btn_Disable.SourceText = "LI_BTN_Disable"
        Me.btn_Disable.NominalSize = New System.Drawing.Size(200, 30)
        Me.btn_Disable.TabIndex = 0
        Me.btn_Disable.TabStop = False
        Me.btn_Disable.Tag = ""
        '
        'lbl_ID
        '
        Me.lbl_ID.ConfigText = ""
        Me.lbl_ID.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_ID.ForeColor = System.Drawing.Color.Black
        Me.lbl_ID.Location = New System.Drawing.Point(0, 0)
        Me.lbl_ID.LayoutKey = "X=1;Y=1;L=2;Scale=1.5"
        Me.lbl_ID.Name = "lbl_ID"
        Me.lbl_ID.Size = New System.Drawing.Size(100, 30)
        Me.lbl_ID.SourceText = "LI_LBL_ID"
        Me.lbl_ID.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_ID.TabIndex = 0
        Me.lbl_ID.Tag = ""
        Me.lbl_ID.Text = "ID dieses Computers:"
        Me.lbl_ID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Mail
        '
        Me.lbl_Mail.BackColor = System.Drawing.Color.White
        Me.lbl_Mail.ConfigText = ""
        Me.lbl_Mail.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Mail.ForeColor = System.Drawing.Color.Black
        Me.lbl_Mail.Location = New System.Drawing.Point(0, 170)
        Me.lbl_Mail.LayoutKey = "X=1;Y=8"
        Me.lbl_Mail.Name = "lbl_Mail"
        Me.lbl_Mail.Size = New System.Drawing.Size(50, 20)
        Me.lbl_Mail.SourceText = "LI_EDT_Mail"
        Me.lbl_Mail.NominalSize = New System.Drawing.Size(50, 20)
        Me.lbl_Mail.TabIndex = 2
        Me.lbl_Mail.Tag = ""
        Me.lbl_Mail.Text = "Email:"
        Me.lbl_Mail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_ID_Value
        '
        Me.lbl_ID_Value.ConfigText = ""
        Me.lbl_ID_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_ID_Value.ForeColor = System.Drawing.Color.Black
        Me.lbl_ID_Value.Location = New System.Drawing.Point(100, 0)
        Me.lbl_ID_Value.LayoutKey = "X=3;Y=1;Scale=1.5"
        Me.lbl_ID_Value.Name = "lbl_ID_Value"
        Me.lbl_ID_Value.Size = New System.Drawing.Size(100, 30)
        Me.lbl_ID_Value.SourceText = ""
        Me.lbl_ID_Value.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_ID_Value.TabIndex = 3
        Me.lbl_ID_Value.Tag = ""
        Me.lbl_ID_Value.Text = "Computer Identifikationsnummer:"
        '
        'lbl_Status_Value
        '
        Me.lbl_Status_Value.ConfigText = ""
        Me.lbl_Status_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Status_Value.ForeColor = System.Drawing.Color.Black
        Me.lbl_Status_Value.Location = New System.Drawing.Point(100, 60)
        Me.lbl_Status_Value.LayoutKey = "X=3;Y=3;Scale=1.5"
        Me.lbl_Status_Value.Name = "lbl_Status_Value"
        Me.lbl_Status_Value.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Status_Value.SourceText = ""
        Me.lbl_Status_Value.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Status_Value.TabIndex = 4
        Me.lbl_Status_Value.Tag = ""
        Me.lbl_Status_Value.Text = "Lizenz auf diesem Computer:"
        '
        'lbl_Users_Value
        '
        Me.lbl_Users_Value.ConfigText = ""
        Me.lbl_Users_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Users_Value.ForeColor = System.Drawing.Color.Black
        Me.lbl_Users_Value.Location = New System.Drawing.Point(100, 90)
        Me.lbl_Users_Value.LayoutKey = "X=3;Y=4;Scale=1.5"
        Me.lbl_Users_Value.Name = "lbl_Users_Value"
        Me.lbl_Users_Value.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Users_Value.SourceText = ""
        Me.lbl_Users_Value.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Users_Value.TabIndex = 5
        Me.lbl_Users_Value.Tag = ""
        Me.lbl_Users_Value.Text = "Genutzte Lizenzen:"
        '
        'lbl_Status
        '
        Me.lbl_Status.ConfigText = ""
        Me.lbl_Status.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Status.ForeColor = System.Drawing.Color.Black
        Me.lbl_Status.Location = New System.Drawing.Point(0, 60)
        Me.lbl_Status.LayoutKey = "X=1;Y=3;L=2;Scale=1.5"
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Status.SourceText = "LI_LBL_Status"
        Me.lbl_Status.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Status.TabIndex = 6
        Me.lbl_Status.Tag = ""
        Me.lbl_Status.Text = "Lizenz auf diesem Computer:"
        Me.lbl_Status.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Users
        '
        Me.lbl_Users.ConfigText = ""
        Me.lbl_Users.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Users.ForeColor = System.Drawing.Color.Black
        Me.lbl_Users.Location = New System.Drawing.Point(0, 90)
        Me.lbl_Users.LayoutKey = "X=1;Y=4;L=2;Scale=1.5"
        Me.lbl_Users.Name = "lbl_Users"
        Me.lbl_Users.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Users.SourceText = "LI_LBL_Users"
        Me.lbl_Users.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Users.TabIndex = 7
        Me.lbl_Users.Tag = ""
        Me.lbl_Users.Text = "Aktuell genutzte Lizenzen:"
        Me.lbl_Users.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Name_Value
        '
        Me.lbl_Name_Value.ConfigText = ""
        Me.lbl_Name_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Name_Value.ForeColor = System.Drawing.Color.Black
        Me.lbl_Name_Value.Location = New System.Drawing.Point(100, 30)
        Me.lbl_Name_Value.LayoutKey = "X=3;Y=2;Scale=1.5"
        Me.lbl_Name_Value.Name = "lbl_Name_Value"
        Me.lbl_Name_Value.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Name_Value.SourceText = ""
        Me.lbl_Name_Value.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Name_Value.TabIndex = 10
        Me.lbl_Name_Value.Tag = ""
        Me.lbl_Name_Value.Text = "Computer Identifikationsnummer:"
        '
        'lbl_Name
        '
        Me.lbl_Name.ConfigText = ""
        Me.lbl_Name.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Name.ForeColor = System.Drawing.Color.Black
        Me.lbl_Name.Location = New System.Drawing.Point(0, 30)
        Me.lbl_Name.LayoutKey = "X=1;Y=2;L=2;Scale=1.5"
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Name.SourceText = "LI_LBL_Name"
        Me.lbl_Name.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Name.TabIndex = 9
        Me.lbl_Name.Tag = ""
        Me.lbl_Name.Text = "Name dieses Computers:"
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Updates
        '
        Me.lbl_Updates.ConfigText = ""
        Me.lbl_Updates.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Updates.ForeColor = System.Drawing.Color.Black
        Me.lbl_Updates.Location = New System.Drawing.Point(0, 120)
        Me.lbl_Updates.LayoutKey = "X=1;Y=5;L=2;Scale=1.5"
        Me.lbl_Updates.Name = "lbl_Updates"
        Me.lbl_Updates.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Updates.SourceText = "LI_LBL_Updates"
        Me.lbl_Updates.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Updates.TabIndex = 12
        Me.lbl_Updates.Tag = ""
        Me.lbl_Updates.Text = "Kostenlose Updates bis:"
        Me.lbl_Updates.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Updates_Value
        '
        Me.lbl_Updates_Value.ConfigText = ""
        Me.lbl_Updates_Value.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_Updates_Value.ForeColor = System.Drawing.Color.Black
        Me.lbl_Updates_Value.Location = New System.Drawing.Point(100, 120)
        Me.lbl_Updates_Value.LayoutKey = "X=3;Y=5;Scale=1.5"
        Me.lbl_Updates_Value.Name = "lbl_Updates_Value"
        Me.lbl_Updates_Value.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Updates_Value.SourceText = ""
        Me.lbl_Updates_Value.NominalSize = New System.Drawing.Size(100, 20)
        Me.lbl_Updates_Value.TabIndex = 11
        Me.lbl_Updates_Value.Tag = ""
        Me.lbl_Updates_Value.Text = "Genutzte Lizenzen:"
        '
        'dlg_LI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.lbl_Updates)
        Me.Controls.Add(Me.lbl_Updates_Value)
        Me.Controls.Add(Me.lbl_Name_Value)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.lbl_Mail)
        Me.Controls.Add(Me.edt_Mail)
        Me.Controls.Add(Me.lbl_Users)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.lbl_Users_Value)
        Me.Controls.Add(Me.lbl_Status_Value)
        Me.Controls.Add(Me.lbl_ID_Value)
        Me.Controls.Add(Me.lbl_ID)
        Me.Controls.Add(Me.btn_Disable)
        Me.Controls.Add(Me.btn_Enable)
        Me.Controls.Add(Me.lst_Overview)
        Me.Controls.Add(Me.btn_OK)
        Me.Name = "dlg_LI"
        Me.SourceText = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.btn_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Enable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_Disable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_OK As ImageButton
    Friend WithEvents edt_Mail As EditField
    Friend WithEvents lst_Overview As EntryList
    Friend WithEvents btn_Enable As ImageButton
    Friend WithEvents btn_Disable As ImageButton
    Friend WithEvents lbl_ID As InfoLabel
    Friend WithEvents lbl_Mail As InfoLabel
    Friend WithEvents lbl_ID_Value As InfoLabel
    Friend WithEvents lbl_Status_Value As InfoLabel
    Friend WithEvents lbl_Users_Value As InfoLabel
    Friend WithEvents lbl_Status As InfoLabel
    Friend WithEvents lbl_Users As InfoLabel
    Friend WithEvents lbl_Name_Value As InfoLabel
    Friend WithEvents lbl_Name As InfoLabel
    Friend WithEvents lbl_Updates As InfoLabel
    Friend WithEvents lbl_Updates_Value As InfoLabel
End Class
End Namespace
