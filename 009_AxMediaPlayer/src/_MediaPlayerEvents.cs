/*
 * Each media player event that carries data gets a delegate of the form (sender, args) and an args
 * class. The constructor of each args class stores every parameter in the public field of the same
 * name. The classes don't derive from EventArgs and check nothing, so nulls and any numbers are
 * kept as given, and the fields stay writable after construction. EventTests shows the wrapper
 * raising PositionChange with itself as sender and such an object built from the multicaster's
 * arguments.
 */
namespace AxMediaPlayer
{
    /// <summary>
    /// Each delegate takes the raising object as sender and the args class declared right after it.
    /// </summary>
    public delegate void _MediaPlayerEvents_ReadyStateChangeEventHandler(object sender, _MediaPlayerEvents_ReadyStateChangeEvent e);

    /// <summary>
    /// Holds the ready state as the MediaPlayer enumeration itself, not as an int.
    /// </summary>
    public class _MediaPlayerEvents_ReadyStateChangeEvent
    {
        public MediaPlayer.MPReadyStateConstants readyState;
        public _MediaPlayerEvents_ReadyStateChangeEvent(MediaPlayer.MPReadyStateConstants readyState)
        {
            this.readyState = readyState;
        }
    }

    public delegate void _MediaPlayerEvents_PositionChangeEventHandler(object sender, _MediaPlayerEvents_PositionChangeEvent e);

    /// <summary>
    /// Both positions are doubles kept in the order given, old first and new second; EventTests
    /// passes 1.5 and 9.25 and reads them back unchanged.
    /// </summary>
    public class _MediaPlayerEvents_PositionChangeEvent
    {
        public double oldPosition;
        public double newPosition;
        public _MediaPlayerEvents_PositionChangeEvent(double oldPosition, double newPosition)
        {
            this.oldPosition = oldPosition;
            this.newPosition = newPosition;
        }
    }

    public delegate void _MediaPlayerEvents_DisconnectEventHandler(object sender, _MediaPlayerEvents_DisconnectEvent e);

    /// <summary>
    /// Carries only an int result code.
    /// </summary>
    public class _MediaPlayerEvents_DisconnectEvent
    {
        public int result;
        public _MediaPlayerEvents_DisconnectEvent(int result)
        {
            this.result = result;
        }
    }

    public delegate void _MediaPlayerEvents_WarningEventHandler(object sender, _MediaPlayerEvents_WarningEvent e);

    /// <summary>
    /// The two ints and the description are kept side by side; description may be null, since
    /// nothing checks it.
    /// </summary>
    public class _MediaPlayerEvents_WarningEvent
    {
        public int warningType;
        public int param;
        public string description;
        public _MediaPlayerEvents_WarningEvent(int warningType, int param, string description)
        {
            this.warningType = warningType;
            this.param = param;
            this.description = description;
        }
    }

    public delegate void _MediaPlayerEvents_MarkerHitEventHandler(object sender, _MediaPlayerEvents_MarkerHitEvent e);

    /// <summary>
    /// Only the marker number, as an int.
    /// </summary>
    public class _MediaPlayerEvents_MarkerHitEvent
    {
        public int markerNum;
        public _MediaPlayerEvents_MarkerHitEvent(int markerNum)
        {
            this.markerNum = markerNum;
        }
    }

    public delegate void _MediaPlayerEvents_BufferingEventHandler(object sender, _MediaPlayerEvents_BufferingEvent e);

    public class _MediaPlayerEvents_BufferingEvent
    {
        public bool start;
        public _MediaPlayerEvents_BufferingEvent(bool start)
        {
            this.start = start;
        }
    }

    public delegate void _MediaPlayerEvents_ScriptCommandEventHandler(object sender, _MediaPlayerEvents_ScriptCommandEvent e);

    /// <summary>
    /// Both values are strings stored without checks, so either may be null or empty.
    /// </summary>
    public class _MediaPlayerEvents_ScriptCommandEvent
    {
        public string scType;
        public string param;
        public _MediaPlayerEvents_ScriptCommandEvent(string scType, string param)
        {
            this.scType = scType;
            this.param = param;
        }
    }

    public delegate void _MediaPlayerEvents_PlayStateChangeEventHandler(object sender, _MediaPlayerEvents_PlayStateChangeEvent e);

    /// <summary>
    /// Carries only the new state, so a handler that needs the previous one must keep it itself.
    /// </summary>
    public class _MediaPlayerEvents_PlayStateChangeEvent
    {
        public int newState;
        public _MediaPlayerEvents_PlayStateChangeEvent(int newState)
        {
            this.newState = newState;
        }
    }

    public delegate void _MediaPlayerEvents_OpenStateChangeEventHandler(object sender, _MediaPlayerEvents_OpenStateChangeEvent e);

    /// <summary>
    /// Like the PlayStateChange args, only the new state is stored.
    /// </summary>
    public class _MediaPlayerEvents_OpenStateChangeEvent
    {
        public int newState;
        public _MediaPlayerEvents_OpenStateChangeEvent(int newState)
        {
            this.newState = newState;
        }
    }

    public delegate void _MediaPlayerEvents_DblClickEventHandler(object sender, _MediaPlayerEvents_DblClickEvent e);

