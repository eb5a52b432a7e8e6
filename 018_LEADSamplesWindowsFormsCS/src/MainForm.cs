using System;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// Main form.
	/// </summary>
	public class MainForm : System.Windows.Forms.Form
	{
		// forms
		private System.Windows.Forms.MainMenu menuMain;
		private System.Windows.Forms.MenuItem menuFile;
		private System.Windows.Forms.MenuItem menuFileExit;
		private System.Windows.Forms.MenuItem menuOptions;
		private System.Windows.Forms.MenuItem menuOptionsLeftMouseButton;
		private System.Windows.Forms.MenuItem menuOptionsLeftMouseButtonOptions;
		private System.Windows.Forms.MenuItem menuOptionsLeftMouseButtonColor;
		private System.Windows.Forms.MenuItem menuOptionsRightMouseButton;
		private System.Windows.Forms.MenuItem menuOptionsRightMouseButtonOptions;
		private System.Windows.Forms.MenuItem menuOptionsRightMouseButtonColor;
		private System.Windows.Forms.MenuItem menuOptionsSep1;
		private System.Windows.Forms.MenuItem menuOptionsClear;
		private System.Windows.Forms.StatusBar statusBar;
		private System.Windows.Forms.MenuItem menuHelp;
		private System.Windows.Forms.MenuItem menuHelpAbout;
	
		// Required designer variable.
		private System.ComponentModel.Container components = null;
		// our rubber band object
		private LEAD.Windows.Forms.RubberBand m_rubberBand = new LEAD.Windows.Forms.RubberBand();
		// colors 'Color' dialog should use for custom colors
		private int[] m_customColors = new int[16];
		// color of left mouse button rubber band
		private System.Drawing.Color m_leftButtonColor = System.Drawing.Color.Red;
		// color of right mouse button rubber band
		private System.Drawing.Color m_rightButtonColor = System.Drawing.Color.Blue;
		// list of all rectangles drawn (both left button and right button)
		private System.Collections.ArrayList m_rectangleList = new System.Collections.ArrayList();
		
		/// <summary>
		/// Constructor.
		/// </summary>
		public MainForm()
		{
			InitializeComponent();
			
			// make sure our main form repaints completely when it is resized.
			SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw, true);
			// specify the owner of the rubber band
			m_rubberBand.Owner = this;
			// enable the left button
			LEAD.Windows.Forms.RubberBandButtonOptions options = m_rubberBand[System.Windows.Forms.MouseButtons.Left];
			// The changed options are assigned back through the indexer so the rubber band
			// receives them.
			options.Enabled = true;
			m_rubberBand[System.Windows.Forms.MouseButtons.Left] = options;
			// enable the right button
			options = m_rubberBand[System.Windows.Forms.MouseButtons.Right];
			options.Enabled = true;
			m_rubberBand[System.Windows.Forms.MouseButtons.Right] = options;
			// subscribe for rubber band tracking events
			m_rubberBand.OnTracking += new LEAD.Windows.Forms.RubberBand.Tracking(OnRubberBandTracking);
			// show 'Ready' text on the status bar
			statusBar.Text = "Ready";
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(MainForm));
			menuHelpAbout = new System.Windows.Forms.MenuItem();
			statusBar = new System.Windows.Forms.StatusBar();
			menuOptions = new System.Windows.Forms.MenuItem();
			menuOptionsLeftMouseButton = new System.Windows.Forms.MenuItem();
			menuOptionsLeftMouseButtonOptions = new System.Windows.Forms.MenuItem();
			menuOptionsLeftMouseButtonColor = new System.Windows.Forms.MenuItem();
			menuOptionsRightMouseButton = new System.Windows.Forms.MenuItem();
			menuOptionsRightMouseButtonOptions = new System.Windows.Forms.MenuItem();
			menuOptionsRightMouseButtonColor = new System.Windows.Forms.MenuItem();
			menuOptionsSep1 = new System.Windows.Forms.MenuItem();
			menuOptionsClear = new System.Windows.Forms.MenuItem();
			menuFile = new System.Windows.Forms.MenuItem();
			menuFileExit = new System.Windows.Forms.MenuItem();
			menuMain = new System.Windows.Forms.MainMenu();
			menuHelp = new System.Windows.Forms.MenuItem();
			SuspendLayout();
			//
			// menuHelpAbout
			//
			menuHelpAbout.Index = 0;
			menuHelpAbout.Text = "&About...";
			menuHelpAbout.Click += new System.EventHandler(menuHelpAbout_Click);
			//
			// statusBar
			//
			statusBar.Location = new System.Drawing.Point(0, 449);
			statusBar.Name = "statusBar";
			statusBar.Size = new System.Drawing.Size(504, 20);
			statusBar.TabIndex = 0;
			//
			// menuOptions
			//
			menuOptions.Index = 1;
			menuOptions.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuOptionsLeftMouseButton,
				menuOptionsRightMouseButton,
				menuOptionsSep1,
				menuOptionsClear});
			menuOptions.Text = "&Options";
			//
			// menuOptionsLeftMouseButton
			//
			menuOptionsLeftMouseButton.Index = 0;
			menuOptionsLeftMouseButton.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuOptionsLeftMouseButtonOptions,
				menuOptionsLeftMouseButtonColor});
			menuOptionsLeftMouseButton.Text = "&Left Mouse Button";
			//
			// menuOptionsLeftMouseButtonOptions
			//
			menuOptionsLeftMouseButtonOptions.Index = 0;
			menuOptionsLeftMouseButtonOptions.Text = "&Options...";
			menuOptionsLeftMouseButtonOptions.Click += new System.EventHandler(menuOptionsLeftMouseButtonOptions_Click);
			//
			// menuOptionsLeftMouseButtonColor
			//
			menuOptionsLeftMouseButtonColor.Index = 1;
			menuOptionsLeftMouseButtonColor.Text = "&Color...";
			menuOptionsLeftMouseButtonColor.Click += new System.EventHandler(menuOptionsLeftMouseButtonColor_Click);
			//
			// menuOptionsRightMouseButton
			//
			menuOptionsRightMouseButton.Index = 1;
			menuOptionsRightMouseButton.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuOptionsRightMouseButtonOptions,
				menuOptionsRightMouseButtonColor});
			menuOptionsRightMouseButton.Text = "&Right Mouse Button";
			//
			// menuOptionsRightMouseButtonOptions
			//
			menuOptionsRightMouseButtonOptions.Index = 0;
			menuOptionsRightMouseButtonOptions.Text = "&Options...";
			menuOptionsRightMouseButtonOptions.Click += new System.EventHandler(menuOptionsRightMouseButtonOptions_Click);
			//
			// menuOptionsRightMouseButtonColor
			//
			menuOptionsRightMouseButtonColor.Index = 1;
			menuOptionsRightMouseButtonColor.Text = "&Color...";
			menuOptionsRightMouseButtonColor.Click += new System.EventHandler(menuOptionsRightMouseButtonColor_Click);
			//
			// menuOptionsSep1
			//
			menuOptionsSep1.Index = 2;
			menuOptionsSep1.Text = "-";
			//
			// menuOptionsClear
			//
			menuOptionsClear.Index = 3;
			menuOptionsClear.Text = "&Clear";
			menuOptionsClear.Click += new System.EventHandler(menuOptionsClear_Click);
			//
			// menuFile
			//
			menuFile.Index = 0;
			menuFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuFileExit});
			menuFile.Text = "&File";
			//
			// menuFileExit
			//
			menuFileExit.Index = 0;
			menuFileExit.Text = "E&xit";
			menuFileExit.Click += new System.EventHandler(menuFileExit_Click);
			//
			// menuMain
			//
			menuMain.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuFile,
				menuOptions,
				menuHelp});
			//
			// menuHelp
			//
			menuHelp.Index = 2;
			menuHelp.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
				menuHelpAbout});
			menuHelp.Text = "&Help";
			//
			// MainForm
			//
			AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			ClientSize = new System.Drawing.Size(504, 469);
			Controls.AddRange(new System.Windows.Forms.Control[] {
				statusBar});
			Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			Menu = menuMain;
			Name = "MainForm";
			Text = "Contoso RubberBand Sample";
			Resize += new System.EventHandler(this.MainForm_Resize);
			Paint += new System.Windows.Forms.PaintEventHandler(this.MainForm_Paint);
			ResumeLayout(false);
		}
		/// <summary>
		/// Windows Forms and the common dialogs such as ColorDialog need a single-threaded
		/// apartment.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Closing this form ends Application.Run and with it the application.
			System.Windows.Forms.Application.Run(new MainForm());
		}
		
		/// <summary>
		/// Handle rubber band tracking events.
		/// </summary>
		private void OnRubberBandTracking(object sender, LEAD.Windows.Forms.RubberBandEventArgs e)
		{
			switch (e.Status)
			{
				
				case LEAD.Windows.Forms.RubberBandEventArgs.TrackingStatus.Start :
					// show 'empty' rectangle on the status bar
					statusBar.Text = e.Rectangle.Left + ", " + e.Rectangle.Top + " - " + e.Rectangle.Right + ", " + e.Rectangle.Bottom;
					break;
				
				case LEAD.Windows.Forms.RubberBandEventArgs.TrackingStatus.Tracking :
					// show current rectangle on the status bar
					statusBar.Text = e.Rectangle.Left + ", " + e.Rectangle.Top + " - " + e.Rectangle.Right + ", " + e.Rectangle.Bottom;
					break;
				
				case LEAD.Windows.Forms.RubberBandEventArgs.TrackingStatus.End :
				{
					// if rectangle has non-zero width and height
					if (System.Math.Abs(e.Rectangle.Width) > 0)
					{
						if (System.Math.Abs(e.Rectangle.Height) > 0)
						{
							// build 'DrawRectangle' structure and add it to our rectangle list
							DrawRectangle drawRect = new DrawRectangle();
							// The color is fixed when the drag ends; any button other than Left
							// gets the right button color, and later color changes affect only new
							// rectangles.
							drawRect.Color = (e.Button == System.Windows.Forms.MouseButtons.Left ? m_leftButtonColor : m_rightButtonColor);
							drawRect.Rectangle = LEAD.Windows.Forms.RubberBand.UnmangleRectangle(e.Rectangle);
							// Refresh repaints at once so the new rectangle shows without waiting
							// for another paint.
							m_rectangleList.Add(drawRect);
							// refresh form
							Refresh();
						}
					}
					// show 'Ready' text on the status bar
					statusBar.Text = "Ready";
					// The status bar returns to 'Ready' whether or not a rectangle was kept.
					break;
				}
				
				// A cancelled drag adds nothing to the list.
				case LEAD.Windows.Forms.RubberBandEventArgs.TrackingStatus.Canceled :
					// show 'Ready' text on the status bar
					statusBar.Text = "Ready";
					break;
				
				default :
					break;
			}
		}
		
		/// <summary>
		/// Handle 'File -> Exit' click event.
		/// </summary>
		private void menuFileExit_Click(object sender, System.EventArgs e)
		{
			Close();
		}
		
		/// <summary>
		/// Handle 'Left Mouse Button -> Options' click event.
		/// </summary>
		private void menuOptionsLeftMouseButtonOptions_Click(object sender, System.EventArgs e)
		{
			// show 'ButtonOptionsDialog' (pass it left mouse button options) 
			ButtonOptionsDialog buttonOptionsDialog = new ButtonOptionsDialog();
			buttonOptionsDialog.ButtonOptions = m_rubberBand[System.Windows.Forms.MouseButtons.Left];
			// The options are applied only on OK; on Cancel the rubber band keeps its previous
			// options.
			if(buttonOptionsDialog.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
			{
				// apply new left mouse button options
				m_rubberBand[System.Windows.Forms.MouseButtons.Left] = buttonOptionsDialog.ButtonOptions;
			}
			buttonOptionsDialog.Dispose();
		}
		
		/// <summary>
		/// Handle 'Left Mouse Button -> Color' click event.
		/// </summary>
		private void menuOptionsLeftMouseButtonColor_Click(object sender, System.EventArgs e)
		{
			// show 'Color' dialog
			System.Windows.Forms.ColorDialog colorDialog = new System.Windows.Forms.ColorDialog();
			colorDialog.AllowFullOpen = true;
			colorDialog.AnyColor = true;
			// Both color dialogs start from the same m_customColors array; the dialog works on a
			// copy, so the custom colors are read back after it closes.
			colorDialog.CustomColors = m_customColors;
			colorDialog.Color = m_leftButtonColor;
			
			// On Cancel the button color stays unchanged.
			if(colorDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
			{	
				// apply new left mouse button color
				m_leftButtonColor = colorDialog.Color;
			}
			m_customColors = colorDialog.CustomColors;
			colorDialog.Dispose();
		}
		
		/// <summary>
		/// Handle 'Right Mouse Button -> Options' click event.
		/// </summary>
		private void menuOptionsRightMouseButtonOptions_Click(object sender, System.EventArgs e)
		{
			// show 'ButtonOptionsDialog' (pass it right mouse button options) 
			ButtonOptionsDialog buttonOptionsDialog = new ButtonOptionsDialog();
			buttonOptionsDialog.ButtonOptions = m_rubberBand[System.Windows.Forms.MouseButtons.Right];
			if(buttonOptionsDialog.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
			{
				// apply new right mouse button options
				m_rubberBand[System.Windows.Forms.MouseButtons.Right] = buttonOptionsDialog.ButtonOptions;
			}
			buttonOptionsDialog.Dispose();
		}
		
		/// <summary>
		/// Handle 'Right Mouse Button -> Color' click event.
		/// </summary>
		private void menuOptionsRightMouseButtonColor_Click(object sender, System.EventArgs e)
		{
			// show 'Color' dialog
			System.Windows.Forms.ColorDialog colorDialog = new System.Windows.Forms.ColorDialog();
			colorDialog.AllowFullOpen = true;
			colorDialog.AnyColor = true;
			colorDialog.CustomColors = m_customColors;
			colorDialog.Color = m_rightButtonColor;
			
			if(colorDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
			{	
				// apply new right mouse button color
				m_rightButtonColor = colorDialog.Color;
			}
			m_customColors = colorDialog.CustomColors;
			colorDialog.Dispose();
		}
		
		/// <summary>
		/// Handle 'Options -> Clear' click event.
		/// </summary>
		private void menuOptionsClear_Click(object sender, System.EventArgs e)
		{
			// clear out our rectangle list and refresh form
			m_rectangleList.Clear();
			// Without the refresh the cleared rectangles would stay visible until the next paint.
			Refresh();
		}
		
		/// <summary>
		/// Handle form resize event.
		/// </summary>
		private void MainForm_Resize(object sender, System.EventArgs e)
		{
			// 'sink' the rubber band into the client rectangle
			System.Drawing.Rectangle rect = ClientRectangle;
			// The status bar sits at the bottom of the client area, so it is left out of the clip;
			// with the designer size 504x469 and a 20-pixel status bar the clip is 504x449.
			rect.Height -= statusBar.Height;
			m_rubberBand.ClipRectangle = rect;
		}
		
		/// <summary>
		/// Handle form paint event.
		/// </summary>
		private void MainForm_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// enumerate rectangle list and draw each rectangle
			for (int i=0; i < m_rectangleList.Count; i++)
			{
				// retrieve 'DrawRectangle' structure
				DrawRectangle drawRect = (DrawRectangle)m_rectangleList[i];
				// draw it!
				using (System.Drawing.Pen pen = new System.Drawing.Pen(drawRect.Color))
					e.Graphics.DrawRectangle(pen,drawRect.Rectangle);
			}
		}

		/// <summary>
		/// Handle 'Help->About' click event.
		/// </summary>
		private void menuHelpAbout_Click(object sender, System.EventArgs e)
		{
			// show 'About' dialog
			AboutDialog about = new AboutDialog();
			about.ShowDialog(this);
			about.Dispose();
		}
	}
	
	//DrawRectangle structure
	struct DrawRectangle
	{
		/// <summary>
		/// Values are stored boxed in m_rectangleList and unboxed by cast when painting.
		/// </summary>
		public System.Drawing.Color Color;
		public System.Drawing.Rectangle Rectangle;
	}
}
