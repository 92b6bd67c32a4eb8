/*
 * Shows a license dialog for this computer and lets the user act on the entries listed in it.
 * Show_Status reads the values through Globale_Variablen.īìì, fills the labels and the overview
 * list, and colours each one. Button and list events all go to _C, which calls an īìì method with
 * the selected row's tag and then calls Show_Status again. The constructor hooks VisibleChanged
 * and Paint: showing the form refreshes it and runs the grid layout, and hiding it saves the mail
 * text if that text changed.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Calleza
{
    /// <summary>
    /// Dialog derived from _DLG whose controls are all created in InitializeComponent and reached
    /// through the properties below.
    /// </summary>
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class DLG_License : _DLG
    {
        /// <summary>
        /// Set by nothing in this class, so Dispose skips it while it stays null.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Backing fields for the controls; InitializeComponent fills them through the properties,
        /// so the event wiring in the setters runs.
        /// </summary>
        private _BTN _BTN_OK;
        private _EDT _EDT_Mail;
        private _LST _LST_Overview;
        private _BTN _BTN_Enable;
        private _BTN _BTN_Disable;
        private _LBL _LBL_ID;
        private _LBL _LBL_Mail;
        private _LBL _LBL_ID_Value;
        private _LBL _LBL_Status_Value;
        private _LBL _LBL_Users_Value;
        private _LBL _LBL_Status;
        private _LBL _LBL_Users;
        private _LBL _LBL_Name_Value;
        private _LBL _LBL_Name;
        private _LBL _LBL_Updates;
        private _LBL _LBL_Updates_Value;

        public DLG_License()
        {
            // Subscribed before InitializeComponent, so the handlers are in place before any
            // control exists.
            this.VisibleChanged += new EventHandler(this._VC);
            this.Paint += new PaintEventHandler(this._P);
            // Assigns every control through its property setter, which hooks BTN_OK, LST_Overview,
            // BTN_Enable and BTN_Disable to _C.
            InitializeComponent();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // Releases components only on an explicit dispose, and the finally block still
                // lets the base form clean up if that throws.
                if (disposing && this.components != null)
                {
                    this.components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds and places every control between BeginInit/EndInit and
        /// SuspendLayout/ResumeLayout, so property changes are applied as one batch.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.BTN_OK = new _BTN();
            this.EDT_Mail = new _EDT();
            this.LST_Overview = new _LST();
            this.BTN_Enable = new _BTN();
            this.BTN_Disable = new _BTN();
            this.LBL_ID = new _LBL();
            this.LBL_Mail = new _LBL();
            this.LBL_ID_Value = new _LBL();
            this.LBL_Status_Value = new _LBL();
            this.LBL_Users_Value = new _LBL();
            this.LBL_Status = new _LBL();
            this.LBL_Users = new _LBL();
            this.LBL_Name_Value = new _LBL();
            this.LBL_Name = new _LBL();
            this.LBL_Updates = new _LBL();
            this.LBL_Updates_Value = new _LBL();
            ((System.ComponentModel.ISupportInitialize)this.BTN_OK).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.BTN_Enable).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.BTN_Disable).BeginInit();
            this.SuspendLayout();
            // 
            // BTN_OK
            // 
            this.BTN_OK._Pic = "yes";
            this.BTN_OK.Align = _ALI.C;
            this.BTN_OK.CT = "OK";
            this.BTN_OK.Font = new System.Drawing.Font("Segoe UI", 12.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.BTN_OK.Location = new System.Drawing.Point(0, 250);
            this.BTN_OK.LYO = "X=1;Y=11;L=3";
            this.BTN_OK.Name = "BTN_OK";
            this.BTN_OK.Size = new System.Drawing.Size(200, 30);
            this.BTN_OK.ST = "OK";
            this.BTN_OK.SZ = new System.Drawing.Size(200, 30);
            this.BTN_OK.TabIndex = 0;
            this.BTN_OK.TabStop = false;
            this.BTN_OK.Tag = "";
            // 
            // EDT_Mail
            // 
            this.EDT_Mail.BackColor = System.Drawing.Color.White;
            this.EDT_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.EDT_Mail.CT = "";
            this.EDT_Mail.Font = new System.Drawing.Font("Segoe UI", 10.0F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel);
            this.EDT_Mail.ForeColor = System.Drawing.Color.Black;
            this.EDT_Mail.Linecount = 1;
            this.EDT_Mail.Location = new System.Drawing.Point(50, 170);
            this.EDT_Mail.LYO = "X=2;Y=8;L=2";
            this.EDT_Mail.Name = "EDT_Mail";
            this.EDT_Mail.OPS = "";
            this.EDT_Mail.Size = new System.Drawing.Size(150, 21);
            this.EDT_Mail.ST = "LI_EDT_Mail";
            this.EDT_Mail.SZ = new System.Drawing.Size(150, 20);
            this.EDT_Mail.TabIndex = 0;
            this.EDT_Mail.Tag = "";
            // 
            // LST_Overview
            // 
            this.LST_Overview.BackColor = System.Drawing.Color.White;
            this.LST_Overview.CT = "Overview";
            this.LST_Overview.ForeColor = System.Drawing.Color.Black;
            this.LST_Overview.Has_Header = false;
            this.LST_Overview.Leftalign = false;
            this.LST_Overview.Linecount = 12;
            this.LST_Overview.Location = new System.Drawing.Point(0, 150);
            this.LST_Overview.LYO = "X=1;Y=7;L=3";
            this.LST_Overview.Name = "LST_Overview";
            this.LST_Overview.OPS = "";
            this.LST_Overview.Size = new System.Drawing.Size(200, 20);
            this.LST_Overview.ST = "LI_LST_Overview";
            this.LST_Overview.SZ = new System.Drawing.Size(400, 20);
            this.LST_Overview.TabIndex = 0;
            this.LST_Overview.Tag = "";
            // 
            // BTN_Enable
            // 
            this.BTN_Enable._Pic = "play";
            this.BTN_Enable.Align = _ALI.C;
            this.BTN_Enable.CT = "Enable";
            this.BTN_Enable.Font = new System.Drawing.Font("Segoe UI", 12.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.BTN_Enable.Location = new System.Drawing.Point(0, 190);
            this.BTN_Enable.LYO = "X=1;Y=9;L=3";
            this.BTN_Enable.Name = "BTN_Enable";
            this.BTN_Enable.Size = new System.Drawing.Size(200, 30);
            this.BTN_Enable.ST = "LI_BTN_Enable";
            this.BTN_Enable.SZ = new System.Drawing.Size(200, 30);
            this.BTN_Enable.TabIndex = 0;
            this.BTN_Enable.TabStop = false;
            this.BTN_Enable.Tag = "";
            // 
            // BTN_Disable
            // 
            this.BTN_Disable._Pic = "pause";
            this.BTN_Disable.Align = _ALI.C;
            this.BTN_Disable.CT = "Disable";
            this.BTN_Disable.Font = new System.Drawing.Font("Segoe UI", 12.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.BTN_Disable.Location = new System.Drawing.Point(0, 220);
            this.BTN_Disable.LYO = "X=1;Y=10;L=3";
            this.BTN_Disable.Name = "BTN_Disable";
            this.BTN_Disable.Size = new System.Drawing.Size(200, 30);
            this.BTN_Disable.ST = "LI_BTN_Disable";
            this.BTN_Disable.SZ = new System.Drawing.Size(200, 30);
            this.BTN_Disable.TabIndex = 0;
            this.BTN_Disable.TabStop = false;
            this.BTN_Disable.Tag = "";
            // 
            // LBL_ID
            // 
            this.LBL_ID.CT = "";
            this.LBL_ID.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_ID.ForeColor = System.Drawing.Color.Black;
            this.LBL_ID.Location = new System.Drawing.Point(0, 0);
            this.LBL_ID.LYO = "X=1;Y=1;L=2;Scale=1.5";
            this.LBL_ID.Name = "LBL_ID";
            this.LBL_ID.Size = new System.Drawing.Size(100, 30);
            this.LBL_ID.ST = "LI_LBL_ID";
            this.LBL_ID.SZ = new System.Drawing.Size(100, 20);
            this.LBL_ID.TabIndex = 0;
            this.LBL_ID.Tag = "";
            this.LBL_ID.Text = "ID dieses Computers:";
            this.LBL_ID.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Mail
            // 
            this.LBL_Mail.BackColor = System.Drawing.Color.White;
            this.LBL_Mail.CT = "";
            this.LBL_Mail.Font = new System.Drawing.Font("Segoe UI", 12.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Mail.ForeColor = System.Drawing.Color.Black;
            this.LBL_Mail.Location = new System.Drawing.Point(0, 170);
            this.LBL_Mail.LYO = "X=1;Y=8";
            this.LBL_Mail.Name = "LBL_Mail";
            this.LBL_Mail.Size = new System.Drawing.Size(50, 20);
            this.LBL_Mail.ST = "LI_EDT_Mail";
            this.LBL_Mail.SZ = new System.Drawing.Size(50, 20);
            this.LBL_Mail.TabIndex = 2;
            this.LBL_Mail.Tag = "";
            this.LBL_Mail.Text = "Email:";
            this.LBL_Mail.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_ID_Value
            // 
            this.LBL_ID_Value.CT = "";
            this.LBL_ID_Value.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_ID_Value.ForeColor = System.Drawing.Color.Black;
            this.LBL_ID_Value.Location = new System.Drawing.Point(100, 0);
            this.LBL_ID_Value.LYO = "X=3;Y=1;Scale=1.5";
            this.LBL_ID_Value.Name = "LBL_ID_Value";
            this.LBL_ID_Value.Size = new System.Drawing.Size(100, 30);
            this.LBL_ID_Value.ST = "";
            this.LBL_ID_Value.SZ = new System.Drawing.Size(100, 20);
            this.LBL_ID_Value.TabIndex = 3;
            this.LBL_ID_Value.Tag = "";
            this.LBL_ID_Value.Text = "Computer Identifikationsnummer:";
            // 
            // LBL_Status_Value
            // 
            this.LBL_Status_Value.CT = "";
            this.LBL_Status_Value.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Status_Value.ForeColor = System.Drawing.Color.Black;
            this.LBL_Status_Value.Location = new System.Drawing.Point(100, 60);
            this.LBL_Status_Value.LYO = "X=3;Y=3;Scale=1.5";
            this.LBL_Status_Value.Name = "LBL_Status_Value";
            this.LBL_Status_Value.Size = new System.Drawing.Size(100, 30);
            this.LBL_Status_Value.ST = "";
            this.LBL_Status_Value.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Status_Value.TabIndex = 4;
            this.LBL_Status_Value.Tag = "";
            this.LBL_Status_Value.Text = "Lizenz auf diesem Computer:";
            // 
            // LBL_Users_Value
            // 
            this.LBL_Users_Value.CT = "";
            this.LBL_Users_Value.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Users_Value.ForeColor = System.Drawing.Color.Black;
            this.LBL_Users_Value.Location = new System.Drawing.Point(100, 90);
            this.LBL_Users_Value.LYO = "X=3;Y=4;Scale=1.5";
            this.LBL_Users_Value.Name = "LBL_Users_Value";
            this.LBL_Users_Value.Size = new System.Drawing.Size(100, 30);
            this.LBL_Users_Value.ST = "";
            this.LBL_Users_Value.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Users_Value.TabIndex = 5;
            this.LBL_Users_Value.Tag = "";
            this.LBL_Users_Value.Text = "Genutzte Lizenzen:";
            // 
            // LBL_Status
            // 
            this.LBL_Status.CT = "";
            this.LBL_Status.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Status.ForeColor = System.Drawing.Color.Black;
            this.LBL_Status.Location = new System.Drawing.Point(0, 60);
            this.LBL_Status.LYO = "X=1;Y=3;L=2;Scale=1.5";
            this.LBL_Status.Name = "LBL_Status";
            this.LBL_Status.Size = new System.Drawing.Size(100, 30);
            this.LBL_Status.ST = "LI_LBL_Status";
            this.LBL_Status.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Status.TabIndex = 6;
            this.LBL_Status.Tag = "";
            this.LBL_Status.Text = "Lizenz auf diesem Computer:";
            this.LBL_Status.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Users
            // 
            this.LBL_Users.CT = "";
            this.LBL_Users.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Users.ForeColor = System.Drawing.Color.Black;
            this.LBL_Users.Location = new System.Drawing.Point(0, 90);
            this.LBL_Users.LYO = "X=1;Y=4;L=2;Scale=1.5";
            this.LBL_Users.Name = "LBL_Users";
            this.LBL_Users.Size = new System.Drawing.Size(100, 30);
            this.LBL_Users.ST = "LI_LBL_Users";
            this.LBL_Users.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Users.TabIndex = 7;
            this.LBL_Users.Tag = "";
            this.LBL_Users.Text = "Aktuell genutzte Lizenzen:";
            this.LBL_Users.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Name_Value
            // 
            this.LBL_Name_Value.CT = "";
            this.LBL_Name_Value.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Name_Value.ForeColor = System.Drawing.Color.Black;
            this.LBL_Name_Value.Location = new System.Drawing.Point(100, 30);
            this.LBL_Name_Value.LYO = "X=3;Y=2;Scale=1.5";
            this.LBL_Name_Value.Name = "LBL_Name_Value";
            this.LBL_Name_Value.Size = new System.Drawing.Size(100, 30);
            this.LBL_Name_Value.ST = "";
            this.LBL_Name_Value.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Name_Value.TabIndex = 10;
            this.LBL_Name_Value.Tag = "";
            this.LBL_Name_Value.Text = "Computer Identifikationsnummer:";
            // 
            // LBL_Name
            // 
            this.LBL_Name.CT = "";
            this.LBL_Name.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Name.ForeColor = System.Drawing.Color.Black;
            this.LBL_Name.Location = new System.Drawing.Point(0, 30);
            this.LBL_Name.LYO = "X=1;Y=2;L=2;Scale=1.5";
            this.LBL_Name.Name = "LBL_Name";
            this.LBL_Name.Size = new System.Drawing.Size(100, 30);
            this.LBL_Name.ST = "LI_LBL_Name";
            this.LBL_Name.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Name.TabIndex = 9;
            this.LBL_Name.Tag = "";
            this.LBL_Name.Text = "Name dieses Computers:";
            this.LBL_Name.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Updates
            // 
            this.LBL_Updates.CT = "";
            this.LBL_Updates.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Updates.ForeColor = System.Drawing.Color.Black;
            this.LBL_Updates.Location = new System.Drawing.Point(0, 120);
            this.LBL_Updates.LYO = "X=1;Y=5;L=2;Scale=1.5";
            this.LBL_Updates.Name = "LBL_Updates";
            this.LBL_Updates.Size = new System.Drawing.Size(100, 30);
            this.LBL_Updates.ST = "LI_LBL_Updates";
            this.LBL_Updates.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Updates.TabIndex = 12;
            this.LBL_Updates.Tag = "";
            this.LBL_Updates.Text = "Kostenlose Updates bis:";
            this.LBL_Updates.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LBL_Updates_Value
            // 
            this.LBL_Updates_Value.CT = "";
            this.LBL_Updates_Value.Font = new System.Drawing.Font("Segoe UI", 21.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel);
            this.LBL_Updates_Value.ForeColor = System.Drawing.Color.Black;
            this.LBL_Updates_Value.Location = new System.Drawing.Point(100, 120);
            this.LBL_Updates_Value.LYO = "X=3;Y=5;Scale=1.5";
            this.LBL_Updates_Value.Name = "LBL_Updates_Value";
            this.LBL_Updates_Value.Size = new System.Drawing.Size(100, 30);
            this.LBL_Updates_Value.ST = "";
            this.LBL_Updates_Value.SZ = new System.Drawing.Size(100, 20);
            this.LBL_Updates_Value.TabIndex = 11;
            this.LBL_Updates_Value.Tag = "";
            this.LBL_Updates_Value.Text = "Genutzte Lizenzen:";
            // 
            // DLG_License
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 17F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(201, 280);
            this.Controls.Add(this.LBL_Updates);
            this.Controls.Add(this.LBL_Updates_Value);
            this.Controls.Add(this.LBL_Name_Value);
            this.Controls.Add(this.LBL_Name);
            this.Controls.Add(this.LBL_Mail);
            this.Controls.Add(this.EDT_Mail);
            this.Controls.Add(this.LBL_Users);
            this.Controls.Add(this.LBL_Status);
            this.Controls.Add(this.LBL_Users_Value);
            this.Controls.Add(this.LBL_Status_Value);
            this.Controls.Add(this.LBL_ID_Value);
            this.Controls.Add(this.LBL_ID);
            this.Controls.Add(this.BTN_Disable);
            this.Controls.Add(this.BTN_Enable);
            this.Controls.Add(this.LST_Overview);
            this.Controls.Add(this.BTN_OK);
            this.Name = "DLG_License";
            this.ST = "dlg_LI";
            this.Text = "dlg_reg";
            this.TopMost = true;
            ((System.ComponentModel.ISupportInitialize)this.BTN_OK).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.BTN_Enable).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.BTN_Disable).EndInit();
            this.ResumeLayout(false);

        }
        /// <summary>
        /// Each event-raising control's setter detaches _C from the old instance before attaching
        /// it to the new one, so replacing a control never leaves _C subscribed twice.
        /// </summary>
        internal virtual _BTN BTN_OK
        {
            get
            {
                return this._BTN_OK;
            }
            // Synchronized locks on this instance, so two threads replacing the same control
            // cannot interleave the unhook and hook steps.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler obj = new _BTN.ChangedEventHandler(this._C);
                _BTN temp = this._BTN_OK;
                if (temp != null)
                {
                    // Removing works with a fresh delegate because delegates to the same method on
                    // the same target compare equal.
                    temp.Changed -= obj;
                }
                this._BTN_OK = value;
                temp = this._BTN_OK;
                if (temp != null)
                {
                    temp.Changed += obj;
                }
            }
        }

        /// <summary>
        /// Plain setter: EDT_Mail raises nothing to _C, and its text is read only by Show_Status
        /// and _VC.
        /// </summary>
        internal virtual _EDT EDT_Mail
        {
            get
            {
                return this._EDT_Mail;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._EDT_Mail = value;
            }
        }

        internal virtual _LST LST_Overview
        {
            get
            {
                return this._LST_Overview;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LST.ChangedEventHandler obj = new _LST.ChangedEventHandler(this._C);
                _LST temp = this._LST_Overview;
                if (temp != null)
                {
                    temp.Changed -= obj;
                }
                this._LST_Overview = value;
                temp = this._LST_Overview;
                if (temp != null)
                {
                    temp.Changed += obj;
                }
            }
        }

        internal virtual _BTN BTN_Enable
        {
            get
            {
                return this._BTN_Enable;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler obj = new _BTN.ChangedEventHandler(this._C);
                _BTN temp = this._BTN_Enable;
                if (temp != null)
                {
                    temp.Changed -= obj;
                }
                this._BTN_Enable = value;
                temp = this._BTN_Enable;
                if (temp != null)
                {
                    temp.Changed += obj;
                }
            }
        }

        internal virtual _BTN BTN_Disable
        {
            get
            {
                return this._BTN_Disable;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _BTN.ChangedEventHandler obj = new _BTN.ChangedEventHandler(this._C);
                _BTN temp = this._BTN_Disable;
                if (temp != null)
                {
                    temp.Changed -= obj;
                }
                this._BTN_Disable = value;
                temp = this._BTN_Disable;
                if (temp != null)
                {
                    temp.Changed += obj;
                }
            }
        }

        /// <summary>
        /// The labels need no event wiring, so their setters only store the value.
        /// </summary>
        internal virtual _LBL LBL_ID
        {
            get
            {
                return this._LBL_ID;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_ID = value;
            }
        }

        internal virtual _LBL LBL_Mail
        {
            get
            {
                return this._LBL_Mail;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Mail = value;
            }
        }

        internal virtual _LBL LBL_ID_Value
        {
            get
            {
                return this._LBL_ID_Value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_ID_Value = value;
            }
        }

        internal virtual _LBL LBL_Status_Value
        {
            get
            {
                return this._LBL_Status_Value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Status_Value = value;
            }
        }

        internal virtual _LBL LBL_Users_Value
        {
            get
            {
                return this._LBL_Users_Value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Users_Value = value;
            }
        }

        internal virtual _LBL LBL_Status
        {
            get
            {
                return this._LBL_Status;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Status = value;
            }
        }

        internal virtual _LBL LBL_Users
        {
            get
            {
                return this._LBL_Users;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Users = value;
            }
        }

        internal virtual _LBL LBL_Name_Value
        {
            get
            {
                return this._LBL_Name_Value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Name_Value = value;
            }
        }

        internal virtual _LBL LBL_Name
        {
            get
            {
                return this._LBL_Name;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Name = value;
            }
        }

        internal virtual _LBL LBL_Updates
        {
            get
            {
                return this._LBL_Updates;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Updates = value;
            }
        }

        internal virtual _LBL LBL_Updates_Value
        {
            get
            {
                return this._LBL_Updates_Value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._LBL_Updates_Value = value;
            }
        }

        /// <summary>
        /// Rebuilds every label and list row from Globale_Variablen.īìì while keeping the list
        /// selection, and is called again after each action in _C.
        /// </summary>
        private void Show_Status()
        {
            string id = Globale_Variablen.īìì.íïi();
            // The selection is read before the list is cleared further down, so it can be selected
            // again at the end.
            string selected = this.LST_Overview.Selected_Tag_S();
            // When nothing is selected, this computer's id becomes the row to select.
            if (Strings.Leer(selected))
            {
                selected = id;
            }
            // Runs before any label or row below reads from Globale_Variablen.īìì.
            Globale_Variablen.īìì.ĩīĩ();

            // Both texts are computed once and reused by the status label and by every list row.
            string textActive = M_Sprache.Ü(Str_Gen.îïï(new int[] { 233, 272, 672, 21, 145, 295, 350, 416, 760 }), (List<string>)null);
            string textInactive = M_Sprache.Ü(Str_Gen.îïï(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null);

            this.LBL_ID_Value.Set_TXT_and_C(id, Globale_Variablen.Color_Blau);
            // The same check decides both text and colour, for example true gives textActive in
            // Color_Blau and false gives textInactive in gray.
            bool licensedHere = Globale_Variablen.īìì.ĭìī(id);
            this.LBL_Status_Value.Set_TXT_and_C(
                Boolean_Extensions.S(licensedHere, textActive, textInactive),
                Boolean_Extensions.C(licensedHere, Globale_Variablen.Color_Blau, Color.Gray));
            // Overrides the label just set with a third text in gray when both calls return true.
            if (Globale_Variablen.īìì.îiì() && Globale_Variablen.īìì.ĭìī(id))
            {
                this.LBL_Status_Value.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.îïï(new int[] { 233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343 }), (List<string>)null), Color.Gray);
            }
            // The name passed to Strings.Alt comes from īìì for this id, and the machine name is
            // passed as the second argument.
            this.LBL_Name_Value.Set_TXT_and_C(Strings.Alt(Globale_Variablen.īìì.íīï(id), Calleza.My.MyProject.Computer.Name), Globale_Variablen.Color_Blau);
            // Blue while the count from ìïï() is below ĭìĩ.ïīĭ and red otherwise, so 3 of 5 is
            // blue and 5 of 5 is red.
            this.LBL_Users_Value.Set_TXT_and_C(
                M_Sprache.Ü(Str_Gen.îïï(new int[] { 233, 272, 672, 885, 443, 797, 857 }), new string[] { Conversions.ToString(Globale_Variablen.īìì.ìïï()), Conversions.ToString(Globale_Variablen.īìì.ĭìĩ.ïīĭ) }),
                Boolean_Extensions.C(Globale_Variablen.īìì.ìïï() < Globale_Variablen.īìì.ĭìĩ.ïīĭ, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));
            // Red once the date from ììi() is earlier than the current time.
            this.LBL_Updates_Value.Set_TXT_and_C(
                Globale_Variablen.īìì.îĩî(),
                Boolean_Extensions.C(Globale_Variablen.īìì.ììi() >= DateTime.Now, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));

            _LST list = this.LST_Overview;
            bool found = false;
            // Clear removes all rows, so the header row and the rows from the dictionary are added
            // again on every refresh.
            list.Paint_Grid = true;
            list.Clear();
            // Header row with an empty tag and default colour, so Set_Tag_S cannot match it.
            list.Add_Zeile(
                new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[3]),
                new string[]
                {
                    Str_Gen.îïï(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232 }),
                    Str_Gen.îïï(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970 }),
                    Str_Gen.îïï(new int[] { 75, 244, 907, 118, 287, 443 })
                },
                0, "", null, 0, default(Color), "Consolas", false, true);

            // One row per dictionary entry, tagged with its key; Set_Tag_S and _C use that tag to
            // find the row.
            foreach (KeyValuePair<string, _US> entry in Globale_Variablen.īìì.ĭìĩ.ïìī)
            {
                string status = Boolean_Extensions.S(entry.Value.ììī, textActive, textInactive);
                // When ïíí is true, its fixed text replaces the active or inactive status.
                if (entry.Value.ïíí)
                {
                    status = Str_Gen.îïï(new int[] { 123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52 });
                }
                // Black for active entries and gray for inactive ones, unless the key below
                // matches this computer.
                Color color = Boolean_Extensions.C(entry.Value.ììī, Color.Black, Color.Gray);
                // Marks this computer's row in blue and records that it is already listed.
                if (Strings.Gleich(entry.Key, id))
                {
                    color = Globale_Variablen.Color_Blau;
                    found = true;
                }
                // The bool array marks only the middle column, and _C acts only on edits where
                // e.Spalte is 1.
                list.Add_Zeile(
                    new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[] { false, true, false }),
                    new string[] { entry.Key, entry.Value.ìïī, status },
                    0, entry.Key, null, 0, color, "Consolas", true, false);
            }

            // Adds a blue inactive row for this computer when the dictionary has no key for it, so
            // the local machine is listed in every case.
            if (!found)
            {
                list.Add_Zeile(
                    new c_Spalten_Def(new _LCT[3], new int[] { -1, -1, -1 }, new string[] { "", "", "" }, new bool[] { false, true, false }),
                    new string[] { id, Calleza.My.MyProject.Computer.Name, textInactive },
                    0, id, null, 0, Globale_Variablen.Color_Blau, "Consolas", true, false);
            }

            this.LST_Overview.Set_Tag_S(selected, false);
            // Shows the stored mail text; _VC compares the edited text against this same value
            // when the form hides.
            this.EDT_Mail.Text = Globale_Variablen.īìì.ĭìĩ.îìī;
        }

        /// <summary>
        /// Handles Changed from the buttons and the list by comparing e.CT against four generated
        /// strings and ignores any other value.
        /// </summary>
        private void _C(eInfo e)
        {
            string ct = e.CT;
            if (Operators.CompareString(ct, Str_Gen.îïï(new int[] { 56, 203, 578, 658, 732, 815 }), false) == 0)
            {
                // These two branches pass the tag of the selected row, so they act on whichever
                // entry the list shows as selected.
                Globale_Variablen.īìì.īīì(this.LST_Overview.Get_Tag_S());
                Show_Status();
            }
            else if (Operators.CompareString(ct, Str_Gen.îïï(new int[] { 533, 650, 732, 112, 287, 732, 815 }), false) == 0)
            {
                Globale_Variablen.īìì.ĩĩï(this.LST_Overview.Get_Tag_S());
                Show_Status();
            }
            else if (Operators.CompareString(ct, Str_Gen.îïï(new int[] { 123, 196, 323, 416, 804, 993, 132, 267 }), false) == 0)
            {
                // Only edits in column 1 are stored, and they are keyed by the tag of the edited
                // row.
                if (e.Spalte == 1 && e.EVNT == EV.Edit)
                {
                    Globale_Variablen.īìì.ïïĩ(e.Tag_S, e.Text);
                    Show_Status();
                }
            }
            else if (Operators.CompareString(ct, Str_Gen.îïï(new int[] { 123, 132 }), false) == 0)
            {
                // Closing hides the form, so _VC then runs its save branch.
                Close();
            }
        }

        /// <summary>
        /// Showing the form refreshes it and hiding it saves the mail text, so each visibility
        /// change takes one of the two paths.
        /// </summary>
        private void _VC(object sender, EventArgs e)
        {
            if (this.Visible)
            {
                Show_Status();
                // Runs after Show_Status so the layout is applied to labels that already hold
                // their final text.
                CF.Grid_Layout(this, Str_Gen.îïï(new int[] { 10, 106 }), null);
                return;
            }
            string mail = this.EDT_Mail.Text;
            // An empty edit field falls back to the value returned by îĩĩ.ïiĩ rather than being
            // stored as empty.
            if (Operators.CompareString(mail, "", false) == 0)
            {
                mail = îĩĩ.ïiĩ(Str_Gen.îïï(new int[] { 158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864 }), "", null);
            }
            // Writes through īìì only when the text differs from the stored one, so closing
            // without a change writes nothing.
            if (Operators.CompareString(mail, Globale_Variablen.īìì.ĭìĩ.îìī, false) != 0)
            {
                Globale_Variablen.īìì.îĩi(mail);
            }
        }

        private void _P(object sender, PaintEventArgs e)
        {
            // Redraws the edit field's border with the form's Graphics on every paint of the form.
            this.EDT_Mail.Redraw_Border(e.Graphics);
        }
    }
}
