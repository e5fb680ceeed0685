/*
 * Exposes the telephony settings and state of a hosted ActiveX control as properties of the AxHost
 * wrapper. Each property forwards its get or set to the member of the same name on the ocx field.
 * Every accessor here except Enabled first checks ocx and throws InvalidActiveXStateException when
 * it is null. The exception names the property and says whether a get or a set was attempted, so
 * these members can be used only after ocx has been assigned. Enabled instead falls back to the
 * base Control state. DispId pairs a member with a dispatch id, Browsable decides whether the
 * property grid lists it, and the Hidden serialization setting keeps the designer from writing its
 * value into generated code.
 */
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxetTT37 {
	public partial class AxetLine : AxHost {
		/// <summary>
		/// Hidden from the property grid and never serialized by the designer, so a value for this
		/// flag has to be assigned in code once ocx exists. The designer neither shows nor stores
		/// it.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(215)]
		public virtual bool PopupOnTAPIMessage {
			// Reads straight through to the control and keeps no copy in the wrapper, so each read
			// returns whatever the control holds at that moment.
			get {
				// Uses nameof where the other accessors pass a string literal. Both give the same
				// text, but only nameof follows a rename of the property; the literals elsewhere
				// would have to be edited by hand to keep exception messages matching.
				if (ocx is null) throw new InvalidActiveXStateException(nameof(PopupOnTAPIMessage), ActiveXInvokeKind.PropertyGet);
				return ocx.PopupOnTAPIMessage;
			}
			set {
				// The PropertySet kind, unlike the getter's PropertyGet, lets a handler of the
				// exception tell a failed write from a failed read of the same property.
				if (ocx is null) throw new InvalidActiveXStateException(nameof(PopupOnTAPIMessage), ActiveXInvokeKind.PropertySet);
				ocx.PopupOnTAPIMessage = value;
			}
		}

		/// <summary>
		/// Same shape as PopupOnTAPIMessage: a hidden bool whose get and set both require ocx and
		/// pass the value through unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(216)]
		[Browsable(false)]
		public virtual bool PopupOnTAPIReply {
			get {
				// Throwing here, instead of returning false, keeps a caller from mistaking a
				// missing control for a setting that is switched off.
				if (ocx == null) {
					throw new InvalidActiveXStateException("PopupOnTAPIReply", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PopupOnTAPIReply;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("PopupOnTAPIReply", ActiveXInvokeKind.PropertySet);
				}
				ocx.PopupOnTAPIReply = value;
			}
		}

		/// <summary>
		/// Read-only, with no setter, so assigning to it does not compile; this wrapper offers no
		/// way to change the value.
		/// </summary>
		[Browsable(false)]
		[DispId(217)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TerminalDevice {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalDevice", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalDevice;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(218)]
		[Browsable(false)]
		public virtual int TerminalAvailableModes {
			// Read-only, while TerminalActiveModes further down can be set. The wrapper never
			// compares an active value against this one, so any such check is left to the control.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalAvailableModes", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalAvailableModes;
			}
		}

		[DispId(219)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int TerminalSharing {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalSharing", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalSharing;
			}
		}

		[Browsable(false)]
		[DispId(220)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TerminalID {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalID;
			}
			// Like every setter here, the check on ocx comes before the write. A write made while
			// ocx is null is lost with the exception rather than stored for later.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalID", ActiveXInvokeKind.PropertySet);
				}
				ocx.TerminalID = value;
			}
		}

		[DispId(221)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TerminalCount {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalCount", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalCount;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(222)]
		public virtual string TerminalName {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalName;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(223)]
		[Browsable(false)]
		public virtual StdVCL.IStrings TerminalList {
			// Returns the control's StdVCL.IStrings interface exactly as received. The wrapper
			// neither wraps it nor tests it for null, so a null from the control reaches the
			// caller.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalList", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalList;
			}
		}

		[DispId(224)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int TerminalActiveModes {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalActiveModes", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TerminalActiveModes;
			}
			// Forwards the int unchanged. The wrapper does not test it against
			// TerminalAvailableModes, so a value outside those modes still reaches the control.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TerminalActiveModes", ActiveXInvokeKind.PropertySet);
				}
				ocx.TerminalActiveModes = value;
			}
		}

		/// <summary>
		/// Carries no Browsable(false), so it shows in the property grid. The Hidden serialization
		/// setting still keeps the designer from saving it, so a value typed there is not written
		/// into generated code.
		/// </summary>
		[DispId(225)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIHighVersion {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIHighVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIHighVersion;
			}
			// Set independently of TAPILowVersion. The wrapper does not compare the two, so a high
			// value below the low one is passed on unchanged.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIHighVersion", ActiveXInvokeKind.PropertySet);
				}
				ocx.TAPIHighVersion = value;
			}
		}

		[DispId(226)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPILowVersion {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPILowVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPILowVersion;
			}
			// Paired with TAPIHighVersion and treated the same way: visible in the grid, writable,
			// not serialized, and forwarded without any check against the other end.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPILowVersion", ActiveXInvokeKind.PropertySet);
				}
				ocx.TAPILowVersion = value;
			}
		}

		[DispId(227)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TAPITSP {
			// Read-only string returned as the control reports it; null or empty values are not
			// replaced here.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPITSP", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPITSP;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(228)]
		[Browsable(false)]
		public virtual int TAPIVersion {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIVersion;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(229)]
		public virtual int TAPIExtensionID0 {
			// TAPIExtensionID0 to TAPIExtensionID3 are four separate read-only ints, each fetched
			// by its own call to the control. Reading all four takes four accesses, and nothing in
			// the wrapper ties them to one snapshot.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionID0", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionID0;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(230)]
		[Browsable(false)]
		public virtual int TAPIExtensionID1 {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionID1", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionID1;
			}
		}

		[Browsable(false)]
		[DispId(231)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIExtensionID2 {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionID2", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionID2;
			}
		}

		[Browsable(false)]
		[DispId(232)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIExtensionID3 {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionID3", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionID3;
			}
		}

		[DispId(233)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIExtensionVersion {
			// Read-only, while the high and low extension versions below are writable and shown in
			// the property grid.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionVersion;
			}
		}

		[DispId(234)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIExtensionHighVersion {
			// Like the TAPI high and low versions, this pair is listed in the grid, kept out of
			// designer code, and forwarded without comparing one end against the other.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionHighVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionHighVersion;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionHighVersion", ActiveXInvokeKind.PropertySet);
				}
				ocx.TAPIExtensionHighVersion = value;
			}
		}

		[DispId(235)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TAPIExtensionLowVersion {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionLowVersion", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TAPIExtensionLowVersion;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TAPIExtensionLowVersion", ActiveXInvokeKind.PropertySet);
				}
				ocx.TAPIExtensionLowVersion = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(236)]
		public virtual bool WavePlayAvailable {
			// Each wave direction has a read-only availability flag and a read-only id. WavePlayID
			// does not consult this flag first, so a caller that needs that rule must check the
			// flag itself.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("WavePlayAvailable", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WavePlayAvailable;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(237)]
		public virtual int WavePlayID {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("WavePlayID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WavePlayID;
			}
		}

		[Browsable(false)]
		[DispId(238)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool WaveRecordAvailable {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("WaveRecordAvailable", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WaveRecordAvailable;
			}
		}

		[Browsable(false)]
		[DispId(239)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int WaveRecordID {
			// Returned whether or not WaveRecordAvailable is true; the wrapper adds no dependency
			// between the two reads.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("WaveRecordID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WaveRecordID;
			}
		}

		[Browsable(false)]
		[DispId(240)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ConferenceConsultCall {
			// The conference and transfer groups both hold writable int call values. The wrapper
			// only forwards them, so which call a value refers to is decided entirely by the
			// control.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferenceConsultCall", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferenceConsultCall;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferenceConsultCall", ActiveXInvokeKind.PropertySet);
				}
				ocx.ConferenceConsultCall = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(241)]
		public virtual int ConferenceCount {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferenceCount", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferenceCount;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(242)]
		public virtual StdVCL.IStrings ConferenceList {
			// Same pass-through as TerminalList: the StdVCL.IStrings interface is handed back as
			// the control gives it, without a null test.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferenceList", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferenceList;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(243)]
		[Browsable(false)]
		public virtual string ConferencePhoneNumber {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferencePhoneNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferencePhoneNumber;
			}
			// The string is forwarded as given, so a null or empty phone number reaches the
			// control unchanged.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferencePhoneNumber", ActiveXInvokeKind.PropertySet);
				}
				ocx.ConferencePhoneNumber = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(244)]
		public virtual int ConferencePrimaryCall {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferencePrimaryCall", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferencePrimaryCall;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferencePrimaryCall", ActiveXInvokeKind.PropertySet);
				}
				ocx.ConferencePrimaryCall = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(245)]
		public virtual int ConferenceHandle {
			// Read-only, unlike the writable primary and consult call values beside it.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("ConferenceHandle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConferenceHandle;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(246)]
		public virtual string TransferPhoneNumber {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferPhoneNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TransferPhoneNumber;
			}
			// Same pass-through as ConferencePhoneNumber, with null and empty strings forwarded as
			// is.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferPhoneNumber", ActiveXInvokeKind.PropertySet);
				}
				ocx.TransferPhoneNumber = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(247)]
		[Browsable(false)]
		public virtual int TransferPrimaryCall {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferPrimaryCall", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TransferPrimaryCall;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferPrimaryCall", ActiveXInvokeKind.PropertySet);
				}
				ocx.TransferPrimaryCall = value;
			}
		}

		[Browsable(false)]
		[DispId(248)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TransferConsultCall {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferConsultCall", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TransferConsultCall;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferConsultCall", ActiveXInvokeKind.PropertySet);
				}
				ocx.TransferConsultCall = value;
			}
		}

		[DispId(249)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TransferThreeWayCall {
			// Read-only, while TransferPrimaryCall and TransferConsultCall above it can be
			// written.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("TransferThreeWayCall", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TransferThreeWayCall;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-514)]
		[Browsable(true)]
		public override bool Enabled {
			get {
				// Reads from the control only when ocx is present and PropsValid returns true.
				// Otherwise the base Control value answers, so the getter works before the control
				// exists.
				if (ocx != null && PropsValid()) {
					return ocx.Enabled;
				}
				// For example, setting Enabled to false while ocx is null stores false in the
				// base. Reads then return that false until ocx is present and PropsValid is true,
				// after which the control's own value is reported.
				return base.Enabled;
			}
			set {
				// The base is written first and unconditionally, so the managed control's state
				// changes even when no ActiveX control is present yet.
				base.Enabled = value;
				// The value reaches the control only if ocx already exists at the time of the
				// write.
				if (ocx != null) {
					ocx.Enabled = value;
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(314)]
		public virtual bool EnabledControl {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("EnabledControl", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnabledControl;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("EnabledControl", ActiveXInvokeKind.PropertySet);
				}
				ocx.EnabledControl = value;
			}
		}

		[DispId(315)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CallCalledIDEventFilter {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDEventFilter", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCalledIDEventFilter;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDEventFilter", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCalledIDEventFilter = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(316)]
		public virtual bool CallCalledIDFormatName {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDFormatName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCalledIDFormatName;
			}
			set {
				// The flag is forwarded unchanged. Any effect it has on how identities are
				// presented is decided by the control.
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDFormatName", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCalledIDFormatName = value;
			}
		}

		[DispId(317)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CallCalledIDMaskNumber {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDMaskNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCalledIDMaskNumber;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCalledIDMaskNumber", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCalledIDMaskNumber = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(318)]
		public virtual bool CallCallerIDEventFilter {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDEventFilter", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCallerIDEventFilter;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDEventFilter", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCallerIDEventFilter = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(319)]
		public virtual bool CallCallerIDFormatName {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDFormatName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCallerIDFormatName;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDFormatName", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCallerIDFormatName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(320)]
		public virtual string CallCallerIDMaskNumber {
			// Same pass-through as CallCalledIDMaskNumber, including null and empty strings.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDMaskNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallCallerIDMaskNumber;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallCallerIDMaskNumber", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallCallerIDMaskNumber = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(321)]
		public virtual bool CallConnectedIDEventFilter {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallConnectedIDEventFilter", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallConnectedIDEventFilter;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallConnectedIDEventFilter", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallConnectedIDEventFilter = value;
			}
		}

		/// <summary>
		/// The line device, the call and its monitoring, as the program uses them; the control gives
		/// no dispatch ids for these.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AddressCapabilitiesCallFeatures {
			// Read-only int handed back as the control reports it; the wrapper does not interpret
			// its value.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("AddressCapabilitiesCallFeatures", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AddressCapabilitiesCallFeatures;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CallActive {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallActive", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallActive;
			}
			// The write goes straight to the control. Any exception the control raises during the
			// change comes out of this setter to the caller.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallActive", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallActive = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CallConnectedIDName {
			// Read-only. The wrapper cannot change it, and the value is returned without any null
			// or empty check.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallConnectedIDName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallConnectedIDName;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CallConnectedIDNumber {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallConnectedIDNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallConnectedIDNumber;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CallDisconnectMode {
			// Read-only int returned as reported; the wrapper maps it to no enum.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallDisconnectMode", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallDisconnectMode;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CallHandle {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallHandle", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallHandle;
			}
			// Writable int. Zero or any other value is forwarded without a check, so the control
			// alone decides what a handle value means.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallHandle", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallHandle = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CallMonitorDigitsActive {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorDigitsActive", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallMonitorDigitsActive;
			}
			// A bool forwarded unchanged. Digit monitoring and silence monitoring are separate
			// flags, and setting one does not touch the other here.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorDigitsActive", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallMonitorDigitsActive = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CallMonitorSilenceActive {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorSilenceActive", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallMonitorSilenceActive;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorSilenceActive", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallMonitorSilenceActive = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CallMonitorSilenceDuration {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorSilenceDuration", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallMonitorSilenceDuration;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallMonitorSilenceDuration", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallMonitorSilenceDuration = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CallOrigin {
			// Read-only int returned as reported; the wrapper does not interpret it.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallOrigin", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallOrigin;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CallPhoneNumber {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallPhoneNumber", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CallPhoneNumber;
			}
			// The string is forwarded as given, with no trimming or format check, so empty and
			// null values reach the control.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("CallPhoneNumber", ActiveXInvokeKind.PropertySet);
				}
				ocx.CallPhoneNumber = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool DeviceActive {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceActive;
			}
			// Writing this flag hands the change directly to the control. Any exception it raises
			// comes out of this setter.
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertySet);
				}
				ocx.DeviceActive = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int DeviceCount {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceCount", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceCount;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int DeviceID {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceID;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceID", ActiveXInvokeKind.PropertySet);
				}
				ocx.DeviceID = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual StdVCL.IStrings DeviceList {
			// Same IStrings pass-through as TerminalList and ConferenceList: returned as received,
			// with no null test.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceList", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceList;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int DeviceMediaModesActive {
			// Read-only int, separate from the writable terminal modes above; the wrapper links
			// the two in no way.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceMediaModesActive", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceMediaModesActive;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string DeviceName {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("DeviceName", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceName;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool PhoneAvailable {
			// Read-only flag and, below it, a read-only id. PhoneID does not consult this flag, so
			// a caller that needs both must read both.
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("PhoneAvailable", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PhoneAvailable;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int PhoneID {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("PhoneID", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PhoneID;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool PrivilegeNone {
			get {
				if (ocx == null) {
					throw new InvalidActiveXStateException("PrivilegeNone", ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PrivilegeNone;
			}
			set {
				if (ocx == null) {
					throw new InvalidActiveXStateException("PrivilegeNone", ActiveXInvokeKind.PropertySet);
				}
				ocx.PrivilegeNone = value;
			}
		}
	}
}
