Namespace Calleza
Partial Class ToolEditDialog
    Inherits DialogForm

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TE_B_T_Laser = New Calleza.ImageButton()
        Me.TE_E_Name = New Calleza.EditField()
        Me.TE_V_H_Cut = New Calleza.SteppedNumberBox()
        Me.TE_L_Typ = New Calleza.InfoLabel()
        Me.TE_B_T_Bohrer = New Calleza.ImageButton()
        Me.TE_B_T_Gewinde = New Calleza.ImageButton()
        Me.TE_B_T_Profil = New Calleza.ImageButton()
        Me.TE_B_T_Fase = New Calleza.ImageButton()
        Me.TE_B_T_Gravur = New Calleza.ImageButton()
        Me.TE_B_T_Kegel = New Calleza.ImageButton()
        Me.TE_B_T_Kugel = New Calleza.ImageButton()
        Me.TE_B_T_Radius = New Calleza.ImageButton()
        Me.TE_B_T_Normal = New Calleza.ImageButton()
        Me.TE_V_Number = New Calleza.SteppedNumberBox()
        Me.TE_V_Flutes = New Calleza.SteppedNumberBox()
        Me.TE_V_Diameter = New Calleza.SteppedNumberBox()
        Me.TE_V_Angle = New Calleza.SteppedNumberBox()
        Me.TE_V_R_Edge = New Calleza.SteppedNumberBox()
        Me.TE_V_Offset = New Calleza.SteppedNumberBox()
        Me.TE_V_Tip_Dia = New Calleza.SteppedNumberBox()
        Me.TE_P_Typ = New PictureControl()
        Me.TE_B_OK = New Calleza.ImageButton()
        Me.TE_B_Cool_Mist = New Calleza.ImageButton()
        Me.TE_B_Cool_Flood = New Calleza.ImageButton()
        Me.TE_E_Comment = New Calleza.RichTextControl()
        Me.TE_B_Locked = New Calleza.ImageButton()
        Me.TE_L_PS = New Calleza.EntryList()
        Me.TE_V_Dpp_F = New Calleza.SteppedNumberBox()
        Me.TE_V_Dpp_D = New Calleza.SteppedNumberBox()
        Me.TE_V_Dpp = New Calleza.SteppedNumberBox()
        Me.TE_V_Plunge_Angle = New Calleza.SteppedNumberBox()
        Me.TE_V_F = New Calleza.SteppedNumberBox()
        Me.TE_V_F_F = New Calleza.SteppedNumberBox()
        Me.TE_V_Fz = New Calleza.SteppedNumberBox()
        Me.TE_V_FZ_F = New Calleza.SteppedNumberBox()
        Me.TE_V_Rpm = New Calleza.SteppedNumberBox()
        Me.TE_SDR_Vc_F = New Calleza.SteppedNumberBox()
        Me.TE_V_Fz_D = New Calleza.SteppedNumberBox()
        Me.TE_V_Stepover = New Calleza.SteppedNumberBox()
        Me.TE_SDR_Vc_D = New Calleza.SteppedNumberBox()
        Me.TE_V_Rpm_F = New Calleza.SteppedNumberBox()
        Me.TE_V_Rpm_D = New Calleza.SteppedNumberBox()
        Me.TE_SDR_Vc = New Calleza.SteppedNumberBox()
        Me.TE_SDR_SD_D = New Calleza.SteppedNumberBox()
        Me.TE_SDR_SD_F = New Calleza.SteppedNumberBox()
        Me.TE_L_Default = New Calleza.InfoLabel()
        Me.TE_L_Finishing = New Calleza.InfoLabel()
        Me.TE_L_Drilling = New Calleza.InfoLabel()
        Me.TE_SDR_SD = New Calleza.SteppedNumberBox()
        Me.TE_V_Step_Height = New Calleza.SteppedNumberBox()
        Me.TE_V_T_Stepover = New Calleza.SteppedNumberBox()
        Me.TE_V_T_Width = New Calleza.SteppedNumberBox()
        Me.TE_V_T_Osc = New Calleza.SteppedNumberBox()
        Me.TE_P_Preview = New PictureControl()
        Me.TE_V_Pitch = New Calleza.SteppedNumberBox()
        Me.TE_V_IT_D1 = New Calleza.SteppedNumberBox()
        Me.TE_V_OT_D1 = New Calleza.SteppedNumberBox()
        Me.TE_V_IT_D2 = New Calleza.SteppedNumberBox()
        Me.TE_V_OT_D2 = New Calleza.SteppedNumberBox()
        Me.TE_G_BL = New PanelControl()
        Me.TE_B_T_T_Slot = New Calleza.ImageButton()
        Me.TE_LBL_Number = New Calleza.InfoLabel()
        Me.TE_G_SD = New PanelControl()
        Me.TE_L_Z_Wiggle = New Calleza.InfoLabel()
        Me.TE_L_Pierce_Time = New Calleza.InfoLabel()
        Me.TE_V_Z_Wiggle = New Calleza.SteppedNumberBox()
        Me.TE_V_Pierce_Time = New Calleza.SteppedNumberBox()
        Me.TE_L_Lead_In = New Calleza.InfoLabel()
        Me.TE_V_Lead_In = New Calleza.SteppedNumberBox()
        Me.TE_C_Round_Tabs = New Calleza.ImageCheckBox()
        Me.TE_L_TH_Starts = New Calleza.InfoLabel()
        Me.TE_V_TH_Starts = New Calleza.SteppedNumberBox()
        Me.TE_L_TH_Finish = New Calleza.InfoLabel()
        Me.TE_V_TH_Finish = New Calleza.SteppedNumberBox()
        Me.TE_V_Peck = New Calleza.SteppedNumberBox()
        Me.TE_L_Peck = New Calleza.InfoLabel()
        Me.TE_L_IT_D2 = New Calleza.InfoLabel()
        Me.TE_L_OT_D1 = New Calleza.InfoLabel()
        Me.TE_L_IT_D1 = New Calleza.InfoLabel()
        Me.TE_L_OT_D2 = New Calleza.InfoLabel()
        Me.TE_L_Pitch = New Calleza.InfoLabel()
        Me.TE_L_Step_Height = New Calleza.InfoLabel()
        Me.TE_L_T_Osc = New Calleza.InfoLabel()
        Me.TE_L_T_Width = New Calleza.InfoLabel()
        Me.TE_L_T_Stepover = New Calleza.InfoLabel()
        Me.TE_L_Stepover = New Calleza.InfoLabel()
        Me.TE_L_SDR_SD = New Calleza.InfoLabel()
        Me.TE_L_SDR_Vc = New Calleza.InfoLabel()
        Me.TE_L_Rpm = New Calleza.InfoLabel()
        Me.TE_L_Fz = New Calleza.InfoLabel()
        Me.TE_L_F = New Calleza.InfoLabel()
        Me.TE_L_Plunge_Angle = New Calleza.InfoLabel()
        Me.TE_L_Dpp = New Calleza.InfoLabel()
        Me.TE_L_Center_Dia = New Calleza.InfoLabel()
        Me.TE_V_Center_Dia = New Calleza.SteppedNumberBox()
        Me.TE_G_BR = New PanelControl()
        Me.TE_B_T_Obenunten = New Calleza.ImageButton()
        Me.TE_G_M = New PanelControl()
        Me.TE_C_TDD = New Calleza.ImageCheckBox()
        Me.TE_C_TDT = New Calleza.ImageCheckBox()
        Me.TE_L_TDH = New Calleza.InfoLabel()
        Me.TE_V_TDH = New Calleza.SteppedNumberBox()
        Me.TE_L_Z_Shift = New Calleza.InfoLabel()
        Me.TE_V_Z_Shift = New Calleza.SteppedNumberBox()
        Me.TE_L_LOC = New Calleza.InfoLabel()
        Me.TE_V_LOC = New Calleza.SteppedNumberBox()
        Me.TE_L_Flutes = New Calleza.InfoLabel()
        Me.TE_L_Diameter = New Calleza.InfoLabel()
        Me.TE_L_Tip_Dia = New Calleza.InfoLabel()
        Me.TE_L_H_Cut = New Calleza.InfoLabel()
        Me.TE_L_Offset = New Calleza.InfoLabel()
        Me.TE_L_R_Edge = New Calleza.InfoLabel()
        Me.TE_L_Angle = New Calleza.InfoLabel()
        Me.TE_G_LU = New PanelControl()
        Me.TE_L_Name = New Calleza.InfoLabel()
        CType(Me.TE_B_T_Laser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Bohrer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Gewinde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Profil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Fase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Gravur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Kegel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Kugel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_T_Normal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_P_Typ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_Cool_Mist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_Cool_Flood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_B_Locked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TE_P_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TE_G_BL.SuspendLayout()
        CType(Me.TE_B_T_T_Slot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TE_G_SD.SuspendLayout()
        Me.TE_G_BR.SuspendLayout()
        CType(Me.TE_B_T_Obenunten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TE_G_M.SuspendLayout()
        Me.TE_G_LU.SuspendLayout()
        Me.SuspendLayout()
        '
        'TE_B_T_Laser
        '
        Me.TE_B_T_Laser.PicSpec = "Fräser_Laser"
        Me.TE_B_T_Laser.Align = Calleza.Alignment.C
        Me.TE_B_T_Laser.ConfigText = "Laser"
        Me.TE_B_T_Laser.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Laser.Location = New System.Drawing.Point(0, 400)
        Me.TE_B_T_Laser.LayoutKey = "X=1;Y=6;NO_TEXT"
        Me.TE_B_T_Laser.Name = "TE_B_T_Laser"
        Me.TE_B_T_Laser.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Laser.SourceText = "TT_Laser"
        Me.TE_B_T_Laser.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Laser.TabIndex = 0
        Me.TE_B_T_Laser.TabStop = False
        Me.TE_B_T_Laser.Tag = ""
        '
        'TE_E_Name
        '
        Me.TE_E_Name.BackColor = System.Drawing.Color.White
        Me.TE_E_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TE_E_Name.ConfigText = "Name"
        Me.TE_E_Name.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_E_Name.ForeColor = System.Drawing.Color.Black
        Me.TE_E_Name.Linecount = 1
        Me.TE_E_Name.Location = New System.Drawing.Point(128, -2)
        Me.TE_E_Name.LayoutKey = ""
        Me.TE_E_Name.Name = "TE_E_Name"
        Me.TE_E_Name.Options = ""
        Me.TE_E_Name.Size = New System.Drawing.Size(200, 21)
        Me.TE_E_Name.SourceText = "TP_Name"
        Me.TE_E_Name.NominalSize = New System.Drawing.Size(200, 20)
        Me.TE_E_Name.TabIndex = 2001
        Me.TE_E_Name.Tag = ""
        Me.TE_E_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TE_V_H_Cut
        '
        Me.TE_V_H_Cut.Auto = False
        Me.TE_V_H_Cut.BackColor = System.Drawing.Color.White
        Me.TE_V_H_Cut.ConfigText = "H_Cut"
        Me.TE_V_H_Cut.Custom_Format = ""
        Me.TE_V_H_Cut.DefaultValue = 1.0R
        Me.TE_V_H_Cut.Inc = -1.0R
        Me.TE_V_H_Cut.Location = New System.Drawing.Point(100, 380)
        Me.TE_V_H_Cut.LayoutKey = "X=2;Y=7"
        Me.TE_V_H_Cut.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_H_Cut.Max = 1000.0R
        Me.TE_V_H_Cut.Min = 0.0R
        Me.TE_V_H_Cut.Name = "TE_V_H_Cut"
        Me.TE_V_H_Cut.Options = ""
        Me.TE_V_H_Cut.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_H_Cut.SourceText = "TP_H_Cut"
        Me.TE_V_H_Cut.Stellen = -1
        Me.TE_V_H_Cut.Steps = False
        Me.TE_V_H_Cut.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_H_Cut.TabIndex = 2005
        Me.TE_V_H_Cut.Tag = ""
        Me.TE_V_H_Cut.Unit = Calleza.Unit2.Length
        '
        'TE_L_Typ
        '
        Me.TE_L_Typ.ConfigText = ""
        Me.TE_L_Typ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Typ.ForeColor = System.Drawing.Color.SteelBlue
        Me.TE_L_Typ.Location = New System.Drawing.Point(0, 0)
        Me.TE_L_Typ.LayoutKey = "X=1;Y=1;L=2"
        Me.TE_L_Typ.Name = "TE_L_Typ"
        Me.TE_L_Typ.Size = New System.Drawing.Size(184, 20)
        Me.TE_L_Typ.SourceText = ""
        Me.TE_L_Typ.NominalSize = New System.Drawing.Size(184, 20)
        Me.TE_L_Typ.TabIndex = 0
        Me.TE_L_Typ.Tag = ""
        Me.TE_L_Typ.Text = "Typ"
        Me.TE_L_Typ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TE_B_T_Bohrer
        '
        Me.TE_B_T_Bohrer.PicSpec = "Fräser_Bohrer"
        Me.TE_B_T_Bohrer.Align = Calleza.Alignment.C
        Me.TE_B_T_Bohrer.ConfigText = "Bohrer"
        Me.TE_B_T_Bohrer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Bohrer.Location = New System.Drawing.Point(0, 0)
        Me.TE_B_T_Bohrer.LayoutKey = "X=1;Y=1;NO_TEXT"
        Me.TE_B_T_Bohrer.Name = "TE_B_T_Bohrer"
        Me.TE_B_T_Bohrer.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Bohrer.SourceText = "TT_Bohrer"
        Me.TE_B_T_Bohrer.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Bohrer.TabIndex = 0
        Me.TE_B_T_Bohrer.TabStop = False
        Me.TE_B_T_Bohrer.Tag = ""
        '
        'TE_B_T_Gewinde
        '
        Me.TE_B_T_Gewinde.PicSpec = "Fräser_Gewinde"
        Me.TE_B_T_Gewinde.Align = Calleza.Alignment.C
        Me.TE_B_T_Gewinde.ConfigText = "Gewinde"
        Me.TE_B_T_Gewinde.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Gewinde.Location = New System.Drawing.Point(0, 80)
        Me.TE_B_T_Gewinde.LayoutKey = "X=1;Y=2;NO_TEXT"
        Me.TE_B_T_Gewinde.Name = "TE_B_T_Gewinde"
        Me.TE_B_T_Gewinde.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Gewinde.SourceText = "TT_Gewinde"
        Me.TE_B_T_Gewinde.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Gewinde.TabIndex = 0
        Me.TE_B_T_Gewinde.TabStop = False
        Me.TE_B_T_Gewinde.Tag = ""
        '
        'TE_B_T_Profil
        '
        Me.TE_B_T_Profil.PicSpec = "Fräser_Profil"
        Me.TE_B_T_Profil.Align = Calleza.Alignment.C
        Me.TE_B_T_Profil.ConfigText = "Profil"
        Me.TE_B_T_Profil.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Profil.Location = New System.Drawing.Point(0, 320)
        Me.TE_B_T_Profil.LayoutKey = "X=1;Y=5;NO_TEXT"
        Me.TE_B_T_Profil.Name = "TE_B_T_Profil"
        Me.TE_B_T_Profil.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Profil.SourceText = "TT_Profil"
        Me.TE_B_T_Profil.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Profil.TabIndex = 0
        Me.TE_B_T_Profil.TabStop = False
        Me.TE_B_T_Profil.Tag = ""
        '
        'TE_B_T_Fase
        '
        Me.TE_B_T_Fase.PicSpec = "Fräser_Fase"
        Me.TE_B_T_Fase.Align = Calleza.Alignment.C
        Me.TE_B_T_Fase.ConfigText = "Fase"
        Me.TE_B_T_Fase.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Fase.Location = New System.Drawing.Point(0, 160)
        Me.TE_B_T_Fase.LayoutKey = "X=1;Y=3;NO_TEXT"
        Me.TE_B_T_Fase.Name = "TE_B_T_Fase"
        Me.TE_B_T_Fase.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Fase.SourceText = "TT_Fase"
        Me.TE_B_T_Fase.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Fase.TabIndex = 0
        Me.TE_B_T_Fase.TabStop = False
        Me.TE_B_T_Fase.Tag = ""
        '
        'TE_B_T_Gravur
        '
        Me.TE_B_T_Gravur.PicSpec = "Fräser_Gravur"
        Me.TE_B_T_Gravur.Align = Calleza.Alignment.C
        Me.TE_B_T_Gravur.ConfigText = "Gravur"
        Me.TE_B_T_Gravur.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Gravur.Location = New System.Drawing.Point(0, 320)
        Me.TE_B_T_Gravur.LayoutKey = "X=1;Y=5;NO_TEXT"
        Me.TE_B_T_Gravur.Name = "TE_B_T_Gravur"
        Me.TE_B_T_Gravur.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Gravur.SourceText = "TT_Gravur"
        Me.TE_B_T_Gravur.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Gravur.TabIndex = 0
        Me.TE_B_T_Gravur.TabStop = False
        Me.TE_B_T_Gravur.Tag = ""
        '
        'TE_B_T_Kegel
        '
        Me.TE_B_T_Kegel.PicSpec = "Fräser_Kegel"
        Me.TE_B_T_Kegel.Align = Calleza.Alignment.C
        Me.TE_B_T_Kegel.ConfigText = "Kegel"
        Me.TE_B_T_Kegel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Kegel.Location = New System.Drawing.Point(0, 240)
        Me.TE_B_T_Kegel.LayoutKey = "X=1;Y=4;NO_TEXT"
        Me.TE_B_T_Kegel.Name = "TE_B_T_Kegel"
        Me.TE_B_T_Kegel.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Kegel.SourceText = "TT_Kegel"
        Me.TE_B_T_Kegel.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Kegel.TabIndex = 0
        Me.TE_B_T_Kegel.TabStop = False
        Me.TE_B_T_Kegel.Tag = ""
        '
        'TE_B_T_Kugel
        '
        Me.TE_B_T_Kugel.PicSpec = "Fräser_Kugel"
        Me.TE_B_T_Kugel.Align = Calleza.Alignment.C
        Me.TE_B_T_Kugel.ConfigText = "Kugel"
        Me.TE_B_T_Kugel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Kugel.Location = New System.Drawing.Point(0, 160)
        Me.TE_B_T_Kugel.LayoutKey = "X=1;Y=3;NO_TEXT"
        Me.TE_B_T_Kugel.Name = "TE_B_T_Kugel"
        Me.TE_B_T_Kugel.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Kugel.SourceText = "TT_Kugel"
        Me.TE_B_T_Kugel.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Kugel.TabIndex = 0
        Me.TE_B_T_Kugel.TabStop = False
        Me.TE_B_T_Kugel.Tag = ""
        '
        'TE_B_T_Radius
        '
        Me.TE_B_T_Radius.PicSpec = "Fräser_Radius"
        Me.TE_B_T_Radius.Align = Calleza.Alignment.C
        Me.TE_B_T_Radius.ConfigText = "Radius"
        Me.TE_B_T_Radius.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Radius.Location = New System.Drawing.Point(0, 80)
        Me.TE_B_T_Radius.LayoutKey = "X=1;Y=2;NO_TEXT"
        Me.TE_B_T_Radius.Name = "TE_B_T_Radius"
        Me.TE_B_T_Radius.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Radius.SourceText = "TT_Radius"
        Me.TE_B_T_Radius.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Radius.TabIndex = 0
        Me.TE_B_T_Radius.TabStop = False
        Me.TE_B_T_Radius.Tag = ""
        '
        'TE_B_T_Normal
        '
        Me.TE_B_T_Normal.PicSpec = "Fräser_Normal"
        Me.TE_B_T_Normal.Align = Calleza.Alignment.C
        Me.TE_B_T_Normal.ConfigText = "Normal"
        Me.TE_B_T_Normal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Normal.Location = New System.Drawing.Point(0, 0)
        Me.TE_B_T_Normal.LayoutKey = "X=1;Y=1;NO_TEXT"
        Me.TE_B_T_Normal.Name = "TE_B_T_Normal"
        Me.TE_B_T_Normal.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Normal.SourceText = "TT_Normal"
        Me.TE_B_T_Normal.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Normal.TabIndex = 0
        Me.TE_B_T_Normal.TabStop = False
        Me.TE_B_T_Normal.Tag = ""
        '
        'TE_V_Number
        '
        Me.TE_V_Number.Auto = False
        Me.TE_V_Number.BackColor = System.Drawing.Color.White
        Me.TE_V_Number.ConfigText = "Number"
        Me.TE_V_Number.Custom_Format = ""
        Me.TE_V_Number.DefaultValue = 1.0R
        Me.TE_V_Number.Inc = -1.0R
        Me.TE_V_Number.Location = New System.Drawing.Point(20, 0)
        Me.TE_V_Number.LayoutKey = "X=2;Y=1"
        Me.TE_V_Number.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Number.Max = 1000000.0R
        Me.TE_V_Number.Min = 1.0R
        Me.TE_V_Number.Name = "TE_V_Number"
        Me.TE_V_Number.Options = ""
        Me.TE_V_Number.Size = New System.Drawing.Size(50, 20)
        Me.TE_V_Number.SourceText = "TP_Number"
        Me.TE_V_Number.Stellen = -1
        Me.TE_V_Number.Steps = False
        Me.TE_V_Number.NominalSize = New System.Drawing.Size(50, 20)
        Me.TE_V_Number.TabIndex = 2000
        Me.TE_V_Number.Tag = ""
        Me.TE_V_Number.Unit = Calleza.Unit2.Int
        '
        'TE_V_Flutes
        '
        Me.TE_V_Flutes.Auto = True
        Me.TE_V_Flutes.BackColor = System.Drawing.Color.White
        Me.TE_V_Flutes.ConfigText = "Flutes"
        Me.TE_V_Flutes.Custom_Format = ""
        Me.TE_V_Flutes.DefaultValue = 1.0R
        Me.TE_V_Flutes.Inc = -1.0R
        Me.TE_V_Flutes.Location = New System.Drawing.Point(99, 504)
        Me.TE_V_Flutes.LayoutKey = "X=2;Y=13"
        Me.TE_V_Flutes.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Flutes.Max = 1000.0R
        Me.TE_V_Flutes.Min = 1.0R
        Me.TE_V_Flutes.Name = "TE_V_Flutes"
        Me.TE_V_Flutes.Options = ""
        Me.TE_V_Flutes.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Flutes.SourceText = "TP_Flutes"
        Me.TE_V_Flutes.Stellen = -1
        Me.TE_V_Flutes.Steps = True
        Me.TE_V_Flutes.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Flutes.TabIndex = 2008
        Me.TE_V_Flutes.Tag = ""
        Me.TE_V_Flutes.Unit = Calleza.Unit2.Int
        '
        'TE_V_Diameter
        '
        Me.TE_V_Diameter.Auto = False
        Me.TE_V_Diameter.BackColor = System.Drawing.Color.White
        Me.TE_V_Diameter.ConfigText = "Diameter"
        Me.TE_V_Diameter.Custom_Format = ""
        Me.TE_V_Diameter.DefaultValue = 1.0R
        Me.TE_V_Diameter.Inc = -1.0R
        Me.TE_V_Diameter.Location = New System.Drawing.Point(100, 300)
        Me.TE_V_Diameter.LayoutKey = "X=2;Y=3"
        Me.TE_V_Diameter.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Diameter.Max = 1000.0R
        Me.TE_V_Diameter.Min = 0.1R
        Me.TE_V_Diameter.Name = "TE_V_Diameter"
        Me.TE_V_Diameter.Options = ""
        Me.TE_V_Diameter.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Diameter.SourceText = "TP_Diameter"
        Me.TE_V_Diameter.Stellen = -1
        Me.TE_V_Diameter.Steps = False
        Me.TE_V_Diameter.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Diameter.TabIndex = 2002
        Me.TE_V_Diameter.Tag = ""
        Me.TE_V_Diameter.Unit = Calleza.Unit2.Length
        '
        'TE_V_Angle
        '
        Me.TE_V_Angle.Auto = False
        Me.TE_V_Angle.BackColor = System.Drawing.Color.White
        Me.TE_V_Angle.ConfigText = "Angle"
        Me.TE_V_Angle.Custom_Format = ""
        Me.TE_V_Angle.DefaultValue = 180.0R
        Me.TE_V_Angle.Inc = -1.0R
        Me.TE_V_Angle.Location = New System.Drawing.Point(100, 340)
        Me.TE_V_Angle.LayoutKey = "X=2;Y=5"
        Me.TE_V_Angle.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Angle.Max = 180.0R
        Me.TE_V_Angle.Min = 1.0R
        Me.TE_V_Angle.Name = "TE_V_Angle"
        Me.TE_V_Angle.Options = ""
        Me.TE_V_Angle.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Angle.SourceText = "TP_Angle"
        Me.TE_V_Angle.Stellen = -1
        Me.TE_V_Angle.Steps = False
        Me.TE_V_Angle.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Angle.TabIndex = 2003
        Me.TE_V_Angle.Tag = ""
        Me.TE_V_Angle.Unit = Calleza.Unit2.Grad
        '
        'TE_V_R_Edge
        '
        Me.TE_V_R_Edge.Auto = False
        Me.TE_V_R_Edge.BackColor = System.Drawing.Color.White
        Me.TE_V_R_Edge.ConfigText = "R_Edge"
        Me.TE_V_R_Edge.Custom_Format = ""
        Me.TE_V_R_Edge.DefaultValue = 0.0R
        Me.TE_V_R_Edge.Inc = -1.0R
        Me.TE_V_R_Edge.Location = New System.Drawing.Point(100, 360)
        Me.TE_V_R_Edge.LayoutKey = "X=2;Y=6"
        Me.TE_V_R_Edge.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_R_Edge.Max = 1000.0R
        Me.TE_V_R_Edge.Min = 0.0R
        Me.TE_V_R_Edge.Name = "TE_V_R_Edge"
        Me.TE_V_R_Edge.Options = ""
        Me.TE_V_R_Edge.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_R_Edge.SourceText = "TP_R_Edge"
        Me.TE_V_R_Edge.Stellen = -1
        Me.TE_V_R_Edge.Steps = False
        Me.TE_V_R_Edge.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_R_Edge.TabIndex = 2004
        Me.TE_V_R_Edge.Tag = ""
        Me.TE_V_R_Edge.Unit = Calleza.Unit2.Length
        '
        'TE_V_Offset
        '
        Me.TE_V_Offset.Auto = False
        Me.TE_V_Offset.BackColor = System.Drawing.Color.White
        Me.TE_V_Offset.ConfigText = "Offset"
        Me.TE_V_Offset.Custom_Format = ""
        Me.TE_V_Offset.DefaultValue = 1.0R
        Me.TE_V_Offset.Inc = -1.0R
        Me.TE_V_Offset.Location = New System.Drawing.Point(100, 420)
        Me.TE_V_Offset.LayoutKey = "X=2;Y=9"
        Me.TE_V_Offset.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Offset.Max = 1000000.0R
        Me.TE_V_Offset.Min = 1.0R
        Me.TE_V_Offset.Name = "TE_V_Offset"
        Me.TE_V_Offset.Options = ""
        Me.TE_V_Offset.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Offset.SourceText = "TP_Offset"
        Me.TE_V_Offset.Stellen = -1
        Me.TE_V_Offset.Steps = False
        Me.TE_V_Offset.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Offset.TabIndex = 2007
        Me.TE_V_Offset.Tag = ""
        Me.TE_V_Offset.Unit = Calleza.Unit2.Int
        '
        'TE_V_Tip_Dia
        '
        Me.TE_V_Tip_Dia.Auto = False
        Me.TE_V_Tip_Dia.BackColor = System.Drawing.Color.White
        Me.TE_V_Tip_Dia.ConfigText = "Tip_Dia"
        Me.TE_V_Tip_Dia.Custom_Format = ""
        Me.TE_V_Tip_Dia.DefaultValue = 1.0R
        Me.TE_V_Tip_Dia.Inc = -1.0R
        Me.TE_V_Tip_Dia.Location = New System.Drawing.Point(100, 400)
        Me.TE_V_Tip_Dia.LayoutKey = "X=2;Y=8"
        Me.TE_V_Tip_Dia.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Tip_Dia.Max = 1000000.0R
        Me.TE_V_Tip_Dia.Min = 1.0R
        Me.TE_V_Tip_Dia.Name = "TE_V_Tip_Dia"
        Me.TE_V_Tip_Dia.Options = ""
        Me.TE_V_Tip_Dia.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Tip_Dia.SourceText = "TP_Tip_Dia"
        Me.TE_V_Tip_Dia.Stellen = -1
        Me.TE_V_Tip_Dia.Steps = False
        Me.TE_V_Tip_Dia.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Tip_Dia.TabIndex = 2006
        Me.TE_V_Tip_Dia.Tag = ""
        Me.TE_V_Tip_Dia.Unit = Calleza.Unit2.Int
        '
        'TE_P_Typ
        '
        Me.TE_P_Typ.PicSpec = ""
        Me.TE_P_Typ.BackColor = System.Drawing.Color.White
        Me.TE_P_Typ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TE_P_Typ.ConfigText = ""
        Me.TE_P_Typ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_P_Typ.Location = New System.Drawing.Point(0, 20)
        Me.TE_P_Typ.LayoutKey = "X=1;Y=2;L=2"
        Me.TE_P_Typ.Name = "TE_P_Typ"
        Me.TE_P_Typ.Size = New System.Drawing.Size(184, 276)
        Me.TE_P_Typ.SourceText = ""
        Me.TE_P_Typ.NominalSize = New System.Drawing.Size(184, 276)
        Me.TE_P_Typ.TabIndex = 0
        Me.TE_P_Typ.TabStop = False
        Me.TE_P_Typ.Tag = ""
        '
        'TE_B_OK
        '
        Me.TE_B_OK.PicSpec = "img_yes"
        Me.TE_B_OK.Align = Calleza.Alignment.C
        Me.TE_B_OK.ConfigText = "OK"
        Me.TE_B_OK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_OK.Location = New System.Drawing.Point(0, 0)
        Me.TE_B_OK.LayoutKey = "X=1;Y=1;NO_TEXT"
        Me.TE_B_OK.Name = "TE_B_OK"
        Me.TE_B_OK.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_OK.SourceText = ""
        Me.TE_B_OK.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_OK.TabIndex = 0
        Me.TE_B_OK.TabStop = False
        Me.TE_B_OK.Tag = ""
        '
        'TE_B_Cool_Mist
        '
        Me.TE_B_Cool_Mist.PicSpec = "Mist"
        Me.TE_B_Cool_Mist.Align = Calleza.Alignment.C
        Me.TE_B_Cool_Mist.ConfigText = "Cool_Mist"
        Me.TE_B_Cool_Mist.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_Cool_Mist.Location = New System.Drawing.Point(160, 0)
        Me.TE_B_Cool_Mist.LayoutKey = "X=3;Y=1;NO_TEXT"
        Me.TE_B_Cool_Mist.Name = "TE_B_Cool_Mist"
        Me.TE_B_Cool_Mist.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_Cool_Mist.SourceText = "TP_Cool_Mist"
        Me.TE_B_Cool_Mist.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_Cool_Mist.TabIndex = 0
        Me.TE_B_Cool_Mist.TabStop = False
        Me.TE_B_Cool_Mist.Tag = ""
        '
        'TE_B_Cool_Flood
        '
        Me.TE_B_Cool_Flood.PicSpec = "Flood"
        Me.TE_B_Cool_Flood.Align = Calleza.Alignment.C
        Me.TE_B_Cool_Flood.ConfigText = "Cool_Flood"
        Me.TE_B_Cool_Flood.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_Cool_Flood.Location = New System.Drawing.Point(240, 0)
        Me.TE_B_Cool_Flood.LayoutKey = "X=4;Y=1;NO_TEXT"
        Me.TE_B_Cool_Flood.Name = "TE_B_Cool_Flood"
        Me.TE_B_Cool_Flood.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_Cool_Flood.SourceText = "TP_Cool_Flood"
        Me.TE_B_Cool_Flood.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_Cool_Flood.TabIndex = 0
        Me.TE_B_Cool_Flood.TabStop = False
        Me.TE_B_Cool_Flood.Tag = ""
        '
        'TE_E_Comment
        '
        Me.TE_E_Comment.BackColor = System.Drawing.Color.White
        Me.TE_E_Comment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TE_E_Comment.ConfigText = "Comment"
        Me.TE_E_Comment.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_E_Comment.Location = New System.Drawing.Point(326, 606)
        Me.TE_E_Comment.LayoutKey = "Mono"
        Me.TE_E_Comment.Name = "TE_E_Comment"
        Me.TE_E_Comment.Size = New System.Drawing.Size(280, 80)
        Me.TE_E_Comment.SourceText = "TP_Comment"
        Me.TE_E_Comment.TabIndex = 0
        Me.TE_E_Comment.Text = ""
        '
        'TE_B_Locked
        '
        Me.TE_B_Locked.PicSpec = "Schloss_auf;Schloss_zu_zentriert"
        Me.TE_B_Locked.Align = Calleza.Alignment.C
        Me.TE_B_Locked.ConfigText = "Locked"
        Me.TE_B_Locked.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_Locked.Location = New System.Drawing.Point(80, 0)
        Me.TE_B_Locked.LayoutKey = "X=2;Y=1;NO_TEXT"
        Me.TE_B_Locked.Name = "TE_B_Locked"
        Me.TE_B_Locked.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_Locked.SourceText = "TP_Locked"
        Me.TE_B_Locked.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_Locked.TabIndex = 0
        Me.TE_B_Locked.TabStop = False
        Me.TE_B_Locked.Tag = ""
        '
        'TE_L_PS
        '
        Me.TE_L_PS.BackColor = System.Drawing.Color.White
        Me.TE_L_PS.ConfigText = "PS"
        Me.TE_L_PS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_PS.ForeColor = System.Drawing.Color.Black
        Me.TE_L_PS.Has_Header = False
        Me.TE_L_PS.Leftalign = False
        Me.TE_L_PS.Linecount = 5
        Me.TE_L_PS.Location = New System.Drawing.Point(630, 0)
        Me.TE_L_PS.LayoutKey = "FWD"
        Me.TE_L_PS.Name = "TE_L_PS"
        Me.TE_L_PS.Options = ""
        Me.TE_L_PS.Size = New System.Drawing.Size(250, 273)
        Me.TE_L_PS.SourceText = "TE_L_PS"
        Me.TE_L_PS.NominalSize = New System.Drawing.Size(250, 20)
        Me.TE_L_PS.TabIndex = 0
        Me.TE_L_PS.Tag = ""
        '
        'TE_V_Dpp_F
        '
        Me.TE_V_Dpp_F.Auto = True
        Me.TE_V_Dpp_F.BackColor = System.Drawing.Color.White
        Me.TE_V_Dpp_F.ConfigText = "Dpp_F"
        Me.TE_V_Dpp_F.Custom_Format = ""
        Me.TE_V_Dpp_F.DefaultValue = 1.0R
        Me.TE_V_Dpp_F.Inc = -1.0R
        Me.TE_V_Dpp_F.Location = New System.Drawing.Point(120, 20)
        Me.TE_V_Dpp_F.LayoutKey = "X=3;Y=2"
        Me.TE_V_Dpp_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Dpp_F.Max = 1000000.0R
        Me.TE_V_Dpp_F.Min = 1.0R
        Me.TE_V_Dpp_F.Name = "TE_V_Dpp_F"
        Me.TE_V_Dpp_F.Options = ""
        Me.TE_V_Dpp_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp_F.SourceText = "TP_DPP_F"
        Me.TE_V_Dpp_F.Stellen = -1
        Me.TE_V_Dpp_F.Steps = False
        Me.TE_V_Dpp_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp_F.TabIndex = 2200
        Me.TE_V_Dpp_F.Tag = ""
        Me.TE_V_Dpp_F.Unit = Calleza.Unit2.Int
        '
        'TE_V_Dpp_D
        '
        Me.TE_V_Dpp_D.Auto = True
        Me.TE_V_Dpp_D.BackColor = System.Drawing.Color.White
        Me.TE_V_Dpp_D.ConfigText = "Dpp_D"
        Me.TE_V_Dpp_D.Custom_Format = ""
        Me.TE_V_Dpp_D.DefaultValue = 1.0R
        Me.TE_V_Dpp_D.Inc = -1.0R
        Me.TE_V_Dpp_D.Location = New System.Drawing.Point(200, 20)
        Me.TE_V_Dpp_D.LayoutKey = "X=4;Y=2"
        Me.TE_V_Dpp_D.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Dpp_D.Max = 1000000.0R
        Me.TE_V_Dpp_D.Min = 0.05R
        Me.TE_V_Dpp_D.Name = "TE_V_Dpp_D"
        Me.TE_V_Dpp_D.Options = ""
        Me.TE_V_Dpp_D.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp_D.SourceText = "TP_DPP_D"
        Me.TE_V_Dpp_D.Stellen = -1
        Me.TE_V_Dpp_D.Steps = True
        Me.TE_V_Dpp_D.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp_D.TabIndex = 2300
        Me.TE_V_Dpp_D.Tag = ""
        Me.TE_V_Dpp_D.Unit = Calleza.Unit2.Length
        '
        'TE_V_Dpp
        '
        Me.TE_V_Dpp.Auto = False
        Me.TE_V_Dpp.BackColor = System.Drawing.Color.White
        Me.TE_V_Dpp.ConfigText = "Dpp"
        Me.TE_V_Dpp.Custom_Format = ""
        Me.TE_V_Dpp.DefaultValue = 1.0R
        Me.TE_V_Dpp.Inc = -1.0R
        Me.TE_V_Dpp.Location = New System.Drawing.Point(40, 20)
        Me.TE_V_Dpp.LayoutKey = "X=2;Y=2"
        Me.TE_V_Dpp.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Dpp.Max = 1000000.0R
        Me.TE_V_Dpp.Min = 1.0R
        Me.TE_V_Dpp.Name = "TE_V_Dpp"
        Me.TE_V_Dpp.Options = ""
        Me.TE_V_Dpp.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp.SourceText = "TP_DPP"
        Me.TE_V_Dpp.Stellen = -1
        Me.TE_V_Dpp.Steps = False
        Me.TE_V_Dpp.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Dpp.TabIndex = 2100
        Me.TE_V_Dpp.Tag = ""
        Me.TE_V_Dpp.Unit = Calleza.Unit2.Int
        '
        'TE_V_Plunge_Angle
        '
        Me.TE_V_Plunge_Angle.Auto = False
        Me.TE_V_Plunge_Angle.BackColor = System.Drawing.Color.White
        Me.TE_V_Plunge_Angle.ConfigText = "Plunge_Angle"
        Me.TE_V_Plunge_Angle.Custom_Format = ""
        Me.TE_V_Plunge_Angle.DefaultValue = 1.0R
        Me.TE_V_Plunge_Angle.Inc = -1.0R
        Me.TE_V_Plunge_Angle.Location = New System.Drawing.Point(40, 40)
        Me.TE_V_Plunge_Angle.LayoutKey = "X=2;Y=3"
        Me.TE_V_Plunge_Angle.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Plunge_Angle.Max = 1000000.0R
        Me.TE_V_Plunge_Angle.Min = 1.0R
        Me.TE_V_Plunge_Angle.Name = "TE_V_Plunge_Angle"
        Me.TE_V_Plunge_Angle.Options = ""
        Me.TE_V_Plunge_Angle.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Plunge_Angle.SourceText = "TP_Plunge_Angle"
        Me.TE_V_Plunge_Angle.Stellen = -1
        Me.TE_V_Plunge_Angle.Steps = False
        Me.TE_V_Plunge_Angle.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Plunge_Angle.TabIndex = 2101
        Me.TE_V_Plunge_Angle.Tag = ""
        Me.TE_V_Plunge_Angle.Unit = Calleza.Unit2.Int
        '
        'TE_V_F
        '
        Me.TE_V_F.Auto = False
        Me.TE_V_F.BackColor = System.Drawing.Color.White
        Me.TE_V_F.ConfigText = "F"
        Me.TE_V_F.Custom_Format = ""
        Me.TE_V_F.DefaultValue = 1.0R
        Me.TE_V_F.Inc = -1.0R
        Me.TE_V_F.Location = New System.Drawing.Point(40, 60)
        Me.TE_V_F.LayoutKey = "X=2;Y=4;FWD"
        Me.TE_V_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_F.Max = 1000000.0R
        Me.TE_V_F.Min = 1.0R
        Me.TE_V_F.Name = "TE_V_F"
        Me.TE_V_F.Options = ""
        Me.TE_V_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_F.SourceText = "TP_F"
        Me.TE_V_F.Stellen = -1
        Me.TE_V_F.Steps = False
        Me.TE_V_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_F.TabIndex = 2102
        Me.TE_V_F.Tag = ""
        Me.TE_V_F.Unit = Calleza.Unit2.Int
        '
        'TE_V_F_F
        '
        Me.TE_V_F_F.Auto = True
        Me.TE_V_F_F.BackColor = System.Drawing.Color.White
        Me.TE_V_F_F.ConfigText = "F_F"
        Me.TE_V_F_F.Custom_Format = ""
        Me.TE_V_F_F.DefaultValue = 1.0R
        Me.TE_V_F_F.Inc = -1.0R
        Me.TE_V_F_F.Location = New System.Drawing.Point(120, 60)
        Me.TE_V_F_F.LayoutKey = "X=3;Y=4;FWD"
        Me.TE_V_F_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_F_F.Max = 1000000.0R
        Me.TE_V_F_F.Min = 1.0R
        Me.TE_V_F_F.Name = "TE_V_F_F"
        Me.TE_V_F_F.Options = ""
        Me.TE_V_F_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_F_F.SourceText = "TP_F_F"
        Me.TE_V_F_F.Stellen = -1
        Me.TE_V_F_F.Steps = False
        Me.TE_V_F_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_F_F.TabIndex = 2201
        Me.TE_V_F_F.Tag = ""
        Me.TE_V_F_F.Unit = Calleza.Unit2.Int
        '
        'TE_V_Fz
        '
        Me.TE_V_Fz.Auto = False
        Me.TE_V_Fz.BackColor = System.Drawing.Color.White
        Me.TE_V_Fz.ConfigText = "Fz"
        Me.TE_V_Fz.Custom_Format = ""
        Me.TE_V_Fz.DefaultValue = 1.0R
        Me.TE_V_Fz.Inc = -1.0R
        Me.TE_V_Fz.Location = New System.Drawing.Point(40, 80)
        Me.TE_V_Fz.LayoutKey = "X=2;Y=5;FWD"
        Me.TE_V_Fz.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Fz.Max = 1000000.0R
        Me.TE_V_Fz.Min = 1.0R
        Me.TE_V_Fz.Name = "TE_V_Fz"
        Me.TE_V_Fz.Options = ""
        Me.TE_V_Fz.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Fz.SourceText = "TP_Fz"
        Me.TE_V_Fz.Stellen = -1
        Me.TE_V_Fz.Steps = False
        Me.TE_V_Fz.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Fz.TabIndex = 2103
        Me.TE_V_Fz.Tag = ""
        Me.TE_V_Fz.Unit = Calleza.Unit2.Int
        '
        'TE_V_FZ_F
        '
        Me.TE_V_FZ_F.Auto = True
        Me.TE_V_FZ_F.BackColor = System.Drawing.Color.White
        Me.TE_V_FZ_F.ConfigText = "Fz_F"
        Me.TE_V_FZ_F.Custom_Format = ""
        Me.TE_V_FZ_F.DefaultValue = 1.0R
        Me.TE_V_FZ_F.Inc = -1.0R
        Me.TE_V_FZ_F.Location = New System.Drawing.Point(120, 80)
        Me.TE_V_FZ_F.LayoutKey = "X=3;Y=5"
        Me.TE_V_FZ_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_FZ_F.Max = 1000000.0R
        Me.TE_V_FZ_F.Min = 1.0R
        Me.TE_V_FZ_F.Name = "TE_V_FZ_F"
        Me.TE_V_FZ_F.Options = ""
        Me.TE_V_FZ_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_FZ_F.SourceText = "TP_Fz_F"
        Me.TE_V_FZ_F.Stellen = -1
        Me.TE_V_FZ_F.Steps = False
        Me.TE_V_FZ_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_FZ_F.TabIndex = 2202
        Me.TE_V_FZ_F.Tag = ""
        Me.TE_V_FZ_F.Unit = Calleza.Unit2.Int
        '
        'TE_V_Rpm
        '
        Me.TE_V_Rpm.Auto = False
        Me.TE_V_Rpm.BackColor = System.Drawing.Color.White
        Me.TE_V_Rpm.ConfigText = "Rpm"
        Me.TE_V_Rpm.Custom_Format = ""
        Me.TE_V_Rpm.DefaultValue = 1.0R
        Me.TE_V_Rpm.Inc = -1.0R
        Me.TE_V_Rpm.Location = New System.Drawing.Point(40, 100)
        Me.TE_V_Rpm.LayoutKey = "X=2;Y=6;FWD"
        Me.TE_V_Rpm.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Rpm.Max = 1000000.0R
        Me.TE_V_Rpm.Min = 1.0R
        Me.TE_V_Rpm.Name = "TE_V_Rpm"
        Me.TE_V_Rpm.Options = ""
        Me.TE_V_Rpm.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm.SourceText = "TP_RPM"
        Me.TE_V_Rpm.Stellen = -1
        Me.TE_V_Rpm.Steps = False
        Me.TE_V_Rpm.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm.TabIndex = 2104
        Me.TE_V_Rpm.Tag = ""
        Me.TE_V_Rpm.Unit = Calleza.Unit2.Int
        '
        'TE_SDR_Vc_F
        '
        Me.TE_SDR_Vc_F.Auto = False
        Me.TE_SDR_Vc_F.BackColor = System.Drawing.Color.White
        Me.TE_SDR_Vc_F.ConfigText = "VC_F"
        Me.TE_SDR_Vc_F.Custom_Format = ""
        Me.TE_SDR_Vc_F.DefaultValue = 1.0R
        Me.TE_SDR_Vc_F.Inc = -1.0R
        Me.TE_SDR_Vc_F.Location = New System.Drawing.Point(120, 120)
        Me.TE_SDR_Vc_F.LayoutKey = "X=3;Y=7;FWD;TB_Color=153,184,255"
        Me.TE_SDR_Vc_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_Vc_F.Max = 1000000.0R
        Me.TE_SDR_Vc_F.Min = 1.0R
        Me.TE_SDR_Vc_F.Name = "TE_SDR_Vc_F"
        Me.TE_SDR_Vc_F.Options = ""
        Me.TE_SDR_Vc_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc_F.SourceText = "TE_SDR_Vc"
        Me.TE_SDR_Vc_F.Stellen = 0
        Me.TE_SDR_Vc_F.Steps = False
        Me.TE_SDR_Vc_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc_F.TabIndex = 2204
        Me.TE_SDR_Vc_F.TabStop = False
        Me.TE_SDR_Vc_F.Tag = ""
        Me.TE_SDR_Vc_F.Unit = Calleza.Unit2.Feed_Vc
        '
        'TE_V_Fz_D
        '
        Me.TE_V_Fz_D.Auto = True
        Me.TE_V_Fz_D.BackColor = System.Drawing.Color.White
        Me.TE_V_Fz_D.ConfigText = "Fz_D"
        Me.TE_V_Fz_D.Custom_Format = ""
        Me.TE_V_Fz_D.DefaultValue = 1.0R
        Me.TE_V_Fz_D.Inc = -1.0R
        Me.TE_V_Fz_D.Location = New System.Drawing.Point(200, 80)
        Me.TE_V_Fz_D.LayoutKey = "X=4;Y=5"
        Me.TE_V_Fz_D.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Fz_D.Max = 1000000.0R
        Me.TE_V_Fz_D.Min = 1.0R
        Me.TE_V_Fz_D.Name = "TE_V_Fz_D"
        Me.TE_V_Fz_D.Options = ""
        Me.TE_V_Fz_D.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Fz_D.SourceText = "TP_Fz_D"
        Me.TE_V_Fz_D.Stellen = -1
        Me.TE_V_Fz_D.Steps = False
        Me.TE_V_Fz_D.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Fz_D.TabIndex = 2302
        Me.TE_V_Fz_D.Tag = ""
        Me.TE_V_Fz_D.Unit = Calleza.Unit2.Int
        '
        'TE_V_Stepover
        '
        Me.TE_V_Stepover.Auto = False
        Me.TE_V_Stepover.BackColor = System.Drawing.Color.White
        Me.TE_V_Stepover.ConfigText = "Stepover"
        Me.TE_V_Stepover.Custom_Format = ""
        Me.TE_V_Stepover.DefaultValue = 1.0R
        Me.TE_V_Stepover.Inc = -1.0R
        Me.TE_V_Stepover.Location = New System.Drawing.Point(40, 159)
        Me.TE_V_Stepover.LayoutKey = "X=2;Y=9"
        Me.TE_V_Stepover.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Stepover.Max = 1000000.0R
        Me.TE_V_Stepover.Min = 1.0R
        Me.TE_V_Stepover.Name = "TE_V_Stepover"
        Me.TE_V_Stepover.Options = ""
        Me.TE_V_Stepover.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Stepover.SourceText = "TP_Stepover"
        Me.TE_V_Stepover.Stellen = -1
        Me.TE_V_Stepover.Steps = False
        Me.TE_V_Stepover.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Stepover.TabIndex = 2108
        Me.TE_V_Stepover.Tag = ""
        Me.TE_V_Stepover.Unit = Calleza.Unit2.Int
        '
        'TE_SDR_Vc_D
        '
        Me.TE_SDR_Vc_D.Auto = False
        Me.TE_SDR_Vc_D.BackColor = System.Drawing.Color.White
        Me.TE_SDR_Vc_D.ConfigText = "VC_D"
        Me.TE_SDR_Vc_D.Custom_Format = ""
        Me.TE_SDR_Vc_D.DefaultValue = 1.0R
        Me.TE_SDR_Vc_D.Inc = -1.0R
        Me.TE_SDR_Vc_D.Location = New System.Drawing.Point(200, 120)
        Me.TE_SDR_Vc_D.LayoutKey = "X=4;Y=7;FWD;TB_Color=153,184,255"
        Me.TE_SDR_Vc_D.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_Vc_D.Max = 1000000.0R
        Me.TE_SDR_Vc_D.Min = 1.0R
        Me.TE_SDR_Vc_D.Name = "TE_SDR_Vc_D"
        Me.TE_SDR_Vc_D.Options = ""
        Me.TE_SDR_Vc_D.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc_D.SourceText = "TE_SDR_Vc"
        Me.TE_SDR_Vc_D.Stellen = 0
        Me.TE_SDR_Vc_D.Steps = False
        Me.TE_SDR_Vc_D.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc_D.TabIndex = 2304
        Me.TE_SDR_Vc_D.TabStop = False
        Me.TE_SDR_Vc_D.Tag = ""
        Me.TE_SDR_Vc_D.Unit = Calleza.Unit2.Feed_Vc
        '
        'TE_V_Rpm_F
        '
        Me.TE_V_Rpm_F.Auto = True
        Me.TE_V_Rpm_F.BackColor = System.Drawing.Color.White
        Me.TE_V_Rpm_F.ConfigText = "Rpm_F"
        Me.TE_V_Rpm_F.Custom_Format = ""
        Me.TE_V_Rpm_F.DefaultValue = 1.0R
        Me.TE_V_Rpm_F.Inc = -1.0R
        Me.TE_V_Rpm_F.Location = New System.Drawing.Point(120, 100)
        Me.TE_V_Rpm_F.LayoutKey = "X=3;Y=6;FWD"
        Me.TE_V_Rpm_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Rpm_F.Max = 1000000.0R
        Me.TE_V_Rpm_F.Min = 1.0R
        Me.TE_V_Rpm_F.Name = "TE_V_Rpm_F"
        Me.TE_V_Rpm_F.Options = ""
        Me.TE_V_Rpm_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm_F.SourceText = "TP_RPM_F"
        Me.TE_V_Rpm_F.Stellen = -1
        Me.TE_V_Rpm_F.Steps = False
        Me.TE_V_Rpm_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm_F.TabIndex = 2203
        Me.TE_V_Rpm_F.Tag = ""
        Me.TE_V_Rpm_F.Unit = Calleza.Unit2.Int
        '
        'TE_V_Rpm_D
        '
        Me.TE_V_Rpm_D.Auto = True
        Me.TE_V_Rpm_D.BackColor = System.Drawing.Color.White
        Me.TE_V_Rpm_D.ConfigText = "Rpm_D"
        Me.TE_V_Rpm_D.Custom_Format = ""
        Me.TE_V_Rpm_D.DefaultValue = 1.0R
        Me.TE_V_Rpm_D.Inc = -1.0R
        Me.TE_V_Rpm_D.Location = New System.Drawing.Point(200, 100)
        Me.TE_V_Rpm_D.LayoutKey = "X=4;Y=6;FWD"
        Me.TE_V_Rpm_D.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Rpm_D.Max = 1000000.0R
        Me.TE_V_Rpm_D.Min = 1.0R
        Me.TE_V_Rpm_D.Name = "TE_V_Rpm_D"
        Me.TE_V_Rpm_D.Options = ""
        Me.TE_V_Rpm_D.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm_D.SourceText = "TP_RPM_D"
        Me.TE_V_Rpm_D.Stellen = -1
        Me.TE_V_Rpm_D.Steps = False
        Me.TE_V_Rpm_D.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Rpm_D.TabIndex = 2303
        Me.TE_V_Rpm_D.Tag = ""
        Me.TE_V_Rpm_D.Unit = Calleza.Unit2.Int
        '
        'TE_SDR_Vc
        '
        Me.TE_SDR_Vc.Auto = False
        Me.TE_SDR_Vc.BackColor = System.Drawing.Color.White
        Me.TE_SDR_Vc.ConfigText = "VC"
        Me.TE_SDR_Vc.Custom_Format = ""
        Me.TE_SDR_Vc.DefaultValue = 1.0R
        Me.TE_SDR_Vc.Inc = -1.0R
        Me.TE_SDR_Vc.Location = New System.Drawing.Point(40, 120)
        Me.TE_SDR_Vc.LayoutKey = "X=2;Y=7;FWD;TB_Color=153,184,255"
        Me.TE_SDR_Vc.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_Vc.Max = 1000000.0R
        Me.TE_SDR_Vc.Min = 1.0R
        Me.TE_SDR_Vc.Name = "TE_SDR_Vc"
        Me.TE_SDR_Vc.Options = ""
        Me.TE_SDR_Vc.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc.SourceText = "TE_SDR_Vc"
        Me.TE_SDR_Vc.Stellen = 0
        Me.TE_SDR_Vc.Steps = False
        Me.TE_SDR_Vc.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_Vc.TabIndex = 2105
        Me.TE_SDR_Vc.TabStop = False
        Me.TE_SDR_Vc.Tag = ""
        Me.TE_SDR_Vc.Unit = Calleza.Unit2.Feed_Vc
        '
        'TE_SDR_SD_D
        '
        Me.TE_SDR_SD_D.Auto = False
        Me.TE_SDR_SD_D.BackColor = System.Drawing.Color.White
        Me.TE_SDR_SD_D.ConfigText = "SD_D"
        Me.TE_SDR_SD_D.Custom_Format = ""
        Me.TE_SDR_SD_D.DefaultValue = 1.0R
        Me.TE_SDR_SD_D.Inc = 0.01R
        Me.TE_SDR_SD_D.Location = New System.Drawing.Point(200, 140)
        Me.TE_SDR_SD_D.LayoutKey = "X=4;Y=8;FWD;TB_Color=153,184,255"
        Me.TE_SDR_SD_D.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_SD_D.Max = 1000000.0R
        Me.TE_SDR_SD_D.Min = 0.0001R
        Me.TE_SDR_SD_D.Name = "TE_SDR_SD_D"
        Me.TE_SDR_SD_D.Options = ""
        Me.TE_SDR_SD_D.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD_D.SourceText = "TE_SDR_SD"
        Me.TE_SDR_SD_D.Stellen = -1
        Me.TE_SDR_SD_D.Steps = False
        Me.TE_SDR_SD_D.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD_D.TabIndex = 2305
        Me.TE_SDR_SD_D.TabStop = False
        Me.TE_SDR_SD_D.Tag = ""
        Me.TE_SDR_SD_D.Unit = Calleza.Unit2.Spandicke
        '
        'TE_SDR_SD_F
        '
        Me.TE_SDR_SD_F.Auto = False
        Me.TE_SDR_SD_F.BackColor = System.Drawing.Color.White
        Me.TE_SDR_SD_F.ConfigText = "SD_F"
        Me.TE_SDR_SD_F.Custom_Format = ""
        Me.TE_SDR_SD_F.DefaultValue = 1.0R
        Me.TE_SDR_SD_F.Inc = 0.01R
        Me.TE_SDR_SD_F.Location = New System.Drawing.Point(120, 140)
        Me.TE_SDR_SD_F.LayoutKey = "X=3;Y=8;FWD;TB_Color=153,184,255"
        Me.TE_SDR_SD_F.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_SD_F.Max = 1000000.0R
        Me.TE_SDR_SD_F.Min = 0.0001R
        Me.TE_SDR_SD_F.Name = "TE_SDR_SD_F"
        Me.TE_SDR_SD_F.Options = ""
        Me.TE_SDR_SD_F.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD_F.SourceText = "TE_SDR_SD"
        Me.TE_SDR_SD_F.Stellen = -1
        Me.TE_SDR_SD_F.Steps = False
        Me.TE_SDR_SD_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD_F.TabIndex = 2205
        Me.TE_SDR_SD_F.TabStop = False
        Me.TE_SDR_SD_F.Tag = ""
        Me.TE_SDR_SD_F.Unit = Calleza.Unit2.Spandicke
        '
        'TE_L_Default
        '
        Me.TE_L_Default.ConfigText = ""
        Me.TE_L_Default.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Default.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Default.Location = New System.Drawing.Point(40, 0)
        Me.TE_L_Default.LayoutKey = "X=2;Y=1"
        Me.TE_L_Default.Name = "TE_L_Default"
        Me.TE_L_Default.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Default.SourceText = "TE_L_Default"
        Me.TE_L_Default.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Default.TabIndex = 0
        Me.TE_L_Default.Tag = ""
        Me.TE_L_Default.Text = "Normal:"
        Me.TE_L_Default.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TE_L_Finishing
        '
        Me.TE_L_Finishing.ConfigText = ""
        Me.TE_L_Finishing.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Finishing.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Finishing.Location = New System.Drawing.Point(120, 0)
        Me.TE_L_Finishing.LayoutKey = "X=3;Y=1"
        Me.TE_L_Finishing.Name = "TE_L_Finishing"
        Me.TE_L_Finishing.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Finishing.SourceText = "TE_L_Finishing"
        Me.TE_L_Finishing.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Finishing.TabIndex = 0
        Me.TE_L_Finishing.Tag = ""
        Me.TE_L_Finishing.Text = "Schlichten:"
        Me.TE_L_Finishing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TE_L_Drilling
        '
        Me.TE_L_Drilling.ConfigText = ""
        Me.TE_L_Drilling.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Drilling.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Drilling.Location = New System.Drawing.Point(200, 0)
        Me.TE_L_Drilling.LayoutKey = "X=4;Y=1"
        Me.TE_L_Drilling.Name = "TE_L_Drilling"
        Me.TE_L_Drilling.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Drilling.SourceText = "TE_L_Drilling"
        Me.TE_L_Drilling.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Drilling.TabIndex = 0
        Me.TE_L_Drilling.Tag = ""
        Me.TE_L_Drilling.Text = "Bohren:"
        Me.TE_L_Drilling.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TE_SDR_SD
        '
        Me.TE_SDR_SD.Auto = False
        Me.TE_SDR_SD.BackColor = System.Drawing.Color.White
        Me.TE_SDR_SD.ConfigText = "SD"
        Me.TE_SDR_SD.Custom_Format = ""
        Me.TE_SDR_SD.DefaultValue = 1.0R
        Me.TE_SDR_SD.Inc = 0.01R
        Me.TE_SDR_SD.Location = New System.Drawing.Point(40, 140)
        Me.TE_SDR_SD.LayoutKey = "X=2;Y=8;FWD;TB_Color=153,184,255"
        Me.TE_SDR_SD.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_SDR_SD.Max = 1000000.0R
        Me.TE_SDR_SD.Min = 0.0001R
        Me.TE_SDR_SD.Name = "TE_SDR_SD"
        Me.TE_SDR_SD.Options = ""
        Me.TE_SDR_SD.Size = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD.SourceText = "TE_SDR_SD"
        Me.TE_SDR_SD.Stellen = -1
        Me.TE_SDR_SD.Steps = False
        Me.TE_SDR_SD.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_SDR_SD.TabIndex = 2106
        Me.TE_SDR_SD.TabStop = False
        Me.TE_SDR_SD.Tag = ""
        Me.TE_SDR_SD.Unit = Calleza.Unit2.Spandicke
        '
        'TE_V_Step_Height
        '
        Me.TE_V_Step_Height.Auto = False
        Me.TE_V_Step_Height.BackColor = System.Drawing.Color.White
        Me.TE_V_Step_Height.ConfigText = "Step_Height"
        Me.TE_V_Step_Height.Custom_Format = ""
        Me.TE_V_Step_Height.DefaultValue = 1.0R
        Me.TE_V_Step_Height.Inc = -1.0R
        Me.TE_V_Step_Height.Location = New System.Drawing.Point(40, 240)
        Me.TE_V_Step_Height.LayoutKey = "X=2;Y=13"
        Me.TE_V_Step_Height.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Step_Height.Max = 1.0R
        Me.TE_V_Step_Height.Min = 0.01R
        Me.TE_V_Step_Height.Name = "TE_V_Step_Height"
        Me.TE_V_Step_Height.Options = ""
        Me.TE_V_Step_Height.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Step_Height.SourceText = "TP_Step_Height"
        Me.TE_V_Step_Height.Stellen = -1
        Me.TE_V_Step_Height.Steps = False
        Me.TE_V_Step_Height.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Step_Height.TabIndex = 2107
        Me.TE_V_Step_Height.TabStop = False
        Me.TE_V_Step_Height.Tag = ""
        Me.TE_V_Step_Height.Unit = Calleza.Unit2.Length
        '
        'TE_V_T_Stepover
        '
        Me.TE_V_T_Stepover.Auto = False
        Me.TE_V_T_Stepover.BackColor = System.Drawing.Color.White
        Me.TE_V_T_Stepover.ConfigText = "T_Stepover"
        Me.TE_V_T_Stepover.Custom_Format = ""
        Me.TE_V_T_Stepover.DefaultValue = 1.0R
        Me.TE_V_T_Stepover.Inc = -1.0R
        Me.TE_V_T_Stepover.Location = New System.Drawing.Point(40, 179)
        Me.TE_V_T_Stepover.LayoutKey = "X=2;Y=10"
        Me.TE_V_T_Stepover.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_T_Stepover.Max = 1000000.0R
        Me.TE_V_T_Stepover.Min = 1.0R
        Me.TE_V_T_Stepover.Name = "TE_V_T_Stepover"
        Me.TE_V_T_Stepover.Options = ""
        Me.TE_V_T_Stepover.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Stepover.SourceText = "TP_T_Stepover"
        Me.TE_V_T_Stepover.Stellen = -1
        Me.TE_V_T_Stepover.Steps = False
        Me.TE_V_T_Stepover.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Stepover.TabIndex = 2109
        Me.TE_V_T_Stepover.Tag = ""
        Me.TE_V_T_Stepover.Unit = Calleza.Unit2.Int
        '
        'TE_V_T_Width
        '
        Me.TE_V_T_Width.Auto = False
        Me.TE_V_T_Width.BackColor = System.Drawing.Color.White
        Me.TE_V_T_Width.ConfigText = "T_Width"
        Me.TE_V_T_Width.Custom_Format = ""
        Me.TE_V_T_Width.DefaultValue = 1.0R
        Me.TE_V_T_Width.Inc = -1.0R
        Me.TE_V_T_Width.Location = New System.Drawing.Point(40, 199)
        Me.TE_V_T_Width.LayoutKey = "X=2;Y=11"
        Me.TE_V_T_Width.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_T_Width.Max = 1000000.0R
        Me.TE_V_T_Width.Min = 1.0R
        Me.TE_V_T_Width.Name = "TE_V_T_Width"
        Me.TE_V_T_Width.Options = ""
        Me.TE_V_T_Width.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Width.SourceText = "TP_T_Width"
        Me.TE_V_T_Width.Stellen = -1
        Me.TE_V_T_Width.Steps = False
        Me.TE_V_T_Width.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Width.TabIndex = 2110
        Me.TE_V_T_Width.Tag = ""
        Me.TE_V_T_Width.Unit = Calleza.Unit2.Int
        '
        'TE_V_T_Osc
        '
        Me.TE_V_T_Osc.Auto = False
        Me.TE_V_T_Osc.BackColor = System.Drawing.Color.White
        Me.TE_V_T_Osc.ConfigText = "T_Osc"
        Me.TE_V_T_Osc.Custom_Format = ""
        Me.TE_V_T_Osc.DefaultValue = 1.0R
        Me.TE_V_T_Osc.Inc = -1.0R
        Me.TE_V_T_Osc.Location = New System.Drawing.Point(40, 219)
        Me.TE_V_T_Osc.LayoutKey = "X=2;Y=12"
        Me.TE_V_T_Osc.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_T_Osc.Max = 1000000.0R
        Me.TE_V_T_Osc.Min = 1.0R
        Me.TE_V_T_Osc.Name = "TE_V_T_Osc"
        Me.TE_V_T_Osc.Options = ""
        Me.TE_V_T_Osc.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Osc.SourceText = "TP_T_Osc"
        Me.TE_V_T_Osc.Stellen = -1
        Me.TE_V_T_Osc.Steps = False
        Me.TE_V_T_Osc.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_T_Osc.TabIndex = 2111
        Me.TE_V_T_Osc.Tag = ""
        Me.TE_V_T_Osc.Unit = Calleza.Unit2.Int
        '
        'TE_P_Preview
        '
        Me.TE_P_Preview.PicSpec = ""
        Me.TE_P_Preview.BackColor = System.Drawing.Color.White
        Me.TE_P_Preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TE_P_Preview.ConfigText = ""
        Me.TE_P_Preview.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_P_Preview.Location = New System.Drawing.Point(630, 270)
        Me.TE_P_Preview.LayoutKey = ""
        Me.TE_P_Preview.Name = "TE_P_Preview"
        Me.TE_P_Preview.Size = New System.Drawing.Size(250, 250)
        Me.TE_P_Preview.SourceText = "TE_P_Preview"
        Me.TE_P_Preview.NominalSize = New System.Drawing.Size(250, 250)
        Me.TE_P_Preview.TabIndex = 0
        Me.TE_P_Preview.TabStop = False
        Me.TE_P_Preview.Tag = ""
        '
        'TE_V_Pitch
        '
        Me.TE_V_Pitch.Auto = False
        Me.TE_V_Pitch.BackColor = System.Drawing.Color.White
        Me.TE_V_Pitch.ConfigText = "Pitch"
        Me.TE_V_Pitch.Custom_Format = ""
        Me.TE_V_Pitch.DefaultValue = 1.0R
        Me.TE_V_Pitch.Inc = -1.0R
        Me.TE_V_Pitch.Location = New System.Drawing.Point(40, 280)
        Me.TE_V_Pitch.LayoutKey = "X=2;Y=15"
        Me.TE_V_Pitch.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Pitch.Max = 1000000.0R
        Me.TE_V_Pitch.Min = 1.0R
        Me.TE_V_Pitch.Name = "TE_V_Pitch"
        Me.TE_V_Pitch.Options = ""
        Me.TE_V_Pitch.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Pitch.SourceText = "TP'_Pitch"
        Me.TE_V_Pitch.Stellen = -1
        Me.TE_V_Pitch.Steps = False
        Me.TE_V_Pitch.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Pitch.TabIndex = 2500
        Me.TE_V_Pitch.Tag = ""
        Me.TE_V_Pitch.Unit = Calleza.Unit2.Int
        '
        'TE_V_IT_D1
        '
        Me.TE_V_IT_D1.Auto = False
        Me.TE_V_IT_D1.BackColor = System.Drawing.Color.White
        Me.TE_V_IT_D1.ConfigText = "IT_D1"
        Me.TE_V_IT_D1.Custom_Format = ""
        Me.TE_V_IT_D1.DefaultValue = 1.0R
        Me.TE_V_IT_D1.Inc = -1.0R
        Me.TE_V_IT_D1.Location = New System.Drawing.Point(40, 320)
        Me.TE_V_IT_D1.LayoutKey = "X=2;Y=17"
        Me.TE_V_IT_D1.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_IT_D1.Max = 1000000.0R
        Me.TE_V_IT_D1.Min = 1.0R
        Me.TE_V_IT_D1.Name = "TE_V_IT_D1"
        Me.TE_V_IT_D1.Options = ""
        Me.TE_V_IT_D1.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_IT_D1.SourceText = "TP_IT_D1"
        Me.TE_V_IT_D1.Stellen = -1
        Me.TE_V_IT_D1.Steps = False
        Me.TE_V_IT_D1.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_IT_D1.TabIndex = 2501
        Me.TE_V_IT_D1.Tag = ""
        Me.TE_V_IT_D1.Unit = Calleza.Unit2.Int
        '
        'TE_V_OT_D1
        '
        Me.TE_V_OT_D1.Auto = False
        Me.TE_V_OT_D1.BackColor = System.Drawing.Color.White
        Me.TE_V_OT_D1.ConfigText = "OT_D1"
        Me.TE_V_OT_D1.Custom_Format = ""
        Me.TE_V_OT_D1.DefaultValue = 1.0R
        Me.TE_V_OT_D1.Inc = -1.0R
        Me.TE_V_OT_D1.Location = New System.Drawing.Point(40, 340)
        Me.TE_V_OT_D1.LayoutKey = "X=2;Y=18"
        Me.TE_V_OT_D1.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_OT_D1.Max = 1000000.0R
        Me.TE_V_OT_D1.Min = 1.0R
        Me.TE_V_OT_D1.Name = "TE_V_OT_D1"
        Me.TE_V_OT_D1.Options = ""
        Me.TE_V_OT_D1.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_OT_D1.SourceText = "TP_OT_D1"
        Me.TE_V_OT_D1.Stellen = -1
        Me.TE_V_OT_D1.Steps = False
        Me.TE_V_OT_D1.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_OT_D1.TabIndex = 2503
        Me.TE_V_OT_D1.Tag = ""
        Me.TE_V_OT_D1.Unit = Calleza.Unit2.Int
        '
        'TE_V_IT_D2
        '
        Me.TE_V_IT_D2.Auto = False
        Me.TE_V_IT_D2.BackColor = System.Drawing.Color.White
        Me.TE_V_IT_D2.ConfigText = "IT_D2"
        Me.TE_V_IT_D2.Custom_Format = ""
        Me.TE_V_IT_D2.DefaultValue = 1.0R
        Me.TE_V_IT_D2.Inc = -1.0R
        Me.TE_V_IT_D2.Location = New System.Drawing.Point(200, 320)
        Me.TE_V_IT_D2.LayoutKey = "X=6;Y=17"
        Me.TE_V_IT_D2.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_IT_D2.Max = 1000000.0R
        Me.TE_V_IT_D2.Min = 1.0R
        Me.TE_V_IT_D2.Name = "TE_V_IT_D2"
        Me.TE_V_IT_D2.Options = ""
        Me.TE_V_IT_D2.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_IT_D2.SourceText = "TP_IT_D2"
        Me.TE_V_IT_D2.Stellen = -1
        Me.TE_V_IT_D2.Steps = False
        Me.TE_V_IT_D2.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_IT_D2.TabIndex = 2502
        Me.TE_V_IT_D2.Tag = ""
        Me.TE_V_IT_D2.Unit = Calleza.Unit2.Int
        '
        'TE_V_OT_D2
        '
        Me.TE_V_OT_D2.Auto = False
        Me.TE_V_OT_D2.BackColor = System.Drawing.Color.White
        Me.TE_V_OT_D2.ConfigText = "OT_D2"
        Me.TE_V_OT_D2.Custom_Format = ""
        Me.TE_V_OT_D2.DefaultValue = 1.0R
        Me.TE_V_OT_D2.Inc = -1.0R
        Me.TE_V_OT_D2.Location = New System.Drawing.Point(200, 340)
        Me.TE_V_OT_D2.LayoutKey = "X=6;Y=18"
        Me.TE_V_OT_D2.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_OT_D2.Max = 1000000.0R
        Me.TE_V_OT_D2.Min = 1.0R
        Me.TE_V_OT_D2.Name = "TE_V_OT_D2"
        Me.TE_V_OT_D2.Options = ""
        Me.TE_V_OT_D2.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_OT_D2.SourceText = "TP_OT_D2"
        Me.TE_V_OT_D2.Stellen = -1
        Me.TE_V_OT_D2.Steps = False
        Me.TE_V_OT_D2.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_OT_D2.TabIndex = 2504
        Me.TE_V_OT_D2.Tag = ""
        Me.TE_V_OT_D2.Unit = Calleza.Unit2.Int
        '
        'TE_G_BL
        '
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_T_Slot)
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_Normal)
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_Radius)
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_Kugel)
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_Kegel)
        Me.TE_G_BL.Controls.Add(Me.TE_B_T_Gravur)
        Me.TE_G_BL.Location = New System.Drawing.Point(0, 20)
        Me.TE_G_BL.LayoutKey = ""
        Me.TE_G_BL.Name = "TE_G_BL"
        Me.TE_G_BL.Size = New System.Drawing.Size(80, 480)
        Me.TE_G_BL.TabIndex = 1
        '
        'TE_B_T_T_Slot
        '
        Me.TE_B_T_T_Slot.PicSpec = "Fräser_T_Slot"
        Me.TE_B_T_T_Slot.Align = Calleza.Alignment.C
        Me.TE_B_T_T_Slot.ConfigText = "T_Slot"
        Me.TE_B_T_T_Slot.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_T_Slot.Location = New System.Drawing.Point(0, 400)
        Me.TE_B_T_T_Slot.LayoutKey = "X=1;Y=6;NO_TEXT"
        Me.TE_B_T_T_Slot.Name = "TE_B_T_T_Slot"
        Me.TE_B_T_T_Slot.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_T_Slot.SourceText = "TT_T_Slot"
        Me.TE_B_T_T_Slot.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_T_Slot.TabIndex = 1
        Me.TE_B_T_T_Slot.TabStop = False
        Me.TE_B_T_T_Slot.Tag = ""
        '
        'TE_LBL_Number
        '
        Me.TE_LBL_Number.ConfigText = ""
        Me.TE_LBL_Number.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_LBL_Number.ForeColor = System.Drawing.Color.Black
        Me.TE_LBL_Number.Location = New System.Drawing.Point(0, 0)
        Me.TE_LBL_Number.LayoutKey = ""
        Me.TE_LBL_Number.Name = "TE_LBL_Number"
        Me.TE_LBL_Number.Size = New System.Drawing.Size(20, 20)
        Me.TE_LBL_Number.SourceText = "TE_LBL_Number"
        Me.TE_LBL_Number.NominalSize = New System.Drawing.Size(20, 20)
        Me.TE_LBL_Number.TabIndex = 6
        Me.TE_LBL_Number.Tag = ""
        Me.TE_LBL_Number.Text = "Nr.:"
        Me.TE_LBL_Number.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_G_SD
        '
        Me.TE_G_SD.BackColor = System.Drawing.Color.White
        Me.TE_G_SD.Controls.Add(Me.TE_L_Z_Wiggle)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Pierce_Time)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Z_Wiggle)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Pierce_Time)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Lead_In)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Lead_In)
        Me.TE_G_SD.Controls.Add(Me.TE_C_Round_Tabs)
        Me.TE_G_SD.Controls.Add(Me.TE_L_TH_Starts)
        Me.TE_G_SD.Controls.Add(Me.TE_V_TH_Starts)
        Me.TE_G_SD.Controls.Add(Me.TE_L_TH_Finish)
        Me.TE_G_SD.Controls.Add(Me.TE_V_TH_Finish)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Peck)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Peck)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Default)
        Me.TE_G_SD.Controls.Add(Me.TE_L_IT_D2)
        Me.TE_G_SD.Controls.Add(Me.TE_V_FZ_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_OT_D1)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Rpm)
        Me.TE_G_SD.Controls.Add(Me.TE_L_IT_D1)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Fz)
        Me.TE_G_SD.Controls.Add(Me.TE_L_OT_D2)
        Me.TE_G_SD.Controls.Add(Me.TE_V_F_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Pitch)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_Vc_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Step_Height)
        Me.TE_G_SD.Controls.Add(Me.TE_V_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_T_Osc)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Fz_D)
        Me.TE_G_SD.Controls.Add(Me.TE_L_T_Width)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Plunge_Angle)
        Me.TE_G_SD.Controls.Add(Me.TE_L_T_Stepover)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Stepover)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Stepover)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Dpp)
        Me.TE_G_SD.Controls.Add(Me.TE_L_SDR_SD)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_Vc_D)
        Me.TE_G_SD.Controls.Add(Me.TE_L_SDR_Vc)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Rpm_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Rpm)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Rpm_D)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Fz)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_Vc)
        Me.TE_G_SD.Controls.Add(Me.TE_L_F)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_SD_D)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Plunge_Angle)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_SD_F)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Dpp)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Finishing)
        Me.TE_G_SD.Controls.Add(Me.TE_L_Drilling)
        Me.TE_G_SD.Controls.Add(Me.TE_SDR_SD)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Step_Height)
        Me.TE_G_SD.Controls.Add(Me.TE_V_T_Stepover)
        Me.TE_G_SD.Controls.Add(Me.TE_V_T_Width)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Dpp_F)
        Me.TE_G_SD.Controls.Add(Me.TE_V_OT_D2)
        Me.TE_G_SD.Controls.Add(Me.TE_V_T_Osc)
        Me.TE_G_SD.Controls.Add(Me.TE_V_IT_D2)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Dpp_D)
        Me.TE_G_SD.Controls.Add(Me.TE_V_OT_D1)
        Me.TE_G_SD.Controls.Add(Me.TE_V_Pitch)
        Me.TE_G_SD.Controls.Add(Me.TE_V_IT_D1)
        Me.TE_G_SD.Location = New System.Drawing.Point(350, 0)
        Me.TE_G_SD.LayoutKey = ""
        Me.TE_G_SD.Name = "TE_G_SD"
        Me.TE_G_SD.Size = New System.Drawing.Size(280, 520)
        Me.TE_G_SD.TabIndex = 2
        '
        'TE_L_Z_Wiggle
        '
        Me.TE_L_Z_Wiggle.ConfigText = ""
        Me.TE_L_Z_Wiggle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Z_Wiggle.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Z_Wiggle.Location = New System.Drawing.Point(0, 440)
        Me.TE_L_Z_Wiggle.LayoutKey = "X=1;Y=22"
        Me.TE_L_Z_Wiggle.Name = "TE_L_Z_Wiggle"
        Me.TE_L_Z_Wiggle.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Z_Wiggle.SourceText = "TP_Z_Wiggle"
        Me.TE_L_Z_Wiggle.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Z_Wiggle.TabIndex = 2013
        Me.TE_L_Z_Wiggle.Tag = ""
        Me.TE_L_Z_Wiggle.Text = "Einpendelzustellung:"
        Me.TE_L_Z_Wiggle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Pierce_Time
        '
        Me.TE_L_Pierce_Time.ConfigText = ""
        Me.TE_L_Pierce_Time.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Pierce_Time.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Pierce_Time.Location = New System.Drawing.Point(0, 380)
        Me.TE_L_Pierce_Time.LayoutKey = "X=1;Y=20"
        Me.TE_L_Pierce_Time.Name = "TE_L_Pierce_Time"
        Me.TE_L_Pierce_Time.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Pierce_Time.SourceText = "TP_Pierce_Time"
        Me.TE_L_Pierce_Time.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Pierce_Time.TabIndex = 2512
        Me.TE_L_Pierce_Time.Tag = ""
        Me.TE_L_Pierce_Time.Text = "Durchstechzeit:"
        Me.TE_L_Pierce_Time.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_Z_Wiggle
        '
        Me.TE_V_Z_Wiggle.Auto = True
        Me.TE_V_Z_Wiggle.BackColor = System.Drawing.Color.White
        Me.TE_V_Z_Wiggle.ConfigText = "Z_Wiggle"
        Me.TE_V_Z_Wiggle.Custom_Format = ""
        Me.TE_V_Z_Wiggle.DefaultValue = 0.0R
        Me.TE_V_Z_Wiggle.Inc = -1.0R
        Me.TE_V_Z_Wiggle.Location = New System.Drawing.Point(40, 440)
        Me.TE_V_Z_Wiggle.LayoutKey = "X=2;Y=22"
        Me.TE_V_Z_Wiggle.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Z_Wiggle.Max = 2.0R
        Me.TE_V_Z_Wiggle.Min = 0.0R
        Me.TE_V_Z_Wiggle.Name = "TE_V_Z_Wiggle"
        Me.TE_V_Z_Wiggle.Options = ""
        Me.TE_V_Z_Wiggle.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Z_Wiggle.SourceText = "TP_Z_Wiggle"
        Me.TE_V_Z_Wiggle.Stellen = -1
        Me.TE_V_Z_Wiggle.Steps = True
        Me.TE_V_Z_Wiggle.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Z_Wiggle.TabIndex = 2014
        Me.TE_V_Z_Wiggle.Tag = ""
        Me.TE_V_Z_Wiggle.Unit = Calleza.Unit2.Int
        '
        'TE_V_Pierce_Time
        '
        Me.TE_V_Pierce_Time.Auto = False
        Me.TE_V_Pierce_Time.BackColor = System.Drawing.Color.White
        Me.TE_V_Pierce_Time.ConfigText = "Pierce_Time"
        Me.TE_V_Pierce_Time.Custom_Format = ""
        Me.TE_V_Pierce_Time.DefaultValue = 0.0R
        Me.TE_V_Pierce_Time.Inc = -1.0R
        Me.TE_V_Pierce_Time.Location = New System.Drawing.Point(40, 380)
        Me.TE_V_Pierce_Time.LayoutKey = "X=2;Y=20"
        Me.TE_V_Pierce_Time.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Pierce_Time.Max = 1000.0R
        Me.TE_V_Pierce_Time.Min = 0.0R
        Me.TE_V_Pierce_Time.Name = "TE_V_Pierce_Time"
        Me.TE_V_Pierce_Time.Options = ""
        Me.TE_V_Pierce_Time.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Pierce_Time.SourceText = "TP_Pierce_Time"
        Me.TE_V_Pierce_Time.Stellen = -1
        Me.TE_V_Pierce_Time.Steps = False
        Me.TE_V_Pierce_Time.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Pierce_Time.TabIndex = 2513
        Me.TE_V_Pierce_Time.Tag = ""
        Me.TE_V_Pierce_Time.Unit = Calleza.Unit2.Length
        '
        'TE_L_Lead_In
        '
        Me.TE_L_Lead_In.ConfigText = ""
        Me.TE_L_Lead_In.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Lead_In.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Lead_In.Location = New System.Drawing.Point(0, 400)
        Me.TE_L_Lead_In.LayoutKey = "X=1;Y=21"
        Me.TE_L_Lead_In.Name = "TE_L_Lead_In"
        Me.TE_L_Lead_In.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Lead_In.SourceText = "TP_Lead_In"
        Me.TE_L_Lead_In.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Lead_In.TabIndex = 2510
        Me.TE_L_Lead_In.Tag = ""
        Me.TE_L_Lead_In.Text = "Anfahren:"
        Me.TE_L_Lead_In.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_Lead_In
        '
        Me.TE_V_Lead_In.Auto = False
        Me.TE_V_Lead_In.BackColor = System.Drawing.Color.White
        Me.TE_V_Lead_In.ConfigText = "Lead_In"
        Me.TE_V_Lead_In.Custom_Format = ""
        Me.TE_V_Lead_In.DefaultValue = 0.0R
        Me.TE_V_Lead_In.Inc = -1.0R
        Me.TE_V_Lead_In.Location = New System.Drawing.Point(40, 400)
        Me.TE_V_Lead_In.LayoutKey = "X=2;Y=21"
        Me.TE_V_Lead_In.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Lead_In.Max = 1000.0R
        Me.TE_V_Lead_In.Min = 0.0R
        Me.TE_V_Lead_In.Name = "TE_V_Lead_In"
        Me.TE_V_Lead_In.Options = ""
        Me.TE_V_Lead_In.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Lead_In.SourceText = "TP_Lead_In"
        Me.TE_V_Lead_In.Stellen = -1
        Me.TE_V_Lead_In.Steps = False
        Me.TE_V_Lead_In.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Lead_In.TabIndex = 2511
        Me.TE_V_Lead_In.Tag = ""
        Me.TE_V_Lead_In.Unit = Calleza.Unit2.Length
        '
        'TE_C_Round_Tabs
        '
        Me.TE_C_Round_Tabs.BackColor = System.Drawing.Color.White
        Me.TE_C_Round_Tabs.ConfigText = ""
        Me.TE_C_Round_Tabs.DefaultChecked = False
        Me.TE_C_Round_Tabs.ForeColor = System.Drawing.Color.Black
        Me.TE_C_Round_Tabs.Location = New System.Drawing.Point(0, 260)
        Me.TE_C_Round_Tabs.LayoutKey = "X=1;Y=14;L=2;ALIGN=R"
        Me.TE_C_Round_Tabs.Name = "TE_C_Round_Tabs"
        Me.TE_C_Round_Tabs.Size = New System.Drawing.Size(117, 20)
        Me.TE_C_Round_Tabs.SourceText = "TP_Round_Tabs"
        Me.TE_C_Round_Tabs.NominalSize = New System.Drawing.Size(120, 20)
        Me.TE_C_Round_Tabs.TabIndex = 2509
        '
        'TE_L_TH_Starts
        '
        Me.TE_L_TH_Starts.ConfigText = ""
        Me.TE_L_TH_Starts.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_TH_Starts.ForeColor = System.Drawing.Color.Black
        Me.TE_L_TH_Starts.Location = New System.Drawing.Point(0, 300)
        Me.TE_L_TH_Starts.LayoutKey = "X=1;Y=16"
        Me.TE_L_TH_Starts.Name = "TE_L_TH_Starts"
        Me.TE_L_TH_Starts.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_TH_Starts.SourceText = "TP_TH_Starts"
        Me.TE_L_TH_Starts.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_TH_Starts.TabIndex = 2507
        Me.TE_L_TH_Starts.Tag = ""
        Me.TE_L_TH_Starts.Text = "Gänge:"
        Me.TE_L_TH_Starts.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_TH_Starts
        '
        Me.TE_V_TH_Starts.Auto = False
        Me.TE_V_TH_Starts.BackColor = System.Drawing.Color.White
        Me.TE_V_TH_Starts.ConfigText = "TH_Starts"
        Me.TE_V_TH_Starts.Custom_Format = ""
        Me.TE_V_TH_Starts.DefaultValue = 1.0R
        Me.TE_V_TH_Starts.Inc = -1.0R
        Me.TE_V_TH_Starts.Location = New System.Drawing.Point(40, 300)
        Me.TE_V_TH_Starts.LayoutKey = "X=2;Y=16"
        Me.TE_V_TH_Starts.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_TH_Starts.Max = 1000000.0R
        Me.TE_V_TH_Starts.Min = 1.0R
        Me.TE_V_TH_Starts.Name = "TE_V_TH_Starts"
        Me.TE_V_TH_Starts.Options = ""
        Me.TE_V_TH_Starts.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_TH_Starts.SourceText = "TP_TH_Starts"
        Me.TE_V_TH_Starts.Stellen = -1
        Me.TE_V_TH_Starts.Steps = False
        Me.TE_V_TH_Starts.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_TH_Starts.TabIndex = 2508
        Me.TE_V_TH_Starts.Tag = ""
        Me.TE_V_TH_Starts.Unit = Calleza.Unit2.Int
        '
        'TE_L_TH_Finish
        '
        Me.TE_L_TH_Finish.ConfigText = ""
        Me.TE_L_TH_Finish.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_TH_Finish.ForeColor = System.Drawing.Color.Black
        Me.TE_L_TH_Finish.Location = New System.Drawing.Point(0, 360)
        Me.TE_L_TH_Finish.LayoutKey = "X=1;Y=19"
        Me.TE_L_TH_Finish.Name = "TE_L_TH_Finish"
        Me.TE_L_TH_Finish.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_TH_Finish.SourceText = "TP_TH_Finish"
        Me.TE_L_TH_Finish.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_TH_Finish.TabIndex = 2505
        Me.TE_L_TH_Finish.Tag = ""
        Me.TE_L_TH_Finish.Text = "Schlichten:"
        Me.TE_L_TH_Finish.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_TH_Finish
        '
        Me.TE_V_TH_Finish.Auto = False
        Me.TE_V_TH_Finish.BackColor = System.Drawing.Color.White
        Me.TE_V_TH_Finish.ConfigText = "TH_Finish"
        Me.TE_V_TH_Finish.Custom_Format = ""
        Me.TE_V_TH_Finish.DefaultValue = 1.0R
        Me.TE_V_TH_Finish.Inc = -1.0R
        Me.TE_V_TH_Finish.Location = New System.Drawing.Point(40, 360)
        Me.TE_V_TH_Finish.LayoutKey = "X=2;Y=19"
        Me.TE_V_TH_Finish.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_TH_Finish.Max = 1000000.0R
        Me.TE_V_TH_Finish.Min = 1.0R
        Me.TE_V_TH_Finish.Name = "TE_V_TH_Finish"
        Me.TE_V_TH_Finish.Options = ""
        Me.TE_V_TH_Finish.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_TH_Finish.SourceText = "TP_TH_Finish"
        Me.TE_V_TH_Finish.Stellen = -1
        Me.TE_V_TH_Finish.Steps = False
        Me.TE_V_TH_Finish.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_TH_Finish.TabIndex = 2506
        Me.TE_V_TH_Finish.Tag = ""
        Me.TE_V_TH_Finish.Unit = Calleza.Unit2.Int
        '
        'TE_V_Peck
        '
        Me.TE_V_Peck.Auto = False
        Me.TE_V_Peck.BackColor = System.Drawing.Color.White
        Me.TE_V_Peck.ConfigText = "Peck"
        Me.TE_V_Peck.Custom_Format = ""
        Me.TE_V_Peck.DefaultValue = 1.0R
        Me.TE_V_Peck.Inc = -1.0R
        Me.TE_V_Peck.Location = New System.Drawing.Point(200, 40)
        Me.TE_V_Peck.LayoutKey = "X=4;Y=3"
        Me.TE_V_Peck.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Peck.Max = 1000000.0R
        Me.TE_V_Peck.Min = 1.0R
        Me.TE_V_Peck.Name = "TE_V_Peck"
        Me.TE_V_Peck.Options = ""
        Me.TE_V_Peck.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Peck.SourceText = "TP_Peck"
        Me.TE_V_Peck.Stellen = -1
        Me.TE_V_Peck.Steps = False
        Me.TE_V_Peck.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Peck.TabIndex = 2301
        Me.TE_V_Peck.Tag = ""
        Me.TE_V_Peck.Unit = Calleza.Unit2.Int
        '
        'TE_L_Peck
        '
        Me.TE_L_Peck.ConfigText = ""
        Me.TE_L_Peck.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Peck.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Peck.Location = New System.Drawing.Point(160, 40)
        Me.TE_L_Peck.LayoutKey = "X=3;Y=3"
        Me.TE_L_Peck.Name = "TE_L_Peck"
        Me.TE_L_Peck.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Peck.SourceText = "TP_Peck"
        Me.TE_L_Peck.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Peck.TabIndex = 28
        Me.TE_L_Peck.Tag = ""
        Me.TE_L_Peck.Text = "Spanbrechen:"
        Me.TE_L_Peck.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_IT_D2
        '
        Me.TE_L_IT_D2.ConfigText = ""
        Me.TE_L_IT_D2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_IT_D2.ForeColor = System.Drawing.Color.Black
        Me.TE_L_IT_D2.Location = New System.Drawing.Point(160, 320)
        Me.TE_L_IT_D2.LayoutKey = "X=5;Y=17"
        Me.TE_L_IT_D2.Name = "TE_L_IT_D2"
        Me.TE_L_IT_D2.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_IT_D2.SourceText = "TP_IT_D2"
        Me.TE_L_IT_D2.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_IT_D2.TabIndex = 26
        Me.TE_L_IT_D2.Tag = ""
        Me.TE_L_IT_D2.Text = "End Ø:"
        Me.TE_L_IT_D2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_OT_D1
        '
        Me.TE_L_OT_D1.ConfigText = ""
        Me.TE_L_OT_D1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_OT_D1.ForeColor = System.Drawing.Color.Black
        Me.TE_L_OT_D1.Location = New System.Drawing.Point(0, 340)
        Me.TE_L_OT_D1.LayoutKey = "X=1;Y=18"
        Me.TE_L_OT_D1.Name = "TE_L_OT_D1"
        Me.TE_L_OT_D1.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_OT_D1.SourceText = "TP_OT_D1"
        Me.TE_L_OT_D1.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_OT_D1.TabIndex = 25
        Me.TE_L_OT_D1.Tag = ""
        Me.TE_L_OT_D1.Text = "Zapfen Ø:"
        Me.TE_L_OT_D1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_IT_D1
        '
        Me.TE_L_IT_D1.ConfigText = ""
        Me.TE_L_IT_D1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_IT_D1.ForeColor = System.Drawing.Color.Black
        Me.TE_L_IT_D1.Location = New System.Drawing.Point(0, 320)
        Me.TE_L_IT_D1.LayoutKey = "X=1;Y=17"
        Me.TE_L_IT_D1.Name = "TE_L_IT_D1"
        Me.TE_L_IT_D1.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_IT_D1.SourceText = "TP_IT_D1"
        Me.TE_L_IT_D1.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_IT_D1.TabIndex = 24
        Me.TE_L_IT_D1.Tag = ""
        Me.TE_L_IT_D1.Text = "Kernloch Ø:"
        Me.TE_L_IT_D1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_OT_D2
        '
        Me.TE_L_OT_D2.ConfigText = ""
        Me.TE_L_OT_D2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_OT_D2.ForeColor = System.Drawing.Color.Black
        Me.TE_L_OT_D2.Location = New System.Drawing.Point(160, 340)
        Me.TE_L_OT_D2.LayoutKey = "X=5;Y=18"
        Me.TE_L_OT_D2.Name = "TE_L_OT_D2"
        Me.TE_L_OT_D2.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_OT_D2.SourceText = "TP_OT_D2"
        Me.TE_L_OT_D2.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_OT_D2.TabIndex = 24
        Me.TE_L_OT_D2.Tag = ""
        Me.TE_L_OT_D2.Text = "End Ø:"
        Me.TE_L_OT_D2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Pitch
        '
        Me.TE_L_Pitch.ConfigText = ""
        Me.TE_L_Pitch.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Pitch.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Pitch.Location = New System.Drawing.Point(0, 280)
        Me.TE_L_Pitch.LayoutKey = "X=1;Y=15"
        Me.TE_L_Pitch.Name = "TE_L_Pitch"
        Me.TE_L_Pitch.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Pitch.SourceText = "TP_Pitch"
        Me.TE_L_Pitch.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Pitch.TabIndex = 23
        Me.TE_L_Pitch.Tag = ""
        Me.TE_L_Pitch.Text = "Gewindesteigung:"
        Me.TE_L_Pitch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Step_Height
        '
        Me.TE_L_Step_Height.ConfigText = ""
        Me.TE_L_Step_Height.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Step_Height.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Step_Height.Location = New System.Drawing.Point(0, 240)
        Me.TE_L_Step_Height.LayoutKey = "X=1;Y=13"
        Me.TE_L_Step_Height.Name = "TE_L_Step_Height"
        Me.TE_L_Step_Height.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Step_Height.SourceText = "TP_Step_Height"
        Me.TE_L_Step_Height.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Step_Height.TabIndex = 22
        Me.TE_L_Step_Height.Tag = ""
        Me.TE_L_Step_Height.Text = "Schrittweite:"
        Me.TE_L_Step_Height.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_T_Osc
        '
        Me.TE_L_T_Osc.ConfigText = ""
        Me.TE_L_T_Osc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_T_Osc.ForeColor = System.Drawing.Color.Black
        Me.TE_L_T_Osc.Location = New System.Drawing.Point(0, 219)
        Me.TE_L_T_Osc.LayoutKey = "X=1;Y=12"
        Me.TE_L_T_Osc.Name = "TE_L_T_Osc"
        Me.TE_L_T_Osc.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Osc.SourceText = "TP_T_Osc"
        Me.TE_L_T_Osc.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Osc.TabIndex = 21
        Me.TE_L_T_Osc.Tag = ""
        Me.TE_L_T_Osc.Text = "Wirbeloszillation:"
        Me.TE_L_T_Osc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_T_Width
        '
        Me.TE_L_T_Width.ConfigText = ""
        Me.TE_L_T_Width.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_T_Width.ForeColor = System.Drawing.Color.Black
        Me.TE_L_T_Width.Location = New System.Drawing.Point(0, 199)
        Me.TE_L_T_Width.LayoutKey = "X=1;Y=11"
        Me.TE_L_T_Width.Name = "TE_L_T_Width"
        Me.TE_L_T_Width.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Width.SourceText = "TP_T_Width"
        Me.TE_L_T_Width.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Width.TabIndex = 20
        Me.TE_L_T_Width.Tag = ""
        Me.TE_L_T_Width.Text = "Wirbelbreite:"
        Me.TE_L_T_Width.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_T_Stepover
        '
        Me.TE_L_T_Stepover.ConfigText = ""
        Me.TE_L_T_Stepover.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_T_Stepover.ForeColor = System.Drawing.Color.Black
        Me.TE_L_T_Stepover.Location = New System.Drawing.Point(0, 179)
        Me.TE_L_T_Stepover.LayoutKey = "X=1;Y=10"
        Me.TE_L_T_Stepover.Name = "TE_L_T_Stepover"
        Me.TE_L_T_Stepover.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Stepover.SourceText = "TP_T_Stepover"
        Me.TE_L_T_Stepover.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_T_Stepover.TabIndex = 19
        Me.TE_L_T_Stepover.Tag = ""
        Me.TE_L_T_Stepover.Text = "Wirbelzustellung:"
        Me.TE_L_T_Stepover.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Stepover
        '
        Me.TE_L_Stepover.ConfigText = ""
        Me.TE_L_Stepover.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Stepover.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Stepover.Location = New System.Drawing.Point(0, 159)
        Me.TE_L_Stepover.LayoutKey = "X=1;Y=9"
        Me.TE_L_Stepover.Name = "TE_L_Stepover"
        Me.TE_L_Stepover.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Stepover.SourceText = "TP_Stepover"
        Me.TE_L_Stepover.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Stepover.TabIndex = 18
        Me.TE_L_Stepover.Tag = ""
        Me.TE_L_Stepover.Text = "Räumzustellung:"
        Me.TE_L_Stepover.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_SDR_SD
        '
        Me.TE_L_SDR_SD.ConfigText = ""
        Me.TE_L_SDR_SD.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_SDR_SD.ForeColor = System.Drawing.Color.Black
        Me.TE_L_SDR_SD.Location = New System.Drawing.Point(0, 140)
        Me.TE_L_SDR_SD.LayoutKey = "X=1;Y=8"
        Me.TE_L_SDR_SD.Name = "TE_L_SDR_SD"
        Me.TE_L_SDR_SD.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_SDR_SD.SourceText = "TE_SDR_SD"
        Me.TE_L_SDR_SD.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_SDR_SD.TabIndex = 17
        Me.TE_L_SDR_SD.Tag = ""
        Me.TE_L_SDR_SD.Text = "Spandicke:"
        Me.TE_L_SDR_SD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_SDR_Vc
        '
        Me.TE_L_SDR_Vc.ConfigText = ""
        Me.TE_L_SDR_Vc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_SDR_Vc.ForeColor = System.Drawing.Color.Black
        Me.TE_L_SDR_Vc.Location = New System.Drawing.Point(0, 120)
        Me.TE_L_SDR_Vc.LayoutKey = "X=1;Y=7"
        Me.TE_L_SDR_Vc.Name = "TE_L_SDR_Vc"
        Me.TE_L_SDR_Vc.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_SDR_Vc.SourceText = "TE_SDR_Vc"
        Me.TE_L_SDR_Vc.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_SDR_Vc.TabIndex = 16
        Me.TE_L_SDR_Vc.Tag = ""
        Me.TE_L_SDR_Vc.Text = "Schnittgeschwindigkeit:"
        Me.TE_L_SDR_Vc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Rpm
        '
        Me.TE_L_Rpm.ConfigText = ""
        Me.TE_L_Rpm.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Rpm.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Rpm.Location = New System.Drawing.Point(0, 100)
        Me.TE_L_Rpm.LayoutKey = "X=1;Y=6"
        Me.TE_L_Rpm.Name = "TE_L_Rpm"
        Me.TE_L_Rpm.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Rpm.SourceText = "TP_RPM"
        Me.TE_L_Rpm.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Rpm.TabIndex = 15
        Me.TE_L_Rpm.Tag = ""
        Me.TE_L_Rpm.Text = "Drehzahl:"
        Me.TE_L_Rpm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Fz
        '
        Me.TE_L_Fz.ConfigText = ""
        Me.TE_L_Fz.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Fz.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Fz.Location = New System.Drawing.Point(0, 80)
        Me.TE_L_Fz.LayoutKey = "X=1;Y=5"
        Me.TE_L_Fz.Name = "TE_L_Fz"
        Me.TE_L_Fz.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Fz.SourceText = "TP_Fz"
        Me.TE_L_Fz.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Fz.TabIndex = 14
        Me.TE_L_Fz.Tag = ""
        Me.TE_L_Fz.Text = "Eintauchgeschwindigkeit:"
        Me.TE_L_Fz.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_F
        '
        Me.TE_L_F.ConfigText = ""
        Me.TE_L_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_F.ForeColor = System.Drawing.Color.Black
        Me.TE_L_F.Location = New System.Drawing.Point(0, 60)
        Me.TE_L_F.LayoutKey = "X=1;Y=4"
        Me.TE_L_F.Name = "TE_L_F"
        Me.TE_L_F.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_F.SourceText = "TP_F"
        Me.TE_L_F.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_F.TabIndex = 13
        Me.TE_L_F.Tag = ""
        Me.TE_L_F.Text = "Vorschubgeschwindigkeit:"
        Me.TE_L_F.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Plunge_Angle
        '
        Me.TE_L_Plunge_Angle.ConfigText = ""
        Me.TE_L_Plunge_Angle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Plunge_Angle.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Plunge_Angle.Location = New System.Drawing.Point(0, 40)
        Me.TE_L_Plunge_Angle.LayoutKey = "X=1;Y=3"
        Me.TE_L_Plunge_Angle.Name = "TE_L_Plunge_Angle"
        Me.TE_L_Plunge_Angle.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Plunge_Angle.SourceText = "TP_Plunge_Angle"
        Me.TE_L_Plunge_Angle.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Plunge_Angle.TabIndex = 12
        Me.TE_L_Plunge_Angle.Tag = ""
        Me.TE_L_Plunge_Angle.Text = "Eintauchwinkel:"
        Me.TE_L_Plunge_Angle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Dpp
        '
        Me.TE_L_Dpp.ConfigText = ""
        Me.TE_L_Dpp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Dpp.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Dpp.Location = New System.Drawing.Point(0, 20)
        Me.TE_L_Dpp.LayoutKey = "X=1;Y=2"
        Me.TE_L_Dpp.Name = "TE_L_Dpp"
        Me.TE_L_Dpp.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Dpp.SourceText = "TP_DPP"
        Me.TE_L_Dpp.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Dpp.TabIndex = 11
        Me.TE_L_Dpp.Tag = ""
        Me.TE_L_Dpp.Text = "Tiefenzustellung:"
        Me.TE_L_Dpp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Center_Dia
        '
        Me.TE_L_Center_Dia.ConfigText = ""
        Me.TE_L_Center_Dia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Center_Dia.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Center_Dia.Location = New System.Drawing.Point(0, 320)
        Me.TE_L_Center_Dia.LayoutKey = "X=1;Y=4"
        Me.TE_L_Center_Dia.Name = "TE_L_Center_Dia"
        Me.TE_L_Center_Dia.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Center_Dia.SourceText = "TP_L_Center_Dia"
        Me.TE_L_Center_Dia.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Center_Dia.TabIndex = 2514
        Me.TE_L_Center_Dia.Tag = ""
        Me.TE_L_Center_Dia.Text = "Durchm. Ø2:"
        Me.TE_L_Center_Dia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_Center_Dia
        '
        Me.TE_V_Center_Dia.Auto = True
        Me.TE_V_Center_Dia.BackColor = System.Drawing.Color.White
        Me.TE_V_Center_Dia.ConfigText = "Center_Dia"
        Me.TE_V_Center_Dia.Custom_Format = ""
        Me.TE_V_Center_Dia.DefaultValue = 0.0R
        Me.TE_V_Center_Dia.Inc = -1.0R
        Me.TE_V_Center_Dia.Location = New System.Drawing.Point(99, 320)
        Me.TE_V_Center_Dia.LayoutKey = "X=2;Y=4"
        Me.TE_V_Center_Dia.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Center_Dia.Max = 2.0R
        Me.TE_V_Center_Dia.Min = 0.0R
        Me.TE_V_Center_Dia.Name = "TE_V_Center_Dia"
        Me.TE_V_Center_Dia.Options = ""
        Me.TE_V_Center_Dia.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Center_Dia.SourceText = "TP_Center_Dia"
        Me.TE_V_Center_Dia.Stellen = -1
        Me.TE_V_Center_Dia.Steps = True
        Me.TE_V_Center_Dia.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Center_Dia.TabIndex = 2515
        Me.TE_V_Center_Dia.Tag = ""
        Me.TE_V_Center_Dia.Unit = Calleza.Unit2.Int
        '
        'TE_G_BR
        '
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Obenunten)
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Bohrer)
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Fase)
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Profil)
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Gewinde)
        Me.TE_G_BR.Controls.Add(Me.TE_B_T_Laser)
        Me.TE_G_BR.Location = New System.Drawing.Point(270, 20)
        Me.TE_G_BR.LayoutKey = ""
        Me.TE_G_BR.Name = "TE_G_BR"
        Me.TE_G_BR.Size = New System.Drawing.Size(80, 497)
        Me.TE_G_BR.TabIndex = 3
        '
        'TE_B_T_Obenunten
        '
        Me.TE_B_T_Obenunten.PicSpec = "Fräser_Obenunten"
        Me.TE_B_T_Obenunten.Align = Calleza.Alignment.C
        Me.TE_B_T_Obenunten.ConfigText = "Obenunten"
        Me.TE_B_T_Obenunten.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_B_T_Obenunten.Location = New System.Drawing.Point(0, 240)
        Me.TE_B_T_Obenunten.LayoutKey = "X=1;Y=4;NO_TEXT"
        Me.TE_B_T_Obenunten.Name = "TE_B_T_Obenunten"
        Me.TE_B_T_Obenunten.Size = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Obenunten.SourceText = "TT_Obenunten"
        Me.TE_B_T_Obenunten.NominalSize = New System.Drawing.Size(80, 80)
        Me.TE_B_T_Obenunten.TabIndex = 1
        Me.TE_B_T_Obenunten.TabStop = False
        Me.TE_B_T_Obenunten.Tag = ""
        '
        'TE_G_M
        '
        Me.TE_G_M.Controls.Add(Me.TE_C_TDD)
        Me.TE_G_M.Controls.Add(Me.TE_C_TDT)
        Me.TE_G_M.Controls.Add(Me.TE_L_TDH)
        Me.TE_G_M.Controls.Add(Me.TE_V_TDH)
        Me.TE_G_M.Controls.Add(Me.TE_L_Center_Dia)
        Me.TE_G_M.Controls.Add(Me.TE_L_Z_Shift)
        Me.TE_G_M.Controls.Add(Me.TE_V_Center_Dia)
        Me.TE_G_M.Controls.Add(Me.TE_V_Z_Shift)
        Me.TE_G_M.Controls.Add(Me.TE_L_LOC)
        Me.TE_G_M.Controls.Add(Me.TE_V_LOC)
        Me.TE_G_M.Controls.Add(Me.TE_L_Flutes)
        Me.TE_G_M.Controls.Add(Me.TE_L_Diameter)
        Me.TE_G_M.Controls.Add(Me.TE_L_Tip_Dia)
        Me.TE_G_M.Controls.Add(Me.TE_L_H_Cut)
        Me.TE_G_M.Controls.Add(Me.TE_L_Offset)
        Me.TE_G_M.Controls.Add(Me.TE_L_R_Edge)
        Me.TE_G_M.Controls.Add(Me.TE_L_Angle)
        Me.TE_G_M.Controls.Add(Me.TE_L_Typ)
        Me.TE_G_M.Controls.Add(Me.TE_P_Typ)
        Me.TE_G_M.Controls.Add(Me.TE_V_Tip_Dia)
        Me.TE_G_M.Controls.Add(Me.TE_V_Flutes)
        Me.TE_G_M.Controls.Add(Me.TE_V_Offset)
        Me.TE_G_M.Controls.Add(Me.TE_V_R_Edge)
        Me.TE_G_M.Controls.Add(Me.TE_V_Angle)
        Me.TE_G_M.Controls.Add(Me.TE_V_Diameter)
        Me.TE_G_M.Controls.Add(Me.TE_V_H_Cut)
        Me.TE_G_M.Location = New System.Drawing.Point(80, 20)
        Me.TE_G_M.LayoutKey = ""
        Me.TE_G_M.Name = "TE_G_M"
        Me.TE_G_M.Size = New System.Drawing.Size(184, 559)
        Me.TE_G_M.TabIndex = 4
        '
        'TE_C_TDD
        '
        Me.TE_C_TDD.BackColor = System.Drawing.Color.White
        Me.TE_C_TDD.ConfigText = "TDD"
        Me.TE_C_TDD.DefaultChecked = False
        Me.TE_C_TDD.ForeColor = System.Drawing.Color.Black
        Me.TE_C_TDD.Location = New System.Drawing.Point(58, 542)
        Me.TE_C_TDD.LayoutKey = "X=1;Y=15;L=2;ALIGN=R"
        Me.TE_C_TDD.Name = "TE_C_TDD"
        Me.TE_C_TDD.Size = New System.Drawing.Size(117, 20)
        Me.TE_C_TDD.SourceText = "TP_TDD"
        Me.TE_C_TDD.NominalSize = New System.Drawing.Size(120, 20)
        Me.TE_C_TDD.TabIndex = 2519
        '
        'TE_C_TDT
        '
        Me.TE_C_TDT.BackColor = System.Drawing.Color.White
        Me.TE_C_TDT.ConfigText = "TDT"
        Me.TE_C_TDT.DefaultChecked = False
        Me.TE_C_TDT.ForeColor = System.Drawing.Color.Black
        Me.TE_C_TDT.Location = New System.Drawing.Point(58, 523)
        Me.TE_C_TDT.LayoutKey = "X=1;Y=14;L=2;ALIGN=R"
        Me.TE_C_TDT.Name = "TE_C_TDT"
        Me.TE_C_TDT.Size = New System.Drawing.Size(117, 20)
        Me.TE_C_TDT.SourceText = "TP_TDT"
        Me.TE_C_TDT.NominalSize = New System.Drawing.Size(120, 20)
        Me.TE_C_TDT.TabIndex = 2518
        '
        'TE_L_TDH
        '
        Me.TE_L_TDH.ConfigText = ""
        Me.TE_L_TDH.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_TDH.ForeColor = System.Drawing.Color.Black
        Me.TE_L_TDH.Location = New System.Drawing.Point(-1, 482)
        Me.TE_L_TDH.LayoutKey = "X=1;Y=12"
        Me.TE_L_TDH.Name = "TE_L_TDH"
        Me.TE_L_TDH.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_TDH.SourceText = "TP_TDH"
        Me.TE_L_TDH.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_TDH.TabIndex = 2516
        Me.TE_L_TDH.Tag = ""
        Me.TE_L_TDH.Text = "Höhe H:"
        Me.TE_L_TDH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_TDH
        '
        Me.TE_V_TDH.Auto = True
        Me.TE_V_TDH.BackColor = System.Drawing.Color.White
        Me.TE_V_TDH.ConfigText = "TDH"
        Me.TE_V_TDH.Custom_Format = ""
        Me.TE_V_TDH.DefaultValue = 1.0R
        Me.TE_V_TDH.Inc = -1.0R
        Me.TE_V_TDH.Location = New System.Drawing.Point(99, 482)
        Me.TE_V_TDH.LayoutKey = "X=2;Y=12"
        Me.TE_V_TDH.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_TDH.Max = 1000.0R
        Me.TE_V_TDH.Min = 1.0R
        Me.TE_V_TDH.Name = "TE_V_TDH"
        Me.TE_V_TDH.Options = ""
        Me.TE_V_TDH.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_TDH.SourceText = "TP_TDH"
        Me.TE_V_TDH.Stellen = -1
        Me.TE_V_TDH.Steps = True
        Me.TE_V_TDH.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_TDH.TabIndex = 2517
        Me.TE_V_TDH.Tag = ""
        Me.TE_V_TDH.Unit = Calleza.Unit2.Int
        '
        'TE_L_Z_Shift
        '
        Me.TE_L_Z_Shift.ConfigText = ""
        Me.TE_L_Z_Shift.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Z_Shift.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Z_Shift.Location = New System.Drawing.Point(-1, 460)
        Me.TE_L_Z_Shift.LayoutKey = "X=1;Y=11"
        Me.TE_L_Z_Shift.Name = "TE_L_Z_Shift"
        Me.TE_L_Z_Shift.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Z_Shift.SourceText = "TP_Z_Shift"
        Me.TE_L_Z_Shift.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Z_Shift.TabIndex = 2011
        Me.TE_L_Z_Shift.Tag = ""
        Me.TE_L_Z_Shift.Text = "Z Verschiebung Z:"
        Me.TE_L_Z_Shift.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_Z_Shift
        '
        Me.TE_V_Z_Shift.Auto = True
        Me.TE_V_Z_Shift.BackColor = System.Drawing.Color.White
        Me.TE_V_Z_Shift.ConfigText = "Z_Shift"
        Me.TE_V_Z_Shift.Custom_Format = ""
        Me.TE_V_Z_Shift.DefaultValue = 1.0R
        Me.TE_V_Z_Shift.Inc = -1.0R
        Me.TE_V_Z_Shift.Location = New System.Drawing.Point(99, 460)
        Me.TE_V_Z_Shift.LayoutKey = "X=2;Y=11"
        Me.TE_V_Z_Shift.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_Z_Shift.Max = 1000.0R
        Me.TE_V_Z_Shift.Min = 1.0R
        Me.TE_V_Z_Shift.Name = "TE_V_Z_Shift"
        Me.TE_V_Z_Shift.Options = ""
        Me.TE_V_Z_Shift.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_Z_Shift.SourceText = "TP_Z_Shift"
        Me.TE_V_Z_Shift.Stellen = -1
        Me.TE_V_Z_Shift.Steps = True
        Me.TE_V_Z_Shift.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_Z_Shift.TabIndex = 2012
        Me.TE_V_Z_Shift.Tag = ""
        Me.TE_V_Z_Shift.Unit = Calleza.Unit2.Int
        '
        'TE_L_LOC
        '
        Me.TE_L_LOC.ConfigText = ""
        Me.TE_L_LOC.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_LOC.ForeColor = System.Drawing.Color.Black
        Me.TE_L_LOC.Location = New System.Drawing.Point(-1, 440)
        Me.TE_L_LOC.LayoutKey = "X=1;Y=10"
        Me.TE_L_LOC.Name = "TE_L_LOC"
        Me.TE_L_LOC.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_LOC.SourceText = "TP_LOC"
        Me.TE_L_LOC.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_LOC.TabIndex = 2009
        Me.TE_L_LOC.Tag = ""
        Me.TE_L_LOC.Text = "Schneidenlänge NL:"
        Me.TE_L_LOC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_V_LOC
        '
        Me.TE_V_LOC.Auto = True
        Me.TE_V_LOC.BackColor = System.Drawing.Color.White
        Me.TE_V_LOC.ConfigText = "LOC"
        Me.TE_V_LOC.Custom_Format = ""
        Me.TE_V_LOC.DefaultValue = 1.0R
        Me.TE_V_LOC.Inc = -1.0R
        Me.TE_V_LOC.Location = New System.Drawing.Point(99, 440)
        Me.TE_V_LOC.LayoutKey = "X=2;Y=10"
        Me.TE_V_LOC.Margin = New System.Windows.Forms.Padding(5)
        Me.TE_V_LOC.Max = 1000.0R
        Me.TE_V_LOC.Min = 1.0R
        Me.TE_V_LOC.Name = "TE_V_LOC"
        Me.TE_V_LOC.Options = ""
        Me.TE_V_LOC.Size = New System.Drawing.Size(80, 20)
        Me.TE_V_LOC.SourceText = "TP_LOC"
        Me.TE_V_LOC.Stellen = -1
        Me.TE_V_LOC.Steps = True
        Me.TE_V_LOC.NominalSize = New System.Drawing.Size(80, 20)
        Me.TE_V_LOC.TabIndex = 2010
        Me.TE_V_LOC.Tag = ""
        Me.TE_V_LOC.Unit = Calleza.Unit2.Int
        '
        'TE_L_Flutes
        '
        Me.TE_L_Flutes.ConfigText = ""
        Me.TE_L_Flutes.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Flutes.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Flutes.Location = New System.Drawing.Point(-1, 504)
        Me.TE_L_Flutes.LayoutKey = "X=1;Y=13"
        Me.TE_L_Flutes.Name = "TE_L_Flutes"
        Me.TE_L_Flutes.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Flutes.SourceText = "TP_Flutes"
        Me.TE_L_Flutes.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Flutes.TabIndex = 11
        Me.TE_L_Flutes.Tag = ""
        Me.TE_L_Flutes.Text = "Schneiden:"
        Me.TE_L_Flutes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Diameter
        '
        Me.TE_L_Diameter.ConfigText = ""
        Me.TE_L_Diameter.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Diameter.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Diameter.Location = New System.Drawing.Point(0, 300)
        Me.TE_L_Diameter.LayoutKey = "X=1;Y=3"
        Me.TE_L_Diameter.Name = "TE_L_Diameter"
        Me.TE_L_Diameter.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Diameter.SourceText = "TP_Diameter"
        Me.TE_L_Diameter.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Diameter.TabIndex = 10
        Me.TE_L_Diameter.Tag = ""
        Me.TE_L_Diameter.Text = "Durchmesser:"
        Me.TE_L_Diameter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Tip_Dia
        '
        Me.TE_L_Tip_Dia.ConfigText = ""
        Me.TE_L_Tip_Dia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Tip_Dia.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Tip_Dia.Location = New System.Drawing.Point(0, 400)
        Me.TE_L_Tip_Dia.LayoutKey = "X=1;Y=8"
        Me.TE_L_Tip_Dia.Name = "TE_L_Tip_Dia"
        Me.TE_L_Tip_Dia.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Tip_Dia.SourceText = "TP_Tip_Dia"
        Me.TE_L_Tip_Dia.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Tip_Dia.TabIndex = 9
        Me.TE_L_Tip_Dia.Tag = ""
        Me.TE_L_Tip_Dia.Text = "Durchm. Ø2:"
        Me.TE_L_Tip_Dia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_H_Cut
        '
        Me.TE_L_H_Cut.ConfigText = ""
        Me.TE_L_H_Cut.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_H_Cut.ForeColor = System.Drawing.Color.Black
        Me.TE_L_H_Cut.Location = New System.Drawing.Point(0, 380)
        Me.TE_L_H_Cut.LayoutKey = "X=1;Y=7"
        Me.TE_L_H_Cut.Name = "TE_L_H_Cut"
        Me.TE_L_H_Cut.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_H_Cut.SourceText = "TP_H_Cut"
        Me.TE_L_H_Cut.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_H_Cut.TabIndex = 8
        Me.TE_L_H_Cut.Tag = ""
        Me.TE_L_H_Cut.Text = "Höhe H:"
        Me.TE_L_H_Cut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Offset
        '
        Me.TE_L_Offset.ConfigText = ""
        Me.TE_L_Offset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Offset.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Offset.Location = New System.Drawing.Point(0, 420)
        Me.TE_L_Offset.LayoutKey = "X=1;Y=9"
        Me.TE_L_Offset.Name = "TE_L_Offset"
        Me.TE_L_Offset.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Offset.SourceText = "TP_Offset"
        Me.TE_L_Offset.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Offset.TabIndex = 7
        Me.TE_L_Offset.Tag = ""
        Me.TE_L_Offset.Text = "Versatz A:"
        Me.TE_L_Offset.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_R_Edge
        '
        Me.TE_L_R_Edge.ConfigText = ""
        Me.TE_L_R_Edge.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_R_Edge.ForeColor = System.Drawing.Color.Black
        Me.TE_L_R_Edge.Location = New System.Drawing.Point(0, 360)
        Me.TE_L_R_Edge.LayoutKey = "X=1;Y=6"
        Me.TE_L_R_Edge.Name = "TE_L_R_Edge"
        Me.TE_L_R_Edge.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_R_Edge.SourceText = "TP_R_Edge"
        Me.TE_L_R_Edge.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_R_Edge.TabIndex = 6
        Me.TE_L_R_Edge.Tag = ""
        Me.TE_L_R_Edge.Text = "Radius R:"
        Me.TE_L_R_Edge.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_L_Angle
        '
        Me.TE_L_Angle.ConfigText = ""
        Me.TE_L_Angle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Angle.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Angle.Location = New System.Drawing.Point(0, 340)
        Me.TE_L_Angle.LayoutKey = "X=1;Y=5"
        Me.TE_L_Angle.Name = "TE_L_Angle"
        Me.TE_L_Angle.Size = New System.Drawing.Size(40, 20)
        Me.TE_L_Angle.SourceText = "TP_Angle"
        Me.TE_L_Angle.NominalSize = New System.Drawing.Size(40, 20)
        Me.TE_L_Angle.TabIndex = 5
        Me.TE_L_Angle.Tag = ""
        Me.TE_L_Angle.Text = "Winkel α:"
        Me.TE_L_Angle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TE_G_LU
        '
        Me.TE_G_LU.Controls.Add(Me.TE_B_Cool_Mist)
        Me.TE_G_LU.Controls.Add(Me.TE_B_Cool_Flood)
        Me.TE_G_LU.Controls.Add(Me.TE_B_OK)
        Me.TE_G_LU.Controls.Add(Me.TE_B_Locked)
        Me.TE_G_LU.Location = New System.Drawing.Point(0, 606)
        Me.TE_G_LU.LayoutKey = ""
        Me.TE_G_LU.Name = "TE_G_LU"
        Me.TE_G_LU.Size = New System.Drawing.Size(320, 80)
        Me.TE_G_LU.TabIndex = 3
        '
        'TE_L_Name
        '
        Me.TE_L_Name.ConfigText = ""
        Me.TE_L_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TE_L_Name.ForeColor = System.Drawing.Color.Black
        Me.TE_L_Name.Location = New System.Drawing.Point(87, 0)
        Me.TE_L_Name.LayoutKey = ""
        Me.TE_L_Name.Name = "TE_L_Name"
        Me.TE_L_Name.Size = New System.Drawing.Size(35, 20)
        Me.TE_L_Name.SourceText = "TE_L_Name"
        Me.TE_L_Name.NominalSize = New System.Drawing.Size(35, 20)
        Me.TE_L_Name.TabIndex = 7
        Me.TE_L_Name.Tag = ""
        Me.TE_L_Name.Text = "Name:"
        Me.TE_L_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolEditDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(881, 686)
        Me.Controls.Add(Me.TE_L_Name)
        Me.Controls.Add(Me.TE_LBL_Number)
        Me.Controls.Add(Me.TE_G_LU)
        Me.Controls.Add(Me.TE_E_Name)
        Me.Controls.Add(Me.TE_V_Number)
        Me.Controls.Add(Me.TE_G_M)
        Me.Controls.Add(Me.TE_G_BR)
        Me.Controls.Add(Me.TE_G_SD)
        Me.Controls.Add(Me.TE_G_BL)
        Me.Controls.Add(Me.TE_P_Preview)
        Me.Controls.Add(Me.TE_L_PS)
        Me.Controls.Add(Me.TE_E_Comment)
        Me.Name = "DLG_TE"
        Me.SourceText = "DLG_TE"
        Me.Text = "d_Tool_Edit"
        CType(Me.TE_B_T_Laser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Bohrer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Gewinde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Profil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Fase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Gravur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Kegel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Kugel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_T_Normal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_P_Typ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_Cool_Mist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_Cool_Flood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_B_Locked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TE_P_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TE_G_BL.ResumeLayout(False)
        CType(Me.TE_B_T_T_Slot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TE_G_SD.ResumeLayout(False)
        Me.TE_G_BR.ResumeLayout(False)
        CType(Me.TE_B_T_Obenunten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TE_G_M.ResumeLayout(False)
        Me.TE_G_LU.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
