/*
 * The caller picks a mode, may preset m_level and m_channel, and calls ShowDialog. OnLoad sets the
 * title, labels, accepted range and list for that mode and shows the presets. OK parses the level
 * and warns if it is out of range; otherwise it stores the list index and closes with OK. Cancel
 * and Escape close with Cancel.
 */
using System;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Asks for a level and one entry of a list: the noise level and channel, or the emboss depth
	/// and direction.
	/// </summary>
	public class AddNoiseDialog : System.Windows.Forms.Form
	{
		public enum Mode
		{
			AddNoise = 1,
			Emboss
		}

		// forms
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.ComboBox comboBox1;

		private Mode m_mode;
		private string m_levelName;
		private int m_min;
		private int m_max;
		/// <summary>
		/// Overwritten by every OK click whose text parses, even when the value is then rejected,
		/// so read it only after ShowDialog returns OK.
		/// </summary>
		public int m_level;
		/// <summary>
		/// Zero-based position in the channel or direction list.
		/// </summary>
		public int m_channel;

		public AddNoiseDialog(Mode mode)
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
			comboBox1 = new System.Windows.Forms.ComboBox();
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
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {comboBox1, label2, textBox1, label1});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Size = new System.Drawing.Size(176, 144);
			groupBox1.TabIndex = 0;
			groupBox1.TabStop = false;
			label1.Location = new System.Drawing.Point(16, 24);
			label1.Size = new System.Drawing.Size(136, 16);
			label1.TabIndex = 1;
			textBox1.Location = new System.Drawing.Point(16, 48);
			textBox1.TabIndex = 2;
			label2.Location = new System.Drawing.Point(16, 88);
			label2.Size = new System.Drawing.Size(136, 16);
			label2.TabIndex = 3;
			comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			comboBox1.Location = new System.Drawing.Point(16, 112);
			comboBox1.Size = new System.Drawing.Size(144, 21);
			comboBox1.TabIndex = 4;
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
			// the order of the entries fixes the index returned in m_channel
			switch (m_mode)
			{
				case Mode.AddNoise:
					Text = "Add Noise";
					label1.Text = "&Level (percent)";
					label2.Text = "C&hannel";
					m_levelName = "Level";
					m_min = 0;
					m_max = 100;
					// AddNoise indices: 0 All, 1 Red, 2 Green, 3 Blue.
					comboBox1.Items.AddRange(new string[] {"All", "Red", "Green", "Blue"});
					break;
				case Mode.Emboss:
					Text = "Emboss";
					label1.Text = "&Depth";
					label2.Text = "&Direction";
					m_levelName = "Depth";
					m_min = 0;
					m_max = 1000;
					// Emboss indices run clockwise from 0 North-East to 7 North.
					comboBox1.Items.AddRange(new string[] {"North-East", "East", "South-East", "South", "South-West", "West", "North-West", "North"});
					break;
			}
			textBox1.Text = m_level.ToString();
			// The preset must fit the list just filled, 0 to 3 or 0 to 7; the ComboBox throws for
			// any other index except -1.
			comboBox1.SelectedIndex = m_channel;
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
				m_level = int.Parse(textBox1.Text);
				// For AddNoise, 100 is accepted, while 101 brings the warning and the dialog stays
				// open.
				if (m_level < m_min || m_level > m_max)
				{
					MessageBox.Show(this, m_levelName + " should be between " + m_min + " and " + m_max, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				else
				{
					m_channel = comboBox1.SelectedIndex;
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
