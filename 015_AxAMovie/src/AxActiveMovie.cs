#pragma warning disable 1591

namespace AxAMovie
{
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using AMovie;
    
    
    /// <summary>
    /// No class interface is generated, so COM sees only the implemented DActiveMovieEvents2
    /// interface, and the Guid attribute fixes the class's COM identity.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("1ff41760-28a5-11cf-ba02-00aa006938db")]
    internal sealed class AxActiveMovieEventMulticaster : DActiveMovieEvents2
    {
        
        /// <summary>
        /// The wrapper that receives every callback; it is assigned only in the constructor and
        /// serves as both the target and the sender.
        /// </summary>
        private AxActiveMovie parent;
        
        /// <summary>
        /// constructor
        /// </summary>
        public AxActiveMovieEventMulticaster(AxActiveMovie parent)
        {
            // There is no null check here, so a null parent surfaces as NullReferenceException on
            // the first callback rather than at construction.
            this.parent = parent;
        }
        
        /// <summary>
        /// DActiveMovieEvents_ScriptCommandEventHandler functions
        /// </summary>
        public void ScriptCommand(System.String bstrType, System.String bstrText)
        {
            // Passes parent as the sender, so handlers see the wrapper rather than this
            // multicaster.
            parent.RaiseOnScriptCommand(parent, new DActiveMovieEvents2_ScriptCommandEvent(bstrType, bstrText));
        }
        
        /// <summary>
        /// DActiveMovieEvents_ReadyStateChangeEventHandler functions
        /// </summary>
        public void ReadyStateChange(AMovie.ReadyStateConstants value)
        {
            // A new argument object is made for each callback, so handlers never share one between
            // calls.
            parent.RaiseOnReadyStateChange(parent, new DActiveMovieEvents2_ReadyStateChangeEvent(value));
        }
        
        /// <summary>
        /// DActiveMovieEvents_DisplayModeChangeEventHandler functions
        /// </summary>
        public void DisplayModeChange()
        {
            // Events without data still get a fresh EventArgs each time rather than a shared
            // instance.
            parent.RaiseOnDisplayModeChange(parent, new EventArgs());
        }
        
        /// <summary>
        /// DActiveMovieEvents_ErrorEventHandler functions
        /// </summary>
        public void Error(System.Int16 sCode, ref System.String description, ref System.String source, out System.Boolean cancelDisplay)
        {
            // cancelDisplay starts as false, so the out parameter reports false unless a handler
            // sets it.
            DActiveMovieEvents2_ErrorEvent e = new DActiveMovieEvents2_ErrorEvent(sCode, description, source, false);
            // Handlers run synchronously here; if one throws, the copy-back below is skipped and
            // the exception goes back to the caller.
            parent.RaiseOnError(parent, e);
            // Copies the possibly changed fields back into the ref and out parameters, which is
            // how handlers answer the caller. For example, a handler that sets e.cancelDisplay to
            // true makes cancelDisplay true for the caller, and a new e.description replaces
            // description.
            description = e.description;
            source = e.source;
            cancelDisplay = e.cancelDisplay;
        }
        
