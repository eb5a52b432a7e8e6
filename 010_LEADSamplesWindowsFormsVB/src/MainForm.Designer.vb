Partial Class MainForm
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If (disposing) Then
			If Not (components Is Nothing) Then
				components.Dispose
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.Container

	Friend WithEvents PictureBox As LEAD.Windows.Forms.PictureBox
	Friend WithEvents menuViewSizeModeFitImage As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSizeModeCenterImage As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSizeModeAutoSize As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSizeModeStretchImage As System.Windows.Forms.MenuItem
	Friend WithEvents menuMain As System.Windows.Forms.MainMenu
	Friend WithEvents menuFile As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSizeModeNormal As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileExit As System.Windows.Forms.MenuItem
	Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSizeMode As System.Windows.Forms.MenuItem
	Friend WithEvents menuHelpAbout As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewSep1 As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewZoomNormal As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileOpen As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileSave As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewZoomSep1 As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileSep1 As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileClose As System.Windows.Forms.MenuItem
	Friend WithEvents menuFileSep2 As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewZoomOut As System.Windows.Forms.MenuItem
	Friend WithEvents menuControl As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBackErase As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlAutoRepaint As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlAutoScroll As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewZoomIn As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBackColor As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBorderStyle As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBorderStyleNone As System.Windows.Forms.MenuItem
	Friend WithEvents menuViewZoom As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBorderStyleFixedSingle As System.Windows.Forms.MenuItem
	Friend WithEvents menuControlBorderStyleFixed3D As System.Windows.Forms.MenuItem
	Friend WithEvents menuView As System.Windows.Forms.MenuItem

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
		Me.menuView = New System.Windows.Forms.MenuItem
		Me.menuViewZoom = New System.Windows.Forms.MenuItem
		Me.menuViewZoomIn = New System.Windows.Forms.MenuItem
		Me.menuViewZoomOut = New System.Windows.Forms.MenuItem
		Me.menuViewZoomSep1 = New System.Windows.Forms.MenuItem
		Me.menuViewZoomNormal = New System.Windows.Forms.MenuItem
		Me.menuViewSep1 = New System.Windows.Forms.MenuItem
		Me.menuViewSizeMode = New System.Windows.Forms.MenuItem
		Me.menuViewSizeModeNormal = New System.Windows.Forms.MenuItem
		Me.menuViewSizeModeStretchImage = New System.Windows.Forms.MenuItem
		Me.menuViewSizeModeAutoSize = New System.Windows.Forms.MenuItem
		Me.menuViewSizeModeCenterImage = New System.Windows.Forms.MenuItem
		Me.menuViewSizeModeFitImage = New System.Windows.Forms.MenuItem
		Me.menuControlBorderStyleFixed3D = New System.Windows.Forms.MenuItem
		Me.menuControlBorderStyleFixedSingle = New System.Windows.Forms.MenuItem
		Me.menuHelpAbout = New System.Windows.Forms.MenuItem
		Me.menuFileSave = New System.Windows.Forms.MenuItem
		Me.menuFile = New System.Windows.Forms.MenuItem
		Me.menuFileOpen = New System.Windows.Forms.MenuItem
		Me.menuFileSep1 = New System.Windows.Forms.MenuItem
		Me.menuFileClose = New System.Windows.Forms.MenuItem
		Me.menuFileSep2 = New System.Windows.Forms.MenuItem
		Me.menuFileExit = New System.Windows.Forms.MenuItem
		Me.menuControlBorderStyleNone = New System.Windows.Forms.MenuItem
		Me.menuControl = New System.Windows.Forms.MenuItem
		Me.menuControlBackErase = New System.Windows.Forms.MenuItem
		Me.menuControlAutoRepaint = New System.Windows.Forms.MenuItem
		Me.menuControlAutoScroll = New System.Windows.Forms.MenuItem
		Me.menuControlBackColor = New System.Windows.Forms.MenuItem
		Me.menuControlBorderStyle = New System.Windows.Forms.MenuItem
		Me.menuMain = New System.Windows.Forms.MainMenu
		Me.menuHelp = New System.Windows.Forms.MenuItem
		Me.PictureBox = New LEAD.Windows.Forms.PictureBox
		Me.SuspendLayout()
		Me.menuView.Index = 2
		Me.menuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewZoom, Me.menuViewSep1, Me.menuViewSizeMode})
		Me.menuView.Text = "&View"
		Me.menuViewZoom.Index = 0
		Me.menuViewZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewZoomIn, Me.menuViewZoomOut, Me.menuViewZoomSep1, Me.menuViewZoomNormal})
		Me.menuViewZoom.Text = "&Zoom"
		Me.menuViewZoomIn.Index = 0
		Me.menuViewZoomIn.Text = "&In"
		Me.menuViewZoomOut.Index = 1
		Me.menuViewZoomOut.Text = "&Out"
		Me.menuViewZoomSep1.Index = 2
		Me.menuViewZoomSep1.Text = "-"
		Me.menuViewZoomNormal.Index = 3
		Me.menuViewZoomNormal.Text = "&Normal"
		Me.menuViewSep1.Index = 1
		Me.menuViewSep1.Text = "-"
		Me.menuViewSizeMode.Index = 2
		Me.menuViewSizeMode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewSizeModeNormal, Me.menuViewSizeModeStretchImage, Me.menuViewSizeModeAutoSize, Me.menuViewSizeModeCenterImage, Me.menuViewSizeModeFitImage})
		Me.menuViewSizeMode.Text = "&Size Mode"
		Me.menuViewSizeModeNormal.Index = 0
		Me.menuViewSizeModeNormal.Text = "&Normal"
		Me.menuViewSizeModeStretchImage.Index = 1
		Me.menuViewSizeModeStretchImage.Text = "&Stretch Image"
		Me.menuViewSizeModeAutoSize.Index = 2
		Me.menuViewSizeModeAutoSize.Text = "&Auto Size"
		Me.menuViewSizeModeCenterImage.Index = 3
		Me.menuViewSizeModeCenterImage.Text = "&Center Image"
		Me.menuViewSizeModeFitImage.Index = 4
		Me.menuViewSizeModeFitImage.Text = "&Fit Image"
		Me.menuControlBorderStyleFixed3D.Index = 2
		Me.menuControlBorderStyleFixed3D.Text = "Fixed &3D"
		Me.menuControlBorderStyleFixedSingle.Index = 1
		Me.menuControlBorderStyleFixedSingle.Text = "&Fixed Single"
		Me.menuHelpAbout.Index = 0
		Me.menuHelpAbout.Text = "&About..."
		Me.menuFileSave.Index = 1
		Me.menuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.menuFileSave.Text = "&Save..."
		Me.menuFile.Index = 0
		Me.menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFileOpen, Me.menuFileSave, Me.menuFileSep1, Me.menuFileClose, Me.menuFileSep2, Me.menuFileExit})
		Me.menuFile.Text = "&File"
		Me.menuFileOpen.Index = 0
		Me.menuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
		Me.menuFileOpen.Text = "&Open..."
		Me.menuFileSep1.Index = 2
		Me.menuFileSep1.Text = "-"
		Me.menuFileClose.Index = 3
		Me.menuFileClose.Text = "C&lose"
		Me.menuFileSep2.Index = 4
		Me.menuFileSep2.Text = "-"
		Me.menuFileExit.Index = 5
		Me.menuFileExit.Text = "E&xit"
		Me.menuControlBorderStyleNone.Index = 0
		Me.menuControlBorderStyleNone.Text = "&None"
		Me.menuControl.Index = 1
		Me.menuControl.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuControlBackErase, Me.menuControlAutoRepaint, Me.menuControlAutoScroll, Me.menuControlBackColor, Me.menuControlBorderStyle})
		Me.menuControl.Text = "&Control"
		Me.menuControlBackErase.Index = 0
		Me.menuControlBackErase.Text = "&Back Erase"
		Me.menuControlAutoRepaint.Index = 1
		Me.menuControlAutoRepaint.Text = "&Auto Repaint"
		Me.menuControlAutoScroll.Index = 2
		Me.menuControlAutoScroll.Text = "Auto &Scroll"
		Me.menuControlBackColor.Index = 3
		Me.menuControlBackColor.Text = "Back &Color..."
		Me.menuControlBorderStyle.Index = 4
		Me.menuControlBorderStyle.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuControlBorderStyleNone, Me.menuControlBorderStyleFixedSingle, Me.menuControlBorderStyleFixed3D})
		Me.menuControlBorderStyle.Text = "B&order Style"
		Me.menuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile, Me.menuControl, Me.menuView, Me.menuHelp})
		Me.menuHelp.Index = 3
		Me.menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelpAbout})
		Me.menuHelp.Text = "&Help"
		Me.PictureBox.AutoRepaint = True
		Me.PictureBox.AutoScroll = True
		Me.PictureBox.BackErase = True
		Me.PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.PictureBox.Clip = Nothing
		Me.PictureBox.Image = Nothing
		Me.PictureBox.LeftButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.ZoomToRect
		Me.PictureBox.Location = New System.Drawing.Point(256, 112)
		Me.PictureBox.Name = "PictureBox"
		Me.PictureBox.RightButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.None
		Me.PictureBox.Size = New System.Drawing.Size(272, 360)
		Me.PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal
		Me.PictureBox.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.PictureBox.TabIndex = 0
		Me.PictureBox.Text = "PictureBox1"
		Me.PictureBox.Zoom = 1
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(640, 653)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox})
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.menuMain
		Me.Name = "MainForm"
		Me.Text = "LEAD PictureBoxSample"
		Me.ResumeLayout(False)

	End Sub

End Class
