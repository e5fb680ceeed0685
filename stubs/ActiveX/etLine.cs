// Stand-in for the telephony line control (etLine), a line device with no sound here. It offers one
// line device (0); opened (DeviceActive) it dials CallPhoneNumber and reports the call through its
// events, one state a turn of its clock (OnCallBegin, dial tone, dialing, proceeding, then
// OnConnected, or OnBusy when FarEndBusy is set; a number ending in ';' stays dialing), answers an
// offered call, and hangs up (OnDisconnected, OnIdle, OnCallEnd). The far end is silent unless
// FarEndSpeaking, so silence monitoring raises OnSilence once CallMonitorSilenceDuration has gone
// by. Offer, ReceiveDigits, FarEndBusy and FarEndSpeaking act for the far end: a call coming in,
// digits it sends, a busy line, speech.
// Call states, origins, features, disconnect modes and error numbers are TAPI's.
namespace cyraTia
{
    using System;
    using System.Diagnostics;
    using System.Linq;
    using System.Runtime.InteropServices;

    [Guid("cdffb52b-be3e-4052-a77e-d52a510cdfd7")]
    public class etLine : TeleControl<IetLineEvents>, IetLine
    {
        private const int Idle = 0x1, Offering = 0x2, Dialtone = 0x8, Dialing = 0x10, Busy = 0x40, Connected = 0x100, Proceeding = 0x200, Disconnected = 0x4000;
        private const int Outbound = 0x1, Inbound = 0x80, Owner = 0x4, Dtmf = 0x2, NormalDisconnect = 0x1;
        private const int BadDeviceId = unchecked((int)0x80000002), InvalCallHandle = unchecked((int)0x80000018), InvalCallState = unchecked((int)0x8000001C), InvalLineHandle = unchecked((int)0x8000002B);

        private static readonly string[] DisconnectModes = { "NORMAL", "UNKNOWN", "REJECT", "PICKUP", "FORWARDED", "BUSY", "NOANSWER", "BADADDRESS", "UNREACHABLE", "CONGESTION", "INCOMPATIBLE", "UNAVAIL", "NODIALTONE", "NUMBERCHANGED", "OUTOFORDER", "TEMPFAILURE", "QOSUNAVAIL", "BLOCKED", "DONOTDISTURB", "CANCELLED" };

        private readonly Stopwatch silence = new Stopwatch();
        private bool active, dropping, silenceActive;
        private int call, lastCall, state;

        public int DeviceID { get; set; }

        /// <summary>
        /// DeviceCount is fixed at one device in this stub, unlike the control it stands in for,
        /// which counts the line devices that the telephony service reports on the machine.
        /// </summary>
        public int DeviceCount => 1;

        public string DeviceName => "Stand-in line";

        /// <summary>
        /// DeviceList holds only the one fixed name here, while the control it stands in for lists
        /// the names of the line devices that are installed.
        /// </summary>
        public StdVCL.IStrings DeviceList => new Strings(DeviceName);

        public string TAPITSP => "Stand-in line service provider";

        /// <summary>
        /// Interactive and automated voice.
        /// </summary>
        public int DeviceMediaModesActive => 0x4 | 0x8;

        public bool PrivilegeNone { get; set; }

        public bool WavePlayAvailable => true;

        public int WavePlayID => 0;

        public bool WaveRecordAvailable => true;

        /// <summary>
        /// The line's phone device is found through the open line.
        /// </summary>
        public bool PhoneAvailable => active;

        public int PhoneID => 0;

        public string AboutLevel { get; set; } = "";

        /// <summary>
        /// Answer, dial, drop, monitor digits and monitor tones (silence).
        /// </summary>
        public int AddressCapabilitiesCallFeatures => 0x4 | 0x40 | 0x80 | 0x1000 | 0x4000;

        public int ErrorNumber { get; private set; }

        public bool DeviceActive
        {
            get { return active; }
            set
            {
                if (value && DeviceID != 0)
                {
                    Error(BadDeviceId, "LINEERR_BADDEVICEID: no line device " + DeviceID);
                    return;
                }
                if (value == active)
                {
                    return;
                }
                active = value;
                call = 0;
                silenceActive = false;
            }
        }

