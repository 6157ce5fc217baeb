/*
 * Shows a fixed-size About dialog that fills a read-only, borderless rich text box from About.RTF
 * when the form loads, and closes on the button, Enter or Escape.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace CSharp
{
	public class About : System.Windows.Forms.Form
	{
		internal System.Windows.Forms.Button cbClose;
		internal System.Windows.Forms.RichTextBox txtAbout;
		private System.ComponentModel.Container components = null;
        private void InitializeComponent()
        {
            cbClose = new System.Windows.Forms.Button();
            txtAbout = new System.Windows.Forms.RichTextBox();
            this.SuspendLayout();
            //
            // cbClose
            //
            cbClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            cbClose.Location = new System.Drawing.Point(104, 264);
            cbClose.Name = "cbClose";
            cbClose.TabIndex = 2;
            cbClose.Text = "Close";
            cbClose.Click += new System.EventHandler(this.cbClose_Click);
            //
            // txtAbout
            //
            txtAbout.BackColor = System.Drawing.SystemColors.Control;
            txtAbout.BorderStyle = System.Windows.Forms.BorderStyle.None;
            txtAbout.Location = new System.Drawing.Point(8, 12);
            txtAbout.Name = "txtAbout";
            txtAbout.ReadOnly = true;
            txtAbout.Size = new System.Drawing.Size(288, 240);
            txtAbout.TabIndex = 1;
            txtAbout.TabStop = false;
            txtAbout.Text = "";
            //
            // About
            //
            this.AcceptButton = cbClose;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.CancelButton = cbClose;
            this.ClientSize = new System.Drawing.Size(304, 298);
            this.Controls.Add(cbClose);
            this.Controls.Add(txtAbout);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "About";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "About";
            this.Load += new System.EventHandler(this.About_Load);
            this.ResumeLayout(false);
		}
		public About()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}
		private void About_Load(object sender, System.EventArgs e)
		{
			// The relative path resolves against the process's current directory, not necessarily
			// the executable's folder.
			txtAbout.LoadFile ( "About.RTF");
		}
        private void cbClose_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }
    }
}
