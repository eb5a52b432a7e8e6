/*
 * Collects two integers in a modal form and checks them against a range that depends on the mode.
 * OnLoad labels the boxes and sets the range: 1 to 100000 for a size, 0 to 255 for Intensity
 * Detect. It also shows the current m_width and m_height, so these fields are both the starting
 * values and the result. OK parses both boxes and closes the form only when both values are in
 * range.
 */
using System;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Asks for two whole numbers, a size or a low and a high value.
	/// </summary>
	public class ResizeDialog : System.Windows.Forms.Form
	{
		public enum Mode
		{
			Resize,
			Resample,
			IntensityDetect
		}

		// forms
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox textBox2;

		private Mode m_mode;
		private int m_min;
		private int m_max;
		private string m_valueName;
		public int m_width;
		public int m_height;

		public ResizeDialog(Mode mode)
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
			label2 = new System.Windows.Forms.Label();
			textBox2 = new System.Windows.Forms.TextBox();
			groupBox1.SuspendLayout();
			SuspendLayout();
			buttonOk.Location = new System.Drawing.Point(200, 16);
			buttonOk.TabIndex = 5;
			buttonOk.Text = "OK";
			buttonOk.Click += new System.EventHandler(buttonOk_Click);
			buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			buttonCancel.Location = new System.Drawing.Point(200, 48);
			buttonCancel.TabIndex = 6;
			buttonCancel.Text = "&Cancel";
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {label2, textBox2, textBox1, label1});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Size = new System.Drawing.Size(176, 144);
			groupBox1.TabIndex = 0;
			groupBox1.TabStop = false;
			label1.Location = new System.Drawing.Point(16, 24);
			label1.Size = new System.Drawing.Size(128, 16);
			label1.TabIndex = 1;
			textBox1.Location = new System.Drawing.Point(16, 48);
			textBox1.TabIndex = 2;
			label2.Location = new System.Drawing.Point(16, 88);
			label2.Size = new System.Drawing.Size(128, 16);
			label2.TabIndex = 3;
			textBox2.Location = new System.Drawing.Point(16, 112);
			textBox2.TabIndex = 4;
			AcceptButton = buttonOk;
			CancelButton = buttonCancel;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(282, 159);
			ControlBox = false;
			Controls.AddRange(new System.Windows.Forms.Control[] {groupBox1, buttonCancel, buttonOk});
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			groupBox1.ResumeLayout(false);
			ResumeLayout(false);
		}

		protected override void OnLoad(EventArgs e)
		{
			label1.Text = "&Width";
			label2.Text = "&Height";
			m_min = 1;
			m_max = 100000;
			m_valueName = "Size";
			switch (m_mode)
			{
				case Mode.Resize:
					Text = "Resize";
					break;
				case Mode.Resample:
					Text = "Resample";
					break;
				case Mode.IntensityDetect:
					Text = "Intensity Detect";
					label1.Text = "&Low";
					label2.Text = "&High";
					m_min = 0;
					m_max = 255;
					m_valueName = "Value";
					break;
			}
			textBox1.Text = m_width.ToString();
			textBox2.Text = m_height.ToString();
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
				m_width = int.Parse(textBox1.Text);
				m_height = int.Parse(textBox2.Text);
				// If either value is out of range, the form stays open with a warning that names
				// the range. For example, a Low of 300 in Intensity Detect gives "Value should be
				// between 0 and 255". The fields still keep the parsed numbers in that case.
				if (m_width < m_min || m_height < m_min || m_width > m_max || m_height > m_max)
				{
					MessageBox.Show(this, m_valueName + " should be between " + m_min + " and " + m_max, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				else
				{
					DialogResult = DialogResult.OK;
				}
			}
			catch
			{
				// not a number: the dialog stays open
			}
		}
	}
}
