/*
 * Stand-in for the interop types of the ActiveMovie ActiveX control (namespace AMovie), which a
 * type-library import would make. There is no COM here and the control cannot be had, so these are
 * plain types holding only what 015's AxActiveMovie wrapper and its multicaster use.
 */
namespace AMovie
{
    /// <summary>
    /// These enums have no members in this stub, whereas a type-library import gives each enum the
    /// control's named constants. Values of these types can only be made here by casting integers.
    /// </summary>
    public enum AppearanceConstants { }
    public enum BorderStyleConstants { }
    public enum DisplayModeConstants { }
    public enum ReadyStateConstants { }
    public enum StateConstants { }
    public enum WindowSizeConstants { }

    // The control's dispatch interfaces, as AxActiveMovie reads, sets and calls them.
    public interface IActiveMovie
    {
        /// <summary>
        /// A type-library import marks its interfaces with ComImport, Guid and DispId attributes;
        /// these stub interfaces have none. Nothing here binds to the ActiveX control, and the
        /// event members run only when code calls them directly.
        /// </summary>
        System.Int32 ImageSourceWidth { get; }
        System.Int32 ImageSourceHeight { get; }
        System.String Author { get; }
        System.String Title { get; }
        System.String Copyright { get; }
        System.String Description { get; }
        System.String Rating { get; }
        System.String FileName { get; set; }
        System.Double Duration { get; }
        System.Double CurrentPosition { get; set; }
        System.Int32 PlayCount { get; set; }
        System.Double SelectionStart { get; set; }
        System.Double SelectionEnd { get; set; }
        StateConstants CurrentState { get; }
        System.Double Rate { get; set; }
        System.Int32 Volume { get; set; }
        System.Int32 Balance { get; set; }
        System.Boolean EnableContextMenu { get; set; }
        System.Boolean ShowDisplay { get; set; }
        System.Boolean ShowControls { get; set; }
        System.Boolean ShowPositionControls { get; set; }
        System.Boolean ShowSelectionControls { get; set; }
        System.Boolean ShowTracker { get; set; }
        System.Boolean EnablePositionControls { get; set; }
        System.Boolean EnableSelectionControls { get; set; }
        System.Boolean EnableTracker { get; set; }
        System.Boolean AllowHideDisplay { get; set; }
        System.Boolean AllowHideControls { get; set; }
        DisplayModeConstants DisplayMode { get; set; }
        System.Boolean AllowChangeDisplayMode { get; set; }
        System.Object FilterGraph { get; set; }
        System.Object FilterGraphDispatch { get; }
        System.UInt32 DisplayForeColor { get; set; }
        System.UInt32 DisplayBackColor { get; set; }
        WindowSizeConstants MovieWindowSize { get; set; }
        System.Boolean FullScreenMode { get; set; }
        System.Boolean AutoStart { get; set; }
        System.Boolean AutoRewind { get; set; }
        System.Int32 hWnd { get; }
        AppearanceConstants Appearance { get; set; }
        BorderStyleConstants BorderStyle { get; set; }
        bool Enabled { get; set; }
        System.Int32 Info { get; }
        void Stop();
        void Pause();
        void Run();
        void AboutBox();
    }

    public interface IActiveMovie2 : IActiveMovie
    {
        ReadyStateConstants ReadyState { get; }
        System.Boolean IsSoundCardEnabled();
    }

    public interface IActiveMovie3 : IActiveMovie2
    {
        System.Object MediaPlayer { get; }
    }

    // The control's event interface: the control calls these on the sink its host registers.
    public interface DActiveMovieEvents2
    {
        void ScriptCommand(System.String bstrType, System.String bstrText);
        void ReadyStateChange(ReadyStateConstants value);
        void DisplayModeChange();
        void Error(System.Int16 sCode, ref System.String description, ref System.String source, out System.Boolean cancelDisplay);
        void MouseUp(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y);
        void MouseMove(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y);
        void MouseDown(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y);
        void KeyPress(System.Int16 keyAscii);
        void KeyUp(System.Int16 keyCode, System.Int16 shift);
        void KeyDown(System.Int16 keyCode, System.Int16 shift);
        void DblClick();
        void Click();
        void OpenComplete();
        void Timer();
        void PositionChange(System.Double oldPosition, System.Double newPosition);
        void StateChange(System.Int32 oldState, System.Int32 newState);
    }
}
