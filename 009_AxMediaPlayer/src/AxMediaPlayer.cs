//
// AxMediaPlayer.cs
//

using System;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.ComponentModel;

namespace AxMediaPlayer
{
    // This class wraps the OCX so we can access the COM methods
    // exposed by the contained OCX.
    [ClsidAttribute("{22d6f312-b0f6-11d0-94ab-0080c74c7e95}")]
    [DesignTimeVisible(true)]
    public class AxMediaPlayer : AxHost {

        /// <summary>
        /// The component's dispatch interface, which is assigned only in AttachInterfaces. Until
        /// then it is null. Every pass-through property and method below dereferences it directly,
        /// so using them before the ActiveX control exists throws NullReferenceException. Only
        /// Enabled checks for null.
        /// </summary>
        MediaPlayer.IMediaPlayer2 ocx;

        /// <summary>
        /// The sink that receives the component's callbacks. CreateSink creates it and hands it
        /// this control. It is held here together with the cookie that registered it.
        /// </summary>
        AxMediaPlayerEventMulticaster eventMulticaster;

        /// <summary>
        /// The handle for the event connection made in CreateSink, and the object DetachSink calls
        /// Disconnect on. It stays null if CreateSink failed before the cookie was built.
        /// </summary>
        AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The control is hosted by its class id, the one in ClsidAttribute above.
        /// </summary>
        public AxMediaPlayer() : base("22d6f312-b0f6-11d0-94ab-0080c74c7e95")
        {
        }

        /// <summary>
        /// Each property below reads or writes the component's value on every access. This class
        /// does no caching and no validation, so range rules, such as a position past Duration, are
        /// left entirely to the component. Hidden serialization stops the Windows Forms designer
        /// from writing these values into generated initialization code. Any value set in the
        /// designer is therefore not persisted there.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x403)]
        public virtual double CurrentPosition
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
        /// Duration is read-only, so assigning it does not compile. The value is fetched from the
        /// component on each read.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3eb)]
        public virtual double Duration
        {
          get
          {
            return ocx.Duration;
          }
        }
        
        /// <summary>
        /// Width and height are separate reads from the component. A caller that needs both makes
        /// two calls, and the two values could come from different moments if the media changes in
        /// between.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3e9)]
        public virtual int ImageSourceWidth
        {
          get
          {
            return ocx.ImageSourceWidth;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3ea)]
        public virtual int ImageSourceHeight
        {
          get
          {
            return ocx.ImageSourceHeight;
          }
        }
        
        /// <summary>
        /// Marker numbers passed to GetMarkerName, GetMarkerTime or CurrentMarker are not checked
        /// against this count in this class.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f2)]
        public virtual int MarkerCount
        {
          get
          {
            return ocx.MarkerCount;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f3)]
        public virtual bool CanScan
        {
          get
          {
            return ocx.CanScan;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f4)]
        public virtual bool CanSeek
        {
          get
          {
            return ocx.CanSeek;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x417)]
        public virtual bool CanSeekToMarkers
        {
          get
          {
            return ocx.CanSeekToMarkers;
          }
        }
        
        /// <summary>
        /// The setter forwards the marker number unchanged. Whether an out-of-range number is
        /// accepted depends on the component. An error it reports surfaces as an exception from
        /// this setter.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x405)]
        public virtual int CurrentMarker
        {
          get
          {
            return ocx.CurrentMarker;
          }
          set
          {
            ocx.CurrentMarker = value;
          }
        }
        
