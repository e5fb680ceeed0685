/*
 * Wraps an ActiveX phone-device control so that a Windows Forms host can read and set its device,
 * hook-switch, volume and gain state and subscribe to its events. AxHost calls AttachInterfaces to
 * cast the created control into ocx, and CreateSink to connect a new AxetPhoneEventMulticaster to
 * the control's IetPhoneEvents connection point; DetachSink later drops that connection through
 * the stored cookie. Until ocx holds the control, every forwarding property throws rather than
 * touching it, while Enabled falls back to the host's own value. The public event accessors
 * combine handlers into private delegate fields, and the internal Raise methods invoke those
 * fields synchronously on the calling thread.
 */
namespace AxetTT37
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// The phone control's wrapper, in the style of AxetPlay: each member throws
    /// InvalidActiveXStateException until the control is made, then forwards to it; its events come
    /// through AxetPhoneEventMulticaster.
    /// </summary>
    [AxHost.ClsidAttribute("{219153a0-2d01-4be2-b88e-7e020f991332}"), DefaultEvent("OnPhoneState"), DesignTimeVisible(true)]
    public class AxetPhone : AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds; because that method swallows a failed cast,
        /// a control that does not implement the interface leaves ocx null, and every property then
        /// throws.
        /// </summary>
        private cyraTia.IetPhone ocx;
        /// <summary>
        /// Holds the sink built in CreateSink, constructed with this wrapper as its only argument;
        /// it is the object handed to the connection point.
        /// </summary>
        private AxetPhoneEventMulticaster eventMulticaster;
        /// <summary>
        /// Represents the advise made in CreateSink and is the only handle DetachSink uses to undo
        /// it; it stays null if CreateSink failed before the assignment.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Each delegate field is null while nothing is subscribed; the event accessors below
        /// rebuild it with Delegate.Combine and Delegate.Remove, and the matching Raise method
        /// tests it before invoking.
        /// </summary>
        private AxetTT37.IetPhoneEvents_OnDevSpecificEventHandler OnOnDevSpecificEvent;
        private AxetTT37.IetPhoneEvents_OnDigitDownEventHandler OnOnDigitDownEvent;
        private AxetTT37.IetPhoneEvents_OnDigitUpEventHandler OnOnDigitUpEvent;
        /// <summary>
        /// These events carry no payload, so they use the stock EventHandler and receive plain
        /// EventArgs.
        /// </summary>
        private EventHandler OnOnErrorEvent;
        private EventHandler OnOnHandsetHookSwitchEvent;
        private EventHandler OnOnSpeakerphoneHookSwitchEvent;
        private EventHandler OnOnHeadsetHookSwitchEvent;
        private EventHandler OnOnHandsetVolumeEvent;
        private EventHandler OnOnHandsetGainEvent;
        private EventHandler OnOnSpeakerphoneVolumeEvent;
        private EventHandler OnOnSpeakerphoneGainEvent;
        private EventHandler OnOnHeadsetVolumeEvent;
        private EventHandler OnOnHeadsetGainEvent;
        private EventHandler OnOnPhoneStateEvent;
        private AxetTT37.IetPhoneEvents_OnTAPIMessageEventHandler OnOnTAPIMessageEvent;
        private AxetTT37.IetPhoneEvents_OnTAPIReplyEventHandler OnOnTAPIReplyEvent;
        private AxetTT37.IetPhoneEvents_OnLogEventHandler OnOnLogEvent;

        /// <summary>
        /// Passes the same class id as the ClsidAttribute so AxHost can create the control later;
        /// nothing else happens here, so right after construction ocx is still null and no sink
        /// exists.
        /// </summary>
        public AxetPhone() : base("219153a0-2d01-4be2-b88e-7e020f991332")
        {
        }

        /// <summary>
        /// Hidden serialization and Browsable(false) keep this out of the property grid and out of
        /// designer-generated code, so the designer never emits an assignment that would run while
        /// ocx is null and throw.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string AboutLevel
        {
            get
            {
                // The null test comes before any use of ocx, so a wrapper whose control was never
                // created or never cast fails with a clear InvalidActiveXStateException naming the
                // member, not a NullReferenceException.
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLevel", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutLevel;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLevel", ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control unchanged; the wrapper neither validates nor
                // caches it, so reading it back always asks the control again.
                this.ocx.AboutLevel = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool DeviceActive
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertyGet);
                }
                // The flag is read from the control on each access, never cached here.
                return this.ocx.DeviceActive;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceActive = value;
            }
        }

        /// <summary>
        /// DeviceID is an int passed through both ways with no range check; whatever the control
        /// does with an out-of-range value happens on its side.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int DeviceID
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceID", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceID;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceID", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceID = value;
            }
        }

        /// <summary>
        /// Read-only: there is no setter, so assigning DeviceState does not compile; the getter
        /// still throws when the control is absent.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int DeviceState
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceState", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceState;
            }
        }

        /// <summary>
        /// Also read-only, and fetched fresh from the control on every get.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int DeviceStateDetails
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceStateDetails", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceStateDetails;
            }
        }

        /// <summary>
        /// The string is returned exactly as the control supplies it, with no trimming or
        /// substitution by the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string ErrorText
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ErrorText", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ErrorText;
            }
        }

        /// <summary>
        /// Setting one of the handset mode flags does not touch its sibling flags in this wrapper;
        /// any interplay between them is up to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool HandsetMicrophoneAndSpeaker
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetMicrophoneAndSpeaker", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HandsetMicrophoneAndSpeaker;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetMicrophoneAndSpeaker", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HandsetMicrophoneAndSpeaker = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool HandsetMicrophoneOnly
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetMicrophoneOnly", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HandsetMicrophoneOnly;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetMicrophoneOnly", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HandsetMicrophoneOnly = value;
            }
        }

        /// <summary>
        /// Hook state is settable as well as readable; the setter forwards the bool and adds no
        /// checks of its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool HandsetOnHook
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetOnHook", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HandsetOnHook;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetOnHook", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HandsetOnHook = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool HandsetSpeakerOnly
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetSpeakerOnly", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HandsetSpeakerOnly;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("HandsetSpeakerOnly", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HandsetSpeakerOnly = value;
            }
        }

        /// <summary>
        /// Read-only availability flag; nothing in the wrapper consults it before allowing the
        /// speakerphone setters below.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneAvailable
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneAvailable", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneAvailable;
            }
        }

        /// <summary>
        /// Gain is forwarded as a raw int in both directions with no clamping, so the range rule
        /// lives in the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int SpeakerphoneGain
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneGain", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneGain;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneGain", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneGain = value;
            }
        }

        /// <summary>
        /// Read-only; SpeakerphoneGain's setter does not check this flag first, so callers wanting
        /// that guard must test it themselves.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneGainAvailable
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneGainAvailable", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneGainAvailable;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneMicrophoneAndSpeaker
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneMicrophoneAndSpeaker", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneMicrophoneAndSpeaker;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneMicrophoneAndSpeaker", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneMicrophoneAndSpeaker = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneMicrophoneOnly
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneMicrophoneOnly", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneMicrophoneOnly;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneMicrophoneOnly", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneMicrophoneOnly = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneOnHook
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneOnHook", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneOnHook;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneOnHook", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneOnHook = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneSpeakerOnly
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneSpeakerOnly", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneSpeakerOnly;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneSpeakerOnly", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneSpeakerOnly = value;
            }
        }

        /// <summary>
        /// Volume, like gain, is passed through unclamped in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int SpeakerphoneVolume
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneVolume", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneVolume;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneVolume", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerphoneVolume = value;
            }
        }

        /// <summary>
        /// Read-only counterpart for volume; as with gain, the wrapper does not enforce it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool SpeakerphoneVolumeAvailable
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SpeakerphoneVolumeAvailable", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerphoneVolumeAvailable;
            }
        }

        /// <summary>
        /// The stock Enabled property (dispatch id -514): the host's, and the control's once it is made.
        /// </summary>
        [Browsable(true), DispId(-514), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                // The control is asked only when it exists and base.PropsValid() reports its
                // properties usable; in every other case the host's own Enabled value is returned,
                // so this getter never throws, unlike the other properties.
                if ((this.ocx != null) && base.PropsValid())
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The host value is set first and unconditionally, so Enabled holds its value even
                // while no control exists; the control is updated only when ocx is present.
                base.Enabled = value;
                if (this.ocx != null)
                {
                    this.ocx.Enabled = value;
                }
            }
        }

        public event AxetTT37.IetPhoneEvents_OnDevSpecificEventHandler OnDevSpecific
        {
            // Synchronized locks on this instance, so two threads adding or removing handlers at
            // once cannot lose one another's delegate in the read, combine and write of the field.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnDevSpecificEvent = (AxetTT37.IetPhoneEvents_OnDevSpecificEventHandler) Delegate.Combine(this.OnOnDevSpecificEvent, value); }
            // Delegate.Remove returns null once the last handler goes, which restores the
            // no-subscriber state the Raise method tests; removing a handler that was never added
            // leaves the field unchanged.
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnDevSpecificEvent = (AxetTT37.IetPhoneEvents_OnDevSpecificEventHandler) Delegate.Remove(this.OnOnDevSpecificEvent, value); }
        }

        public event AxetTT37.IetPhoneEvents_OnDigitDownEventHandler OnDigitDown
        {
            // Adding the same handler twice makes it run twice per event; a single remove drops
            // only its last occurrence.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnDigitDownEvent = (AxetTT37.IetPhoneEvents_OnDigitDownEventHandler) Delegate.Combine(this.OnOnDigitDownEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnDigitDownEvent = (AxetTT37.IetPhoneEvents_OnDigitDownEventHandler) Delegate.Remove(this.OnOnDigitDownEvent, value); }
        }

        public event AxetTT37.IetPhoneEvents_OnDigitUpEventHandler OnDigitUp
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnDigitUpEvent = (AxetTT37.IetPhoneEvents_OnDigitUpEventHandler) Delegate.Combine(this.OnOnDigitUpEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnDigitUpEvent = (AxetTT37.IetPhoneEvents_OnDigitUpEventHandler) Delegate.Remove(this.OnOnDigitUpEvent, value); }
        }

        /// <summary>
        /// Error handlers get only plain EventArgs, with no detail in the event itself.
        /// </summary>
        public event EventHandler OnError
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnErrorEvent = (EventHandler) Delegate.Combine(this.OnOnErrorEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnErrorEvent = (EventHandler) Delegate.Remove(this.OnOnErrorEvent, value); }
        }

        public event EventHandler OnHandsetHookSwitch
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHandsetHookSwitchEvent = (EventHandler) Delegate.Combine(this.OnOnHandsetHookSwitchEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHandsetHookSwitchEvent = (EventHandler) Delegate.Remove(this.OnOnHandsetHookSwitchEvent, value); }
        }

        public event EventHandler OnSpeakerphoneHookSwitch
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnSpeakerphoneHookSwitchEvent = (EventHandler) Delegate.Combine(this.OnOnSpeakerphoneHookSwitchEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnSpeakerphoneHookSwitchEvent = (EventHandler) Delegate.Remove(this.OnOnSpeakerphoneHookSwitchEvent, value); }
        }

        public event EventHandler OnHeadsetHookSwitch
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHeadsetHookSwitchEvent = (EventHandler) Delegate.Combine(this.OnOnHeadsetHookSwitchEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHeadsetHookSwitchEvent = (EventHandler) Delegate.Remove(this.OnOnHeadsetHookSwitchEvent, value); }
        }

        public event EventHandler OnHandsetVolume
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHandsetVolumeEvent = (EventHandler) Delegate.Combine(this.OnOnHandsetVolumeEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHandsetVolumeEvent = (EventHandler) Delegate.Remove(this.OnOnHandsetVolumeEvent, value); }
        }

        public event EventHandler OnHandsetGain
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHandsetGainEvent = (EventHandler) Delegate.Combine(this.OnOnHandsetGainEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHandsetGainEvent = (EventHandler) Delegate.Remove(this.OnOnHandsetGainEvent, value); }
        }

        public event EventHandler OnSpeakerphoneVolume
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnSpeakerphoneVolumeEvent = (EventHandler) Delegate.Combine(this.OnOnSpeakerphoneVolumeEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnSpeakerphoneVolumeEvent = (EventHandler) Delegate.Remove(this.OnOnSpeakerphoneVolumeEvent, value); }
        }

        public event EventHandler OnSpeakerphoneGain
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnSpeakerphoneGainEvent = (EventHandler) Delegate.Combine(this.OnOnSpeakerphoneGainEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnSpeakerphoneGainEvent = (EventHandler) Delegate.Remove(this.OnOnSpeakerphoneGainEvent, value); }
        }

        public event EventHandler OnHeadsetVolume
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHeadsetVolumeEvent = (EventHandler) Delegate.Combine(this.OnOnHeadsetVolumeEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHeadsetVolumeEvent = (EventHandler) Delegate.Remove(this.OnOnHeadsetVolumeEvent, value); }
        }

        public event EventHandler OnHeadsetGain
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnHeadsetGainEvent = (EventHandler) Delegate.Combine(this.OnOnHeadsetGainEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnHeadsetGainEvent = (EventHandler) Delegate.Remove(this.OnOnHeadsetGainEvent, value); }
        }

        /// <summary>
        /// OnPhoneState is named in DefaultEvent, so it is the event a forms designer wires up by
        /// default for this control.
        /// </summary>
        public event EventHandler OnPhoneState
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnPhoneStateEvent = (EventHandler) Delegate.Combine(this.OnOnPhoneStateEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnPhoneStateEvent = (EventHandler) Delegate.Remove(this.OnOnPhoneStateEvent, value); }
        }

        public event AxetTT37.IetPhoneEvents_OnTAPIMessageEventHandler OnTAPIMessage
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnTAPIMessageEvent = (AxetTT37.IetPhoneEvents_OnTAPIMessageEventHandler) Delegate.Combine(this.OnOnTAPIMessageEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnTAPIMessageEvent = (AxetTT37.IetPhoneEvents_OnTAPIMessageEventHandler) Delegate.Remove(this.OnOnTAPIMessageEvent, value); }
        }

        public event AxetTT37.IetPhoneEvents_OnTAPIReplyEventHandler OnTAPIReply
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnTAPIReplyEvent = (AxetTT37.IetPhoneEvents_OnTAPIReplyEventHandler) Delegate.Combine(this.OnOnTAPIReplyEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnTAPIReplyEvent = (AxetTT37.IetPhoneEvents_OnTAPIReplyEventHandler) Delegate.Remove(this.OnOnTAPIReplyEvent, value); }
        }

        public event AxetTT37.IetPhoneEvents_OnLogEventHandler OnLog
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnLogEvent = (AxetTT37.IetPhoneEvents_OnLogEventHandler) Delegate.Combine(this.OnOnLogEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnLogEvent = (AxetTT37.IetPhoneEvents_OnLogEventHandler) Delegate.Remove(this.OnOnLogEvent, value); }
        }

        /// <summary>
        /// Builds the sink and advises it on the control's IetPhoneEvents connection point; any
        /// exception is swallowed, leaving a wrapper whose properties work but which raises no
        /// events.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxetPhoneEventMulticaster(this);
                // The multicaster has to exist before this line because it is the sink passed in,
                // and ocx has to be set already because it is the source whose connection point is
                // used; the typeof argument picks which event interface to connect.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(cyraTia.IetPhoneEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Undoes the advise made in CreateSink; every exception is swallowed, including the one
        /// raised when cookie was never assigned, so tearing down never fails here.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the created control object, and the cast to the phone interface
                // fails if the control does not implement it; the catch then leaves ocx null.
                this.ocx = (cyraTia.IetPhone) base.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// The sender passes through unchanged; handlers run synchronously in subscription order,
        /// and one that throws stops those after it and sends the exception back to this method's
        /// caller.
        /// </summary>
        internal void RaiseOnOnDevSpecific(object sender, AxetTT37.IetPhoneEvents_OnDevSpecificEvent e)
        {
            if (this.OnOnDevSpecificEvent != null)
            {
                this.OnOnDevSpecificEvent(sender, e);
            }
        }

        internal void RaiseOnOnDigitDown(object sender, AxetTT37.IetPhoneEvents_OnDigitDownEvent e)
        {
            if (this.OnOnDigitDownEvent != null)
            {
                this.OnOnDigitDownEvent(sender, e);
            }
        }

        internal void RaiseOnOnDigitUp(object sender, AxetTT37.IetPhoneEvents_OnDigitUpEvent e)
        {
            if (this.OnOnDigitUpEvent != null)
            {
                this.OnOnDigitUpEvent(sender, e);
            }
        }

        /// <summary>
        /// Invokes the error handlers with whatever EventArgs the caller supplies.
        /// </summary>
        internal void RaiseOnOnError(object sender, EventArgs e)
        {
            if (this.OnOnErrorEvent != null)
            {
                this.OnOnErrorEvent(sender, e);
            }
        }

        /// <summary>
        /// Hook-switch, volume and gain raisers all share this shape: a null test, then a direct
        /// invoke carrying only EventArgs.
        /// </summary>
        internal void RaiseOnOnHandsetHookSwitch(object sender, EventArgs e)
        {
            if (this.OnOnHandsetHookSwitchEvent != null)
            {
                this.OnOnHandsetHookSwitchEvent(sender, e);
            }
        }

        internal void RaiseOnOnSpeakerphoneHookSwitch(object sender, EventArgs e)
        {
            if (this.OnOnSpeakerphoneHookSwitchEvent != null)
            {
                this.OnOnSpeakerphoneHookSwitchEvent(sender, e);
            }
        }

        internal void RaiseOnOnHeadsetHookSwitch(object sender, EventArgs e)
        {
            if (this.OnOnHeadsetHookSwitchEvent != null)
            {
                this.OnOnHeadsetHookSwitchEvent(sender, e);
            }
        }

        internal void RaiseOnOnHandsetVolume(object sender, EventArgs e)
        {
            if (this.OnOnHandsetVolumeEvent != null)
            {
                this.OnOnHandsetVolumeEvent(sender, e);
            }
        }

        internal void RaiseOnOnHandsetGain(object sender, EventArgs e)
        {
            if (this.OnOnHandsetGainEvent != null)
            {
                this.OnOnHandsetGainEvent(sender, e);
            }
        }

        internal void RaiseOnOnSpeakerphoneVolume(object sender, EventArgs e)
        {
            if (this.OnOnSpeakerphoneVolumeEvent != null)
            {
                this.OnOnSpeakerphoneVolumeEvent(sender, e);
            }
        }

        internal void RaiseOnOnSpeakerphoneGain(object sender, EventArgs e)
        {
            if (this.OnOnSpeakerphoneGainEvent != null)
            {
                this.OnOnSpeakerphoneGainEvent(sender, e);
            }
        }

        internal void RaiseOnOnHeadsetVolume(object sender, EventArgs e)
        {
            if (this.OnOnHeadsetVolumeEvent != null)
            {
                this.OnOnHeadsetVolumeEvent(sender, e);
            }
        }

        internal void RaiseOnOnHeadsetGain(object sender, EventArgs e)
        {
            if (this.OnOnHeadsetGainEvent != null)
            {
                this.OnOnHeadsetGainEvent(sender, e);
            }
        }

        /// <summary>
        /// Raises the default event; no state is attached beyond the sender and EventArgs.
        /// </summary>
        internal void RaiseOnOnPhoneState(object sender, EventArgs e)
        {
            if (this.OnOnPhoneStateEvent != null)
            {
                this.OnOnPhoneStateEvent(sender, e);
            }
        }

        /// <summary>
        /// The message object is handed over as received; this method does not copy or inspect it.
        /// </summary>
        internal void RaiseOnOnTAPIMessage(object sender, AxetTT37.IetPhoneEvents_OnTAPIMessageEvent e)
        {
            if (this.OnOnTAPIMessageEvent != null)
            {
                this.OnOnTAPIMessageEvent(sender, e);
            }
        }

        internal void RaiseOnOnTAPIReply(object sender, AxetTT37.IetPhoneEvents_OnTAPIReplyEvent e)
        {
            if (this.OnOnTAPIReplyEvent != null)
            {
                this.OnOnTAPIReplyEvent(sender, e);
            }
        }

        /// <summary>
        /// The log event object reaches every handler as the same instance, so a change one handler
        /// makes to it is seen by those after it.
        /// </summary>
        internal void RaiseOnOnLog(object sender, AxetTT37.IetPhoneEvents_OnLogEvent e)
        {
            if (this.OnOnLogEvent != null)
            {
                this.OnOnLogEvent(sender, e);
            }
        }
    }
}
