/*
 * Builds a fixed-size About dialog showing the caller's version string, a registration notice and
 * links that open web or mail addresses through the shell. The constructor lays out the controls
 * and then overwrites the designer's version text. A caller may then call SetRegisteredValues to
 * hide the Purchase button and replace the unregistered notice.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace DrasaRel.CryptographyLib
{
	public class AboutForm : System.Windows.Forms.Form
	{
		private const string versionText = "FileCrypto version ";

		private System.Windows.Forms.Button okButton;
		private System.Windows.Forms.PictureBox fileCryptoImage;
		private System.Windows.Forms.Panel licensePanel;
		private System.Windows.Forms.LinkLabel webLinkLabel;
		private System.Windows.Forms.LinkLabel supportLinkLabel;
		private System.Windows.Forms.Panel registrationPanel;
		private System.Windows.Forms.Label registeredLabel;
		private System.Windows.Forms.Button purchaseButton;
		private System.Windows.Forms.Label descLabel;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public AboutForm(string versionStr)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// This must follow InitializeComponent, which sets fixed designer text; passing "2.0",
			// for example, shows "FileCrypto version 2.0".
			descLabel.Text = versionText + versionStr;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}


	
		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(AboutForm));
			this.okButton = new System.Windows.Forms.Button();
			this.licensePanel = new System.Windows.Forms.Panel();
			this.supportLinkLabel = new System.Windows.Forms.LinkLabel();
			this.webLinkLabel = new System.Windows.Forms.LinkLabel();
			this.registrationPanel = new System.Windows.Forms.Panel();
			this.registeredLabel = new System.Windows.Forms.Label();
			this.fileCryptoImage = new System.Windows.Forms.PictureBox();
			this.descLabel = new System.Windows.Forms.Label();
			this.purchaseButton = new System.Windows.Forms.Button();
			this.licensePanel.SuspendLayout();
			this.registrationPanel.SuspendLayout();
			this.SuspendLayout();
			// 
			// okButton
			// 
			this.okButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.okButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.okButton.Location = new System.Drawing.Point(264, 224);
			this.okButton.Name = "okButton";
			this.okButton.TabIndex = 0;
			this.okButton.Text = "OK";
			// 
			// licensePanel
			// 
			this.licensePanel.BackColor = System.Drawing.SystemColors.Info;
			this.licensePanel.Controls.Add(this.supportLinkLabel);
			this.licensePanel.Controls.Add(this.webLinkLabel);
			this.licensePanel.Controls.Add(this.registrationPanel);
			this.licensePanel.Controls.Add(this.fileCryptoImage);
			this.licensePanel.Controls.Add(this.descLabel);
			this.licensePanel.Location = new System.Drawing.Point(8, 8);
			this.licensePanel.Name = "licensePanel";
			this.licensePanel.Size = new System.Drawing.Size(336, 200);
			this.licensePanel.TabIndex = 1;
			// 
			// supportLinkLabel
			// 
			this.supportLinkLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.supportLinkLabel.LinkArea = new System.Windows.Forms.LinkArea(16, 22);
			this.supportLinkLabel.Location = new System.Drawing.Point(16, 160);
			this.supportLinkLabel.Name = "supportLinkLabel";
			this.supportLinkLabel.Size = new System.Drawing.Size(232, 16);
			this.supportLinkLabel.TabIndex = 5;
			this.supportLinkLabel.TabStop = true;
			this.supportLinkLabel.Text = "Support e-mail: support@vendor.example";
			this.supportLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.supportLinkLabel.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.supportLinkLabel_LinkClicked);
			// 
			// webLinkLabel
			// 
			this.webLinkLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.webLinkLabel.LinkArea = new System.Windows.Forms.LinkArea(10, 15);
			this.webLinkLabel.Location = new System.Drawing.Point(16, 136);
			this.webLinkLabel.Name = "webLinkLabel";
			this.webLinkLabel.Size = new System.Drawing.Size(232, 16);
			this.webLinkLabel.TabIndex = 3;
			this.webLinkLabel.TabStop = true;
			this.webLinkLabel.Text = "DrasaRel Inc.  vendor.example";
			this.webLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.webLinkLabel.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.webLinkLabel_LinkClicked);
			// 
			// registrationPanel
			// 
			this.registrationPanel.BackColor = System.Drawing.SystemColors.Desktop;
			this.registrationPanel.Controls.Add(this.registeredLabel);
			this.registrationPanel.Location = new System.Drawing.Point(16, 64);
			this.registrationPanel.Name = "registrationPanel";
			this.registrationPanel.Size = new System.Drawing.Size(304, 48);
			this.registrationPanel.TabIndex = 2;
			// 
			// registeredLabel
			// 
			this.registeredLabel.BackColor = System.Drawing.SystemColors.Window;
			this.registeredLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.registeredLabel.ForeColor = System.Drawing.Color.Red;
			this.registeredLabel.Location = new System.Drawing.Point(8, 8);
			this.registeredLabel.Name = "registeredLabel";
			this.registeredLabel.Size = new System.Drawing.Size(288, 32);
			this.registeredLabel.TabIndex = 0;
			this.registeredLabel.Text = "** UNREGISTERED **";
			this.registeredLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// fileCryptoImage
			// 
			this.fileCryptoImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.fileCryptoImage.Image = ((System.Drawing.Image)(resources.GetObject("fileCryptoImage.Image")));
			this.fileCryptoImage.Location = new System.Drawing.Point(16, 16);
			this.fileCryptoImage.Name = "fileCryptoImage";
			this.fileCryptoImage.Size = new System.Drawing.Size(32, 32);
			this.fileCryptoImage.TabIndex = 1;
			this.fileCryptoImage.TabStop = false;
			// 
			// descLabel
			// 
			this.descLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.descLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.descLabel.Location = new System.Drawing.Point(64, 16);
			this.descLabel.Name = "DescLabel";
			this.descLabel.Size = new System.Drawing.Size(256, 24);
			this.descLabel.TabIndex = 0;
			this.descLabel.Text = "FileCrypto version 1.0.2";
			this.descLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// purchaseButton
			// 
			this.purchaseButton.BackColor = System.Drawing.SystemColors.Info;
			this.purchaseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.purchaseButton.Location = new System.Drawing.Point(16, 224);
			this.purchaseButton.Name = "purchaseButton";
			this.purchaseButton.TabIndex = 2;
			this.purchaseButton.Text = "&Purchase";
			this.purchaseButton.Click += new System.EventHandler(this.purhaseButton_Click);
			// 
			// AboutForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(352, 263);
			this.Controls.Add(this.purchaseButton);
			this.Controls.Add(this.licensePanel);
			this.Controls.Add(this.okButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "AboutForm";
			this.ShowInTaskbar = false;
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "About DrasaRel FileCrypto";
			this.licensePanel.ResumeLayout(false);
			this.registrationPanel.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void webLinkLabel_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			string webSite = "http://www.vendor.example";

			// Process.Start hands the address to the shell, so the default browser or mail handler
			// opens it.
			System.Diagnostics.Process.Start(webSite);
		}

		private void supportLinkLabel_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			string emailAddress = "mailto:support@vendor.example";

			System.Diagnostics.Process.Start(emailAddress);		
		}

		private void purhaseButton_Click(object sender, System.EventArgs e)
		{
			string webSite = "http://www.vendor.example/order.aspx";
			System.Diagnostics.Process.Start(webSite);
		}

		public void SetRegisteredValues(int registeredUsers)
		{
			// The button is hidden for every count, but the label changes only for 1, 4 or 8; any
			// other value, such as 2, leaves "** UNREGISTERED **" showing.
			purchaseButton.Visible = false;

			switch (registeredUsers)
			{
				case 1:
					this.registeredLabel.Text = "Single Developer License";
					break;
				case 4:
					this.registeredLabel.Text = "(4) Developer License";
					break;
				case 8:
					this.registeredLabel.Text = "(8) Developer License";
					break;
			}

		}
	}
}
