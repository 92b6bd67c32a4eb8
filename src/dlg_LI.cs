/*
 * Shows the license state of this computer and a list of all licensed computers, and lets the user
 * enable, disable or rename an entry. The constructor hooks VisibleChanged and Paint, then
 * InitializeComponent builds the controls. Assigning the buttons and the list through their
 * properties routes their Changed events into _C. Showing the dialog runs Update_Display and then
 * lays out the grid, while hiding it writes the mail address back to the license. Each license
 * action in _C is followed by Update_Display, so the view is rebuilt from freshly reloaded license
 * data.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Calleza;

[DesignerGenerated]
public class dlg_LI : _DLG
{
	private IContainer components;

	[AccessedThroughProperty("OK_Btn")]
	private _BTN _OK_Btn;

	[AccessedThroughProperty("Overview_Lst")]
	private _LST _Overview_Lst;

	[AccessedThroughProperty("Enable_Btn")]
	private _BTN _Enable_Btn;

	[AccessedThroughProperty("Disable_Btn")]
	private _BTN _Disable_Btn;

	internal virtual _BTN OK_Btn
	{
		get
		{
			return _OK_Btn;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			// _C is detached from the old control before the new one is stored, so replacing a
			// control never leaves the handler on both or attached twice; the other three wrapped
			// properties follow the same pattern.
			_BTN.ChangedEventHandler handler = _C;
			if (_OK_Btn != null)
			{
				_OK_Btn.Changed -= handler;
			}
			_OK_Btn = value;
			if (_OK_Btn != null)
			{
				_OK_Btn.Changed += handler;
			}
		}
	}

	internal virtual _EDT Mail_EDT { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LST Overview_Lst
	{
		get
		{
			return _Overview_Lst;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_LST.ChangedEventHandler handler = _C;
			if (_Overview_Lst != null)
			{
				_Overview_Lst.Changed -= handler;
			}
			_Overview_Lst = value;
			if (_Overview_Lst != null)
			{
				_Overview_Lst.Changed += handler;
			}
		}
	}

	internal virtual _BTN Enable_Btn
	{
		get
		{
			return _Enable_Btn;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_BTN.ChangedEventHandler handler = _C;
			if (_Enable_Btn != null)
			{
				_Enable_Btn.Changed -= handler;
			}
			_Enable_Btn = value;
			if (_Enable_Btn != null)
			{
				_Enable_Btn.Changed += handler;
			}
		}
	}

	internal virtual _BTN Disable_Btn
	{
		get
		{
			return _Disable_Btn;
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_BTN.ChangedEventHandler handler = _C;
			if (_Disable_Btn != null)
			{
				_Disable_Btn.Changed -= handler;
			}
			_Disable_Btn = value;
			if (_Disable_Btn != null)
			{
				_Disable_Btn.Changed += handler;
			}
		}
	}

	internal virtual _LBL ID_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Mail_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL ID_Text { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Status_Text { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Users_Text { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Status_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Users_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Name_Text { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Name_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Updates_Title { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	internal virtual _LBL Updates_Text { get; [MethodImpl(MethodImplOptions.Synchronized)] set; }

	public dlg_LI()
	{
		VisibleChanged += _VC;
		Paint += _P;
		InitializeComponent();
	}

	[DebuggerNonUserCode]
	protected override void Dispose(bool disposing)
	{
		try
		{
			// Owned components are released only on an explicit Dispose, and base.Dispose runs in
			// finally even if that throws.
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

	[DebuggerStepThrough]
	private void InitializeComponent()
	{
		OK_Btn = new _BTN();
		Mail_EDT = new _EDT();
		Overview_Lst = new _LST();
		Enable_Btn = new _BTN();
		Disable_Btn = new _BTN();
		ID_Title = new _LBL();
		Mail_Title = new _LBL();
		ID_Text = new _LBL();
		Status_Text = new _LBL();
		Users_Text = new _LBL();
		Status_Title = new _LBL();
		Users_Title = new _LBL();
		Name_Text = new _LBL();
		Name_Title = new _LBL();
		Updates_Title = new _LBL();
		Updates_Text = new _LBL();
		((ISupportInitialize)OK_Btn).BeginInit();
		((ISupportInitialize)Enable_Btn).BeginInit();
		((ISupportInitialize)Disable_Btn).BeginInit();
		SuspendLayout();
		OK_Btn._Pic = "yes";
		OK_Btn.Align = _ALI.C;
		OK_Btn.CT = "OK";
		OK_Btn.Font = new Font("Segoe UI", 12f, FontStyle.Regular, GraphicsUnit.Pixel);
		OK_Btn.Location = new Point(0, 250);
		OK_Btn.LYO = "X=1;Y=11;L=3";
		OK_Btn.Name = "OK_Btn";
		OK_Btn.Size = new Size(200, 30);
		OK_Btn.ST = "OK";
		OK_Btn.SZ = new Size(200, 30);
		OK_Btn.TabIndex = 0;
		OK_Btn.TabStop = false;
		OK_Btn.Tag = "";
		Mail_EDT.BackColor = Color.White;
		Mail_EDT.BorderStyle = BorderStyle.FixedSingle;
		Mail_EDT.CT = "";
		Mail_EDT.Font = new Font("Segoe UI", 10f, FontStyle.Bold, GraphicsUnit.Pixel);
		Mail_EDT.ForeColor = Color.Black;
		Mail_EDT.Linecount = 1;
		Mail_EDT.Location = new Point(50, 170);
		Mail_EDT.LYO = "X=2;Y=8;L=2";
		Mail_EDT.Name = "Mail_EDT";
		Mail_EDT.OPS = "";
		Mail_EDT.Size = new Size(150, 21);
		Mail_EDT.ST = "LI_EDT_Mail";
		Mail_EDT.SZ = new Size(150, 20);
		Mail_EDT.TabIndex = 0;
		Mail_EDT.Tag = "";
		Overview_Lst.BackColor = Color.White;
		Overview_Lst.CT = "Overview";
		Overview_Lst.ForeColor = Color.Black;
		Overview_Lst.Has_Header = false;
		Overview_Lst.Leftalign = false;
		Overview_Lst.Linecount = 12;
		Overview_Lst.Location = new Point(0, 150);
		Overview_Lst.LYO = "X=1;Y=7;L=3";
		Overview_Lst.Name = "Overview_Lst";
		Overview_Lst.OPS = "";
		Overview_Lst.Size = new Size(200, 20);
		Overview_Lst.ST = "LI_LST_Overview";
		Overview_Lst.SZ = new Size(400, 20);
		Overview_Lst.TabIndex = 0;
		Overview_Lst.Tag = "";
		Enable_Btn._Pic = "play";
		Enable_Btn.Align = _ALI.C;
		Enable_Btn.CT = "Enable";
		Enable_Btn.Font = new Font("Segoe UI", 12f, FontStyle.Regular, GraphicsUnit.Pixel);
		Enable_Btn.Location = new Point(0, 190);
		Enable_Btn.LYO = "X=1;Y=9;L=3";
		Enable_Btn.Name = "Enable_Btn";
		Enable_Btn.Size = new Size(200, 30);
		Enable_Btn.ST = "LI_BTN_Enable";
		Enable_Btn.SZ = new Size(200, 30);
		Enable_Btn.TabIndex = 0;
		Enable_Btn.TabStop = false;
		Enable_Btn.Tag = "";
		Disable_Btn._Pic = "pause";
		Disable_Btn.Align = _ALI.C;
		Disable_Btn.CT = "Disable";
		Disable_Btn.Font = new Font("Segoe UI", 12f, FontStyle.Regular, GraphicsUnit.Pixel);
		Disable_Btn.Location = new Point(0, 220);
		Disable_Btn.LYO = "X=1;Y=10;L=3";
		Disable_Btn.Name = "Disable_Btn";
		Disable_Btn.Size = new Size(200, 30);
		Disable_Btn.ST = "LI_BTN_Disable";
		Disable_Btn.SZ = new Size(200, 30);
		Disable_Btn.TabIndex = 0;
		Disable_Btn.TabStop = false;
		Disable_Btn.Tag = "";
		ID_Title.CT = "";
		ID_Title.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		ID_Title.ForeColor = Color.Black;
		ID_Title.Location = new Point(0, 0);
		ID_Title.LYO = "X=1;Y=1;L=2;Scale=1.5";
		ID_Title.Name = "ID_Title";
		ID_Title.Size = new Size(100, 30);
		ID_Title.ST = "LI_LBL_ID";
		ID_Title.SZ = new Size(100, 20);
		ID_Title.TabIndex = 0;
		ID_Title.Tag = "";
		ID_Title.Text = "ID dieses Computers:";
		ID_Title.TextAlign = ContentAlignment.TopRight;
		Mail_Title.BackColor = Color.White;
		Mail_Title.CT = "";
		Mail_Title.Font = new Font("Segoe UI", 12f, FontStyle.Regular, GraphicsUnit.Pixel);
		Mail_Title.ForeColor = Color.Black;
		Mail_Title.Location = new Point(0, 170);
		Mail_Title.LYO = "X=1;Y=8";
		Mail_Title.Name = "Mail_Title";
		Mail_Title.Size = new Size(50, 20);
		Mail_Title.ST = "LI_EDT_Mail";
		Mail_Title.SZ = new Size(50, 20);
		Mail_Title.TabIndex = 2;
		Mail_Title.Tag = "";
		Mail_Title.Text = "Email:";
		Mail_Title.TextAlign = ContentAlignment.TopRight;
		ID_Text.CT = "";
		ID_Text.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		ID_Text.ForeColor = Color.Black;
		ID_Text.Location = new Point(100, 0);
		ID_Text.LYO = "X=3;Y=1;Scale=1.5";
		ID_Text.Name = "ID_Text";
		ID_Text.Size = new Size(100, 30);
		ID_Text.ST = "";
		ID_Text.SZ = new Size(100, 20);
		ID_Text.TabIndex = 3;
		ID_Text.Tag = "";
		ID_Text.Text = "Computer Identifikationsnummer:";
		Status_Text.CT = "";
		Status_Text.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Status_Text.ForeColor = Color.Black;
		Status_Text.Location = new Point(100, 60);
		Status_Text.LYO = "X=3;Y=3;Scale=1.5";
		Status_Text.Name = "Status_Text";
		Status_Text.Size = new Size(100, 30);
		Status_Text.ST = "";
		Status_Text.SZ = new Size(100, 20);
		Status_Text.TabIndex = 4;
		Status_Text.Tag = "";
		Status_Text.Text = "Lizenz auf diesem Computer:";
		Users_Text.CT = "";
		Users_Text.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Users_Text.ForeColor = Color.Black;
		Users_Text.Location = new Point(100, 90);
		Users_Text.LYO = "X=3;Y=4;Scale=1.5";
		Users_Text.Name = "Users_Text";
		Users_Text.Size = new Size(100, 30);
		Users_Text.ST = "";
		Users_Text.SZ = new Size(100, 20);
		Users_Text.TabIndex = 5;
		Users_Text.Tag = "";
		Users_Text.Text = "Genutzte Lizenzen:";
		Status_Title.CT = "";
		Status_Title.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Status_Title.ForeColor = Color.Black;
		Status_Title.Location = new Point(0, 60);
		Status_Title.LYO = "X=1;Y=3;L=2;Scale=1.5";
		Status_Title.Name = "Status_Title";
		Status_Title.Size = new Size(100, 30);
		Status_Title.ST = "LI_LBL_Status";
		Status_Title.SZ = new Size(100, 20);
		Status_Title.TabIndex = 6;
		Status_Title.Tag = "";
		Status_Title.Text = "Lizenz auf diesem Computer:";
		Status_Title.TextAlign = ContentAlignment.TopRight;
		Users_Title.CT = "";
		Users_Title.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Users_Title.ForeColor = Color.Black;
		Users_Title.Location = new Point(0, 90);
		Users_Title.LYO = "X=1;Y=4;L=2;Scale=1.5";
		Users_Title.Name = "Users_Title";
		Users_Title.Size = new Size(100, 30);
		Users_Title.ST = "LI_LBL_Users";
		Users_Title.SZ = new Size(100, 20);
		Users_Title.TabIndex = 7;
		Users_Title.Tag = "";
		Users_Title.Text = "Aktuell genutzte Lizenzen:";
		Users_Title.TextAlign = ContentAlignment.TopRight;
		Name_Text.CT = "";
		Name_Text.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Name_Text.ForeColor = Color.Black;
		Name_Text.Location = new Point(100, 30);
		Name_Text.LYO = "X=3;Y=2;Scale=1.5";
		Name_Text.Name = "Name_Text";
		Name_Text.Size = new Size(100, 30);
		Name_Text.ST = "";
		Name_Text.SZ = new Size(100, 20);
		Name_Text.TabIndex = 10;
		Name_Text.Tag = "";
		Name_Text.Text = "Computer Identifikationsnummer:";
		Name_Title.CT = "";
		Name_Title.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Name_Title.ForeColor = Color.Black;
		Name_Title.Location = new Point(0, 30);
		Name_Title.LYO = "X=1;Y=2;L=2;Scale=1.5";
		Name_Title.Name = "Name_Title";
		Name_Title.Size = new Size(100, 30);
		Name_Title.ST = "LI_LBL_Name";
		Name_Title.SZ = new Size(100, 20);
		Name_Title.TabIndex = 9;
		Name_Title.Tag = "";
		Name_Title.Text = "Name dieses Computers:";
		Name_Title.TextAlign = ContentAlignment.TopRight;
		Updates_Title.CT = "";
		Updates_Title.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Updates_Title.ForeColor = Color.Black;
		Updates_Title.Location = new Point(0, 120);
		Updates_Title.LYO = "X=1;Y=5;L=2;Scale=1.5";
		Updates_Title.Name = "Updates_Title";
		Updates_Title.Size = new Size(100, 30);
		Updates_Title.ST = "LI_LBL_Updates";
		Updates_Title.SZ = new Size(100, 20);
		Updates_Title.TabIndex = 12;
		Updates_Title.Tag = "";
		Updates_Title.Text = "Kostenlose Updates bis:";
		Updates_Title.TextAlign = ContentAlignment.TopRight;
		Updates_Text.CT = "";
		Updates_Text.Font = new Font("Segoe UI", 21f, FontStyle.Regular, GraphicsUnit.Pixel);
		Updates_Text.ForeColor = Color.Black;
		Updates_Text.Location = new Point(100, 120);
		Updates_Text.LYO = "X=3;Y=5;Scale=1.5";
		Updates_Text.Name = "Updates_Text";
		Updates_Text.Size = new Size(100, 30);
		Updates_Text.ST = "";
		Updates_Text.SZ = new Size(100, 20);
		Updates_Text.TabIndex = 11;
		Updates_Text.Tag = "";
		Updates_Text.Text = "Genutzte Lizenzen:";
		AutoScaleDimensions = new SizeF(7f, 17f);
		AutoScaleMode = AutoScaleMode.Font;
		ClientSize = new Size(201, 280);
		Controls.Add(Updates_Title);
		Controls.Add(Updates_Text);
		Controls.Add(Name_Text);
		Controls.Add(Name_Title);
		Controls.Add(Mail_Title);
		Controls.Add(Mail_EDT);
		Controls.Add(Users_Title);
		Controls.Add(Status_Title);
		Controls.Add(Users_Text);
		Controls.Add(Status_Text);
		Controls.Add(ID_Text);
		Controls.Add(ID_Title);
		Controls.Add(Disable_Btn);
		Controls.Add(Enable_Btn);
		Controls.Add(Overview_Lst);
		Controls.Add(OK_Btn);
		Name = "dlg_LI";
		ST = "dlg_LI";
		Text = "dlg_reg";
		TopMost = true;
		((ISupportInitialize)OK_Btn).EndInit();
		((ISupportInitialize)Enable_Btn).EndInit();
		((ISupportInitialize)Disable_Btn).EndInit();
		ResumeLayout(false);
	}

	/// <summary>
	/// The method captures this computer's ID and the selected row tag, then reloads the license
	/// and refills every label. It then rebuilds the list and restores the selection by tag.
	/// </summary>
	private void Update_Display()
	{
		string text = Globale_Variablen.License.Computer_ID();
		string text2 = Overview_Lst.Selected_Tag_S();
		// With no selection, this computer's ID is used, so its row is selected after the rebuild.
		if (Strings.Leer(text2))
		{
			text2 = text;
		}
		// Reload comes after the ID and selection are captured but before any license value is
		// read, so every text below reflects the reloaded data.
		Globale_Variablen.License.Reload();
		ID_Text.Set_TXT_and_C(text, Globale_Variablen.Color_Blau);
		Status_Text.Set_TXT_and_C(Boolean_Extensions.S(Globale_Variablen.License.Is_Active(text), M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 21, 145, 295, 350, 416, 760 }), (List<string>)null), M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null)), Boolean_Extensions.C(Globale_Variablen.License.Is_Active(text), Globale_Variablen.Color_Blau, Color.Gray));
		// A restricted license overrides the active text with a gray one, but only while this
		// computer is active.
		if (Globale_Variablen.License.Is_Restricted() && Globale_Variablen.License.Is_Active(text))
		{
			Status_Text.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 693, 717, 899, 1013, 41, 117, 214, 343 }), (List<string>)null), Color.Gray);
		}
		Name_Text.Set_TXT_and_C(Strings.Alt(Globale_Variablen.License.Computer_Name(text), Calleza.My.MyProject.Computer.Name), Globale_Variablen.Color_Blau);
		// Color is blue while Active_Count is below Max_Users and red otherwise, e.g. 3 of 5 gives
		// blue and 5 of 5 gives red.
		Users_Text.Set_TXT_and_C(M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 885, 443, 797, 857 }), new string[] { Conversions.ToString(Globale_Variablen.License.Active_Count()), Conversions.ToString(Globale_Variablen.License.Data.Max_Users) }), Boolean_Extensions.C(Globale_Variablen.License.Active_Count() < Globale_Variablen.License.Data.Max_Users, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));
		// DateTime.Compare >= 0 keeps the text blue while the update date is now or later; it
		// turns red once that date has passed.
		Updates_Text.Set_TXT_and_C(Globale_Variablen.License.Updates_Until_Text(), Boolean_Extensions.C(DateTime.Compare(Globale_Variablen.License.Updates_Until(), DateAndTime.Now) >= 0, Globale_Variablen.Color_Blau, Globale_Variablen.Color_Rot));
		_LST list = Overview_Lst;
		bool flag = false;
		list.Paint_Grid = true;
		list.Clear();
		// The header row gets an empty tag, and its last two flags are the reverse of those on the
		// data rows.
		list.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[3] { -1, -1, -1 }, new string[3] { "", "", "" }, new bool[3]), new string[3]
		{
			Str_Gen.Get(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 880, 232 }),
			Str_Gen.Get(new int[] { 439, 628, 814, 864, 917, 18, 214, 416, 584, 642, 763, 855, 970 }),
			Str_Gen.Get(new int[] { 75, 244, 907, 118, 287, 443 })
		}, 0, "", null, 0, default(Color), "Consolas", false, true);
		// Each user row is tagged with its key, so Get_Tag_S in _C yields that key. Active rows
		// are black and inactive ones gray, and a locked user's status text replaces the active or
		// inactive one.
		foreach (KeyValuePair<string, _US> item in Globale_Variablen.License.Data.Users)
		{
			string text3 = Boolean_Extensions.S(item.Value.Active, M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 21, 145, 295, 350, 416, 760 }), (List<string>)null), M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null));
			if (item.Value.Locked)
			{
				text3 = Str_Gen.Get(new int[] { 123, 133, 378, 30, 272, 811, 247, 314, 569, 578, 692, 724, 732, 986, 443, 760, 763, 848, 30, 52 });
			}
			Color color = Boolean_Extensions.C(item.Value.Active, Color.Black, Color.Gray);
			// The row for this computer is drawn blue and noted in flag.
			if (Strings.Gleich(item.Key, text))
			{
				color = Globale_Variablen.Color_Blau;
				flag = true;
			}
			// Only the middle flag is true, for column 1, the column whose edits _C turns into a
			// rename.
			list.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[3] { -1, -1, -1 }, new string[3] { "", "", "" }, new bool[3] { false, true, false }), new string[3]
			{
				item.Key,
				item.Value.Name,
				text3
			}, 0, item.Key, null, 0, color, "Consolas", true, false);
		}
		// If this computer has no entry among the users, a row is added with its ID, the local
		// machine name and the inactive text. This lets it still be selected and enabled.
		if (!flag)
		{
			list.Add_Zeile(new c_Spalten_Def(new _LCT[3], new int[3] { -1, -1, -1 }, new string[3] { "", "", "" }, new bool[3] { false, true, false }), new string[3]
			{
				text,
				Calleza.My.MyProject.Computer.Name,
				M_Sprache.Ü(Str_Gen.Get(new int[] { 233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857 }), (List<string>)null)
			}, 0, text, null, 0, Globale_Variablen.Color_Blau, "Consolas", true, false);
		}
		Overview_Lst.Set_Tag_S(text2, false);
		Mail_EDT.Text = Globale_Variablen.License.Data.Mail;
	}

	/// <summary>
	/// Dispatches on the sender's CT. The first two matches act on the selected row's tag, and the
	/// third renames the row named by e.Tag_S to e.TXT. Those three fall through to Update_Display.
	/// </summary>
	private void _C(eInfo e)
	{
		string cT = e.CT;
		if (Operators.CompareString(cT, Str_Gen.Get(new int[] { 56, 203, 578, 658, 732, 815 }), false) == 0)
		{
			Globale_Variablen.License.Enable(Overview_Lst.Get_Tag_S());
		}
		else if (Operators.CompareString(cT, Str_Gen.Get(new int[] { 533, 650, 732, 112, 287, 732, 815 }), false) == 0)
		{
			Globale_Variablen.License.Disable(Overview_Lst.Get_Tag_S());
		}
		else if (Operators.CompareString(cT, Str_Gen.Get(new int[] { 123, 196, 323, 416, 804, 993, 132, 267 }), false) == 0)
		{
			// Any list event other than an edit in column 1 returns without refreshing.
			if (e.Spalte != 1 || e.EVNT != EV.Edit)
			{
				return;
			}
			Globale_Variablen.License.Rename(e.Tag_S, e.TXT);
		}
		else
		{
			// Closing, and any unmatched CT, return before Update_Display, so no refresh happens.
			if (Operators.CompareString(cT, Str_Gen.Get(new int[] { 123, 132 }), false) == 0)
			{
				Close();
			}
			return;
		}
		Update_Display();
	}

	private void _VC(object o, EventArgs e)
	{
		// On show, contents are filled before CF.Grid_Layout runs.
		if (base.Visible)
		{
			Update_Display();
			CF.Grid_Layout(this, Str_Gen.Get(new int[] { 10, 106 }), null);
			return;
		}
		// On hide, an empty mail field falls back to a value from Settings.Read. Set_Mail is
		// called only when the result differs from the stored mail.
		string text = Mail_EDT.Text;
		if (Operators.CompareString(text, "", false) == 0)
		{
			text = Settings.Read(Str_Gen.Get(new int[] { 158, 326, 332, 634, 907, 1006, 250, 379, 535, 598, 795, 864 }), "", null);
		}
		if (Operators.CompareString(text, Globale_Variablen.License.Data.Mail, false) != 0)
		{
			Globale_Variablen.License.Set_Mail(text);
		}
	}

	private void _P(object o, PaintEventArgs e)
	{
		// The mail field's border is drawn onto the dialog's Graphics on every paint.
		Mail_EDT.Redraw_Border(e.Graphics);
	}
}
