/*
 * Lays out a fixed-size, always-on-top window with a red notice. The button's OK DialogResult
 * closes it, and as AcceptButton it also answers Enter.
 */
using System.Windows.Forms;

namespace ZalviTix.EncoderWizard
{
	/// <summary>
	/// The notice that LicenseValidator.ShowUnlicensedNotice shows when no valid unlock code was
	/// given. Its Close Window button closes it.
	/// </summary>
	internal class UnlicensedEncoderDlg : Form
	{
		private Label lblNotice;
		private Button cmdClose;

		public UnlicensedEncoderDlg()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.lblNotice = new Label();
			this.cmdClose = new Button();
			this.SuspendLayout();
			// 
			// lblNotice
			// 
			this.lblNotice.ForeColor = System.Drawing.Color.Red;
			this.lblNotice.Location = new System.Drawing.Point(12, 12);
			this.lblNotice.Name = "lblNotice";
			this.lblNotice.Size = new System.Drawing.Size(328, 52);
			this.lblNotice.Text = "This program is currently being run with a trial version of .NET Encoder Wizard. " +
				"This is to be used for evaluation only and not to be distributed without being unlocked with an authorization code.";
			// 
			// cmdClose
			// 
			this.cmdClose.DialogResult = DialogResult.OK;
			this.cmdClose.Location = new System.Drawing.Point(217, 72);
			this.cmdClose.Name = "cmdClose";
			this.cmdClose.Size = new System.Drawing.Size(123, 28);
			this.cmdClose.Text = "Close Window";
			// 
			// UnlicensedEncoderDlg
			// 
			this.AcceptButton = this.cmdClose;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(352, 112);
			this.Controls.Add(this.lblNotice);
			this.Controls.Add(this.cmdClose);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "UnlicensedEncoderDlg";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "WARNING: THIS IS EVALUATION VERSION - SSI";
			this.TopMost = true;
			this.ResumeLayout(false);
		}
	}
}