        public string CallPhoneNumber { get; set; } = "";

        /// <summary>
        /// The line has one call at a time, which every handle selects.
        /// </summary>
        public int CallHandle
        {
            get { return call; }
            // This stub ignores the handle that is set and keeps one call at a time, unlike the
            // control it stands in for, which uses the handle to choose which of the line's calls
            // the Call members act on.
            set { }
        }

        public bool CallActive
        {
            get { return call != 0 && !dropping; }
            set
            {
                if (value)
                {
                    CallDial();
                }
                else
                {
                    CallHangup();
                }
            }
        }

        public int CallOrigin { get; private set; }

        public int CallDisconnectMode { get; private set; }

        /// <summary>
        /// CallConnectedIDName is always empty here, while the control it stands in for reports the
        /// connected party's name when the network supplies one.
        /// </summary>
        public string CallConnectedIDName => "";

        public string CallConnectedIDNumber { get; private set; } = "";

        public bool CallMonitorDigitsActive { get; set; }

        public int CallMonitorSilenceDuration { get; set; }

        /// <summary>
        /// Monitors a connected call for silence.
        /// </summary>
        public bool CallMonitorSilenceActive
        {
            get { return silenceActive; }
            set
            {
                if (value && (state != Connected || dropping))
                {
                    Error(InvalCallState, "LINEERR_INVALCALLSTATE: no connected call to monitor");
                    return;
                }
                silenceActive = value;
                if (value)
                {
                    silence.Restart();
                    Follow();
                }
            }
        }

        /// <summary>
        /// For the far end: a busy line answers the calls dialled.
        /// </summary>
        public bool FarEndBusy { get; set; }

        /// <summary>
        /// For the far end: it speaks while this is set, so the call is not silent.
        /// </summary>
        public bool FarEndSpeaking { get; set; }

        protected override bool Running => silenceActive && silence.IsRunning;

        public bool CallDial()
        {
            if (!active)
            {
                return Error(InvalLineHandle, "LINEERR_INVALLINEHANDLE: the line is not open");
            }
            if (call != 0)
            {
                return Error(InvalCallState, "LINEERR_INVALCALLSTATE: the line has a call");
            }
            int handle = Begin(Outbound, CallPhoneNumber);
            Step(handle, Dialtone, sink => sink.OnDialtone(handle));
            Step(handle, Dialing, sink => sink.OnDialing(handle));
            if (!CallPhoneNumber.EndsWith(";"))
            {
                Step(handle, Proceeding, sink => sink.OnProceeding(handle));
                if (FarEndBusy)
                {
                    Step(handle, Busy, sink => sink.OnBusy(handle));
                }
                else
                {
                    Step(handle, Connected, sink => sink.OnConnected(handle));
                }
            }
            return true;
        }

        public bool CallAnswer()
        {
            if (call == 0 || dropping)
            {
                return Error(InvalCallHandle, "LINEERR_INVALCALLHANDLE: no call");
            }
            if (state != Offering)
            {
                return Error(InvalCallState, "LINEERR_INVALCALLSTATE: the call is not offered");
            }
            int handle = call;
            Step(handle, Connected, sink => sink.OnConnected(handle));
            return true;
        }

        public bool CallHangup()
        {
            if (call == 0)
            {
                return Error(InvalCallHandle, "LINEERR_INVALCALLHANDLE: no call");
            }
            if (dropping)
            {
                return true;
            }
            int handle = call;
            dropping = true;
            silenceActive = false;
            CallDisconnectMode = NormalDisconnect;
            Step(handle, Disconnected, sink => sink.OnDisconnected(handle));
            Step(handle, Idle, sink => sink.OnIdle(handle));
            Post(() =>
            {
                if (call == handle)
                {
                    call = 0;
                    state = 0;
                    Send(sink => sink.OnCallEnd(handle));
                }
            });
            return true;
        }

