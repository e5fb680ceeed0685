/*
 * Hosts a COM ActiveX control in Windows Forms by subclassing AxHost and exposing the control's
 * IetPlay interface as .NET properties, methods and events. AxHost creates the COM object from the
 * CLSID. AttachInterfaces then stores it in the shared ocx field, and CreateSink connects an event
 * multicaster through a connection point that DetachSink later disconnects. Every wrapped member
 * reads ocx and throws InvalidActiveXStateException while it is null, except Enabled, which falls
 * back to the host's own state. Events travel from the COM object through the multicaster into the
 * internal Raise methods, which invoke delegate lists kept by synchronized add and remove
 * accessors.
 */
namespace AxetTT37
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// The CLSID in this attribute and the string passed to the base constructor must name the same
    /// COM class. AxHost creates the control from the constructor argument, and design-time tooling
    /// reads the attribute. OnDone is what the forms designer wires up when the control is
    /// double-clicked.
    /// </summary>
    [AxHost.ClsidAttribute("{1dec032f-0253-4880-be67-65bf74cdfd2c}"), DefaultEvent("OnDone"), DesignTimeVisible(true)]
    public class AxetPlay : AxHost
    {
        /// <summary>
        /// This stays null until AttachInterfaces succeeds. Every wrapped member checks it first
        /// and throws InvalidActiveXStateException instead of making a call on a missing COM
        /// object, so reading any property before the control's handle exists fails loudly.
        /// </summary>
        private cyraTia.IetPlay ocx;
        /// <summary>
        /// The multicaster is the COM event sink. It receives the control's outgoing events and
        /// routes them to the RaiseOnOn* methods below, which is the only way the fields for OnDone
        /// through OnLog get invoked.
        /// </summary>
        private AxetPlayEventMulticaster eventMulticaster;
        /// <summary>
        /// This holds the connection-point subscription made in CreateSink so that DetachSink can
        /// disconnect the same connection later.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// These backing delegates are read by the RaiseOnOn* methods and written only by the
        /// synchronized add/remove accessors of the matching events.
        /// </summary>
        private EventHandler OnOnDoneEvent;
        /// <summary>
        /// OnError, OnLoaded, OnLoop and OnTimer share the plain EventHandler type with OnDone. One
        /// method with the (object, EventArgs) signature can therefore be attached to any of these
        /// five events.
        /// </summary>
        private EventHandler OnOnErrorEvent;
        private EventHandler OnOnLoadedEvent;
        private EventHandler OnOnLoopEvent;
        private EventHandler OnOnTimerEvent;
        /// <summary>
        /// This field and the next use delegate types declared in the AxetTT37 namespace, so their
        /// handlers cannot be plain EventHandler methods. Their second parameter must accept the
        /// argument type each Raise method passes.
        /// </summary>
        private AxetTT37.IetPlayEvents_OnWarningEventHandler OnOnWarningEvent;
        private AxetTT37.IetPlayEvents_OnLogEventHandler OnOnLogEvent;

        /// <summary>
        /// AxHost uses this CLSID string to create the COM control when the handle is created.
        /// Until then, ocx is null.
        /// </summary>
        public AxetPlay() : base("1dec032f-0253-4880-be67-65bf74cdfd2c")
        {
        }

        /// <summary>
        /// Each DispId here must match the dispatch id in the control's type library, because
        /// AxHost maps property-change notifications and stock properties by id. Browsable(false)
        /// keeps the property out of the property grid. Hidden keeps the designer from writing it
        /// into generated code, so values set at runtime are not persisted by the form designer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x1b), Browsable(false)]
        public virtual bool DeviceActive
        {
            // A read before AttachInterfaces has set ocx throws here, naming DeviceActive and
            // PropertyGet. It does not fail later with a NullReferenceException from dereferencing
            // the missing object.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertyGet);
                }
                // This forwards straight to the COM object. Whatever the control does with an
                // invalid value, including raising a COM error, reaches the caller unchanged.
                return this.ocx.DeviceActive;
            }
            // The setter has its own guard that reports PropertySet, so the exception says which
            // direction of access was attempted. Nothing is cached to replay once the control
            // attaches, so a value assigned too early is lost with the exception.
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertySet);
                }
                // No comparison with the current value is made first, so assigning the same value
                // twice makes two separate COM calls.
                this.ocx.DeviceActive = value;
            }
        }

        /// <summary>
        /// DispId 0x1c is decimal 28, one after DeviceActive's 0x1b (27). The order of the
        /// attributes inside the brackets varies from member to member and has no effect.
        /// </summary>
        [DispId(0x1c), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string DeviceName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceName", ActiveXInvokeKind.PropertyGet);
                }
                // A string from the control crosses COM as a BSTR and arrives as a new .NET
                // string. A null BSTR arrives as null, so callers cannot count on getting a
                // non-null name.
                return this.ocx.DeviceName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceName", ActiveXInvokeKind.PropertySet);
                }
                // Null is passed through unchanged. The wrapper does not turn it into an empty
                // string, so how a null name is treated is left to the control.
                this.ocx.DeviceName = value;
            }
        }

        /// <summary>
        /// There is no setter, so DeviceCount cannot be assigned from .NET code. Its id 0x1d (29)
        /// is followed by DeviceList's decimal 30.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x1d), Browsable(false)]
        public virtual int DeviceCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceCount", ActiveXInvokeKind.PropertyGet);
                }
                // The count is fetched from the control on every read and never cached. A loop
                // that tests DeviceCount on each pass makes a COM call on each pass.
                return this.ocx.DeviceCount;
            }
        }

        /// <summary>
        /// The returned IStrings is a live COM collection owned by the control, not a .NET list.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(30)]
        public virtual StdVCL.IStrings DeviceList
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceList", ActiveXInvokeKind.PropertyGet);
                }
                // The wrapper makes no copy of the returned collection. Code that needs the
                // contents after the control is gone has to copy the items out itself.
                return this.ocx.DeviceList;
            }
        }

        /// <summary>
        /// DispId 0x1f is 31, continuing from DeviceList's decimal 30.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x1f)]
        public virtual int DeviceID
        {
            // The control's current number is read on each access, and nothing is kept on the .NET
            // side.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceID", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceID;
            }
            // No range check against DeviceCount is made here. For example, with DeviceCount at 2,
            // an assignment of 5 still reaches the control unchanged.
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
        /// The six Popup* properties take ids 0x20 through 0x25 (32 to 37), and their names match
        /// six of the seven events; OnLog has no counterpart. This class creates no link between a
        /// flag and its event, so any effect of a flag comes from the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x20)]
        public virtual bool PopupOnDone
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnDone", ActiveXInvokeKind.PropertyGet);
                }
                // Each Popup* getter reads the control's current flag and keeps no shadow copy, so
                // the result comes from the COM object at the moment of the call.
                return this.ocx.PopupOnDone;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnDone", ActiveXInvokeKind.PropertySet);
                }
                // Setting the flag only stores it in the control. RaiseOnOnDone never reads it, so
                // subscribed handlers run whether the flag is true or false.
                this.ocx.PopupOnDone = value;
            }
        }

        /// <summary>
        /// DispId 0x21 is 33.
        /// </summary>
        [Browsable(false), DispId(0x21), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PopupOnError
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnError", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnError;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnError", ActiveXInvokeKind.PropertySet);
                }
                // As with PopupOnDone, this flag plays no part in RaiseOnOnError, which invokes
                // handlers whenever the multicaster calls it.
                this.ocx.PopupOnError = value;
            }
        }

        /// <summary>
        /// DispId 0x22 is 34.
        /// </summary>
        [DispId(0x22), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool PopupOnLoaded
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnLoaded", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnLoaded;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnLoaded", ActiveXInvokeKind.PropertySet);
                }
                // The flag is stored only in the control, and RaiseOnOnLoaded does not read it.
                this.ocx.PopupOnLoaded = value;
            }
        }

        /// <summary>
        /// DispId 0x23 is 35.
        /// </summary>
        [Browsable(false), DispId(0x23), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PopupOnLoop
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnLoop", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnLoop;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnLoop", ActiveXInvokeKind.PropertySet);
                }
                // The flag is stored only in the control, and RaiseOnOnLoop does not read it.
                this.ocx.PopupOnLoop = value;
            }
        }

        /// <summary>
        /// DispId 0x24 is 36, and PopupOnWarning follows at 0x25 (37).
        /// </summary>
        [DispId(0x24), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool PopupOnTimer
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnTimer", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnTimer;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnTimer", ActiveXInvokeKind.PropertySet);
                }
                // The flag is stored only in the control, and RaiseOnOnTimer does not read it.
                this.ocx.PopupOnTimer = value;
            }
        }

        /// <summary>
        /// This is the last of the Popup* group. The Position* properties start right after it at
        /// 0x26 (38).
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x25)]
        public virtual bool PopupOnWarning
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnWarning", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnWarning;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PopupOnWarning", ActiveXInvokeKind.PropertySet);
                }
                // The flag is stored only in the control, and RaiseOnOnWarning does not read it.
                this.ocx.PopupOnWarning = value;
            }
        }

        /// <summary>
        /// PositionByte, PositionPercent and PositionSecond are separate properties on the COM
        /// object, each forwarded independently. The wrapper does no conversion between the units.
        /// </summary>
        [Browsable(false), DispId(0x26), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PositionByte
        {
            // An int tops out at 2,147,483,647, so a byte position beyond that cannot be carried
            // by this property in either direction.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionByte", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PositionByte;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionByte", ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control as given. A negative or past-the-end byte position
                // is not rejected on the .NET side.
                this.ocx.PositionByte = value;
            }
        }

        /// <summary>
        /// Because the type is int, only whole percentages can be set. A target of 33.7 percent has
        /// to be rounded to 33 or 34 by the caller before assignment.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x27), Browsable(false)]
        public virtual int PositionPercent
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionPercent", ActiveXInvokeKind.PropertyGet);
                }
                // The result is a whole number. A caller needing a finer position can read
                // PositionByte or PositionSecond, each of which is a separate COM call.
                return this.ocx.PositionPercent;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionPercent", ActiveXInvokeKind.PropertySet);
                }
                // No clamp to the range 0 to 100 happens here, so 150 or -5 reaches the control
                // unchanged.
                this.ocx.PositionPercent = value;
            }
        }

        /// <summary>
        /// This is single precision, so a position read back may differ slightly from the value
        /// that was set.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(40), Browsable(false)]
        public virtual float PositionSecond
        {
            // Worked example: 12345.678 seconds stored as a float becomes 12345.677734375, the
            // nearest value on the 1/1024 grid that floats use at that magnitude. Equality tests
            // on a read-back position therefore need a small tolerance.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionSecond", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PositionSecond;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PositionSecond", ActiveXInvokeKind.PropertySet);
                }
                // A double has to be cast to float before this assignment, and that cast is the
                // first place where precision is lost.
                this.ocx.PositionSecond = value;
            }
        }

        /// <summary>
        /// DispId 0x29 is 41 and starts a short SourceBuffer run up to 0x2b. The other SourceBuffer
        /// members sit at 0x63 and above, plus SourceBufferCount at decimal 70.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x29)]
        public virtual bool SourceBufferActive
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferActive", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferActive;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferActive", ActiveXInvokeKind.PropertySet);
                }
                // Turning the flag on or off is a single COM assignment. Any work that follows
                // from the change is done by the control, not by this class.
                this.ocx.SourceBufferActive = value;
            }
        }

        [Browsable(false), DispId(0x2a), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SourceBufferHandle
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferHandle", ActiveXInvokeKind.PropertyGet);
                }
                // The returned number is whatever the control reports. The wrapper does not check
                // that it names a live buffer.
                return this.ocx.SourceBufferHandle;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferHandle", ActiveXInvokeKind.PropertySet);
                }
                // Assigning a handle forwards the int without validation, so a stale number is
                // handed to the control as it is.
                this.ocx.SourceBufferHandle = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x2b)]
        public virtual StdVCL.IStrings SourceBufferList
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferList", ActiveXInvokeKind.PropertyGet);
                }
                // The property is read-only, so the list object can be obtained through this
                // wrapper but never replaced.
                return this.ocx.SourceBufferList;
            }
        }

        /// <summary>
        /// DispId 0x2c is 44. From here to SourceFormatTag at 0x35 (53), every SourceFormat* member
        /// is a read-only getter that makes its own COM call.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2c), Browsable(false)]
        public virtual int SourceFormatAvgBytesPerSec
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatAvgBytesPerSec", ActiveXInvokeKind.PropertyGet);
                }
                // Reading several SourceFormat* values takes one COM call each, so the set is not
                // read atomically. If the source changes between calls, the values can describe
                // different sources.
                return this.ocx.SourceFormatAvgBytesPerSec;
            }
        }

        [DispId(0x2d), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int SourceFormatBitsPerSample
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatBitsPerSample", ActiveXInvokeKind.PropertyGet);
                }
                // The int is returned unchanged. The wrapper derives nothing from it, such as a
                // byte size.
                return this.ocx.SourceFormatBitsPerSample;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2e), Browsable(false)]
        public virtual int SourceFormatBlockAlign
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatBlockAlign", ActiveXInvokeKind.PropertyGet);
                }
                // Like the other format getters, this one does not consult SourceValid first. It
                // forwards the call even when no valid source is loaded.
                return this.ocx.SourceFormatBlockAlign;
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2f)]
        public virtual int SourceFormatBytes
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatBytes", ActiveXInvokeKind.PropertyGet);
                }
                // Because this group has no setters, these values can change only through the
                // control itself.
                return this.ocx.SourceFormatBytes;
            }
        }

        [DispId(0x30), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int SourceFormatChannels
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatChannels", ActiveXInvokeKind.PropertyGet);
                }
                // The channel count is returned as the control reports it, with no check for zero.
                // Code that divides by it must guard against zero itself.
                return this.ocx.SourceFormatChannels;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x31), Browsable(false)]
        public virtual cyraTia.TxWAVFORMATS SourceFormatID
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatID", ActiveXInvokeKind.PropertyGet);
                }
                // The result is typed as the TxWAVFORMATS enum from cyraTia. Because .NET enums
                // accept any value of their underlying type, a number the enum does not name still
                // comes back, so a switch over it needs a default branch.
                return this.ocx.SourceFormatID;
            }
        }

        /// <summary>
        /// The DispIds in this class are written in a mix of hexadecimal and decimal (this one is
        /// 50, which is 0x32). The values run in sequence, so check neighbours in the same base
        /// before changing one.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(50), Browsable(false)]
        public virtual string SourceFormatName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatName", ActiveXInvokeKind.PropertyGet);
                }
                // A null BSTR from the control arrives as null rather than as an empty string.
                return this.ocx.SourceFormatName;
            }
        }

        /// <summary>
        /// DispId 0x33 is 51, directly after SourceFormatName's decimal 50.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x33), Browsable(false)]
        public virtual int SourceFormatSamplesPerSec
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatSamplesPerSec", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceFormatSamplesPerSec;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x34), Browsable(false)]
        public virtual float SourceFormatSeconds
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatSeconds", ActiveXInvokeKind.PropertyGet);
                }
                // This is returned as a float, so it has the same limit of about seven significant
                // digits shown for PositionSecond.
                return this.ocx.SourceFormatSeconds;
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x35)]
        public virtual int SourceFormatTag
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatTag", ActiveXInvokeKind.PropertyGet);
                }
                // SourceFormatTag is a plain int while SourceFormatID is an enum. The wrapper does
                // not convert one into the other or check that they agree.
                return this.ocx.SourceFormatTag;
            }
        }

        [Browsable(false), DispId(0x36), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SourceValid
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceValid", ActiveXInvokeKind.PropertyGet);
                }
                // Nothing in this class consults SourceValid. Every SourceFormat* getter forwards
                // its call regardless of this value.
                return this.ocx.SourceValid;
            }
        }

        /// <summary>
        /// -514 is the standard OLE dispatch id for the stock Enabled property, which is why this
        /// overrides Control.Enabled instead of adding a new member.
        /// </summary>
        [Browsable(true), DispId(-514), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                // Before the COM object is attached, or while AxHost reports its properties as
                // invalid, this answers from the Windows Forms state instead of throwing like the
                // other properties do.
                if ((this.ocx != null) && base.PropsValid())
                {
                    // Once the object is attached and props are valid, the COM object's answer is
                    // returned even when base.Enabled holds a different value.
                    return this.ocx.Enabled;
                }
                // Control.Enabled also returns false when a parent control is disabled. Before
                // attachment, this fallback can therefore be false even if Enabled was last set to
                // true on this control.
                return base.Enabled;
            }
            set
            {
                // The host-side value is set first so that Enabled works before the handle exists.
                // The COM object is updated only once it is attached. A value set earlier is not
                // pushed to the control again by this code.
                base.Enabled = value;
                if (this.ocx != null)
                {
                    // After attachment both sides receive the same value, so base.Enabled and the
                    // COM flag agree until something changes the COM flag by another route.
                    this.ocx.Enabled = value;
                }
            }
        }

        /// <summary>
        /// Unlike Enabled, this is not the stock property. It throws when the control is not yet
        /// attached.
        /// </summary>
        [DispId(0x37), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EnabledControl
        {
            // DispId 0x37 is 55. Without Browsable(false), this member and later ones that also
            // omit that attribute appear in the property grid by default. Hidden still stops the
            // designer from writing them into generated code.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("EnabledControl", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnabledControl;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("EnabledControl", ActiveXInvokeKind.PropertySet);
                }
                // Changing EnabledControl does not touch base.Enabled, and the Enabled setter does
                // not touch this property, so the two can hold different values.
                this.ocx.EnabledControl = value;
            }
        }

        /// <summary>
        /// DispId 0x38 is 56.
        /// </summary>
        [DispId(0x38), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceDelay
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceDelay", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceDelay;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceDelay", ActiveXInvokeKind.PropertySet);
                }
                // The int goes to the control as given. Its unit is defined by the control, and
                // negative numbers are not filtered here.
                this.ocx.DeviceDelay = value;
            }
        }

        /// <summary>
        /// DispId 0x39 is 57.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x39)]
        public virtual bool DeviceLoop
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceLoop", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceLoop;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceLoop", ActiveXInvokeKind.PropertySet);
                }
                // Only the flag is forwarded. RaiseOnOnLoop does not read DeviceLoop, so whether
                // OnLoop fires depends on the control.
                this.ocx.DeviceLoop = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3a)]
        public virtual bool DevicePause
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DevicePause", ActiveXInvokeKind.PropertyGet);
                }
                // Reading DevicePause asks the control each time, with no local copy, so the
                // answer reflects any change the control made on its own.
                return this.ocx.DevicePause;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DevicePause", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DevicePause = value;
            }
        }

        /// <summary>
        /// DispId 0x3b is 59, just before DeviceWait's decimal 60 (0x3c).
        /// </summary>
        [DispId(0x3b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceTimeout
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceTimeout", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceTimeout;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceTimeout", ActiveXInvokeKind.PropertySet);
                }
                // Zero and negative values are passed through, and their meaning is up to the
                // control.
                this.ocx.DeviceTimeout = value;
            }
        }

        [DispId(60), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DeviceWait
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceWait", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceWait;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceWait", ActiveXInvokeKind.PropertySet);
                }
                // The flag is only forwarded. This wrapper adds no waiting or blocking of its own
                // around any call.
                this.ocx.DeviceWait = value;
            }
        }

        /// <summary>
        /// DispId 0x3d is 61.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3d)]
        public virtual string SourceFileName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFileName", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceFileName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFileName", ActiveXInvokeKind.PropertySet);
                }
                // The path string is passed as given. No existence check, normalization or
                // conversion to an absolute path happens here.
                this.ocx.SourceFileName = value;
            }
        }

        [DispId(0x3e), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SourceMaxSize
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceMaxSize", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceMaxSize;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceMaxSize", ActiveXInvokeKind.PropertySet);
                }
                // The limit is forwarded as an int, so a size above 2,147,483,647 cannot be
                // expressed, and no lower bound is checked.
                this.ocx.SourceMaxSize = value;
            }
        }

        /// <summary>
        /// DispId 0x3f is 63.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3f)]
        public virtual bool TimerEnabled
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TimerEnabled", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TimerEnabled;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TimerEnabled", ActiveXInvokeKind.PropertySet);
                }
                // Setting TimerEnabled only changes the control's flag. OnTimer handlers must be
                // attached separately before anything runs on the .NET side when the control
                // raises that event.
                this.ocx.TimerEnabled = value;
            }
        }

        /// <summary>
        /// The unsigned type comes from the type library, so a negative value cannot be passed
        /// through this property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x40)]
        public virtual uint TimerInterval
        {
            // A uint ranges from 0 to 4,294,967,295.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TimerInterval", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TimerInterval;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TimerInterval", ActiveXInvokeKind.PropertySet);
                }
                // An unchecked cast of an int variable holding -1 to uint yields 4,294,967,295. A
                // negative number that slips through such a cast therefore arrives as a very large
                // interval instead of raising an error.
                this.ocx.TimerInterval = value;
            }
        }

        /// <summary>
        /// DispId 0x41 is 65. The Volume* group runs to VolumePosition at 0x44 (68).
        /// </summary>
        [DispId(0x41), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool VolumeDefault
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeDefault", ActiveXInvokeKind.PropertyGet);
                }
                // Each Volume* read is its own COM call, and no value is cached.
                return this.ocx.VolumeDefault;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeDefault", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.VolumeDefault = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x42)]
        public virtual bool VolumeEnabled
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeEnabled", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeEnabled;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeEnabled", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.VolumeEnabled = value;
            }
        }

        [DispId(0x43), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool VolumeReset
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeReset", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumeReset;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumeReset", ActiveXInvokeKind.PropertySet);
                }
                // VolumeReset is a read-write bool like its neighbours. This wrapper gives writing
                // true no special meaning and never sets it back afterwards.
                this.ocx.VolumeReset = value;
            }
        }

        [DispId(0x44), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int VolumePosition
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumePosition", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VolumePosition;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VolumePosition", ActiveXInvokeKind.PropertySet);
                }
                // VolumePosition is forwarded as an int without any range check.
                this.ocx.VolumePosition = value;
            }
        }

        /// <summary>
        /// DispId 0x47 is 71. ErrorHex, ErrorNumber and ErrorText are read-only and occupy ids 71
        /// to 73.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x47)]
        public virtual string ErrorHex
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ErrorHex", ActiveXInvokeKind.PropertyGet);
                }
                // The text is returned exactly as the control produces it. The wrapper neither
                // parses it into a number nor compares it with ErrorNumber.
                return this.ocx.ErrorHex;
            }
        }

        [Browsable(false), DispId(0x48), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ErrorNumber
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ErrorNumber", ActiveXInvokeKind.PropertyGet);
                }
                // Each of the three error getters is a separate COM call, so reading all three is
                // not atomic.
                return this.ocx.ErrorNumber;
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x49)]
        public virtual string ErrorText
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ErrorText", ActiveXInvokeKind.PropertyGet);
                }
                // A null string from the control arrives as null.
                return this.ocx.ErrorText;
            }
        }

        /// <summary>
        /// DispId 0x4a is 74. The TeleScope* members run from here to TeleScopeWindowState at 0x4f
        /// (79).
        /// </summary>
        [Browsable(false), DispId(0x4a), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TeleScopeEvents
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeEvents", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeEvents;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeEvents", ActiveXInvokeKind.PropertySet);
                }
                // The flag is forwarded as a bool. None of the Raise methods in this class consult
                // it.
                this.ocx.TeleScopeEvents = value;
            }
        }

        [Browsable(false), DispId(0x4b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TeleScopeHeight
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeHeight", ActiveXInvokeKind.PropertyGet);
                }
                // Height, Left, Top and Width are four separate properties. Moving and resizing
                // takes four COM calls, and the control sees each change on its own.
                return this.ocx.TeleScopeHeight;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeHeight", ActiveXInvokeKind.PropertySet);
                }
                // No minimum or maximum is enforced here, so zero or negative sizes go to the
                // control as given.
                this.ocx.TeleScopeHeight = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x4c)]
        public virtual int TeleScopeLeft
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLeft", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLeft;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLeft", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLeft = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x4d)]
        public virtual int TeleScopeTop
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeTop", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeTop;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeTop", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeTop = value;
            }
        }

        [Browsable(false), DispId(0x4e), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TeleScopeWidth
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeWidth", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeWidth;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeWidth", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeWidth = value;
            }
        }

        [DispId(0x4f), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual cyraTia.TxWindowState TeleScopeWindowState
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeWindowState", ActiveXInvokeKind.PropertyGet);
                }
                // The value comes back as cyraTia.TxWindowState. As with any .NET enum, a number
                // without a named member can still appear.
                return this.ocx.TeleScopeWindowState;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeWindowState", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeWindowState = value;
            }
        }

        /// <summary>
        /// DispId 80 is 0x50, right after TeleScopeWindowState's 0x4f.
        /// </summary>
        [Browsable(false), DispId(80), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ID
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ID", ActiveXInvokeKind.PropertyGet);
                }
                // ID has no setter here, so .NET code can only read it.
                return this.ocx.ID;
            }
        }

        /// <summary>
        /// DispId 0x52 is 82, and the About* group runs to AboutVersion at 0x59 (89). No member in
        /// this class uses 0x51.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x52)]
        public virtual string AboutCompany
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutCompany", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutCompany;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutCompany", ActiveXInvokeKind.PropertySet);
                }
                // Every About* property here has a setter, so each can be overwritten from .NET.
                // The new string is forwarded without checks.
                this.ocx.AboutCompany = value;
            }
        }

        [DispId(0x53), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AboutLoadSerialNumber
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLoadSerialNumber", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutLoadSerialNumber;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLoadSerialNumber", ActiveXInvokeKind.PropertySet);
                }
                // The bool is forwarded only. Any work it triggers happens inside the control.
                this.ocx.AboutLoadSerialNumber = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x54)]
        public virtual string AboutLevel
        {
            get
            {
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
                this.ocx.AboutLevel = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x55)]
        public virtual string AboutLines
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLines", ActiveXInvokeKind.PropertyGet);
                }
                // AboutLines is a single string, not a collection. If it holds several lines,
                // splitting them is up to the caller.
                return this.ocx.AboutLines;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutLines", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutLines = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x56)]
        public virtual string AboutName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutName", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutName", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutName = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x57)]
        public virtual string AboutSerialNumber
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutSerialNumber", ActiveXInvokeKind.PropertyGet);
                }
                // The string is forwarded as it is. This class neither stores it nor validates its
                // format.
                return this.ocx.AboutSerialNumber;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutSerialNumber", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutSerialNumber = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x58)]
        public virtual string AboutUser
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutUser", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutUser;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutUser", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutUser = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x59)]
        public virtual string AboutVersion
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutVersion", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutVersion;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("AboutVersion", ActiveXInvokeKind.PropertySet);
                }
                // The version is a string, so comparing versions through this property is a text
                // comparison unless the caller parses it.
                this.ocx.AboutVersion = value;
            }
        }

        /// <summary>
        /// DispId 90 is 0x5a. The TeleScopeLog* group continues at 0x5b, 0x5c and 0x5d.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(90)]
        public virtual bool TeleScopeLogActive
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogActive", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLogActive;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogActive", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLogActive = value;
            }
        }

        [DispId(0x5b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TeleScopeLogCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogCount", ActiveXInvokeKind.PropertyGet);
                }
                // TeleScopeLogCount is read-write, and the wrapper does not keep it in step with
                // TeleScopeLogLines. Both are read from the control on demand.
                return this.ocx.TeleScopeLogCount;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogCount", ActiveXInvokeKind.PropertySet);
                }
                // No range check is made, so a negative count goes to the control as given.
                this.ocx.TeleScopeLogCount = value;
            }
        }

        /// <summary>
        /// The setter hands the given IStrings COM object to the control. Whether the control
        /// copies the lines or keeps the reference is decided inside the control.
        /// </summary>
        [DispId(0x5c), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual StdVCL.IStrings TeleScopeLogLines
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogLines", ActiveXInvokeKind.PropertyGet);
                }
                // Each read returns the COM collection object itself, without a copy.
                return this.ocx.TeleScopeLogLines;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogLines", ActiveXInvokeKind.PropertySet);
                }
                // Passing null forwards null. The wrapper does not replace it with an empty
                // collection.
                this.ocx.TeleScopeLogLines = value;
            }
        }

        [DispId(0x5d), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TeleScopeLogTimeStamp
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogTimeStamp", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLogTimeStamp;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeLogTimeStamp", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLogTimeStamp = value;
            }
        }

        /// <summary>
        /// DispId 0x5e is 94.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x5e)]
        public virtual cyraTia.TxDevEnv TeleScopeDevEnv
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeDevEnv", ActiveXInvokeKind.PropertyGet);
                }
                // The value is returned as the cyraTia.TxDevEnv enum. Like the other enums here,
                // it may hold a value with no named member.
                return this.ocx.TeleScopeDevEnv;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeDevEnv", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeDevEnv = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x5f)]
        public virtual bool TeleScopeStayOnTop
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeStayOnTop", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeStayOnTop;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeStayOnTop", ActiveXInvokeKind.PropertySet);
                }
                // The flag is stored by the control. It does not change the host form's TopMost
                // setting, which this class never touches.
                this.ocx.TeleScopeStayOnTop = value;
            }
        }

        [DispId(0x60), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TeleScopeVisible
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeVisible", ActiveXInvokeKind.PropertyGet);
                }
                // TeleScopeVisible is separate from both Control.Visible and CtlVisible. Setting
                // one of them does not set the others in this class.
                return this.ocx.TeleScopeVisible;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("TeleScopeVisible", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeVisible = value;
            }
        }

        /// <summary>
        /// This declares a new public member that hides the protected Control.DoubleBuffered. It
        /// reads and writes the COM object's value and does not change Windows Forms double
        /// buffering on the host.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x61)]
        public virtual bool DoubleBuffered
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DoubleBuffered", ActiveXInvokeKind.PropertyGet);
                }
                // Unlike Control.DoubleBuffered, this getter throws before attachment instead of
                // returning a default.
                return this.ocx.DoubleBuffered;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DoubleBuffered", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }

        /// <summary>
        /// DispId 0x62 is 98. After it the ids jump to 0x6b (107) for CtlVisible.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(0x62)]
        public virtual int VisibleDockClientCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("VisibleDockClientCount", ActiveXInvokeKind.PropertyGet);
                }
                // The count is read-only and is fetched from the control on every access.
                return this.ocx.VisibleDockClientCount;
            }
        }

        /// <summary>
        /// The Ctl prefix avoids clashing with Control.Visible on the host. This property reads and
        /// writes the COM object's own Visible property, which can differ from the host window's
        /// visibility.
        /// </summary>
        [DispId(0x6b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool CtlVisible
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlVisible", ActiveXInvokeKind.PropertyGet);
                }
                // Unlike Enabled, this getter has no fallback to the host's state and throws while
                // ocx is null.
                return this.ocx.Visible;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlVisible", ActiveXInvokeKind.PropertySet);
                }
                // Only the COM property is assigned, so layout and painting decisions that Windows
                // Forms bases on Control.Visible are unaffected.
                this.ocx.Visible = value;
            }
        }

        /// <summary>
        /// This is the control's cursor as a short value from the type library, not a
        /// System.Windows.Forms.Cursor. The prefix avoids colliding with Control.Cursor.
        /// </summary>
        [DispId(0x6c), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CtlCursor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlCursor", ActiveXInvokeKind.PropertyGet);
                }
                // A short holds -32,768 to 32,767. The value is forwarded as it is, with no
                // mapping to or from System.Windows.Forms.Cursors.
                return this.ocx.Cursor;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("CtlCursor", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Cursor = value;
            }
        }

        /// <summary>
        /// DispId 70 (0x46) is out of order with its neighbours. The number comes from the type
        /// library, not from its position in this file.
        /// </summary>
        [Browsable(false), DispId(70), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SourceBufferCount
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCount", ActiveXInvokeKind.PropertyGet);
                }
                // The count is read-only, and nothing in this class compares it with the size of
                // SourceBufferList.
                return this.ocx.SourceBufferCount;
            }
        }

        /// <summary>
        /// DispId 0x63 is 99. The next metadata property jumps to 0x67 (103).
        /// </summary>
        [DispId(0x63), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SourceBufferAuthor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferAuthor", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferAuthor;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferAuthor", ActiveXInvokeKind.PropertySet);
                }
                // Each metadata string is set by its own COM call. Nothing here writes them as a
                // group or saves them.
                this.ocx.SourceBufferAuthor = value;
            }
        }

        [DispId(0x67), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SourceBufferCategory
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCategory", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferCategory;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCategory", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferCategory = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x68)]
        public virtual string SourceBufferComments
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferComments", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferComments;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferComments", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferComments = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x6d)]
        public virtual string SourceBufferCopyright
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCopyright", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferCopyright;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCopyright", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferCopyright = value;
            }
        }

        /// <summary>
        /// The DateTime passes through COM interop as an OLE date value.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(110)]
        public virtual DateTime SourceBufferCreationDate
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCreationDate", ActiveXInvokeKind.PropertyGet);
                }
                // An OLE date carries no DateTimeKind, so a value set as Utc or Local comes back
                // with Kind Unspecified.
                return this.ocx.SourceBufferCreationDate;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferCreationDate", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferCreationDate = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x6f)]
        public virtual string SourceBufferKeywords
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferKeywords", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferKeywords;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferKeywords", ActiveXInvokeKind.PropertySet);
                }
                // Keywords travel as one string, and the wrapper neither splits nor joins them.
                this.ocx.SourceBufferKeywords = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x70)]
        public virtual string SourceBufferSubject
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferSubject", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceBufferSubject;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferSubject", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferSubject = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x71)]
        public virtual string SourceBufferName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferName", ActiveXInvokeKind.PropertyGet);
                }
                // This is the control's own name for the buffer and is unrelated to Control.Name
                // on the host.
                return this.ocx.SourceBufferName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferName", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceBufferName = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x72)]
        public virtual int SourceBufferMemoryPointer
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferMemoryPointer", ActiveXInvokeKind.PropertyGet);
                }
                // The value arrives as a 32-bit int, not an IntPtr, and the wrapper does no
                // pointer conversion. The property is read-only, so it cannot be assigned from
                // .NET.
                return this.ocx.SourceBufferMemoryPointer;
            }
        }

        /// <summary>
        /// DispId 0x73 is 115.
        /// </summary>
        [DispId(0x73), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DeviceCODECsEnabled
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceCODECsEnabled", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceCODECsEnabled;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceCODECsEnabled", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceCODECsEnabled = value;
            }
        }

        /// <summary>
        /// DispId 0x75 is 117. No member in this class uses 0x74.
        /// </summary>
        [Browsable(false), DispId(0x75), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SourceBufferBytes
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceBufferBytes", ActiveXInvokeKind.PropertyGet);
                }
                // As an int, the reported size cannot exceed 2,147,483,647 bytes.
                return this.ocx.SourceBufferBytes;
            }
        }

        /// <summary>
        /// MethodImplOptions.Synchronized locks on this instance, so concurrent subscribe and
        /// unsubscribe calls cannot lose a handler. Delegate.Combine and Delegate.Remove return new
        /// delegate instances and never mutate the existing list. Removing a handler that was never
        /// added leaves the list unchanged.
        /// </summary>
        public event EventHandler OnDone
        {
            // Worked example: adding handler h twice leaves the list [h, h], and each raise then
            // calls h twice.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnDoneEvent = (EventHandler) Delegate.Combine(this.OnOnDoneEvent, value); }
            // Delegate.Remove drops the last matching occurrence, so removing h once from [h, h]
            // leaves [h]. Removing the only remaining handler sets the field back to null, which
            // RaiseOnOnDone treats as no subscribers.
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnOnDoneEvent = (EventHandler) Delegate.Remove(this.OnOnDoneEvent, value);
            }
        }

        public event EventHandler OnError
        {
            // Delegate.Combine with a null value returns the existing list unchanged, so adding
            // null has no effect.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnErrorEvent = (EventHandler) Delegate.Combine(this.OnOnErrorEvent, value); }
            // Removing from a null field returns null, so unsubscribing before any subscribe
            // leaves the field null.
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnErrorEvent = (EventHandler) Delegate.Remove(this.OnOnErrorEvent, value); }
        }

        public event EventHandler OnLoaded
        {
            // The lock is the control instance itself. These accessors wait for any other code
            // holding lock(this) on the control, including the accessors of the other six events.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnLoadedEvent = (EventHandler) Delegate.Combine(this.OnOnLoadedEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnLoadedEvent = (EventHandler) Delegate.Remove(this.OnOnLoadedEvent, value); }
        }

        public event EventHandler OnLoop
        {
            // Delegate.Combine preserves subscription order, so the handlers added first run first
            // when RaiseOnOnLoop invokes the list.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnLoopEvent = (EventHandler) Delegate.Combine(this.OnOnLoopEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnLoopEvent = (EventHandler) Delegate.Remove(this.OnOnLoopEvent, value); }
        }

        public event EventHandler OnTimer
        {
            // Attaching a handler does not set TimerEnabled or TimerInterval, which are separate
            // properties on the control.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnTimerEvent = (EventHandler) Delegate.Combine(this.OnOnTimerEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnTimerEvent = (EventHandler) Delegate.Remove(this.OnOnTimerEvent, value); }
        }

        /// <summary>
        /// OnWarning and OnLog carry event-argument types specific to this control, unlike the
        /// plain EventHandler events above.
        /// </summary>
        public event IetPlayEvents_OnWarningEventHandler OnWarning
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // The cast succeeds because Combine returns a delegate of the same type as its
                // non-null inputs. Combining delegates of different types throws ArgumentException
                // instead.
                this.OnOnWarningEvent =
                    (IetPlayEvents_OnWarningEventHandler) Delegate.Combine(this.OnOnWarningEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnOnWarningEvent =
                    (IetPlayEvents_OnWarningEventHandler) Delegate.Remove(this.OnOnWarningEvent, value);
            }
        }

        public event IetPlayEvents_OnLogEventHandler OnLog
        {
            // A delegate instance created for OnWarning cannot be added here. A method group
            // converts to this type only if its second parameter accepts IetPlayEvents_OnLogEvent.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnLogEvent = (IetPlayEvents_OnLogEventHandler) Delegate.Combine(this.OnOnLogEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnLogEvent = (IetPlayEvents_OnLogEventHandler) Delegate.Remove(this.OnOnLogEvent, value); }
        }

        /// <summary>
        /// From here on, the methods are direct pass-throughs. Each one throws if the COM object is
        /// not attached and otherwise returns exactly what the control returns. The bool results
        /// are the control's own success flags, and a false result does not raise an exception
        /// here.
        /// </summary>
        public virtual int DrawTextBiDiModeFlagsReadingOnly()
        {
            // The int result is returned untouched, and the wrapper does not interpret the flags
            // it holds.
            if (this.ocx == null)
            {
                // ActiveXInvokeKind.MethodInvoke marks this in the exception as a method call,
                // distinct from the PropertyGet and PropertySet guards on the properties.
                throw new InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DrawTextBiDiModeFlagsReadingOnly();
        }

        public virtual void InitiateAction()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("InitiateAction", ActiveXInvokeKind.MethodInvoke);
            }
            // This call returns no value or success flag. A failure inside the control shows up
            // only as an exception raised through COM interop, if the control reports one.
            this.ocx.InitiateAction();
        }

        public virtual bool IsRightToLeft()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("IsRightToLeft", ActiveXInvokeKind.MethodInvoke);
            }
            // The bool is the control's answer and is unrelated to Control.RightToLeft on the
            // host, which this class neither reads nor sets.
            return this.ocx.IsRightToLeft();
        }

        public virtual bool UseRightToLeftReading()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("UseRightToLeftReading", ActiveXInvokeKind.MethodInvoke);
            }
            // Like IsRightToLeft, this is answered by the COM object alone.
            return this.ocx.UseRightToLeftReading();
        }

        public virtual bool UseRightToLeftScrollBar()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("UseRightToLeftScrollBar", ActiveXInvokeKind.MethodInvoke);
            }
            // This is also answered on the COM side; the host's scroll bars are not consulted.
            return this.ocx.UseRightToLeftScrollBar();
        }

        /// <summary>
        /// The *LogProperties methods all take the same (title, parentProp, indent) triple and
        /// forward it unchanged. Each writes one group of the control's properties to its log.
        /// </summary>
        public virtual bool VolumeLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("VolumeLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The three strings pass through unchanged, null included. The wrapper builds no
            // default title or indent.
            return this.ocx.VolumeLogProperties(title, parentProp, indent);
        }

        public virtual void InitCtrl(int iControlType, string sBitMap, string sControlName)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("InitCtrl", ActiveXInvokeKind.MethodInvoke);
            }
            // All three arguments are forwarded in order. iControlType is a plain int, so no enum
            // range check is possible here.
            this.ocx.InitCtrl(iControlType, sBitMap, sControlName);
        }

        public virtual void DesignerUpdate()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("DesignerUpdate", ActiveXInvokeKind.MethodInvoke);
            }
            // This void call returns nothing, and calling it before attachment throws like every
            // other wrapped member.
            this.ocx.DesignerUpdate();
        }

        public virtual bool LogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("LogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // LogProperties takes the same triple as the group-specific *LogProperties methods.
            // The wrapper does not call those group methods on its behalf.
            return this.ocx.LogProperties(title, parentProp, indent);
        }

        public virtual bool FillErrorStrings(bool bWarning, int lSetError)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("FillErrorStrings", ActiveXInvokeKind.MethodInvoke);
            }
            // Both arguments go through unchanged. A false return is passed back as false rather
            // than raised as an exception.
            return this.ocx.FillErrorStrings(bWarning, lSetError);
        }

        public virtual string StringWAVEERR(int iValue)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("StringWAVEERR", ActiveXInvokeKind.MethodInvoke);
            }
            // Any int, including a negative one, is passed on. The returned string comes back from
            // the control unmodified, null included.
            return this.ocx.StringWAVEERR(iValue);
        }

        public virtual bool AboutLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("AboutLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The same triple is forwarded. Each group method is a separate COM call, so calling
            // several of them produces several separate log writes.
            return this.ocx.AboutLogProperties(title, parentProp, indent);
        }

        public virtual bool DeviceLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("DeviceLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // This is one COM call with the triple unchanged, and its bool result is returned as
            // the control gives it.
            return this.ocx.DeviceLogProperties(title, parentProp, indent);
        }

        public virtual bool ErrorLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("ErrorLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged; a false result stays a return value.
            return this.ocx.ErrorLogProperties(title, parentProp, indent);
        }

        public virtual bool PopupLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("PopupLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged; a false result stays a return value.
            return this.ocx.PopupLogProperties(title, parentProp, indent);
        }

        public virtual bool PositionLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("PositionLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged; a false result stays a return value.
            return this.ocx.PositionLogProperties(title, parentProp, indent);
        }

        /// <summary>
        /// The size is passed through as given. No range check happens on the .NET side.
        /// </summary>
        public virtual bool SourceBufferCreateBuffer(int size)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferCreateBuffer", ActiveXInvokeKind.MethodInvoke);
            }
            // Example: passing 0 or -1 sends exactly that number to the control. The bool it
            // returns is the only signal of whether a buffer was created.
            return this.ocx.SourceBufferCreateBuffer(size);
        }

        public virtual bool SourceBufferDeleteAfter(float position)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferDeleteAfter", ActiveXInvokeKind.MethodInvoke);
            }
            // The position is a float, so it has the same precision limit as PositionSecond:
            // 12345.678 is sent as 12345.677734375.
            return this.ocx.SourceBufferDeleteAfter(position);
        }

        public virtual bool SourceBufferDeleteBefore(float position)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferDeleteBefore", ActiveXInvokeKind.MethodInvoke);
            }
            // As in SourceBufferDeleteAfter, the float position is passed unchanged, with no check
            // that it falls inside the buffer.
            return this.ocx.SourceBufferDeleteBefore(position);
        }

        public virtual bool SourceBufferFreeBuffer()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferFreeBuffer", ActiveXInvokeKind.MethodInvoke);
            }
            // No argument is passed, and a false result is returned rather than thrown.
            return this.ocx.SourceBufferFreeBuffer();
        }

        /// <summary>
        /// The handle is passed as a string here, while SourceBufferHandle is an int. Format it the
        /// way the control expects before calling.
        /// </summary>
        public virtual bool SourceBufferLoadFromBuffer(string sHandle)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferLoadFromBuffer", ActiveXInvokeKind.MethodInvoke);
            }
            // The string is forwarded untouched, and null passes as null.
            return this.ocx.SourceBufferLoadFromBuffer(sHandle);
        }

        public virtual bool SourceBufferLoadFromFile(string sFileName)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferLoadFromFile", ActiveXInvokeKind.MethodInvoke);
            }
            // The file name goes to the control as given, relative paths included. Resolving a
            // relative path, if that is done at all, happens inside the control.
            return this.ocx.SourceBufferLoadFromFile(sFileName);
        }

        public virtual bool SourceBufferLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged, and the control's bool comes back as it is.
            return this.ocx.SourceBufferLogProperties(title, parentProp, indent);
        }

        public virtual bool SourceBufferSaveToFile(string sFileName)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceBufferSaveToFile", ActiveXInvokeKind.MethodInvoke);
            }
            // No check for an existing file is made here, so whether an existing file is
            // overwritten is decided by the control.
            return this.ocx.SourceBufferSaveToFile(sFileName);
        }

        public virtual bool SourceFormatLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceFormatLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged, and the control's bool comes back as it is.
            return this.ocx.SourceFormatLogProperties(title, parentProp, indent);
        }

        public virtual bool SourceLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("SourceLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged, and the control's bool comes back as it is.
            return this.ocx.SourceLogProperties(title, parentProp, indent);
        }

        /// <summary>
        /// The time flag is forwarded per call and is independent of the TeleScopeLogTimeStamp
        /// property as far as this wrapper is concerned.
        /// </summary>
        public virtual bool TeleScopeLogAdd(bool time, string newStr)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogAdd", ActiveXInvokeKind.MethodInvoke);
            }
            // The text is forwarded as given, and the wrapper adds no time stamp of its own.
            return this.ocx.TeleScopeLogAdd(time, newStr);
        }

        public virtual bool TeleScopeLogClear()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogClear", ActiveXInvokeKind.MethodInvoke);
            }
            // The control's success flag is returned. Any TeleScopeLogLines collection obtained
            // earlier is not touched by the wrapper.
            return this.ocx.TeleScopeLogClear();
        }

        public virtual bool TeleScopeLogCopy()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogCopy", ActiveXInvokeKind.MethodInvoke);
            }
            // The destination of the copy is decided by the control. The wrapper touches neither
            // the clipboard nor any stream.
            return this.ocx.TeleScopeLogCopy();
        }

        public virtual bool TeleScopeLogLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // TeleScopeLogLogProperties and TeleScopeLogProperties are distinct COM methods, and
            // each wrapper calls only its own one.
            return this.ocx.TeleScopeLogLogProperties(title, parentProp, indent);
        }

        public virtual bool TeleScopeLogPrint()
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogPrint", ActiveXInvokeKind.MethodInvoke);
            }
            // Printing is done entirely by the control, and this call does not return until the
            // COM method returns.
            return this.ocx.TeleScopeLogPrint();
        }

        public virtual bool TeleScopeLogUpdate(string newStr)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogUpdate", ActiveXInvokeKind.MethodInvoke);
            }
            // Unlike TeleScopeLogAdd, this call passes no time flag.
            return this.ocx.TeleScopeLogUpdate(newStr);
        }

        public virtual bool TeleScopeLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TeleScopeLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // The triple is forwarded unchanged; this method is separate from
            // TeleScopeLogLogProperties.
            return this.ocx.TeleScopeLogProperties(title, parentProp, indent);
        }

        public virtual bool TimerLogProperties(string title, string parentProp, string indent)
        {
            if (this.ocx == null)
            {
                throw new InvalidActiveXStateException("TimerLogProperties", ActiveXInvokeKind.MethodInvoke);
            }
            // This is the last of the *LogProperties pass-throughs. Like the others, it returns a
            // false result instead of throwing.
            return this.ocx.TimerLogProperties(title, parentProp, indent);
        }

        /// <summary>
        /// AxHost calls this after the COM object is attached. The multicaster is created before
        /// the connection so that it is ready when the first event arrives.
        /// </summary>
        protected override void CreateSink()
        {
            // The multicaster and the connection are created inside one try. A failure while
            // constructing the multicaster also skips the connection and leaves cookie null.
            try
            {
                // The multicaster receives this control so that it can call the RaiseOnOn*
                // methods. Those methods are internal, so only code in the same assembly can reach
                // them.
                this.eventMulticaster = new AxetPlayEventMulticaster(this);
                // This subscribes through the IetPlayEvents connection point. If it throws, the
                // exception is swallowed: the control still works, but no events reach the
                // handlers and cookie stays null.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(cyraTia.IetPlayEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this when the control is torn down, before the COM object is released. Any
        /// exception from Disconnect is swallowed, so teardown continues.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // When CreateSink left cookie null, this call throws a NullReferenceException that
                // the catch absorbs, so teardown proceeds either way. Neither cookie nor
                // eventMulticaster is cleared here.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the COM object exists. If the object does not implement IetPlay,
        /// the cast fails silently and ocx stays null, so every wrapped member throws
        /// InvalidActiveXStateException afterwards.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // The catch covers both GetOcx and the cast, so an exception from either skips the
            // assignment and ocx keeps its previous value.
            try
            {
                // base.GetOcx() returns the COM object typed as object. The explicit cast is what
                // queries it for IetPlay through the runtime callable wrapper.
                this.ocx = (cyraTia.IetPlay) base.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// These raise methods are called by the event multicaster. The sender and arguments pass
        /// through untouched. With no subscribers, the event is dropped.
        /// </summary>
        internal void RaiseOnOnDone(object sender, EventArgs e)
        {
            // Delegates are immutable. A handler added or removed while this raise is running
            // takes effect from the next raise, because the list being invoked does not change
            // mid-call.
            if (this.OnOnDoneEvent != null)
            {
                // Handlers run synchronously, in subscription order, on whatever thread the
                // multicaster calls from. If one throws, later handlers are skipped and the
                // exception leaves this method.
                this.OnOnDoneEvent(sender, e);
            }
        }

        internal void RaiseOnOnError(object sender, EventArgs e)
        {
            // EventArgs carries nothing beyond the notification. A handler that wants details has
            // to read the control's properties, and each read is a separate COM call.
            if (this.OnOnErrorEvent != null)
            {
                this.OnOnErrorEvent(sender, e);
            }
        }

        internal void RaiseOnOnLoaded(object sender, EventArgs e)
        {
            // A handler that reads SourceFormat* properties here goes through the same guarded
            // getters, which throw if ocx is null.
            if (this.OnOnLoadedEvent != null)
            {
                this.OnOnLoadedEvent(sender, e);
            }
        }

        internal void RaiseOnOnLoop(object sender, EventArgs e)
        {
            if (this.OnOnLoopEvent != null)
            {
                this.OnOnLoopEvent(sender, e);
            }
        }

        internal void RaiseOnOnTimer(object sender, EventArgs e)
        {
            // A slow handler delays the return to the multicaster each time this event fires,
            // since nothing here queues or offloads the call.
            if (this.OnOnTimerEvent != null)
            {
                this.OnOnTimerEvent(sender, e);
            }
        }

        /// <summary>
        /// The warning and log events deliver control-specific argument objects built by the
        /// multicaster.
        /// </summary>
        internal void RaiseOnOnWarning(object sender, AxetTT37.IetPlayEvents_OnWarningEvent e)
        {
            // The warning delegate is invoked with exactly the sender and argument the multicaster
            // supplied. This method applies no filtering by PopupOnWarning or any other flag.
            if (this.OnOnWarningEvent != null)
            {
                this.OnOnWarningEvent(sender, e);
            }
        }

        internal void RaiseOnOnLog(object sender, AxetTT37.IetPlayEvents_OnLogEvent e)
        {
            // This method checks only for subscribers. It does not consult TeleScopeLogActive
            // before delivering a log event.
            if (this.OnOnLogEvent != null)
            {
                this.OnOnLogEvent(sender, e);
            }
        }
    }
}
