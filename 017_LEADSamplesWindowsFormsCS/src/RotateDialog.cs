/*
 * Collects an angle, a fill colour and one checkbox flag in a modal form, for either rotating or
 * shearing. OnLoad picks the title and the checkbox caption by mode and shows the current m_angle.
 * The colour button edits m_backColor through a colour picker, and OK parses the angle and then
 * closes the form. m_resize holds the checkbox state whichever caption it shows.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Asks for an angle in degrees, a fill colour and one option: resize when rotating,
	/// horizontal when shearing.
	/// </summary>
	public class RotateDialog : System.Windows.Forms.Form
	{
		public enum Mode
		{
			Rotate,
			Shear
		}

		// forms
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.CheckBox checkBox1;

		private Mode m_mode;
		private int[] m_customColors = new int[16];
		public Color m_backColor;
		public int m_angle;
		public bool m_resize;

		public RotateDialog(Mode mode)
		{
			m_mode = mode;
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			buttonOk = new System.Windows.Forms.Button();
			buttonCancel = new System.Windows.Forms.Button();
			groupBox1 = new System.Windows.Forms.GroupBox();
			label1 = new System.Windows.Forms.Label();
			textBox1 = new System.Windows.Forms.TextBox();
			button1 = new System.Windows.Forms.Button();
			checkBox1 = new System.Windows.Forms.CheckBox();
			groupBox1.SuspendLayout();
			SuspendLayout();
			buttonOk.Location = new System.Drawing.Point(208, 16);
			buttonOk.TabIndex = 5;
			buttonOk.Text = "OK";
			buttonOk.Click += new System.EventHandler(buttonOk_Click);
			buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			buttonCancel.Location = new System.Drawing.Point(208, 48);
			buttonCancel.TabIndex = 6;
			buttonCancel.Text = "&Cancel";
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {checkBox1, button1, textBox1, label1});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Size = new System.Drawing.Size(176, 136);
			groupBox1.TabIndex = 0;
			groupBox1.TabStop = false;
			label1.Location = new System.Drawing.Point(8, 16);
			label1.Size = new System.Drawing.Size(152, 16);
			label1.TabIndex = 1;
			label1.Text = "&Angles in Degrees";
			textBox1.Location = new System.Drawing.Point(8, 40);
			textBox1.TabIndex = 2;
			button1.Location = new System.Drawing.Point(8, 72);
			button1.Size = new System.Drawing.Size(104, 23);
			button1.TabIndex = 3;
			button1.Text = "&Back Color...";
			button1.Click += new System.EventHandler(button1_Click);
			checkBox1.Location = new System.Drawing.Point(8, 104);
			checkBox1.TabIndex = 4;
			AcceptButton = buttonOk;
			CancelButton = buttonCancel;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(294, 151);
			ControlBox = false;
			Controls.AddRange(new System.Windows.Forms.Control[] {groupBox1, buttonCancel, buttonOk});
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			groupBox1.ResumeLayout(false);
			ResumeLayout(false);
		}

		protected override void OnLoad(EventArgs e)
		{
			switch (m_mode)
			{
				case Mode.Rotate:
					Text = "Rotate Any Angle";
					checkBox1.Text = "&Resize";
					break;
				case Mode.Shear:
					Text = "Shear";
					checkBox1.Text = "&Horizontal";
					break;
			}
			textBox1.Text = m_angle.ToString();
			base.OnLoad(e);
		}

		/// <summary>
		/// OK closes the dialog only once the entry is accepted; it has no DialogResult of its own,
		/// because a modal form closes as soon as its DialogResult is set.
		/// </summary>
		private void buttonOk_Click(object sender, System.EventArgs e)
		{
			try
			{
				// An entry that int.Parse rejects, such as "12.5", throws here, before m_resize
				// and DialogResult are set.
				m_angle = int.Parse(textBox1.Text);
				m_resize = checkBox1.Checked;
				DialogResult = DialogResult.OK;
			}
			catch
			{
				// not a number: the dialog stays open
			}
		}

		private void button1_Click(object sender, System.EventArgs e)
		{
			ColorDialog cd = new ColorDialog();
			cd.AllowFullOpen = true;
			cd.AnyColor = true;
			cd.CustomColors = m_customColors;
			cd.Color = m_backColor;
			// Cancelling the picker leaves m_backColor unchanged. A colour that was accepted stays
			// in the field even if the main dialog is then cancelled.
			if (cd.ShowDialog() == DialogResult.OK)
			{
				m_backColor = cd.Color;
			}
		}
	}
}