        /// <summary>
        /// For the far end: a call from callerNumber comes in (offered, and ringing); false when
        /// the line is closed or has a call.
        /// </summary>
        public bool Offer(string callerNumber)
        {
            if (!active || call != 0)
            {
                return false;
            }
            int handle = Begin(Inbound, callerNumber);
            Step(handle, Offering, sink => sink.OnOffering(handle));
            Raise(sink => sink.OnRing(1, 0));
            return true;
        }

        /// <summary>
        /// For the far end: sends DTMF digits on the connected call, which reach OnDigitReceived
        /// while CallMonitorDigitsActive.
        /// </summary>
        public void ReceiveDigits(string digits)
        {
            int handle = call;
            foreach (char digit in digits)
            {
                Post(() =>
                {
                    if (call == handle && state == Connected && CallMonitorDigitsActive)
                    {
                        Send(sink => sink.OnDigitReceived(handle, (short)digit, Dtmf));
                    }
                });
            }
        }

        /// <summary>
        /// The names of the LINEDISCONNECTMODE_ flags set in mode.
        /// </summary>
        public string StringLINEDISCONNECTMODE(int mode)
        {
            return string.Join(" | ", DisconnectModes.Where((name, bit) => (mode & (1 << bit)) != 0).Select(name => "LINEDISCONNECTMODE_" + name));
        }

        protected override void Tick()
        {
            if (FarEndSpeaking)
            {
                silence.Restart();
            }
            else if (silence.ElapsedMilliseconds >= CallMonitorSilenceDuration)
            {
                silence.Reset();
                int handle = call;
                Send(sink => sink.OnSilence(handle));
            }
        }

        private int Begin(int origin, string number)
        {
            int handle = call = ++lastCall;
            state = 0;
            dropping = false;
            silenceActive = false;
            CallMonitorDigitsActive = false;
            CallOrigin = origin;
            CallDisconnectMode = 0;
            CallConnectedIDNumber = new string(number.Where(char.IsDigit).ToArray());
            Raise(sink => sink.OnCallBegin(handle));
            return handle;
        }

        /// <summary>
        /// Queues a change of the call's state with OnCallState and its own event. A step of a call
        /// being dialled or answered is dropped once it is gone or hung up.
        /// </summary>
        private void Step(int handle, int to, Action<IetLineEvents> stateEvent)
        {
            bool drop = dropping;
            Post(() =>
            {
                if (call != handle || dropping != drop)
                {
                    return;
                }
                state = to;
                Send(sink => sink.OnCallState(handle, to, 0, Owner));
                Send(stateEvent);
            });
        }

        private bool Error(int number, string text)
        {
            ErrorNumber = number;
            Fail(text, sink => sink.OnError());
            return false;
        }

