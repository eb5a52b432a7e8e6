using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace LEAD.Windows.Forms
{
	/// <summary>
	/// Shows Image through SourceRectangle scaled by Zoom. Only Normal mode scrolls and allows
	/// rubber-band selection. Other modes turn both off and keep the AutoScroll setting for when
	/// Normal returns.
	/// </summary>
	public class PictureBox : ScrollableControl, IDisposable
	{
		private const int WS_BORDER = 0x00800000;
		private const int WS_EX_CLIENTEDGE = 0x00000200;

		private System.ComponentModel.Container components = null;
		private BorderStyle m_borderStyle = BorderStyle.None;
		private PictureBoxSizeMode m_sizeMode = PictureBoxSizeMode.Normal;
		private Size m_oldSize = Size.Empty;
		private bool m_ignoreSizeChanged = false;
		private bool m_autoRepaint = true;
		private bool m_backErase = true;
		private Image m_image = null;
		private double m_zoom = 1.0;
		private bool m_autoScroll = true;
		private bool m_ignoreScroll = false;
		private Rectangle m_sourceRect = Rectangle.Empty;
		private InteractiveMode m_leftButtonInteractiveMode = InteractiveMode.ZoomToRect;
		private InteractiveMode m_rightButtonInteractiveMode = InteractiveMode.None;
		private RubberBand m_rubberBand = new RubberBand();
		private Region m_region = null;

		public PictureBox()
		{
			InitializeComponent();
			SetStyle(ControlStyles.ResizeRedraw, true);
			AutoScroll = m_autoScroll;
			HScroll = false;
			VScroll = false;
			m_rubberBand.Owner = this;
			// RubberBandButtonOptions is a struct, so the option is read, changed and written
			// back; changing the returned copy alone would not reach the rubber band. The
			// defaults follow the modes: Left zooms to a rectangle, Right does nothing.
			RubberBandButtonOptions opt = m_rubberBand[MouseButtons.Left];
			opt.Enabled = true;
			m_rubberBand[MouseButtons.Left] = opt;
			opt = m_rubberBand[MouseButtons.Right];
			opt.Enabled = false;
			m_rubberBand[MouseButtons.Right] = opt;
			// Setting Owner above subscribes the rubber band to this control's mouse and focus
			// events.
			m_rubberBand.OnTracking +=new RubberBand.Tracking(OnRubberBandTracking);
		}

	
		public void Dispose()
		{
			base.Dispose();
			components.Dispose();
		}

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}

		#region Public Properties
		/// <summary>
		/// This sets this control's border style. Whenever
		/// changes are made we need to update the styles.
		/// </summary>
		public BorderStyle BorderStyle
		{
			get
			{
				return m_borderStyle;
			}
			set
			{
				m_borderStyle = value;
				// UpdateStyles makes Windows re-read CreateParams, so the new border applies to
				// the existing handle.
				UpdateStyles();
			}
		}

		/// <summary>
		/// CreateParams is overridden to get the required
		/// dwExStyle to create a non-Flat-Style border.
		/// </summary>
		protected override CreateParams CreateParams
		{
			get
			{
				CreateParams cp = base.CreateParams;
        
				// Each case clears the other border bit, so switching styles never leaves both a
				// plain border and a sunken client edge.
				switch(m_borderStyle)
				{
					case BorderStyle.None:
						cp.Style &= ~WS_BORDER;
						cp.ExStyle &= ~WS_EX_CLIENTEDGE; 
						break;
       
					case BorderStyle.FixedSingle:
						cp.Style |= WS_BORDER;
						cp.ExStyle &= ~WS_EX_CLIENTEDGE;
						break;
       
					case BorderStyle.Fixed3D:
						cp.Style &= ~WS_BORDER;
						cp.ExStyle |= WS_EX_CLIENTEDGE;
						break;
				}
				return cp;
			}
		}

		/// <summary>
		/// When AutoRepaint is set to false it is up to the control's
		/// user to force a Repaint when needed.
		/// </summary>
		public bool AutoRepaint
		{
			get
			{
				return m_autoRepaint;
			}
			set
			{
				m_autoRepaint = value;
			}
		}

		/// <summary>
		/// When BackErase is set to false only Paint is surfaced,
		/// no PaintBackground should occur.
		/// </summary>
		public bool BackErase
		{
			get
			{
				return m_backErase;
			}
			set
			{
				m_backErase = value;
				TryRepaint();
			}
		}

		/// <summary>
		/// The way the image is sized and positioned in the control
		/// </summary>
		public PictureBoxSizeMode SizeMode
		{
			get
			{
				return m_sizeMode;
			}
			set
			{
				// Raised for the whole setter so that Size changes made here skip the AutoSize
				// handling in OnSizeChanged.
				m_ignoreSizeChanged = true;
				if(m_sizeMode == PictureBoxSizeMode.AutoSize)
				{
					// Restore last size
					Size = m_oldSize;
				}
				switch(value)
				{
					// We enable the scrolling and RubberBand selection in the Normal mode
					case PictureBoxSizeMode.Normal:
						// The mode must already be Normal, or the AutoScroll override below would
						// only store the value instead of applying it.
						m_sizeMode = value;
						AutoScroll = m_autoScroll;
						m_rubberBand.Enabled = true;
						break;

						// Turn off scrolling and RubberBand selection in other modes
					case PictureBoxSizeMode.StretchImage:
					case PictureBoxSizeMode.AutoSize:
					case PictureBoxSizeMode.CenterImage:
					case PictureBoxSizeMode.FitImage:
						// Only a move out of Normal saves AutoScroll and disables. Moving between
						// other modes keeps the saved value instead of overwriting it with false.
						if(m_sizeMode != PictureBoxSizeMode.AutoSize && m_sizeMode != PictureBoxSizeMode.StretchImage &&
							m_sizeMode != PictureBoxSizeMode.CenterImage && m_sizeMode != PictureBoxSizeMode.FitImage)
						{
							m_autoScroll = AutoScroll;
							m_rubberBand.Enabled = false;
							AutoScroll = false;
							// Set after AutoScroll is turned off, so that call still reaches the
							// base. Until the flag is cleared below, ResetScrollbars does nothing.
							m_ignoreScroll = true;
						}
						break;
				}
				m_sizeMode = value;
				if(m_sizeMode == PictureBoxSizeMode.AutoSize)
				{
					// Saved so that a later switch away from AutoSize can restore it.
					m_oldSize = Size;
					if(Image != null)
						Size = GetZoomedSrcSize(GetSrcRectangle());
				}
				ResetScrollbars();
				TryRepaint();
				m_ignoreScroll = false;
				m_ignoreSizeChanged = false;
			}
		}

		/// <summary>
		/// The image to display
		/// </summary>
		public Image Image
		{
			get
			{
				return m_image;
			}
			set
			{
				m_image = value;
				m_sourceRect = (m_image != null) ? new Rectangle(Point.Empty, m_image.Size) : Rectangle.Empty;
				if(m_sizeMode == PictureBoxSizeMode.AutoSize && m_image != null)
					Size = GetZoomedSrcSize(GetSrcRectangle());
				ResetScrollbars();
				TryRepaint();
				m_rubberBand.ClipRectangle = GetRubberBandRectangle();
			}
		}

		/// <summary>
		/// The source rectangle of the image to display.
		///  This property can be used to "stretch" the image in specific areas.
		/// </summary>
		public Rectangle SourceRectangle
		{
			get
			{
				return m_sourceRect;
			}
			set
			{
				m_sourceRect = value;
				ResetScrollbars();
				TryRepaint();
			}
		}

		/// <summary>
		/// This turns off scrollbars during the time
		/// where the scrollbars should not be seen.
		/// </summary>
		public override bool AutoScroll
		{
			get
			{
				return base.AutoScroll;
			}
			set
			{
				// While m_ignoreScroll is set the assignment is dropped. In non-Normal modes the
				// value is only stored, to be applied when Normal returns.
				if(!m_ignoreScroll)
				{
					// Turn off scrolling in the non-Normal modes
					if(SizeMode == PictureBoxSizeMode.AutoSize || SizeMode == PictureBoxSizeMode.StretchImage ||
						SizeMode == PictureBoxSizeMode.CenterImage || SizeMode == PictureBoxSizeMode.FitImage)
					{
						m_autoScroll = value;
					}
					else
					{
						if(value)
						{
							base.AutoScroll = true;
							if(Image != null)
							{
								ResetScrollbars();
							}
							TryRepaint();
						}
						else
						{
							base.AutoScroll = false;
						}
					}
				}
			}
		}

		/// <summary>
		/// The zoom factor used in zoom and scroll calculations
		/// </summary>
		public double Zoom
		{
			get
			{
				return m_zoom;
			}
			set
			{
				m_zoom = value;
				// A zero zoom, or any mode but Normal, gets no scroll-range update or repaint
				// here.
				if(m_zoom != 0 && SizeMode == PictureBoxSizeMode.Normal)
				{
					ResetScrollbars();
					TryRepaint();
				}
			}
		}


		/// <summary>
		/// The left mouse button interactive mode
		/// </summary>
		public InteractiveMode LeftButtonInteractiveMode
		{
			get
			{
				return m_leftButtonInteractiveMode;
			}
			set
			{
				m_leftButtonInteractiveMode = value;
				RubberBandButtonOptions opt = m_rubberBand[MouseButtons.Left];
				switch(m_leftButtonInteractiveMode)
				{
					case InteractiveMode.None:
						opt.Enabled = false;
						break;

					case InteractiveMode.ZoomToRect:
					case InteractiveMode.Region:
						opt.Enabled = true;
						break;
				}
				m_rubberBand[MouseButtons.Left] = opt;
			}
		}
		
		/// <summary>
		/// The right mouse button interactive mode
		/// </summary>
		public InteractiveMode RightButtonInteractiveMode
		{
			get
			{
				return m_rightButtonInteractiveMode;
			}
			set
			{
				m_rightButtonInteractiveMode = value;
				RubberBandButtonOptions opt = m_rubberBand[MouseButtons.Right];
				switch(m_rightButtonInteractiveMode)
				{
					case InteractiveMode.None:
						opt.Enabled = false;
						break;

					case InteractiveMode.ZoomToRect:
					case InteractiveMode.Region:
						opt.Enabled = true;
						break;
				}
				m_rubberBand[MouseButtons.Right] = opt;
			}
		}
		
		/// <summary>
		/// Get this object for the rubber band global properties
		/// </summary>
		public RubberBand RubberBand
		{
			get
			{
				return m_rubberBand;
			}
		}

		/// <summary>
		/// The clip region to display
		/// </summary>
		public Region Clip
		{
			get
			{
				return m_region;
			}
			set
			{
				// Clearing with null is always allowed.
				if(m_image == null && value != null)
				{
					// An image must be loaded before a clip region can be set
					throw new System.InvalidOperationException();
				}

				m_region = value;
				TryRepaint();
			}
		}
		#endregion

		#region Public Method

		/// <summary>
		/// Convert the point coordinates from view space to image space
		/// </summary>
		public Point PictureToClient(Point pointSrc)
		{
			// Normal mode removes the scroll offset and divides by zoom. Example: x 150,
			// AutoScrollPosition.X -50, zoom 2 gives (150 + 50) / 2 = 100.
			Point pointRet = Point.Empty;

			switch(SizeMode)
			{
				case PictureBoxSizeMode.Normal:
					pointRet.X = (int)((pointSrc.X - AutoScrollPosition.X) / m_zoom);
					pointRet.Y = (int)((pointSrc.Y - AutoScrollPosition.Y) / m_zoom);
					break;

				case PictureBoxSizeMode.StretchImage:
				case PictureBoxSizeMode.AutoSize:
				case PictureBoxSizeMode.CenterImage:
				case PictureBoxSizeMode.FitImage:
					pointRet = pointSrc;
					break;
			}
			return pointRet;
		}

		/// <summary>
		/// Zoom into a rectangle of the picturebox
		/// </summary>
		public void ZoomToRect(Rectangle zoomRectOrig)
		{
			if(zoomRectOrig.IsEmpty)
			{
				throw new System.InvalidOperationException();
			}
			if(SizeMode != PictureBoxSizeMode.Normal)
			{
				throw new System.InvalidOperationException();
			}

			// Special case for negative width and height
			Rectangle zoomRect = zoomRectOrig;
			// Normalizes a drag made up or left. Example: X 100, Width -40 becomes X 60, Width 40.
			if(zoomRect.Width < 0)
			{
				zoomRect.X = (zoomRect.Left + zoomRect.Width);
				zoomRect.Width *= -1;
			}
			if(zoomRect.Height < 0)
			{
				zoomRect.Y = (zoomRect.Top + zoomRect.Height);
				zoomRect.Height *= -1;
			}

			Size clientSize = ClientRectangle.Size;
			bool doAgain;
			Size newZoomedSrcSize = Size.Empty;
			Rectangle destRect = Rectangle.Empty;
			bool bMadeAdjustHorz = false;
			bool bMadeAdjustVert = false;

			// This is the image as currently shown, with zoom and scroll applied, so it shares
			// client coordinates with zoomRect.
			Rectangle srcRect = GetDstRectangle();

			do
			{
				doAgain = false;
				// Fits zoomRect's aspect into the client. Example: client 400x300 and zoomRect
				// 100x50 give width 300*100/50 = 600. That exceeds 400, so the size becomes 400 x
				// 400*50/100 = 200.
				newZoomedSrcSize.Width = MulDiv(clientSize.Height, zoomRect.Width, zoomRect.Height);
				newZoomedSrcSize.Height = clientSize.Height;

				if(newZoomedSrcSize.Width > clientSize.Width)
				{
					newZoomedSrcSize.Width = clientSize.Width;
					newZoomedSrcSize.Height = MulDiv(clientSize.Width, zoomRect.Height, zoomRect.Width);
				}

				destRect = new Rectangle(0,
					0,
					MulDiv(srcRect.Width, newZoomedSrcSize.Width, zoomRect.Width),
					MulDiv(srcRect.Height, newZoomedSrcSize.Height, zoomRect.Height));

				// bMadeAdjustHorz allows only one repeat for width, so the loop always ends after
				// at most two passes.
				if(AutoScroll)
				{
					if(destRect.Width > clientSize.Width && !bMadeAdjustHorz)
					{
						bMadeAdjustHorz = true;
						doAgain = true;
					}
					if(destRect.Height > clientSize.Height)
					{
						if(bMadeAdjustVert)
						{
							bMadeAdjustVert = true;
							doAgain = true;
						}
					}
				}
			} while(doAgain);

			// Moves zoomRect's corner to the origin, then centers the fitted area. Example:
			// zoomRect 100 px right of srcRect at scale 4 gives -400. Height 200 in 300 adds (300
			// - 200) / 2 = 50.
			destRect.Offset(-MulDiv(zoomRect.Left - srcRect.Left, newZoomedSrcSize.Width, zoomRect.Width) +
				(clientSize.Width - newZoomedSrcSize.Width) / 2,
				-MulDiv(zoomRect.Top - srcRect.Top, newZoomedSrcSize.Height, zoomRect.Height) +
				(clientSize.Height - newZoomedSrcSize.Height) / 2);

			// Example: a displayed width of 3200 over a source width of 800 gives zoom 4.
			m_zoom = ((double)destRect.Width) / GetSrcRectangle().Width;

			// The scroll range must be updated before the position is set. The position is negated
			// because AutoScrollPosition reads negative but is set with positive values.
			ResetScrollbars();
			AutoScrollPosition = new Point(-destRect.Left, -destRect.Top);
			TryRepaint();
		}

		#endregion

		#region Protected Methods
		/// <summary>
		/// With AutoRepaint off, property changes do not invalidate; the caller must repaint.
		/// </summary>
		private void TryRepaint()
		{
			if(m_autoRepaint)
				Invalidate();
		}

		/// <summary>
		/// This will only erase the background outside the image.
		/// </summary>
		protected override void OnPaintBackground(PaintEventArgs e)
		{
			if(BackErase)
			{
				// The image rectangle is excluded, so only the area around the image is filled
				// with the background.
				// The state is restored afterwards because Mono hands the same Graphics, clip
				// included, on to OnPaint.
				System.Drawing.Drawing2D.GraphicsState state = e.Graphics.Save();
				Region r = new Region(ClientRectangle);
				r.Exclude(GetDstRectangle());
				e.Graphics.Clip = r;
				base.OnPaintBackground(e);
				e.Graphics.Restore(state);
				r.Dispose();
			}
		}


		/// <summary>
		/// Overriden to provide set custom functionality for how
		/// the image should appear on the screen.
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			Graphics gfx = e.Graphics;
			if(Image != null)
			{
				gfx.DrawImage(Image, GetDstRectangle(), GetSrcRectangle(), GraphicsUnit.Pixel);
				// Draw the clip rectangle if the clip region is set
				if(Clip != null)
				{
					// Clip is in image coordinates, so it is scaled by zoom and shifted by scroll.
					// Example: x 100, zoom 2, AutoScrollPosition.X -50 gives 150.
					RectangleF rect = Clip.GetBounds(gfx);
					Rectangle bounds = new Rectangle((int)rect.Left, (int)rect.Top, (int)rect.Width, (int)rect.Height);

					bounds.X = (int)(bounds.X * m_zoom + AutoScrollPosition.X);
					bounds.Y = (int)(bounds.Y * m_zoom + AutoScrollPosition.Y);

					bounds.Width = (int)(bounds.Width * m_zoom);
					bounds.Height = (int)(bounds.Height * m_zoom);

					Pen pen = new Pen(Color.Black);
					pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot;

					gfx.DrawRectangle(pen, bounds);
					pen.Dispose();
				}
			}
		}


		/// <summary>
		/// Keeps the control sized to the image in AutoSize mode and
		/// updates the rubber band clip rectangle.
		/// </summary>
		protected override void OnSizeChanged(EventArgs e)
		{
			// The control is being resized
			if(!m_ignoreSizeChanged && SizeMode == PictureBoxSizeMode.AutoSize && Image != null)
			{
				// In AutoSize mode with an image, any resize is replaced by the zoomed source
				// size.
				base.OnSizeChanged(e);
				m_oldSize = Size;
				// The old flag is restored rather than cleared, so a call made inside the SizeMode
				// setter leaves that setter's flag raised.
				bool oldIgnoreSizeChanged = m_ignoreSizeChanged;
				m_ignoreSizeChanged = true;
				Size = GetZoomedSrcSize(GetSrcRectangle());
				// Prevents the size change made here from being handled again
				m_ignoreSizeChanged = oldIgnoreSizeChanged;
			}
			else
			{
				base.OnSizeChanged(e);
			}

			// Set the rubber band clip rectangle
			m_rubberBand.ClipRectangle = GetRubberBandRectangle();
		}
		#endregion

		#region Mangled Methods
		/// <summary>
		/// Client-space destination, Empty without an image. The scroll offset applies only while
		/// AutoScroll is on. CenterImage replaces the location and StretchImage fills the client.
		/// </summary>
		private Rectangle GetDstRectangle()
		{
			Rectangle rectRet = Rectangle.Empty;
			Rectangle rectSrc = GetSrcRectangle();
			if(Image != null)
			{
				Point ptRet = Point.Empty;

				if(AutoScroll)
				{
					ptRet.X = AutoScrollPosition.X;
					ptRet.Y = AutoScrollPosition.Y;
				}

				rectRet.Location = ptRet;
				Size szRet = GetZoomedSrcSize(rectSrc);

				switch(SizeMode)
				{
					case PictureBoxSizeMode.AutoSize:
						rectRet.Size = szRet;
						break;
					case PictureBoxSizeMode.CenterImage:
						rectRet.X = (ClientRectangle.Width - szRet.Width) / 2;
						rectRet.Y = (ClientRectangle.Height - szRet.Height) / 2;
						rectRet.Size = szRet;
						break;
					case PictureBoxSizeMode.Normal:
						rectRet.Size = szRet;
						break;
					case PictureBoxSizeMode.StretchImage:
						rectRet = ClientRectangle;
						break;
					case PictureBoxSizeMode.FitImage:
						rectRet.Size = GetBestFitSize(ClientRectangle, rectSrc.Size);
						break;
				}
			}
			return rectRet;
		}
		
		/// <summary>
		/// Every mode uses SourceRectangle, so until it is set the zoomed size is 0 x 0.
		/// </summary>
		private Rectangle GetSrcRectangle()
		{
			Rectangle rectRet = Rectangle.Empty;

			if(Image != null)
			{
				switch(SizeMode)
				{
					case PictureBoxSizeMode.Normal:
					case PictureBoxSizeMode.StretchImage:
					case PictureBoxSizeMode.AutoSize:
					case PictureBoxSizeMode.CenterImage:
					case PictureBoxSizeMode.FitImage:
						rectRet = m_sourceRect;
						break;
				}
			}
			return rectRet;
		}

		private Size GetZoomedSrcSize(Rectangle srcRect)
		{
			// Truncates. Example: 101 px at zoom 0.5 gives 50.
			return new Size((int)(srcRect.Width * m_zoom), (int)(srcRect.Height * m_zoom));
		}

		private void DisableScrollbars()
		{
			// The flag stops ResetScrollbars and the AutoScroll override from acting while the
			// range is cleared.
			m_ignoreScroll = true;
			AutoScrollMinSize = new Size(0, 0);
			m_ignoreScroll = false;
		}

		private void ResetScrollbars()
		{
			if(!m_ignoreScroll)
			{
				if(Image == null)
				{
					DisableScrollbars();
					return;
				}
				switch(SizeMode)
				{
					case PictureBoxSizeMode.Normal:
						if(AutoScroll)
						{
							// Scrollbars appear once the zoomed source exceeds the client area.
							AutoScrollMinSize = GetZoomedSrcSize(GetSrcRectangle());
						}
						break;
						// AutoScroll only exists in Normal mode
					case PictureBoxSizeMode.StretchImage:
					case PictureBoxSizeMode.AutoSize:
					case PictureBoxSizeMode.CenterImage:
					case PictureBoxSizeMode.FitImage:
						DisableScrollbars();
						break;
				}
			}
		}

		/// <summary>
		/// Only End acts. The mode is chosen by the button that started the drag, and any button
		/// other than Left uses the right-button mode.
		/// </summary>
		private void OnRubberBandTracking(object sender, RubberBandEventArgs e)
		{
			Rectangle rectSrc = Rectangle.Empty;

			switch(e.Status)
			{
				case RubberBandEventArgs.TrackingStatus.Start:
					break;

				case RubberBandEventArgs.TrackingStatus.Tracking:
					break;

				case RubberBandEventArgs.TrackingStatus.End:
					Point pt1, pt2;
					InteractiveMode intMode = (e.Button == MouseButtons.Left) ? m_leftButtonInteractiveMode : m_rightButtonInteractiveMode;
					switch(intMode)
					{
						case InteractiveMode.ZoomToRect:
							rectSrc = RubberBand.UnmangleRectangle(e.Rectangle);
							// UnmangleRectangle already subtracts 1, so a click or a 2 px drag
							// does not zoom.
							if(rectSrc.Width > 1 && rectSrc.Height > 1)
								ZoomToRect(rectSrc);
							break;
						case InteractiveMode.Region:
							rectSrc = RubberBand.UnmangleRectangle(e.Rectangle);
							if(rectSrc.Width > 0 && rectSrc.Height > 0)
							{
								pt1 = new Point(rectSrc.Left, rectSrc.Top);
								pt2 = new Point(rectSrc.Right, rectSrc.Bottom);
								// Converted to image coordinates so that Clip stays on the same
								// pixels under later zoom and scroll.
								pt1 = PictureToClient(pt1);
								pt2 = PictureToClient(pt2);
								if(Clip != null)
									Clip.Dispose();
								Clip = new Region(new Rectangle(pt1.X,
									pt1.Y,
									pt2.X - pt1.X,
									pt2.Y - pt1.Y));
							}
							break;
					}

					break;

				case RubberBandEventArgs.TrackingStatus.Canceled:
					break;
			}
		}
		

		/// <summary>
		/// Intersection of the image and the client area. Example: image (-50,-50,600,400) in a
		/// 400x300 client gives (0,0,400,300). With no overlap the size goes negative.
		/// </summary>
		private Rectangle GetRubberBandRectangle()
		{
			Rectangle rectDst = GetDstRectangle();
			Rectangle rectClient = ClientRectangle;

			Point ptUL = new Point(Math.Max(rectDst.Left, rectClient.Left),
				Math.Max(rectDst.Top, rectClient.Top));

			Point ptBR = new Point(Math.Min(rectDst.Right, rectClient.Right),
				Math.Min(rectDst.Bottom, rectClient.Bottom));

			return new Rectangle(ptUL, new Size(ptBR.X - ptUL.X, ptBR.Y - ptUL.Y));
		}

		private int MulDiv(int number, int numerator, int denominator)
		{
			// Uses 64-bit math so the product cannot overflow. Example: 50000*50000 exceeds int.
			// Truncates toward zero, and denominator = 0 throws DivideByZeroException.
			return (int)((long)number * numerator / denominator);
		}

		/// <summary>
		/// Largest size with the source's aspect that fits; Empty if any dimension is not positive.
		/// Example: dst 400x300 and src 800x400 try 300/400 = 0.75, giving width 600 &gt; 400. The
		/// scale becomes 400/800 = 0.5, giving 400x200.
		/// </summary>
		private Size GetBestFitSize(Rectangle rectDst, Size sizeSrc)
		{
			Size sizeRet = Size.Empty;

			if (sizeSrc.Width > 0 && sizeSrc.Height > 0 &&
				rectDst.Width > 0 && rectDst.Height > 0)
			{
				double scale = 0.0;
				if (rectDst.Width < rectDst.Height)
				{
					scale = ((double)rectDst.Width) / sizeSrc.Width;
					double newHeight = scale * sizeSrc.Height;
					if (newHeight > rectDst.Height)
					{
						scale = ((double)rectDst.Height) / sizeSrc.Height;
					}
				}
				else
				{
					scale = ((double)rectDst.Height) / sizeSrc.Height;
					double newWidth = scale * sizeSrc.Width;
					if (newWidth > rectDst.Width)
					{
						scale = ((double)rectDst.Width) / sizeSrc.Width;
					}
				}

				sizeRet.Width = (int)(sizeSrc.Width * scale);
				sizeRet.Height = (int)(sizeSrc.Height * scale);
			}
			return sizeRet;
		}
		#endregion

    #region PicturBox Enumerations
    /// <summary>
    /// The possible picture box sizes
    /// </summary>
    public enum PictureBoxSizeMode
    {
      Normal = 0,
      StretchImage = 1,
      AutoSize = 2,
      CenterImage = 3,
      FitImage = 4,
    }

    /// <summary>
    /// The different interactive modes for manipulating the picture
    /// </summary>
    public enum InteractiveMode
    {
      None = 0,
      ZoomToRect = 1,
      Region = 2
    }
    #endregion
  }  
}
