/*
 * Lets the user pick either a text or an image watermark for the grade sheet and hands the choice
 * back through two shared values, modcon.gstrwatermarktext and modcon.gstrwatermarkimagepath. Load
 * clears both. Cancel clears both and closes. OK checks the chosen input, fills one value and
 * empties the other, then closes. Browsing copies the picked picture into the App_path() folder
 * and stores only its file name. The two radio buttons switch which inputs are enabled, and each
 * control property's setter attaches its Click handler when InitializeComponent assigns the
 * control.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Examtestengine
{
    [DesignerGenerated()]
    public class frmwatermarktext : Form
    {
        /// <summary>
        /// Load and FormClosing are subscribed before InitializeComponent runs; the control setters
        /// below attach the Click handlers during InitializeComponent, so every handler is in place
        /// before the form is shown.
        /// </summary>
        public frmwatermarktext()
        {
            FormClosing += new FormClosingEventHandler(frmwatermarktext_FormClosing);
            Load += new EventHandler(frmwatermarktext_Load);
            InitializeComponent();
        }
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                    components.Dispose();
            }
            finally
            {
                // Being in finally, the base disposal still runs if disposing the component
                // container throws.
                base.Dispose(disposing);
            }
        }
        private IContainer components;
        /// <summary>
        /// rdowtext starts checked, which matches Load enabling only the text box; txtwimage is
        /// read-only, so its text changes only through the browse handler.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmwatermarktext));
            Label1 = new Label();
            Panel1 = new Panel();
            Label2 = new Label();
            butbrowsepic = new Button();
            Label3 = new Label();
            txtwimage = new TextBox();
            rdowimage = new RadioButton();
            rdowtext = new RadioButton();
            butcancel = new Button();
            txtwtext = new TextBox();
            butenter = new Button();
            lblwtext = new Label();
            Panel1.SuspendLayout();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic, GraphicsUnit.Point, 0);
            Label1.Location = new System.Drawing.Point(28, 19);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(558, 20);
            Label1.TabIndex = 9;
            Label1.Text = "Please choose an option for adding image or text water mark on Grade Sheet";
            // 
            // Panel1
            // 
            Panel1.BackColor = Color.GhostWhite;
            Panel1.BorderStyle = BorderStyle.FixedSingle;
            Panel1.Controls.Add(Label2);
            Panel1.Controls.Add(butbrowsepic);
            Panel1.Controls.Add(Label3);
            Panel1.Controls.Add(txtwimage);
            Panel1.Controls.Add(rdowimage);
            Panel1.Controls.Add(rdowtext);
            Panel1.Controls.Add(butcancel);
            Panel1.Controls.Add(txtwtext);
            Panel1.Controls.Add(butenter);
            Panel1.Controls.Add(lblwtext);
            Panel1.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            Panel1.Location = new System.Drawing.Point(31, 54);
            Panel1.Name = "Panel1";
            Panel1.Size = new System.Drawing.Size(558, 278);
            Panel1.TabIndex = 8;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            Label2.Location = new System.Drawing.Point(15, 20);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(119, 20);
            Label2.TabIndex = 20;
            Label2.Text = "Watermark Type:";
            // 
            // butbrowsepic
            // 
            butbrowsepic.BackColor = SystemColors.Control;
            butbrowsepic.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            butbrowsepic.Location = new System.Drawing.Point(426, 174);
            butbrowsepic.Name = "butbrowsepic";
            butbrowsepic.Size = new System.Drawing.Size(108, 29);
            butbrowsepic.TabIndex = 19;
            butbrowsepic.Text = "Browse Image";
            butbrowsepic.UseVisualStyleBackColor = false;
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            Label3.Location = new System.Drawing.Point(15, 129);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(162, 20);
            Label3.TabIndex = 18;
            Label3.Text = "Add Watermark Image:";
            // 
            // txtwimage
            // 
            txtwimage.BackColor = SystemColors.Window;
            txtwimage.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            txtwimage.Location = new System.Drawing.Point(199, 123);
            txtwimage.Multiline = true;
            txtwimage.Name = "txtwimage";
            txtwimage.ReadOnly = true;
            txtwimage.Size = new System.Drawing.Size(335, 35);
            txtwimage.TabIndex = 17;
            // 
            // rdowimage
            // 
            rdowimage.Anchor = AnchorStyles.Left;
            rdowimage.AutoSize = true;
            rdowimage.BackColor = Color.GhostWhite;
            rdowimage.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            rdowimage.Location = new System.Drawing.Point(255, 20);
            rdowimage.Name = "rdowimage";
            rdowimage.Size = new System.Drawing.Size(69, 24);
            rdowimage.TabIndex = 3;
            rdowimage.Text = "Image";
            rdowimage.UseVisualStyleBackColor = false;
            // 
            // rdowtext
            // 
            rdowtext.Anchor = AnchorStyles.Left;
            rdowtext.AutoSize = true;
            rdowtext.Checked = true;
            rdowtext.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            rdowtext.Location = new System.Drawing.Point(180, 20);
            rdowtext.Name = "rdowtext";
            rdowtext.Size = new System.Drawing.Size(54, 24);
            rdowtext.TabIndex = 4;
            rdowtext.TabStop = true;
            rdowtext.Text = "Text";
            rdowtext.UseVisualStyleBackColor = true;
            // 
            // butcancel
            // 
            butcancel.BackColor = SystemColors.Control;
            butcancel.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            butcancel.Location = new System.Drawing.Point(426, 220);
            butcancel.Name = "butcancel";
            butcancel.Size = new System.Drawing.Size(108, 29);
            butcancel.TabIndex = 2;
            butcancel.Text = "Cancel";
            butcancel.UseVisualStyleBackColor = false;
            // 
            // txtwtext
            // 
            txtwtext.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            txtwtext.Location = new System.Drawing.Point(199, 72);
            txtwtext.Multiline = true;
            txtwtext.Name = "txtwtext";
            txtwtext.Size = new System.Drawing.Size(335, 35);
            txtwtext.TabIndex = 0;
            // 
            // butenter
            // 
            butenter.BackColor = SystemColors.Control;
            butenter.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            butenter.Location = new System.Drawing.Point(312, 220);
            butenter.Name = "butenter";
            butenter.Size = new System.Drawing.Size(108, 29);
            butenter.TabIndex = 1;
            butenter.Text = "OK";
            butenter.UseVisualStyleBackColor = false;
            // 
            // lblwtext
            // 
            lblwtext.AutoSize = true;
            lblwtext.Font = new Font("Segoe UI", 11.25f, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, 0);
            lblwtext.Location = new System.Drawing.Point(19, 75);
            lblwtext.Name = "lblwtext";
            lblwtext.Size = new System.Drawing.Size(115, 20);
            lblwtext.TabIndex = 0;
            lblwtext.Text = "Watermark Text:";
            // 
            // frmwatermarktext
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.Window;
            ClientSize = new System.Drawing.Size(619, 358);
            Controls.Add(Label1);
            Controls.Add(Panel1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmwatermarktext";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Watermark Text";
            Panel1.ResumeLayout(false);
            Panel1.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Label Label1 { get; set; }
        internal virtual Panel Panel1 { get; set; }

        private Button _butcancel;

        /// <summary>
        /// Unhooking the old button and hooking the new one keeps one Click subscription on
        /// whichever button is current; removal works with a fresh delegate because delegates
        /// compare equal by target and method, and Synchronized makes the swap lock on the form
        /// instance.
        /// </summary>
        internal virtual Button butcancel
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _butcancel;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = new EventHandler(butcancel_Click);
                var argbutcancel = _butcancel;
                if (argbutcancel is object)
                {
                    argbutcancel.Click -= eventHandler;
                }

                _butcancel = value;
                argbutcancel = _butcancel;
                if (argbutcancel is object)
                {
                    argbutcancel.Click += eventHandler;
                }
            }
        }

        internal virtual TextBox txtwtext { get; set; }

        private Button _butenter;

        internal virtual Button butenter
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _butenter;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = new EventHandler(butenter_Click);
                var argbutenter = _butenter;
                if (argbutenter is object)
                {
                    argbutenter.Click -= eventHandler;
                }

                _butenter = value;
                argbutenter = _butenter;
                if (argbutenter is object)
                {
                    argbutenter.Click += eventHandler;
                }
            }
        }

        internal virtual Label lblwtext { get; set; }

        private RadioButton _rdowimage;

        /// <summary>
        /// Same handler-moving setter, so rdowimage_Click follows whichever radio button is
        /// assigned.
        /// </summary>
        internal virtual RadioButton rdowimage
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rdowimage;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = new EventHandler(rdowimage_Click);
                var argrdowimage = _rdowimage;
                if (argrdowimage is object)
                {
                    argrdowimage.Click -= eventHandler;
                }

                _rdowimage = value;
                argrdowimage = _rdowimage;
                if (argrdowimage is object)
                {
                    argrdowimage.Click += eventHandler;
                }
            }
        }

        private RadioButton _rdowtext;

        internal virtual RadioButton rdowtext
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rdowtext;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = new EventHandler(rdowtext_Click);
                var argrdowtext = _rdowtext;
                if (argrdowtext is object)
                {
                    argrdowtext.Click -= eventHandler;
                }

                _rdowtext = value;
                argrdowtext = _rdowtext;
                if (argrdowtext is object)
                {
                    argrdowtext.Click += eventHandler;
                }
            }
        }

        internal virtual Label Label2 { get; set; }

        private Button _butbrowsepic;

        internal virtual Button butbrowsepic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _butbrowsepic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = new EventHandler(butbrowsepic_Click);
                var argbutbrowsepic = _butbrowsepic;
                if (argbutbrowsepic is object)
                {
                    argbutbrowsepic.Click -= eventHandler;
                }

                _butbrowsepic = value;
                argbutbrowsepic = _butbrowsepic;
                if (argbutbrowsepic is object)
                {
                    argbutbrowsepic.Click += eventHandler;
                }
            }
        }

        internal virtual Label Label3 { get; set; }

        internal virtual TextBox txtwimage { get; set; }

        private void frmwatermarktext_FormClosing(object sender, FormClosingEventArgs e)
        {
            switch (e.CloseReason)
            {
                // Only a close started by the user is handled here.
                case CloseReason.UserClosing:
                    {
                        // Disposing here releases the form and its controls once the user-started
                        // close is handled; closes with any other reason pass through this handler
                        // unchanged.
                        Dispose();
                        break;
                    }
            }
        }

        private void frmwatermarktext_Load(object sender, EventArgs e)
        {
            // Clearing both shared values here means a watermark left from an earlier opening is
            // not carried over if this form is closed without pressing OK.
            modcon.gstrwatermarktext = "";
            modcon.gstrwatermarkimagepath = "";
            txtwimage.Enabled = false;
            butbrowsepic.Enabled = false;
            txtwtext.Enabled = true;
        }

        private void butenter_Click(object sender, EventArgs e)
        {
            // The image branch keeps the path already stored by the browse handler and empties the
            // text, while the text branch does the reverse, so after OK one shared value holds the
            // choice and the other is empty.
            if (rdowimage.Checked)
            {
                // A binary compare against "" rejects only empty text; a value of spaces is
                // accepted and stored as the watermark.
                if (Operators.CompareString(txtwimage.Text, "", false) == 0)
                {
                    _ = Interaction.MsgBox("Please select a image to be added as watermark to gradesheet by clicking browse image button", MsgBoxStyle.Information, "Select image");
                    return;
                }

                modcon.gstrwatermarktext = "";
            }
            else if (rdowtext.Checked)
            {
                if (Operators.CompareString(txtwtext.Text, "", false) == 0)
                {
                    _ = Interaction.MsgBox("Please enter watermark text to be displayed on the grade sheet", MsgBoxStyle.Information, "Watermark text");
                    txtwtext.Focus();
                    return;
                }

                // The text is stored exactly as typed, including any line breaks, since the box is
                // multiline.
                modcon.gstrwatermarktext = txtwtext.Text;
                modcon.gstrwatermarkimagepath = "";
            }
            else
            {
                _ = Interaction.MsgBox("Plese select the watermark type", MsgBoxStyle.Information, "Watermark type");
                return;
            }

            // The shared values are already set at this point, so whoever opened the form can read
            // them after it closes.
            Close();
        }

        private void butcancel_Click(object sender, EventArgs e)
        {
            // Both values are emptied, so a cancelled dialog reports no watermark at all.
            modcon.gstrwatermarktext = "";
            modcon.gstrwatermarkimagepath = "";
            Close();
        }

        private void butbrowsepic_Click(object sender, EventArgs e)
        {
            var dialog = new OpenFileDialog();
            string filepath = "";
            // Each filter entry is a "description|patterns" pair, and the first pair, covering all
            // five picture types, is the one selected when the dialog opens.
            dialog.Filter = "All Pictures|*.bmp;*.jpg;*.jpeg;*.gif;*.png|Bitmaps (*.bmp;*.dib)|*.bmp;*.dib|GIF Images (*.gif)|*.gif|PNG Images (*.png)|*.png|JPEG Images (*.jpg;*.jpeg)|*.jpg;*.jpeg";
            dialog.DefaultExt = ".jpg";
            // The dialog starts in the program folder, which is the same folder the picked image
            // is copied into.
            dialog.InitialDirectory = modcon.App_path();
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                filepath = dialog.FileName;
                txtwimage.Text = dialog.FileName;
                // The box shows only the file name, matching what is stored in the shared value.
                txtwimage.Text = Path.GetFileName(filepath);
                string strfilename = Path.GetFileName(filepath);
                // Only the name is kept, not the full path. For example, picking C:\pics\logo.png
                // when App_path() returns C:\app stores "logo.png" and copies the file to
                // C:\app\logo.png.
                modcon.gstrwatermarkimagepath = strfilename;
                try
                {
                    copy_thefiles(filepath, strfilename);
                }
                catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
                {
                    // Without its copy in the program folder the image can't be used: no name is kept.
                    modcon.gstrwatermarkimagepath = "";
                    txtwimage.Text = "";
                    _ = Interaction.MsgBox("The image could not be copied to the program folder: " + ex.Message, MsgBoxStyle.Exclamation, "Select image");
                }
            }
            else
            {
                // Cancelling the dialog leaves any earlier selection and its stored name
                // untouched.
                _ = Interaction.MsgBox("Cancelled", MsgBoxStyle.OkOnly);
            }
        }

        private void copy_thefiles(string strsourcepath, string strfilename)
        {
            // The destination is the program folder plus the bare file name, so two pictures with
            // the same name in different folders map to one destination file.
            string strdestpath = modcon.App_path() + @"\" + strfilename;
            // A file of that name already in the program folder is replaced by the newly chosen
            // one, unless it is the chosen file itself. File.Copy throws if the source cannot be
            // read or the folder cannot be written.
            if (!string.Equals(Path.GetFullPath(strsourcepath), Path.GetFullPath(strdestpath), StringComparison.OrdinalIgnoreCase))
                File.Copy(strsourcepath, strdestpath, true);
        }

        /// <summary>
        /// Choosing an image disables the text box and enables the image box and browse button, so
        /// only one kind of input can be edited at a time.
        /// </summary>
        private void rdowimage_Click(object sender, EventArgs e)
        {
            if (rdowimage.Checked)
            {
                txtwtext.Enabled = false;
                txtwimage.Enabled = true;
                butbrowsepic.Enabled = true;
                txtwimage.Focus();
            }
            else if (rdowimage.Checked)
            {
                txtwtext.Enabled = true;
                txtwimage.Enabled = false;
                butbrowsepic.Enabled = false;
                txtwtext.Focus();
            }
        }

        /// <summary>
        /// This mirrors the image handler: the text box is enabled and the image controls are
        /// disabled while rdowtext is checked, and the else branch restores the image inputs if the
        /// click leaves it unchecked.
        /// </summary>
        private void rdowtext_Click(object sender, EventArgs e)
        {
            if (rdowtext.Checked)
            {
                txtwtext.Enabled = true;
                txtwimage.Enabled = false;
                butbrowsepic.Enabled = false;
                txtwtext.Focus();
            }
            else
            {
                txtwtext.Enabled = false;
                txtwimage.Enabled = true;
                butbrowsepic.Enabled = true;
                txtwimage.Focus();
            }
        }
    }
}
