/*
 * Hosts an ActiveX control through AxHost and exposes 36 bool switches, with dispatch ids 179
 * through 214 in ascending order, that forward to members of the same name on the ocx field, typed
 * cyraTia.IetLine. Each get and each set first checks ocx. While ocx is null, the accessor throws
 * InvalidActiveXStateException, carrying the property name and either PropertyGet or PropertySet.
 * Otherwise the bool passes straight through, with no cache, default or validation on this side.
 * ocx is therefore the only state these switches share, and it has to be assigned before any of
 * them is used. The constructor only hands the class id to AxHost and leaves ocx null.
 */
namespace AxetTT37
{
    [AxHost.ClsidAttribute("{cdffb52b-be3e-4052-a77e-d52a510cdfd7}"), System.ComponentModel.DefaultEvent("OnCallState"), System.ComponentModel.DesignTimeVisible(true)]
    public partial class AxetLine : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces has the control; every member checks it first.
        /// </summary>
        private cyraTia.IetLine ocx;
        /// <summary>
        /// This field has no initializer and the constructor below does not assign it, so it starts
        /// as null; none of the Popup properties read it.
        /// </summary>
        private AxetLineEventMulticaster eventMulticaster;
        /// <summary>
        /// Also null after construction. The Popup accessors never consult it, so whether a switch
        /// can be read or written depends on ocx alone.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The class id passed to the base constructor is the same GUID as the ClsidAttribute on
        /// the class, written without braces. AxHost uses it to identify the ActiveX class to
        /// create, so keep the two strings identical whenever either changes. The empty body
        /// assigns nothing, so ocx is still null when construction finishes, and every switch below
        /// throws until ocx has been set.
        /// </summary>
        public AxetLine() : base("cdffb52b-be3e-4052-a77e-d52a510cdfd7")
        {
        }

