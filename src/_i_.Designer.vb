Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class íiĭ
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

    Friend WithEvents ïíĭ As _BTN
    Friend WithEvents ïíī As _EDT
    Friend WithEvents iīi As _LST
    Friend WithEvents iíî As _BTN
    Friend WithEvents ïĩî As _BTN
    Friend WithEvents îĭī As _LBL
    Friend WithEvents ĩĩí As _LBL
    Friend WithEvents īĭī As _LBL
    Friend WithEvents ĭíĩ As _LBL
    Friend WithEvents ìĩï As _LBL
    Friend WithEvents ĭĩi As _LBL
    Friend WithEvents ìīĩ As _LBL
    Friend WithEvents îĩí As _LBL
    Friend WithEvents iïī As _LBL
    Friend WithEvents îìì As _LBL
    Friend WithEvents ĭĩï As _LBL

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ïíĭ = New _BTN()
        Me.ïíī = New _EDT()
        Me.iīi = New _LST()
        Me.iíî = New _BTN()
        Me.ïĩî = New _BTN()
        Me.îĭī = New _LBL()
        Me.ĩĩí = New _LBL()
        Me.īĭī = New _LBL()
        Me.ĭíĩ = New _LBL()
        Me.ìĩï = New _LBL()
        Me.ĭĩi = New _LBL()
        Me.ìīĩ = New _LBL()
        Me.îĩí = New _LBL()
        Me.iïī = New _LBL()
        Me.îìì = New _LBL()
        Me.ĭĩï = New _LBL()
        CType(Me.ïíĭ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iíî, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ïĩî, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ïíĭ
        '
        Me.ïíĭ._Pic = "yes"
        Me.ïíĭ.Align = Global.Calleza._ALI.C
        Me.ïíĭ.CT = "OK"
        Me.ïíĭ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ïíĭ.Location = New System.Drawing.Point(0, 250)
        Me.ïíĭ.LYO = "X=1;Y=11;L=3"
        Me.ïíĭ.Name = "ïíĭ"
        Me.ïíĭ.Size = New System.Drawing.Size(200, 30)
        Me.ïíĭ.ST = "OK"
        Me.ïíĭ.SZ = New System.Drawing.Size(200, 30)
        Me.ïíĭ.TabIndex = 0
        Me.ïíĭ.TabStop = False
        Me.ïíĭ.Tag = ""
        '
        'ïíī
        '
        Me.ïíī.BackColor = System.Drawing.Color.White
        Me.ïíī.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ïíī.CT = ""
        Me.ïíī.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.ïíī.ForeColor = System.Drawing.Color.Black
        Me.ïíī.Linecount = 1
        Me.ïíī.Location = New System.Drawing.Point(50, 170)
        Me.ïíī.LYO = "X=2;Y=8;L=2"
        Me.ïíī.Name = "ïíī"
        Me.ïíī.OPS = ""
        Me.ïíī.Size = New System.Drawing.Size(150, 21)
        Me.ïíī.ST = "LI_EDT_Mail"
        Me.ïíī.SZ = New System.Drawing.Size(150, 20)
        Me.ïíī.TabIndex = 0
        Me.ïíī.Tag = ""
        '
        'iīi
        '
        Me.iīi.BackColor = System.Drawing.Color.White
        Me.iīi.CT = "Overview"
        Me.iīi.ForeColor = System.Drawing.Color.Black
        Me.iīi.Has_Header = False
        Me.iīi.Leftalign = False
        Me.iīi.Linecount = 12
        Me.iīi.Location = New System.Drawing.Point(0, 150)
        Me.iīi.LYO = "X=1;Y=7;L=3"
        Me.iīi.Name = "iīi"
        Me.iīi.OPS = ""
        Me.iīi.Size = New System.Drawing.Size(200, 20)
        Me.iīi.ST = "LI_LST_Overview"
        Me.iīi.SZ = New System.Drawing.Size(400, 20)
        Me.iīi.TabIndex = 0
        Me.iīi.Tag = ""
        '
        'iíî
        '
        Me.iíî._Pic = "play"
        Me.iíî.Align = Global.Calleza._ALI.C
        Me.iíî.CT = "Enable"
        Me.iíî.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.iíî.Location = New System.Drawing.Point(0, 190)
        Me.iíî.LYO = "X=1;Y=9;L=3"
        Me.iíî.Name = "iíî"
        Me.iíî.Size = New System.Drawing.Size(200, 30)
        Me.iíî.ST = "LI_BTN_Enable"
        Me.iíî.SZ = New System.Drawing.Size(200, 30)
        Me.iíî.TabIndex = 0
        Me.iíî.TabStop = False
        Me.iíî.Tag = ""
        '
        'ïĩî
        '
        Me.ïĩî._Pic = "pause"
        Me.ïĩî.Align = Global.Calleza._ALI.C
        Me.ïĩî.CT = "Disable"
        Me.ïĩî.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ïĩî.Location = New System.Drawing.Point(0, 220)
        Me.ïĩî.LYO = "X=1;Y=10;L=3"
        Me.ïĩî.Name = "ïĩî"
        Me.ïĩî.Size = New System.Drawing.Size(200, 30)
        Me.ïĩî.ST = "LI_BTN_Disable"
        Me.ïĩî.SZ = New System.Drawing.Size(200, 30)
        Me.ïĩî.TabIndex = 0
        Me.ïĩî.TabStop = False
        Me.ïĩî.Tag = ""
        '
        'îĭī
        '
        Me.îĭī.CT = ""
        Me.îĭī.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.îĭī.ForeColor = System.Drawing.Color.Black
        Me.îĭī.Location = New System.Drawing.Point(0, 0)
        Me.îĭī.LYO = "X=1;Y=1;L=2;Scale=1.5"
        Me.îĭī.Name = "îĭī"
        Me.îĭī.Size = New System.Drawing.Size(100, 30)
        Me.îĭī.ST = "LI_LBL_ID"
        Me.îĭī.SZ = New System.Drawing.Size(100, 20)
        Me.îĭī.TabIndex = 0
        Me.îĭī.Tag = ""
        Me.îĭī.Text = "ID dieses Computers:"
        Me.îĭī.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ĩĩí
        '
        Me.ĩĩí.BackColor = System.Drawing.Color.White
        Me.ĩĩí.CT = ""
        Me.ĩĩí.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĩĩí.ForeColor = System.Drawing.Color.Black
        Me.ĩĩí.Location = New System.Drawing.Point(0, 170)
        Me.ĩĩí.LYO = "X=1;Y=8"
        Me.ĩĩí.Name = "ĩĩí"
        Me.ĩĩí.Size = New System.Drawing.Size(50, 20)
        Me.ĩĩí.ST = "LI_EDT_Mail"
        Me.ĩĩí.SZ = New System.Drawing.Size(50, 20)
        Me.ĩĩí.TabIndex = 2
        Me.ĩĩí.Tag = ""
        Me.ĩĩí.Text = "Email:"
        Me.ĩĩí.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'īĭī
        '
        Me.īĭī.CT = ""
        Me.īĭī.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.īĭī.ForeColor = System.Drawing.Color.Black
        Me.īĭī.Location = New System.Drawing.Point(100, 0)
        Me.īĭī.LYO = "X=3;Y=1;Scale=1.5"
        Me.īĭī.Name = "īĭī"
        Me.īĭī.Size = New System.Drawing.Size(100, 30)
        Me.īĭī.ST = ""
        Me.īĭī.SZ = New System.Drawing.Size(100, 20)
        Me.īĭī.TabIndex = 3
        Me.īĭī.Tag = ""
        Me.īĭī.Text = "Computer Identifikationsnummer:"
        '
        'ĭíĩ
        '
        Me.ĭíĩ.CT = ""
        Me.ĭíĩ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĭíĩ.ForeColor = System.Drawing.Color.Black
        Me.ĭíĩ.Location = New System.Drawing.Point(100, 60)
        Me.ĭíĩ.LYO = "X=3;Y=3;Scale=1.5"
        Me.ĭíĩ.Name = "ĭíĩ"
        Me.ĭíĩ.Size = New System.Drawing.Size(100, 30)
        Me.ĭíĩ.ST = ""
        Me.ĭíĩ.SZ = New System.Drawing.Size(100, 20)
        Me.ĭíĩ.TabIndex = 4
        Me.ĭíĩ.Tag = ""
        Me.ĭíĩ.Text = "Lizenz auf diesem Computer:"
        '
        'ìĩï
        '
        Me.ìĩï.CT = ""
        Me.ìĩï.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ìĩï.ForeColor = System.Drawing.Color.Black
        Me.ìĩï.Location = New System.Drawing.Point(100, 90)
        Me.ìĩï.LYO = "X=3;Y=4;Scale=1.5"
        Me.ìĩï.Name = "ìĩï"
        Me.ìĩï.Size = New System.Drawing.Size(100, 30)
        Me.ìĩï.ST = ""
        Me.ìĩï.SZ = New System.Drawing.Size(100, 20)
        Me.ìĩï.TabIndex = 5
        Me.ìĩï.Tag = ""
        Me.ìĩï.Text = "Genutzte Lizenzen:"
        '
        'ĭĩi
        '
        Me.ĭĩi.CT = ""
        Me.ĭĩi.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĭĩi.ForeColor = System.Drawing.Color.Black
        Me.ĭĩi.Location = New System.Drawing.Point(0, 60)
        Me.ĭĩi.LYO = "X=1;Y=3;L=2;Scale=1.5"
        Me.ĭĩi.Name = "ĭĩi"
        Me.ĭĩi.Size = New System.Drawing.Size(100, 30)
        Me.ĭĩi.ST = "LI_LBL_Status"
        Me.ĭĩi.SZ = New System.Drawing.Size(100, 20)
        Me.ĭĩi.TabIndex = 6
        Me.ĭĩi.Tag = ""
        Me.ĭĩi.Text = "Lizenz auf diesem Computer:"
        Me.ĭĩi.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ìīĩ
        '
        Me.ìīĩ.CT = ""
        Me.ìīĩ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ìīĩ.ForeColor = System.Drawing.Color.Black
        Me.ìīĩ.Location = New System.Drawing.Point(0, 90)
        Me.ìīĩ.LYO = "X=1;Y=4;L=2;Scale=1.5"
        Me.ìīĩ.Name = "ìīĩ"
        Me.ìīĩ.Size = New System.Drawing.Size(100, 30)
        Me.ìīĩ.ST = "LI_LBL_Users"
        Me.ìīĩ.SZ = New System.Drawing.Size(100, 20)
        Me.ìīĩ.TabIndex = 7
        Me.ìīĩ.Tag = ""
        Me.ìīĩ.Text = "Aktuell genutzte Lizenzen:"
        Me.ìīĩ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'îĩí
        '
        Me.îĩí.CT = ""
        Me.îĩí.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.îĩí.ForeColor = System.Drawing.Color.Black
        Me.îĩí.Location = New System.Drawing.Point(100, 30)
        Me.îĩí.LYO = "X=3;Y=2;Scale=1.5"
        Me.îĩí.Name = "îĩí"
        Me.îĩí.Size = New System.Drawing.Size(100, 30)
        Me.îĩí.ST = ""
        Me.îĩí.SZ = New System.Drawing.Size(100, 20)
        Me.îĩí.TabIndex = 10
        Me.îĩí.Tag = ""
        Me.îĩí.Text = "Computer Identifikationsnummer:"
        '
        'iïī
        '
        Me.iïī.CT = ""
        Me.iïī.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.iïī.ForeColor = System.Drawing.Color.Black
        Me.iïī.Location = New System.Drawing.Point(0, 30)
        Me.iïī.LYO = "X=1;Y=2;L=2;Scale=1.5"
        Me.iïī.Name = "iïī"
        Me.iïī.Size = New System.Drawing.Size(100, 30)
        Me.iïī.ST = "LI_LBL_Name"
        Me.iïī.SZ = New System.Drawing.Size(100, 20)
        Me.iïī.TabIndex = 9
        Me.iïī.Tag = ""
        Me.iïī.Text = "Name dieses Computers:"
        Me.iïī.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'îìì
        '
        Me.îìì.CT = ""
        Me.îìì.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.îìì.ForeColor = System.Drawing.Color.Black
        Me.îìì.Location = New System.Drawing.Point(0, 120)
        Me.îìì.LYO = "X=1;Y=5;L=2;Scale=1.5"
        Me.îìì.Name = "îìì"
        Me.îìì.Size = New System.Drawing.Size(100, 30)
        Me.îìì.ST = "LI_LBL_Updates"
        Me.îìì.SZ = New System.Drawing.Size(100, 20)
        Me.îìì.TabIndex = 12
        Me.îìì.Tag = ""
        Me.îìì.Text = "Kostenlose Updates bis:"
        Me.îìì.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ĭĩï
        '
        Me.ĭĩï.CT = ""
        Me.ĭĩï.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĭĩï.ForeColor = System.Drawing.Color.Black
        Me.ĭĩï.Location = New System.Drawing.Point(100, 120)
        Me.ĭĩï.LYO = "X=3;Y=5;Scale=1.5"
        Me.ĭĩï.Name = "ĭĩï"
        Me.ĭĩï.Size = New System.Drawing.Size(100, 30)
        Me.ĭĩï.ST = ""
        Me.ĭĩï.SZ = New System.Drawing.Size(100, 20)
        Me.ĭĩï.TabIndex = 11
        Me.ĭĩï.Tag = ""
        Me.ĭĩï.Text = "Genutzte Lizenzen:"
        '
        'íiĭ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.îìì)
        Me.Controls.Add(Me.ĭĩï)
        Me.Controls.Add(Me.îĩí)
        Me.Controls.Add(Me.iïī)
        Me.Controls.Add(Me.ĩĩí)
        Me.Controls.Add(Me.ïíī)
        Me.Controls.Add(Me.ìīĩ)
        Me.Controls.Add(Me.ĭĩi)
        Me.Controls.Add(Me.ìĩï)
        Me.Controls.Add(Me.ĭíĩ)
        Me.Controls.Add(Me.īĭī)
        Me.Controls.Add(Me.îĭī)
        Me.Controls.Add(Me.ïĩî)
        Me.Controls.Add(Me.iíî)
        Me.Controls.Add(Me.iīi)
        Me.Controls.Add(Me.ïíĭ)
        Me.Name = "íiĭ"
        Me.ST = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.ïíĭ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iíî, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ïĩî, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
