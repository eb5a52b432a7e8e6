Partial Class MainForm
	Inherits System.Windows.Forms.Form

	<System.STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New MainForm)
	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents menuOptionsRightMouseButtonColor As System.Windows.Forms.MenuItem
    Friend WithEvents statusBar As System.Windows.Forms.StatusBar
    Friend WithEvents menuMain As System.Windows.Forms.MainMenu
    Friend WithEvents menuFile As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsLeftMouseButton As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsLeftMouseButtonOptions As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsLeftMouseButtonColor As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsRightMouseButton As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsRightMouseButtonOptions As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuOptionsClear As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
	' Required by the Windows Form Designer
	Private components As System.ComponentModel.Container

	' Required by the Windows Form Designer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.menuOptionsRightMouseButtonColor = New System.Windows.Forms.MenuItem()
        Me.menuOptionsLeftMouseButton = New System.Windows.Forms.MenuItem()
        Me.menuOptionsLeftMouseButtonOptions = New System.Windows.Forms.MenuItem()
        Me.menuOptionsLeftMouseButtonColor = New System.Windows.Forms.MenuItem()
        Me.menuOptionsSep1 = New System.Windows.Forms.MenuItem()
        Me.menuFile = New System.Windows.Forms.MenuItem()
        Me.menuFileExit = New System.Windows.Forms.MenuItem()
        Me.statusBar = New System.Windows.Forms.StatusBar()
        Me.menuMain = New System.Windows.Forms.MainMenu()
        Me.menuOptions = New System.Windows.Forms.MenuItem()
        Me.menuOptionsRightMouseButton = New System.Windows.Forms.MenuItem()
        Me.menuOptionsRightMouseButtonOptions = New System.Windows.Forms.MenuItem()
        Me.menuOptionsClear = New System.Windows.Forms.MenuItem()
        Me.menuHelp = New System.Windows.Forms.MenuItem()
        Me.menuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'menuOptionsRightMouseButtonColor
        '
        Me.menuOptionsRightMouseButtonColor.Index = 1
        Me.menuOptionsRightMouseButtonColor.Text = "&Color..."
        '
        'menuOptionsLeftMouseButton
        '
        Me.menuOptionsLeftMouseButton.Index = 0
        Me.menuOptionsLeftMouseButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuOptionsLeftMouseButtonOptions, Me.menuOptionsLeftMouseButtonColor})
        Me.menuOptionsLeftMouseButton.Text = "&Left Mouse Button"
        '
        'menuOptionsLeftMouseButtonOptions
        '
        Me.menuOptionsLeftMouseButtonOptions.Index = 0
        Me.menuOptionsLeftMouseButtonOptions.Text = "&Options..."
        '
        'menuOptionsLeftMouseButtonColor
        '
        Me.menuOptionsLeftMouseButtonColor.Index = 1
        Me.menuOptionsLeftMouseButtonColor.Text = "&Color..."
        '
        'menuOptionsSep1
        '
        Me.menuOptionsSep1.Index = 2
        Me.menuOptionsSep1.Text = "-"
        '
        'menuFile
        '
        Me.menuFile.Index = 0
        Me.menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFileExit})
        Me.menuFile.Text = "&File"
        '
        'menuFileExit
        '
        Me.menuFileExit.Index = 0
        Me.menuFileExit.Text = "E&xit"
        '
        'statusBar
        '
        Me.statusBar.Location = New System.Drawing.Point(0, 441)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Size = New System.Drawing.Size(456, 20)
        Me.statusBar.TabIndex = 0
        '
        'menuMain
        '
        Me.menuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile, Me.menuOptions, Me.menuHelp})
        '
        'menuOptions
        '
        Me.menuOptions.Index = 1
        Me.menuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuOptionsLeftMouseButton, Me.menuOptionsRightMouseButton, Me.menuOptionsSep1, Me.menuOptionsClear})
        Me.menuOptions.Text = "&Options"
        '
        'menuOptionsRightMouseButton
        '
        Me.menuOptionsRightMouseButton.Index = 1
        Me.menuOptionsRightMouseButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuOptionsRightMouseButtonOptions, Me.menuOptionsRightMouseButtonColor})
        Me.menuOptionsRightMouseButton.Text = "&Right Mouse Button"
        '
        'menuOptionsRightMouseButtonOptions
        '
        Me.menuOptionsRightMouseButtonOptions.Index = 0
        Me.menuOptionsRightMouseButtonOptions.Text = "&Options..."
        '
        'menuOptionsClear
        '
        Me.menuOptionsClear.Index = 3
        Me.menuOptionsClear.Text = "&Clear"
        '
        'menuHelp
        '
        Me.menuHelp.Index = 2
        Me.menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelpAbout})
        Me.menuHelp.Text = "&Help"
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Index = 0
        Me.menuHelpAbout.Text = "&About..."
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 461)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.statusBar})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.menuMain
        Me.Name = "MainForm"
        Me.Text = "LEAD RubberBand Sample"
        Me.ResumeLayout(False)

    End Sub

End Class