        // The members below are kept as set; no caller needs more of them.
        public bool PopupOnDevSpecific { get; set; }
        public bool PopupOnDevSpecificFeature { get; set; }
        public bool PopupOnHold { get; set; }
        public bool PopupOnHoldPendingConference { get; set; }
        public bool PopupOnHoldPendingTransfer { get; set; }
        public bool PopupOnAddressForward { get; set; }
        public bool PopupOnDigitsGathered { get; set; }
        public bool PopupOnBusy { get; set; }
        public bool PopupOnCallBegin { get; set; }
        public bool PopupOnCalledID { get; set; }
        public bool PopupOnCallEnd { get; set; }
        public bool PopupOnCallerID { get; set; }
        public bool PopupOnCallInfo { get; set; }
        public bool PopupOnCallMediaModeChange { get; set; }
        public bool PopupOnCallOwnerChange { get; set; }
        public bool PopupOnCallState { get; set; }
        public bool PopupOnConnected { get; set; }
        public bool PopupOnConnectedID { get; set; }
        public bool PopupOnDialing { get; set; }
        public bool PopupOnProceeding { get; set; }
        public bool PopupOnDialtone { get; set; }
        public bool PopupOnDigitReceived { get; set; }
        public bool PopupOnDigitsSent { get; set; }
        public bool PopupOnToneSent { get; set; }
        public bool PopupOnDisconnected { get; set; }
        public bool PopupOnIdle { get; set; }
        public bool PopupOnMessageOff { get; set; }
        public bool PopupOnMessageOn { get; set; }
        public bool PopupOnOffering { get; set; }
        public bool PopupOnRedirectingID { get; set; }
        public bool PopupOnRedirectionID { get; set; }
        public bool PopupOnRing { get; set; }
        public bool PopupOnRingBack { get; set; }
        public bool PopupOnSilence { get; set; }
        public bool PopupOnSpecialInfo { get; set; }
        public bool PopupOnTAPIMessage { get; set; }
        public bool PopupOnTAPIReply { get; set; }
        public int TerminalDevice { get; set; }
        public int TerminalAvailableModes { get; set; }
        public int TerminalSharing { get; set; }
        public int TerminalID { get; set; }
        public int TerminalCount { get; set; }
        public string TerminalName { get; set; }
        public StdVCL.IStrings TerminalList { get; set; }
        public int TerminalActiveModes { get; set; }
        public int TAPIHighVersion { get; set; }
        public int TAPILowVersion { get; set; }
        public int TAPIVersion { get; set; }
        public int TAPIExtensionID0 { get; set; }
        public int TAPIExtensionID1 { get; set; }
        public int TAPIExtensionID2 { get; set; }
        public int TAPIExtensionID3 { get; set; }
        public int TAPIExtensionVersion { get; set; }
        public int TAPIExtensionHighVersion { get; set; }
        public int TAPIExtensionLowVersion { get; set; }
        public int WaveRecordID { get; set; }
        public int ConferenceConsultCall { get; set; }
        public int ConferenceCount { get; set; }
        public StdVCL.IStrings ConferenceList { get; set; }
        public string ConferencePhoneNumber { get; set; }
        public int ConferencePrimaryCall { get; set; }
        public int ConferenceHandle { get; set; }
        public string TransferPhoneNumber { get; set; }
        public int TransferPrimaryCall { get; set; }
        public int TransferConsultCall { get; set; }
        public int TransferThreeWayCall { get; set; }
        public bool CallCalledIDEventFilter { get; set; }
        public bool CallCalledIDFormatName { get; set; }
        public string CallCalledIDMaskNumber { get; set; }
        public bool CallCallerIDEventFilter { get; set; }
        public bool CallCallerIDFormatName { get; set; }
        public string CallCallerIDMaskNumber { get; set; }
        public bool CallConnectedIDEventFilter { get; set; }
        /// <summary>
        /// In this stub, each method from here on that returns a value does nothing with its
        /// arguments and gives false, 0 or null, unlike the control it stands in for, which carries
        /// out the request on the line.
        /// </summary>
        public bool CallTransfer() => default(bool);
        public bool CallUnhold() => default(bool);
        public bool CallGetInfo() => default(bool);
        public bool AddressLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool AddressCapabilitiesLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool AddressForwardLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool AddressForwardParametersLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallCalledIDLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallCallerIDLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallConnectedIDLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallGatherDigitsLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallMonitorDigitsLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallMonitorMediaModesLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallMonitorSilenceLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallParametersLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallRedirectingIDLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CallRedirectionIDLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool CommLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool ConferenceLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool ConferenceParametersLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool DeviceCapabilitiesLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool DeviceMediaModesLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool SetLocation() => default(bool);
        public int DevSpecificString(int addressID, int callHandle, string sParams) => default(int);
        public int DevSpecificFeatureString(int feature, string sParams) => default(int);
        public void FillErrorStrings(int lSetError) { }
        /// <summary>
        /// StringLINEERR gives null here for every value, while the control it stands in for
        /// returns the name of the constant, as StringLINEDISCONNECTMODE above does for disconnect
        /// modes.
        /// </summary>
        public string StringLINEERR(int iValue) => default(string);
        public string StringLINEBEARERMODE(int iValue) => default(string);
        public string StringLINETONEMODE(int iValue) => default(string);
        public string StringLINEADDRCAP(int iValue) => default(string);
        public string StringLINECALLPARTYID(int iValue) => default(string);
        public string StringLINECALLINFOSTATE(int iValue) => default(string);
        public string StringLINECALLSTATE(int iValue) => default(string);
        public string StringLINECALLSTATEMODE(int iState, int iValue) => default(string);
        public string StringLINEBUSYMODE(int iValue) => default(string);
        public string StringLINEDIALTONEMODE(int iValue) => default(string);
        public string StringLINESPECIALINFO(int iValue) => default(string);
        public string StringLINECALLORIGIN(int iValue) => default(string);
        public string StringLINECALLREASON(int iValue) => default(string);
        public string StringLINEMEDIAMODE(int iValue) => default(string);
        public string StringLINETERMDEV(int iValue) => default(string);
        public string StringLINETERMMODE(int iValue) => default(string);
        public string StringLINETERMSHARING(int iValue) => default(string);
        public string StringLINEADDRESSSTATE(int param1) => default(string);
        public string StringLINEREMOVEFROMCONF(int param1) => default(string);
        public string StringLINETRANSFERMODE(int param1) => default(string);
        public string StringLINEPARKMODE(int param1) => default(string);
        public string StringLINEFORWARDMODE(int param1) => default(string);
        public string StringLINEADDRFEATURE(int param1) => default(string);
        public string StringLINEANSWERMODE(int param1) => default(string);
        public string StringLINECONNECTEDMODE(int param1) => default(string);
        public string StringLINEOFFERINGMODE(int param1) => default(string);
        public string StringLINEDEVCAPFLAGS(int param1) => default(string);
        public string StringLINEDEVSTATE(int param1) => default(string);
        public string StringLINEFEATURE(int param1) => default(string);
        public string StringLINECALLFEATURES(int iValue) => default(string);
        public string StringLINECALLFEATURES2(int iValue) => default(string);
        public bool LineLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool PhoneLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool PrivilegeLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TAPILogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TerminalLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TransferLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TransferParametersLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool WavePlayLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool WaveRecordLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool DeviceConfigure() => default(bool);
        public bool CallPark(string sPhoneNumber) => default(bool);
        public bool CallPickup(string sPhoneNumber, string sGroupID) => default(bool);
        public bool CallRedirect(string sPhoneNumber) => default(bool);
        public bool CallUnpark(string sPhoneNumber) => default(bool);
        public bool ConferenceDial() => default(bool);
        public bool ConferenceSwapHold() => default(bool);
        public bool ConferenceAddCall() => default(bool);
        public bool ConferenceRemoveCall() => default(bool);
        public bool TransferDial() => default(bool);
        public bool TransferSwapHold() => default(bool);
        public bool TransferComplete() => default(bool);
        public bool TransferThreeWay() => default(bool);
        public bool CallHandOff(string sApplication) => default(bool);
        /// <summary>
        /// CallHold gives false and leaves the call as it is in this stub, unlike the control it
        /// stands in for, which asks the line to put the call on hold.
        /// </summary>
        public bool CallHold() => default(bool);
        public bool CallSendDigits(string sDigits, int dwDuration) => default(bool);
        public bool CallSendPulseDigits(string sDigits, int dwDuration) => default(bool);
        public bool CallSendTone(int iTone, int dwDuration) => default(bool);
        public int TransferParametersFlags { get; set; }
        public bool TransferParametersDefaults { get; set; }
        public int TransferParametersMediaMode { get; set; }
        public int TransferParametersNoAnswerTimeout { get; set; }
        public string WavePlayDeviceClass { get; set; }
        public string WaveRecordDeviceClass { get; set; }
        public int AddressCapabilitiesDevSpecific { get; set; }
        public int DeviceCapabilitiesDevSpecific { get; set; }
        public bool PopupOnConferenced { get; set; }
        public int AddressCapabilitiesCallFeatures2 { get; set; }
        public int CallFeatures { get; set; }
        public int CallFeatures2 { get; set; }
    }
}