        /// <summary>
        /// Browsable(false) keeps this switch out of the property grid. Hidden serialization stops
        /// the designer from writing it into InitializeComponent, so a value chosen at design time
        /// is never saved. Set it in code once the control has been created and its component is
        /// loaded.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(179)]
        public virtual bool PopupOnDevSpecific
        {
            // Because the property is virtual, a derived class can replace this getter; an
            // override that never calls base.PopupOnDevSpecific skips both the null check and the
            // forwarding to ocx.
            get
            {
                // This check runs before every read, so reading the switch before the component is
                // loaded, or after it is released, throws instead of returning false. Callers
                // cannot use a read to ask whether the switch is set; check the host's state
                // first.
                if ((this.ocx == null))
                {
                    // The exception carries the member name as a string and whether the access was
                    // a get or a set. The string must be kept equal to the property name by hand,
                    // because nothing checks it at compile time.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDevSpecific", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: once ocx is set and reports true for this switch, the getter returns
                // true; the bool is handed back as is, with no conversion or fallback on this
                // side.
                return this.ocx.PopupOnDevSpecific;
            }
            // The setter has the same two outcomes as the getter: an exception while ocx is null,
            // or a forward. It does not compare value with the current setting, so writing the
            // same value twice reaches ocx twice.
            set
            {
                // The write is guarded separately from the read. A value assigned while nothing is
                // loaded is not stored anywhere on this side, and the assignment throws rather
                // than being silently lost.
                if ((this.ocx == null))
                {
                    // Passing PropertySet rather than PropertyGet is what lets the exception
                    // report a failed write; a setter block copied from a getter without changing
                    // this argument would misreport the kind of access.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDevSpecific", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes straight to the component with no cached copy here. A later read
                // returns whatever the component reports, which is what stays true if it changes
                // the switch itself.
                this.ocx.PopupOnDevSpecific = value;
            }
        }

        /// <summary>
        /// Same pattern as the switch above, with dispatch id 180. Hidden from the grid and the
        /// designer, so it must be set in code after load.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(180)]
        public virtual bool PopupOnDevSpecificFeature
        {
            // The name shares a prefix with the switch above, but this getter reads only
            // ocx.PopupOnDevSpecificFeature, and the two values stay independent on this side.
            get
            {
                // The guard is the first statement, so with ocx null nothing after it runs, and
                // the member access on ocx below cannot fail with a NullReferenceException.
                if ((this.ocx == null))
                {
                    // The name passed here must stay "PopupOnDevSpecificFeature" for the exception
                    // text to identify the member that failed.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDevSpecificFeature", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // This line is reached only with ocx non-null; the result is the bool that ocx
                // reports for this switch at the moment of the call.
                return this.ocx.PopupOnDevSpecificFeature;
            }
            set
            {
                // The setter repeats the check rather than relying on an earlier read, because ocx
                // is an ordinary field that can be reassigned between a read and a later write,
                // and each accessor sees only its current value.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDevSpecificFeature", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Example: with ocx set, assigning true forwards true at once; with ocx null, the
                // same assignment stops at the throw above and nothing is forwarded.
                this.ocx.PopupOnDevSpecificFeature = value;
            }
        }

        /// <summary>
        /// Dispatch id 181. Reads and writes both throw while the component is absent.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(181)]
        public virtual bool PopupOnHold
        {
            // This getter forwards only ocx.PopupOnHold; it does not combine the result with the
            // two PopupOnHoldPending switches, which are read through their own properties.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHold", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnHold;
            }
            // Because the write throws while ocx is null, code that sets switches while a form is
            // being built must either run once ocx is available or catch
            // InvalidActiveXStateException.
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHold", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // This is a single forwarded call; any exception that ocx raises while taking the
                // value reaches the caller unchanged, since nothing here catches it.
                this.ocx.PopupOnHold = value;
            }
        }

        /// <summary>
        /// Dispatch id 182. This is a separate switch from PopupOnHold and
        /// PopupOnHoldPendingTransfer; setting one does not touch the others on this side.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(182)]
        public virtual bool PopupOnHoldPendingConference
        {
            // Ids 181, 182 and 183 cover the hold switches in that order. Code that touches more
            // than one of them needs one access per property, because none of these accessors
            // groups calls together.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHoldPendingConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: with ocx set and reporting false for this switch, the getter returns
                // false, whatever PopupOnHold or PopupOnHoldPendingTransfer report.
                return this.ocx.PopupOnHoldPendingConference;
            }
            // No change notification is raised on this side; apart from the guard, the setter's
            // only effect is the forward below.
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHoldPendingConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnHoldPendingConference = value;
            }
        }

        /// <summary>
        /// Dispatch id 183. Same null guard on get and set.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(183)]
        public virtual bool PopupOnHoldPendingTransfer
        {
            // The getter reads ocx.PopupOnHoldPendingTransfer alone; ids 182 and 183 are adjacent,
            // but each property maps to exactly one member on ocx.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHoldPendingTransfer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnHoldPendingTransfer;
            }
            // Example: setting this to true while ocx is null throws with PropertySet and the name
            // "PopupOnHoldPendingTransfer"; the same assignment after ocx is set forwards true.
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnHoldPendingTransfer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnHoldPendingTransfer = value;
            }
        }

        /// <summary>
        /// Dispatch id 184. The value is passed through unchanged, and only true or false can reach
        /// the component.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(184)]
        public virtual bool PopupOnAddressForward
        {
            // bool is a value type, so the getter can never hand back null; the only outcome other
            // than a value is the exception while ocx is null.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnAddressForward", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnAddressForward;
            }
            // The setter adds no range or consistency check against the other switches, so any
            // combination of the 36 bool values can be written.
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnAddressForward", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnAddressForward = value;
            }
        }

        /// <summary>
        /// Dispatch id 185. Same pattern; the designer will not persist a value for it.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(185)]
        public virtual bool PopupOnDigitsGathered
        {
            // The name shares the Digit stem with PopupOnDigitReceived (200) and PopupOnDigitsSent
            // (201); mixing these names up still compiles but targets a different dispatch id.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitsGathered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A caller that keeps the returned bool holds a copy taken at this call, not a
                // live link to ocx.
                return this.ocx.PopupOnDigitsGathered;
            }
            // The set guard mirrors the get guard, so a write before load fails with PropertySet
            // as the invoke kind. That lets callers tell a failed write from a failed read.
            set {
                // This check repeats the getter's instead of calling it, so a write never triggers
                // a read of ocx first.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitsGathered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnDigitsGathered = value;
            }
        }

        /// <summary>
        /// Dispatch id 186.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(186)]
        public virtual bool PopupOnBusy
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnBusy", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: if ocx reports true for PopupOnBusy, the getter returns true; if ocx is
                // null, the throw above is the only outcome and no value is returned.
                return this.ocx.PopupOnBusy;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnBusy", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No local copy of value is kept, so if ocx throws while taking the assignment,
                // there is no stored value left on this side to undo.
                this.ocx.PopupOnBusy = value;
            }
        }

        /// <summary>
        /// Dispatch id 187. This is a distinct switch from PopupOnCallEnd, which is id 189.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(187)]
        public virtual bool PopupOnCallBegin
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallBegin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCallBegin;
            }
            // Writing PopupOnCallBegin does not touch PopupOnCallEnd; to change both, assign each
            // property, and each assignment runs its own null check.
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallBegin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallBegin = value;
            }
        }

        /// <summary>
        /// Dispatch id 188. Watch the near-identical names: PopupOnCalledID, PopupOnCallerID (190)
        /// and PopupOnConnectedID (196) each map to a different id.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(188)]
        public virtual bool PopupOnCalledID
        {
            // The ID suffix appears on five switches, ids 188, 190, 196, 209 and 210, and each
            // getter reads only the ocx member with its own exact name.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCalledID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCalledID;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCalledID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Example: with ocx set, PopupOnCalledID = false forwards false and leaves
                // PopupOnCallerID as it was on this side.
                this.ocx.PopupOnCalledID = value;
            }
        }

        /// <summary>
        /// Dispatch id 189.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(189)]
        public virtual bool PopupOnCallEnd
        {
            // This follows the same guard-then-forward shape as the rest; a null ocx gives
            // InvalidActiveXStateException naming PopupOnCallEnd with PropertyGet.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallEnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCallEnd;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallEnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallEnd = value;
            }
        }

        /// <summary>
        /// Dispatch id 190. Not the same switch as PopupOnCalledID.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(190)]
        public virtual bool PopupOnCallerID
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallerID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // This line is reached only past the guard; the bool from ocx.PopupOnCallerID is
                // returned without being combined with any of the other ID switches.
                return this.ocx.PopupOnCallerID;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallerID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallerID = value;
            }
        }

        /// <summary>
        /// Dispatch id 191.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(191)]
        public virtual bool PopupOnCallInfo
        {
            // Example: a subclass that overrides PopupOnCallInfo and calls base keeps the null
            // guard, so reading base.PopupOnCallInfo before ocx is set still throws.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCallInfo;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallInfo = value;
            }
        }

        /// <summary>
        /// Dispatch id 192.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(192)]
        public virtual bool PopupOnCallMediaModeChange
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallMediaModeChange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCallMediaModeChange;
            }
            set {
                // The check sits inside the setter itself, so a subclass that writes this switch
                // through base gets the same exception while ocx is null.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallMediaModeChange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallMediaModeChange = value;
            }
        }

        /// <summary>
        /// Dispatch id 193.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(193)]
        public virtual bool PopupOnCallOwnerChange
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallOwnerChange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: with ocx set and reporting true, the getter returns true; with ocx
                // null, the throw above names PopupOnCallOwnerChange with PropertyGet and no bool
                // is produced.
                return this.ocx.PopupOnCallOwnerChange;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallOwnerChange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallOwnerChange = value;
            }
        }

        /// <summary>
        /// Dispatch id 194.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(194)]
        public virtual bool PopupOnCallState
        {
            // The DefaultEvent attribute on the class names OnCallState, but this property is a
            // separate bool switch, and reading it only forwards to ocx.PopupOnCallState.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnCallState;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnCallState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnCallState = value;
            }
        }

        /// <summary>
        /// Dispatch id 195. It is separate from PopupOnConnectedID, which follows it.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(195)]
        public virtual bool PopupOnConnected
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value is returned without being stored, as in every getter here, so nothing
                // on this side remembers it between calls.
                return this.ocx.PopupOnConnected;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnConnected = value;
            }
        }

        /// <summary>
        /// Dispatch id 196.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(196)]
        public virtual bool PopupOnConnectedID
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConnectedID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnConnectedID;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConnectedID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Example: writing true here forwards to ocx.PopupOnConnectedID only, and
                // PopupOnConnected, at id 195, keeps its own value.
                this.ocx.PopupOnConnectedID = value;
            }
        }

        /// <summary>
        /// Dispatch id 197.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(197)]
        public virtual bool PopupOnDialing
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDialing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnDialing;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDialing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Each write is one forwarded call with no retry; if ocx throws while taking the
                // value, the exception reaches the caller and the assignment is not repeated.
                this.ocx.PopupOnDialing = value;
            }
        }

        /// <summary>
        /// Dispatch id 198.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(198)]
        public virtual bool PopupOnProceeding
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnProceeding", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnProceeding;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnProceeding", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnProceeding = value;
            }
        }

        /// <summary>
        /// Dispatch id 199.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(199)]
        public virtual bool PopupOnDialtone
        {
            // The property name and the exception string are both spelled PopupOnDialtone with a
            // lower-case t, and the ocx member name is fixed by cyraTia.IetLine, so a rename here
            // must keep the string in step.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDialtone", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnDialtone;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDialtone", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnDialtone = value;
            }
        }

        /// <summary>
        /// Dispatch id 200. This is the singular digit switch, distinct from PopupOnDigitsGathered
        /// (185) and PopupOnDigitsSent (201).
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(200)]
        public virtual bool PopupOnDigitReceived
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitReceived", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnDigitReceived;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitReceived", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Example: PopupOnDigitReceived = true with ocx set forwards true, and
                // PopupOnDigitsGathered and PopupOnDigitsSent are not written by this line.
                this.ocx.PopupOnDigitReceived = value;
            }
        }

        /// <summary>
        /// Dispatch id 201.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(201)]
        public virtual bool PopupOnDigitsSent
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitsSent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnDigitsSent;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDigitsSent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnDigitsSent = value;
            }
        }

        /// <summary>
        /// Dispatch id 202.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(202)]
        public virtual bool PopupOnToneSent
        {
            // Id 202 sits between PopupOnDigitsSent and PopupOnDisconnected, and its accessors
            // follow the identical guard pattern with the name string PopupOnToneSent.
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnToneSent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnToneSent;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnToneSent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnToneSent = value;
            }
        }

        /// <summary>
        /// Dispatch id 203.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(203)]
        public virtual bool PopupOnDisconnected
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDisconnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnDisconnected;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnDisconnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The setter passes value through without negation or mapping, so a true written
                // here is the true that ocx receives.
                this.ocx.PopupOnDisconnected = value;
            }
        }

        /// <summary>
        /// Dispatch id 204. Reading it while nothing is loaded throws InvalidActiveXStateException;
        /// it does not report through this switch.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(204)]
        public virtual bool PopupOnError
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnError;
            }
            // The write uses the same guard, so reading or writing this switch while ocx is null
            // ends in the exception, never in a silent no-op.
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnError = value;
            }
        }

        /// <summary>
        /// Dispatch id 205.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(205)]
        public virtual bool PopupOnIdle
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnIdle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: a form that reads PopupOnIdle in its constructor, before ocx is set,
                // gets the exception with PropertyGet; reading it after ocx is assigned returns
                // the bool that ocx reports.
                return this.ocx.PopupOnIdle;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnIdle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnIdle = value;
            }
        }

        /// <summary>
        /// Dispatch id 206. Its paired switch PopupOnMessageOn is id 207, and each must be set on
        /// its own.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(206)]
        public virtual bool PopupOnMessageOff
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnMessageOff", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnMessageOff;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnMessageOff", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting PopupOnMessageOff to true does not clear PopupOnMessageOn on this side.
                // If both must change, assign each one, and either assignment can throw on its
                // own.
                this.ocx.PopupOnMessageOff = value;
            }
        }

        /// <summary>
        /// Dispatch id 207.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(207)]
        public virtual bool PopupOnMessageOn
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnMessageOn", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnMessageOn;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnMessageOn", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnMessageOn = value;
            }
        }

        /// <summary>
        /// Dispatch id 208.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(208)]
        public virtual bool PopupOnOffering
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnOffering", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnOffering;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnOffering", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The forward is the last statement, so once it completes nothing else in the
                // setter runs.
                this.ocx.PopupOnOffering = value;
            }
        }

        /// <summary>
        /// Dispatch id 209. Distinct from PopupOnRedirectionID (210) despite the similar name.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(209)]
        public virtual bool PopupOnRedirectingID
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRedirectingID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The getter returns ocx.PopupOnRedirectingID, and substituting
                // PopupOnRedirectionID here would still compile, because both are read as bool
                // from ocx.
                return this.ocx.PopupOnRedirectingID;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRedirectingID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnRedirectingID = value;
            }
        }

        /// <summary>
        /// Dispatch id 210.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(210)]
        public virtual bool PopupOnRedirectionID
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRedirectionID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnRedirectionID;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRedirectionID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // This writes only ocx.PopupOnRedirectionID; the near-identical
                // PopupOnRedirectingID at id 209 is left untouched.
                this.ocx.PopupOnRedirectionID = value;
            }
        }

        /// <summary>
        /// Dispatch id 211. A separate switch from PopupOnRingBack (212).
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(211)]
        public virtual bool PopupOnRing
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnRing;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // There is one forwarded assignment per call, so setting PopupOnRing repeatedly
                // reaches ocx every time, with no check for whether the value changed.
                this.ocx.PopupOnRing = value;
            }
        }

        /// <summary>
        /// Dispatch id 212.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(212)]
        public virtual bool PopupOnRingBack
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRingBack", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The getter returns ocx.PopupOnRingBack directly, and nothing here derives it
                // from PopupOnRing or from any other switch.
                return this.ocx.PopupOnRingBack;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnRingBack", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnRingBack = value;
            }
        }

        /// <summary>
        /// Dispatch id 213.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(213)]
        public virtual bool PopupOnSilence
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnSilence", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnSilence;
            }
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnSilence", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // As with every switch in this class, a successful set leaves no trace on the
                // wrapper itself; only ocx holds the value afterwards.
                this.ocx.PopupOnSilence = value;
            }
        }

        /// <summary>
        /// Dispatch id 214, the last in the run. A new switch added after this one would need the
        /// next free id that the component actually publishes.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(214)]
        public virtual bool PopupOnSpecialInfo
        {
            // This is the last of the 36 switches; like the others it has no backing field, so its
            // value exists only on ocx.
            get
            {
                if ((this.ocx == null))
                {
                    // As in every accessor here, the exception names this property and the access
                    // kind, so a log line is enough to locate which switch was touched too early.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnSpecialInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Example: with ocx set and reporting false here, the getter returns false; with
                // ocx null, the throw above has already fired with PropertyGet.
                return this.ocx.PopupOnSpecialInfo;
            }
            // The setter takes value unchanged and forwards it only after the guard; with ocx
            // null, the throw below names PopupOnSpecialInfo with PropertySet.
            set {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnSpecialInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The write reaches the component only after the null check has passed, so no
                // partial state is left behind when it throws.
                this.ocx.PopupOnSpecialInfo = value;
            }
        }
    }
}
