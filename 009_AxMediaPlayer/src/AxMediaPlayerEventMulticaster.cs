//
// AxMediaPlayerEventMulticaster.cs
//

using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMediaPlayer {
  /// <summary>
  /// This class contains the event handlers called by the activex control
  /// </summary>
  [ComVisible(true), ClassInterface(ClassInterfaceType.AutoDispatch)]
  public class AxMediaPlayerEventMulticaster : MediaPlayer._MediaPlayerEvents {
    /// <summary>
    /// The control that every callback in this class raises its events on. It is set once by the
    /// constructor and then passed both as the target of each Raise call and as the sender that
    /// handlers receive.
    /// </summary>
    AxMediaPlayer axMediaPlayer1;

    /// <summary>
    /// The control's CreateSink creates this object, passing the control itself. It then registers
    /// the object as the sink for the component's event connection point, and the component calls
    /// the methods below through that registration.
    /// </summary>
    public AxMediaPlayerEventMulticaster(AxMediaPlayer axMediaPlayer1) {
      this.axMediaPlayer1 = axMediaPlayer1;
    }

    /// <summary>
    /// Every callback follows one pattern. It wraps the COM arguments in a new event-args object
    /// and hands that object to the matching internal Raise method on the control, which invokes
    /// subscribers only if any are attached. The control, not this sink, is given as sender, so
    /// handlers can cast sender straight to AxMediaPlayer.
    /// </summary>
    public virtual void ReadyStateChange(MediaPlayer.MPReadyStateConstants ReadyState) {
        axMediaPlayer1.RaiseOnReadyStateChange(axMediaPlayer1, new _MediaPlayerEvents_ReadyStateChangeEvent(ReadyState));
    }

    /// <summary>
    /// Notifications that carry no data get a fresh EventArgs instead of a typed args object. This
    /// matches the plain System.EventHandler events the control declares for them.
    /// </summary>
    public virtual void DisplayModeChange(){
        axMediaPlayer1.RaiseOnDisplayModeChange(axMediaPlayer1, new EventArgs());
    }

    public virtual void PositionChange(double oldPosition, double newPosition) {
        axMediaPlayer1.RaiseOnPositionChange(axMediaPlayer1, new _MediaPlayerEvents_PositionChangeEvent(oldPosition, newPosition));
    }

    public virtual void Disconnect(int result) {
        axMediaPlayer1.RaiseOnDisconnect(axMediaPlayer1, new _MediaPlayerEvents_DisconnectEvent(result));
    }

    public virtual void NewStream(){
        axMediaPlayer1.RaiseOnNewStream(axMediaPlayer1, new EventArgs());
    }

    public virtual void Warning(int WarningType, int param, string Description) {
      axMediaPlayer1.RaiseOnWarning(axMediaPlayer1, new _MediaPlayerEvents_WarningEvent(WarningType,param,Description));
    }

    public virtual void MarkerHit(int MarkerNum) {
      axMediaPlayer1.RaiseOnMarkerHit(axMediaPlayer1, new _MediaPlayerEvents_MarkerHitEvent(MarkerNum));
    }

    public virtual void Error(){
        axMediaPlayer1.RaiseOnError(axMediaPlayer1, new EventArgs());
    }

    public virtual void Buffering(bool Start) {
      axMediaPlayer1.RaiseOnBuffering(axMediaPlayer1, new _MediaPlayerEvents_BufferingEvent(Start));
    }

    public virtual void ScriptCommand(string scType, string Param) {
      axMediaPlayer1.RaiseOnScriptCommand(axMediaPlayer1, new _MediaPlayerEvents_ScriptCommandEvent(scType,Param));
    }

    /// <summary>
    /// The play state arrives as an enum, but the args constructor is given its underlying integer.
    /// ReadyStateChange, by contrast, passes its enum through unchanged.
    /// </summary>
    public virtual void PlayStateChange(MediaPlayer.MPPlayStateConstants NewState) {
      axMediaPlayer1.RaiseOnPlayStateChange(axMediaPlayer1, new _MediaPlayerEvents_PlayStateChangeEvent((int)NewState));
    }

    /// <summary>
    /// As with PlayStateChange, the open state enum is converted to its integer value before it is
    /// wrapped.
    /// </summary>
    public virtual void OpenStateChange(MediaPlayer.MPOpenStateConstants NewState) {
      axMediaPlayer1.RaiseOnOpenStateChange(axMediaPlayer1, new _MediaPlayerEvents_OpenStateChangeEvent((int)NewState));
    }

    public virtual void DblClick(short nShiftState, int fX, int fY) {
      axMediaPlayer1.RaiseOnDblClick(axMediaPlayer1, new _MediaPlayerEvents_DblClickEvent(nShiftState,fX,fY));
    }

    /// <summary>
    /// Mouse callbacks pass button, shift state and coordinates through in the order received.
    /// Nothing here converts them to Windows Forms MouseEventArgs or to client coordinates.
    /// Handlers on the inherited Control mouse events are not called by this path.
    /// </summary>
    public virtual void ClickEvent(short nButton, short nShiftState, int fX, int fY) {
        axMediaPlayer1.RaiseOnClickEvent(axMediaPlayer1, new _MediaPlayerEvents_ClickEvent(nButton,nShiftState,fX,fY));
    }

    public virtual void MouseUpEvent(short nButton, short nShiftState, int fX, int fY) {
        axMediaPlayer1.RaiseOnMouseUpEvent(axMediaPlayer1, new _MediaPlayerEvents_MouseUpEvent(nButton,nShiftState,fX,fY));
    }

    public virtual void MouseDownEvent(short nButton, short nShiftState, int fX, int fY) {
      axMediaPlayer1.RaiseOnMouseDownEvent(axMediaPlayer1, new _MediaPlayerEvents_MouseDownEvent(nButton,nShiftState,fX,fY));
    }

    public virtual void MouseMoveEvent(short nButton, short nShiftState, int fX, int fY) {
        axMediaPlayer1.RaiseOnMouseMoveEvent(axMediaPlayer1, new _MediaPlayerEvents_MouseMoveEvent(nButton,nShiftState,fX,fY));
    }

    public virtual void KeyPressEvent(short nChar) {
      axMediaPlayer1.RaiseOnKeyPressEvent(axMediaPlayer1, new _MediaPlayerEvents_KeyPressEvent(nChar));
    }

    public virtual void KeyUpEvent(short nChar, short nShiftState) {
      axMediaPlayer1.RaiseOnKeyUpEvent(axMediaPlayer1, new _MediaPlayerEvents_KeyUpEvent(nChar,nShiftState));
    }

    public virtual void KeyDownEvent(short nChar, short nShiftState) {
      axMediaPlayer1.RaiseOnKeyDownEvent(axMediaPlayer1, new _MediaPlayerEvents_KeyDownEvent(nChar,nShiftState));
    }

    public virtual void EndOfStream(int Result) {
      axMediaPlayer1.RaiseOnEndOfStream(axMediaPlayer1, new _MediaPlayerEvents_EndOfStreamEvent(Result));
    }

    /// <summary>
    /// The parameter array is handed on as received. This method neither copies it nor checks its
    /// length against nEvent.
    /// </summary>
    public virtual void DVDNotify(int nEvent, object[] EventParams) {
      axMediaPlayer1.RaiseOnDVDNotify(axMediaPlayer1, new _MediaPlayerEvents_DVDNotifyEvent(nEvent,EventParams));
    }
  }
}
