using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace Examtestengine
{
	public partial class frmexam : System.Windows.Forms.Form
	{

		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmexam));
			this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.LinkLabel1 = new System.Windows.Forms.LinkLabel();
			this.lblexamtitle = new System.Windows.Forms.Label();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.TableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
			this.qusbutpanel = new System.Windows.Forms.Panel();
			this.panelques = new System.Windows.Forms.Panel();
			this.WebBrowser1 = new System.Windows.Forms.WebBrowser();
			this.lblcaption = new System.Windows.Forms.Label();
			this.pichsclk = new System.Windows.Forms.PictureBox();
			this.picdragdropcorans1 = new System.Windows.Forms.PictureBox();
			this.picdragdropcorans = new System.Windows.Forms.PictureBox();
			this.pictestletques = new System.Windows.Forms.PictureBox();
			this.panelansoption = new System.Windows.Forms.Panel();
			this.lblselquesnum = new System.Windows.Forms.Label();
			this.Panel2 = new System.Windows.Forms.Panel();
			this.TableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
			this.butaudflashcard = new System.Windows.Forms.Button();
			this.lblqidslno = new System.Windows.Forms.Label();
			this.butflashcard = new System.Windows.Forms.Button();
			this.butpausetime = new System.Windows.Forms.Button();
			this.lblansstatus = new System.Windows.Forms.Label();
			this.lblquestionid = new System.Windows.Forms.Label();
			this.panelfontsize = new System.Windows.Forms.Panel();
			this.PictureBox1 = new System.Windows.Forms.PictureBox();
			this.butfont14 = new System.Windows.Forms.Button();
			this.butfont12 = new System.Windows.Forms.Button();
			this.butfont10 = new System.Windows.Forms.Button();
			this.lbltime = new System.Windows.Forms.Label();
			this.lblqussrno = new System.Windows.Forms.Label();
			this.lblqid = new System.Windows.Forms.Label();
			this.panelincorstatus = new System.Windows.Forms.Panel();
			this.Label1 = new System.Windows.Forms.Label();
			this.lblincor = new System.Windows.Forms.Label();
			this.txtgreencor = new System.Windows.Forms.TextBox();
			this.txtredincor = new System.Windows.Forms.TextBox();
			this.chkbookmarkques = new System.Windows.Forms.CheckBox();
			this.Panel3 = new System.Windows.Forms.Panel();
			this.pictogglecolor = new System.Windows.Forms.PictureBox();
			this.picfullscreen = new System.Windows.Forms.PictureBox();
			this.panelnavigation = new System.Windows.Forms.Panel();
			this.TableLayoutPanel4 = new System.Windows.Forms.TableLayoutPanel();
			this.butexit = new System.Windows.Forms.Button();
			this.butnext = new System.Windows.Forms.Button();
			this.butreview = new System.Windows.Forms.Button();
			this.butprev = new System.Windows.Forms.Button();
			this.butshowans = new System.Windows.Forms.Button();
			this.butsimulator = new System.Windows.Forms.Button();
			this.butnotes = new System.Windows.Forms.Button();
			this.butreset = new System.Windows.Forms.Button();
			this.piclogo = new System.Windows.Forms.PictureBox();
			this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.tmrexamtime = new System.Windows.Forms.Timer(this.components);
			this.GCursorLabel = new gCursorLib.gCursor(this.components);
			this.TableLayoutPanel1.SuspendLayout();
			this.Panel1.SuspendLayout();
			this.TableLayoutPanel2.SuspendLayout();
			this.panelques.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)pichsclk).BeginInit();
			((System.ComponentModel.ISupportInitialize)picdragdropcorans1).BeginInit();
			((System.ComponentModel.ISupportInitialize)picdragdropcorans).BeginInit();
			((System.ComponentModel.ISupportInitialize)pictestletques).BeginInit();
			this.panelansoption.SuspendLayout();
			this.Panel2.SuspendLayout();
			this.TableLayoutPanel3.SuspendLayout();
			this.panelfontsize.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
			this.panelincorstatus.SuspendLayout();
			this.Panel3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)pictogglecolor).BeginInit();
			((System.ComponentModel.ISupportInitialize)picfullscreen).BeginInit();
			this.panelnavigation.SuspendLayout();
			this.TableLayoutPanel4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)piclogo).BeginInit();
			this.SuspendLayout();
			//TableLayoutPanel1
			this.TableLayoutPanel1.ColumnCount = 2;
			this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.24366f));
			this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.75634f));
			this.TableLayoutPanel1.Controls.Add(this.LinkLabel1, 0, 4);
			this.TableLayoutPanel1.Controls.Add(this.lblexamtitle, 1, 4);
			this.TableLayoutPanel1.Controls.Add(this.Panel1, 0, 2);
			this.TableLayoutPanel1.Controls.Add(this.Panel2, 0, 1);
			this.TableLayoutPanel1.Controls.Add(this.panelnavigation, 0, 3);
			this.TableLayoutPanel1.Controls.Add(this.piclogo, 0, 0);
			this.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
			this.TableLayoutPanel1.Name = "TableLayoutPanel1";
			this.TableLayoutPanel1.RowCount = 5;
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85f));
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 95f));
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100f));
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56f));
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19f));
			this.TableLayoutPanel1.Size = new System.Drawing.Size(788, 529);
			this.TableLayoutPanel1.TabIndex = 17;
			//LinkLabel1
			this.LinkLabel1.AutoSize = true;
			this.LinkLabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.LinkLabel1.Location = new System.Drawing.Point(3, 510);
			this.LinkLabel1.Name = "LinkLabel1";
			this.LinkLabel1.Size = new System.Drawing.Size(33, 15);
			this.LinkLabel1.TabIndex = 33;
			this.LinkLabel1.TabStop = true;
			this.LinkLabel1.Text = "Help";
			//lblexamtitle
			this.lblexamtitle.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.lblexamtitle.AutoSize = true;
			this.lblexamtitle.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblexamtitle.Location = new System.Drawing.Point(724, 511);
			this.lblexamtitle.Name = "lblexamtitle";
			this.lblexamtitle.Size = new System.Drawing.Size(61, 16);
			this.lblexamtitle.TabIndex = 15;
			this.lblexamtitle.Text = "examtitle";
			//Panel1
			this.TableLayoutPanel1.SetColumnSpan(this.Panel1, 2);
			this.Panel1.Controls.Add(this.TableLayoutPanel2);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel1.Location = new System.Drawing.Point(3, 183);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(782, 268);
			this.Panel1.TabIndex = 3;
			//TableLayoutPanel2
			this.TableLayoutPanel2.AutoScroll = true;
			this.TableLayoutPanel2.ColumnCount = 2;
			this.TableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100f));
			this.TableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154f));
			this.TableLayoutPanel2.Controls.Add(this.qusbutpanel, 1, 0);
			this.TableLayoutPanel2.Controls.Add(this.panelques, 0, 0);
			this.TableLayoutPanel2.Controls.Add(this.panelansoption, 0, 1);
			this.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TableLayoutPanel2.Location = new System.Drawing.Point(0, 0);
			this.TableLayoutPanel2.Name = "TableLayoutPanel2";
			this.TableLayoutPanel2.RowCount = 2;
			this.TableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.91304f));
			this.TableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.08696f));
			this.TableLayoutPanel2.Size = new System.Drawing.Size(782, 268);
			this.TableLayoutPanel2.TabIndex = 0;
			//qusbutpanel
			this.qusbutpanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.qusbutpanel.Dock = System.Windows.Forms.DockStyle.Fill;
			this.qusbutpanel.Location = new System.Drawing.Point(631, 3);
			this.qusbutpanel.Name = "qusbutpanel";
			this.TableLayoutPanel2.SetRowSpan(this.qusbutpanel, 2);
			this.qusbutpanel.Size = new System.Drawing.Size(148, 262);
			this.qusbutpanel.TabIndex = 13;
			//panelques
			this.panelques.AutoScroll = true;
			this.panelques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelques.Controls.Add(this.WebBrowser1);
			this.panelques.Controls.Add(this.lblcaption);
			this.panelques.Controls.Add(this.pichsclk);
			this.panelques.Controls.Add(this.picdragdropcorans1);
			this.panelques.Controls.Add(this.picdragdropcorans);
			this.panelques.Controls.Add(this.pictestletques);
			this.panelques.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelques.Location = new System.Drawing.Point(3, 3);
			this.panelques.Name = "panelques";
			this.panelques.Size = new System.Drawing.Size(622, 138);
			this.panelques.TabIndex = 0;
			//WebBrowser1
			this.WebBrowser1.Location = new System.Drawing.Point(345, 98);
			this.WebBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
			this.WebBrowser1.Name = "WebBrowser1";
			this.WebBrowser1.Size = new System.Drawing.Size(51, 29);
			this.WebBrowser1.TabIndex = 12;
			//lblcaption
			this.lblcaption.AutoSize = true;
			this.lblcaption.Location = new System.Drawing.Point(5, 6);
			this.lblcaption.Name = "lblcaption";
			this.lblcaption.Size = new System.Drawing.Size(39, 13);
			this.lblcaption.TabIndex = 10;
			this.lblcaption.Text = "Label1";
			this.lblcaption.Visible = false;
			//pichsclk
			this.pichsclk.BackColor = System.Drawing.SystemColors.Window;
			this.pichsclk.Location = new System.Drawing.Point(429, 50);
			this.pichsclk.Name = "pichsclk";
			this.pichsclk.Size = new System.Drawing.Size(48, 34);
			this.pichsclk.TabIndex = 8;
			this.pichsclk.TabStop = false;
			//picdragdropcorans1
			this.picdragdropcorans1.BackColor = System.Drawing.SystemColors.Window;
			this.picdragdropcorans1.Location = new System.Drawing.Point(345, 51);
			this.picdragdropcorans1.Name = "picdragdropcorans1";
			this.picdragdropcorans1.Size = new System.Drawing.Size(48, 34);
			this.picdragdropcorans1.TabIndex = 7;
			this.picdragdropcorans1.TabStop = false;
			//picdragdropcorans
			this.picdragdropcorans.BackColor = System.Drawing.SystemColors.Window;
			this.picdragdropcorans.Location = new System.Drawing.Point(280, 48);
			this.picdragdropcorans.Name = "picdragdropcorans";
			this.picdragdropcorans.Size = new System.Drawing.Size(53, 38);
			this.picdragdropcorans.TabIndex = 6;
			this.picdragdropcorans.TabStop = false;
			//pictestletques
			this.pictestletques.Location = new System.Drawing.Point(23, 22);
			this.pictestletques.Name = "pictestletques";
			this.pictestletques.Size = new System.Drawing.Size(221, 54);
			this.pictestletques.TabIndex = 4;
			this.pictestletques.TabStop = false;
			//panelansoption
			this.panelansoption.AutoScroll = true;
			this.panelansoption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelansoption.Controls.Add(this.lblselquesnum);
			this.panelansoption.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelansoption.Location = new System.Drawing.Point(3, 147);
			this.panelansoption.Name = "panelansoption";
			this.panelansoption.Size = new System.Drawing.Size(622, 118);
			this.panelansoption.TabIndex = 1;
			//lblselquesnum
			this.lblselquesnum.AutoSize = true;
			this.lblselquesnum.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblselquesnum.Location = new System.Drawing.Point(20, 14);
			this.lblselquesnum.Name = "lblselquesnum";
			this.lblselquesnum.Size = new System.Drawing.Size(175, 16);
			this.lblselquesnum.TabIndex = 3;
			this.lblselquesnum.Text = "Select Question Number";
			this.lblselquesnum.Visible = false;
			//Panel2
			this.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TableLayoutPanel1.SetColumnSpan(this.Panel2, 2);
			this.Panel2.Controls.Add(this.TableLayoutPanel3);
			this.Panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel2.Location = new System.Drawing.Point(3, 88);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new System.Drawing.Size(782, 89);
			this.Panel2.TabIndex = 16;
			//TableLayoutPanel3
			this.TableLayoutPanel3.BackColor = System.Drawing.Color.GhostWhite;
			this.TableLayoutPanel3.ColumnCount = 8;
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.15524f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.27409f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.09324f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.51282f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109f));
			this.TableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 148f));
			this.TableLayoutPanel3.Controls.Add(this.butaudflashcard, 5, 1);
			this.TableLayoutPanel3.Controls.Add(this.lblqidslno, 1, 1);
			this.TableLayoutPanel3.Controls.Add(this.butflashcard, 5, 0);
			this.TableLayoutPanel3.Controls.Add(this.butpausetime, 6, 0);
			this.TableLayoutPanel3.Controls.Add(this.lblansstatus, 2, 1);
			this.TableLayoutPanel3.Controls.Add(this.lblquestionid, 0, 0);
			this.TableLayoutPanel3.Controls.Add(this.panelfontsize, 7, 1);
			this.TableLayoutPanel3.Controls.Add(this.lbltime, 7, 0);
			this.TableLayoutPanel3.Controls.Add(this.lblqussrno, 0, 1);
			this.TableLayoutPanel3.Controls.Add(this.lblqid, 1, 0);
			this.TableLayoutPanel3.Controls.Add(this.panelincorstatus, 3, 0);
			this.TableLayoutPanel3.Controls.Add(this.chkbookmarkques, 2, 0);
			this.TableLayoutPanel3.Controls.Add(this.Panel3, 6, 1);
			this.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TableLayoutPanel3.Location = new System.Drawing.Point(0, 0);
			this.TableLayoutPanel3.Name = "TableLayoutPanel3";
			this.TableLayoutPanel3.RowCount = 2;
			this.TableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.63218f));
			this.TableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.36781f));
			this.TableLayoutPanel3.Size = new System.Drawing.Size(780, 87);
			this.TableLayoutPanel3.TabIndex = 2;
			//butaudflashcard
			this.butaudflashcard.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butaudflashcard.AutoSize = true;
			this.butaudflashcard.BackColor = System.Drawing.SystemColors.Control;
			this.butaudflashcard.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butaudflashcard.Location = new System.Drawing.Point(422, 37);
			this.butaudflashcard.MinimumSize = new System.Drawing.Size(97, 29);
			this.butaudflashcard.Name = "butaudflashcard";
			this.butaudflashcard.Size = new System.Drawing.Size(97, 42);
			this.butaudflashcard.TabIndex = 8;
			this.butaudflashcard.Text = "Audio/Video\r\nFlashcard";
			this.ToolTip1.SetToolTip(this.butaudflashcard, "Click this button to view the Audio/Video\r\nExplanation for the current question." +
            "\r\n");
			this.butaudflashcard.UseVisualStyleBackColor = false;
			//lblqidslno
			this.lblqidslno.AutoSize = true;
			this.lblqidslno.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblqidslno.Location = new System.Drawing.Point(95, 30);
			this.lblqidslno.Name = "lblqidslno";
			this.lblqidslno.Size = new System.Drawing.Size(33, 16);
			this.lblqidslno.TabIndex = 9;
			this.lblqidslno.Text = "slno";
			//butflashcard
			this.butflashcard.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butflashcard.AutoSize = true;
			this.butflashcard.BackColor = System.Drawing.SystemColors.Control;
			this.butflashcard.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butflashcard.Location = new System.Drawing.Point(422, 3);
			this.butflashcard.MinimumSize = new System.Drawing.Size(97, 29);
			this.butflashcard.Name = "butflashcard";
			this.butflashcard.Size = new System.Drawing.Size(97, 29);
			this.butflashcard.TabIndex = 6;
			this.butflashcard.Text = "Flash Card";
			this.ToolTip1.SetToolTip(this.butflashcard, "Clicking this button will open\r\nthe flash card which provides\r\nexplanation for th" +
            "e current\r\nquestion.");
			this.butflashcard.UseVisualStyleBackColor = false;
			//butpausetime
            this.butpausetime.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.butpausetime.BackColor = System.Drawing.SystemColors.Control;
            this.butpausetime.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
            this.butpausetime.Location = new System.Drawing.Point(526, 3);
            this.butpausetime.MinimumSize = new System.Drawing.Size(97, 29);
            this.butpausetime.Name = "butpausetime";
            this.butpausetime.Size = new System.Drawing.Size(98, 29);
            this.butpausetime.TabIndex = 7;
            this.butpausetime.Text = "Pause Timer";
            this.ToolTip1.SetToolTip(this.butpausetime, "Clicking this button will \r\npause the timer for the exam,\r\nclicking it again will " +
            "start timer again.");
            this.butpausetime.UseVisualStyleBackColor = false;
            //lblansstatus
            this.lblansstatus.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.lblansstatus.AutoSize = true;
			this.lblansstatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblansstatus.Location = new System.Drawing.Point(195, 50);
			this.lblansstatus.Name = "lblansstatus";
			this.lblansstatus.Size = new System.Drawing.Size(131, 16);
			this.lblansstatus.TabIndex = 13;
			this.lblansstatus.Text = "Incorrectly answered";
			this.lblansstatus.Visible = false;
			//lblquestionid
			this.lblquestionid.Anchor = System.Windows.Forms.AnchorStyles.Left;
			this.lblquestionid.AutoSize = true;
			this.lblquestionid.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblquestionid.Location = new System.Drawing.Point(3, 7);
			this.lblquestionid.Name = "lblquestionid";
			this.lblquestionid.Size = new System.Drawing.Size(77, 16);
			this.lblquestionid.TabIndex = 0;
			this.lblquestionid.Text = "QuestionID:";
			//panelfontsize
			this.panelfontsize.Controls.Add(this.PictureBox1);
			this.panelfontsize.Controls.Add(this.butfont14);
			this.panelfontsize.Controls.Add(this.butfont12);
			this.panelfontsize.Controls.Add(this.butfont10);
			this.panelfontsize.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelfontsize.Location = new System.Drawing.Point(633, 33);
			this.panelfontsize.Name = "panelfontsize";
			this.panelfontsize.Size = new System.Drawing.Size(144, 51);
			this.panelfontsize.TabIndex = 11;
			//PictureBox1
			this.PictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("PictureBox1.Image")));
			this.PictureBox1.Location = new System.Drawing.Point(8, 15);
			this.PictureBox1.Name = "PictureBox1";
			this.PictureBox1.Size = new System.Drawing.Size(23, 20);
			this.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.PictureBox1.TabIndex = 3;
			this.PictureBox1.TabStop = false;
			this.ToolTip1.SetToolTip(this.PictureBox1, "Sets a Default Font (12)");
			//butfont14
			this.butfont14.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butfont14.Location = new System.Drawing.Point(81, 15);
			this.butfont14.Name = "butfont14";
			this.butfont14.Size = new System.Drawing.Size(19, 26);
			this.butfont14.TabIndex = 2;
			this.butfont14.Text = "A";
			this.ToolTip1.SetToolTip(this.butfont14, "Sets a font size 14");
			this.butfont14.UseVisualStyleBackColor = true;
			//butfont12
			this.butfont12.Font = new System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butfont12.Location = new System.Drawing.Point(60, 15);
			this.butfont12.Name = "butfont12";
			this.butfont12.Size = new System.Drawing.Size(17, 23);
			this.butfont12.TabIndex = 1;
			this.butfont12.Text = "A";
			this.ToolTip1.SetToolTip(this.butfont12, "Sets a font size 12");
			this.butfont12.UseVisualStyleBackColor = true;
			//butfont10
			this.butfont10.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butfont10.Location = new System.Drawing.Point(41, 15);
			this.butfont10.Name = "butfont10";
			this.butfont10.Size = new System.Drawing.Size(15, 20);
			this.butfont10.TabIndex = 0;
			this.butfont10.Text = "A";
			this.ToolTip1.SetToolTip(this.butfont10, "Sets a font size 10");
			this.butfont10.UseVisualStyleBackColor = true;
			//lbltime
			this.lbltime.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.lbltime.AutoSize = true;
			this.lbltime.Font = new System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lbltime.ForeColor = System.Drawing.Color.MediumBlue;
			this.lbltime.Location = new System.Drawing.Point(730, 5);
			this.lbltime.Name = "lbltime";
			this.lbltime.Size = new System.Drawing.Size(47, 20);
			this.lbltime.TabIndex = 5;
			this.lbltime.Text = "Time";
			//lblqussrno
			this.lblqussrno.AutoSize = true;
			this.lblqussrno.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblqussrno.Location = new System.Drawing.Point(3, 30);
			this.lblqussrno.Name = "lblqussrno";
			this.lblqussrno.Size = new System.Drawing.Size(67, 16);
			this.lblqussrno.TabIndex = 8;
			this.lblqussrno.Text = "Serial No:";
			//lblqid
			this.lblqid.Anchor = System.Windows.Forms.AnchorStyles.Left;
			this.lblqid.AutoSize = true;
			this.lblqid.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblqid.Location = new System.Drawing.Point(95, 7);
			this.lblqid.Name = "lblqid";
			this.lblqid.Size = new System.Drawing.Size(27, 16);
			this.lblqid.TabIndex = 1;
			this.lblqid.Text = "qid";
			//panelincorstatus
			this.panelincorstatus.Controls.Add(this.Label1);
			this.panelincorstatus.Controls.Add(this.lblincor);
			this.panelincorstatus.Controls.Add(this.txtgreencor);
			this.panelincorstatus.Controls.Add(this.txtredincor);
			this.panelincorstatus.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelincorstatus.Location = new System.Drawing.Point(332, 3);
			this.panelincorstatus.Name = "panelincorstatus";
			this.TableLayoutPanel3.SetRowSpan(this.panelincorstatus, 2);
			this.panelincorstatus.Size = new System.Drawing.Size(79, 81);
			this.panelincorstatus.TabIndex = 12;
			this.panelincorstatus.Visible = false;
			//Label1
			this.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.Label1.AutoSize = true;
			this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Label1.Location = new System.Drawing.Point(22, 49);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(51, 16);
			this.Label1.TabIndex = 3;
			this.Label1.Text = "Correct";
			//lblincor
			this.lblincor.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.lblincor.AutoSize = true;
			this.lblincor.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.lblincor.Location = new System.Drawing.Point(18, 8);
			this.lblincor.Name = "lblincor";
			this.lblincor.Size = new System.Drawing.Size(59, 16);
			this.lblincor.TabIndex = 2;
			this.lblincor.Text = "Incorrect";
			//txtgreencor
			this.txtgreencor.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.txtgreencor.BackColor = System.Drawing.Color.PaleGreen;
			this.txtgreencor.Location = new System.Drawing.Point(-1, 47);
			this.txtgreencor.Name = "txtgreencor";
			this.txtgreencor.ReadOnly = true;
			this.txtgreencor.Size = new System.Drawing.Size(20, 20);
			this.txtgreencor.TabIndex = 1;
			//txtredincor
			this.txtredincor.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.txtredincor.BackColor = System.Drawing.Color.LightCoral;
			this.txtredincor.Location = new System.Drawing.Point(-3, 6);
			this.txtredincor.Name = "txtredincor";
			this.txtredincor.ReadOnly = true;
			this.txtredincor.Size = new System.Drawing.Size(20, 20);
			this.txtredincor.TabIndex = 0;
			//chkbookmarkques
			this.chkbookmarkques.Anchor = System.Windows.Forms.AnchorStyles.Right;
			this.chkbookmarkques.AutoSize = true;
			this.chkbookmarkques.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.chkbookmarkques.Location = new System.Drawing.Point(166, 5);
			this.chkbookmarkques.Name = "chkbookmarkques";
			this.chkbookmarkques.Size = new System.Drawing.Size(160, 20);
			this.chkbookmarkques.TabIndex = 2;
			this.chkbookmarkques.Text = "Bookmark this question";
			this.ToolTip1.SetToolTip(this.chkbookmarkques, "Check (select) this option to add\r\ncurrent question to bookmarked\r\nquestion list." +
            "Uncheck (deselect)\r\nto remove bookmarking.");
			this.chkbookmarkques.UseVisualStyleBackColor = true;
			//Panel3
			this.Panel3.Controls.Add(this.pictogglecolor);
			this.Panel3.Controls.Add(this.picfullscreen);
			this.Panel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel3.Location = new System.Drawing.Point(524, 33);
			this.Panel3.Name = "Panel3";
			this.Panel3.Size = new System.Drawing.Size(103, 51);
			this.Panel3.TabIndex = 16;
			//pictogglecolor
			this.pictogglecolor.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.pictogglecolor.Image = ((System.Drawing.Image)(resources.GetObject("pictogglecolor.Image")));
			this.pictogglecolor.Location = new System.Drawing.Point(7, 17);
			this.pictogglecolor.Name = "pictogglecolor";
			this.pictogglecolor.Size = new System.Drawing.Size(46, 24);
			this.pictogglecolor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.pictogglecolor.TabIndex = 15;
			this.pictogglecolor.TabStop = false;
			//picfullscreen
			this.picfullscreen.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.picfullscreen.Image = ((System.Drawing.Image)(resources.GetObject("picfullscreen.Image")));
			this.picfullscreen.Location = new System.Drawing.Point(67, 17);
			this.picfullscreen.Name = "picfullscreen";
			this.picfullscreen.Size = new System.Drawing.Size(24, 22);
			this.picfullscreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.picfullscreen.TabIndex = 14;
			this.picfullscreen.TabStop = false;
			//panelnavigation
			this.panelnavigation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TableLayoutPanel1.SetColumnSpan(this.panelnavigation, 2);
			this.panelnavigation.Controls.Add(this.TableLayoutPanel4);
			this.panelnavigation.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelnavigation.Location = new System.Drawing.Point(3, 457);
			this.panelnavigation.Name = "panelnavigation";
			this.panelnavigation.Size = new System.Drawing.Size(782, 50);
			this.panelnavigation.TabIndex = 17;
			//TableLayoutPanel4
			this.TableLayoutPanel4.BackColor = System.Drawing.Color.GhostWhite;
			this.TableLayoutPanel4.ColumnCount = 8;
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.7468f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.30609f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.44151f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.44151f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.44151f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.18109f));
			this.TableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.44151f));
			this.TableLayoutPanel4.Controls.Add(this.butexit, 7, 0);
			this.TableLayoutPanel4.Controls.Add(this.butnext, 5, 0);
			this.TableLayoutPanel4.Controls.Add(this.butreview, 6, 0);
			this.TableLayoutPanel4.Controls.Add(this.butprev, 4, 0);
			this.TableLayoutPanel4.Controls.Add(this.butshowans, 1, 0);
			this.TableLayoutPanel4.Controls.Add(this.butsimulator, 0, 0);
			this.TableLayoutPanel4.Controls.Add(this.butnotes, 3, 0);
			this.TableLayoutPanel4.Controls.Add(this.butreset, 2, 0);
			this.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TableLayoutPanel4.Location = new System.Drawing.Point(0, 0);
			this.TableLayoutPanel4.Name = "TableLayoutPanel4";
			this.TableLayoutPanel4.RowCount = 1;
			this.TableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100f));
			this.TableLayoutPanel4.Size = new System.Drawing.Size(780, 48);
			this.TableLayoutPanel4.TabIndex = 2;
			//butexit
			this.butexit.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butexit.AutoSize = true;
			this.butexit.BackColor = System.Drawing.SystemColors.Control;
			this.butexit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.butexit.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butexit.Location = new System.Drawing.Point(689, 8);
			this.butexit.MaximumSize = new System.Drawing.Size(124, 43);
			this.butexit.MinimumSize = new System.Drawing.Size(86, 25);
			this.butexit.Name = "butexit";
			this.butexit.Size = new System.Drawing.Size(86, 31);
			this.butexit.TabIndex = 5;
			this.butexit.Text = "End Exam";
			this.ToolTip1.SetToolTip(this.butexit, "Click this button to end the exam\r\nand see the performance summary\r\nin Grade scre" +
            "en.");
			this.butexit.UseVisualStyleBackColor = false;
			//butnext
			this.butnext.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butnext.AutoSize = true;
			this.butnext.BackColor = System.Drawing.SystemColors.Control;
			this.butnext.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butnext.Location = new System.Drawing.Point(510, 8);
			this.butnext.MaximumSize = new System.Drawing.Size(124, 43);
			this.butnext.MinimumSize = new System.Drawing.Size(86, 25);
			this.butnext.Name = "butnext";
			this.butnext.Size = new System.Drawing.Size(86, 31);
			this.butnext.TabIndex = 4;
			this.butnext.Text = "Next";
			this.ToolTip1.SetToolTip(this.butnext, "Click this button to view the\r\nNext question");
			this.butnext.UseVisualStyleBackColor = false;
			//butreview
			this.butreview.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butreview.BackColor = System.Drawing.SystemColors.Control;
			this.butreview.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butreview.Location = new System.Drawing.Point(600, 8);
			this.butreview.MaximumSize = new System.Drawing.Size(124, 43);
			this.butreview.MinimumSize = new System.Drawing.Size(86, 25);
			this.butreview.Name = "butreview";
			this.butreview.Size = new System.Drawing.Size(86, 31);
			this.butreview.TabIndex = 2;
			this.butreview.Text = "Review";
			this.ToolTip1.SetToolTip(this.butreview, "Click this button to review all the\r\nquestions in current Exam.");
			this.butreview.UseVisualStyleBackColor = false;
			//butprev
			this.butprev.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butprev.AutoSize = true;
			this.butprev.BackColor = System.Drawing.SystemColors.Control;
			this.butprev.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butprev.Location = new System.Drawing.Point(420, 8);
			this.butprev.MaximumSize = new System.Drawing.Size(124, 43);
			this.butprev.MinimumSize = new System.Drawing.Size(86, 25);
			this.butprev.Name = "butprev";
			this.butprev.Size = new System.Drawing.Size(86, 31);
			this.butprev.TabIndex = 3;
			this.butprev.Text = "Previous";
			this.ToolTip1.SetToolTip(this.butprev, "Click this button to view the \r\nprevious question");
			this.butprev.UseVisualStyleBackColor = false;
			//butshowans
			this.butshowans.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butshowans.AutoSize = true;
			this.butshowans.BackColor = System.Drawing.SystemColors.Control;
			this.butshowans.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butshowans.Location = new System.Drawing.Point(113, 8);
			this.butshowans.MaximumSize = new System.Drawing.Size(124, 43);
			this.butshowans.MinimumSize = new System.Drawing.Size(86, 31);
			this.butshowans.Name = "butshowans";
			this.butshowans.Size = new System.Drawing.Size(98, 31);
			this.butshowans.TabIndex = 0;
			this.butshowans.Text = "Show Answer";
			this.ToolTip1.SetToolTip(this.butshowans, "Click this button to view the correct answer\r\nfor the current question.This optio" +
            "n is\r\ndisabled in Exam Mode");
			this.butshowans.UseVisualStyleBackColor = false;
			//butsimulator
			this.butsimulator.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butsimulator.BackColor = System.Drawing.SystemColors.Control;
			this.butsimulator.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butsimulator.Location = new System.Drawing.Point(4, 8);
			this.butsimulator.MaximumSize = new System.Drawing.Size(124, 43);
			this.butsimulator.MinimumSize = new System.Drawing.Size(86, 25);
			this.butsimulator.Name = "butsimulator";
			this.butsimulator.Size = new System.Drawing.Size(98, 31);
			this.butsimulator.TabIndex = 7;
			this.butsimulator.Text = "Simulator";
			this.butsimulator.UseVisualStyleBackColor = false;
			//butnotes
			this.butnotes.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butnotes.AutoSize = true;
			this.butnotes.BackColor = System.Drawing.SystemColors.Control;
			this.butnotes.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.butnotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.butnotes.Location = new System.Drawing.Point(330, 8);
			this.butnotes.MaximumSize = new System.Drawing.Size(124, 43);
			this.butnotes.MinimumSize = new System.Drawing.Size(86, 25);
			this.butnotes.Name = "butnotes";
			this.butnotes.Size = new System.Drawing.Size(86, 31);
			this.butnotes.TabIndex = 1;
			this.butnotes.Text = "Notes";
			this.ToolTip1.SetToolTip(this.butnotes, "Click this button to add notes\r\nfor the question.");
			this.butnotes.UseVisualStyleBackColor = false;
			//butreset
			this.butreset.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.butreset.BackColor = System.Drawing.SystemColors.Control;
			this.butreset.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f);
			this.butreset.Location = new System.Drawing.Point(223, 8);
			this.butreset.MinimumSize = new System.Drawing.Size(97, 29);
			this.butreset.Name = "butreset";
			this.butreset.Size = new System.Drawing.Size(98, 31);
			this.butreset.TabIndex = 10;
			this.butreset.Text = "Reset";
			this.ToolTip1.SetToolTip(this.butreset, "Click this button to clear any\r\nselected answer.");
			this.butreset.UseVisualStyleBackColor = false;
			//piclogo
			this.piclogo.BackColor = System.Drawing.SystemColors.Window;
			this.piclogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TableLayoutPanel1.SetColumnSpan(this.piclogo, 2);
			this.piclogo.Dock = System.Windows.Forms.DockStyle.Fill;
			this.piclogo.Location = new System.Drawing.Point(3, 3);
			this.piclogo.Name = "piclogo";
			this.piclogo.Size = new System.Drawing.Size(782, 79);
			this.piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.piclogo.TabIndex = 1;
			this.piclogo.TabStop = false;
			//ToolTip1
			this.ToolTip1.AutoPopDelay = 10000;
			this.ToolTip1.InitialDelay = 100;
			this.ToolTip1.IsBalloon = true;
			this.ToolTip1.ReshowDelay = 100;
			//tmrexamtime
			this.tmrexamtime.Enabled = true;
			this.tmrexamtime.Interval = 1000;
			//GCursorLabel
			this.GCursorLabel.gBlackBitBack = false;
			this.GCursorLabel.gBoxShadow = true;
			this.GCursorLabel.gCursorImage = ((System.Drawing.Bitmap)(resources.GetObject("GCursorLabel.gCursorImage")));
			this.GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Normal;
			this.GCursorLabel.gFont = new System.Drawing.Font("Arial", 10.0f, System.Drawing.FontStyle.Bold);
			this.GCursorLabel.gHotSpot = System.Drawing.ContentAlignment.MiddleCenter;
			this.GCursorLabel.gIBTransp = 80;
			this.GCursorLabel.gImage = null;
			this.GCursorLabel.gImageBorderColor = System.Drawing.Color.Black;
			this.GCursorLabel.gImageBox = new System.Drawing.Size(75, 56);
			this.GCursorLabel.gImageBoxColor = System.Drawing.Color.White;
			this.GCursorLabel.gITransp = 0;
			this.GCursorLabel.gScrolling = gCursorLib.gCursor.eScrolling.Normal;
			this.GCursorLabel.gShowImageBox = false;
			this.GCursorLabel.gShowTextBox = false;
			this.GCursorLabel.gTBTransp = 80;
			this.GCursorLabel.gText = "";
			this.GCursorLabel.gTextAlignment = System.Drawing.ContentAlignment.TopCenter;
			this.GCursorLabel.gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.TextLarger;
			this.GCursorLabel.gTextBorderColor = System.Drawing.Color.Red;
			this.GCursorLabel.gTextBox = new System.Drawing.Size(100, 30);
			this.GCursorLabel.gTextBoxColor = System.Drawing.Color.Blue;
			this.GCursorLabel.gTextColor = System.Drawing.Color.Blue;
			this.GCursorLabel.gTextFade = gCursorLib.gCursor.eTextFade.Normal;
			this.GCursorLabel.gTextMultiline = false;
			this.GCursorLabel.gTextShadow = false;
			this.GCursorLabel.gTextShadowColor = System.Drawing.Color.Black;
			gCursorLib.TextShadower tmpVar = new gCursorLib.TextShadower();
			tmpVar.Alignment = System.Drawing.ContentAlignment.MiddleCenter;
			tmpVar.Blur = 2.0f;
			tmpVar.Font = new System.Drawing.Font("Arial", 10.0f, System.Drawing.FontStyle.Bold);
			System.Drawing.PointF tmpVar2;
            if (resources.GetObject("TextShadower1.Offset") == null)
			{
                tmpVar2 = new System.Drawing.PointF();
            }
			else
            {
                tmpVar2 = ((System.Drawing.PointF)(resources.GetObject("TextShadower1.Offset")));
            }
            tmpVar.Offset = tmpVar2;
			tmpVar.Padding = new System.Windows.Forms.Padding(0);
			tmpVar.ShadowColor = System.Drawing.Color.Black;
			tmpVar.ShadowTransp = 128;
			tmpVar.Text = "Drop Shadow";
			tmpVar.TextColor = System.Drawing.Color.Blue;
			this.GCursorLabel.gTextShadower = tmpVar;
			this.GCursorLabel.gTTransp = 0;
			this.GCursorLabel.gType = gCursorLib.gCursor.eType.Normal;
			//frmexam
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Window;
			this.ClientSize = new System.Drawing.Size(788, 529);
			this.Controls.Add(this.TableLayoutPanel1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.KeyPreview = true;
			this.MinimumSize = new System.Drawing.Size(804, 567);
			this.Name = "frmexam";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Exam";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.TableLayoutPanel1.ResumeLayout(false);
			this.TableLayoutPanel1.PerformLayout();
			this.Panel1.ResumeLayout(false);
			this.TableLayoutPanel2.ResumeLayout(false);
			this.panelques.ResumeLayout(false);
			this.panelques.PerformLayout();
			((System.ComponentModel.ISupportInitialize)pichsclk).EndInit();
			((System.ComponentModel.ISupportInitialize)picdragdropcorans1).EndInit();
			((System.ComponentModel.ISupportInitialize)picdragdropcorans).EndInit();
			((System.ComponentModel.ISupportInitialize)pictestletques).EndInit();
			this.panelansoption.ResumeLayout(false);
			this.panelansoption.PerformLayout();
			this.Panel2.ResumeLayout(false);
			this.TableLayoutPanel3.ResumeLayout(false);
			this.TableLayoutPanel3.PerformLayout();
			this.panelfontsize.ResumeLayout(false);
			this.panelfontsize.PerformLayout();
			((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
			this.panelincorstatus.ResumeLayout(false);
			this.panelincorstatus.PerformLayout();
			this.Panel3.ResumeLayout(false);
			this.Panel3.PerformLayout();
			((System.ComponentModel.ISupportInitialize)pictogglecolor).EndInit();
			((System.ComponentModel.ISupportInitialize)picfullscreen).EndInit();
			this.panelnavigation.ResumeLayout(false);
			this.TableLayoutPanel4.ResumeLayout(false);
			this.TableLayoutPanel4.PerformLayout();
			((System.ComponentModel.ISupportInitialize)piclogo).EndInit();
			this.ResumeLayout(false);
		}
	}
}
