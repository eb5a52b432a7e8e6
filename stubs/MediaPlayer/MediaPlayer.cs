/*
 * Stand-in for the interop types of the Windows Media Player ActiveX control (namespace MediaPlayer),
 * which a type-library import would make. There is no COM here and the control cannot be had, so these
 * are plain types holding only what 009's AxMediaPlayer wrapper and its multicaster use.
 */
namespace MediaPlayer
{
    /// <summary>
    /// Each of these enums is declared with no members in this stub, unlike the imported type
    /// library's enums, which name their constants, so only numeric casts can give them values
    /// here.
    /// </summary>
    public enum MPReadyStateConstants { }
    public enum MPPlayStateConstants { }
    public enum MPOpenStateConstants { }
    public enum MPDisplaySizeConstants { }
    public enum MPDisplayModeConstants { }
    public enum MPShowDialogConstants { }
    public enum MPMediaInfoType { }
    public enum MPMoreInfoType { }

    /// <summary>
    /// Declares no members in this stub, whereas the imported interface carries the player's DVD
    /// methods and properties.
    /// </summary>
    public interface IMediaPlayerDvd
    {
    }

    // The control's dispatch interface, as AxMediaPlayer reads, sets and calls it.
    public interface IMediaPlayer2
    {
        /// <summary>
        /// These interfaces carry no ComImport, Guid or DispId attributes in this stub, unlike a
        /// type-library import, so they cannot reach a real control and only the code that
        /// implements them decides what each member returns.
        /// </summary>
        double CurrentPosition { get; set; }
        double Duration { get; }
        int ImageSourceWidth { get; }
        int ImageSourceHeight { get; }
        int MarkerCount { get; }
        bool CanScan { get; }
        bool CanSeek { get; }
        bool CanSeekToMarkers { get; }
        int CurrentMarker { get; set; }
        string FileName { get; set; }
        string SourceLink { get; }
        System.DateTime CreationDate { get; }
        string ErrorCorrection { get; }
        int Bandwidth { get; }
        int SourceProtocol { get; }
        int ReceivedPackets { get; }
        int RecoveredPackets { get; }
        int LostPackets { get; }
        int ReceptionQuality { get; }
        int BufferingCount { get; }
        bool IsBroadcast { get; }
        int BufferingProgress { get; }
        string ChannelName { get; }
        string ChannelDescription { get; }
        string ChannelURL { get; }
        string ContactAddress { get; }
        string ContactPhone { get; }
        string ContactEmail { get; }
        double BufferingTime { get; set; }
        bool AutoStart { get; set; }
        bool AutoRewind { get; set; }
        double Rate { get; set; }
        bool SendKeyboardEvents { get; set; }
        bool SendMouseClickEvents { get; set; }
        bool SendMouseMoveEvents { get; set; }
        int PlayCount { get; set; }
        bool ClickToPlay { get; set; }
        bool AllowScan { get; set; }
        bool EnableContextMenu { get; set; }
        int CursorType { get; set; }
        int CodecCount { get; }
        bool AllowChangeDisplaySize { get; set; }
        bool IsDurationValid { get; }
        int OpenState { get; }
        bool SendOpenStateChangeEvents { get; set; }
        bool SendWarningEvents { get; set; }
        bool SendErrorEvents { get; set; }
        MPPlayStateConstants PlayState { get; }
        bool SendPlayStateChangeEvents { get; set; }
        MPDisplaySizeConstants DisplaySize { get; set; }
        bool InvokeURLs { get; set; }
        string BaseURL { get; set; }
        string DefaultFrame { get; set; }
        bool HasError { get; }
        string ErrorDescription { get; }
        int ErrorCode { get; }
        bool AnimationAtStart { get; set; }
        bool TransparentAtStart { get; set; }
        int Volume { get; set; }
        int Balance { get; set; }
        MPReadyStateConstants ReadyState { get; }
        double SelectionStart { get; set; }
        double SelectionEnd { get; set; }
        bool ShowDisplay { get; set; }
        bool ShowControls { get; set; }
        bool ShowPositionControls { get; set; }
        bool ShowTracker { get; set; }
        bool EnablePositionControls { get; set; }
        bool EnableTracker { get; set; }
        bool Enabled { get; set; }
        uint DisplayForeColor { get; set; }
        uint DisplayBackColor { get; set; }
        MPDisplayModeConstants DisplayMode { get; set; }
        bool VideoBorder3D { get; set; }
        int VideoBorderWidth { get; set; }
        uint VideoBorderColor { get; set; }
        bool ShowGotoBar { get; set; }
        bool ShowStatusBar { get; set; }
        bool ShowCaptioning { get; set; }
        bool ShowAudioControls { get; set; }
        string CaptioningID { get; set; }
        bool Mute { get; set; }
        bool CanPreview { get; }
        bool PreviewMode { get; set; }
        bool HasMultipleItems { get; }
        int Language { get; set; }
        int AudioStream { get; set; }
        string SAMIStyle { get; set; }
        string SAMILang { get; set; }
        string SAMIFileName { get; set; }
        int StreamCount { get; }
        string ClientId { get; }
        int ConnectionSpeed { get; }
        bool AutoSize { get; set; }
        bool EnableFullScreenControls { get; set; }
        object ActiveMovie { get; }
        object NSPlay { get; }
        bool WindowlessVideo { get; set; }
        IMediaPlayerDvd DVD { get; }
        int EntryCount { get; }
        void ShowDialog(MPShowDialogConstants mpDialogIndex);
        void SetCurrentEntry(int entryNumber);
        int GetCurrentEntry();
        string GetMediaParameterName(int entryNum, int index);
        string GetMediaParameter(int entryNum, string bstrParameterName);
        bool GetStreamSelected(int streamNum);
        int GetStreamGroup(int streamNum);
        string GetStreamName(int streamNum);
        void FastReverse();
        void FastForward();
        void StreamSelect(int streamNum);
        void Previous();
        void Next();
        bool IsSoundCardEnabled();
        void Open(string bstrFileName);
        void Cancel();
        string GetMediaInfoString(MPMediaInfoType mediaInfoType);
        string GetMoreInfoURL(MPMoreInfoType moreInfoType);
        string GetCodecURL(int codecNum);
        string GetCodecDescription(int codecNum);
        bool GetCodecInstalled(int codecNum);
        void AboutBox();
        string GetMarkerName(int markerNum);
        double GetMarkerTime(int markerNum);
        void Pause();
        void Stop();
        void Play();
    }

    // The control's event interface: the control calls these on the sink its host registers.
    public interface _MediaPlayerEvents
    {
        void ReadyStateChange(MPReadyStateConstants ReadyState);
        void DisplayModeChange();
        void PositionChange(double oldPosition, double newPosition);
        void Disconnect(int result);
        void NewStream();
        void Warning(int WarningType, int param, string Description);
        void MarkerHit(int MarkerNum);
        void Error();
        void Buffering(bool Start);
        void ScriptCommand(string scType, string Param);
        void PlayStateChange(MPPlayStateConstants NewState);
        void OpenStateChange(MPOpenStateConstants NewState);
        void DblClick(short nShiftState, int fX, int fY);
        void ClickEvent(short nButton, short nShiftState, int fX, int fY);
        void MouseUpEvent(short nButton, short nShiftState, int fX, int fY);
        void MouseDownEvent(short nButton, short nShiftState, int fX, int fY);
        void MouseMoveEvent(short nButton, short nShiftState, int fX, int fY);
        void KeyPressEvent(short nChar);
        void KeyUpEvent(short nChar, short nShiftState);
        void KeyDownEvent(short nChar, short nShiftState);
        void EndOfStream(int Result);
        void DVDNotify(int nEvent, object[] EventParams);
    }
}
