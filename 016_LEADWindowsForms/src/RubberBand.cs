/*
 * Turns mouse drags on an owner control into a rubber-band rectangle and reports its progress to
 * listeners. Setting Owner hooks the control's MouseDown, MouseMove, MouseUp and LostFocus events,
 * so it must be set before any input arrives. The drag is kept in screen coordinates, clamped to
 * ClipRectangle and drawn as a reversible frame unless OwnerDraw is set. OnTracking receives
 * Start, Tracking, End or Canceled with the rectangle converted to owner client coordinates. A
 * mouse-up first cancels the drag silently, which erases the frame, and then raises End.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace LEAD.Windows.Forms
{
	#region RubberBand classes
	/// <summary>
	/// A value type: the RubberBand indexer returns a copy, so changed options take effect only
	/// once they are assigned back through the indexer.
	/// </summary>
	public struct RubberBandButtonOptions
	{
		public bool Enabled;
		public FrameStyle FrameStyle;
	}

	/// <summary>
	/// The rectangle is in owner client coordinates and keeps the sign of the drag, so dragging up
	/// or left gives a negative width or height.
	/// </summary>
	public class RubberBandEventArgs
	{
		public enum TrackingStatus
		{
			None = 0,
			Start = 1,
			Tracking = 2,
			End = 3,
			Canceled = 4
		}
		#region Private Members
		private MouseButtons m_button = MouseButtons.None;
		private Rectangle m_rect = Rectangle.Empty;
		private TrackingStatus m_status = TrackingStatus.None;
		#endregion

		#region Constructors/Destructors
		public RubberBandEventArgs()
		{
		}

		public RubberBandEventArgs(TrackingStatus status, MouseButtons button, Rectangle rect)
		{
			m_status = status;
			m_button = button;
			m_rect = rect;
		}
		#endregion

		#region Properties
		public TrackingStatus Status
		{
			get
			{
				return m_status;
			}
		}
		
		public MouseButtons Button
		{
			get
			{
				return m_button;
			}
		}
		
		public Rectangle Rectangle
		{
			get
			{
				return m_rect;
			}
		}
		#endregion
	}
	#endregion

	#region RubberBand	Class
	/// <summary>
	/// RubberBand class for the PictureBox control
	/// </summary>
	public class RubberBand
	{
		#region Private Members
		private bool m_enabled = true;
		/// <summary>
		/// One slot per tracked button, indexed by MouseButtonToIndex: 0 Left, 1 Middle, 2 Right.
		/// </summary>
		private RubberBandButtonOptions[] m_buttonOptions = new RubberBandButtonOptions[3];
		/// <summary>
		/// In screen coordinates; Location is the press point, and Width and Height are the signed
		/// offset to the latest clamped mouse point.
		/// </summary>
		private Rectangle m_trackingRect = Rectangle.Empty;
		/// <summary>
		/// In owner client coordinates; it is converted to screen coordinates on every clamp.
		/// </summary>
		private Rectangle m_clipRectangle = Rectangle.Empty;
		private Control m_owner = null;
		private bool m_tracking = false;
		private MouseButtons m_trackingButton = MouseButtons.None;
		private bool m_ownerDraw = false;
		/// <summary>
		/// Raised only during OnMouseUp, so that Cancel skips its Canceled event and End is sent
		/// instead.
		/// </summary>
		private bool m_ignoreEvent = false;
		#endregion

		#region Constructors/Destructors
		/// <summary>
		/// Every button starts disabled with a dashed frame until the owner enables it.
		/// </summary>
		public RubberBand()
		{
			for(int i = 0; i < m_buttonOptions.Length; i++)
			{
				m_buttonOptions[i].Enabled = false;
				m_buttonOptions[i].FrameStyle = FrameStyle.Dashed;
			}
		}
		#endregion

		#region Events
		public delegate void Tracking(object sender, RubberBandEventArgs e);
		public event Tracking OnTracking;
		#endregion

		#region Properties
		public bool Enabled
		{
			get
			{
				return m_enabled;
			}
			set
			{
				m_enabled = value;
				// Assigning either value aborts any drag in progress.
				Cancel();
			}
		}
		
		/// <summary>
		/// Buttons other than Left, Middle and Right throw InvalidOperationException.
		/// </summary>
		public RubberBandButtonOptions this[MouseButtons button]
		{
			get
			{
				return m_buttonOptions[MouseButtonToIndex(button)];
			}
			set
			{
				m_buttonOptions[MouseButtonToIndex(button)] = value;
			}
		}

		public Rectangle ClipRectangle
		{
			get
			{
				return m_clipRectangle;
			}
			set
			{
				m_clipRectangle = value;
			}
		}
		
		public Control Owner
		{
			get
			{
				return m_owner;
			}
			set
			{
				// Each assignment moves the subscriptions from the previous owner to this one; a
				// null owner throws NullReferenceException.
				if(m_owner != null)
				{
					m_owner.MouseDown -= new MouseEventHandler(OnMouseDown);
					m_owner.MouseMove -= new MouseEventHandler(OnMouseMove);
					m_owner.MouseUp -= new MouseEventHandler(OnMouseUp);
					m_owner.LostFocus -= new System.EventHandler(OnLostFocus);
				}
				m_owner = value;
				m_owner.MouseDown += new MouseEventHandler(OnMouseDown);
				m_owner.MouseMove += new MouseEventHandler(OnMouseMove);
				m_owner.MouseUp += new MouseEventHandler(OnMouseUp);
				m_owner.LostFocus += new System.EventHandler(OnLostFocus);
			}
		}

		public bool OwnerDraw
		{
			get
			{
				return m_ownerDraw;
			}
			set
			{
				m_ownerDraw = value;
			}
		}
		#endregion

		#region Methods
		public void Cancel()
		{
			// Drawing the reversible frame a second time erases it. The state is cleared before
			// the event, so a handler already sees no drag in progress.
			if(m_tracking)
			{
				Draw();
				m_tracking = false;
				Rectangle rect = m_trackingRect;
				MouseButtons button = m_trackingButton;
				m_trackingButton = MouseButtons.None;
				m_trackingRect = Rectangle.Empty;
				if(OnTracking != null && !m_ignoreEvent)
				{
					rect = m_owner.RectangleToClient(rect);
					RubberBandEventArgs e = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Canceled, button, rect);
					OnTracking(this, e);
				}
			}
		}

		/// <summary>
		/// Normalizes a signed drag rectangle and shrinks it by one pixel. Example: (100,50,-30,20)
		/// gives X=70, Width=30, then (70,50,29,19). A zero width or height becomes -1.
		/// </summary>
		public static Rectangle UnmangleRectangle(Rectangle rect)
		{
			Rectangle rectRet = rect;
			if(rectRet.Width < 0)
			{
				rectRet.X = (rectRet.Left + rectRet.Width);
				rectRet.Width *= -1;
			}
			if(rectRet.Height < 0)
			{
				rectRet.Y = (rectRet.Top + rectRet.Height);
				rectRet.Height *= -1;
			}
			rectRet.Width -= 1;
			rectRet.Height -= 1;
			return rectRet;
		}

		private void Draw()
		{
			// With OwnerDraw set, nothing is drawn and the owner must show the band itself.
			if(!OwnerDraw)
			ControlPaint.DrawReversibleFrame(m_trackingRect, Color.Transparent, m_buttonOptions[MouseButtonToIndex(m_trackingButton)].FrameStyle);
		}

		private int MouseButtonToIndex(MouseButtons button)
		{
			int index;
			switch (button)
			{
				case MouseButtons.Left:
					index = 0;
					break;
				case MouseButtons.Middle:
					index = 1;
					break;
				case MouseButtons.Right:
					index = 2;
					break;
				default:
					throw new System.InvalidOperationException();
			}
			return index;
		}

		/// <summary>
		/// Clamps a screen point into the clip rectangle. With an empty clip rectangle every point
		/// collapses onto the owner's client origin.
		/// </summary>
		private Point FitPointIntoClipRectangle(Point point)
		{
			Point ptRet = point;
			Rectangle rectClipScreen = m_owner.RectangleToScreen(m_clipRectangle);
			ptRet.X = Math.Max(rectClipScreen.Left, Math.Min(rectClipScreen.Right, ptRet.X));
			ptRet.Y = Math.Max(rectClipScreen.Top, Math.Min(rectClipScreen.Bottom, ptRet.Y));
			return ptRet;
		}
		#endregion

		#region Event Handlers
		private void OnMouseDown(object sender, MouseEventArgs e)
		{
			// Only Left, Middle and Right have options; other buttons are not tracked.
			if(e.Button != MouseButtons.Left && e.Button != MouseButtons.Middle && e.Button != MouseButtons.Right)
				return;
			// A drag starts only when the band is enabled, no drag is in progress and that
			// button's options are enabled.
			if(Enabled && !m_tracking && m_buttonOptions[MouseButtonToIndex(e.Button)].Enabled)
			{
				Point ptClient = new Point(e.X, e.Y);
				ptClient = m_owner.PointToScreen(ptClient);
				ptClient = FitPointIntoClipRectangle(ptClient);
				m_tracking = true;
				m_trackingButton = e.Button;
				m_trackingRect = new Rectangle(ptClient, Size.Empty);
				Draw();
				if(OnTracking != null)
				{
					Rectangle rect = m_owner.RectangleToClient(m_trackingRect);
					RubberBandEventArgs band = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Start,
						m_trackingButton, rect);
					OnTracking(this, band);
				}
			}
		}

		private void OnMouseMove(object sender, MouseEventArgs e)
		{
			if(Enabled && m_tracking)
			{
				Point ptClient = new Point(e.X, e.Y);
				ptClient = m_owner.PointToScreen(ptClient);
				ptClient = FitPointIntoClipRectangle(ptClient);
				// Erases the old frame before the size changes; the frame is drawn again after the
				// handler runs.
				Draw();
				m_trackingRect.Width = ptClient.X - m_trackingRect.Left;
				m_trackingRect.Height = ptClient.Y - m_trackingRect.Top;
				if(OnTracking != null)
				{
					Rectangle rect = m_owner.RectangleToClient(m_trackingRect);
					RubberBandEventArgs band = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Tracking,
						m_trackingButton, rect);
					OnTracking(this, band);
				}
				Draw();
			}
		}

		private void OnMouseUp(object sender, MouseEventArgs e)
		{
			if(Enabled && m_tracking)
			{
				// Copied because Cancel clears the tracking rectangle and button.
				Rectangle rect = m_trackingRect;
				MouseButtons button = m_trackingButton;
				m_ignoreEvent = true;
				Cancel();
				m_ignoreEvent = false;
				if(OnTracking != null)
				{
					rect = m_owner.RectangleToClient(rect);
					RubberBandEventArgs band = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.End,
						button, rect);
					OnTracking(this, band);
				}
			}
		}

		/// <summary>
		/// Losing focus aborts the drag and raises Canceled.
		/// </summary>
		private void OnLostFocus(object sender, System.EventArgs e)
		{
			Cancel();
		}
		#endregion
	}
	#endregion
}
