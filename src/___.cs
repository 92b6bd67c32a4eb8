/*
 * Shows this computer's ID, name, license status, used-license count and update date, plus a list
 * of all computers known to Globale_Variablen.iiī. Each time the dialog becomes visible, __AWIID
 * rebuilds every value label and the list from iiī, and then the grid layout is applied. When the
 * dialog is hidden, the mail text is written back to iiī. Changed events from the buttons and the
 * list reach _C through the property setters in the designer part. _C passes the selected row's
 * tag to iiī and rebuilds the dialog in place.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using Calleza.My;

namespace Calleza
{
    public partial class ïïī : _DLG
    {
        public ïïī()
        {
            // The handlers are attached before InitializeComponent runs, so they are in place
            // before any control exists.
            VisibleChanged += new global::System.EventHandler(_VC);
            Paint += new global::System.Windows.Forms.PaintEventHandler(_P);
            InitializeComponent();
        }

        //Form überschreibt den Löschvorgang der Komponentenliste.
        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        //Erforderlich für den Windows Form-Designer
        private global::System.ComponentModel.IContainer components;


        //Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
        //Das Verändern kann im Windows Form-Designer erfolgen.
        //Verwenden Sie nicht den Code-Editor zur Bearbeitung.
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            BTN_OK = new _BTN();
            EDT_Mail = new _EDT();
            LST_Overview = new _LST();
            BTN_Enable = new _BTN();
            BTN_Disable = new _BTN();
            LBL_ID = new _LBL();
            LBL_Mail = new _LBL();
            LBL_ID_Value = new _LBL();
            LBL_Status_Value = new _LBL();
            LBL_Users_Value = new _LBL();
            LBL_Status = new _LBL();
            LBL_Users = new _LBL();
            LBL_Name_Value = new _LBL();
            LBL_Name = new _LBL();
            LBL_Updates = new _LBL();
            LBL_Updates_Value = new _LBL();
            ((global::System.ComponentModel.ISupportInitialize)BTN_OK).BeginInit();
            ((global::System.ComponentModel.ISupportInitialize)BTN_Enable).BeginInit();
            ((global::System.ComponentModel.ISupportInitialize)BTN_Disable).BeginInit();
            SuspendLayout();
            // 
            // BTN_OK
            // 
            BTN_OK._Pic = "yes";
            BTN_OK.Align = _ALI.C;
            BTN_OK.CT = "OK";
            BTN_OK.Font = new global::System.Drawing.Font("Segoe UI", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            BTN_OK.Location = new global::System.Drawing.Point(0, 250);
            BTN_OK.LYO = $"X=1;Y=11;L=3";
            BTN_OK.Name = "BTN_OK";
            BTN_OK.Size = new global::System.Drawing.Size(200, 30);
            BTN_OK.ST = "OK";
            BTN_OK.SZ = new global::System.Drawing.Size(200, 30);
            BTN_OK.TabIndex = 0;
            BTN_OK.TabStop = false;
            BTN_OK.Tag = "";
            // 
            // EDT_Mail
            // 
            EDT_Mail.BackColor = global::System.Drawing.Color.White;
            EDT_Mail.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            EDT_Mail.CT = "";
            EDT_Mail.Font = new global::System.Drawing.Font("Segoe UI", 10F, global::System.Drawing.FontStyle.Bold, global::System.Drawing.GraphicsUnit.Pixel);
            EDT_Mail.ForeColor = global::System.Drawing.Color.Black;
            EDT_Mail.Linecount = 1;
            EDT_Mail.Location = new global::System.Drawing.Point(50, 170);
            EDT_Mail.LYO = $"X=2;Y=8;L=2";
            EDT_Mail.Name = "EDT_Mail";
            EDT_Mail.OPS = "";
            EDT_Mail.Size = new global::System.Drawing.Size(150, 21);
            EDT_Mail.ST = "LI_EDT_Mail";
            EDT_Mail.SZ = new global::System.Drawing.Size(150, 20);
            EDT_Mail.TabIndex = 0;
            EDT_Mail.Tag = "";
            // 
            // LST_Overview
            // 
            LST_Overview.BackColor = global::System.Drawing.Color.White;
            LST_Overview.CT = "Overview";
            LST_Overview.ForeColor = global::System.Drawing.Color.Black;
            LST_Overview.Has_Header = false;
            LST_Overview.Leftalign = false;
            LST_Overview.Linecount = 12;
            LST_Overview.Location = new global::System.Drawing.Point(0, 150);
            LST_Overview.LYO = $"X=1;Y=7;L=3";
            LST_Overview.Name = "LST_Overview";
            LST_Overview.OPS = "";
            LST_Overview.Size = new global::System.Drawing.Size(200, 20);
            LST_Overview.ST = "LI_LST_Overview";
            LST_Overview.SZ = new global::System.Drawing.Size(400, 20);
            LST_Overview.TabIndex = 0;
            LST_Overview.Tag = "";
            // 
            // BTN_Enable
            // 
            BTN_Enable._Pic = "play";
            BTN_Enable.Align = _ALI.C;
            BTN_Enable.CT = "Enable";
            BTN_Enable.Font = new global::System.Drawing.Font("Segoe UI", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            BTN_Enable.Location = new global::System.Drawing.Point(0, 190);
            BTN_Enable.LYO = $"X=1;Y=9;L=3";
            BTN_Enable.Name = "BTN_Enable";
            BTN_Enable.Size = new global::System.Drawing.Size(200, 30);
            BTN_Enable.ST = "LI_BTN_Enable";
            BTN_Enable.SZ = new global::System.Drawing.Size(200, 30);
            BTN_Enable.TabIndex = 0;
            BTN_Enable.TabStop = false;
            BTN_Enable.Tag = "";
            // 
            // BTN_Disable
            // 
            BTN_Disable._Pic = "pause";
            BTN_Disable.Align = _ALI.C;
            BTN_Disable.CT = "Disable";
            BTN_Disable.Font = new global::System.Drawing.Font("Segoe UI", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            BTN_Disable.Location = new global::System.Drawing.Point(0, 220);
            BTN_Disable.LYO = $"X=1;Y=10;L=3";
            BTN_Disable.Name = "BTN_Disable";
            BTN_Disable.Size = new global::System.Drawing.Size(200, 30);
            BTN_Disable.ST = "LI_BTN_Disable";
            BTN_Disable.SZ = new global::System.Drawing.Size(200, 30);
            BTN_Disable.TabIndex = 0;
            BTN_Disable.TabStop = false;
            BTN_Disable.Tag = "";
            // 
            // LBL_ID
            // 
            LBL_ID.CT = "";
            LBL_ID.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_ID.ForeColor = global::System.Drawing.Color.Black;
            LBL_ID.Location = new global::System.Drawing.Point(0, 0);
            LBL_ID.LYO = $"X=1;Y=1;L=2;Scale=1.5";
            LBL_ID.Name = "LBL_ID";
            LBL_ID.Size = new global::System.Drawing.Size(100, 30);
            LBL_ID.ST = "LI_LBL_ID";
            LBL_ID.SZ = new global::System.Drawing.Size(100, 20);
            LBL_ID.TabIndex = 0;
            LBL_ID.Tag = "";
            LBL_ID.Text = "ID dieses Computers:";
            LBL_ID.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Mail
            // 
            LBL_Mail.BackColor = global::System.Drawing.Color.White;
            LBL_Mail.CT = "";
            LBL_Mail.Font = new global::System.Drawing.Font("Segoe UI", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Mail.ForeColor = global::System.Drawing.Color.Black;
            LBL_Mail.Location = new global::System.Drawing.Point(0, 170);
            LBL_Mail.LYO = $"X=1;Y=8";
            LBL_Mail.Name = "LBL_Mail";
            LBL_Mail.Size = new global::System.Drawing.Size(50, 20);
            LBL_Mail.ST = "LI_EDT_Mail";
            LBL_Mail.SZ = new global::System.Drawing.Size(50, 20);
            LBL_Mail.TabIndex = 2;
            LBL_Mail.Tag = "";
            LBL_Mail.Text = "Email:";
            LBL_Mail.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_ID_Value
            // 
            LBL_ID_Value.CT = "";
            LBL_ID_Value.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_ID_Value.ForeColor = global::System.Drawing.Color.Black;
            LBL_ID_Value.Location = new global::System.Drawing.Point(100, 0);
            LBL_ID_Value.LYO = $"X=3;Y=1;Scale=1.5";
            LBL_ID_Value.Name = "LBL_ID_Value";
            LBL_ID_Value.Size = new global::System.Drawing.Size(100, 30);
            LBL_ID_Value.ST = "";
            LBL_ID_Value.SZ = new global::System.Drawing.Size(100, 20);
            LBL_ID_Value.TabIndex = 3;
            LBL_ID_Value.Tag = "";
            LBL_ID_Value.Text = "Computer Identifikationsnummer:";
            // 
            // LBL_Status_Value
            // 
            LBL_Status_Value.CT = "";
            LBL_Status_Value.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Status_Value.ForeColor = global::System.Drawing.Color.Black;
            LBL_Status_Value.Location = new global::System.Drawing.Point(100, 60);
            LBL_Status_Value.LYO = $"X=3;Y=3;Scale=1.5";
            LBL_Status_Value.Name = "LBL_Status_Value";
            LBL_Status_Value.Size = new global::System.Drawing.Size(100, 30);
            LBL_Status_Value.ST = "";
            LBL_Status_Value.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Status_Value.TabIndex = 4;
            LBL_Status_Value.Tag = "";
            LBL_Status_Value.Text = "Lizenz auf diesem Computer:";
            // 
            // LBL_Users_Value
            // 
            LBL_Users_Value.CT = "";
            LBL_Users_Value.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Users_Value.ForeColor = global::System.Drawing.Color.Black;
            LBL_Users_Value.Location = new global::System.Drawing.Point(100, 90);
            LBL_Users_Value.LYO = $"X=3;Y=4;Scale=1.5";
            LBL_Users_Value.Name = "LBL_Users_Value";
            LBL_Users_Value.Size = new global::System.Drawing.Size(100, 30);
            LBL_Users_Value.ST = "";
            LBL_Users_Value.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Users_Value.TabIndex = 5;
            LBL_Users_Value.Tag = "";
            LBL_Users_Value.Text = "Genutzte Lizenzen:";
            // 
            // LBL_Status
            // 
            LBL_Status.CT = "";
            LBL_Status.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Status.ForeColor = global::System.Drawing.Color.Black;
            LBL_Status.Location = new global::System.Drawing.Point(0, 60);
            LBL_Status.LYO = $"X=1;Y=3;L=2;Scale=1.5";
            LBL_Status.Name = "LBL_Status";
            LBL_Status.Size = new global::System.Drawing.Size(100, 30);
            LBL_Status.ST = "LI_LBL_Status";
            LBL_Status.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Status.TabIndex = 6;
            LBL_Status.Tag = "";
            LBL_Status.Text = "Lizenz auf diesem Computer:";
            LBL_Status.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Users
            // 
            LBL_Users.CT = "";
            LBL_Users.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Users.ForeColor = global::System.Drawing.Color.Black;
            LBL_Users.Location = new global::System.Drawing.Point(0, 90);
            LBL_Users.LYO = $"X=1;Y=4;L=2;Scale=1.5";
            LBL_Users.Name = "LBL_Users";
            LBL_Users.Size = new global::System.Drawing.Size(100, 30);
            LBL_Users.ST = "LI_LBL_Users";
            LBL_Users.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Users.TabIndex = 7;
            LBL_Users.Tag = "";
            LBL_Users.Text = "Aktuell genutzte Lizenzen:";
            LBL_Users.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Name_Value
            // 
            LBL_Name_Value.CT = "";
            LBL_Name_Value.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Name_Value.ForeColor = global::System.Drawing.Color.Black;
            LBL_Name_Value.Location = new global::System.Drawing.Point(100, 30);
            LBL_Name_Value.LYO = $"X=3;Y=2;Scale=1.5";
            LBL_Name_Value.Name = "LBL_Name_Value";
            LBL_Name_Value.Size = new global::System.Drawing.Size(100, 30);
            LBL_Name_Value.ST = "";
            LBL_Name_Value.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Name_Value.TabIndex = 10;
            LBL_Name_Value.Tag = "";
            LBL_Name_Value.Text = "Computer Identifikationsnummer:";
            // 
            // LBL_Name
            // 
            LBL_Name.CT = "";
            LBL_Name.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Name.ForeColor = global::System.Drawing.Color.Black;
            LBL_Name.Location = new global::System.Drawing.Point(0, 30);
            LBL_Name.LYO = $"X=1;Y=2;L=2;Scale=1.5";
            LBL_Name.Name = "LBL_Name";
            LBL_Name.Size = new global::System.Drawing.Size(100, 30);
            LBL_Name.ST = "LI_LBL_Name";
            LBL_Name.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Name.TabIndex = 9;
            LBL_Name.Tag = "";
            LBL_Name.Text = "Name dieses Computers:";
            LBL_Name.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Updates
            // 
            LBL_Updates.CT = "";
            LBL_Updates.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Updates.ForeColor = global::System.Drawing.Color.Black;
            LBL_Updates.Location = new global::System.Drawing.Point(0, 120);
            LBL_Updates.LYO = $"X=1;Y=5;L=2;Scale=1.5";
            LBL_Updates.Name = "LBL_Updates";
            LBL_Updates.Size = new global::System.Drawing.Size(100, 30);
            LBL_Updates.ST = "LI_LBL_Updates";
            LBL_Updates.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Updates.TabIndex = 12;
            LBL_Updates.Tag = "";
            LBL_Updates.Text = "Kostenlose Updates bis:";
            LBL_Updates.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Updates_Value
            // 
            LBL_Updates_Value.CT = "";
            LBL_Updates_Value.Font = new global::System.Drawing.Font("Segoe UI", 21F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Pixel);
            LBL_Updates_Value.ForeColor = global::System.Drawing.Color.Black;
            LBL_Updates_Value.Location = new global::System.Drawing.Point(100, 120);
            LBL_Updates_Value.LYO = $"X=3;Y=5;Scale=1.5";
            LBL_Updates_Value.Name = "LBL_Updates_Value";
            LBL_Updates_Value.Size = new global::System.Drawing.Size(100, 30);
            LBL_Updates_Value.ST = "";
            LBL_Updates_Value.SZ = new global::System.Drawing.Size(100, 20);
            LBL_Updates_Value.TabIndex = 11;
            LBL_Updates_Value.Tag = "";
            LBL_Updates_Value.Text = "Genutzte Lizenzen:";
            // 
            // ïïī
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(7F, 17F);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new global::System.Drawing.Size(201, 280);
            Controls.Add(LBL_Updates);
            Controls.Add(LBL_Updates_Value);
            Controls.Add(LBL_Name_Value);
            Controls.Add(LBL_Name);
            Controls.Add(LBL_Mail);
            Controls.Add(EDT_Mail);
            Controls.Add(LBL_Users);
            Controls.Add(LBL_Status);
            Controls.Add(LBL_Users_Value);
            Controls.Add(LBL_Status_Value);
            Controls.Add(LBL_ID_Value);
            Controls.Add(LBL_ID);
            Controls.Add(BTN_Disable);
            Controls.Add(BTN_Enable);
            Controls.Add(LST_Overview);
            Controls.Add(BTN_OK);
            Name = "ïïī";
            ST = "dlg_LI";
            Text = "dlg_reg";
            TopMost = true;
            ((global::System.ComponentModel.ISupportInitialize)BTN_OK).EndInit();
            ((global::System.ComponentModel.ISupportInitialize)BTN_Enable).EndInit();
            ((global::System.ComponentModel.ISupportInitialize)BTN_Disable).EndInit();
            ResumeLayout(false);
        }

        private void _VC(object o, EventArgs e)
        {
            // Layout runs after __AWIID, so the grid is sized with the texts that were just filled
            // in.
            if (Visible)
            {
                __AWIID();

                CF.Grid_Layout(this, Str_Gen.iĩi(new int[] { 10, 106 }), null);
            }
            else
            {
                // On hide, an empty mail box falls back to the value from îíì.ĩīì, with "" as its
                // default. iiī's setter is then called only when the result differs from the
                // stored mail, so closing without an edit writes nothing.
                string m_ID = EDT_Mail.Text;
                if (string.IsNullOrEmpty(m_ID))
                {
                    m_ID = îíì.ĩīì(Str_Gen.iĩi(new int[] { 158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864 }), "", null);
                }
                if (m_ID != Globale_Variablen.iiī.īïï.íìĭ)
                {
                    Globale_Variablen.iiī.îíî(m_ID);
                }
            }
        }

        /// <summary>
        /// Every repaint of the form redraws the mail box border on the form's own Graphics.
        /// </summary>
        private void _P(object o, System.Windows.Forms.PaintEventArgs e)
        {
            //Border ED
            EDT_Mail.Redraw_Border(e.Graphics);
        }

        /// <summary>
        /// Rebuilds every value label and the computer list from iiī. The mail box is filled last.
        /// </summary>
        private void __AWIID()
        {
            string m_ID = Globale_Variablen.iiī.īïĭ();
            //angezeigte ID
            string m_ID_DLG = LST_Overview.Selected_Tag_S();
            // The list's selection is read before the list is cleared below, so it can be restored
            // afterwards. With no selection, this computer's ID is used.
            if (Strings.Leer(m_ID_DLG))
            {
                m_ID_DLG = m_ID;
            }

            //Licenz Status holen
            Globale_Variablen.iiī.ïĭĭ();

            //ID Text
            LBL_ID_Value.Set_TXT_and_C(m_ID, Globale_Variablen.Color_Blau);
            //Status Text
            LBL_Status_Value.Set_TXT_and_C(Boolean_Extensions.S(Globale_Variablen.iiī.ìïï(m_ID), M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 21, 145, 295, 350, 416, 760 }), (List<string>)null), M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null)), Boolean_Extensions.C(Globale_Variablen.iiī.ìïï(m_ID), Globale_Variablen.Color_Blau, Color.Gray));
            // When both checks are true, the status text set just above is replaced by a gray
            // text.
            if (Globale_Variablen.iiī.ìîì() && Globale_Variablen.iiī.ìïï(m_ID))
            {
                LBL_Status_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343 }), (List<string>)null), Color.Gray);
            }
            //Computer Name Text
            LBL_Name_Value.Set_TXT_and_C(Strings.Alt(Globale_Variablen.iiī.ĩìì(m_ID), Calleza.My.MyProject.Computer.Name), Globale_Variablen.Color_Blau);
            //Anzahl Licenzen Text
            LBL_Users_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 885, 443, 797, 857 }), new string[] { $"{Globale_Variablen.iiī.īïī()}", $"{Globale_Variablen.iiī.īïï.ìîī}" }), Boolean_Extensions.C(Globale_Variablen.iiī.īïī() < Globale_Variablen.iiī.īïï.ìîī, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));
            //Lizenz gültig bis Text
            LBL_Updates_Value.Set_TXT_and_C(Globale_Variablen.iiī.ïĩi(), Boolean_Extensions.C(DateTime.Compare(Globale_Variablen.iiī.íîĩ(), DateTime.Now) >= 0, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));
            //Liste mit PCs
            _LST m_List = LST_Overview;
            // m_off records whether this computer's ID appeared among the iiī entries.
            bool m_off = false;
            m_List.Paint_Grid = true;
            m_List.Clear();
            // Header row with an empty tag. Its column flags are all false, unlike the data rows
            // below.
            m_List.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[] { false, false, false }), new string[] { Str_Gen.iĩi(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232 }), Str_Gen.iĩi(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970 }), Str_Gen.iĩi(new int[] { 75, 244, 907, 118, 287, 443 }) }, 0, "", null, 0, default(Color), "Consolas", false, true);
            foreach (KeyValuePair<string, _US> l_PC in Globale_Variablen.iiī.īïï.iĩĭ)
            {
                string m_Status = Boolean_Extensions.S(l_PC.Value.iïì, M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 21, 145, 295, 350, 416, 760 }), (List<string>)null), M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null));
                // When ìïĩ is set, this status text replaces the iïì-based one.
                if (l_PC.Value.ìïĩ)
                {
                    m_Status = Str_Gen.iĩi(new int[] { 123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52 });
                }

                // Rows whose iïì is true are black and the others are gray. The row for this
                // computer is always blue, whatever iïì says.
                Color CF = Boolean_Extensions.C(l_PC.Value.iïì, Color.Black, Color.Gray);
                if (Strings.Gleich(l_PC.Key, m_ID))
                {
                    CF = Globale_Variablen.Color_Blau;
                    m_off = true;
                }

                // The row tag is the computer key. Column 1 is the only column flagged here, and
                // it is also the column whose Edit events _C forwards.
                m_List.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[] { false, true, false }), new string[] { l_PC.Key, l_PC.Value.ììí, m_Status }, 0, l_PC.Key, null, 0, CF, "Consolas", true, false);
            }
            if (!m_off)
            {
                // If this computer is not in the dictionary, a blue row is still added, using the
                // local machine name and the second status text.
                m_List.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[] { false, true, false }), new string[] { m_ID, Calleza.My.MyProject.Computer.Name, M_Sprache.Ü(Str_Gen.iĩi(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null) }, 0, m_ID, null, 0, Globale_Variablen.Color_Blau, "Consolas", true, false);
            }
            // Restores the earlier selection, or this computer's ID, by matching row tags.
            LST_Overview.Set_Tag_S(m_ID_DLG, false);
            //Mail in Edit Feld schreiben
            EDT_Mail.Text = Globale_Variablen.iiī.īïï.íìĭ;
        }

        /// <summary>
        /// Dispatches control events by comparing e.CT against generated strings. Each handled
        /// branch except the closing one re-runs __AWIID, so the changed state shows without hiding
        /// and reshowing the dialog.
        /// </summary>
        private void _C(eInfo e)
        {
            string m_CT = e.CT;
            if (m_CT == Str_Gen.iĩi(new int[] { 56, 203, 578, 658, 732, 815 }))
            {
                // Acts on the tag of the currently selected list row. If no row is selected,
                // whatever Get_Tag_S returns is passed on unchecked.
                Globale_Variablen.iiī.ĭīî(LST_Overview.Get_Tag_S());
                //Fenster selber aktualisieren, damit kein Blinken (Visible Change) kommt
                __AWIID();
            }
            else if (m_CT == Str_Gen.iĩi(new int[] { 533, 650, 732, 112, 287, 732, 815 }))
            {
                Globale_Variablen.iiī.ïĩĩ(LST_Overview.Get_Tag_S());
                //Fenster selber aktualisieren, damit kein Blinken (Visible Change) kommt
                __AWIID();
            }
            else if (m_CT == Str_Gen.iĩi(new int[] { 123, 196, 323, 416, 804, 993, 132, 267 }))
            {
                // Only Edit events in column 1 are handled. The edited row's tag and its new text
                // go to iiī.ïïĭ, and other list events are ignored.
                if (e.Spalte == 1 && e.EVNT == EV.Edit)
                {
                    Globale_Variablen.iiī.ïïĭ(e.Tag_S, e.TXT);
                    __AWIID();
                }
            }
            else if (m_CT == Str_Gen.iĩi(new int[] { 123, 132 }))
            {
                // Closing hides the dialog, so the hide branch of _VC writes back the mail.
                Close();
            }
        }
    }
}