        /// <summary>
        /// DActiveMovieEvents_MouseUpEventHandler functions
        /// </summary>
        public void MouseUp(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {
            // The arguments keep the callback's order: button, shift, x, then y.
            parent.RaiseOnMouseUpEvent(parent, new DActiveMovieEvents2_MouseUpEvent(button, shift, x, y));
        }
        
        /// <summary>
        /// DActiveMovieEvents_MouseMoveEventHandler functions
        /// </summary>
        public void MouseMove(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {
            // Wraps the arguments the same way as MouseUp, into the move argument type.
            parent.RaiseOnMouseMoveEvent(parent, new DActiveMovieEvents2_MouseMoveEvent(button, shift, x, y));
        }
        
        /// <summary>
        /// DActiveMovieEvents_MouseDownEventHandler functions
        /// </summary>
        public void MouseDown(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {
            // Wraps the arguments the same way as MouseUp, into the down argument type.
            parent.RaiseOnMouseDownEvent(parent, new DActiveMovieEvents2_MouseDownEvent(button, shift, x, y));
        }
        
        /// <summary>
        /// DActiveMovieEvents_KeyPressEventHandler functions
        /// </summary>
        public void KeyPress(System.Int16 keyAscii)
        {
            // The single key value goes into keyAscii unchanged.
            parent.RaiseOnKeyPressEvent(parent, new DActiveMovieEvents2_KeyPressEvent(keyAscii));
        }
        
        /// <summary>
        /// DActiveMovieEvents_KeyUpEventHandler functions
        /// </summary>
        public void KeyUp(System.Int16 keyCode, System.Int16 shift)
        {
            // The key code and shift are stored as received, with no mapping to the Keys enum.
            parent.RaiseOnKeyUpEvent(parent, new DActiveMovieEvents2_KeyUpEvent(keyCode, shift));
        }
        
        /// <summary>
        /// DActiveMovieEvents_KeyDownEventHandler functions
        /// </summary>
        public void KeyDown(System.Int16 keyCode, System.Int16 shift)
        {
            // Mirrors KeyUp with its own argument type.
            parent.RaiseOnKeyDownEvent(parent, new DActiveMovieEvents2_KeyDownEvent(keyCode, shift));
        }
        
        /// <summary>
        /// DActiveMovieEvents_DblClickEventHandler functions
        /// </summary>
        public void DblClick()
        {
            parent.RaiseOnDblClick(parent, new EventArgs());
        }
        
        /// <summary>
        /// DActiveMovieEvents_ClickEventHandler functions
        /// </summary>
        public void Click()
        {
            // Raised through RaiseOnClickEvent, which feeds the event named ClickEvent, not the
            // inherited Control.Click.
            parent.RaiseOnClickEvent(parent, new EventArgs());
        }
        
        /// <summary>
        /// DActiveMovieEvents_OpenCompleteEventHandler functions
        /// </summary>
        public void OpenComplete()
        {
            parent.RaiseOnOpenComplete(parent, new EventArgs());
        }
        
        /// <summary>
        /// DActiveMovieEvents_TimerEventHandler functions
        /// </summary>
        public void Timer()
        {
            parent.RaiseOnTimer(parent, new EventArgs());
        }
        
        /// <summary>
        /// DActiveMovieEvents_PositionChangeEventHandler functions
        /// </summary>
        public void PositionChange(System.Double oldPosition, System.Double newPosition)
        {
            // Both positions are passed on without comparison.
            parent.RaiseOnPositionChange(parent, new DActiveMovieEvents2_PositionChangeEvent(oldPosition, newPosition));
        }
        
        /// <summary>
        /// DActiveMovieEvents_StateChangeEventHandler functions
        /// </summary>
        public void StateChange(System.Int32 oldState, System.Int32 newState)
        {
            // The old and new states arrive as plain integers, not as StateConstants.
            parent.RaiseOnStateChange(parent, new DActiveMovieEvents2_StateChangeEvent(oldState, newState));
        }
    }
    
    /// <summary>
    /// DefaultEvent makes StateChange the event a designer wires up by default, and
    /// DesignTimeVisible lets the control appear in designers. Clsid records the same class id the
    /// constructor passes to AxHost.
    /// </summary>
    [DefaultEvent("StateChange")]
    [DesignTimeVisible(true)]
    [ClsidAttribute("{05589fa1-c356-11ce-bf01-00aa0055595a}")]
    public class AxActiveMovie : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// ocx instance
        /// </summary>
        private IActiveMovie3 ocx;
        
        /// <summary>
        /// holder for event multicaster object
        /// </summary>
        private AxActiveMovieEventMulticaster eventMulticaster;
        
        /// <summary>
        /// connection point cookie
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// hosts the control by its class id
        /// </summary>
        public AxActiveMovie() : base("05589fa1-c356-11ce-bf01-00aa0055595a")
        {
        }
        
        /// <summary>
        /// DActiveMovieEvents_ScriptCommandEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_ScriptCommandEventHandler eDActiveMovieEvents2_ScriptCommandEventHandler;
        /// <summary>
        /// DActiveMovieEvents_ReadyStateChangeEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_ReadyStateChangeEventHandler eDActiveMovieEvents2_ReadyStateChangeEventHandler;
        /// <summary>
        /// DActiveMovieEvents_DisplayModeChangeEventHandler Event Delegate
        /// </summary>
        private EventHandler eDActiveMovieEvents2_DisplayModeChangeEventHandler;
        /// <summary>
        /// DActiveMovieEvents_ErrorEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_ErrorEventHandler eDActiveMovieEvents2_ErrorEventHandler;
        /// <summary>
        /// DActiveMovieEvents_MouseUpEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_MouseUpEventHandler eDActiveMovieEvents2_MouseUpEventHandler;
        /// <summary>
        /// DActiveMovieEvents_MouseMoveEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_MouseMoveEventHandler eDActiveMovieEvents2_MouseMoveEventHandler;
        /// <summary>
        /// DActiveMovieEvents_MouseDownEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_MouseDownEventHandler eDActiveMovieEvents2_MouseDownEventHandler;
        /// <summary>
        /// DActiveMovieEvents_KeyPressEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_KeyPressEventHandler eDActiveMovieEvents2_KeyPressEventHandler;
        /// <summary>
        /// DActiveMovieEvents_KeyUpEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_KeyUpEventHandler eDActiveMovieEvents2_KeyUpEventHandler;
        /// <summary>
        /// DActiveMovieEvents_KeyDownEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_KeyDownEventHandler eDActiveMovieEvents2_KeyDownEventHandler;
        /// <summary>
        /// DActiveMovieEvents_DblClickEventHandler Event Delegate
        /// </summary>
        private EventHandler eDActiveMovieEvents2_DblClickEventHandler;
        /// <summary>
        /// DActiveMovieEvents_ClickEventHandler Event Delegate
        /// </summary>
        private EventHandler eDActiveMovieEvents2_ClickEventHandler;
        /// <summary>
        /// DActiveMovieEvents_OpenCompleteEventHandler Event Delegate
        /// </summary>
        private EventHandler eDActiveMovieEvents2_OpenCompleteEventHandler;
        /// <summary>
        /// DActiveMovieEvents_TimerEventHandler Event Delegate
        /// </summary>
        private EventHandler eDActiveMovieEvents2_TimerEventHandler;
        /// <summary>
        /// DActiveMovieEvents_PositionChangeEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_PositionChangeEventHandler eDActiveMovieEvents2_PositionChangeEventHandler;
        /// <summary>
        /// DActiveMovieEvents_StateChangeEventHandler Event Delegate
        /// </summary>
        private DActiveMovieEvents2_StateChangeEventHandler eDActiveMovieEvents2_StateChangeEventHandler;
        /// <summary>
        /// on ActiveX property get/set methods 
        /// </summary>
        [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 ImageSourceWidth
        {
            // Read-only, since there is no setter; each read goes to the control and nothing is
            // cached here.
            get
            {
                // Throws NullReferenceException while ocx is unset, which is before
                // AttachInterfaces has cast the control or after that cast failed.
                return ocx.ImageSourceWidth;
            }
        }
        
        /// <summary>
        /// DispId ties the property to the control's dispatch member with that id. Hidden keeps the
        /// designer from writing the property into generated code, as on every property here.
        /// </summary>
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 ImageSourceHeight
        {
            get
            {
                return ocx.ImageSourceHeight;
            }
        }
        
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String Author
        {
            get
            {
                return ocx.Author;
            }
        }
        
        [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String Title
        {
            get
            {
                return ocx.Title;
            }
        }
        
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String Copyright
        {
            get
            {
                return ocx.Copyright;
            }
        }
        
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String Description
        {
            get
            {
                return ocx.Description;
            }
        }
        
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String Rating
        {
            get
            {
                return ocx.Rating;
            }
        }
        
        /// <summary>
        /// Readable and writable; the setter passes the name straight to the control with no check,
        /// so what an empty or missing name does is up to the control.
        /// </summary>
        [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.String FileName
        {
            get
            {
                return ocx.FileName;
            }
            set
            {
                ocx.FileName = value;
            }
        }
        
        /// <summary>
        /// Read-only; the double is returned unchanged.
        /// </summary>
        [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Double Duration
        {
            get
            {
                return ocx.Duration;
            }
        }
        
        /// <summary>
        /// Writable; setting it hands the value to the control without clamping it to Duration or
        /// to the selection bounds.
        /// </summary>
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Double CurrentPosition
        {
            get
            {
                return ocx.CurrentPosition;
            }
            set
            {
                ocx.CurrentPosition = value;
            }
        }
        
        /// <summary>
        /// The int is forwarded as it is; zero or negative counts are not rejected here.
        /// </summary>
        [DispId(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 PlayCount
        {
            get
            {
                return ocx.PlayCount;
            }
            set
            {
                ocx.PlayCount = value;
            }
        }
        
        /// <summary>
        /// SelectionStart and SelectionEnd are set independently, so nothing here keeps the start
        /// before the end.
        /// </summary>
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Double SelectionStart
        {
            get
            {
                return ocx.SelectionStart;
            }
            set
            {
                ocx.SelectionStart = value;
            }
        }
        
        /// <summary>
        /// Like SelectionStart, written straight through without checks.
        /// </summary>
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Double SelectionEnd
        {
            get
            {
                return ocx.SelectionEnd;
            }
            set
            {
                ocx.SelectionEnd = value;
            }
        }
        
        /// <summary>
        /// Read-only. State changes are also reported by the StateChange event, whose arguments
        /// carry the state as an int rather than as StateConstants.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.StateConstants CurrentState
        {
            get
            {
                return ocx.CurrentState;
            }
        }
        
        /// <summary>
        /// Any double is forwarded, including zero or negative values; the control decides what
        /// they do.
        /// </summary>
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Double Rate
        {
            get
            {
                return ocx.Rate;
            }
            set
            {
                ocx.Rate = value;
            }
        }
        
        /// <summary>
        /// Volume and Balance are plain ints passed both ways unchanged, with no range enforced
        /// here.
        /// </summary>
        [DispId(19)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 Volume
        {
            get
            {
                return ocx.Volume;
            }
            set
            {
                ocx.Volume = value;
            }
        }
        
        /// <summary>
        /// No range check, as with Volume.
        /// </summary>
        [DispId(20)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 Balance
        {
            get
            {
                return ocx.Balance;
            }
            set
            {
                ocx.Balance = value;
            }
        }
        
        /// <summary>
        /// The boolean flags from here on are forwarded both ways with no state kept in the
        /// wrapper, so the control's value is the only copy.
        /// </summary>
        [DispId(21)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean EnableContextMenu
        {
            get
            {
                return ocx.EnableContextMenu;
            }
            set
            {
                ocx.EnableContextMenu = value;
            }
        }
        
        /// <summary>
        /// Reading after a write returns whatever the control now reports, not the value last
        /// written here.
        /// </summary>
        [DispId(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean ShowDisplay
        {
            get
            {
                return ocx.ShowDisplay;
            }
            set
            {
                ocx.ShowDisplay = value;
            }
        }
        
        /// <summary>
        /// Each show and enable flag is independent; none of the setters here changes another.
        /// </summary>
        [DispId(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean ShowControls
        {
            get
            {
                return ocx.ShowControls;
            }
            set
            {
                ocx.ShowControls = value;
            }
        }
        
        [DispId(24)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean ShowPositionControls
        {
            get
            {
                return ocx.ShowPositionControls;
            }
            set
            {
                ocx.ShowPositionControls = value;
            }
        }
        
        [DispId(25)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean ShowSelectionControls
        {
            get
            {
                return ocx.ShowSelectionControls;
            }
            set
            {
                ocx.ShowSelectionControls = value;
            }
        }
        
        [DispId(26)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean ShowTracker
        {
            get
            {
                return ocx.ShowTracker;
            }
            set
            {
                ocx.ShowTracker = value;
            }
        }
        
        [DispId(27)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean EnablePositionControls
        {
            get
            {
                return ocx.EnablePositionControls;
            }
            set
            {
                ocx.EnablePositionControls = value;
            }
        }
        
        [DispId(28)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean EnableSelectionControls
        {
            get
            {
                return ocx.EnableSelectionControls;
            }
            set
            {
                ocx.EnableSelectionControls = value;
            }
        }
        
        [DispId(29)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean EnableTracker
        {
            get
            {
                return ocx.EnableTracker;
            }
            set
            {
                ocx.EnableTracker = value;
            }
        }
        
        [DispId(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean AllowHideDisplay
        {
            get
            {
                return ocx.AllowHideDisplay;
            }
            set
            {
                ocx.AllowHideDisplay = value;
            }
        }
        
        [DispId(31)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean AllowHideControls
        {
            get
            {
                return ocx.AllowHideControls;
            }
            set
            {
                ocx.AllowHideControls = value;
            }
        }
        
        /// <summary>
        /// Handlers of DisplayModeChange get an empty EventArgs, so any value they need has to be
        /// read from properties such as this one.
        /// </summary>
        [DispId(32)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.DisplayModeConstants DisplayMode
        {
            get
            {
                return ocx.DisplayMode;
            }
            set
            {
                ocx.DisplayMode = value;
            }
        }
        
        [DispId(33)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean AllowChangeDisplayMode
        {
            get
            {
                return ocx.AllowChangeDisplayMode;
            }
            set
            {
                ocx.AllowChangeDisplayMode = value;
            }
        }
        
        /// <summary>
        /// Typed as object, so callers must cast the returned object themselves; the setter
        /// forwards any object, null included.
        /// </summary>
        [DispId(34)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Object FilterGraph
        {
            get
            {
                return ocx.FilterGraph;
            }
            set
            {
                ocx.FilterGraph = value;
            }
        }
        
        /// <summary>
        /// The read-only object counterpart of FilterGraph, returned without a cast.
        /// </summary>
        [DispId(35)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Object FilterGraphDispatch
        {
            get
            {
                return ocx.FilterGraphDispatch;
            }
        }
        
        /// <summary>
        /// Colors travel as unsigned ints, not as System.Drawing.Color, so callers must convert
        /// them themselves.
        /// </summary>
        [DispId(36)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.UInt32 DisplayForeColor
        {
            get
            {
                return ocx.DisplayForeColor;
            }
            set
            {
                ocx.DisplayForeColor = value;
            }
        }
        
        [DispId(37)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.UInt32 DisplayBackColor
        {
            get
            {
                return ocx.DisplayBackColor;
            }
            set
            {
                ocx.DisplayBackColor = value;
            }
        }
        
        /// <summary>
        /// The enum value is forwarded without checking that it is defined.
        /// </summary>
        [DispId(38)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.WindowSizeConstants MovieWindowSize
        {
            get
            {
                return ocx.MovieWindowSize;
            }
            set
            {
                ocx.MovieWindowSize = value;
            }
        }
        
        [DispId(39)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean FullScreenMode
        {
            get
            {
                return ocx.FullScreenMode;
            }
            set
            {
                ocx.FullScreenMode = value;
            }
        }
        
        [DispId(40)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean AutoStart
        {
            get
            {
                return ocx.AutoStart;
            }
            set
            {
                ocx.AutoStart = value;
            }
        }
        
        [DispId(41)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Boolean AutoRewind
        {
            get
            {
                return ocx.AutoRewind;
            }
            set
            {
                ocx.AutoRewind = value;
            }
        }
        
        /// <summary>
        /// Browsable(false) keeps this out of the property grid. The value is read from the control
        /// each time and is a separate property from the Handle the wrapper itself exposes.
        /// </summary>
        [DispId(-515)]
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.Int32")]
        public virtual System.Int32 hWnd
        {
            get
            {
                return ocx.hWnd;
            }
        }
        
        [DispId(-520)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.AppearanceConstants Appearance
        {
            get
            {
                return ocx.Appearance;
            }
            set
            {
                ocx.Appearance = value;
            }
        }
        
        [DispId(42)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.BorderStyleConstants BorderStyle
        {
            get
            {
                return ocx.BorderStyle;
            }
            set
            {
                ocx.BorderStyle = value;
            }
        }
        
        /// <summary>
        /// Overrides Control.Enabled so the flag lives on both sides: in the wrapper's base
        /// property and in the control.
        /// </summary>
        [BrowsableAttribute(true)]
        [DispId(-514)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                // Reads the control only when ocx is set and PropsValid reports the properties
                // usable. Otherwise it returns the base value, so reading before the control
                // exists does not throw.
                if (((ocx != null) 
                            && PropsValid()))
                {
                    return ocx.Enabled;
                }
                else
                {
                    return base.Enabled;
                }
            }
            set
            {
                // The base value is set first and always, so it holds the last written value even
                // when no control exists yet.
                base.Enabled = value;
                // The control is updated only once ocx is set; nothing in this class later pushes
                // an earlier value to it.
                if ((ocx != null))
                {
                    ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Browsable(false) hides it from the property grid; it is read-only and forwarded like the
        /// rest.
        /// </summary>
        [DispId(1610743885)]
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 Info
        {
            get
            {
                return ocx.Info;
            }
        }
        
        /// <summary>
        /// A read-only snapshot; changes are also announced through ReadyStateChange, which uses
        /// the same enum type.
        /// </summary>
        [DispId(-525)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AMovie.ReadyStateConstants ReadyState
        {
            get
            {
                return ocx.ReadyState;
            }
        }
        
        /// <summary>
        /// Returned as object; nothing here casts or wraps it.
        /// </summary>
        [DispId(1111)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Object MediaPlayer
        {
            get
            {
                return ocx.MediaPlayer;
            }
        }
        
        /// <summary>
        /// ScriptCommand event
        /// </summary>
        public event DActiveMovieEvents2_ScriptCommandEventHandler ScriptCommand
        {
            // Synchronized locks this instance for the call, so adds and removes on any of the
            // events here run one at a time. The RaiseOn methods do not take the lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine with a null field yields the new handler alone; adding the same
                // handler twice makes it run twice per event.
                eDActiveMovieEvents2_ScriptCommandEventHandler = ((DActiveMovieEvents2_ScriptCommandEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_ScriptCommandEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Delegate.Remove takes out the last matching entry. After two adds of h, one
                // remove leaves one h; removing an absent handler changes nothing; removing the
                // last one sets the field back to null.
                eDActiveMovieEvents2_ScriptCommandEventHandler = ((DActiveMovieEvents2_ScriptCommandEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_ScriptCommandEventHandler, value)));
            }
        }
        
        /// <summary>
        /// ReadyStateChange event
        /// </summary>
        public event DActiveMovieEvents2_ReadyStateChangeEventHandler ReadyStateChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Uses the same combine pattern, storing into the field that
                // RaiseOnReadyStateChange reads.
                eDActiveMovieEvents2_ReadyStateChangeEventHandler = ((DActiveMovieEvents2_ReadyStateChangeEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_ReadyStateChangeEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_ReadyStateChangeEventHandler = ((DActiveMovieEvents2_ReadyStateChangeEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_ReadyStateChangeEventHandler, value)));
            }
        }
        
        /// <summary>
        /// DisplayModeChange event
        /// </summary>
        public event EventHandler DisplayModeChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_DisplayModeChangeEventHandler = ((EventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_DisplayModeChangeEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_DisplayModeChangeEventHandler = ((EventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_DisplayModeChangeEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Error event
        /// </summary>
        public event DActiveMovieEvents2_ErrorEventHandler Error
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Error handlers share one argument object in call order, so a later handler sees
                // changes to description, source or cancelDisplay made by an earlier one. The
                // final values are copied back to the caller.
                eDActiveMovieEvents2_ErrorEventHandler = ((DActiveMovieEvents2_ErrorEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_ErrorEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_ErrorEventHandler = ((DActiveMovieEvents2_ErrorEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_ErrorEventHandler, value)));
            }
        }
        
        /// <summary>
        /// MouseUpEvent event
        /// </summary>
        public event DActiveMovieEvents2_MouseUpEventHandler MouseUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // A separate event from the inherited Control.MouseUp; the multicaster's MouseUp
                // callback reaches only handlers added here.
                eDActiveMovieEvents2_MouseUpEventHandler = ((DActiveMovieEvents2_MouseUpEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_MouseUpEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_MouseUpEventHandler = ((DActiveMovieEvents2_MouseUpEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_MouseUpEventHandler, value)));
            }
        }
        
        /// <summary>
        /// MouseMoveEvent event
        /// </summary>
        public event DActiveMovieEvents2_MouseMoveEventHandler MouseMoveEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Likewise separate from Control.MouseMove.
                eDActiveMovieEvents2_MouseMoveEventHandler = ((DActiveMovieEvents2_MouseMoveEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_MouseMoveEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_MouseMoveEventHandler = ((DActiveMovieEvents2_MouseMoveEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_MouseMoveEventHandler, value)));
            }
        }
        
        /// <summary>
        /// MouseDownEvent event
        /// </summary>
        public event DActiveMovieEvents2_MouseDownEventHandler MouseDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Likewise separate from Control.MouseDown.
                eDActiveMovieEvents2_MouseDownEventHandler = ((DActiveMovieEvents2_MouseDownEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_MouseDownEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_MouseDownEventHandler = ((DActiveMovieEvents2_MouseDownEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_MouseDownEventHandler, value)));
            }
        }
        
        /// <summary>
        /// KeyPressEvent event
        /// </summary>
        public event DActiveMovieEvents2_KeyPressEventHandler KeyPressEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Separate from Control.KeyPress; handlers get a short keyAscii field rather than
                // KeyPressEventArgs.
                eDActiveMovieEvents2_KeyPressEventHandler = ((DActiveMovieEvents2_KeyPressEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_KeyPressEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_KeyPressEventHandler = ((DActiveMovieEvents2_KeyPressEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_KeyPressEventHandler, value)));
            }
        }
        
        /// <summary>
        /// KeyUpEvent event
        /// </summary>
        public event DActiveMovieEvents2_KeyUpEventHandler KeyUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_KeyUpEventHandler = ((DActiveMovieEvents2_KeyUpEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_KeyUpEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_KeyUpEventHandler = ((DActiveMovieEvents2_KeyUpEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_KeyUpEventHandler, value)));
            }
        }
        
        /// <summary>
        /// KeyDownEvent event
        /// </summary>
        public event DActiveMovieEvents2_KeyDownEventHandler KeyDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_KeyDownEventHandler = ((DActiveMovieEvents2_KeyDownEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_KeyDownEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_KeyDownEventHandler = ((DActiveMovieEvents2_KeyDownEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_KeyDownEventHandler, value)));
            }
        }
        
        /// <summary>
        /// DblClick event
        /// </summary>
        public event EventHandler DblClick
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Carries no data, so handlers use plain EventHandler and get a fresh EventArgs on
                // each callback.
                eDActiveMovieEvents2_DblClickEventHandler = ((EventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_DblClickEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_DblClickEventHandler = ((EventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_DblClickEventHandler, value)));
            }
        }
        
        /// <summary>
        /// ClickEvent event
        /// </summary>
        public event EventHandler ClickEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Backs RaiseOnClickEvent; the inherited Click event is not raised by the
                // control's callbacks here.
                eDActiveMovieEvents2_ClickEventHandler = ((EventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_ClickEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_ClickEventHandler = ((EventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_ClickEventHandler, value)));
            }
        }
        
        /// <summary>
        /// OpenComplete event
        /// </summary>
        public event EventHandler OpenComplete
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_OpenCompleteEventHandler = ((EventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_OpenCompleteEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_OpenCompleteEventHandler = ((EventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_OpenCompleteEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Timer event
        /// </summary>
        public event EventHandler Timer
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_TimerEventHandler = ((EventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_TimerEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_TimerEventHandler = ((EventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_TimerEventHandler, value)));
            }
        }
        
        /// <summary>
        /// PositionChange event
        /// </summary>
        public event DActiveMovieEvents2_PositionChangeEventHandler PositionChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                eDActiveMovieEvents2_PositionChangeEventHandler = ((DActiveMovieEvents2_PositionChangeEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_PositionChangeEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_PositionChangeEventHandler = ((DActiveMovieEvents2_PositionChangeEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_PositionChangeEventHandler, value)));
            }
        }
        
        /// <summary>
        /// StateChange event
        /// </summary>
        public event DActiveMovieEvents2_StateChangeEventHandler StateChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // The designer's default event, as set by DefaultEvent on the class.
                eDActiveMovieEvents2_StateChangeEventHandler = ((DActiveMovieEvents2_StateChangeEventHandler)(System.Delegate.Combine(eDActiveMovieEvents2_StateChangeEventHandler, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                eDActiveMovieEvents2_StateChangeEventHandler = ((DActiveMovieEvents2_StateChangeEventHandler)(System.Delegate.Remove(eDActiveMovieEvents2_StateChangeEventHandler, value)));
            }
        }
        
        /// <summary>
        /// active x method wrappers
        /// </summary>
        public virtual System.Boolean IsSoundCardEnabled()
        {
            // Returns the control's answer directly; like the calls below, it throws
            // NullReferenceException while ocx is unset.
            return ocx.IsSoundCardEnabled();
        }
        
        /// <summary>
        /// Stop, Pause and Run each make a single call on the control and report nothing back; read
        /// CurrentState afterwards for the result.
        /// </summary>
        public virtual void Stop()
        {
            ocx.Stop();
        }
        
        public virtual void Pause()
        {
            ocx.Pause();
        }
        
        public virtual void Run()
        {
            ocx.Run();
        }
        
        /// <summary>
        /// Forwards to the control's about box call; the wrapper shows nothing itself.
        /// </summary>
        public virtual void AboutBox()
        {
            ocx.AboutBox();
        }
        
        /// create the event multicaster and connects to it
        protected override void CreateSink()
        {
            // Exceptions from either step are caught and dropped, so after a failed connection no
            // handler here is ever called.
            try
            {
                // The multicaster is created first because the cookie needs it as the sink object;
                // it keeps this wrapper as its parent.
                eventMulticaster = new AxActiveMovieEventMulticaster(this);
                // Connects the multicaster to the control's connection point for
                // DActiveMovieEvents2. If the control offers no such point, the constructor throws
                // and cookie stays null.
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(DActiveMovieEvents2));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// disconnect from the event multicaster
        protected override void DetachSink()
        {
            // Disconnect ends the connection, so the control stops calling the multicaster.
            // Errors, including a null cookie when CreateSink failed, are caught and dropped.
            try
            {
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// called when the ocx is created, it is used to cache the ocx
        protected override void AttachInterfaces()
        {
            // The cast below is the only place ocx is set. A null from GetOcx casts to null
            // without an exception, and an object without IActiveMovie3 throws; that exception is
            // dropped, so ocx stays null in both cases.
            try
            {
                ocx = ((IActiveMovie3)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// delegate method which fires the ScriptCommand event
        /// </summary>
        internal void RaiseOnScriptCommand(object sender, DActiveMovieEvents2_ScriptCommandEvent e)
        {
            // The null check is needed because an event with no handlers has a null field.
            // Handlers then run synchronously in the order they were added, and an exception from
            // one skips the rest and returns to the multicaster.
            if ((this.eDActiveMovieEvents2_ScriptCommandEventHandler != null))
            {
                // sender is the value the multicaster passes, which is this wrapper.
                this.eDActiveMovieEvents2_ScriptCommandEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the ReadyStateChange event
        /// </summary>
        internal void RaiseOnReadyStateChange(object sender, DActiveMovieEvents2_ReadyStateChangeEvent e)
        {
            if ((this.eDActiveMovieEvents2_ReadyStateChangeEventHandler != null))
            {
                this.eDActiveMovieEvents2_ReadyStateChangeEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the DisplayModeChange event
        /// </summary>
        internal void RaiseOnDisplayModeChange(object sender, System.EventArgs e)
        {
            if ((this.eDActiveMovieEvents2_DisplayModeChangeEventHandler != null))
            {
                this.eDActiveMovieEvents2_DisplayModeChangeEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the Error event
        /// </summary>
        internal void RaiseOnError(object sender, DActiveMovieEvents2_ErrorEvent e)
        {
            // The same e object goes to every handler, and the multicaster reads its fields back
            // after this returns.
            if ((this.eDActiveMovieEvents2_ErrorEventHandler != null))
            {
                this.eDActiveMovieEvents2_ErrorEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the MouseUpEvent event
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, DActiveMovieEvents2_MouseUpEvent e)
        {
            if ((this.eDActiveMovieEvents2_MouseUpEventHandler != null))
            {
                this.eDActiveMovieEvents2_MouseUpEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the MouseMoveEvent event
        /// </summary>
        internal void RaiseOnMouseMoveEvent(object sender, DActiveMovieEvents2_MouseMoveEvent e)
        {
            if ((this.eDActiveMovieEvents2_MouseMoveEventHandler != null))
            {
                this.eDActiveMovieEvents2_MouseMoveEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the MouseDownEvent event
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, DActiveMovieEvents2_MouseDownEvent e)
        {
            if ((this.eDActiveMovieEvents2_MouseDownEventHandler != null))
            {
                this.eDActiveMovieEvents2_MouseDownEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the KeyPressEvent event
        /// </summary>
        internal void RaiseOnKeyPressEvent(object sender, DActiveMovieEvents2_KeyPressEvent e)
        {
            if ((this.eDActiveMovieEvents2_KeyPressEventHandler != null))
            {
                this.eDActiveMovieEvents2_KeyPressEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the KeyUpEvent event
        /// </summary>
        internal void RaiseOnKeyUpEvent(object sender, DActiveMovieEvents2_KeyUpEvent e)
        {
            if ((this.eDActiveMovieEvents2_KeyUpEventHandler != null))
            {
                this.eDActiveMovieEvents2_KeyUpEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the KeyDownEvent event
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, DActiveMovieEvents2_KeyDownEvent e)
        {
            if ((this.eDActiveMovieEvents2_KeyDownEventHandler != null))
            {
                this.eDActiveMovieEvents2_KeyDownEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the DblClick event
        /// </summary>
        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((this.eDActiveMovieEvents2_DblClickEventHandler != null))
            {
                this.eDActiveMovieEvents2_DblClickEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the ClickEvent event
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e)
        {
            if ((this.eDActiveMovieEvents2_ClickEventHandler != null))
            {
                this.eDActiveMovieEvents2_ClickEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the OpenComplete event
        /// </summary>
        internal void RaiseOnOpenComplete(object sender, System.EventArgs e)
        {
            if ((this.eDActiveMovieEvents2_OpenCompleteEventHandler != null))
            {
                this.eDActiveMovieEvents2_OpenCompleteEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the Timer event
        /// </summary>
        internal void RaiseOnTimer(object sender, System.EventArgs e)
        {
            if ((this.eDActiveMovieEvents2_TimerEventHandler != null))
            {
                this.eDActiveMovieEvents2_TimerEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the PositionChange event
        /// </summary>
        internal void RaiseOnPositionChange(object sender, DActiveMovieEvents2_PositionChangeEvent e)
        {
            if ((this.eDActiveMovieEvents2_PositionChangeEventHandler != null))
            {
                this.eDActiveMovieEvents2_PositionChangeEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// delegate method which fires the StateChange event
        /// </summary>
        internal void RaiseOnStateChange(object sender, DActiveMovieEvents2_StateChangeEvent e)
        {
            if ((this.eDActiveMovieEvents2_StateChangeEventHandler != null))
            {
                this.eDActiveMovieEvents2_StateChangeEventHandler(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Event arguments for ScriptCommand
    /// </summary>
    public class DActiveMovieEvents2_ScriptCommandEvent
    {
        /// <summary>
        /// The fields are public and writable, but nothing reads them back after the handlers run,
        /// unlike the Error arguments.
        /// </summary>
        public string bstrType;
        public string bstrText;
        public DActiveMovieEvents2_ScriptCommandEvent(string bstrType, string bstrText)
        {
            this.bstrType = bstrType;
            this.bstrText = bstrText;
        }
    }
    /// <summary>
    /// Event arguments for ReadyStateChange
    /// </summary>

    public class DActiveMovieEvents2_ReadyStateChangeEvent
    {
        /// <summary>
        /// Holds the enum value as given, without a check that it is defined.
        /// </summary>
        public AMovie.ReadyStateConstants readyState;
        public DActiveMovieEvents2_ReadyStateChangeEvent(AMovie.ReadyStateConstants readyState)
        {
            this.readyState = readyState;
        }
    }
    /// <summary>
    /// Event arguments for Error
    /// </summary>

    public class DActiveMovieEvents2_ErrorEvent
    {
        /// <summary>
        /// sCode is kept as received; description, source and cancelDisplay are the three fields
        /// the multicaster copies back to the caller.
        /// </summary>
        public System.Int16 sCode;
        public string description;
        public string source;
        /// <summary>
        /// Starts as the constructor value, which the multicaster always passes as false.
        /// </summary>
        public bool cancelDisplay;
        public DActiveMovieEvents2_ErrorEvent(System.Int16 sCode, string description, string source, bool cancelDisplay)
        {
            this.sCode = sCode;
            this.description = description;
            this.source = source;
            this.cancelDisplay = cancelDisplay;
        }
    }
    /// <summary>
    /// Event arguments for MouseUp
    /// </summary>

    public class DActiveMovieEvents2_MouseUpEvent
    {
        /// <summary>
        /// The mouse argument classes share this layout; each is constructed once per callback and
        /// not reused.
        /// </summary>
        public System.Int16 button;
        public System.Int16 shift;
        public int x;
        public int y;
        public DActiveMovieEvents2_MouseUpEvent(System.Int16 button, System.Int16 shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Event arguments for MouseMove
    /// </summary>

    public class DActiveMovieEvents2_MouseMoveEvent
    {
        public System.Int16 button;
        public System.Int16 shift;
        public int x;
        public int y;
        public DActiveMovieEvents2_MouseMoveEvent(System.Int16 button, System.Int16 shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Event arguments for MouseDown
    /// </summary>

    public class DActiveMovieEvents2_MouseDownEvent
    {
        public System.Int16 button;
        public System.Int16 shift;
        public int x;
        public int y;
        public DActiveMovieEvents2_MouseDownEvent(System.Int16 button, System.Int16 shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Event arguments for KeyPress
    /// </summary>

    public class DActiveMovieEvents2_KeyPressEvent
    {
        /// <summary>
        /// The key value stays a 16-bit integer; no conversion to char happens here.
        /// </summary>
        public System.Int16 keyAscii;
        public DActiveMovieEvents2_KeyPressEvent(System.Int16 keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }
    /// <summary>
    /// Event arguments for KeyUp
    /// </summary>

    public class DActiveMovieEvents2_KeyUpEvent
    {
        /// <summary>
        /// KeyUp and KeyDown use separate but identical layouts, so a handler typed for one does
        /// not fit the other's delegate.
        /// </summary>
        public System.Int16 keyCode;
        public System.Int16 shift;
        public DActiveMovieEvents2_KeyUpEvent(System.Int16 keyCode, System.Int16 shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    /// <summary>
    /// Event arguments for KeyDown
    /// </summary>

    public class DActiveMovieEvents2_KeyDownEvent
    {
        public System.Int16 keyCode;
        public System.Int16 shift;
        public DActiveMovieEvents2_KeyDownEvent(System.Int16 keyCode, System.Int16 shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    /// <summary>
    /// Event arguments for PositionChange
    /// </summary>

    public class DActiveMovieEvents2_PositionChangeEvent
    {
        /// <summary>
        /// Positions are doubles stored as passed. For example, a callback with 2.0 and 1.0 keeps
        /// oldPosition 2.0 and newPosition 1.0, a move backward, with no reordering.
        /// </summary>
        public double oldPosition;
        public double newPosition;
        public DActiveMovieEvents2_PositionChangeEvent(double oldPosition, double newPosition)
        {
            this.oldPosition = oldPosition;
            this.newPosition = newPosition;
        }
    }
    /// <summary>
    /// Event arguments for StateChange
    /// </summary>

    public class DActiveMovieEvents2_StateChangeEvent
    {
        /// <summary>
        /// Both states are raw ints, so comparing them with CurrentState's StateConstants needs a
        /// cast.
        /// </summary>
        public int oldState;
        public int newState;
        public DActiveMovieEvents2_StateChangeEvent(int oldState, int newState)
        {
            this.oldState = oldState;
            this.newState = newState;
        }
    }
}
#pragma warning restore 1591
