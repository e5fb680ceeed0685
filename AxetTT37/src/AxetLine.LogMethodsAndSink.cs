/*
 * Exposes the cyraTia.IetLine interface of a COM control to Windows Forms code through the AxHost
 * subclass AxetLine. Each public method checks that the interface pointer ocx has been obtained,
 * then forwards its arguments unchanged and returns whatever the control returns. AttachInterfaces
 * fills ocx from GetOcx. CreateSink then uses that same ocx to hook an AxetLineEventMulticaster
 * onto the control's IetLineEvents connection point, keeping the link in cookie so DetachSink can
 * release it. The RaiseOn methods at the end invoke the matching handler fields, so an event does
 * nothing unless handlers are registered.
 */
namespace AxetTT37 {
    using System;
    using System.Windows.Forms;
    
    
    public partial class AxetLine : AxHost {
        
        /// <summary>
        /// Every forwarding method in this file has this shape. A null ocx means the control's
        /// interface has not been attached, so the call throws InvalidActiveXStateException, tagged
        /// as a method invocation, instead of dereferencing null. Otherwise the bool from the
        /// control is passed back unchanged; this wrapper does not interpret it.
        /// </summary>
        public virtual bool CallTransfer() {
            if ((this.ocx == null)) {
                // The string given here matches the method name, so the exception message says
                // which member was called too early; keep the two in step if the method is
                // renamed.
                throw new AxHost.InvalidActiveXStateException("CallTransfer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // This line runs only after the null check passes, so the interface call never sees a
            // null ocx.
            return this.ocx.CallTransfer();
        }
        
        /// <summary>
        /// No argument is passed, so which call this acts on is decided entirely inside the
        /// control, not by this wrapper.
        /// </summary>
        public virtual bool CallUnhold() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallUnhold", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallUnhold();
        }
        
        /// <summary>
        /// Only a bool comes back; whatever information the control obtains is not returned through
        /// this method.
        /// </summary>
        public virtual bool CallGetInfo() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallGetInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallGetInfo();
        }
        
        /// <summary>
        /// The time flag and the text are handed to the control exactly as given. No null or empty
        /// check is made on newStr, so how such values are treated depends on the control.
        /// </summary>
        public virtual bool TeleScopeLogAdd(bool time, string newStr) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogAdd", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogAdd(time, newStr);
        }
        