        /// <summary>
        /// Assigning forwards the string as is, null included. This class does not open, resolve or
        /// check the file itself. Open is a separate method that also takes a file name.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x402)]
        public virtual string FileName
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f1)]
        public virtual string SourceLink
        {
          get
          {
            return ocx.SourceLink;
          }
        }
        
        /// <summary>
        /// The value comes back from interop as a DateTime. No time zone adjustment or other
        /// conversion is applied here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x40c)]
        public virtual DateTime CreationDate
        {
          get
          {
            return ocx.CreationDate;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x40e)]
        public virtual string ErrorCorrection
        {
          get
          {
            return ocx.ErrorCorrection;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x40d)]
        public virtual int Bandwidth
        {
          get
          {
            return ocx.Bandwidth;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x424)]
        public virtual int SourceProtocol
        {
          get
          {
            return ocx.SourceProtocol;
          }
        }
        
        /// <summary>
        /// The packet counters, ReceptionQuality and BufferingCount are each separate calls.
        /// Several of them read one after another do not form a single consistent snapshot.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x40f)]
        public virtual int ReceivedPackets
        {
          get
          {
            return ocx.ReceivedPackets;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x410)]
        public virtual int RecoveredPackets
        {
          get
          {
            return ocx.RecoveredPackets;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x411)]
        public virtual int LostPackets
        {
          get
          {
            return ocx.LostPackets;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x412)]
        public virtual int ReceptionQuality
        {
          get
          {
            return ocx.ReceptionQuality;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x413)]
        public virtual int BufferingCount
        {
          get
          {
            return ocx.BufferingCount;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x422)]
        public virtual bool IsBroadcast
        {
          get
          {
            return ocx.IsBroadcast;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x438)]
        public virtual int BufferingProgress
        {
          get
          {
            return ocx.BufferingProgress;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41a)]
        public virtual string ChannelName
        {
          get
          {
            return ocx.ChannelName;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41b)]
        public virtual string ChannelDescription
        {
          get
          {
            return ocx.ChannelDescription;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41c)]
        public virtual string ChannelURL
        {
          get
          {
            return ocx.ChannelURL;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41d)]
        public virtual string ContactAddress
        {
          get
          {
            return ocx.ContactAddress;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41e)]
        public virtual string ContactPhone
        {
          get
          {
            return ocx.ContactPhone;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x41f)]
        public virtual string ContactEmail
        {
          get
          {
            return ocx.ContactEmail;
          }
        }
        
        /// <summary>
        /// The value is forwarded without checks, so zero or negative buffering times reach the
        /// component unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x42e)]
        public virtual double BufferingTime
        {
          get
          {
            return ocx.BufferingTime;
          }
          set
          {
            ocx.BufferingTime = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f9)]
        public virtual bool AutoStart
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3fa)]
        public virtual bool AutoRewind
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
        /// No range checking is done here. A zero, negative or very large rate is passed to the
        /// component exactly as given.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x404)]
        public virtual double Rate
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
        /// This flag and the other Send... flags are stored in the component. This class raises
        /// KeyDownEvent, KeyUpEvent, KeyPressEvent and the mouse events only when the component
        /// actually calls back. Any gating these flags cause therefore happens on the component
        /// side.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f5)]
        public virtual bool SendKeyboardEvents
        {
          get
          {
            return ocx.SendKeyboardEvents;
          }
          set
          {
            ocx.SendKeyboardEvents = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f6)]
        public virtual bool SendMouseClickEvents
        {
          get
          {
            return ocx.SendMouseClickEvents;
          }
          set
          {
            ocx.SendMouseClickEvents = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3f7)]
        public virtual bool SendMouseMoveEvents
        {
          get
          {
            return ocx.SendMouseMoveEvents;
          }
          set
          {
            ocx.SendMouseMoveEvents = value;
          }
        }
        
        /// <summary>
        /// The count is forwarded unchanged. Zero and negative values are not rejected by this
        /// class.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x406)]
        public virtual int PlayCount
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x401)]
        public virtual bool ClickToPlay
        {
          get
          {
            return ocx.ClickToPlay;
          }
          set
          {
            ocx.ClickToPlay = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x40b)]
        public virtual bool AllowScan
        {
          get
          {
            return ocx.AllowScan;
          }
          set
          {
            ocx.AllowScan = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3fd)]
        public virtual bool EnableContextMenu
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x414)]
        public virtual int CursorType
        {
          get
          {
            return ocx.CursorType;
          }
          set
          {
            ocx.CursorType = value;
          }
        }
        
        /// <summary>
        /// Codec numbers passed to GetCodecURL, GetCodecDescription and GetCodecInstalled are not
        /// checked against this count here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x421)]
        public virtual int CodecCount
        {
          get
          {
            return ocx.CodecCount;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x420)]
        public virtual bool AllowChangeDisplaySize
        {
          get
          {
            return ocx.AllowChangeDisplaySize;
          }
          set
          {
            ocx.AllowChangeDisplaySize = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x423)]
        public virtual bool IsDurationValid
        {
          get
          {
            return ocx.IsDurationValid;
          }
        }
        
        /// <summary>
        /// OpenState is exposed as int, while PlayState and ReadyState return the component's enum
        /// types. The OpenStateChange args are likewise built from an integer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x425)]
        public virtual int OpenState
        {
          get
          {
            return ocx.OpenState;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x426)]
        public virtual bool SendOpenStateChangeEvents
        {
          get
          {
            return ocx.SendOpenStateChangeEvents;
          }
          set
          {
            ocx.SendOpenStateChangeEvents = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x427)]
        public virtual bool SendWarningEvents
        {
          get
          {
            return ocx.SendWarningEvents;
          }
          set
          {
            ocx.SendWarningEvents = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x428)]
        public virtual bool SendErrorEvents
        {
          get
          {
            return ocx.SendErrorEvents;
          }
          set
          {
            ocx.SendErrorEvents = value;
          }
        }
        
        /// <summary>
        /// The current play state is read from the component on each access. The PlayStateChange
        /// event reports the same kind of value as an integer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x42c)]
        public virtual MediaPlayer.MPPlayStateConstants PlayState
        {
          get
          {
            return ocx.PlayState;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x42d)]
        public virtual bool SendPlayStateChangeEvents
        {
          get
          {
            return ocx.SendPlayStateChangeEvents;
          }
          set
          {
            ocx.SendPlayStateChangeEvents = value;
          }
        }
        
        /// <summary>
        /// The enum value is passed both ways without mapping. Only values the component's enum
        /// defines are meaningful.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x408)]
        public virtual MediaPlayer.MPDisplaySizeConstants DisplaySize
        {
          get
          {
            return ocx.DisplaySize;
          }
          set
          {
            ocx.DisplaySize = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3fc)]
        public virtual bool InvokeURLs
        {
          get
          {
            return ocx.InvokeURLs;
          }
          set
          {
            ocx.InvokeURLs = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x43a)]
        public virtual string BaseURL
        {
          get
          {
            return ocx.BaseURL;
          }
          set
          {
            ocx.BaseURL = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x43b)]
        public virtual string DefaultFrame
        {
          get
          {
            return ocx.DefaultFrame;
          }
          set
          {
            ocx.DefaultFrame = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x429)]
        public virtual bool HasError
        {
          get
          {
            return ocx.HasError;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x42a)]
        public virtual string ErrorDescription
        {
          get
          {
            return ocx.ErrorDescription;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x42b)]
        public virtual int ErrorCode
        {
          get
          {
            return ocx.ErrorCode;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x415)]
        public virtual bool AnimationAtStart
        {
          get
          {
            return ocx.AnimationAtStart;
          }
          set
          {
            ocx.AnimationAtStart = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x3fe)]
        public virtual bool TransparentAtStart
        {
          get
          {
            return ocx.TransparentAtStart;
          }
          set
          {
            ocx.TransparentAtStart = value;
          }
        }
        
        /// <summary>
        /// Volume is forwarded unchanged, and this class imposes no range. The limits, and what
        /// happens to values outside them, are whatever the component enforces. Balance below
        /// follows the same rule.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x13)]
        public virtual int Volume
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x14)]
        public virtual int Balance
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
        /// ReadyState is read-only here. Changes to it are delivered through the ReadyStateChange
        /// event, which carries the enum value itself.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-525)]
        public virtual MediaPlayer.MPReadyStateConstants ReadyState
        {
          get
          {
            return ocx.ReadyState;
          }
        }
        
        /// <summary>
        /// SelectionStart and SelectionEnd are set independently. Nothing in this class keeps the
        /// start at or before the end, so the order of assignments is left to the caller.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x0F)]
        public virtual double SelectionStart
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x10)]
        public virtual double SelectionEnd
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x16)]
        public virtual bool ShowDisplay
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x17)]
        public virtual bool ShowControls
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x18)]
        public virtual bool ShowPositionControls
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x1a)]
        public virtual bool ShowTracker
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x1b)]
        public virtual bool EnablePositionControls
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x1d)]
        public virtual bool EnableTracker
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
        
        /// <summary>
        /// Unlike the other properties, this one overrides Control.Enabled and guards against a
        /// missing component. Browsable(true) keeps it in the Properties window even though the
        /// designer does not serialize its value.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-514)]
        [System.ComponentModel.Browsable(true)]
        public override bool Enabled
        {
          get
          {
            // The component is asked only when ocx is assigned and the AxHost check PropsValid()
            // passes. Otherwise the value held by the base control is returned, so reading Enabled
            // before the component exists does not throw.
            if ((ocx != null) && (PropsValid()))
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
            // The base value is updated first and unconditionally, so the Windows Forms control
            // state changes even when no component exists yet. The component is then updated only
            // if ocx has been assigned. Unlike the getter, the setter does not consult
            // PropsValid().
            base.Enabled = value;   
            if (ocx != null) {
              ocx.Enabled = value;
            }
          }
        }
        
        /// <summary>
        /// Colors are exchanged as raw uint values. Nothing here converts to or from
        /// System.Drawing.Color, so callers must encode the value in whatever form the component
        /// expects. DisplayBackColor and VideoBorderColor follow the same rule.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x24)]
        public virtual uint DisplayForeColor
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x25)]
        public virtual uint DisplayBackColor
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x20)]
        public virtual MediaPlayer.MPDisplayModeConstants DisplayMode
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
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44f)]
        public virtual bool VideoBorder3D
        {
          get
          {
            return ocx.VideoBorder3D;
          }
          set
          {
            ocx.VideoBorder3D = value;
          }
        }
        
        /// <summary>
        /// The width is forwarded unchanged, and zero or negative widths are not rejected here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44d)]
        public virtual int VideoBorderWidth
        {
          get
          {
            return ocx.VideoBorderWidth;
          }
          set
          {
            ocx.VideoBorderWidth = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44e)]
        public virtual uint VideoBorderColor
        {
          get
          {
            return ocx.VideoBorderColor;
          }
          set
          {
            ocx.VideoBorderColor = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x440)]
        public virtual bool ShowGotoBar
        {
          get
          {
            return ocx.ShowGotoBar;
          }
          set
          {
            ocx.ShowGotoBar = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x43e)]
        public virtual bool ShowStatusBar
        {
          get
          {
            return ocx.ShowStatusBar;
          }
          set
          {
            ocx.ShowStatusBar = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x43c)]
        public virtual bool ShowCaptioning
        {
          get
          {
            return ocx.ShowCaptioning;
          }
          set
          {
            ocx.ShowCaptioning = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x453)]
        public virtual bool ShowAudioControls
        {
          get
          {
            return ocx.ShowAudioControls;
          }
          set
          {
            ocx.ShowAudioControls = value;
          }
        }
        
        /// <summary>
        /// The identifier string is forwarded as is, null included, with no lookup or validation in
        /// this class.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x43d)]
        public virtual string CaptioningID
        {
          get
          {
            return ocx.CaptioningID;
          }
          set
          {
            ocx.CaptioningID = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x441)]
        public virtual bool Mute
        {
          get
          {
            return ocx.Mute;
          }
          set
          {
            ocx.Mute = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x445)]
        public virtual bool CanPreview
        {
          get
          {
            return ocx.CanPreview;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x443)]
        public virtual bool PreviewMode
        {
          get
          {
            return ocx.PreviewMode;
          }
          set
          {
            ocx.PreviewMode = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x446)]
        public virtual bool HasMultipleItems
        {
          get
          {
            return ocx.HasMultipleItems;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x447)]
        public virtual int Language
        {
          get
          {
            return ocx.Language;
          }
          set
          {
            ocx.Language = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x448)]
        public virtual int AudioStream
        {
          get
          {
            return ocx.AudioStream;
          }
          set
          {
            ocx.AudioStream = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x449)]
        public virtual string SAMIStyle
        {
          get
          {
            return ocx.SAMIStyle;
          }
          set
          {
            ocx.SAMIStyle = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44a)]
        public virtual string SAMILang
        {
          get
          {
            return ocx.SAMILang;
          }
          set
          {
            ocx.SAMILang = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44b)]
        public virtual string SAMIFileName
        {
          get
          {
            return ocx.SAMIFileName;
          }
          set
          {
            ocx.SAMIFileName = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x44c)]
        public virtual int StreamCount
        {
          get
          {
            return ocx.StreamCount;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x452)]
        public virtual string ClientId
        {
          get
          {
            return ocx.ClientId;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x459)]
        public virtual int ConnectionSpeed
        {
          get
          {
            return ocx.ConnectionSpeed;
          }
        }
        
        /// <summary>
        /// This is declared virtual without the override keyword, so it hides the inherited
        /// Control.AutoSize instead of replacing it. Code that holds this control through a Control
        /// reference reaches the Windows Forms layout flag. Only code that uses the AxMediaPlayer
        /// type reaches the component's value.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-500)]
        public virtual bool AutoSize
        {
          get
          {
            return ocx.AutoSize;
          }
          set
          {
            ocx.AutoSize = value;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x454)]
        public virtual bool EnableFullScreenControls
        {
          get
          {
            return ocx.EnableFullScreenControls;
          }
          set
          {
            ocx.EnableFullScreenControls = value;
          }
        }
        
        /// <summary>
        /// The underlying object is returned typed only as object, and no interface cast is done
        /// here. Callers must cast it to whatever interface they need. NSPlay below is handled the
        /// same way.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x455)]
        public virtual object ActiveMovie
        {
          get
          {
            return ocx.ActiveMovie;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x456)]
        public virtual object NSPlay
        {
          get
          {
            return ocx.NSPlay;
          }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x458)]
        public virtual bool WindowlessVideo
        {
          get
          {
            return ocx.WindowlessVideo;
          }
          set
          {
            ocx.WindowlessVideo = value;
          }
        }
        
        /// <summary>
        /// Browsable(false) hides this property from the Properties window. The other pass-through
        /// properties keep the default browsable setting.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(false)]
        [DispId(0x5DC)]
        public virtual MediaPlayer.IMediaPlayerDvd DVD
        {
          get
          {
            return ocx.DVD;
          }
        }
        
        /// <summary>
        /// Entry numbers passed to SetCurrentEntry, GetMediaParameterName and GetMediaParameter are
        /// not checked against this count in this class.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(0x7EE)]
        public virtual int EntryCount
        {
          get
          {
            return ocx.EntryCount;
          }
        }

        /// <summary>
        /// From here on, each method forwards its arguments to the same-named method on the
        /// component and returns its result. No state is checked first. An error the component
        /// reports surfaces to the caller as a managed exception from the interop call.
        /// </summary>
        public virtual void ShowDialog(MediaPlayer.MPShowDialogConstants mpDialogIndex)
        {
            ocx.ShowDialog(mpDialogIndex);
        }

        public virtual void SetCurrentEntry(int entryNumber)
        {
            ocx.SetCurrentEntry(entryNumber);
        }

        /// <summary>
        /// The current entry number is read fresh from the component on each call. It is not
        /// tracked here after SetCurrentEntry.
        /// </summary>
        public virtual int GetCurrentEntry()
        {
            return ocx.GetCurrentEntry();
        }

        /// <summary>
        /// Both the entry number and the index go to the component unchanged. The range and
        /// numbering base are whatever the component defines.
        /// </summary>
        public virtual string GetMediaParameterName(int entryNum, int index)
        {
            return ocx.GetMediaParameterName(entryNum, index);
        }

        public virtual string GetMediaParameter(int entryNum, string bstrParameterName)
        {
            return ocx.GetMediaParameter(entryNum, bstrParameterName);
        }

        /// <summary>
        /// Stream numbers for this method and for GetStreamGroup, GetStreamName and StreamSelect
        /// are not checked against StreamCount here.
        /// </summary>
        public virtual bool GetStreamSelected(int streamNum)
        {
            return ocx.GetStreamSelected(streamNum);
        }

        public virtual int GetStreamGroup(int streamNum)
        {
            return ocx.GetStreamGroup(streamNum);
        }

        public virtual string GetStreamName(int streamNum)
        {
            return ocx.GetStreamName(streamNum);
        }

        /// <summary>
        /// Scanning is requested directly, without consulting CanScan or AllowScan first. Whether
        /// the request is honoured is decided by the component.
        /// </summary>
        public virtual void FastReverse()
        {
            ocx.FastReverse();
        }

        public virtual void FastForward()
        {
            ocx.FastForward();
        }

        public virtual void StreamSelect(int streamNum)
        {
            ocx.StreamSelect(streamNum);
        }

        /// <summary>
        /// Previous and Next move between entries purely through the component. The wrapper keeps
        /// no entry index of its own.
        /// </summary>
        public virtual void Previous()
        {
            ocx.Previous();
        }

        public virtual void Next()
        {
            ocx.Next();
        }

        public virtual bool IsSoundCardEnabled()
        {
            return ocx.IsSoundCardEnabled();
        }

        /// <summary>
        /// Open returns when the component's Open call returns. Any later progress arrives only if
        /// the component sends it, through the events that RaiseOnOpenStateChange and
        /// RaiseOnReadyStateChange fire.
        /// </summary>
        public virtual void Open(string bstrFileName)
        {
            ocx.Open(bstrFileName);
        }

        public virtual void Cancel()
        {
            ocx.Cancel();
        }

        /// <summary>
        /// The info type is passed as the component's enum, and the string comes back as the
        /// component provides it.
        /// </summary>
        public virtual string GetMediaInfoString(MediaPlayer.MPMediaInfoType mediaInfoType)
        {
            return ocx.GetMediaInfoString(mediaInfoType);
        }

        public virtual string GetMoreInfoURL(MediaPlayer.MPMoreInfoType moreInfoType)
        {
            return ocx.GetMoreInfoURL(moreInfoType);
        }

        public virtual string GetCodecURL(int codecNum)
        {
            return ocx.GetCodecURL(codecNum);
        }

        public virtual string GetCodecDescription(int codecNum)
        {
            return ocx.GetCodecDescription(codecNum);
        }

        public virtual bool GetCodecInstalled(int codecNum)
        {
            return ocx.GetCodecInstalled(codecNum);
        }

        /// <summary>
        /// The component shows its own dialog. Nothing in this class waits for it or inspects its
        /// result.
        /// </summary>
        public virtual void AboutBox()
        {
            ocx.AboutBox();
        }

        public virtual string GetMarkerName(int markerNum)
        {
            return ocx.GetMarkerName(markerNum);
        }

        /// <summary>
        /// The marker time is returned as a double from the component. No conversion of units is
        /// done here.
        /// </summary>
        public virtual double GetMarkerTime(int markerNum)
        {
            return ocx.GetMarkerTime(markerNum);
        }

        /// <summary>
        /// Play, Pause and Stop add no checks of their own. Calling Play with nothing opened, or
        /// Pause while stopped, is handled entirely by the component.
        /// </summary>
        public virtual void Pause()
        {
            ocx.Pause();
        }

        public virtual void Stop()
        {
            ocx.Stop();
        }

        public virtual void Play()
        {
            ocx.Play();
        }
        //
        // Event Binding COM -> delegate
        //
        // These methods set up the binding between the events exposed by the
        // COM object's interface, and the delegates exposed in the managed
        // event interface.
        //

        protected override void CreateSink()
        {
          // The multicaster is built with this control so that its callbacks can reach the
          // internal RaiseOn methods. The cookie then registers it with the component's connection
          // point for the _MediaPlayerEvents interface. Because the cookie is built on ocx, this
          // step depends on AttachInterfaces having assigned it.
          try
          {
            eventMulticaster = new AxMediaPlayerEventMulticaster(this);
            cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(MediaPlayer._MediaPlayerEvents));
          }
          catch (Exception e)
          {
            // Failure is reported only through Debug.Fail, which is compiled into debug builds
            // only. In a release build the exception is swallowed, the control goes on without COM
            // events, and cookie may remain null.
            Debug.Fail("Couldn't bind event handlers: " + e.ToString());
          }
        }

        /// <summary>
        /// This closes the connection opened in CreateSink, so the component stops calling the
        /// multicaster. Neither eventMulticaster nor cookie is cleared afterwards.
        /// </summary>
        protected override void DetachSink()
        {
          try
          {
            cookie.Disconnect();
          }
          catch (Exception e)
          {
            // As in CreateSink, any failure is swallowed apart from the debug-only assertion. This
            // includes a null cookie left behind when CreateSink never connected.
            Debug.Fail("Couldn't unbind event handlers: " + e.ToString());
          }
        }


        /// <summary>
        /// These public events are fired by the matching RaiseOn methods whenever the component
        /// calls back through the multicaster. Handlers receive this control as sender and run
        /// synchronously inside that callback.
        /// </summary>
        public event _MediaPlayerEvents_ReadyStateChangeEventHandler ReadyStateChange;

        /// <summary>
        /// Events that carry no data use plain System.EventHandler. The multicaster supplies a new
        /// EventArgs for each one.
        /// </summary>
        public event System.EventHandler DisplayModeChange;

        public event _MediaPlayerEvents_PositionChangeEventHandler PositionChange;

        public event _MediaPlayerEvents_DisconnectEventHandler Disconnect;

        public event System.EventHandler NewStream;

        public event _MediaPlayerEvents_WarningEventHandler Warning;

        public event _MediaPlayerEvents_MarkerHitEventHandler MarkerHit;

        /// <summary>
        /// This event carries no details itself. Handlers can read HasError, ErrorCode and
        /// ErrorDescription from the control to learn what the component reports.
        /// </summary>
        public event System.EventHandler Error;

        public event _MediaPlayerEvents_BufferingEventHandler Buffering;

        public event _MediaPlayerEvents_ScriptCommandEventHandler ScriptCommand;

        /// <summary>
        /// The args object for this event is built from the integer value of the component's
        /// play-state enum.
        /// </summary>
        public event _MediaPlayerEvents_PlayStateChangeEventHandler PlayStateChange;

        public event _MediaPlayerEvents_OpenStateChangeEventHandler OpenStateChange;

        public event _MediaPlayerEvents_DblClickEventHandler DblClick;

        /// <summary>
        /// The Event suffix keeps this separate from the inherited Control.Click. Handlers attached
        /// to Click are not invoked by this COM notification path, and the same holds for the mouse
        /// and key events that follow.
        /// </summary>
        public event _MediaPlayerEvents_ClickEventHandler ClickEvent;

        public event _MediaPlayerEvents_MouseUpEventHandler MouseUpEvent;

        public event _MediaPlayerEvents_MouseDownEventHandler MouseDownEvent;

        public event _MediaPlayerEvents_MouseMoveEventHandler MouseMoveEvent;

        public event _MediaPlayerEvents_KeyPressEventHandler KeyPressEvent;

        public event _MediaPlayerEvents_KeyUpEventHandler KeyUpEvent;

        public event _MediaPlayerEvents_KeyDownEventHandler KeyDownEvent;

        public event _MediaPlayerEvents_EndOfStreamEventHandler EndOfStream;

        /// <summary>
        /// The args carry the event code and the parameter array exactly as the component delivered
        /// them.
        /// </summary>
        public event _MediaPlayerEvents_DVDNotifyEventHandler DVDNotify;

        /// <summary>
        /// This assigns the one interface reference the rest of the class relies on. GetOcx returns
        /// the hosted component's object, and the cast obtains IMediaPlayer2 from it.
        /// </summary>
        protected override void AttachInterfaces()
        {
          try
          {
            ocx = (MediaPlayer.IMediaPlayer2)this.GetOcx();
          }
          catch (Exception e)
          {
            // If the cast fails, ocx stays null and the failure is asserted only in debug builds.
            // Later property and method calls, all except Enabled, then throw
            // NullReferenceException, and CreateSink has no component object to connect to.
            Debug.Fail("Couldn't attach COM interface: " + e.ToString());
          }
        }

        //
        // Event Rebroadcasting Stubs
        //
        // These methods fire the managed events.
        //
        internal void RaiseOnReadyStateChange(object sender, _MediaPlayerEvents_ReadyStateChangeEvent e)
        {
         // Each RaiseOn method checks the event field for subscribers and then invokes them
         // synchronously, on the thread the component used for the callback. With no subscribers
         // the notification is dropped. An exception thrown by a handler propagates back into the
         // multicaster method that called this.
         if( ReadyStateChange != null)
             ReadyStateChange(sender, e);
        }

        internal void RaiseOnDisplayModeChange(object sender, System.EventArgs e)
        {
         if( DisplayModeChange != null)
             DisplayModeChange(sender, e);
        }

        internal void RaiseOnPositionChange(object sender, _MediaPlayerEvents_PositionChangeEvent e)
        {
         if( PositionChange != null)
             PositionChange(sender, e);
        }

        internal void RaiseOnDisconnect(object sender, _MediaPlayerEvents_DisconnectEvent e)
        {
         if( Disconnect != null)
             Disconnect(sender, e);
        }

        internal void RaiseOnNewStream(object sender, System.EventArgs e)
        {
         if( NewStream != null)
             NewStream(sender, e);
        }

        internal void RaiseOnWarning(object sender, _MediaPlayerEvents_WarningEvent e)
        {
         if( Warning != null)
             Warning(sender, e);
        }

        internal void RaiseOnMarkerHit(object sender, _MediaPlayerEvents_MarkerHitEvent e)
        {
         if( MarkerHit != null)
             MarkerHit(sender, e);
        }

        internal void RaiseOnError(object sender, System.EventArgs e)
        {
         if( Error != null)
             Error(sender, e);
        }

        internal void RaiseOnBuffering(object sender, _MediaPlayerEvents_BufferingEvent e)
        {
         if( Buffering != null)
             Buffering(sender, e);
        }

        internal void RaiseOnScriptCommand(object sender, _MediaPlayerEvents_ScriptCommandEvent e)
        {
         if( ScriptCommand != null)
             ScriptCommand(sender, e);
        }

        /// <summary>
        /// Subscribers receive the play state the multicaster converted to an integer. Comparisons
        /// against the enum need a cast in the handler.
        /// </summary>
        internal void RaiseOnPlayStateChange(object sender, _MediaPlayerEvents_PlayStateChangeEvent e)
        {
         if( PlayStateChange != null)
             PlayStateChange(sender, e);
        }

        internal void RaiseOnOpenStateChange(object sender, _MediaPlayerEvents_OpenStateChangeEvent e)
        {
         if( OpenStateChange != null)
             OpenStateChange(sender, e);
        }

        internal void RaiseOnDblClick(object sender, _MediaPlayerEvents_DblClickEvent e)
        {
         if( DblClick != null)
             DblClick(sender, e);
        }

        internal void RaiseOnClickEvent(object sender, _MediaPlayerEvents_ClickEvent e)
        {
         if( ClickEvent != null)
             ClickEvent(sender, e);
        }

        internal void RaiseOnMouseUpEvent(object sender, _MediaPlayerEvents_MouseUpEvent e)
        {
         if( MouseUpEvent != null)
             MouseUpEvent(sender, e);
        }

        internal void RaiseOnMouseDownEvent(object sender, _MediaPlayerEvents_MouseDownEvent e)
        {
         if( MouseDownEvent != null)
             MouseDownEvent(sender, e);
        }

        internal void RaiseOnMouseMoveEvent(object sender, _MediaPlayerEvents_MouseMoveEvent e)
        {
         if( MouseMoveEvent != null)
             MouseMoveEvent(sender, e);
        }

        internal void RaiseOnKeyPressEvent(object sender, _MediaPlayerEvents_KeyPressEvent e)
        {
         if( KeyPressEvent != null)
             KeyPressEvent(sender, e);
        }

        internal void RaiseOnKeyUpEvent(object sender, _MediaPlayerEvents_KeyUpEvent e)
        {
         if( KeyUpEvent != null)
             KeyUpEvent(sender, e);
        }

        internal void RaiseOnKeyDownEvent(object sender, _MediaPlayerEvents_KeyDownEvent e)
        {
         if( KeyDownEvent != null)
             KeyDownEvent(sender, e);
        }

        internal void RaiseOnEndOfStream(object sender, _MediaPlayerEvents_EndOfStreamEvent e)
        {
         if( EndOfStream != null)
             EndOfStream(sender, e);
        }

        /// <summary>
        /// This is the last of the rebroadcast methods and follows the same pattern. The parameter
        /// array in the args may be whatever the component sent, including null.
        /// </summary>
        internal void RaiseOnDVDNotify(object sender, _MediaPlayerEvents_DVDNotifyEvent e)
        {
         if( DVDNotify != null)
             DVDNotify(sender, e);
        }

    }
}
