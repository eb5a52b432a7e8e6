/*
 * Shows a fixed-size About box whose OK button closes it with DialogResult.OK; InitializeComponent
 * lays out a group box holding the form icon, drawn as a bitmap, and two labels, with a version
 * label beside the button.
 */
namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Displays infomation about the application.
	/// </summary>
	public partial class AboutDialog : System.Windows.Forms.Form
	{
		// forms
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		
		// Required designer variable.
		private System.ComponentModel.Container components = null;
		
		/// <summary>
		/// Constructor.
		/// </summary>
		public AboutDialog()
		{
			InitializeComponent();
		}
		
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(AboutDialog));
			buttonOk = new System.Windows.Forms.Button();
			groupBox1 = new System.Windows.Forms.GroupBox();
			pictureBox1 = new System.Windows.Forms.PictureBox();
			label1 = new System.Windows.Forms.Label();
			label2 = new System.Windows.Forms.Label();
			label3 = new System.Windows.Forms.Label();
			groupBox1.SuspendLayout();
			SuspendLayout();
			//
			// buttonOk
			//
			buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			buttonOk.Location = new System.Drawing.Point(216, 112);
			buttonOk.Name = "buttonOk";
			buttonOk.TabIndex = 0;
			buttonOk.Text = "OK";
			//
			// groupBox1
			//
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
				pictureBox1, label1, label2});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Name = "groupBox1";
			groupBox1.Size = new System.Drawing.Size(283, 96);
			groupBox1.TabIndex = 1;
			groupBox1.TabStop = false;
			//
			// pictureBox1
			//
			pictureBox1.Location = new System.Drawing.Point(16, 24);
			pictureBox1.Name = "pictureBox1";
			pictureBox1.Size = new System.Drawing.Size(32, 32);
			pictureBox1.TabIndex = 0;
			pictureBox1.TabStop = false;
			//
			// label1
			//
			label1.Location = new System.Drawing.Point(64, 24);
			label1.Name = "label1";
			label1.Size = new System.Drawing.Size(200, 16);
			label1.TabIndex = 1;
			label1.Text = "Contoso RubberBand Sample";
			//
			// label2
			//
			label2.Location = new System.Drawing.Point(64, 48);
			label2.Name = "label2";
			label2.Size = new System.Drawing.Size(200, 16);
			label2.TabIndex = 2;
			label2.Text = "LEAD.Windows.Forms";
			//
			// label3
			//
			label3.Location = new System.Drawing.Point(8, 116);
			label3.Name = "label3";
			label3.Size = new System.Drawing.Size(200, 16);
			label3.TabIndex = 2;
			label3.Text = "Version 1.0";
			//
			// AboutDialog
			//
			AcceptButton = buttonOk;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(299, 141);
			Controls.AddRange(new System.Windows.Forms.Control[] {
				groupBox1, label3, buttonOk});
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			pictureBox1.Image = Icon.ToBitmap();
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "AboutDialog";
			ShowInTaskbar = false;
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			Text = "About";
			groupBox1.ResumeLayout(false);
			ResumeLayout(false);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				// components is never assigned in this class, so it stays null here.
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}
	}
}