        /// <summary>
        /// Like this clear method, the copy and print methods below pass nothing but the call
        /// itself. All of their behaviour, and the meaning of the bool they return, lives inside
        /// the control.
        /// </summary>
        public virtual bool TeleScopeLogClear() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogClear", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogClear();
        }
        
        public virtual bool TeleScopeLogCopy() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogCopy", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogCopy();
        }
        
        public virtual bool TeleScopeLogPrint() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogPrint", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogPrint();
        }
        
        /// <summary>
        /// Unlike TeleScopeLogAdd, this takes no time flag; only the string is forwarded.
        /// </summary>
        public virtual bool TeleScopeLogUpdate(string newStr) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogUpdate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogUpdate(newStr);
        }
        
        /// <summary>
        /// The LogProperties methods from here down share one signature (title, parentProp, indent)
        /// and pass the three strings to the control in that same order. All three are plain
        /// strings, so swapping them in a caller or an override compiles without complaint and
        /// silently changes what the control receives.
        /// </summary>
        public virtual bool TeleScopeLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// The name is used verbatim both for the interface call and for the exception text.
        /// </summary>
        public virtual bool TeleScopeLogLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TeleScopeLogLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TeleScopeLogLogProperties(title, parentProp, indent);
        }
        
        public virtual bool AboutLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AboutLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AboutLogProperties(title, parentProp, indent);
        }
        
        public virtual bool AddressLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddressLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddressLogProperties(title, parentProp, indent);
        }
        
        public virtual bool AddressCapabilitiesLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddressCapabilitiesLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddressCapabilitiesLogProperties(title, parentProp, indent);
        }
        
        public virtual bool AddressForwardLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddressForwardLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddressForwardLogProperties(title, parentProp, indent);
        }
        
        public virtual bool AddressForwardParametersLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddressForwardParametersLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddressForwardParametersLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// Each of these methods is virtual, so a subclass may override one to adjust the strings
        /// and then call the base method. Doing so keeps the null check and the exception in place.
        /// </summary>
        public virtual bool CallLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// The called, caller, connected, redirecting and redirection ID variants differ only in
        /// which interface member they reach. A typo in the forwarded member name fails at compile
        /// time, but a typo in the exception string only makes the message misleading.
        /// </summary>
        public virtual bool CallCalledIDLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallCalledIDLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallCalledIDLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallCallerIDLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallCallerIDLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallCallerIDLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallConnectedIDLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallConnectedIDLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallConnectedIDLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallGatherDigitsLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallGatherDigitsLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallGatherDigitsLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallMonitorDigitsLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallMonitorDigitsLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallMonitorDigitsLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// Only the null-ocx case is handled here. A failure raised by the control during the
        /// forwarded call propagates to the caller, since none of these methods catches anything.
        /// </summary>
        public virtual bool CallMonitorMediaModesLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallMonitorMediaModesLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallMonitorMediaModesLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallMonitorSilenceLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallMonitorSilenceLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallMonitorSilenceLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallParametersLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallParametersLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallParametersLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallRedirectingIDLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallRedirectingIDLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallRedirectingIDLogProperties(title, parentProp, indent);
        }
        
        public virtual bool CallRedirectionIDLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CallRedirectionIDLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CallRedirectionIDLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// indent is a string, not a count, so any prefix, including an empty one, is forwarded as
        /// it is.
        /// </summary>
        public virtual bool CommLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CommLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CommLogProperties(title, parentProp, indent);
        }
        
        public virtual bool ConferenceLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ConferenceLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ConferenceLogProperties(title, parentProp, indent);
        }
        
        public virtual bool ConferenceParametersLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ConferenceParametersLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ConferenceParametersLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// title and parentProp are forwarded without being combined, trimmed or checked; this
        /// wrapper builds no nested names from them.
        /// </summary>
        public virtual bool DeviceLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("DeviceLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DeviceLogProperties(title, parentProp, indent);
        }
        
        public virtual bool DeviceCapabilitiesLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("DeviceCapabilitiesLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DeviceCapabilitiesLogProperties(title, parentProp, indent);
        }
        
        public virtual bool DeviceMediaModesLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("DeviceMediaModesLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DeviceMediaModesLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// Nothing here links this method to FillErrorStrings below. Neither calls the other, so
        /// any order the control expects between them is left to the caller.
        /// </summary>
        public virtual bool ErrorLogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ErrorLogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ErrorLogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// This unprefixed variant is forwarded like the others; the wrapper itself does not chain
        /// the specific LogProperties calls above.
        /// </summary>
        public virtual bool LogProperties(string title, string parentProp, string indent) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("LogProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.LogProperties(title, parentProp, indent);
        }
        
        /// <summary>
        /// No parameters are passed, so whatever the control uses for this call comes from its own
        /// state.
        /// </summary>
        public virtual bool SetLocation() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetLocation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetLocation();
        }
        
        /// <summary>
        /// Returns the control's int rather than a bool. addressID and callHandle are forwarded
        /// without any range check, so an invalid value is reported, if at all, only through the
        /// control's result.
        /// </summary>
        public virtual int DevSpecificString(int addressID, int callHandle, string sParams) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("DevSpecificString", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DevSpecificString(addressID, callHandle, sParams);
        }
        
        /// <summary>
        /// The feature number and the parameter string go through unchanged, and the int result is
        /// whatever the control produces.
        /// </summary>
        public virtual int DevSpecificFeatureString(int feature, string sParams) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("DevSpecificFeatureString", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DevSpecificFeatureString(feature, sParams);
        }
        
        /// <summary>
        /// This is the only void forwarder in the file. lSetError is passed as given, and a caller
        /// sees any effect only through the control's later state or results.
        /// </summary>
        public virtual void FillErrorStrings(int lSetError) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("FillErrorStrings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.FillErrorStrings(lSetError);
        }
        
        /// <summary>
        /// The String methods from here on turn an int code into text by asking the control. The
        /// wrapper holds no lookup table of its own, so each conversion is a call into the COM
        /// object and throws if ocx is not yet attached.
        /// </summary>
        public virtual string StringLINEERR(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEERR", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEERR(iValue);
        }
        
        public virtual string StringLINEBEARERMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEBEARERMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEBEARERMODE(iValue);
        }
        
        /// <summary>
        /// Unknown or out-of-range codes are not filtered here. The int goes straight to the
        /// control, which decides what text to return for values it does not recognise.
        /// </summary>
        public virtual string StringLINETONEMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINETONEMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINETONEMODE(iValue);
        }
        
        public virtual string StringLINEADDRCAP(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEADDRCAP", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEADDRCAP(iValue);
        }
        
        public virtual string StringLINECALLPARTYID(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLPARTYID", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLPARTYID(iValue);
        }
        
        public virtual string StringLINECALLINFOSTATE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLINFOSTATE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLINFOSTATE(iValue);
        }
        
        public virtual string StringLINECALLSTATE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLSTATE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLSTATE(iValue);
        }
        
        /// <summary>
        /// This is the only converter that takes two ints. iState is passed first and iValue
        /// second, matching the interface order; swapping them would still compile.
        /// </summary>
        public virtual string StringLINECALLSTATEMODE(int iState, int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLSTATEMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLSTATEMODE(iState, iValue);
        }
        
        public virtual string StringLINEBUSYMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEBUSYMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEBUSYMODE(iValue);
        }
        
        public virtual string StringLINEDIALTONEMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEDIALTONEMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEDIALTONEMODE(iValue);
        }
        
        /// <summary>
        /// Results are not cached, so converting the same code twice makes two separate calls to
        /// the control.
        /// </summary>
        public virtual string StringLINEDISCONNECTMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEDISCONNECTMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEDISCONNECTMODE(iValue);
        }
        
        public virtual string StringLINESPECIALINFO(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINESPECIALINFO", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINESPECIALINFO(iValue);
        }
        
        public virtual string StringLINECALLORIGIN(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLORIGIN", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLORIGIN(iValue);
        }
        
        public virtual string StringLINECALLREASON(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECALLREASON", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECALLREASON(iValue);
        }
        
        public virtual string StringLINEMEDIAMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEMEDIAMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEMEDIAMODE(iValue);
        }
        
        public virtual string StringLINETERMDEV(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINETERMDEV", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINETERMDEV(iValue);
        }
        
        public virtual string StringLINETERMMODE(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINETERMMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINETERMMODE(iValue);
        }
        
        public virtual string StringLINETERMSHARING(int iValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINETERMSHARING", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINETERMSHARING(iValue);
        }
        
        /// <summary>
        /// From here the parameter is named param1 rather than iValue, but the forwarding is the
        /// same: the int is passed as given and the control's string is returned.
        /// </summary>
        public virtual string StringLINEADDRESSSTATE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEADDRESSSTATE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEADDRESSSTATE(param1);
        }
        
        public virtual string StringLINEREMOVEFROMCONF(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEREMOVEFROMCONF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEREMOVEFROMCONF(param1);
        }
        
        public virtual string StringLINETRANSFERMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINETRANSFERMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINETRANSFERMODE(param1);
        }
        
        public virtual string StringLINEPARKMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEPARKMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEPARKMODE(param1);
        }
        
        public virtual string StringLINEFORWARDMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEFORWARDMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEFORWARDMODE(param1);
        }
        
        public virtual string StringLINEADDRFEATURE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEADDRFEATURE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEADDRFEATURE(param1);
        }
        
        public virtual string StringLINEANSWERMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEANSWERMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEANSWERMODE(param1);
        }
        
        public virtual string StringLINECONNECTEDMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINECONNECTEDMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINECONNECTEDMODE(param1);
        }
        
        public virtual string StringLINEOFFERINGMODE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEOFFERINGMODE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEOFFERINGMODE(param1);
        }
        
        public virtual string StringLINEDEVCAPFLAGS(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEDEVCAPFLAGS", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEDEVCAPFLAGS(param1);
        }
        
        public virtual string StringLINEDEVSTATE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEDEVSTATE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEDEVSTATE(param1);
        }
        
        public virtual string StringLINEFEATURE(int param1) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StringLINEFEATURE", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StringLINEFEATURE(param1);
        }
        
        /// <summary>
        /// AxHost calls this when it sets up event delivery. The method builds the sink object that
        /// receives the control's outgoing events, giving it a reference to this wrapper, and
        /// connects it to ocx for the cyraTia.IetLineEvents interface. Storing the
        /// ConnectionPointCookie is what lets DetachSink undo the connection later.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxetLineEventMulticaster(this);
                // This depends on ocx already being set. If the connection cannot be made, the
                // cookie constructor throws, the catch below absorbs it, cookie is not assigned,
                // and no control events arrive through the sink.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(cyraTia.IetLineEvents));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this when event delivery is torn down, and Disconnect releases the link
        /// made in CreateSink. If CreateSink never stored a cookie, the call on a null cookie
        /// throws and the catch absorbs it, so detaching then has no effect.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this so the wrapper can obtain its typed interface. GetOcx returns the
        /// underlying COM object, and the cast to cyraTia.IetLine succeeds only if that object
        /// supports the interface. If either step throws, ocx keeps its previous value; with no
        /// earlier value, every forwarding method above throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((cyraTia.IetLine)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        
        /// <summary>
        /// Each RaiseOn method reads its handler field and invokes it only when at least one
        /// handler is registered. An event with no subscribers is therefore dropped instead of
        /// causing a NullReferenceException, and sender and the arguments are passed through
        /// unchanged.
        /// </summary>
        internal void RaiseOnOnAddressForward(object sender, IetLineEvents_OnAddressForwardEvent e) {
            if ((this.onAddressForwardEvent != null)) {
                this.onAddressForwardEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnAddressState(object sender, IetLineEvents_OnAddressStateEvent e) {
            if ((this.onAddressStateEvent != null)) {
                this.onAddressStateEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnBusy(object sender, IetLineEvents_OnBusyEvent e) {
            if ((this.onBusyEvent != null)) {
                this.onBusyEvent(sender, e);
            }
        }
        
        /// <summary>
        /// sender is whatever value the caller supplied, not necessarily this wrapper, so handlers
        /// should read it rather than assume it.
        /// </summary>
        internal void RaiseOnOnCallBegin(object sender, IetLineEvents_OnCallBeginEvent e) {
            if ((this.onCallBeginEvent != null)) {
                this.onCallBeginEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCalledID(object sender, IetLineEvents_OnCalledIDEvent e) {
            if ((this.onCalledIDEvent != null)) {
                this.onCalledIDEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Handlers run in the order they subscribed, as with any multicast delegate. An exception
        /// from one handler stops the remaining ones and propagates to whoever called this method.
        /// </summary>
        internal void RaiseOnOnCallEnd(object sender, IetLineEvents_OnCallEndEvent e) {
            if ((this.onCallEndEvent != null)) {
                this.onCallEndEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCallerID(object sender, IetLineEvents_OnCallerIDEvent e) {
            if ((this.onCallerIDEvent != null)) {
                this.onCallerIDEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCallInfo(object sender, IetLineEvents_OnCallInfoEvent e) {
            if ((this.onCallInfoEvent != null)) {
                this.onCallInfoEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCallMediaModeChange(object sender, IetLineEvents_OnCallMediaModeChangeEvent e) {
            if ((this.onCallMediaModeChangeEvent != null)) {
                this.onCallMediaModeChangeEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCallOwnerChange(object sender, IetLineEvents_OnCallOwnerChangeEvent e) {
            if ((this.onCallOwnerChangeEvent != null)) {
                this.onCallOwnerChangeEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCallState(object sender, IetLineEvents_OnCallStateEvent e) {
            if ((this.onCallStateEvent != null)) {
                this.onCallStateEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnConferenced(object sender, IetLineEvents_OnConferencedEvent e) {
            if ((this.onConferencedEvent != null)) {
                this.onConferencedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// As with every raise method, nothing is recorded when no handler exists; the event simply
        /// has no effect on this wrapper.
        /// </summary>
        internal void RaiseOnOnConnected(object sender, IetLineEvents_OnConnectedEvent e) {
            if ((this.onConnectedEvent != null)) {
                this.onConnectedEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnConnectedID(object sender, IetLineEvents_OnConnectedIDEvent e) {
            if ((this.onConnectedIDEvent != null)) {
                this.onConnectedIDEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDevSpecific(object sender, IetLineEvents_OnDevSpecificEvent e) {
            if ((this.onDevSpecificEvent != null)) {
                this.onDevSpecificEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDevSpecificFeature(object sender, IetLineEvents_OnDevSpecificFeatureEvent e) {
            if ((this.onDevSpecificFeatureEvent != null)) {
                this.onDevSpecificFeatureEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDialing(object sender, IetLineEvents_OnDialingEvent e) {
            if ((this.onDialingEvent != null)) {
                this.onDialingEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDialtone(object sender, IetLineEvents_OnDialtoneEvent e) {
            if ((this.onDialtoneEvent != null)) {
                this.onDialtoneEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDigitReceived(object sender, IetLineEvents_OnDigitReceivedEvent e) {
            if ((this.onDigitReceivedEvent != null)) {
                this.onDigitReceivedEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDigitsGathered(object sender, IetLineEvents_OnDigitsGatheredEvent e) {
            if ((this.onDigitsGatheredEvent != null)) {
                this.onDigitsGatheredEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDigitsSent(object sender, IetLineEvents_OnDigitsSentEvent e) {
            if ((this.onDigitsSentEvent != null)) {
                this.onDigitsSentEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDisconnected(object sender, IetLineEvents_OnDisconnectedEvent e) {
            if ((this.onDisconnectedEvent != null)) {
                this.onDisconnectedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Unlike the other events, this one carries a plain System.EventArgs, so the event
        /// arguments themselves hold no error details.
        /// </summary>
        internal void RaiseOnOnError(object sender, System.EventArgs e) {
            if ((this.onErrorEvent != null)) {
                this.onErrorEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnHold(object sender, IetLineEvents_OnHoldEvent e) {
            if ((this.onHoldEvent != null)) {
                this.onHoldEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnHoldPendingConference(object sender, IetLineEvents_OnHoldPendingConferenceEvent e) {
            if ((this.onHoldPendingConferenceEvent != null)) {
                this.onHoldPendingConferenceEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnHoldPendingTransfer(object sender, IetLineEvents_OnHoldPendingTransferEvent e) {
            if ((this.onHoldPendingTransferEvent != null)) {
                this.onHoldPendingTransferEvent(sender, e);
            }
        }
    }
}
