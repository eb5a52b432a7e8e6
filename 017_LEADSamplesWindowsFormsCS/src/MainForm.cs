/*
 * Holds one image in a picture box and applies image-processing operations to it from menu
 * commands, most of which first read parameters from a modal dialog. Each operation follows the
 * same path: StartImageProcessing locks the menus, blocks closing and enables Cancel. A call on
 * the shared ImageProcessing instance then returns an image that replaces the displayed one, and
 * EndImageProcessing undoes the lock. Cancelling depends on the progress callback, which pumps
 * messages so that Cancel or Escape can set a shared flag. UpdateMyMenu keeps menu visibility and
 * check marks in step with whether an image is loaded and which size mode is active.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.ComponentModel;
using System.Windows.Forms;

namespace LEAD.Samples.Windows.Forms.CS
{
	/// <summary>
	/// The form owns the only ImageProcessing instance and the only displayed image. Handlers read
	/// their input from pictureBox.Image and write the result back to it; no separate copy of the
	/// image is kept, so the picture box is the single source of the current state.
	/// </summary>
	public class MainForm : System.Windows.Forms.Form
	{
		/// <summary>
		/// InitializeComponent creates these menu and control fields and wires each one to its
		/// Click handler. The handler names follow the field names with a _Click suffix; separators
		/// have no handler.
		/// </summary>
		private System.Windows.Forms.MainMenu menuMain;
		private System.Windows.Forms.MenuItem menuFile;
		private System.Windows.Forms.MenuItem menuFileOpen;
		private System.Windows.Forms.MenuItem menuFileSave;
		private System.Windows.Forms.MenuItem menuFileSep1;
		private System.Windows.Forms.MenuItem menuFileClose;
		private System.Windows.Forms.MenuItem menuFileSep2;
		private System.Windows.Forms.MenuItem menuFileExit;
		private System.Windows.Forms.ProgressBar progressBar;
		private System.Windows.Forms.MenuItem menuView;
		private System.Windows.Forms.MenuItem menuViewZoom;
		private System.Windows.Forms.MenuItem menuViewZoomIn;
		private System.Windows.Forms.MenuItem menuViewZoomOut;
		private System.Windows.Forms.MenuItem menuViewZoomSep1;
		private System.Windows.Forms.MenuItem menuViewZoomNormal;
		private System.Windows.Forms.MenuItem menuViewSep1;
		private System.Windows.Forms.MenuItem menuViewMode;
		private System.Windows.Forms.MenuItem menuViewModeNormal;
		private System.Windows.Forms.MenuItem menuViewModeStretch;
		private System.Windows.Forms.MenuItem menuViewModeFit;
		private System.Windows.Forms.MenuItem menuHelp;
		private System.Windows.Forms.MenuItem menuHelpAbout;
		private System.Windows.Forms.MenuItem menuImage;
		private System.Windows.Forms.MenuItem menuImageFlip;
		private System.Windows.Forms.MenuItem menuImageReverse;
		private System.Windows.Forms.MenuItem menuColor;
		private System.Windows.Forms.MenuItem menuImageRotate;
		private System.Windows.Forms.MenuItem menuImageRotate90Clockwise;
		private System.Windows.Forms.MenuItem menuImageRotate180Clockwise;
		private System.Windows.Forms.MenuItem menuImageRotate270Clockwise;
		private System.Windows.Forms.MenuItem menuImageRotateAnyAngle;
		private System.Windows.Forms.MenuItem menuImageShear;
		private System.Windows.Forms.MenuItem menuImageAutoTrim;
		private System.Windows.Forms.MenuItem menuImageDeskew;
		private System.Windows.Forms.MenuItem menuImageSep1;
		private System.Windows.Forms.MenuItem menuImageResize;
		private System.Windows.Forms.MenuItem menuImageResample;
		private System.Windows.Forms.MenuItem menuImageBicubicResize;
		private System.Windows.Forms.MenuItem menuImageSep2;
		private System.Windows.Forms.MenuItem menuImageEffects;
		private System.Windows.Forms.MenuItem menuImageSpatialFilters;
		private System.Windows.Forms.MenuItem menuImageBinaryFilters;
		private System.Windows.Forms.MenuItem menuImageEffectsPosterize;
		private System.Windows.Forms.MenuItem menuImageEffectsMosaic;
		private System.Windows.Forms.MenuItem menuImageEffectsAverage;
		private System.Windows.Forms.MenuItem menuImageEffectsMedian;
		private System.Windows.Forms.MenuItem menuImageEffectsSharpen;
		private System.Windows.Forms.MenuItem menuImageEffectsAddNoise;
		private System.Windows.Forms.MenuItem menuImageEffectsEmboss;
		private System.Windows.Forms.MenuItem menuImageEffectsOilify;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersGradient;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersLaplacian;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersSobel;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersPrewitt;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersShiftAndDifference;
		private System.Windows.Forms.MenuItem menuImageSpatialFiltersLineSegment;
		private System.Windows.Forms.MenuItem menuImageBinaryFilterErosion;
		private System.Windows.Forms.MenuItem menuImageBinaryFilterDilation;
		private System.Windows.Forms.MenuItem menuImageBinaryFilterMax;
		private System.Windows.Forms.MenuItem menuImageBinaryFilterMin;
		private System.Windows.Forms.MenuItem menuColorInvert;
		private System.Windows.Forms.MenuItem menuColorBrightness;
		private System.Windows.Forms.MenuItem menuColorContrast;
		private System.Windows.Forms.MenuItem menuColorHue;
		private System.Windows.Forms.MenuItem menuColorSaturation;
		private System.Windows.Forms.MenuItem menuColorHistogramEqualize;
		private System.Windows.Forms.MenuItem menuColorStretchIntensity;
		private System.Windows.Forms.MenuItem menuColorGammaCorrect;
		private System.Windows.Forms.MenuItem menuColorIntensityDetect;
		private System.Windows.Forms.MenuItem menuColorHistoContrast;
		private System.Windows.Forms.MenuItem menuColorSolarize;
		private System.Windows.Forms.Button buttonCancel;
		/// <summary>
		/// Holds the current image. A null Image is the "no image" state that UpdateMyMenu tests,
		/// and every processing handler takes its input from this property and stores its result
		/// back into it.
		/// </summary>
		private LEAD.Windows.Forms.PictureBox pictureBox;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Base window title. An opened file's path is put in front of it, Close puts it back
		/// alone, and it is also the caption of every warning box.
		/// </summary>
		private string m_title = "LEAD ImageProcessing Sample";
		/// <summary>
		/// One instance serves every operation, so the progress handler subscribed in the
		/// constructor applies to all of them, and the cancel flag below is shared across runs.
		/// </summary>
		private LEAD.Drawing.Imaging.ImageProcess.ImageProcessing m_imageProcessing = new LEAD.Drawing.Imaging.ImageProcess.ImageProcessing();
		/// <summary>
		/// Starts true. The progress handler clears it when a run begins (bar at 0 or 1). The
		/// Cancel button and the Escape handlers set it again to ask the running operation to stop
		/// at its next progress callback.
		/// </summary>
		private bool m_cancelProgress = true;
		/// <summary>
		/// One-based index into the save dialog's filter list, kept between saves so the last
		/// chosen format is preselected. The initial 1 is the Bitmap entry.
		/// </summary>
		private int  m_filterIndex = 1;
		/// <summary>
		/// False only between StartImageProcessing and EndImageProcessing. MainForm_Closing refuses
		/// to close the window while it is false.
		/// </summary>
		bool m_canClose = true;

		public MainForm()
		{
			// The controls must exist before the title, border style, event subscription and menu
			// state below can be set.
			InitializeComponent();

			this.Text = m_title;
			// Replaces the None border style that InitializeComponent assigns.
			pictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;

			// Subscribed once for the life of the form. This handler is the only place where
			// progress is shown and where a cancel request reaches the library.
			m_imageProcessing.OnProgress += new LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Progress(OnImageProcessingProgress);

			// no image to process, disable the cancel button
			buttonCancel.Enabled = false;

			// update the menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only the designer's component container is released on the disposing path; the base
			// class then releases the window itself.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(MainForm));
			this.menuView = new System.Windows.Forms.MenuItem();
			this.menuViewZoom = new System.Windows.Forms.MenuItem();
			this.menuViewZoomIn = new System.Windows.Forms.MenuItem();
			this.menuViewZoomOut = new System.Windows.Forms.MenuItem();
			this.menuViewZoomSep1 = new System.Windows.Forms.MenuItem();
			this.menuViewZoomNormal = new System.Windows.Forms.MenuItem();
			this.menuViewSep1 = new System.Windows.Forms.MenuItem();
			this.menuViewMode = new System.Windows.Forms.MenuItem();
			this.menuViewModeNormal = new System.Windows.Forms.MenuItem();
			this.menuViewModeStretch = new System.Windows.Forms.MenuItem();
			this.menuViewModeFit = new System.Windows.Forms.MenuItem();
			this.menuImageBicubicResize = new System.Windows.Forms.MenuItem();
			this.menuFileExit = new System.Windows.Forms.MenuItem();
			this.menuImageShear = new System.Windows.Forms.MenuItem();
			this.menuImageSep1 = new System.Windows.Forms.MenuItem();
			this.menuFileSep1 = new System.Windows.Forms.MenuItem();
			this.menuColorStretchIntensity = new System.Windows.Forms.MenuItem();
			this.menuFileSep2 = new System.Windows.Forms.MenuItem();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.menuHelpAbout = new System.Windows.Forms.MenuItem();
			this.menuColorIntensityDetect = new System.Windows.Forms.MenuItem();
			this.menuImageRotate90Clockwise = new System.Windows.Forms.MenuItem();
			this.menuImageRotateAnyAngle = new System.Windows.Forms.MenuItem();
			this.menuFileSave = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersSobel = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersGradient = new System.Windows.Forms.MenuItem();
			this.menuColorGammaCorrect = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsOilify = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsAddNoise = new System.Windows.Forms.MenuItem();
			this.menuImageRotate270Clockwise = new System.Windows.Forms.MenuItem();
			this.menuColorHue = new System.Windows.Forms.MenuItem();
			this.menuHelp = new System.Windows.Forms.MenuItem();
			this.menuImageBinaryFilterErosion = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersShiftAndDifference = new System.Windows.Forms.MenuItem();
			this.menuImageBinaryFilters = new System.Windows.Forms.MenuItem();
			this.menuImageBinaryFilterDilation = new System.Windows.Forms.MenuItem();
			this.menuImageBinaryFilterMax = new System.Windows.Forms.MenuItem();
			this.menuImageBinaryFilterMin = new System.Windows.Forms.MenuItem();
			this.menuFileClose = new System.Windows.Forms.MenuItem();
			this.menuMain = new System.Windows.Forms.MainMenu();
			this.menuFile = new System.Windows.Forms.MenuItem();
			this.menuFileOpen = new System.Windows.Forms.MenuItem();
			this.menuImage = new System.Windows.Forms.MenuItem();
			this.menuImageFlip = new System.Windows.Forms.MenuItem();
			this.menuImageReverse = new System.Windows.Forms.MenuItem();
			this.menuImageRotate = new System.Windows.Forms.MenuItem();
			this.menuImageRotate180Clockwise = new System.Windows.Forms.MenuItem();
			this.menuImageDeskew = new System.Windows.Forms.MenuItem();
			this.menuImageAutoTrim = new System.Windows.Forms.MenuItem();
			this.menuImageResize = new System.Windows.Forms.MenuItem();
			this.menuImageResample = new System.Windows.Forms.MenuItem();
			this.menuImageSep2 = new System.Windows.Forms.MenuItem();
			this.menuImageEffects = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsPosterize = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsMosaic = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsAverage = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsMedian = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsSharpen = new System.Windows.Forms.MenuItem();
			this.menuImageEffectsEmboss = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFilters = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersLaplacian = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersPrewitt = new System.Windows.Forms.MenuItem();
			this.menuImageSpatialFiltersLineSegment = new System.Windows.Forms.MenuItem();
			this.menuColor = new System.Windows.Forms.MenuItem();
			this.menuColorInvert = new System.Windows.Forms.MenuItem();
			this.menuColorBrightness = new System.Windows.Forms.MenuItem();
			this.menuColorContrast = new System.Windows.Forms.MenuItem();
			this.menuColorSaturation = new System.Windows.Forms.MenuItem();
			this.menuColorHistogramEqualize = new System.Windows.Forms.MenuItem();
			this.menuColorHistoContrast = new System.Windows.Forms.MenuItem();
			this.menuColorSolarize = new System.Windows.Forms.MenuItem();
			this.progressBar = new System.Windows.Forms.ProgressBar();
			this.pictureBox = new LEAD.Windows.Forms.PictureBox();
			this.SuspendLayout();
			// 
			// menuView
			// 
			this.menuView.Index = 1;
			this.menuView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuViewZoom,
																					 this.menuViewSep1,
																					 this.menuViewMode});
			this.menuView.Text = "&View";
			// 
			// menuViewZoom
			// 
			this.menuViewZoom.Index = 0;
			this.menuViewZoom.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuViewZoomIn,
																						  this.menuViewZoomOut,
																						  this.menuViewZoomSep1,
																						  this.menuViewZoomNormal});
			this.menuViewZoom.Text = "&Zoom";
			// 
			// menuViewZoomIn
			// 
			this.menuViewZoomIn.Index = 0;
			this.menuViewZoomIn.Text = "&In";
			this.menuViewZoomIn.Click += new System.EventHandler(this.menuViewZoomIn_Click);
			// 
			// menuViewZoomOut
			// 
			this.menuViewZoomOut.Index = 1;
			this.menuViewZoomOut.Text = "&Out";
			this.menuViewZoomOut.Click += new System.EventHandler(this.menuViewZoomOut_Click);
			// 
			// menuViewZoomSep1
			// 
			this.menuViewZoomSep1.Index = 2;
			this.menuViewZoomSep1.Text = "-";
			// 
			// menuViewZoomNormal
			// 
			this.menuViewZoomNormal.Index = 3;
			this.menuViewZoomNormal.Text = "&Normal";
			this.menuViewZoomNormal.Click += new System.EventHandler(this.menuViewZoomNormal_Click);
			// 
			// menuViewSep1
			// 
			this.menuViewSep1.Index = 1;
			this.menuViewSep1.Text = "-";
			// 
			// menuViewMode
			// 
			this.menuViewMode.Index = 2;
			this.menuViewMode.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuViewModeNormal,
																						 this.menuViewModeStretch,
																						 this.menuViewModeFit});
			this.menuViewMode.Text = "&Mode";
			// 
			// menuViewModeNormal
			// 
			this.menuViewModeNormal.Index = 0;
			this.menuViewModeNormal.Text = "&Normal";
			this.menuViewModeNormal.Click += new System.EventHandler(this.menuViewModeNormal_Click);
			// 
			// menuViewModeStretch
			// 
			this.menuViewModeStretch.Index = 1;
			this.menuViewModeStretch.Text = "&Stretch";
			this.menuViewModeStretch.Click += new System.EventHandler(this.menuViewModeStretch_Click);
			// 
			// menuViewModeFit
			// 
			this.menuViewModeFit.Index = 2;
			this.menuViewModeFit.Text = "&Fit";
			this.menuViewModeFit.Click += new System.EventHandler(this.menuViewModeFit_Click);
			// 
			// menuImageBicubicResize
			// 
			this.menuImageBicubicResize.Index = 9;
			this.menuImageBicubicResize.Text = "B&icubic Resize...";
			this.menuImageBicubicResize.Click += new System.EventHandler(this.menuImageBicubicResize_Click);
			// 
			// menuFileExit
			// 
			this.menuFileExit.Index = 5;
			this.menuFileExit.Text = "E&xit";
			this.menuFileExit.Click += new System.EventHandler(this.menuFileExit_Click);
			// 
			// menuImageShear
			// 
			this.menuImageShear.Index = 3;
			this.menuImageShear.Text = "&Shear...";
			this.menuImageShear.Click += new System.EventHandler(this.menuImageShear_Click);
			// 
			// menuImageSep1
			// 
			this.menuImageSep1.Index = 6;
			this.menuImageSep1.Text = "-";
			// 
			// menuFileSep1
			// 
			this.menuFileSep1.Index = 2;
			this.menuFileSep1.Text = "-";
			// 
			// menuColorStretchIntensity
			// 
			this.menuColorStretchIntensity.Index = 6;
			this.menuColorStretchIntensity.Text = "St&retch Intensity";
			this.menuColorStretchIntensity.Click += new System.EventHandler(this.menuColorStretchIntensity_Click);
			// 
			// menuFileSep2
			// 
			this.menuFileSep2.Index = 4;
			this.menuFileSep2.Text = "-";
			// 
			// buttonCancel
			// 
			this.buttonCancel.Location = new System.Drawing.Point(536, 560);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.TabIndex = 2;
			this.buttonCancel.Text = "&Cancel";
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
			// 
			// menuHelpAbout
			// 
			this.menuHelpAbout.Index = 0;
			this.menuHelpAbout.Text = "&About...";
			this.menuHelpAbout.Click += new System.EventHandler(this.menuHelpAbout_Click);
			// 
			// menuColorIntensityDetect
			// 
			this.menuColorIntensityDetect.Index = 8;
			this.menuColorIntensityDetect.Text = "Intensity &Detect...";
			this.menuColorIntensityDetect.Click += new System.EventHandler(this.menuColorIntensityDetect_Click);
			// 
			// menuImageRotate90Clockwise
			// 
			this.menuImageRotate90Clockwise.Index = 0;
			this.menuImageRotate90Clockwise.Text = "&90° Clockwise";
			this.menuImageRotate90Clockwise.Click += new System.EventHandler(this.menuImageRotate90Clockwise_Click);
			// 
			// menuImageRotateAnyAngle
			// 
			this.menuImageRotateAnyAngle.Index = 3;
			this.menuImageRotateAnyAngle.Text = "&Any Angle...";
			this.menuImageRotateAnyAngle.Click += new System.EventHandler(this.menuImageRotateAnyAngle_Click);
			// 
			// menuFileSave
			// 
			this.menuFileSave.Index = 1;
			this.menuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS;
			this.menuFileSave.Text = "&Save...";
			this.menuFileSave.Click += new System.EventHandler(this.menuFileSave_Click);
			// 
			// menuImageSpatialFiltersSobel
			// 
			this.menuImageSpatialFiltersSobel.Index = 2;
			this.menuImageSpatialFiltersSobel.Text = "&Sobel...";
			this.menuImageSpatialFiltersSobel.Click += new System.EventHandler(this.menuImageSpatialFiltersSobel_Click);
			// 
			// menuImageSpatialFiltersGradient
			// 
			this.menuImageSpatialFiltersGradient.Index = 0;
			this.menuImageSpatialFiltersGradient.Text = "&Gradient...";
			this.menuImageSpatialFiltersGradient.Click += new System.EventHandler(this.menuImageSpatialFiltersGradient_Click);
			// 
			// menuColorGammaCorrect
			// 
			this.menuColorGammaCorrect.Index = 7;
			this.menuColorGammaCorrect.Text = "&Gamma Correct...";
			this.menuColorGammaCorrect.Click += new System.EventHandler(this.menuColorGammaCorrect_Click);
			// 
			// menuImageEffectsOilify
			// 
			this.menuImageEffectsOilify.Index = 7;
			this.menuImageEffectsOilify.Text = "&Oilify...";
			this.menuImageEffectsOilify.Click += new System.EventHandler(this.menuImageEffectsOilify_Click);
			// 
			// menuImageEffectsAddNoise
			// 
			this.menuImageEffectsAddNoise.Index = 5;
			this.menuImageEffectsAddNoise.Text = "Add &Noise...";
			this.menuImageEffectsAddNoise.Click += new System.EventHandler(this.menuImageEffectsAddNoise_Click);
			// 
			// menuImageRotate270Clockwise
			// 
			this.menuImageRotate270Clockwise.Index = 2;
			this.menuImageRotate270Clockwise.Text = "&270° Clockwise";
			this.menuImageRotate270Clockwise.Click += new System.EventHandler(this.menuImageRotate270Clockwise_Click);
			// 
			// menuColorHue
			// 
			this.menuColorHue.Index = 3;
			this.menuColorHue.Text = "&Hue...";
			this.menuColorHue.Click += new System.EventHandler(this.menuColorHue_Click);
			// 
			// menuHelp
			// 
			this.menuHelp.Index = 4;
			this.menuHelp.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuHelpAbout});
			this.menuHelp.Text = "&Help";
			// 
			// menuImageBinaryFilterErosion
			// 
			this.menuImageBinaryFilterErosion.Index = 0;
			this.menuImageBinaryFilterErosion.Text = "&Erosion...";
			this.menuImageBinaryFilterErosion.Click += new System.EventHandler(this.menuImageBinaryFilterErosion_Click);
			// 
			// menuImageSpatialFiltersShiftAndDifference
			// 
			this.menuImageSpatialFiltersShiftAndDifference.Index = 4;
			this.menuImageSpatialFiltersShiftAndDifference.Text = "Shift and &Difference...";
			this.menuImageSpatialFiltersShiftAndDifference.Click += new System.EventHandler(this.menuImageSpatialFiltersShiftAndDifference_Click);
			// 
			// menuImageBinaryFilters
			// 
			this.menuImageBinaryFilters.Index = 13;
			this.menuImageBinaryFilters.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuImageBinaryFilterErosion,
																							this.menuImageBinaryFilterDilation,
																							this.menuImageBinaryFilterMax,
																							this.menuImageBinaryFilterMin});
			this.menuImageBinaryFilters.Text = "&Binary Filters";
			// 
			// menuImageBinaryFilterDilation
			// 
			this.menuImageBinaryFilterDilation.Index = 1;
			this.menuImageBinaryFilterDilation.Text = "&Dilation...";
			this.menuImageBinaryFilterDilation.Click += new System.EventHandler(this.menuImageBinaryFilterDilation_Click);
			// 
			// menuImageBinaryFilterMax
			// 
			this.menuImageBinaryFilterMax.Index = 2;
			this.menuImageBinaryFilterMax.Text = "&Max...";
			this.menuImageBinaryFilterMax.Click += new System.EventHandler(this.menuImageBinaryFilterMax_Click);
			// 
			// menuImageBinaryFilterMin
			// 
			this.menuImageBinaryFilterMin.Index = 3;
			this.menuImageBinaryFilterMin.Text = "M&in...";
			this.menuImageBinaryFilterMin.Click += new System.EventHandler(this.menuImageBinaryFilterMin_Click);
			// 
			// menuFileClose
			// 
			this.menuFileClose.Index = 3;
			this.menuFileClose.Text = "C&lose";
			this.menuFileClose.Click += new System.EventHandler(this.menuFileClose_Click);
			// 
			// menuMain
			// 
			this.menuMain.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuFile,
																					  this.menuView,
																					  this.menuImage,
																					  this.menuColor,
																					  this.menuHelp});
			// 
			// menuFile
			// 
			this.menuFile.Index = 0;
			this.menuFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuFileOpen,
																					  this.menuFileSave,
																					  this.menuFileSep1,
																					  this.menuFileClose,
																					  this.menuFileSep2,
																					  this.menuFileExit});
			this.menuFile.Text = "&File";
			// 
			// menuFileOpen
			// 
			this.menuFileOpen.Index = 0;
			this.menuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO;
			this.menuFileOpen.Text = "&Open...";
			this.menuFileOpen.Click += new System.EventHandler(this.menuFileOpen_Click);
			// 
			// menuImage
			// 
			this.menuImage.Index = 2;
			this.menuImage.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuImageFlip,
																					   this.menuImageReverse,
																					   this.menuImageRotate,
																					   this.menuImageShear,
																					   this.menuImageDeskew,
																					   this.menuImageAutoTrim,
																					   this.menuImageSep1,
																					   this.menuImageResize,
																					   this.menuImageResample,
																					   this.menuImageBicubicResize,
																					   this.menuImageSep2,
																					   this.menuImageEffects,
																					   this.menuImageSpatialFilters,
																					   this.menuImageBinaryFilters});
			this.menuImage.Text = "&Image";
			// 
			// menuImageFlip
			// 
			this.menuImageFlip.Index = 0;
			this.menuImageFlip.Text = "&Flip";
			this.menuImageFlip.Click += new System.EventHandler(this.menuImageFlip_Click);
			// 
			// menuImageReverse
			// 
			this.menuImageReverse.Index = 1;
			this.menuImageReverse.Text = "&Reverse";
			this.menuImageReverse.Click += new System.EventHandler(this.menuImageReverse_Click);
			// 
			// menuImageRotate
			// 
			this.menuImageRotate.Index = 2;
			this.menuImageRotate.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuImageRotate90Clockwise,
																						  this.menuImageRotate180Clockwise,
																						  this.menuImageRotate270Clockwise,
																						  this.menuImageRotateAnyAngle});
			this.menuImageRotate.Text = "R&oate";
			// 
			// menuImageRotate180Clockwise
			// 
			this.menuImageRotate180Clockwise.Index = 1;
			this.menuImageRotate180Clockwise.Text = "&180° Clockwise";
			this.menuImageRotate180Clockwise.Click += new System.EventHandler(this.menuImageRotate180Clockwise_Click);
			// 
			// menuImageDeskew
			// 
			this.menuImageDeskew.Index = 4;
			this.menuImageDeskew.Text = "&Deskew";
			this.menuImageDeskew.Click += new System.EventHandler(this.menuImageDeskew_Click);
			// 
			// menuImageAutoTrim
			// 
			this.menuImageAutoTrim.Index = 5;
			this.menuImageAutoTrim.Text = "Auto &Trim...";
			this.menuImageAutoTrim.Click += new System.EventHandler(this.menuImageAutoTrim_Click);
			// 
			// menuImageResize
			// 
			this.menuImageResize.Index = 7;
			this.menuImageResize.Text = "R&esize...";
			this.menuImageResize.Click += new System.EventHandler(this.menuImageResize_Click);
			// 
			// menuImageResample
			// 
			this.menuImageResample.Index = 8;
			this.menuImageResample.Text = "Res&ample...";
			this.menuImageResample.Click += new System.EventHandler(this.menuImageResample_Click);
			// 
			// menuImageSep2
			// 
			this.menuImageSep2.Index = 10;
			this.menuImageSep2.Text = "-";
			// 
			// menuImageEffects
			// 
			this.menuImageEffects.Index = 11;
			this.menuImageEffects.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuImageEffectsPosterize,
																						  this.menuImageEffectsMosaic,
																						  this.menuImageEffectsAverage,
																						  this.menuImageEffectsMedian,
																						  this.menuImageEffectsSharpen,
																						  this.menuImageEffectsAddNoise,
																						  this.menuImageEffectsEmboss,
																						  this.menuImageEffectsOilify});
			this.menuImageEffects.Text = "Effe&cts";
			// 
			// menuImageEffectsPosterize
			// 
			this.menuImageEffectsPosterize.Index = 0;
			this.menuImageEffectsPosterize.Text = "&Posterize...";
			this.menuImageEffectsPosterize.Click += new System.EventHandler(this.menuImageEffectsPosterize_Click);
			// 
			// menuImageEffectsMosaic
			// 
			this.menuImageEffectsMosaic.Index = 1;
			this.menuImageEffectsMosaic.Text = "&Mosasic...";
			this.menuImageEffectsMosaic.Click += new System.EventHandler(this.menuImageEffectsMosaic_Click);
			// 
			// menuImageEffectsAverage
			// 
			this.menuImageEffectsAverage.Index = 2;
			this.menuImageEffectsAverage.Text = "&Average...";
			this.menuImageEffectsAverage.Click += new System.EventHandler(this.menuImageEffectsAverage_Click);
			// 
			// menuImageEffectsMedian
			// 
			this.menuImageEffectsMedian.Index = 3;
			this.menuImageEffectsMedian.Text = "M&edian...";
			this.menuImageEffectsMedian.Click += new System.EventHandler(this.menuImageEffectsMedian_Click);
			// 
			// menuImageEffectsSharpen
			// 
			this.menuImageEffectsSharpen.Index = 4;
			this.menuImageEffectsSharpen.Text = "&Sharpen...";
			this.menuImageEffectsSharpen.Click += new System.EventHandler(this.menuImageEffectsSharpen_Click);
			// 
			// menuImageEffectsEmboss
			// 
			this.menuImageEffectsEmboss.Index = 6;
			this.menuImageEffectsEmboss.Text = "Em&boss...";
			this.menuImageEffectsEmboss.Click += new System.EventHandler(this.menuImageEffectsEmboss_Click);
			// 
			// menuImageSpatialFilters
			// 
			this.menuImageSpatialFilters.Index = 12;
			this.menuImageSpatialFilters.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuImageSpatialFiltersGradient,
																							 this.menuImageSpatialFiltersLaplacian,
																							 this.menuImageSpatialFiltersSobel,
																							 this.menuImageSpatialFiltersPrewitt,
																							 this.menuImageSpatialFiltersShiftAndDifference,
																							 this.menuImageSpatialFiltersLineSegment});
			this.menuImageSpatialFilters.Text = "S&patial Filters";
			// 
			// menuImageSpatialFiltersLaplacian
			// 
			this.menuImageSpatialFiltersLaplacian.Index = 1;
			this.menuImageSpatialFiltersLaplacian.Text = "&Laplacian...";
			this.menuImageSpatialFiltersLaplacian.Click += new System.EventHandler(this.menuImageSpatialFiltersLaplacian_Click);
			// 
			// menuImageSpatialFiltersPrewitt
			// 
			this.menuImageSpatialFiltersPrewitt.Index = 3;
			this.menuImageSpatialFiltersPrewitt.Text = "&Prewitt...";
			this.menuImageSpatialFiltersPrewitt.Click += new System.EventHandler(this.menuImageSpatialFiltersPrewitt_Click);
			// 
			// menuImageSpatialFiltersLineSegment
			// 
			this.menuImageSpatialFiltersLineSegment.Index = 5;
			this.menuImageSpatialFiltersLineSegment.Text = "L&ine Segment...";
			this.menuImageSpatialFiltersLineSegment.Click += new System.EventHandler(this.menuImageSpatialFiltersLineSegment_Click);
			// 
			// menuColor
			// 
			this.menuColor.Index = 3;
			this.menuColor.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {					this.menuColorInvert,
																					   this.menuColorBrightness,
																					   this.menuColorContrast,
																					   this.menuColorHue,
																					   this.menuColorSaturation,
																					   this.menuColorHistogramEqualize,
																					   this.menuColorStretchIntensity,
																					   this.menuColorGammaCorrect,
																					   this.menuColorIntensityDetect,
																					   this.menuColorHistoContrast,
																					   this.menuColorSolarize});
			this.menuColor.Text = "&Color";
			// 
			// menuColorInvert
			// 
			this.menuColorInvert.Index = 0;
			this.menuColorInvert.Text = "&Invert";
			this.menuColorInvert.Click += new System.EventHandler(this.menuColorInvert_Click);
			// 
			// menuColorBrightness
			// 
			this.menuColorBrightness.Index = 1;
			this.menuColorBrightness.Text = "&Brightness...";
			this.menuColorBrightness.Click += new System.EventHandler(this.menuColorBrightness_Click);
			// 
			// menuColorContrast
			// 
			this.menuColorContrast.Index = 2;
			this.menuColorContrast.Text = "&Contrast...";
			this.menuColorContrast.Click += new System.EventHandler(this.menuColorContrast_Click);
			// 
			// menuColorSaturation
			// 
			this.menuColorSaturation.Index = 4;
			this.menuColorSaturation.Text = "&Saturation...";
			this.menuColorSaturation.Click += new System.EventHandler(this.menuColorSaturation_Click);
			// 
			// menuColorHistogramEqualize
			// 
			this.menuColorHistogramEqualize.Index = 5;
			this.menuColorHistogramEqualize.Text = "His&togram Equalize";
			this.menuColorHistogramEqualize.Click += new System.EventHandler(this.menuColorHistogramEqualize_Click);
			// 
			// menuColorHistoContrast
			// 
			this.menuColorHistoContrast.Index = 9;
			this.menuColorHistoContrast.Text = "Histo-Co&ntrast...";
			this.menuColorHistoContrast.Click += new System.EventHandler(this.menuColorHistoContrast_Click);
			// 
			// menuColorSolarize
			// 
			this.menuColorSolarize.Index = 10;
			this.menuColorSolarize.Text = "Solari&ze...";
			this.menuColorSolarize.Click += new System.EventHandler(this.menuColorSolarize_Click);
			// 
			// progressBar
			// 
			this.progressBar.Location = new System.Drawing.Point(-16, 560);
			this.progressBar.Name = "progressBar";
			this.progressBar.Size = new System.Drawing.Size(544, 23);
			this.progressBar.TabIndex = 1;
			// 
			// pictureBox
			// 
			this.pictureBox.AutoRepaint = true;
			this.pictureBox.AutoScroll = true;
			this.pictureBox.BackErase = true;
			this.pictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.pictureBox.Clip = null;
			this.pictureBox.Image = null;
			this.pictureBox.LeftButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.None;
			this.pictureBox.Location = new System.Drawing.Point(192, 144);
			this.pictureBox.Name = "pictureBox";
			this.pictureBox.RightButtonInteractiveMode = LEAD.Windows.Forms.PictureBox.InteractiveMode.None;
			this.pictureBox.Size = new System.Drawing.Size(328, 312);
			this.pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal;
			this.pictureBox.SourceRectangle = new System.Drawing.Rectangle(0, 0, 0, 0);
			this.pictureBox.TabIndex = 3;
			this.pictureBox.Text = "pictureBox";
			this.pictureBox.Zoom = 1;
			// 
			// MainForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(616, 597);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {		this.pictureBox,
																		   this.buttonCancel,
																		   this.progressBar});
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Menu = this.menuMain;
			this.Name = "MainForm";
			this.Text = "MainForm";
			this.Resize += new System.EventHandler(this.MainForm_Resize);
			this.Load += new System.EventHandler(this.MainForm_Resize);
			this.Closing += new CancelEventHandler(this.MainForm_Closing);
			this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.MainForm_KeyPress);
			this.pictureBox.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.pictureBox_KeyPress);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Runs the message loop until the main form closes. The [STAThread] attribute on Main
			// puts the thread in the single-threaded apartment that Windows Forms and its common
			// dialogs expect.
			Application.Run(new MainForm());
		}

		/// <summary>
		/// The library calls this while an operation runs. DoEvents pumps pending messages, so a
		/// click on Cancel or an Escape key press can run its handler and set m_cancelProgress
		/// while the operation is still inside its call. StartImageProcessing has disabled the
		/// menus, so commands picked during this pumping cannot start a second operation.
		/// </summary>
		private void OnImageProcessingProgress(object sender, LEAD.Drawing.Imaging.ImageProcess.ProgressEventArgs e)
		{
			// do events
			Application.DoEvents ();

			// reset progress
			if (progressBar.Value <= 1)
			{
				// A bar reading of 0 or 1 marks the start of a run, because the bar is set back to
				// 0 when a run reaches 100 or is cancelled. Clearing the flag here stops the
				// initial true, or a request left over from the last run, from cancelling the new
				// one. A request made while the bar still reads 0 or 1 is also cleared by this
				// step.
				m_cancelProgress = false;
			}

			// set progress bar
			progressBar.Value = e.Percentage;
			// Reaching 100 puts the bar back to 0, and that re-arms the reset above for the next
			// run. For example, percentages 40, 80, 100 leave the bar at 0.
			if (progressBar.Value >= 100)
			{
				progressBar.Value = 0;
			}

			// canceled ?
			if (m_cancelProgress)
			{
				// Setting Canceled on the event args passes the request back to the library. The
				// bar is cleared so the next run starts from 0 and clears the flag again.
				e.Canceled = true;
				progressBar.Value = 0;
			}
		}

		/// <summary>
		/// Called after every change of image, zoom or size mode. Save, Close, Zoom and the Image
		/// and Color menus are hidden when no image is loaded. The Image-menu handlers that read
		/// pictureBox.Image.Width to seed their dialogs rely on this.
		/// </summary>
		private void UpdateMyMenu()
		{
			// no image or no operation, dim my menu
			bool enable = !(pictureBox.Image == null);
			// Save and Close are hidden together with the separator that follows Close, so the
			// File menu keeps only Open, a separator and Exit when no image is loaded.
			menuFileSave.Visible = enable;
			menuFileClose.Visible = enable;
			menuFileSep2.Visible = enable;
			menuViewZoom.Visible = enable;
			// Each mode item is checked only when SizeMode equals its own mode, so the three items
			// behave like a radio group after every update.
			menuViewModeNormal.Checked = pictureBox.SizeMode == LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal;
			menuViewModeStretch.Checked = pictureBox.SizeMode == LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage;
			menuViewModeFit.Checked = pictureBox.SizeMode == LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage;
			// Zoom stays disabled in Stretch and Fit modes; only Normal mode enables it.
			menuViewZoom.Enabled = pictureBox.SizeMode == LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal;
			menuImage.Visible = enable;
			menuColor.Visible = enable;
		}

		/// <summary>
		/// Also wired to Load, so the layout is applied once before the form first shows. The
		/// Cancel button takes the bottom-right corner, the progress bar fills the rest of that
		/// bottom strip at the button's height, and the picture box fills everything above. With a
		/// 616x597 client area and a 75x23 button, the button sits at (541,574), the bar at (0,574)
		/// sized 541x23, and the picture box is 616x574.
		/// </summary>
		private void MainForm_Resize(object sender, System.EventArgs e)
		{
			buttonCancel.Location = new Point (ClientRectangle.Width-buttonCancel.Width, ClientRectangle.Height - buttonCancel.Height);
			progressBar.Bounds = new Rectangle (0, ClientRectangle.Height - progressBar.Height, ClientRectangle.Width - buttonCancel.Width, buttonCancel.Height);
			pictureBox.Bounds = new Rectangle (0, 0, ClientRectangle.Width, ClientRectangle.Height - buttonCancel.Height);
		}

		private void MainForm_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// KeyPress reports characters, so Escape is compared as the character cast from
			// Keys.Escape. Only the flag is set; the running operation sees it at its next
			// progress callback.
			if (e.KeyChar==(char)(Keys.Escape))
			{
				m_cancelProgress = true;
			}
		}

		private void pictureBox_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Same check as the form's handler. The picture box has its own handler because a key
			// press goes to the control that has the focus.
			if (e.KeyChar==(char)(Keys.Escape))
			{
				m_cancelProgress = true;
			}
		}

		private void MainForm_Closing(object sender, CancelEventArgs e)
		{
			// Closing requests that arrive through DoEvents during an operation are refused here.
			// The form can close again once EndImageProcessing sets m_canClose back to true.
			e.Cancel = !m_canClose;
		}

		private void buttonCancel_Click(object sender, System.EventArgs e)
		{
			// Only sets the flag. The button can be clicked during an operation because DoEvents
			// in the progress handler processes the click, and EndImageProcessing disables it
			// again afterwards.
			m_cancelProgress = true;
		}

		/// <summary>
		/// Call this before the library call and pair it with EndImageProcessing. The handlers put
		/// EndImageProcessing after the try/catch, so it runs whether the call succeeds, returns
		/// null or throws.
		/// </summary>
		private void StartImageProcessing()
		{
			// we cannot close the app while image processing
			m_canClose = false;

			// dim image menu
			menuFile.Enabled = false;
			// The four top-level menus are disabled rather than hidden. Their items stay visible
			// during processing, but they cannot be picked from messages pumped by the progress
			// handler.
			menuView.Enabled = false;
			menuImage.Enabled = false;
			menuColor.Enabled = false;

			// activate cancel button
			buttonCancel.Enabled = true;
		}

		/// <summary>
		/// Undoes each change made by StartImageProcessing. It does not clear m_cancelProgress;
		/// that is left to the progress handler at the start of the next run.
		/// </summary>
		private void EndImageProcessing()
		{
			// we can close the app
			m_canClose = true;

			// restore image menu
			menuFile.Enabled = true;
			menuView.Enabled = true;
			menuImage.Enabled = true;
			menuColor.Enabled = true;
	
			// no image to process, disable the cancel button
			buttonCancel.Enabled = false;
		}
		//----------------------------------------------------------------
		// File Menu

		private void menuFileOpen_Click(object sender, System.EventArgs e)
		{
			// The file is decoded by System.Drawing.Bitmap. The "All Files" entry lets other files
			// be tried, and a file that fails to decode ends in the warning box below.
			OpenFileDialog dialog = new OpenFileDialog ();
			dialog.ShowReadOnly = false;
			dialog.Filter = "Images|*.bmp;*.dib;*.jpeg;*.jpg;*.tif;*.tiff;*.gif;*.png|All Files|*.*";
			if (dialog.ShowDialog () == DialogResult.OK)
			{
				// an image can be big, wait cursor
				Cursor cursor = this.Cursor;
				// The previous cursor is saved and restored on both the success and the error
				// path, so a failed load does not leave the wait cursor showing.
				this.Cursor = Cursors.WaitCursor;
				try
				{
					// we open the file
					Image image = new Bitmap (dialog.FileName);

					// we display image
					pictureBox.Image = image;

					// update title
					this.Text = dialog.FileName + " - " + m_title;

					// update my menu
					UpdateMyMenu();

					// reset the mouse cursor
					this.Cursor = cursor;
				}
				catch(Exception x)
				{
					// reset the mouse cursor
					this.Cursor = cursor;

					// exception
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
		}

		/// <summary>
		/// Writes the displayed image in the format chosen from the filter list. UpdateMyMenu hides
		/// Save while no image is loaded.
		/// </summary>
		private void menuFileSave_Click(object sender, System.EventArgs e)
		{
			SaveFileDialog dialog = new SaveFileDialog ();
			dialog.OverwritePrompt = true;
			// Preselects the format used by the last save, since m_filterIndex carries the
			// dialog's previous choice.
			dialog.FilterIndex = m_filterIndex;
			dialog.Filter = "Bitmap|*.bmp|JPEG|*.jpg|TIFF|*.tif|GIF|*.gif|PNG|*.png";
			if (dialog.ShowDialog () == DialogResult.OK)
			{
				// Bmp is the fallback for any index outside 1 to 5. The case numbers must follow
				// the order of the entries in the Filter string; for example, 3 is the TIFF entry.
				ImageFormat imageFormat = ImageFormat.Bmp;
				// Stored before the switch so the next Save opens with the same entry selected,
				// even if the save below fails.
				m_filterIndex = dialog.FilterIndex;
				switch (m_filterIndex)
				{
					case 1:
						imageFormat = ImageFormat.Bmp;
						break;
					case 2:
						imageFormat = ImageFormat.Jpeg;
						break;
					case 3:
						imageFormat = ImageFormat.Tiff;
						break;
					case 4:
						imageFormat = ImageFormat.Gif;
						break;
					case 5:
						imageFormat = ImageFormat.Png;
						break;
				}

				// an image can be big, wait cursor
				Cursor cursor = this.Cursor;
				// The format comes from the chosen filter, not from the typed extension. A name
				// ending in .png saved with the Bitmap entry is still written as BMP.
				this.Cursor = Cursors.WaitCursor;
				try
				{
					// we save the image
					pictureBox.Image.Save (dialog.FileName, imageFormat);
	
					// reset the mouse cursor
					this.Cursor = cursor;
				}
				catch(Exception x)
				{
					// reset the mouse cursor
					this.Cursor = cursor;

					// exception
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
		}

		/// <summary>
		/// Clearing pictureBox.Image is the state UpdateMyMenu reads as "no image", so Save, Close,
		/// Zoom and the Image and Color menus disappear after this handler.
		/// </summary>
		private void menuFileClose_Click(object sender, System.EventArgs e)
		{
			// remove image
			pictureBox.Image = null;
			
			// update title
			this.Text = m_title;

			// update my menu
			UpdateMyMenu();
		}

		private void menuFileExit_Click(object sender, System.EventArgs e)
		{
			// Goes through the normal Closing event, so MainForm_Closing still applies here.
			Close ();
		}
		//----------------------------------------------------------------
		// View Menu

		private void menuViewZoomIn_Click(object sender, System.EventArgs e)
		{
			// update zoom
			pictureBox.Zoom = 2 * pictureBox.Zoom;

			// update my menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Zoom In doubles and Zoom Out halves the factor, so 1 goes to 2 then 4, and Out brings 4
		/// back to 2 then 1. Zoom Normal resets it to 1.
		/// </summary>
		private void menuViewZoomOut_Click(object sender, System.EventArgs e)
		{
			// update zoom
			pictureBox.Zoom = pictureBox.Zoom / 2;

			// update my menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Resets to the same factor of 1 that InitializeComponent sets.
		/// </summary>
		private void menuViewZoomNormal_Click(object sender, System.EventArgs e)
		{
			// update zoom
			pictureBox.Zoom = 1;

			// update my menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Each mode handler only sets SizeMode. UpdateMyMenu then moves the check mark and enables
		/// or disables the Zoom submenu.
		/// </summary>
		private void menuViewModeNormal_Click(object sender, System.EventArgs e)
		{
			// update the picture size
			pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal;

			// update my menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Through UpdateMyMenu, Stretch mode also disables the Zoom submenu. The zoom factor
		/// itself is not touched here.
		/// </summary>
		private void menuViewModeStretch_Click(object sender, System.EventArgs e)
		{
			// update the picture size
			pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage;

			// update my menu
			UpdateMyMenu();
		}

		/// <summary>
		/// Fit mode disables Zoom in the same way as Stretch.
		/// </summary>
		private void menuViewModeFit_Click(object sender, System.EventArgs e)
		{
			// update the picture size
			pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage;

			// update my menu
			UpdateMyMenu();
		}
		//----------------------------------------------------------------
		// Help Menu

		private void menuHelpAbout_Click(object sender, System.EventArgs e)
		{
			// Shown modally with this form as owner, so the main window takes no input until the
			// About box closes.
			AboutDialog dialog = new AboutDialog ();
			dialog.ShowDialog (this);
		}
		//----------------------------------------------------------------
		// Image Menu

		private void menuImageFlip_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// flip image
			try
			{
				// Flip needs no parameters, so processing starts at once without a dialog. A
				// non-null result replaces the displayed image; a null result leaves it as it was.
				Image image = m_imageProcessing.Flip (pictureBox.Image, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					// Refresh repaints at once, so the new image shows before the handler returns.
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				// The exception is reported and then swallowed, so control always reaches
				// EndImageProcessing below.
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageReverse_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// reverse image
			try
			{
				// Same pattern as Flip: no dialog, the shared instance does the work, and a null
				// result is ignored.
				Image image = m_imageProcessing.Reverse (pictureBox.Image, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageRotate90Clockwise_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// rotate 90
			try
			{
				// The angle is passed multiplied by 100, so 90 degrees becomes 9000.
				// SizeFlags.NotResize, true and a White color complete the call.
				Image image = m_imageProcessing.Rotate (pictureBox.Image, 90*100, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.NotResize, true, Color.White, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageRotate180Clockwise_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// rotate 180
			try
			{
				// The same scaling gives 18000 for 180 degrees.
				Image image = m_imageProcessing.Rotate (pictureBox.Image, 180*100, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.NotResize, true, Color.White, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageRotate270Clockwise_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// rotate 270
			try
			{
				// The same scaling gives 27000 for 270 degrees.
				Image image = m_imageProcessing.Rotate (pictureBox.Image, 270*100, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.NotResize, true, Color.White, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageRotateAnyAngle_Click(object sender, System.EventArgs e)
		{
			// Before the dialog is shown it is seeded with 0 degrees, no resize and a white
			// background. After OK its fields hold the user's values.
			RotateDialog dialog = new RotateDialog (RotateDialog.Mode.Rotate);
			dialog.m_angle = 0;
			dialog.m_resize = false;
			dialog.m_backColor = Color.White;
			// Processing starts only after OK, so cancelling the dialog leaves the menus enabled
			// and the image untouched.
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// rotate 
				try
				{
					// The dialog's angle is scaled by 100 like the fixed rotations, so 45 becomes
					// 4500. Its resize and back color values go straight to the call.
					Image image = m_imageProcessing.Rotate (pictureBox.Image, dialog.m_angle*100, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.NotResize, dialog.m_resize, dialog.m_backColor, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageShear_Click(object sender, System.EventArgs e)
		{
			// Shear uses the Rotate dialog class in Shear mode, with the same seed values.
			RotateDialog dialog = new RotateDialog (RotateDialog.Mode.Shear);
			dialog.m_angle = 0;
			dialog.m_resize = false;
			dialog.m_backColor = Color.White;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// shear
				try
				{
					// The angle is scaled by 100 as for Rotate, so 30 becomes 3000.
					Image image = m_imageProcessing.Shear (pictureBox.Image, dialog.m_angle*100, dialog.m_resize, dialog.m_backColor, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageDeskew_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// deskew
			try
			{
				int angle=0;
				// Deskew needs no dialog. The angle the library writes out goes to a local, and
				// White is passed as the color.
				Image image = m_imageProcessing.Deskew (pictureBox.Image, out angle, Color.White, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuImageAutoTrim_Click(object sender, System.EventArgs e)
		{
			// AutoTrimDialog is a one-number dialog that many commands share. Its Mode tells it
			// which command it serves, and m_threshold carries the value in and out. For AutoTrim
			// the value starts at 64.
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.AutoTrim);
			dialog.m_threshold = 64;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// crop
				try
				{
					// The accepted threshold goes to AutoTrim unchanged.
					Image image = m_imageProcessing.AutoTrim (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageResize_Click(object sender, System.EventArgs e)
		{
			ResizeDialog dialog = new ResizeDialog (ResizeDialog.Mode.Resize);
			// Seeded with the current width and height, which needs a loaded image. UpdateMyMenu
			// shows the Image menu only when there is one.
			dialog.m_width = pictureBox.Image.Width;
			dialog.m_height = pictureBox.Image.Height;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// resize
				try
				{
					// Resize, Resample and Bicubic Resize all call Size with the dialog's width
					// and height. They differ only in the SizeFlags value: NotResize here, then
					// Resample and Smooth in the next two handlers.
					Image image = m_imageProcessing.Size (pictureBox.Image, dialog.m_width, dialog.m_height, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.NotResize, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageResample_Click(object sender, System.EventArgs e)
		{
			ResizeDialog dialog = new ResizeDialog (ResizeDialog.Mode.Resample);
			dialog.m_width = pictureBox.Image.Width;
			dialog.m_height = pictureBox.Image.Height;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// resample
				try
				{
					// Same call as Resize, with SizeFlags.Resample.
					Image image = m_imageProcessing.Size (pictureBox.Image, dialog.m_width, dialog.m_height, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.Resample, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageBicubicResize_Click(object sender, System.EventArgs e)
		{
			// The dialog runs in Resample mode; the processing call below passes SizeFlags.Smooth.
			ResizeDialog dialog = new ResizeDialog (ResizeDialog.Mode.Resample);
			dialog.m_width = pictureBox.Image.Width;
			dialog.m_height = pictureBox.Image.Height;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// bicubic resize
				try
				{
					Image image = m_imageProcessing.Size (pictureBox.Image, dialog.m_width, dialog.m_height, LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.SizeFlags.Smooth, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsPosterize_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Posterize);
			// Each effect seeds the shared one-number dialog with its own start value: Posterize
			// 2, Mosaic 2, Average 3, Median 3, Sharpen 0, Oilify 3. The accepted value is passed
			// to the library unchanged.
			dialog.m_threshold = 2;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// posterize
				try
				{
					Image image = m_imageProcessing.Posterize (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsMosaic_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Mosaic);
			// Mosaic starts from 2, the same as Posterize.
			dialog.m_threshold = 2;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// mosaic
				try
				{
					Image image = m_imageProcessing.Mosaic (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsAverage_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Average);
			// Average starts from 3.
			dialog.m_threshold = 3;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// average
				try
				{
					Image image = m_imageProcessing.Average (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsMedian_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Median);
			// Median starts from 3, the same as Average.
			dialog.m_threshold = 3;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// median
				try
				{
					Image image = m_imageProcessing.Median (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsSharpen_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Sharpen);
			// Sharpen starts from 0.
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// sharpen
				try
				{
					Image image = m_imageProcessing.Sharpen (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsAddNoise_Click(object sender, System.EventArgs e)
		{
			// AddNoiseDialog carries two values: m_level, and m_channel, an index mapped to a
			// channel below. Both start at 0.
			AddNoiseDialog dialog = new AddNoiseDialog (AddNoiseDialog.Mode.AddNoise);
			dialog.m_level = 0;
			dialog.m_channel = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// add noise
				try
				{
					// conversion
					LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Channel channel;
					// The channel index maps 1 to red, 2 to green and 3 to blue. The initial 0,
					// and any other value, falls to the RGB default.
					switch (dialog.m_channel)
					{
						case 1:
							channel = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Channel.Red;
							break;
						case 2:
							channel = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Channel.Green;
							break;
						case 3:
							channel = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Channel.Blue;
							break;
						default:
							channel = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Channel.RGB;
							break;
					}

					// The level is passed unscaled, before the channel.
					Image image = m_imageProcessing.AddNoise (pictureBox.Image, dialog.m_level, channel, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsEmboss_Click(object sender, System.EventArgs e)
		{
			// Emboss reuses the AddNoise dialog. m_level starts at 500, and m_channel is read
			// below as a direction index, not a channel.
			AddNoiseDialog dialog = new AddNoiseDialog (AddNoiseDialog.Mode.Emboss);
			dialog.m_level = 500;
			dialog.m_channel = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// emboss
				try
				{
					// conversion
					LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction direction;
					// Indexes 1 to 7 map to East, South-East, South, South-West, West, North-West
					// and North. The initial 0, and any other value, gives NorthEast.
					switch (dialog.m_channel)
					{
						case 1:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.East;
							break;
						case 2:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.SouthEast;
							break;
						case 3:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.South;
							break;
						case 4:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.SouthWest;
							break;
						case 5:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.West;
							break;
						case 6:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.NorthWest;
							break;
						case 7:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.North;
							break;
						default:
							direction = LEAD.Drawing.Imaging.ImageProcess.ImageProcessing.Direction.NorthEast;
							break;
					}

					// Emboss takes the direction before the level, the reverse of AddNoise's
					// argument order.
					Image image = m_imageProcessing.Emboss (pictureBox.Image, direction, dialog.m_level, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageEffectsOilify_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Oilify);
			// Oilify starts from 3, and its value is passed unchanged.
			dialog.m_threshold = 3;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// oilify
				try
				{
					Image image = m_imageProcessing.Oilify (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}
		//----------------------------------------------------------------

		private void menuImageSpatialFiltersGradient_Click(object sender, System.EventArgs e)
		{
			// GradientDialog hands back a choice index in m_filterValue; this handler does not
			// seed it. All six spatial-filter commands use this dialog in different modes.
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Gradient);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// gradient
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// Indexes 1 to 7 map to GradientNE, E, SE, S, SW, W and NW. Zero, or any other
					// value, gives GradientN.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientNE);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientE);
							break;
						case 3:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientSE);
							break;
						case 4:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientS);
							break;
						case 5:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientSW);
							break;
						case 6:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientW);
							break;
						case 7:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientNW);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.GradientN);
							break;
					}

					// Spatial applies whatever type was set on the filter. All six spatial-filter
					// commands use this call and differ only in that type.
					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageSpatialFiltersLaplacian_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Laplacian);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// laplacian
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// Indexes 1 to 5 map to LaplacianI1, I2, I3, II and III. Any other value gives
					// LaplacianI.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianI1);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianI2);
							break;
						case 3:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianI3);
							break;
						case 4:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianII);
							break;
						case 5:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianIII);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LaplacianI);
							break;
					}

					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageSpatialFiltersSobel_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Sobel);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// sobel
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// Only two choices: 1 gives SobelDirectional, and any other value gives
					// SobelVertical.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.SobelDirectional);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.SobelVertical);
							break;
					}

					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageSpatialFiltersPrewitt_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Prewitt);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// prewitt
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// As with Sobel: 1 gives PrewittDirectional, and any other value gives
					// PrewittVertical.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.PrewittDirectional);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.PrewittVertical);
							break;
					}

					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageSpatialFiltersShiftAndDifference_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.ShiftAndDifference);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// shift & difference
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// 1 gives ShiftAndDiffHorizontal and 2 gives ShiftAndDiffVertical. Any other
					// value gives ShiftAndDiffDiagonal.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.ShiftAndDiffHorizontal);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.ShiftAndDiffVertical);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.ShiftAndDiffDiagonal);
							break;
					}

					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageSpatialFiltersLineSegment_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.LineSegment);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// line segment
				try
				{
					// spatial filter parameters
					LEAD.Drawing.Imaging.ImageProcess.SpatialFilter filter = new LEAD.Drawing.Imaging.ImageProcess.SpatialFilter ();
					// 1 gives LineSegmentVertical, 2 LeftToRight and 3 RightToLeft. Any other
					// value gives LineSegmentHorizontal.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LineSegmentVertical);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LineSegmentLeftToRight);
							break;
						case 3:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LineSegmentRightToLeft);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.SpatialFilter.Type.LineSegmentHorizontal);
							break;
					}

					Image image = m_imageProcessing.Spatial (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}
		//----------------------------------------------------------------

		private void menuImageBinaryFilterErosion_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Erosion);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// erosion
				try
				{
					// binary filter parameters
					LEAD.Drawing.Imaging.ImageProcess.BinaryFilter filter = new LEAD.Drawing.Imaging.ImageProcess.BinaryFilter ();
					// Indexes 1 to 3 map to B5_5, B7_7 and B9_9, with B3_3 as the default. The
					// Dilation handler maps the same indexes to a different set of types.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B5_5);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B7_7);
							break;
						case 3:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B9_9);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B3_3);
							break;
					}

					// Binary applies whatever type was set on the BinaryFilter. Erosion and
					// Dilation differ only in the types their switches choose.
					Image image = m_imageProcessing.Binary (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageBinaryFilterDilation_Click(object sender, System.EventArgs e)
		{
			GradientDialog dialog = new GradientDialog (GradientDialog.Mode.Dilation);
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// dilation
				try
				{
					// binary filter parameters
					LEAD.Drawing.Imaging.ImageProcess.BinaryFilter filter = new LEAD.Drawing.Imaging.ImageProcess.BinaryFilter ();
					// Indexes 1 to 3 map to B13_13, B15_15 and B17_17, with B11_11 as the default.
					switch (dialog.m_filterValue)
					{
						case 1:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B13_13);
							break;
						case 2:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B15_15);
							break;
						case 3:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B17_17);
							break;
						default:
							filter.SetType (LEAD.Drawing.Imaging.ImageProcess.BinaryFilter.Type.B11_11);
							break;
					}

					Image image = m_imageProcessing.Binary (pictureBox.Image, filter, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageBinaryFilterMax_Click(object sender, System.EventArgs e)
		{
			// Max and Min do not build a BinaryFilter. They use the one-number dialog, start at 3
			// and pass the value straight through.
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Max);
			dialog.m_threshold = 3;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// max
				try
				{
					Image image = m_imageProcessing.Max (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuImageBinaryFilterMin_Click(object sender, System.EventArgs e)
		{
			// Min mirrors Max: start value 3, passed unchanged.
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Min);
			dialog.m_threshold = 3;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// min
				try
				{
					Image image = m_imageProcessing.Min (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}
		//----------------------------------------------------------------
		// Color Menu

		private void menuColorInvert_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// invert
			try
			{
				// Invert needs no parameters, so it runs at once without a dialog.
				Image image = m_imageProcessing.Invert (pictureBox.Image, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuColorBrightness_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Brightness);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// brightness
				try
				{
					// The dialog value is multiplied by 10, so 5 becomes 50. Contrast, Saturation
					// and Histo-Contrast scale in the same way; Hue, Gamma Correct and Solarize
					// pass their value unchanged.
					Image image = m_imageProcessing.ChangeIntensity (pictureBox.Image, dialog.m_threshold*10, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorContrast_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Contrast);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// contrast
				try
				{
					// Scaled by 10 like Brightness, so 8 becomes 80.
					Image image = m_imageProcessing.ChangeContrast (pictureBox.Image, dialog.m_threshold*10, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorHue_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Hue);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// hue
				try
				{
					// Unlike Brightness, Contrast and Saturation, the hue value is not scaled.
					Image image = m_imageProcessing.ChangeHue (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorSaturation_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Saturation);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// saturation
				try
				{
					// Scaled by 10, so 3 becomes 30.
					Image image = m_imageProcessing.ChangeSaturation (pictureBox.Image, dialog.m_threshold*10, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorHistogramEqualize_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// histogram
			try
			{
				// Histogram equalization takes no parameters, so it runs without a dialog.
				Image image = m_imageProcessing.HistoEqualize (pictureBox.Image, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuColorStretchIntensity_Click(object sender, System.EventArgs e)
		{
			// candidate for cancel
			StartImageProcessing();

			// stretch intensity
			try
			{
				// Stretch Intensity also takes no parameters and runs at once.
				Image image = m_imageProcessing.StretchIntensity (pictureBox.Image, null);
				if (image != null)
				{
					// update bitmap
					pictureBox.Image = image;
					pictureBox.Refresh();
				}
			}
			// error ?
			catch(Exception x)
			{
				MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}

			// no more candidate for cancel
			EndImageProcessing();
		}

		private void menuColorGammaCorrect_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.GammaCorrect);
			// Gamma starts at 100 and is passed unchanged.
			dialog.m_threshold = 100;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// gamma correct 
				try
				{
					Image image = m_imageProcessing.GammaCorrect (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorIntensityDetect_Click(object sender, System.EventArgs e)
		{
			ResizeDialog dialog = new ResizeDialog (ResizeDialog.Mode.IntensityDetect);
			// The two size fields of ResizeDialog carry the two numbers for IntensityDetect,
			// seeded with 0 and 255. They are passed in that order, width first.
			dialog.m_width = 0;
			dialog.m_height = 255;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// intensity detect
				try
				{
					Image image = m_imageProcessing.IntensityDetect (pictureBox.Image, dialog.m_width, dialog.m_height, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorHistoContrast_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.HistoContrast);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// histoContrast
				try
				{
					// Scaled by 10 like Brightness and Contrast, so 4 becomes 40.
					Image image = m_imageProcessing.HistoContrast (pictureBox.Image, dialog.m_threshold*10, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}

		private void menuColorSolarize_Click(object sender, System.EventArgs e)
		{
			AutoTrimDialog dialog = new AutoTrimDialog (AutoTrimDialog.Mode.Solarize);
			dialog.m_threshold = 0;
			if (dialog.ShowDialog (this) == DialogResult.OK)
			{
				// candidate for cancel
				StartImageProcessing();

				// solarize
				try
				{
					// The solarize value starts at 0 and is passed unchanged.
					Image image = m_imageProcessing.Solarize (pictureBox.Image, dialog.m_threshold, null);
					if (image != null)
					{
						// update bitmap
						pictureBox.Image = image;
						pictureBox.Refresh();
					}
				}
				// error ?
				catch(Exception x)
				{
					MessageBox.Show (this, x.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}

				// no more candidate for cancel
				EndImageProcessing();
			}
		}
	}
}
