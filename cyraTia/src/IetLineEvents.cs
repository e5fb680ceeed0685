/*
 * Receives event calls from a COM object through a dispatch-only event interface and passes each
 * one to an optional managed delegate. The interface fixes the 42 events the source can raise,
 * each by its DispId number and parameter list. The sealed helper class implements that interface,
 * and ClassInterfaceType.None stops COM from generating a class interface for it, so COM sees the
 * helper only through the event interface. Each helper method reads one delegate field and, if it
 * is set, invokes it with the arguments unchanged; otherwise the event is dropped. All fields
 * start out null, so nothing reaches managed code until a matching delegate is assigned.
 */
namespace cyraTia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport together with InterfaceIsIDispatch makes this a dispatch-only interface: the
    /// source reaches each method through IDispatch::Invoke by its DispId number, not by vtable
    /// order or method name. The GUID is the identity COM matches when the sink is asked for this
    /// interface, so it must equal the source's event interface or no calls arrive.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("0AB8F3E7-0E78-412A-9F7D-9065A12221E0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IetLineEvents {
        
        /// <summary>
        /// DispId 1 carries a single int, Address. Dispatch resolves by number, so swapping two
        /// DispIds would send events to the wrong handler with no compile error.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnAddressForward([System.Runtime.InteropServices.InAttribute()] int Address);
        
        /// <summary>
        /// DispId 2 passes Address and then State. Both are marked In, so nothing a handler does to
        /// its copies is passed back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnAddressState([System.Runtime.InteropServices.InAttribute()] int Address, [System.Runtime.InteropServices.InAttribute()] int State);
        
        /// <summary>
        /// DispId 3 takes only an int call handle. Many of the events below share this one-argument
        /// shape.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnBusy([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispIds 4 to 7 also take just the call handle, so a handler gets no other data from
        /// these events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void OnCallBegin([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void OnCalledID([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnCallEnd([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void OnCallerID([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 8 adds a second int, CallInfoState, after the handle. The handler must take two
        /// ints in that order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void OnCallInfo([System.Runtime.InteropServices.InAttribute()] int CallHandle, [System.Runtime.InteropServices.InAttribute()] int CallInfoState);
        
        /// <summary>
        /// DispIds 9 and 10 are further one-handle events; each has its own DispId and its own
        /// field in the helper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void OnCallMediaModeChange([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void OnCallOwnerChange([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 11 is the widest call-handle event besides DispId 40: four ints, all marked In
        /// and passed by value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void OnCallState([System.Runtime.InteropServices.InAttribute()] int CallHandle, [System.Runtime.InteropServices.InAttribute()] int State, [System.Runtime.InteropServices.InAttribute()] int StateMode, [System.Runtime.InteropServices.InAttribute()] int Privilege);
        
        /// <summary>
        /// DispIds 12 to 14 take only the call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void OnConferenced([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        void OnConnected([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        void OnConnectedID([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispIds 15 and 16 share one signature: hDevice followed by three ints. No code here
        /// reads these values, so any meaning they carry is left to the handler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        void OnDevSpecific([System.Runtime.InteropServices.InAttribute()] int hDevice, [System.Runtime.InteropServices.InAttribute()] int lParam1, [System.Runtime.InteropServices.InAttribute()] int lParam2, [System.Runtime.InteropServices.InAttribute()] int lParam3);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        void OnDevSpecificFeature([System.Runtime.InteropServices.InAttribute()] int hDevice, [System.Runtime.InteropServices.InAttribute()] int lParam1, [System.Runtime.InteropServices.InAttribute()] int lParam2, [System.Runtime.InteropServices.InAttribute()] int lParam3);
        
        /// <summary>
        /// DispIds 17 and 18 carry only the call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        void OnDialing([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        void OnDialtone([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 19 declares Digit as a 16-bit short. Every other numeric parameter in this
        /// interface is an int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        void OnDigitReceived([System.Runtime.InteropServices.InAttribute()] int CallHandle, [System.Runtime.InteropServices.InAttribute()] short Digit, [System.Runtime.InteropServices.InAttribute()] int Tag);
        
        /// <summary>
        /// DispId 20 marshals Digits from a BSTR into a managed string. A null BSTR arrives as
        /// null, so handlers must allow for that. Termination and Tag follow as ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        void OnDigitsGathered([System.Runtime.InteropServices.InAttribute()] int CallHandle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Digits, [System.Runtime.InteropServices.InAttribute()] int Termination, [System.Runtime.InteropServices.InAttribute()] int Tag);
        
        /// <summary>
        /// DispIds 21 and 22 take only the call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        void OnDigitsSent([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        void OnDisconnected([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 23 has no parameters, so the handler learns only that the event fired.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        void OnError();
        
        /// <summary>
        /// DispIds 24 to 26 each take a single call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        void OnHold([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        void OnHoldPendingConference([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        void OnHoldPendingTransfer([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 27 carries no call handle. Its first int is State, followed by Param2 and Param3.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        void OnLineState([System.Runtime.InteropServices.InAttribute()] int State, [System.Runtime.InteropServices.InAttribute()] int Param2, [System.Runtime.InteropServices.InAttribute()] int Param3);
        
        /// <summary>
        /// DispIds 28 to 30 are one-handle events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        void OnProceeding([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        void OnToneSent([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        void OnIdle([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispIds 31 and 32 are parameterless, like DispId 23.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        void OnMessageOff();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        void OnMessageOn();
        
        /// <summary>
        /// DispIds 33 to 35 take just the call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        void OnOffering([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        void OnRedirectingID([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        void OnRedirectionID([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 36 has two ints, Count and then RingMode, and no handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        void OnRing([System.Runtime.InteropServices.InAttribute()] int Count, [System.Runtime.InteropServices.InAttribute()] int RingMode);
        
        /// <summary>
        /// DispIds 37 to 39 take only the call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        void OnRingBack([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        void OnSilence([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        void OnSpecialInfo([System.Runtime.InteropServices.InAttribute()] int CallHandle);
        
        /// <summary>
        /// DispId 40 has the widest signature: five ints with CallHandle first. The lower-case
        /// param1 beside Param2 and Param3 has no effect, because dispatch binds by number rather
        /// than by parameter name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        void OnTAPIMessage([System.Runtime.InteropServices.InAttribute()] int CallHandle, [System.Runtime.InteropServices.InAttribute()] int Message, [System.Runtime.InteropServices.InAttribute()] int param1, [System.Runtime.InteropServices.InAttribute()] int Param2, [System.Runtime.InteropServices.InAttribute()] int Param3);
        
        /// <summary>
        /// DispId 41 takes three ints and no call handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        void OnTAPIReply([System.Runtime.InteropServices.InAttribute()] int param1, [System.Runtime.InteropServices.InAttribute()] int Param2, [System.Runtime.InteropServices.InAttribute()] int Param3);
        
        /// <summary>
        /// DispId 42, the highest number in use, delivers one BSTR, Line, as a managed string. Any
        /// new event needs a DispId not already taken in this interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        void OnLog([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Line);
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed partial class IetLineEvents_SinkHelper : IetLineEvents {
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink. It sets
        /// every delegate field to null and m_dwCookie to zero, so a new sink ignores all 42 events
        /// until handlers are assigned.
        /// </summary>
        internal IetLineEvents_SinkHelper() {
            // m_dwCookie starts at zero. None of the event methods below read or change it.
            m_dwCookie = 0;
            // The fields are listed in DispId order, 1 through 42, matching the interface, which
            // makes it easy to check that no event was skipped.
            m_OnAddressForwardDelegate = null;
            m_OnAddressStateDelegate = null;
            m_OnBusyDelegate = null;
            m_OnCallBeginDelegate = null;
            m_OnCalledIDDelegate = null;
            m_OnCallEndDelegate = null;
            m_OnCallerIDDelegate = null;
            m_OnCallInfoDelegate = null;
            m_OnCallMediaModeChangeDelegate = null;
            m_OnCallOwnerChangeDelegate = null;
            m_OnCallStateDelegate = null;
            m_OnConferencedDelegate = null;
            m_OnConnectedDelegate = null;
            m_OnConnectedIDDelegate = null;
            m_OnDevSpecificDelegate = null;
            m_OnDevSpecificFeatureDelegate = null;
            m_OnDialingDelegate = null;
            m_OnDialtoneDelegate = null;
            m_OnDigitReceivedDelegate = null;
            m_OnDigitsGatheredDelegate = null;
            m_OnDigitsSentDelegate = null;
            m_OnDisconnectedDelegate = null;
            m_OnErrorDelegate = null;
            m_OnHoldDelegate = null;
            m_OnHoldPendingConferenceDelegate = null;
            m_OnHoldPendingTransferDelegate = null;
            m_OnLineStateDelegate = null;
            m_OnProceedingDelegate = null;
            m_OnToneSentDelegate = null;
            m_OnIdleDelegate = null;
            m_OnMessageOffDelegate = null;
            m_OnMessageOnDelegate = null;
            m_OnOfferingDelegate = null;
            m_OnRedirectingIDDelegate = null;
            m_OnRedirectionIDDelegate = null;
            m_OnRingDelegate = null;
            m_OnRingBackDelegate = null;
            m_OnSilenceDelegate = null;
            m_OnSpecialInfoDelegate = null;
            m_OnTAPIMessageDelegate = null;
            m_OnTAPIReplyDelegate = null;
            m_OnLogDelegate = null;
        }
        
        /// <summary>
        /// Implements DispId 1 by matching the interface member's name and signature. The parameter
        /// name address differs from Address only in case, which matters to neither C# nor
        /// dispatch. With no handler, the event is dropped and the source sees a normal return.
        /// </summary>
        public void OnAddressForward(int address) {
            // The null check comes first because invoking a null delegate throws
            // NullReferenceException, which would fail the source's call.
            if ((this.m_OnAddressForwardDelegate != null)) {
                this.m_OnAddressForwardDelegate(address);
                // The return ends the method right after the handler. An exception thrown by the
                // handler is not caught here and leaves this method toward the COM caller.
                return;
            }
        }
        
        /// <summary>
        /// Two ints in, same order out: OnAddressState(3, 1) calls m_OnAddressStateDelegate(3, 1).
        /// </summary>
        public void OnAddressState(int address, int state) {
            if ((this.m_OnAddressStateDelegate != null)) {
                this.m_OnAddressStateDelegate(address, state);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the call handle unchanged. The helper keeps no record of which handles it has
        /// seen.
        /// </summary>
        public void OnBusy(int callHandle) {
            if ((this.m_OnBusyDelegate != null)) {
                this.m_OnBusyDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Nothing here enforces an order between OnCallBegin and OnCallEnd; each event is
        /// forwarded the moment it arrives.
        /// </summary>
        public void OnCallBegin(int callHandle) {
            if ((this.m_OnCallBeginDelegate != null)) {
                this.m_OnCallBeginDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// A one-handle event with its own field; assigning m_OnCallerIDDelegate does not cover
        /// this event.
        /// </summary>
        public void OnCalledID(int callHandle) {
            if ((this.m_OnCalledIDDelegate != null)) {
                this.m_OnCalledIDDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Same null check and forwarding as the other one-handle events. Only m_OnCallEndDelegate
        /// is consulted.
        /// </summary>
        public void OnCallEnd(int callHandle) {
            if ((this.m_OnCallEndDelegate != null)) {
                this.m_OnCallEndDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards only the handle, so any identity data has to be fetched by the handler itself.
        /// </summary>
        public void OnCallerID(int callHandle) {
            if ((this.m_OnCallerIDDelegate != null)) {
                this.m_OnCallerIDDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// callInfoState goes second. A handler with the two arguments swapped would still compile
        /// because both are int, so the order must be checked by hand.
        /// </summary>
        public void OnCallInfo(int callHandle, int callInfoState) {
            if ((this.m_OnCallInfoDelegate != null)) {
                this.m_OnCallInfoDelegate(callHandle, callInfoState);
                return;
            }
        }
        
        /// <summary>
        /// One-handle event; dropped silently when m_OnCallMediaModeChangeDelegate is null.
        /// </summary>
        public void OnCallMediaModeChange(int callHandle) {
            if ((this.m_OnCallMediaModeChangeDelegate != null)) {
                this.m_OnCallMediaModeChangeDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 10 to its own field.
        /// </summary>
        public void OnCallOwnerChange(int callHandle) {
            if ((this.m_OnCallOwnerChangeDelegate != null)) {
                this.m_OnCallOwnerChangeDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Arguments are forwarded in the same order they arrive: the call handle, then state,
        /// state mode and privilege, as declared on the interface.
        /// </summary>
        public void OnCallState(int callHandle, int state, int stateMode, int privilege) {
            // When no handler is set, all four values are discarded and the method returns
            // normally.
            if ((this.m_OnCallStateDelegate != null)) {
                this.m_OnCallStateDelegate(callHandle, state, stateMode, privilege);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 12; this helper keeps no conference state.
        /// </summary>
        public void OnConferenced(int callHandle) {
            if ((this.m_OnConferencedDelegate != null)) {
                this.m_OnConferencedDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// The handle passes through as an int, with no conversion.
        /// </summary>
        public void OnConnected(int callHandle) {
            if ((this.m_OnConnectedDelegate != null)) {
                this.m_OnConnectedDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Separate from OnConnected: the two events use different fields, so a handler set on one
        /// does not fire for the other.
        /// </summary>
        public void OnConnectedID(int callHandle) {
            if ((this.m_OnConnectedIDDelegate != null)) {
                this.m_OnConnectedIDDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// OnDevSpecific and OnDevSpecificFeature have identical signatures but separate fields, so
        /// assigning one handler does not cover the other. OnDevSpecific(1, 2, 3, 4) reaches its
        /// delegate as (1, 2, 3, 4).
        /// </summary>
        public void OnDevSpecific(int hDevice, int lParam1, int lParam2, int lParam3) {
            if ((this.m_OnDevSpecificDelegate != null)) {
                this.m_OnDevSpecificDelegate(hDevice, lParam1, lParam2, lParam3);
                return;
            }
        }
        
        /// <summary>
        /// Same four-int pass-through as OnDevSpecific, read from m_OnDevSpecificFeatureDelegate.
        /// </summary>
        public void OnDevSpecificFeature(int hDevice, int lParam1, int lParam2, int lParam3) {
            if ((this.m_OnDevSpecificFeatureDelegate != null)) {
                this.m_OnDevSpecificFeatureDelegate(hDevice, lParam1, lParam2, lParam3);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 17.
        /// </summary>
        public void OnDialing(int callHandle) {
            if ((this.m_OnDialingDelegate != null)) {
                this.m_OnDialingDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 18; it is dropped if no handler is set.
        /// </summary>
        public void OnDialtone(int callHandle) {
            if ((this.m_OnDialtoneDelegate != null)) {
                this.m_OnDialtoneDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// digit stays a short all the way to the delegate, so the handler's delegate type must
        /// also take a short in the second position.
        /// </summary>
        public void OnDigitReceived(int callHandle, short digit, int tag) {
            // The digit, handle and tag are passed without conversion; the same three values the
            // source sent reach the handler.
            if ((this.m_OnDigitReceivedDelegate != null)) {
                this.m_OnDigitReceivedDelegate(callHandle, digit, tag);
                return;
            }
        }
        
        /// <summary>
        /// digits may be null when the source passes a null BSTR; this method passes it on without
        /// checking. termination and tag follow in the interface's order.
        /// </summary>
        public void OnDigitsGathered(int callHandle, string digits, int termination, int tag) {
            if ((this.m_OnDigitsGatheredDelegate != null)) {
                this.m_OnDigitsGatheredDelegate(callHandle, digits, termination, tag);
                return;
            }
        }
        
        /// <summary>
        /// One-handle event for DispId 21.
        /// </summary>
        public void OnDigitsSent(int callHandle) {
            if ((this.m_OnDigitsSentDelegate != null)) {
                this.m_OnDigitsSentDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 22; nothing is cleaned up here when a call disconnects.
        /// </summary>
        public void OnDisconnected(int callHandle) {
            if ((this.m_OnDisconnectedDelegate != null)) {
                this.m_OnDisconnectedDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// The delegate is invoked with no arguments, so a handler cannot tell from this event
        /// alone which call or line the error concerns.
        /// </summary>
        public void OnError() {
            if ((this.m_OnErrorDelegate != null)) {
                this.m_OnErrorDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 24.
        /// </summary>
        public void OnHold(int callHandle) {
            if ((this.m_OnHoldDelegate != null)) {
                this.m_OnHoldDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// One of two hold-pending events; each has its own field.
        /// </summary>
        public void OnHoldPendingConference(int callHandle) {
            if ((this.m_OnHoldPendingConferenceDelegate != null)) {
                this.m_OnHoldPendingConferenceDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Mirrors OnHoldPendingConference but reads m_OnHoldPendingTransferDelegate.
        /// </summary>
        public void OnHoldPendingTransfer(int callHandle) {
            if ((this.m_OnHoldPendingTransferDelegate != null)) {
                this.m_OnHoldPendingTransferDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// The first argument is a state, not a call handle: OnLineState(4, 0, 0) reaches the
        /// handler as (4, 0, 0).
        /// </summary>
        public void OnLineState(int state, int param2, int param3) {
            if ((this.m_OnLineStateDelegate != null)) {
                this.m_OnLineStateDelegate(state, param2, param3);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 28.
        /// </summary>
        public void OnProceeding(int callHandle) {
            if ((this.m_OnProceedingDelegate != null)) {
                this.m_OnProceedingDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 29.
        /// </summary>
        public void OnToneSent(int callHandle) {
            if ((this.m_OnToneSentDelegate != null)) {
                this.m_OnToneSentDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 30; this helper does not track idle calls.
        /// </summary>
        public void OnIdle(int callHandle) {
            if ((this.m_OnIdleDelegate != null)) {
                this.m_OnIdleDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// OnMessageOff and OnMessageOn are separate parameterless events. Assigning only one
        /// leaves the other dropped.
        /// </summary>
        public void OnMessageOff() {
            if ((this.m_OnMessageOffDelegate != null)) {
                this.m_OnMessageOffDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Invokes m_OnMessageOnDelegate with no arguments when it is set.
        /// </summary>
        public void OnMessageOn() {
            if ((this.m_OnMessageOnDelegate != null)) {
                this.m_OnMessageOnDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 33.
        /// </summary>
        public void OnOffering(int callHandle) {
            if ((this.m_OnOfferingDelegate != null)) {
                this.m_OnOfferingDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// OnRedirectingID and OnRedirectionID have the same signature but separate fields and
        /// DispIds 34 and 35.
        /// </summary>
        public void OnRedirectingID(int callHandle) {
            if ((this.m_OnRedirectingIDDelegate != null)) {
                this.m_OnRedirectingIDDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Reads m_OnRedirectionIDDelegate, not the redirecting field above.
        /// </summary>
        public void OnRedirectionID(int callHandle) {
            if ((this.m_OnRedirectionIDDelegate != null)) {
                this.m_OnRedirectionIDDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// count is the ring count and ringMode the ring mode, in the interface's order. This is
        /// one of the events that carries no call handle.
        /// </summary>
        public void OnRing(int count, int ringMode) {
            if ((this.m_OnRingDelegate != null)) {
                this.m_OnRingDelegate(count, ringMode);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 37; unlike OnRing, this event carries a call handle.
        /// </summary>
        public void OnRingBack(int callHandle) {
            if ((this.m_OnRingBackDelegate != null)) {
                this.m_OnRingBackDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 38.
        /// </summary>
        public void OnSilence(int callHandle) {
            if ((this.m_OnSilenceDelegate != null)) {
                this.m_OnSilenceDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the handle for DispId 39.
        /// </summary>
        public void OnSpecialInfo(int callHandle) {
            if ((this.m_OnSpecialInfoDelegate != null)) {
                this.m_OnSpecialInfoDelegate(callHandle);
                return;
            }
        }
        
        /// <summary>
        /// All five ints pass through in order: OnTAPIMessage(10, 2, 0, 0, 0) calls the delegate
        /// with (10, 2, 0, 0, 0). No value is interpreted here.
        /// </summary>
        public void OnTAPIMessage(int callHandle, int message, int param1, int param2, int param3) {
            if ((this.m_OnTAPIMessageDelegate != null)) {
                this.m_OnTAPIMessageDelegate(callHandle, message, param1, param2, param3);
                return;
            }
        }
        
        /// <summary>
        /// Three ints and no call handle; they are forwarded as param1, param2, param3 in that
        /// order.
        /// </summary>
        public void OnTAPIReply(int param1, int param2, int param3) {
            if ((this.m_OnTAPIReplyDelegate != null)) {
                this.m_OnTAPIReplyDelegate(param1, param2, param3);
                return;
            }
        }
        
        /// <summary>
        /// line is forwarded exactly as received, including null, and nothing is written anywhere
        /// by this method itself.
        /// </summary>
        public void OnLog(string line) {
            if ((this.m_OnLogDelegate != null)) {
                this.m_OnLogDelegate(line);
                return;
            }
        }
    }
}
