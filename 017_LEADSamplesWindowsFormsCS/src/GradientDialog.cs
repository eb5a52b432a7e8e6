/*
 * Lets the user pick one option of a filter family in a modal form. The constructor stores the
 * mode. OnLoad sets the title, fills the drop-down for that mode and selects its first entry. OK
 * copies the selected position into m_filterValue. OK and Cancel both carry a DialogResult, so
 * either button closes the form. Only OK updates m_filterValue; after Cancel it keeps the 0 that
 * OnLoad set.
 */
using System;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Picks one entry of a list; the mode sets the title and the list.
	/// </summary>
	public class GradientDialog : System.Windows.Forms.Form
	{
		public enum Mode
		{
			/// <summary>
			/// Numbering starts at 1, so Laplacian is 2 and Dilation is 8; OnLoad compares only by
			/// member, never by number.
			/// </summary>
			Gradient = 1,
			Laplacian,
			Sobel,
			Prewitt,
			ShiftAndDifference,
			LineSegment,
			Erosion,
			Dilation
		}

		// forms
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.ComboBox comboBox1;
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;

		private Mode m_mode;
		/// <summary>
		/// Zero-based position in the current mode's list.
		/// </summary>
		public int m_filterValue;

		public GradientDialog(Mode mode)
		{
			m_mode = mode;
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			groupBox1 = new System.Windows.Forms.GroupBox();
			comboBox1 = new System.Windows.Forms.ComboBox();
			buttonOk = new System.Windows.Forms.Button();
			buttonCancel = new System.Windows.Forms.Button();
			groupBox1.SuspendLayout();
			SuspendLayout();
			groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {comboBox1});
			groupBox1.Location = new System.Drawing.Point(8, 8);
			groupBox1.Size = new System.Drawing.Size(200, 64);
			groupBox1.TabIndex = 0;
			groupBox1.TabStop = false;
			groupBox1.Text = "&Direction";
			comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			comboBox1.DropDownWidth = 168;
			comboBox1.Location = new System.Drawing.Point(16, 32);
			comboBox1.Size = new System.Drawing.Size(168, 21);
			comboBox1.TabIndex = 1;
			buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			buttonOk.Location = new System.Drawing.Point(224, 16);
			buttonOk.TabIndex = 2;
			buttonOk.Text = "OK";
			buttonOk.Click += new System.EventHandler(buttonOk_Click);
			buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			buttonCancel.Location = new System.Drawing.Point(224, 48);
			buttonCancel.TabIndex = 3;
			buttonCancel.Text = "&Cancel";
			AcceptButton = buttonOk;
			CancelButton = buttonCancel;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(304, 104);
			ControlBox = false;
			Controls.AddRange(new System.Windows.Forms.Control[] {groupBox1, buttonCancel, buttonOk});
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			groupBox1.ResumeLayout(false);
			ResumeLayout(false);
		}

		protected override void OnLoad(EventArgs e)
		{
			// the dialog always opens on the first entry
			m_filterValue = 0;

			// the order of the entries fixes the index returned in m_filterValue
			switch (m_mode)
			{
				case Mode.Gradient:
					Set("Gradient Filter", "North", "North-East", "East", "South-East", "South", "South-West", "West", "North-West");
					break;
				case Mode.Laplacian:
					Set("Laplacian Filter", "Filter 1", "Filter 2", "Filter 3", "Diagonal", "Horizontal", "Vertical");
					break;
				case Mode.Sobel:
					Set("Sobel Filter", "Vertical", "Directional");
					break;
				case Mode.Prewitt:
					Set("Prewitt Filter", "Vertical", "Directional");
					break;
				case Mode.ShiftAndDifference:
					Set("Shift And Difference Filter", "Diagonal", "Horizontal", "Vertical");
					break;
				case Mode.LineSegment:
					Set("Line Segment Filter", "Horizontal", "Vertical", "Left to Right", "Right to Left");
					break;
				case Mode.Erosion:
					Set("Erosion Filter", "3x3", "5x5", "7x7", "9x9");
					break;
				case Mode.Dilation:
					Set("Dilation Filter", "11x11", "13x13", "15x15", "17x17");
					break;
			}
			// This must come after Set, because selecting index 0 needs the list to hold at least
			// one entry.
			comboBox1.SelectedIndex = m_filterValue;
			base.OnLoad(e);
		}

		private void Set(string title, params string[] items)
		{
			Text = title;
			comboBox1.Items.AddRange(items);
		}

		private void buttonOk_Click(object sender, System.EventArgs e)
		{
			// This runs on the click, before the button's DialogResult closes the form. For
			// example, picking "East" in Gradient mode stores 2.
			m_filterValue = comboBox1.SelectedIndex;
		}
	}
}
