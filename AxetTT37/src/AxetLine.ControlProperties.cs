/*
 * Exposes the properties of the ActiveX control held in ocx as ordinary .NET properties on the
 * AxHost-derived AxetLine, with each accessor forwarding a read or write straight to the matching
 * ocx member. Every getter and setter first checks ocx for null and throws
 * AxHost.InvalidActiveXStateException, naming the property and whether a get or a set was
 * attempted, so no property works until ocx has been assigned. No value is stored, cached,
 * converted or range-checked here: ocx holds all the state, and a value set through the wrapper
 * reaches it unchanged. Each property carries a DispIdAttribute for its dispatch identifier and is
 * hidden from designer code serialization. The members that also carry Browsable(false) are left
 * out of the Properties window.
 */
namespace AxetTT37 {
    using System.ComponentModel;
    using System.Windows.Forms;
    
    
    public partial class AxetLine : AxHost {
        
        /// <summary>
        /// A read-write int with DispId 359. Because it has DesignerSerializationVisibility.Hidden
        /// but no Browsable(false), the Properties window can still list it, yet a value typed
        /// there is never written into generated initialization code and must be set again at run
        /// time.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(359)]
        public virtual int TransferParametersFlags {
            get {
                // The null test runs on every access and nothing is cached, so each read either
                // reaches the live ocx object or throws; no stale or default value is ever
                // returned.
                if ((this.ocx == null)) {
                    // ActiveXInvokeKind.PropertyGet marks the failure as a read, and the string
                    // names the property. Each accessor in this class repeats its own property
                    // name here, so a renamed property needs this literal changed too or the
                    // message points at the wrong member.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersFlags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferParametersFlags;
            }
            set {
                // The write path uses the same guard, so when ocx is null nothing is forwarded and
                // the thrown exception is tagged PropertySet instead of PropertyGet.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersFlags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The int goes to ocx exactly as given, with no flag or range check in the
                // wrapper. Any error the ActiveX side reports comes back to the caller through
                // this assignment.
                this.ocx.TransferParametersFlags = value;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 360. It follows the same guard-then-forward pattern as the
        /// other members, and a false returned here comes from ocx, never from a fallback in the
        /// wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(360)]
        public virtual bool TransferParametersDefaults {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersDefaults", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferParametersDefaults;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersDefaults", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TransferParametersDefaults = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 361. Like the other int members, the full int range is
        /// passed through untouched, and any limits belong to the ActiveX side.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(361)]
        public virtual int TransferParametersMediaMode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersMediaMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferParametersMediaMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersMediaMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TransferParametersMediaMode = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 362. The wrapper applies no unit conversion or clamping, so
        /// a value such as 0 or a negative number reaches ocx as written.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(362)]
        public virtual int TransferParametersNoAnswerTimeout {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersNoAnswerTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferParametersNoAnswerTimeout;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersNoAnswerTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TransferParametersNoAnswerTimeout = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 363. A null or empty string is handed to ocx as it
        /// stands; the wrapper does not turn null into an empty string or trim the text.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(363)]
        public virtual string WavePlayDeviceClass {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WavePlayDeviceClass", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.WavePlayDeviceClass;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WavePlayDeviceClass", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string reference is assigned directly, so any validation of its contents
                // happens only in ocx.
                this.ocx.WavePlayDeviceClass = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 364. It is handled the same way as WavePlayDeviceClass,
        /// with its own separate dispatch identifier.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(364)]
        public virtual string WaveRecordDeviceClass {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WaveRecordDeviceClass", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.WaveRecordDeviceClass;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WaveRecordDeviceClass", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.WaveRecordDeviceClass = value;
            }
        }
        
        /// <summary>
        /// A read-only string with DispId 367 that is also Browsable(false), so it shows neither in
        /// the Properties window nor in generated code. With no setter, any attempt to assign it
        /// fails at compile time.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(367)]
        public virtual string ErrorHex {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrorHex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The string is fetched from ocx on each call and not held in the wrapper, so two
                // reads are two separate calls into the control.
                return this.ocx.ErrorHex;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 368. ErrorHex, ErrorNumber and ErrorText are three
        /// independent getters, and reading them one after another gives three separate calls with
        /// no snapshot tying the values together.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(368)]
        public virtual int ErrorNumber {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrorNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ErrorNumber;
            }
        }
        
        /// <summary>
        /// A read-only string with DispId 369, hidden from both the property grid and designer
        /// serialization like the other error members.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(369)]
        public virtual string ErrorText {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrorText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ErrorText;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 370 that is kept out of the Properties window. It can be
        /// set only from code and takes effect only once ocx exists.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(370)]
        public virtual bool TeleScopeEvents {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeEvents", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeEvents;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeEvents", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeEvents = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 371. TeleScopeHeight, TeleScopeLeft, TeleScopeTop and
        /// TeleScopeWidth are four separate properties, so changing several of them means one
        /// forwarded call per property, in whatever order the caller writes them.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(371)]
        public virtual int TeleScopeHeight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeHeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The int is forwarded without any check against the other three TeleScope int
                // members. Keeping those values consistent with each other is not enforced here.
                this.ocx.TeleScopeHeight = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 372, hidden from the property grid. It has the same get and
        /// set path as TeleScopeHeight.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(372)]
        public virtual int TeleScopeLeft {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLeft;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLeft = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 373, following the same forwarding pattern as the
        /// neighbouring TeleScope int members.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(373)]
        public virtual int TeleScopeTop {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeTop;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeTop = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 374, the last of the four TeleScope int members. It has the
        /// same guard and pass-through as the others.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(374)]
        public virtual int TeleScopeWidth {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeWidth = value;
            }
        }
        
        /// <summary>
        /// A read-write property with DispId 375, typed with cyraTia.TxWindowState. The value is
        /// passed between caller and ocx in that type with no mapping or conversion in the wrapper.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(375)]
        public virtual cyraTia.TxWindowState TeleScopeWindowState {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeWindowState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeWindowState;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeWindowState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeWindowState = value;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 376 that is hidden from the property grid. It has no setter,
        /// so only ocx decides its value.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(376)]
        public virtual int ID {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ID;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 378. None of the About members carries Browsable(false),
        /// so they can appear in the Properties window while still being excluded from generated
        /// code.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(378)]
        public virtual string AboutCompany {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutCompany", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutCompany;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutCompany", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutCompany = value;
            }
        }
        
        /// <summary>
        /// AboutLoadSerialNumber is the only bool among the About members. Its get and set go to
        /// ocx exactly like the string members around it.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(379)]
        public virtual bool AboutLoadSerialNumber {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLoadSerialNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutLoadSerialNumber;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLoadSerialNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutLoadSerialNumber = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 380, forwarded unchanged in both directions.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(380)]
        public virtual string AboutLevel {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutLevel;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutLevel = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 381. Despite the name, it is a single string, and any
        /// splitting into separate lines would have to be done by the caller or by ocx.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(381)]
        public virtual string AboutLines {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLines", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutLines;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutLines", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutLines = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 382, using the same guard and pass-through as the other
        /// About members.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(382)]
        public virtual string AboutName {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutName;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutName = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 383. The wrapper applies no formatting or validation, so
        /// whatever string is assigned is what ocx receives.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(383)]
        public virtual string AboutSerialNumber {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutSerialNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutSerialNumber;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutSerialNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutSerialNumber = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 384, forwarded unchanged.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(384)]
        public virtual string AboutUser {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutUser", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutUser;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutUser", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutUser = value;
            }
        }
        
        /// <summary>
        /// A read-write string with DispId 385. The value comes from ocx and is not compared with
        /// or derived from any version data in the wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(385)]
        public virtual string AboutVersion {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AboutVersion;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AboutVersion = value;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 386. TeleScopeLogActive, TeleScopeLogCount,
        /// TeleScopeLogLines and TeleScopeLogTimeStamp are set independently, and the wrapper
        /// imposes no order among them.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(386)]
        public virtual bool TeleScopeLogActive {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogActive", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLogActive;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogActive", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLogActive = value;
            }
        }
        
        /// <summary>
        /// A read-write int with DispId 387. The wrapper does not compare it with the contents of
        /// TeleScopeLogLines, so any link between the two is kept by ocx alone.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(387)]
        public virtual int TeleScopeLogCount {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLogCount;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLogCount = value;
            }
        }
        
        /// <summary>
        /// The attributes here appear in a different order from the other members, which has no
        /// effect: attribute order does not change their meaning. The property is typed as the
        /// StdVCL.IStrings COM interface.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.Runtime.InteropServices.DispIdAttribute(388)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual StdVCL.IStrings TeleScopeLogLines {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogLines", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The getter returns the interface reference ocx hands back, without wrapping or
                // copying it in the wrapper. The caller works with whatever object that reference
                // points to.
                return this.ocx.TeleScopeLogLines;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogLines", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The setter passes the caller's IStrings reference straight to ocx. Whether ocx
                // keeps that object or copies its contents is up to the control, not this code.
                this.ocx.TeleScopeLogLines = value;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 389, with the same guard-then-forward pattern as the other
        /// TeleScopeLog members.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(389)]
        public virtual bool TeleScopeLogTimeStamp {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogTimeStamp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeLogTimeStamp;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeLogTimeStamp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeLogTimeStamp = value;
            }
        }
        
        /// <summary>
        /// A read-write property with DispId 390, typed with cyraTia.TxDevEnv. Like
        /// TeleScopeWindowState, the value crosses the wrapper without mapping or conversion.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(390)]
        public virtual cyraTia.TxDevEnv TeleScopeDevEnv {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeDevEnv", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeDevEnv;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeDevEnv", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeDevEnv = value;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 391, forwarded unchanged to ocx.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(391)]
        public virtual bool TeleScopeStayOnTop {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeStayOnTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeStayOnTop;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeStayOnTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeStayOnTop = value;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 392. It reads and writes the ocx member of the same name
        /// and is separate from the hosting control's own Visible property, which CtlVisible
        /// handles below.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(392)]
        public virtual bool TeleScopeVisible {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TeleScopeVisible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TeleScopeVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TeleScopeVisible = value;
            }
        }
        
        /// <summary>
        /// A public virtual bool with the same name as the inherited Control.DoubleBuffered, so it
        /// hides that member. Code holding an AxetLine reference reaches ocx.DoubleBuffered, while
        /// code working through a Control reference still reaches the base property.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(393)]
        public virtual bool DoubleBuffered {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 394, hidden from the property grid and from serialization,
        /// so it can only be read from code while ocx exists.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(394)]
        public virtual int VisibleDockClientCount {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VisibleDockClientCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VisibleDockClientCount;
            }
        }
        
        /// <summary>
        /// Named CtlVisible rather than Visible so it does not hide the inherited Control.Visible.
        /// Its getter and setter go to ocx.Visible, meaning this property and Control.Visible are
        /// separate paths to separate members.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(403)]
        public virtual bool CtlVisible {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Assigning here changes only the ActiveX object's Visible member; the hosting
                // Control.Visible is not touched by this setter.
                this.ocx.Visible = value;
            }
        }
        
        /// <summary>
        /// Named CtlCursor because Control already has a Cursor property of type
        /// System.Windows.Forms.Cursor. This one is a short and maps to ocx.Cursor.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(404)]
        public virtual short CtlCursor {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The short is returned exactly as ocx reports it; no conversion to or from a
                // Cursor object takes place in either direction.
                return this.ocx.Cursor;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Cursor = value;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 3. Its position in this class has no bearing on dispatch,
        /// which goes by the DispIdAttribute value, so members can be reordered here without
        /// changing behaviour.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual int AddressCapabilitiesDevSpecific {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddressCapabilitiesDevSpecific", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AddressCapabilitiesDevSpecific;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 5, hidden from the property grid. Like
        /// AddressCapabilitiesDevSpecific, it has only a getter.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual int DeviceCapabilitiesDevSpecific {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceCapabilitiesDevSpecific", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceCapabilitiesDevSpecific;
            }
        }
        
        /// <summary>
        /// A read-write bool with DispId 366 that is kept out of the Properties window, so it can
        /// be set only in code after ocx exists.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(366)]
        public virtual bool PopupOnConferenced {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConferenced", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PopupOnConferenced;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupOnConferenced", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PopupOnConferenced = value;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 400. Unlike the DevSpecific members, it has no
        /// Browsable(false), so the property grid may show it even though it cannot be set.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(400)]
        public virtual int AddressCapabilitiesCallFeatures2 {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddressCapabilitiesCallFeatures2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AddressCapabilitiesCallFeatures2;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 405, fetched from ocx on every read with nothing cached in
        /// the wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(405)]
        public virtual int CallFeatures {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallFeatures", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CallFeatures;
            }
        }
        
        /// <summary>
        /// A read-only int with DispId 406. It is read separately from CallFeatures, so two
        /// back-to-back reads are two independent calls into ocx.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(406)]
        public virtual int CallFeatures2 {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallFeatures2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CallFeatures2;
            }
        }
    }
}
