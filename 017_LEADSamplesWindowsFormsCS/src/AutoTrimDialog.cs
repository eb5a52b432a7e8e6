/*
 * The caller picks one of the modes, may preset m_threshold, and calls ShowDialog. OnLoad passes
 * that mode's title, label, name and bounds to Set and shows the preset. OK parses the text and
 * either warns with those bounds or closes with OK. Cancel and Escape close with Cancel.
 */
using System;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Asks for one whole number; the mode sets the title, the label and the range checked on OK.
	/// </summary>
	public class AutoTrimDialog : System.Windows.Forms.Form
	{
		/// <summary>
		/// Values start at 1, so the default 0 is none of these and OnLoad sets nothing for it.
		/// </summary>
		public enum Mode
		{
			AutoTrim = 1,
			Posterize,
			Mosaic,
			Average,
			Median,
			Sharpen,
			Oilify,
			Max,
			Min,
			Brightness,
			Contrast,
			Hue,
			Saturation,
			GammaCorrect,
			HistoContrast,
			Solarize
		}

		// forms
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;

		private Mode m_mode;
		private string m_thresholdName;
		private int m_min;
		private int m_max;
		/// <summary>
		/// Shown as the starting text and filled on OK. Read it only when ShowDialog returns OK.
		/// </summary>
		public int m_threshold;

		public AutoTrimDialog(Mode mode)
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
			groupBox1.SuspendLayout();
			SuspendLayout();
			buttonOk.Location = new System.Drawing.Point(200, 16);
			buttonOk.TabIndex = 3;
			buttonOk.Text = "OK";
			buttonOk.Click += new System.EventHandler(buttonOk_Click);
			buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			buttonCancel.Location = new System.Drawing.Point(200, 48);
			buttonCancel.TabIndex = 4;
			buttonCancel.Text = "&Cancel";
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {textBox1, label1});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Size = new System.Drawing.Size(168, 80);
			groupBox1.TabIndex = 0;
			groupBox1.TabStop = false;
			label1.Location = new System.Drawing.Point(16, 24);
			label1.Size = new System.Drawing.Size(136, 16);
			label1.TabIndex = 1;
			textBox1.Location = new System.Drawing.Point(16, 48);
			textBox1.TabIndex = 2;
			AcceptButton = buttonOk;
			CancelButton = buttonCancel;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(282, 95);
			ControlBox = false;
			Controls.AddRange(new System.Windows.Forms.Control[] {groupBox1, buttonCancel, buttonOk});
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			groupBox1.ResumeLayout(false);
			ResumeLayout(false);
		}

		protected override void OnLoad(EventArgs e)
		{
			// Ranges by mode: 0 to 255 for thresholds, 2 to 64 for levels and tiles, 3 to 11 for
			// sample sizes, -100 to 100 for percentages, and -360 to 360 for the hue angle.
			switch (m_mode)
			{
				case Mode.AutoTrim: Set("Auto Trim", "&Threshold", "Threshold", 0, 255); break;
				case Mode.Posterize: Set("Posterize", "&Level per color plane", "Level", 2, 64); break;
				case Mode.Mosaic: Set("Mosaic", "&Tile Size", "Tile size", 2, 64); break;
				case Mode.Average: Set("Average", "&Sample Size", "Sample size", 3, 11); break;
				case Mode.Median: Set("Median", "&Sample Size", "Sample size", 3, 11); break;
				case Mode.Sharpen: Set("Sharpen", "&Percentage", "Percentage", -100, 100); break;
				case Mode.Oilify: Set("Oilify", "&Sample Size", "Sample size", 3, 11); break;
				case Mode.Max: Set("Max Filter", "&Sample Size", "Sample size", 3, 11); break;
				case Mode.Min: Set("Min Filter", "&Sample Size", "Sample size", 3, 11); break;
				case Mode.Brightness: Set("Change Brightness", "&Percentage", "Percentage", -100, 100); break;
				case Mode.Contrast: Set("Change Contrast", "&Percentage", "Percentage", -100, 100); break;
				case Mode.Hue: Set("Change Hue", "&Angle (degrees)", "Angle", -360, 360); break;
				case Mode.Saturation: Set("Change Saturation", "&Percentage", "Percentage", -100, 100); break;
				// entered as the value times 100: 100 stands for 1.0
				case Mode.GammaCorrect: Set("Gamma Correct", "&Value (x 100)", "Value", 1, 499); break;
				case Mode.HistoContrast: Set("Change HistoContrast", "&Percentage", "Percentage", -100, 100); break;
				case Mode.Solarize: Set("Solarize", "&Threshold", "Threshold", 0, 255); break;
			}
			// The preset is shown as it is, even outside the range; it is checked only when OK is
			// pressed.
			textBox1.Text = m_threshold.ToString();
			base.OnLoad(e);
		}

		/// <summary>
		/// Stores the title and label text shown now, and the name and bounds that the OK handler
		/// uses later.
		/// </summary>
		private void Set(string title, string label, string thresholdName, int min, int max)
		{
			Text = title;
			label1.Text = label;
			m_thresholdName = thresholdName;
			m_min = min;
			m_max = max;
		}

		/// <summary>
		/// OK closes the dialog only once the entry is accepted; it has no DialogResult of its own,
		/// because a modal form closes as soon as its DialogResult is set.
		/// </summary>
		private void buttonOk_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Written before the range check, so a rejected entry still changes m_threshold.
				// int.Parse also throws on a number beyond the int range, and the catch then keeps
				// the dialog open without any message.
				m_threshold = int.Parse(textBox1.Text);
				// both bounds are inclusive
				if (m_threshold < m_min || m_threshold > m_max)
				{
					// For Posterize, an entry of 1 gives "Level should be between 2 and 64".
					MessageBox.Show(this, m_thresholdName + " should be between " + m_min + " and " + m_max, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				else
				{
					// On a modal form this closes it and makes ShowDialog return OK.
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
