Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As New System.Resources.ResourceManager(GetType(MainForm))
        Me.menuImageRotate90Clockwise = New System.Windows.Forms.MenuItem()
        Me.menuColorStretchIntensity = New System.Windows.Forms.MenuItem()
        Me.menuFile = New System.Windows.Forms.MenuItem()
        Me.menuFileOpen = New System.Windows.Forms.MenuItem()
        Me.menuFileSave = New System.Windows.Forms.MenuItem()
        Me.menuFileSep1 = New System.Windows.Forms.MenuItem()
        Me.menuFileClose = New System.Windows.Forms.MenuItem()
        Me.menuFileSep2 = New System.Windows.Forms.MenuItem()
        Me.menuFileExit = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsMedian = New System.Windows.Forms.MenuItem()
        Me.menuColorGammaCorrect = New System.Windows.Forms.MenuItem()
        Me.menuImageRotate270Clockwise = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersLineSegment = New System.Windows.Forms.MenuItem()
        Me.menuViewModeStretch = New System.Windows.Forms.MenuItem()
        Me.menuColorHistoContrast = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsPosterize = New System.Windows.Forms.MenuItem()
        Me.menuColorHue = New System.Windows.Forms.MenuItem()
        Me.menuImageResample = New System.Windows.Forms.MenuItem()
        Me.menuColorIntensityDetect = New System.Windows.Forms.MenuItem()
        Me.menuImageDeskew = New System.Windows.Forms.MenuItem()
        Me.menuViewMode = New System.Windows.Forms.MenuItem()
        Me.menuViewModeNormal = New System.Windows.Forms.MenuItem()
        Me.menuViewModeFit = New System.Windows.Forms.MenuItem()
        Me.menuImageBinaryFiltersDilation = New System.Windows.Forms.MenuItem()
        Me.menuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.menuImageBinaryFilters = New System.Windows.Forms.MenuItem()
        Me.menuImageBinaryFiltersErosion = New System.Windows.Forms.MenuItem()
        Me.menuImageBinaryFiltersMax = New System.Windows.Forms.MenuItem()
        Me.menuImageBinaryFiltersMin = New System.Windows.Forms.MenuItem()
        Me.menuImageSep1 = New System.Windows.Forms.MenuItem()
        Me.menuImageSep2 = New System.Windows.Forms.MenuItem()
        Me.menuHelp = New System.Windows.Forms.MenuItem()
        Me.menuMain = New System.Windows.Forms.MainMenu()
        Me.menuView = New System.Windows.Forms.MenuItem()
        Me.menuViewZoom = New System.Windows.Forms.MenuItem()
        Me.menuViewZoomIn = New System.Windows.Forms.MenuItem()
        Me.menuViewZoomOut = New System.Windows.Forms.MenuItem()
        Me.menuViewZoomSep1 = New System.Windows.Forms.MenuItem()
        Me.menuViewZoomNormal = New System.Windows.Forms.MenuItem()
        Me.menuViewSep1 = New System.Windows.Forms.MenuItem()
        Me.menuImage = New System.Windows.Forms.MenuItem()
        Me.menuImageFlip = New System.Windows.Forms.MenuItem()
        Me.menuImageReverse = New System.Windows.Forms.MenuItem()
        Me.menuImageRotate = New System.Windows.Forms.MenuItem()
        Me.menuImageRotate180Clockwise = New System.Windows.Forms.MenuItem()
        Me.menuImageRotateAnyAngle = New System.Windows.Forms.MenuItem()
        Me.menuImageShear = New System.Windows.Forms.MenuItem()
        Me.menuImageAutoTrim = New System.Windows.Forms.MenuItem()
        Me.menuImageResize = New System.Windows.Forms.MenuItem()
        Me.menuImageBicubicResize = New System.Windows.Forms.MenuItem()
        Me.menuImageEffects = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsMosaic = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsAverage = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsSharpen = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsAddNoise = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsEmboss = New System.Windows.Forms.MenuItem()
        Me.menuImageEffectsOilify = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFilters = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersGradient = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersLaplacian = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersSobel = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersPrewitt = New System.Windows.Forms.MenuItem()
        Me.menuImageSpatialFiltersShiftAndDifference = New System.Windows.Forms.MenuItem()
        Me.menuColor = New System.Windows.Forms.MenuItem()
        Me.menuColorInvert = New System.Windows.Forms.MenuItem()
        Me.menuColorBrightness = New System.Windows.Forms.MenuItem()
        Me.menuColorContrast = New System.Windows.Forms.MenuItem()
        Me.menuColorSaturation = New System.Windows.Forms.MenuItem()
        Me.menuColorHistogramEqualize = New System.Windows.Forms.MenuItem()
        Me.menuColorSolarize = New System.Windows.Forms.MenuItem()
        Me.pictureBox = New LEAD.Windows.Forms.PictureBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'menuImageRotate90Clockwise
        '
        Me.menuImageRotate90Clockwise.Index = 0
        Me.menuImageRotate90Clockwise.Text = "&90° Clockwise"
        '
        'menuColorStretchIntensity
        '
        Me.menuColorStretchIntensity.Index = 6
        Me.menuColorStretchIntensity.Text = "St&retch Intensity"
        '
        'menuFile
        '
        Me.menuFile.Index = 0
        Me.menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFileOpen, Me.menuFileSave, Me.menuFileSep1, Me.menuFileClose, Me.menuFileSep2, Me.menuFileExit})
        Me.menuFile.Text = "&File"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Index = 0
        Me.menuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.menuFileOpen.Text = "&Open..."
        '
        'menuFileSave
        '
        Me.menuFileSave.Index = 1
        Me.menuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.menuFileSave.Text = "&Save..."
        '
        'menuFileSep1
        '
        Me.menuFileSep1.Index = 2
        Me.menuFileSep1.Text = "-"
        '
        'menuFileClose
        '
        Me.menuFileClose.Index = 3
        Me.menuFileClose.Text = "C&lose"
        '
        'menuFileSep2
        '
        Me.menuFileSep2.Index = 4
        Me.menuFileSep2.Text = "-"
        '
        'menuFileExit
        '
        Me.menuFileExit.Index = 5
        Me.menuFileExit.Text = "E&xit"
        '
        'menuImageEffectsMedian
        '
        Me.menuImageEffectsMedian.Index = 3
        Me.menuImageEffectsMedian.Text = "M&edian..."
        '
        'menuColorGammaCorrect
        '
        Me.menuColorGammaCorrect.Index = 7
        Me.menuColorGammaCorrect.Text = "&Gamma Correct..."
        '
        'menuImageRotate270Clockwise
        '
        Me.menuImageRotate270Clockwise.Index = 2
        Me.menuImageRotate270Clockwise.Text = "&270° Clockwise"
        '
        'menuImageSpatialFiltersLineSegment
        '
        Me.menuImageSpatialFiltersLineSegment.Index = 5
        Me.menuImageSpatialFiltersLineSegment.Text = "L&ine Segment..."
        '
        'menuViewModeStretch
        '
        Me.menuViewModeStretch.Index = 1
        Me.menuViewModeStretch.Text = "&Stretch"
        '
        'menuColorHistoContrast
        '
        Me.menuColorHistoContrast.Index = 9
        Me.menuColorHistoContrast.Text = "Histo-Co&ntrast..."
        '
        'menuImageEffectsPosterize
        '
        Me.menuImageEffectsPosterize.Index = 0
        Me.menuImageEffectsPosterize.Text = "&Posterize..."
        '
        'menuColorHue
        '
        Me.menuColorHue.Index = 3
        Me.menuColorHue.Text = "&Hue..."
        '
        'menuImageResample
        '
        Me.menuImageResample.Index = 8
        Me.menuImageResample.Text = "Res&ample..."
        '
        'menuColorIntensityDetect
        '
        Me.menuColorIntensityDetect.Index = 8
        Me.menuColorIntensityDetect.Text = "Intensity &Detect..."
        '
        'menuImageDeskew
        '
        Me.menuImageDeskew.Index = 4
        Me.menuImageDeskew.Text = "&Deskew"
        '
        'menuViewMode
        '
        Me.menuViewMode.Index = 2
        Me.menuViewMode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewModeNormal, Me.menuViewModeStretch, Me.menuViewModeFit})
        Me.menuViewMode.Text = "&Mode"
        '
        'menuViewModeNormal
        '
        Me.menuViewModeNormal.Index = 0
        Me.menuViewModeNormal.Text = "&Normal"
        '
        'menuViewModeFit
        '
        Me.menuViewModeFit.Index = 2
        Me.menuViewModeFit.Text = "&Fit"
        '
        'menuImageBinaryFiltersDilation
        '
        Me.menuImageBinaryFiltersDilation.Index = 1
        Me.menuImageBinaryFiltersDilation.Text = "&Dilation..."
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Index = 0
        Me.menuHelpAbout.Text = "&About..."
        '
        'menuImageBinaryFilters
        '
        Me.menuImageBinaryFilters.Index = 13
        Me.menuImageBinaryFilters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageBinaryFiltersErosion, Me.menuImageBinaryFiltersDilation, Me.menuImageBinaryFiltersMax, Me.menuImageBinaryFiltersMin})
        Me.menuImageBinaryFilters.Text = "&Binary Filters"
        '
        'menuImageBinaryFiltersErosion
        '
        Me.menuImageBinaryFiltersErosion.Index = 0
        Me.menuImageBinaryFiltersErosion.Text = "&Erosion..."
        '
        'menuImageBinaryFiltersMax
        '
        Me.menuImageBinaryFiltersMax.Index = 2
        Me.menuImageBinaryFiltersMax.Text = "&Max..."
        '
        'menuImageBinaryFiltersMin
        '
        Me.menuImageBinaryFiltersMin.Index = 3
        Me.menuImageBinaryFiltersMin.Text = "M&in..."
        '
        'menuImageSep1
        '
        Me.menuImageSep1.Index = 6
        Me.menuImageSep1.Text = "-"
        '
        'menuImageSep2
        '
        Me.menuImageSep2.Index = 10
        Me.menuImageSep2.Text = "-"
        '
        'menuHelp
        '
        Me.menuHelp.Index = 4
        Me.menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelpAbout})
        Me.menuHelp.Text = "&Help"
        '
        'menuMain
        '
        Me.menuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuFile, Me.menuView, Me.menuImage, Me.menuColor, Me.menuHelp})
        '
        'menuView
        '
        Me.menuView.Index = 1
        Me.menuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewZoom, Me.menuViewSep1, Me.menuViewMode})
        Me.menuView.Text = "&View"
        '
        'menuViewZoom
        '
        Me.menuViewZoom.Index = 0
        Me.menuViewZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuViewZoomIn, Me.menuViewZoomOut, Me.menuViewZoomSep1, Me.menuViewZoomNormal})
        Me.menuViewZoom.Text = "&Zoom"
        '
        'menuViewZoomIn
        '
        Me.menuViewZoomIn.Index = 0
        Me.menuViewZoomIn.Text = "&In"
        '
        'menuViewZoomOut
        '
        Me.menuViewZoomOut.Index = 1
        Me.menuViewZoomOut.Text = "&Out"
        '
        'menuViewZoomSep1
        '
        Me.menuViewZoomSep1.Index = 2
        Me.menuViewZoomSep1.Text = "-"
        '
        'menuViewZoomNormal
        '
        Me.menuViewZoomNormal.Index = 3
        Me.menuViewZoomNormal.Text = "&Normal"
        '
        'menuViewSep1
        '
        Me.menuViewSep1.Index = 1
        Me.menuViewSep1.Text = "-"
        '
        'menuImage
        '
        Me.menuImage.Index = 2
        Me.menuImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageFlip, Me.menuImageReverse, Me.menuImageRotate, Me.menuImageShear, Me.menuImageDeskew, Me.menuImageAutoTrim, Me.menuImageSep1, Me.menuImageResize, Me.menuImageResample, Me.menuImageBicubicResize, Me.menuImageSep2, Me.menuImageEffects, Me.menuImageSpatialFilters, Me.menuImageBinaryFilters})
        Me.menuImage.Text = "&Image"
        '
        'menuImageFlip
        '
        Me.menuImageFlip.Index = 0
        Me.menuImageFlip.Text = "&Flip"
        '
        'menuImageReverse
        '
        Me.menuImageReverse.Index = 1
        Me.menuImageReverse.Text = "&Reverse"
        '
        'menuImageRotate
        '
        Me.menuImageRotate.Index = 2
        Me.menuImageRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageRotate90Clockwise, Me.menuImageRotate180Clockwise, Me.menuImageRotate270Clockwise, Me.menuImageRotateAnyAngle})
        Me.menuImageRotate.Text = "R&otate"
        '
        'menuImageRotate180Clockwise
        '
        Me.menuImageRotate180Clockwise.Index = 1
        Me.menuImageRotate180Clockwise.Text = "&180° Clockwise"
        '
        'menuImageRotateAnyAngle
        '
        Me.menuImageRotateAnyAngle.Index = 3
        Me.menuImageRotateAnyAngle.Text = "&Any Angle..."
        '
        'menuImageShear
        '
        Me.menuImageShear.Index = 3
        Me.menuImageShear.Text = "&Shear..."
        '
        'menuImageAutoTrim
        '
        Me.menuImageAutoTrim.Index = 5
        Me.menuImageAutoTrim.Text = "Auto &Trim..."
        '
        'menuImageResize
        '
        Me.menuImageResize.Index = 7
        Me.menuImageResize.Text = "R&esize..."
        '
        'menuImageBicubicResize
        '
        Me.menuImageBicubicResize.Index = 9
        Me.menuImageBicubicResize.Text = "B&icubic Resize..."
        '
        'menuImageEffects
        '
        Me.menuImageEffects.Index = 11
        Me.menuImageEffects.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageEffectsPosterize, Me.menuImageEffectsMosaic, Me.menuImageEffectsAverage, Me.menuImageEffectsMedian, Me.menuImageEffectsSharpen, Me.menuImageEffectsAddNoise, Me.menuImageEffectsEmboss, Me.menuImageEffectsOilify})
        Me.menuImageEffects.Text = "Effe&cts"
        '
        'menuImageEffectsMosaic
        '
        Me.menuImageEffectsMosaic.Index = 1
        Me.menuImageEffectsMosaic.Text = "&Mosaic..."
        '
        'menuImageEffectsAverage
        '
        Me.menuImageEffectsAverage.Index = 2
        Me.menuImageEffectsAverage.Text = "&Average..."
        '
        'menuImageEffectsSharpen
        '
        Me.menuImageEffectsSharpen.Index = 4
        Me.menuImageEffectsSharpen.Text = "&Sharpen..."
        '
        'menuImageEffectsAddNoise
        '
        Me.menuImageEffectsAddNoise.Index = 5
        Me.menuImageEffectsAddNoise.Text = "Add &Noise..."
        '
        'menuImageEffectsEmboss
        '
        Me.menuImageEffectsEmboss.Index = 6
        Me.menuImageEffectsEmboss.Text = "Em&boss..."
        '
        'menuImageEffectsOilify
        '
        Me.menuImageEffectsOilify.Index = 7
        Me.menuImageEffectsOilify.Text = "&Oilify..."
        '
        'menuImageSpatialFilters
        '
        Me.menuImageSpatialFilters.Index = 12
        Me.menuImageSpatialFilters.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageSpatialFiltersGradient, Me.menuImageSpatialFiltersLaplacian, Me.menuImageSpatialFiltersSobel, Me.menuImageSpatialFiltersPrewitt, Me.menuImageSpatialFiltersShiftAndDifference, Me.menuImageSpatialFiltersLineSegment})
        Me.menuImageSpatialFilters.Text = "S&patial Filters"
        '
        'menuImageSpatialFiltersGradient
        '
        Me.menuImageSpatialFiltersGradient.Index = 0
        Me.menuImageSpatialFiltersGradient.Text = "&Gradient..."
        '
        'menuImageSpatialFiltersLaplacian
        '
        Me.menuImageSpatialFiltersLaplacian.Index = 1
        Me.menuImageSpatialFiltersLaplacian.Text = "&Laplacian..."
        '
        'menuImageSpatialFiltersSobel
        '
        Me.menuImageSpatialFiltersSobel.Index = 2
        Me.menuImageSpatialFiltersSobel.Text = "&Sobel..."
        '
        'menuImageSpatialFiltersPrewitt
        '
        Me.menuImageSpatialFiltersPrewitt.Index = 3
        Me.menuImageSpatialFiltersPrewitt.Text = "&Prewitt..."
        '
        'menuImageSpatialFiltersShiftAndDifference
        '
        Me.menuImageSpatialFiltersShiftAndDifference.Index = 4
        Me.menuImageSpatialFiltersShiftAndDifference.Text = "Shift and &Difference..."
        '
        'menuColor
        '
        Me.menuColor.Index = 3
        Me.menuColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuColorInvert, Me.menuColorBrightness, Me.menuColorContrast, Me.menuColorHue, Me.menuColorSaturation, Me.menuColorHistogramEqualize, Me.menuColorStretchIntensity, Me.menuColorGammaCorrect, Me.menuColorIntensityDetect, Me.menuColorHistoContrast, Me.menuColorSolarize})
        Me.menuColor.Text = "&Color"
        '
        'menuColorInvert
        '
        Me.menuColorInvert.Index = 0
        Me.menuColorInvert.Text = "&Invert"
        '
        'menuColorBrightness
        '
        Me.menuColorBrightness.Index = 1
        Me.menuColorBrightness.Text = "&Brightness..."
        '
        'menuColorContrast
        '
        Me.menuColorContrast.Index = 2
        Me.menuColorContrast.Text = "&Contrast..."
        '
        'menuColorSaturation
        '
        Me.menuColorSaturation.Index = 4
        Me.menuColorSaturation.Text = "&Saturation..."
        '
        'menuColorHistogramEqualize
        '
        Me.menuColorHistogramEqualize.Index = 5
        Me.menuColorHistogramEqualize.Text = "His&togram Equalize"
        '
        'menuColorSolarize
        '
        Me.menuColorSolarize.Index = 10
        Me.menuColorSolarize.Text = "Solari&ze..."
        '
        'pictureBox
        '
        Me.pictureBox.AutoRepaint = True
        Me.pictureBox.AutoScroll = True
        Me.pictureBox.BackErase = True
        Me.pictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pictureBox.Clip = Nothing
        Me.pictureBox.Image = Nothing
        Me.pictureBox.LeftButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.None
        Me.pictureBox.Location = New System.Drawing.Point(248, 152)
        Me.pictureBox.Name = "pictureBox"
        Me.pictureBox.RightButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.None
        Me.pictureBox.Size = New System.Drawing.Size(280, 288)
        Me.pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal
        Me.pictureBox.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.pictureBox.TabIndex = 0
        Me.pictureBox.Text = "PictureBox1"
        Me.pictureBox.Zoom = 1
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(184, 584)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.TabIndex = 1
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(520, 584)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.TabIndex = 2
        Me.buttonCancel.Text = "&Cancel"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 613)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttonCancel, Me.ProgressBar, Me.pictureBox})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.menuMain
        Me.Name = "MainForm"
        Me.Text = "MainForm"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents menuImageEffectsAddNoise As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomNormal As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorGammaCorrect As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents menuViewZoomOut As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoomIn As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuMain As System.Windows.Forms.MainMenu
    Friend WithEvents menuFile As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorStretchIntensity As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewZoom As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorIntensityDetect As System.Windows.Forms.MenuItem
    Friend WithEvents pictureBox As LEAD.Windows.Forms.PictureBox
    Friend WithEvents menuColorHistogramEqualize As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents menuViewMode As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewModeNormal As System.Windows.Forms.MenuItem
    Friend WithEvents menuView As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewModeStretch As System.Windows.Forms.MenuItem
    Friend WithEvents menuViewModeFit As System.Windows.Forms.MenuItem
    Friend WithEvents menuImage As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageFlip As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageReverse As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageRotate As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorSaturation As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageRotate90Clockwise As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageRotate180Clockwise As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileClose As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageRotate270Clockwise As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageRotateAnyAngle As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageShear As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageDeskew As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageAutoTrim As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageResize As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageResample As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBicubicResize As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffects As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsPosterize As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsMosaic As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsAverage As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsMedian As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsSharpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorHue As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsEmboss As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageEffectsOilify As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFilters As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersGradient As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersLaplacian As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersSobel As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersPrewitt As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersShiftAndDifference As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageSpatialFiltersLineSegment As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBinaryFilters As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBinaryFiltersErosion As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBinaryFiltersDilation As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBinaryFiltersMax As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageBinaryFiltersMin As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorSolarize As System.Windows.Forms.MenuItem
    Friend WithEvents menuColor As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorInvert As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorBrightness As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorContrast As System.Windows.Forms.MenuItem
    Friend WithEvents menuColorHistoContrast As System.Windows.Forms.MenuItem
End Class
