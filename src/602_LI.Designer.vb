Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ĩīĩ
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
        Me.ĩìì = New Calleza._BTN()
        Me.íïí = New Calleza._EDT()
        Me.iîî = New Calleza._LST()
        Me.ĭïĭ = New Calleza._BTN()
        Me.îïì = New Calleza._BTN()
        Me.ïìì = New Calleza._LBL()
        Me.ïiī = New Calleza._LBL()
        Me.íīĩ = New Calleza._LBL()
        Me.īìĭ = New Calleza._LBL()
        Me.íĩí = New Calleza._LBL()
        Me.íîĭ = New Calleza._LBL()
        Me.ììĭ = New Calleza._LBL()
        Me.ìïî = New Calleza._LBL()
        Me.îîï = New Calleza._LBL()
        Me.ìĭĩ = New Calleza._LBL()
        Me.ïīĭ = New Calleza._LBL()
        CType(Me.ĩìì, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ĭïĭ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.îïì, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ĩìì
        '
        Me.ĩìì._Pic = "yes"
        Me.ĩìì.Align = Calleza._ALI.C
        Me.ĩìì.CT = "OK"
        Me.ĩìì.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĩìì.Location = New System.Drawing.Point(0, 250)
        Me.ĩìì.LYO = "X=1;Y=11;L=3"
        Me.ĩìì.Name = "ĩìì"
        Me.ĩìì.Size = New System.Drawing.Size(200, 30)
        Me.ĩìì.ST = "OK"
        Me.ĩìì.SZ = New System.Drawing.Size(200, 30)
        Me.ĩìì.TabIndex = 0
        Me.ĩìì.TabStop = False
        Me.ĩìì.Tag = ""
        '
        'íïí
        '
        Me.íïí.BackColor = System.Drawing.Color.White
        Me.íïí.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.íïí.CT = ""
        Me.íïí.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.íïí.ForeColor = System.Drawing.Color.Black
        Me.íïí.Linecount = 1
        Me.íïí.Location = New System.Drawing.Point(50, 170)
        Me.íïí.LYO = "X=2;Y=8;L=2"
        Me.íïí.Name = "íïí"
        Me.íïí.OPS = ""
        Me.íïí.Size = New System.Drawing.Size(150, 21)
        Me.íïí.ST = "LI_EDT_Mail"
        Me.íïí.SZ = New System.Drawing.Size(150, 20)
        Me.íïí.TabIndex = 0
        Me.íïí.Tag = ""
        '
        'iîî
        '
        Me.iîî.BackColor = System.Drawing.Color.White
        Me.iîî.CT = "Overview"
        Me.iîî.ForeColor = System.Drawing.Color.Black
        Me.iîî.Has_Header = False
        Me.iîî.Leftalign = False
        Me.iîî.Linecount = 12
        Me.iîî.Location = New System.Drawing.Point(0, 150)
        Me.iîî.LYO = "X=1;Y=7;L=3"
        Me.iîî.Name = "iîî"
        Me.iîî.OPS = ""
        Me.iîî.Size = New System.Drawing.Size(200, 20)
        Me.iîî.ST = "LI_LST_Overview"
        Me.iîî.SZ = New System.Drawing.Size(400, 20)
        Me.iîî.TabIndex = 0
        Me.iîî.Tag = ""
        '
        'ĭïĭ
        '
        Me.ĭïĭ._Pic = "play"
        Me.ĭïĭ.Align = Calleza._ALI.C
        Me.ĭïĭ.CT = "Enable"
        Me.ĭïĭ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ĭïĭ.Location = New System.Drawing.Point(0, 190)
        Me.ĭïĭ.LYO = "X=1;Y=9;L=3"
        Me.ĭïĭ.Name = "ĭïĭ"
        Me.ĭïĭ.Size = New System.Drawing.Size(200, 30)
        Me.ĭïĭ.ST = "LI_BTN_Enable"
        Me.ĭïĭ.SZ = New System.Drawing.Size(200, 30)
        Me.ĭïĭ.TabIndex = 0
        Me.ĭïĭ.TabStop = False
        Me.ĭïĭ.Tag = ""
        '
        'îïì
        '
        Me.îïì._Pic = "pause"
        Me.îïì.Align = Calleza._ALI.C
        Me.îïì.CT = "Disable"
        Me.îïì.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.îïì.Location = New System.Drawing.Point(0, 220)
        Me.îïì.LYO = "X=1;Y=10;L=3"
        Me.îïì.Name = "îïì"
        Me.îïì.Size = New System.Drawing.Size(200, 30)
        Me.îïì.ST = "LI_BTN_Disable"
        Me.îïì.SZ = New System.Drawing.Size(200, 30)
        Me.îïì.TabIndex = 0
        Me.îïì.TabStop = False
        Me.îïì.Tag = ""
        '
        'ïìì
        '
        Me.ïìì.CT = ""
        Me.ïìì.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ïìì.ForeColor = System.Drawing.Color.Black
        Me.ïìì.Location = New System.Drawing.Point(0, 0)
        Me.ïìì.LYO = "X=1;Y=1;L=2;Scale=1.5"
        Me.ïìì.Name = "ïìì"
        Me.ïìì.Size = New System.Drawing.Size(100, 30)
        Me.ïìì.ST = "LI_LBL_ID"
        Me.ïìì.SZ = New System.Drawing.Size(100, 20)
        Me.ïìì.TabIndex = 0
        Me.ïìì.Tag = ""
        Me.ïìì.Text = "ID dieses Computers:"
        Me.ïìì.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ïiī
        '
        Me.ïiī.BackColor = System.Drawing.Color.White
        Me.ïiī.CT = ""
        Me.ïiī.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ïiī.ForeColor = System.Drawing.Color.Black
        Me.ïiī.Location = New System.Drawing.Point(0, 170)
        Me.ïiī.LYO = "X=1;Y=8"
        Me.ïiī.Name = "ïiī"
        Me.ïiī.Size = New System.Drawing.Size(50, 20)
        Me.ïiī.ST = "LI_EDT_Mail"
        Me.ïiī.SZ = New System.Drawing.Size(50, 20)
        Me.ïiī.TabIndex = 2
        Me.ïiī.Tag = ""
        Me.ïiī.Text = "Email:"
        Me.ïiī.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'íīĩ
        '
        Me.íīĩ.CT = ""
        Me.íīĩ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.íīĩ.ForeColor = System.Drawing.Color.Black
        Me.íīĩ.Location = New System.Drawing.Point(100, 0)
        Me.íīĩ.LYO = "X=3;Y=1;Scale=1.5"
        Me.íīĩ.Name = "íīĩ"
        Me.íīĩ.Size = New System.Drawing.Size(100, 30)
        Me.íīĩ.ST = ""
        Me.íīĩ.SZ = New System.Drawing.Size(100, 20)
        Me.íīĩ.TabIndex = 3
        Me.íīĩ.Tag = ""
        Me.íīĩ.Text = "Computer Identifikationsnummer:"
        '
        'īìĭ
        '
        Me.īìĭ.CT = ""
        Me.īìĭ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.īìĭ.ForeColor = System.Drawing.Color.Black
        Me.īìĭ.Location = New System.Drawing.Point(100, 60)
        Me.īìĭ.LYO = "X=3;Y=3;Scale=1.5"
        Me.īìĭ.Name = "īìĭ"
        Me.īìĭ.Size = New System.Drawing.Size(100, 30)
        Me.īìĭ.ST = ""
        Me.īìĭ.SZ = New System.Drawing.Size(100, 20)
        Me.īìĭ.TabIndex = 4
        Me.īìĭ.Tag = ""
        Me.īìĭ.Text = "Lizenz auf diesem Computer:"
        '
        'íĩí
        '
        Me.íĩí.CT = ""
        Me.íĩí.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.íĩí.ForeColor = System.Drawing.Color.Black
        Me.íĩí.Location = New System.Drawing.Point(100, 90)
        Me.íĩí.LYO = "X=3;Y=4;Scale=1.5"
        Me.íĩí.Name = "íĩí"
        Me.íĩí.Size = New System.Drawing.Size(100, 30)
        Me.íĩí.ST = ""
        Me.íĩí.SZ = New System.Drawing.Size(100, 20)
        Me.íĩí.TabIndex = 5
        Me.íĩí.Tag = ""
        Me.íĩí.Text = "Genutzte Lizenzen:"
        '
        'íîĭ
        '
        Me.íîĭ.CT = ""
        Me.íîĭ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.íîĭ.ForeColor = System.Drawing.Color.Black
        Me.íîĭ.Location = New System.Drawing.Point(0, 60)
        Me.íîĭ.LYO = "X=1;Y=3;L=2;Scale=1.5"
        Me.íîĭ.Name = "íîĭ"
        Me.íîĭ.Size = New System.Drawing.Size(100, 30)
        Me.íîĭ.ST = "LI_LBL_Status"
        Me.íîĭ.SZ = New System.Drawing.Size(100, 20)
        Me.íîĭ.TabIndex = 6
        Me.íîĭ.Tag = ""
        Me.íîĭ.Text = "Lizenz auf diesem Computer:"
        Me.íîĭ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ììĭ
        '
        Me.ììĭ.CT = ""
        Me.ììĭ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ììĭ.ForeColor = System.Drawing.Color.Black
        Me.ììĭ.Location = New System.Drawing.Point(0, 90)
        Me.ììĭ.LYO = "X=1;Y=4;L=2;Scale=1.5"
        Me.ììĭ.Name = "ììĭ"
        Me.ììĭ.Size = New System.Drawing.Size(100, 30)
        Me.ììĭ.ST = "LI_LBL_Users"
        Me.ììĭ.SZ = New System.Drawing.Size(100, 20)
        Me.ììĭ.TabIndex = 7
        Me.ììĭ.Tag = ""
        Me.ììĭ.Text = "Aktuell genutzte Lizenzen:"
        Me.ììĭ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ìïî
        '
        Me.ìïî.CT = ""
        Me.ìïî.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ìïî.ForeColor = System.Drawing.Color.Black
        Me.ìïî.Location = New System.Drawing.Point(100, 30)
        Me.ìïî.LYO = "X=3;Y=2;Scale=1.5"
        Me.ìïî.Name = "ìïî"
        Me.ìïî.Size = New System.Drawing.Size(100, 30)
        Me.ìïî.ST = ""
        Me.ìïî.SZ = New System.Drawing.Size(100, 20)
        Me.ìïî.TabIndex = 10
        Me.ìïî.Tag = ""
        Me.ìïî.Text = "Computer Identifikationsnummer:"
        '
        'îîï
        '
        Me.îîï.CT = ""
        Me.îîï.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.îîï.ForeColor = System.Drawing.Color.Black
        Me.îîï.Location = New System.Drawing.Point(0, 30)
        Me.îîï.LYO = "X=1;Y=2;L=2;Scale=1.5"
        Me.îîï.Name = "îîï"
        Me.îîï.Size = New System.Drawing.Size(100, 30)
        Me.îîï.ST = "LI_LBL_Name"
        Me.îîï.SZ = New System.Drawing.Size(100, 20)
        Me.îîï.TabIndex = 9
        Me.îîï.Tag = ""
        Me.îîï.Text = "Name dieses Computers:"
        Me.îîï.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ìĭĩ
        '
        Me.ìĭĩ.CT = ""
        Me.ìĭĩ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ìĭĩ.ForeColor = System.Drawing.Color.Black
        Me.ìĭĩ.Location = New System.Drawing.Point(0, 120)
        Me.ìĭĩ.LYO = "X=1;Y=5;L=2;Scale=1.5"
        Me.ìĭĩ.Name = "ìĭĩ"
        Me.ìĭĩ.Size = New System.Drawing.Size(100, 30)
        Me.ìĭĩ.ST = "LI_LBL_Updates"
        Me.ìĭĩ.SZ = New System.Drawing.Size(100, 20)
        Me.ìĭĩ.TabIndex = 12
        Me.ìĭĩ.Tag = ""
        Me.ìĭĩ.Text = "Kostenlose Updates bis:"
        Me.ìĭĩ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ïīĭ
        '
        Me.ïīĭ.CT = ""
        Me.ïīĭ.Font = New System.Drawing.Font("Segoe UI", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ïīĭ.ForeColor = System.Drawing.Color.Black
        Me.ïīĭ.Location = New System.Drawing.Point(100, 120)
        Me.ïīĭ.LYO = "X=3;Y=5;Scale=1.5"
        Me.ïīĭ.Name = "ïīĭ"
        Me.ïīĭ.Size = New System.Drawing.Size(100, 30)
        Me.ïīĭ.ST = ""
        Me.ïīĭ.SZ = New System.Drawing.Size(100, 20)
        Me.ïīĭ.TabIndex = 11
        Me.ïīĭ.Tag = ""
        Me.ïīĭ.Text = "Genutzte Lizenzen:"
        '
        'ĩīĩ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 280)
        Me.Controls.Add(Me.ìĭĩ)
        Me.Controls.Add(Me.ïīĭ)
        Me.Controls.Add(Me.ìïî)
        Me.Controls.Add(Me.îîï)
        Me.Controls.Add(Me.ïiī)
        Me.Controls.Add(Me.íïí)
        Me.Controls.Add(Me.ììĭ)
        Me.Controls.Add(Me.íîĭ)
        Me.Controls.Add(Me.íĩí)
        Me.Controls.Add(Me.īìĭ)
        Me.Controls.Add(Me.íīĩ)
        Me.Controls.Add(Me.ïìì)
        Me.Controls.Add(Me.îïì)
        Me.Controls.Add(Me.ĭïĭ)
        Me.Controls.Add(Me.iîî)
        Me.Controls.Add(Me.ĩìì)
        Me.Name = "ĩīĩ"
        Me.ST = "dlg_LI"
        Me.Text = "dlg_reg"
        Me.TopMost = True
        CType(Me.ĩìì, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ĭïĭ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.îïì, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ĩìì As _BTN
    Friend WithEvents íïí As _EDT
    Friend WithEvents iîî As _LST
    Friend WithEvents ĭïĭ As _BTN
    Friend WithEvents îïì As _BTN
    Friend WithEvents ïìì As _LBL
    Friend WithEvents ïiī As _LBL
    Friend WithEvents íīĩ As _LBL
    Friend WithEvents īìĭ As _LBL
    Friend WithEvents íĩí As _LBL
    Friend WithEvents íîĭ As _LBL
    Friend WithEvents ììĭ As _LBL
    Friend WithEvents ìïî As _LBL
    Friend WithEvents îîï As _LBL
    Friend WithEvents ìĭĩ As _LBL
    Friend WithEvents ïīĭ As _LBL
End Class
End Namespace
