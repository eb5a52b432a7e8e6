/*
 * Edits one rubber band button's frame style and enabled flag in a modal dialog. The caller
 * assigns ButtonOptions, which stores the options and fills the radio buttons and check box from
 * them. On OK, buttonOK_Click writes the control states back into the stored options, which the
 * caller then reads from ButtonOptions. Cancel leaves the stored options unchanged.
 */
using System;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Edits rubberband button options.
	/// </summary>
	public class ButtonOptionsDialog : System.Windows.Forms.Form
	{
		// forms 
		private System.Windows.Forms.Button buttonOK;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.RadioButton radioButtonDashed;
		private System.Windows.Forms.CheckBox checkBoxEnabled;
		private System.Windows.Forms.RadioButton radioButtonThick;
		private System.Windows.Forms.GroupBox groupBoxStyle;
		// rubber band button options
		LEAD.Windows.Forms.RubberBandButtonOptions m_buttonOptions;
		
		// Required designer variable.
		private System.ComponentModel.Container components = null;
		
		/// <summary>
		/// Constructor.
		/// </summary>
		public ButtonOptionsDialog()
		{
			InitializeComponent();
		}
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}
		
		private void InitializeComponent()
		{
			buttonOK = new System.Windows.Forms.Button();
			buttonCancel = new System.Windows.Forms.Button();
			groupBoxStyle = new System.Windows.Forms.GroupBox();
			radioButtonDashed = new System.Windows.Forms.RadioButton();
			radioButtonThick = new System.Windows.Forms.RadioButton();
			checkBoxEnabled = new System.Windows.Forms.CheckBox();
			groupBoxStyle.SuspendLayout();
			SuspendLayout();
			
			//
			// buttonOK
			//
			buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			buttonOK.Location = new System.Drawing.Point(184, 8);
			buttonOK.Name = "buttonOK";
			buttonOK.TabIndex = 4;
			buttonOK.Text = "OK";
			buttonOK.Click += new System.EventHandler(this.buttonOK_Click);

			//
			// buttonCancel
			//
			buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			buttonCancel.Location = new System.Drawing.Point(184, 40);
			buttonCancel.Name = "buttonCancel";
			buttonCancel.TabIndex = 5;
			buttonCancel.Text = "&Cancel";

			//
			// groupBoxStyle
			//
			groupBoxStyle.Controls.AddRange(new System.Windows.Forms.Control[] {
				radioButtonThick,
				radioButtonDashed
			});
			groupBoxStyle.Location = new System.Drawing.Point(8, 8);
			groupBoxStyle.Name = "groupBoxStyle";
			groupBoxStyle.Size = new System.Drawing.Size(144, 104);
			groupBoxStyle.TabIndex = 0;
			groupBoxStyle.TabStop = false;
			groupBoxStyle.Text = "&Style";
			
			//
			// radioButtonDashed
			//
			radioButtonDashed.Location = new System.Drawing.Point(24, 32);
			radioButtonDashed.Name = "radioButtonDashed";
			radioButtonDashed.TabIndex = 1;
			radioButtonDashed.Text = "&Dashed";
			
			//
			// radioButtonThick
			//
			radioButtonThick.Location = new System.Drawing.Point(24, 64);
			radioButtonThick.Name = "radioButtonThick";
			radioButtonThick.TabIndex = 2;
			radioButtonThick.Text = "&Thick";

			//
			// checkBoxEnabled
			//
			checkBoxEnabled.Location = new System.Drawing.Point(16, 128);
			checkBoxEnabled.Name = "checkBoxEnabled";
			checkBoxEnabled.TabIndex = 33;
			checkBoxEnabled.Text = "&Enabled";
			
			//
			// ButtonOptionsDialog
			//
			AcceptButton = buttonOK;
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			CancelButton = buttonCancel;
			ClientSize = new System.Drawing.Size(266, 159);
			ControlBox = false;
			Controls.AddRange(new System.Windows.Forms.Control[] {
				checkBoxEnabled,
				groupBoxStyle,
				buttonCancel,
				buttonOK
			});
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "ButtonOptionsDialog";
			StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			Text = "Options";
			groupBoxStyle.ResumeLayout(false);
			ResumeLayout(false);
		
		}
		
		/// <summary>
		/// Set/get rubberband button options.
		/// </summary>
		public LEAD.Windows.Forms.RubberBandButtonOptions ButtonOptions
		{
			// After ShowDialog returns OK, this holds the edited style and enabled flag.
			get { return m_buttonOptions; }
			set 
			{ 
				m_buttonOptions = value;
				// Filling the controls inside the setter keeps them in step with every newly
				// assigned options value.
				PopulateControls();
			}
		}
		
		/// <summary>
		/// Populate form controls.
		/// </summary>
		private void PopulateControls()
		{
			// populate 'style' fields
			radioButtonDashed.Checked = m_buttonOptions.FrameStyle == System.Windows.Forms.FrameStyle.Dashed;
			// A FrameStyle other than Dashed or Thick leaves both radio buttons unchecked.
			radioButtonThick.Checked = m_buttonOptions.FrameStyle == System.Windows.Forms.FrameStyle.Thick;
			// populate 'enabled' controls
			checkBoxEnabled.Checked = m_buttonOptions.Enabled;
		}
		
		/// <summary>
		/// Handle buttonOK.Click event.
		/// </summary>
		private void buttonOK_Click(object sender, System.EventArgs e)
		{
			// apply 'style' settings 
			if (radioButtonDashed.Checked)
			{
				m_buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Dashed;
			}
			else
			{	
				// Any state other than Dashed being checked, including neither radio button
				// checked, saves Thick.
				m_buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Thick;
			}
			// apply 'enabled' settings
			m_buttonOptions.Enabled = checkBoxEnabled.Checked;
		}
	}
}