    /// <summary>
    /// Holds the shift state and position of a double click but, unlike the Click args, no button.
    /// </summary>
    public class _MediaPlayerEvents_DblClickEvent
    {
        public short nShiftState;
        public int fX;
        public int fY;
        public _MediaPlayerEvents_DblClickEvent(short nShiftState, int fX, int fY)
        {
            this.nShiftState = nShiftState;
            this.fX = fX;
            this.fY = fY;
        }
    }

    public delegate void _MediaPlayerEvents_ClickEventHandler(object sender, _MediaPlayerEvents_ClickEvent e);

    /// <summary>
    /// The Click, MouseUp, MouseDown and MouseMove args share one layout: button and shift state as
    /// short, x and y as int.
    /// </summary>
    public class _MediaPlayerEvents_ClickEvent
    {
        public short nButton;
        public short nShiftState;
        public int fX;
        public int fY;
        public _MediaPlayerEvents_ClickEvent(short nButton, short nShiftState, int fX, int fY)
        {
            this.nButton = nButton;
            this.nShiftState = nShiftState;
            this.fX = fX;
            this.fY = fY;
        }
    }

    public delegate void _MediaPlayerEvents_MouseUpEventHandler(object sender, _MediaPlayerEvents_MouseUpEvent e);

    public class _MediaPlayerEvents_MouseUpEvent
    {
        public short nButton;
        public short nShiftState;
        public int fX;
        public int fY;
        public _MediaPlayerEvents_MouseUpEvent(short nButton, short nShiftState, int fX, int fY)
        {
            this.nButton = nButton;
            this.nShiftState = nShiftState;
            this.fX = fX;
            this.fY = fY;
        }
    }

    public delegate void _MediaPlayerEvents_MouseDownEventHandler(object sender, _MediaPlayerEvents_MouseDownEvent e);

    public class _MediaPlayerEvents_MouseDownEvent
    {
        public short nButton;
        public short nShiftState;
        public int fX;
        public int fY;
        public _MediaPlayerEvents_MouseDownEvent(short nButton, short nShiftState, int fX, int fY)
        {
            this.nButton = nButton;
            this.nShiftState = nShiftState;
            this.fX = fX;
            this.fY = fY;
        }
    }

    public delegate void _MediaPlayerEvents_MouseMoveEventHandler(object sender, _MediaPlayerEvents_MouseMoveEvent e);

    /// <summary>
    /// These have the same four fields as the Click args, but they are separate types, so a handler
    /// written for one can't be attached to another's event.
    /// </summary>
    public class _MediaPlayerEvents_MouseMoveEvent
    {
        public short nButton;
        public short nShiftState;
        public int fX;
        public int fY;
        public _MediaPlayerEvents_MouseMoveEvent(short nButton, short nShiftState, int fX, int fY)
        {
            this.nButton = nButton;
            this.nShiftState = nShiftState;
            this.fX = fX;
            this.fY = fY;
        }
    }

    public delegate void _MediaPlayerEvents_KeyPressEventHandler(object sender, _MediaPlayerEvents_KeyPressEvent e);

    /// <summary>
    /// Only the character as a short, with no shift state, unlike the KeyUp and KeyDown args.
    /// </summary>
    public class _MediaPlayerEvents_KeyPressEvent
    {
        public short nChar;
        public _MediaPlayerEvents_KeyPressEvent(short nChar)
        {
            this.nChar = nChar;
        }
    }

    public delegate void _MediaPlayerEvents_KeyUpEventHandler(object sender, _MediaPlayerEvents_KeyUpEvent e);

    /// <summary>
    /// KeyUp and KeyDown args share the same two short fields.
    /// </summary>
    public class _MediaPlayerEvents_KeyUpEvent
    {
        public short nChar;
        public short nShiftState;
        public _MediaPlayerEvents_KeyUpEvent(short nChar, short nShiftState)
        {
            this.nChar = nChar;
            this.nShiftState = nShiftState;
        }
    }

    public delegate void _MediaPlayerEvents_KeyDownEventHandler(object sender, _MediaPlayerEvents_KeyDownEvent e);

    public class _MediaPlayerEvents_KeyDownEvent
    {
        public short nChar;
        public short nShiftState;
        public _MediaPlayerEvents_KeyDownEvent(short nChar, short nShiftState)
        {
            this.nChar = nChar;
            this.nShiftState = nShiftState;
        }
    }

    public delegate void _MediaPlayerEvents_EndOfStreamEventHandler(object sender, _MediaPlayerEvents_EndOfStreamEvent e);

    /// <summary>
    /// Only an int result code.
    /// </summary>
    public class _MediaPlayerEvents_EndOfStreamEvent
    {
        public int result;
        public _MediaPlayerEvents_EndOfStreamEvent(int result)
        {
            this.result = result;
        }
    }

    public delegate void _MediaPlayerEvents_DVDNotifyEventHandler(object sender, _MediaPlayerEvents_DVDNotifyEvent e);

    /// <summary>
    /// eventParams holds the caller's array itself, not a copy, so later changes to that array show
    /// through this field.
    /// </summary>
    public class _MediaPlayerEvents_DVDNotifyEvent
    {
        public int nEvent;
        public object[] eventParams;
        public _MediaPlayerEvents_DVDNotifyEvent(int nEvent, object[] eventParams)
        {
            this.nEvent = nEvent;
            this.eventParams = eventParams;
        }
    }
}
