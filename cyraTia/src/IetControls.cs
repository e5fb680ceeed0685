// The telephony controls' interfaces, written from their callers: the wrappers in AxetTT37 call
// these members on the control object, and the stand-ins in stubs/ActiveX implement them. DispIds
// are those the wrappers give; members the wrappers add without one carry none.
namespace cyraTia
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The line control's interface, with the members its wrapper in AxetTT37 calls.
    /// </summary>
    public interface IetLine
    {
        /// <summary>
        /// Each Popup flag from here to PopupOnTAPIReply is a bool with getter and setter, and
        /// their DispIds run without a gap from 179 to 216 in declaration order. PopupOnConferenced
        /// is the only other Popup flag on this interface, and it is declared much later with
        /// DispId 366. A late-bound call finds a member by its DispId rather than its position, so
        /// that out-of-order member still dispatches correctly. Inserting a member here does not
        /// renumber its neighbours, but reusing one of these numbers would send calls to the wrong
        /// member.
        /// </summary>
        [DispId(179)] bool PopupOnDevSpecific { get; set; }
        [DispId(180)] bool PopupOnDevSpecificFeature { get; set; }
        [DispId(181)] bool PopupOnHold { get; set; }
        [DispId(182)] bool PopupOnHoldPendingConference { get; set; }
        [DispId(183)] bool PopupOnHoldPendingTransfer { get; set; }
        [DispId(184)] bool PopupOnAddressForward { get; set; }
        [DispId(185)] bool PopupOnDigitsGathered { get; set; }
        [DispId(186)] bool PopupOnBusy { get; set; }
        [DispId(187)] bool PopupOnCallBegin { get; set; }
        [DispId(188)] bool PopupOnCalledID { get; set; }
        [DispId(189)] bool PopupOnCallEnd { get; set; }
        [DispId(190)] bool PopupOnCallerID { get; set; }
        [DispId(191)] bool PopupOnCallInfo { get; set; }
        [DispId(192)] bool PopupOnCallMediaModeChange { get; set; }
        [DispId(193)] bool PopupOnCallOwnerChange { get; set; }
        [DispId(194)] bool PopupOnCallState { get; set; }
        [DispId(195)] bool PopupOnConnected { get; set; }
        [DispId(196)] bool PopupOnConnectedID { get; set; }
        [DispId(197)] bool PopupOnDialing { get; set; }
        [DispId(198)] bool PopupOnProceeding { get; set; }
        [DispId(199)] bool PopupOnDialtone { get; set; }
        [DispId(200)] bool PopupOnDigitReceived { get; set; }
        [DispId(201)] bool PopupOnDigitsSent { get; set; }
        [DispId(202)] bool PopupOnToneSent { get; set; }
        [DispId(203)] bool PopupOnDisconnected { get; set; }
        [DispId(204)] bool PopupOnError { get; set; }
        [DispId(205)] bool PopupOnIdle { get; set; }
        [DispId(206)] bool PopupOnMessageOff { get; set; }
        [DispId(207)] bool PopupOnMessageOn { get; set; }
        [DispId(208)] bool PopupOnOffering { get; set; }
        [DispId(209)] bool PopupOnRedirectingID { get; set; }
        [DispId(210)] bool PopupOnRedirectionID { get; set; }
        [DispId(211)] bool PopupOnRing { get; set; }
        [DispId(212)] bool PopupOnRingBack { get; set; }
        [DispId(213)] bool PopupOnSilence { get; set; }
        [DispId(214)] bool PopupOnSpecialInfo { get; set; }
        [DispId(215)] bool PopupOnTAPIMessage { get; set; }
        [DispId(216)] bool PopupOnTAPIReply { get; set; }
        /// <summary>
        /// Among the Terminal members, only TerminalID and TerminalActiveModes have setters.
        /// Device, available modes, sharing, count, name and list are read-only through this
        /// interface.
        /// </summary>
        [DispId(217)] int TerminalDevice { get; }
        [DispId(218)] int TerminalAvailableModes { get; }
        [DispId(219)] int TerminalSharing { get; }
        [DispId(220)] int TerminalID { get; set; }
        [DispId(221)] int TerminalCount { get; }
        [DispId(222)] string TerminalName { get; }
        /// <summary>
        /// The list is typed as StdVCL.IStrings, so a caller reads it through that interface's
        /// indexer and Count. The property has no setter, so the list object can be read but not
        /// replaced through this member.
        /// </summary>
        [DispId(223)] StdVCL.IStrings TerminalList { get; }
        [DispId(224)] int TerminalActiveModes { get; set; }
        /// <summary>
        /// The high and low TAPI versions can be assigned, while TAPIVersion, TAPITSP and the four
        /// TAPIExtensionID values are getter-only. The extension versions follow the same split:
        /// high and low have setters, and TAPIExtensionVersion has none.
        /// </summary>
        [DispId(225)] int TAPIHighVersion { get; set; }
        [DispId(226)] int TAPILowVersion { get; set; }
        [DispId(227)] string TAPITSP { get; }
        [DispId(228)] int TAPIVersion { get; }
        [DispId(229)] int TAPIExtensionID0 { get; }
        [DispId(230)] int TAPIExtensionID1 { get; }
        [DispId(231)] int TAPIExtensionID2 { get; }
        [DispId(232)] int TAPIExtensionID3 { get; }
        [DispId(233)] int TAPIExtensionVersion { get; }
        [DispId(234)] int TAPIExtensionHighVersion { get; set; }
        [DispId(235)] int TAPIExtensionLowVersion { get; set; }
        /// <summary>
        /// Each wave direction pairs a read-only bool with a read-only int ID. The device class
        /// strings for play and record (DispIds 363 and 364) are the only wave members here with
        /// setters.
        /// </summary>
        [DispId(236)] bool WavePlayAvailable { get; }
        [DispId(237)] int WavePlayID { get; }
        [DispId(238)] bool WaveRecordAvailable { get; }
        [DispId(239)] int WaveRecordID { get; }
        /// <summary>
        /// The consult call, phone number and primary call can be assigned. ConferenceCount,
        /// ConferenceList and ConferenceHandle are getter-only.
        /// </summary>
        [DispId(240)] int ConferenceConsultCall { get; set; }
        [DispId(241)] int ConferenceCount { get; }
        [DispId(242)] StdVCL.IStrings ConferenceList { get; }
        [DispId(243)] string ConferencePhoneNumber { get; set; }
        [DispId(244)] int ConferencePrimaryCall { get; set; }
        [DispId(245)] int ConferenceHandle { get; }
        /// <summary>
        /// In the Transfer group, the phone number and the primary and consult calls have setters,
        /// while TransferThreeWayCall is getter-only.
        /// </summary>
        [DispId(246)] string TransferPhoneNumber { get; set; }
        [DispId(247)] int TransferPrimaryCall { get; set; }
        [DispId(248)] int TransferConsultCall { get; set; }
        [DispId(249)] int TransferThreeWayCall { get; }
        /// <summary>
        /// -514 is the standard automation DispId for a control's Enabled property, the same number
        /// IetPlay uses. IetRecord and IetPhone also declare Enabled, but without any DispId.
        /// </summary>
        [DispId(-514)] bool Enabled { get; set; }
        [DispId(314)] bool EnabledControl { get; set; }
        /// <summary>
        /// The CallerID, CalledID and ConnectedID groups each follow the same pattern: a bool event
        /// filter, a bool format-name flag and a string mask number. DispIds run from 315 to 321 in
        /// that order, and the ConnectedID group stops after its event filter.
        /// </summary>
        [DispId(315)] bool CallCalledIDEventFilter { get; set; }
        [DispId(316)] bool CallCalledIDFormatName { get; set; }
        [DispId(317)] string CallCalledIDMaskNumber { get; set; }
        [DispId(318)] bool CallCallerIDEventFilter { get; set; }
        [DispId(319)] bool CallCallerIDFormatName { get; set; }
        [DispId(320)] string CallCallerIDMaskNumber { get; set; }
        [DispId(321)] bool CallConnectedIDEventFilter { get; set; }
        /// <summary>
        /// From here through CallSendTone, no member carries a DispId attribute. For these members
        /// the interface sets no dispatch number, and the call is resolved by member name.
        /// </summary>
        bool CallTransfer();
        bool CallUnhold();
        bool CallGetInfo();
        /// <summary>
        /// The TeleScopeLog methods all return bool. Add takes a bool along with the string, while
        /// Update takes only the string.
        /// </summary>
        bool TeleScopeLogAdd(bool time, string newStr);
        bool TeleScopeLogClear();
        bool TeleScopeLogCopy();
        bool TeleScopeLogPrint();
        bool TeleScopeLogUpdate(string newStr);
        /// <summary>
        /// Every LogProperties method on this interface has the same shape: three strings (title,
        /// parentProp, indent) and a bool result. Only the prefix of the name differs.
        /// </summary>
        bool TeleScopeLogProperties(string title, string parentProp, string indent);
        bool TeleScopeLogLogProperties(string title, string parentProp, string indent);
        bool AboutLogProperties(string title, string parentProp, string indent);
        bool AddressLogProperties(string title, string parentProp, string indent);
        bool AddressCapabilitiesLogProperties(string title, string parentProp, string indent);
        bool AddressForwardLogProperties(string title, string parentProp, string indent);
        bool AddressForwardParametersLogProperties(string title, string parentProp, string indent);
        bool CallLogProperties(string title, string parentProp, string indent);
        bool CallCalledIDLogProperties(string title, string parentProp, string indent);
        bool CallCallerIDLogProperties(string title, string parentProp, string indent);
        bool CallConnectedIDLogProperties(string title, string parentProp, string indent);
        bool CallGatherDigitsLogProperties(string title, string parentProp, string indent);
        bool CallMonitorDigitsLogProperties(string title, string parentProp, string indent);
        bool CallMonitorMediaModesLogProperties(string title, string parentProp, string indent);
        bool CallMonitorSilenceLogProperties(string title, string parentProp, string indent);
        bool CallParametersLogProperties(string title, string parentProp, string indent);
        bool CallRedirectingIDLogProperties(string title, string parentProp, string indent);
        bool CallRedirectionIDLogProperties(string title, string parentProp, string indent);
        bool CommLogProperties(string title, string parentProp, string indent);
        bool ConferenceLogProperties(string title, string parentProp, string indent);
        bool ConferenceParametersLogProperties(string title, string parentProp, string indent);
        bool DeviceLogProperties(string title, string parentProp, string indent);
        bool DeviceCapabilitiesLogProperties(string title, string parentProp, string indent);
        bool DeviceMediaModesLogProperties(string title, string parentProp, string indent);
        bool ErrorLogProperties(string title, string parentProp, string indent);
        bool LogProperties(string title, string parentProp, string indent);
        bool SetLocation();
        /// <summary>
        /// The two DevSpecific methods return int, not the bool that the call-control methods
        /// return. Only the address-level form takes an addressID and a callHandle.
        /// </summary>
        int DevSpecificString(int addressID, int callHandle, string sParams);
        int DevSpecificFeatureString(int feature, string sParams);
        /// <summary>
        /// This overload returns void and takes one int. IetPlay's FillErrorStrings instead returns
        /// bool and takes a bool before the int, so the two members are not interchangeable.
        /// </summary>
        void FillErrorStrings(int lSetError);
        /// <summary>
        /// Each String method here maps a single int to a string and shares that signature, with
        /// one exception: StringLINECALLSTATEMODE takes a second int.
        /// </summary>
        string StringLINEERR(int iValue);
        string StringLINEBEARERMODE(int iValue);
        string StringLINETONEMODE(int iValue);
        string StringLINEADDRCAP(int iValue);
        string StringLINECALLPARTYID(int iValue);
        string StringLINECALLINFOSTATE(int iValue);
        string StringLINECALLSTATE(int iValue);
        /// <summary>
        /// This is the only String method that takes two ints. The call state comes first and the
        /// mode value second, so swapping the arguments still compiles because both are int.
        /// </summary>
        string StringLINECALLSTATEMODE(int iState, int iValue);
        string StringLINEBUSYMODE(int iValue);
        string StringLINEDIALTONEMODE(int iValue);
        string StringLINEDISCONNECTMODE(int iValue);
        string StringLINESPECIALINFO(int iValue);
        string StringLINECALLORIGIN(int iValue);
        string StringLINECALLREASON(int iValue);
        string StringLINEMEDIAMODE(int iValue);
        string StringLINETERMDEV(int iValue);
        string StringLINETERMMODE(int iValue);
        string StringLINETERMSHARING(int iValue);
        string StringLINEADDRESSSTATE(int param1);
        string StringLINEREMOVEFROMCONF(int param1);
        string StringLINETRANSFERMODE(int param1);
        string StringLINEPARKMODE(int param1);
        string StringLINEFORWARDMODE(int param1);
        string StringLINEADDRFEATURE(int param1);
        string StringLINEANSWERMODE(int param1);
        string StringLINECONNECTEDMODE(int param1);
        string StringLINEOFFERINGMODE(int param1);
        string StringLINEDEVCAPFLAGS(int param1);
        string StringLINEDEVSTATE(int param1);
        string StringLINEFEATURE(int param1);
        /// <summary>
        /// DesignerUpdate, InitCtrl and the five right-to-left members are declared identically on
        /// IetPlay, so a caller can use the same call on either control.
        /// </summary>
        void DesignerUpdate();
        int DrawTextBiDiModeFlagsReadingOnly();
        void InitiateAction();
        bool IsRightToLeft();
        bool UseRightToLeftReading();
        bool UseRightToLeftScrollBar();
        string StringLINECALLFEATURES(int iValue);
        string StringLINECALLFEATURES2(int iValue);
        /// <summary>
        /// InitCtrl takes an int control type and two strings, a bitmap and a control name, and
        /// returns nothing.
        /// </summary>
        void InitCtrl(int iControlType, string sBitMap, string sControlName);
        bool LineLogProperties(string title, string parentProp, string indent);
        bool PhoneLogProperties(string title, string parentProp, string indent);
        bool PopupLogProperties(string title, string parentProp, string indent);
        bool PrivilegeLogProperties(string title, string parentProp, string indent);
        bool TAPILogProperties(string title, string parentProp, string indent);
        bool TerminalLogProperties(string title, string parentProp, string indent);
        bool TransferLogProperties(string title, string parentProp, string indent);
        bool TransferParametersLogProperties(string title, string parentProp, string indent);
        bool WavePlayLogProperties(string title, string parentProp, string indent);
        bool WaveRecordLogProperties(string title, string parentProp, string indent);
        bool DeviceConfigure();
        /// <summary>
        /// CallAnswer, CallDial and the Conference and Transfer action methods take no arguments
        /// and return bool.
        /// </summary>
        bool CallAnswer();
        bool CallDial();
        /// <summary>
        /// Unlike the argument-free dial methods, park, redirect and unpark take the phone number
        /// as a string argument. Pickup also takes a group ID.
        /// </summary>
        bool CallPark(string sPhoneNumber);
        bool CallPickup(string sPhoneNumber, string sGroupID);
        bool CallRedirect(string sPhoneNumber);
        bool CallUnpark(string sPhoneNumber);
        bool ConferenceDial();
        bool ConferenceSwapHold();
        bool ConferenceAddCall();
        bool ConferenceRemoveCall();
        bool TransferDial();
        bool TransferSwapHold();
        bool TransferComplete();
        bool TransferThreeWay();
        /// <summary>
        /// CallHandOff names the target application as a string. CallHangup and CallHold take
        /// nothing.
        /// </summary>
        bool CallHandOff(string sApplication);
        bool CallHangup();
        bool CallHold();
        /// <summary>
        /// Both digit senders take the digits as a string and an int duration. CallSendTone takes
        /// an int tone in place of the string.
        /// </summary>
        bool CallSendDigits(string sDigits, int dwDuration);
        bool CallSendPulseDigits(string sDigits, int dwDuration);
        bool CallSendTone(int iTone, int dwDuration);
        /// <summary>
        /// DispIds resume at 359 for the TransferParameters group. Its defaults flag is a bool,
        /// while flags, media mode and no-answer timeout are ints.
        /// </summary>
        [DispId(359)] int TransferParametersFlags { get; set; }
        [DispId(360)] bool TransferParametersDefaults { get; set; }
        [DispId(361)] int TransferParametersMediaMode { get; set; }
        [DispId(362)] int TransferParametersNoAnswerTimeout { get; set; }
        [DispId(363)] string WavePlayDeviceClass { get; set; }
        [DispId(364)] string WaveRecordDeviceClass { get; set; }
        /// <summary>
        /// ErrorHex, ErrorNumber and ErrorText are all getter-only. The error is exposed as a hex
        /// string, an int and text, with matching members on IetPlay under DispIds 71 to 73.
        /// </summary>
        [DispId(367)] string ErrorHex { get; }
        [DispId(368)] int ErrorNumber { get; }
        [DispId(369)] string ErrorText { get; }
        /// <summary>
        /// The TeleScope window members are numbered 370 to 375 here and 74 to 79 on IetPlay. A
        /// DispId is specific to its interface and cannot be copied across from a same-named
        /// member.
        /// </summary>
        [DispId(370)] bool TeleScopeEvents { get; set; }
        [DispId(371)] int TeleScopeHeight { get; set; }
        [DispId(372)] int TeleScopeLeft { get; set; }
        [DispId(373)] int TeleScopeTop { get; set; }
        [DispId(374)] int TeleScopeWidth { get; set; }
        [DispId(375)] TxWindowState TeleScopeWindowState { get; set; }
        /// <summary>
        /// ID is a getter-only int on both the line and play interfaces.
        /// </summary>
        [DispId(376)] int ID { get; }
        /// <summary>
        /// The About members are all settable strings, except AboutLoadSerialNumber, which is a
        /// bool.
        /// </summary>
        [DispId(378)] string AboutCompany { get; set; }
        [DispId(379)] bool AboutLoadSerialNumber { get; set; }
        [DispId(380)] string AboutLevel { get; set; }
        [DispId(381)] string AboutLines { get; set; }
        [DispId(382)] string AboutName { get; set; }
        [DispId(383)] string AboutSerialNumber { get; set; }
        [DispId(384)] string AboutUser { get; set; }
        [DispId(385)] string AboutVersion { get; set; }
        [DispId(386)] bool TeleScopeLogActive { get; set; }
        [DispId(387)] int TeleScopeLogCount { get; set; }
        /// <summary>
        /// TeleScopeLogLines has a setter, unlike the other IStrings-typed properties on this
        /// interface, which are all getter-only.
        /// </summary>
        [DispId(388)] StdVCL.IStrings TeleScopeLogLines { get; set; }
        [DispId(389)] bool TeleScopeLogTimeStamp { get; set; }
        [DispId(390)] TxDevEnv TeleScopeDevEnv { get; set; }
        [DispId(391)] bool TeleScopeStayOnTop { get; set; }
        [DispId(392)] bool TeleScopeVisible { get; set; }
        [DispId(393)] bool DoubleBuffered { get; set; }
        [DispId(394)] int VisibleDockClientCount { get; }
        [DispId(403)] bool Visible { get; set; }
        [DispId(404)] short Cursor { get; set; }
        /// <summary>
        /// These capability members carry low DispIds (3 and 5) and, like PopupOnConferenced, the
        /// CallFeatures pair and AddressCapabilitiesCallFeatures2, are declared out of numeric
        /// order.
        /// </summary>
        [DispId(3)] int AddressCapabilitiesDevSpecific { get; }
        [DispId(5)] int DeviceCapabilitiesDevSpecific { get; }
        [DispId(366)] bool PopupOnConferenced { get; set; }
        [DispId(400)] int AddressCapabilitiesCallFeatures2 { get; }
        [DispId(405)] int CallFeatures { get; }
        [DispId(406)] int CallFeatures2 { get; }
        /// <summary>
        /// From here to the end of the interface, no member carries a DispId. This includes
        /// AddressCapabilitiesCallFeatures, whose Features2 counterpart above has DispId 400.
        /// </summary>
        int AddressCapabilitiesCallFeatures { get; }
        bool CallActive { get; set; }
        string CallConnectedIDName { get; }
        string CallConnectedIDNumber { get; }
        int CallDisconnectMode { get; }
        /// <summary>
        /// CallHandle is a settable int. It has the same type as the callHandle parameter of
        /// DevSpecificString.
        /// </summary>
        int CallHandle { get; set; }
        bool CallMonitorDigitsActive { get; set; }
        bool CallMonitorSilenceActive { get; set; }
        int CallMonitorSilenceDuration { get; set; }
        int CallOrigin { get; }
        string CallPhoneNumber { get; set; }
        /// <summary>
        /// The line interface's Device group: DeviceID and DeviceActive are settable, while count,
        /// list, name and active media modes are read-only.
        /// </summary>
        bool DeviceActive { get; set; }
        int DeviceCount { get; }
        int DeviceID { get; set; }
        StdVCL.IStrings DeviceList { get; }
        int DeviceMediaModesActive { get; }
        string DeviceName { get; }
        bool PhoneAvailable { get; }
        int PhoneID { get; }
        bool PrivilegeNone { get; set; }
    }

    /// <summary>
    /// The play control's interface, with the members its wrapper in AxetTT37 calls.
    /// </summary>
    public interface IetPlay
    {
        /// <summary>
        /// The play interface numbers its Device members 27 to 31. DeviceName has a setter here,
        /// while on IetLine it is getter-only.
        /// </summary>
        [DispId(27)] bool DeviceActive { get; set; }
        [DispId(28)] string DeviceName { get; set; }
        [DispId(29)] int DeviceCount { get; }
        [DispId(30)] StdVCL.IStrings DeviceList { get; }
        [DispId(31)] int DeviceID { get; set; }
        [DispId(32)] bool PopupOnDone { get; set; }
        [DispId(33)] bool PopupOnError { get; set; }
        [DispId(34)] bool PopupOnLoaded { get; set; }
        [DispId(35)] bool PopupOnLoop { get; set; }
        [DispId(36)] bool PopupOnTimer { get; set; }
        [DispId(37)] bool PopupOnWarning { get; set; }
        /// <summary>
        /// The position comes in three typed forms: PositionByte and PositionPercent are ints, and
        /// PositionSecond is a float. All three are settable.
        /// </summary>
        [DispId(38)] int PositionByte { get; set; }
        [DispId(39)] int PositionPercent { get; set; }
        [DispId(40)] float PositionSecond { get; set; }
        /// <summary>
        /// The buffer's active flag and int handle are settable. The buffer list and all
        /// SourceFormat values up to SourceValid are getter-only.
        /// </summary>
        [DispId(41)] bool SourceBufferActive { get; set; }
        [DispId(42)] int SourceBufferHandle { get; set; }
        [DispId(43)] StdVCL.IStrings SourceBufferList { get; }
        [DispId(44)] int SourceFormatAvgBytesPerSec { get; }
        [DispId(45)] int SourceFormatBitsPerSample { get; }
        [DispId(46)] int SourceFormatBlockAlign { get; }
        [DispId(47)] int SourceFormatBytes { get; }
        [DispId(48)] int SourceFormatChannels { get; }
        /// <summary>
        /// On the play interface SourceFormatID is getter-only. IetRecord declares the same
        /// enum-typed property with a setter.
        /// </summary>
        [DispId(49)] TxWAVFORMATS SourceFormatID { get; }
        [DispId(50)] string SourceFormatName { get; }
        [DispId(51)] int SourceFormatSamplesPerSec { get; }
        [DispId(52)] float SourceFormatSeconds { get; }
        [DispId(53)] int SourceFormatTag { get; }
        [DispId(54)] bool SourceValid { get; }
        /// <summary>
        /// Enabled carries the standard -514 DispId here as well, just as on IetLine.
        /// </summary>
        [DispId(-514)] bool Enabled { get; set; }
        [DispId(55)] bool EnabledControl { get; set; }
        /// <summary>
        /// The play device's delay and timeout are ints, and its loop, pause and wait settings are
        /// bools. All of them are settable.
        /// </summary>
        [DispId(56)] int DeviceDelay { get; set; }
        [DispId(57)] bool DeviceLoop { get; set; }
        [DispId(58)] bool DevicePause { get; set; }
        [DispId(59)] int DeviceTimeout { get; set; }
        [DispId(60)] bool DeviceWait { get; set; }
        [DispId(61)] string SourceFileName { get; set; }
        [DispId(62)] int SourceMaxSize { get; set; }
        [DispId(63)] bool TimerEnabled { get; set; }
        /// <summary>
        /// TimerInterval is the only unsigned property on these interfaces. Assigning an int to it
        /// needs an explicit cast, and it can hold values above int.MaxValue.
        /// </summary>
        [DispId(64)] uint TimerInterval { get; set; }
        [DispId(65)] bool VolumeDefault { get; set; }
        [DispId(66)] bool VolumeEnabled { get; set; }
        [DispId(67)] bool VolumeReset { get; set; }
        [DispId(68)] int VolumePosition { get; set; }
        [DispId(71)] string ErrorHex { get; }
        [DispId(72)] int ErrorNumber { get; }
        [DispId(73)] string ErrorText { get; }
        [DispId(74)] bool TeleScopeEvents { get; set; }
        [DispId(75)] int TeleScopeHeight { get; set; }
        [DispId(76)] int TeleScopeLeft { get; set; }
        [DispId(77)] int TeleScopeTop { get; set; }
        [DispId(78)] int TeleScopeWidth { get; set; }
        [DispId(79)] TxWindowState TeleScopeWindowState { get; set; }
        [DispId(80)] int ID { get; }
        [DispId(82)] string AboutCompany { get; set; }
        [DispId(83)] bool AboutLoadSerialNumber { get; set; }
        [DispId(84)] string AboutLevel { get; set; }
        [DispId(85)] string AboutLines { get; set; }
        [DispId(86)] string AboutName { get; set; }
        [DispId(87)] string AboutSerialNumber { get; set; }
        [DispId(88)] string AboutUser { get; set; }
        [DispId(89)] string AboutVersion { get; set; }
        [DispId(90)] bool TeleScopeLogActive { get; set; }
        [DispId(91)] int TeleScopeLogCount { get; set; }
        [DispId(92)] StdVCL.IStrings TeleScopeLogLines { get; set; }
        [DispId(93)] bool TeleScopeLogTimeStamp { get; set; }
        [DispId(94)] TxDevEnv TeleScopeDevEnv { get; set; }
        [DispId(95)] bool TeleScopeStayOnTop { get; set; }
        [DispId(96)] bool TeleScopeVisible { get; set; }
        [DispId(97)] bool DoubleBuffered { get; set; }
        [DispId(98)] int VisibleDockClientCount { get; }
        [DispId(107)] bool Visible { get; set; }
        [DispId(108)] short Cursor { get; set; }
        /// <summary>
        /// The SourceBuffer descriptive fields are settable strings, except CreationDate, which is
        /// a DateTime. Count, MemoryPointer and Bytes are getter-only ints.
        /// </summary>
        [DispId(70)] int SourceBufferCount { get; }
        [DispId(99)] string SourceBufferAuthor { get; set; }
        [DispId(103)] string SourceBufferCategory { get; set; }
        [DispId(104)] string SourceBufferComments { get; set; }
        [DispId(109)] string SourceBufferCopyright { get; set; }
        /// <summary>
        /// Through automation a DateTime travels as an OLE date, so its precision is limited to
        /// what that type holds.
        /// </summary>
        [DispId(110)] DateTime SourceBufferCreationDate { get; set; }
        [DispId(111)] string SourceBufferKeywords { get; set; }
        [DispId(112)] string SourceBufferSubject { get; set; }
        [DispId(113)] string SourceBufferName { get; set; }
        [DispId(114)] int SourceBufferMemoryPointer { get; }
        [DispId(115)] bool DeviceCODECsEnabled { get; set; }
        [DispId(117)] int SourceBufferBytes { get; }
        int DrawTextBiDiModeFlagsReadingOnly();
        void InitiateAction();
        bool IsRightToLeft();
        bool UseRightToLeftReading();
        bool UseRightToLeftScrollBar();
        bool VolumeLogProperties(string title, string parentProp, string indent);
        void InitCtrl(int iControlType, string sBitMap, string sControlName);
        void DesignerUpdate();
        bool LogProperties(string title, string parentProp, string indent);
        /// <summary>
        /// This overload takes a bool flag before the int and returns bool. It differs from
        /// IetLine's FillErrorStrings, which takes only the int and returns void.
        /// </summary>
        bool FillErrorStrings(bool bWarning, int lSetError);
        /// <summary>
        /// StringWAVEERR is the play interface's only int-to-string mapper, with the same shape as
        /// IetLine's String methods.
        /// </summary>
        string StringWAVEERR(int iValue);
        bool AboutLogProperties(string title, string parentProp, string indent);
        bool DeviceLogProperties(string title, string parentProp, string indent);
        bool ErrorLogProperties(string title, string parentProp, string indent);
        bool PopupLogProperties(string title, string parentProp, string indent);
        bool PositionLogProperties(string title, string parentProp, string indent);
        /// <summary>
        /// CreateBuffer takes an int size. The two Delete methods take a float position, the same
        /// type as PositionSecond.
        /// </summary>
        bool SourceBufferCreateBuffer(int size);
        bool SourceBufferDeleteAfter(float position);
        bool SourceBufferDeleteBefore(float position);
        bool SourceBufferFreeBuffer();
        /// <summary>
        /// LoadFromBuffer takes its handle argument as a string, while LoadFromFile and SaveToFile
        /// take a file name.
        /// </summary>
        bool SourceBufferLoadFromBuffer(string sHandle);
        bool SourceBufferLoadFromFile(string sFileName);
        bool SourceBufferLogProperties(string title, string parentProp, string indent);
        bool SourceBufferSaveToFile(string sFileName);
        bool SourceFormatLogProperties(string title, string parentProp, string indent);
        bool SourceLogProperties(string title, string parentProp, string indent);
        bool TeleScopeLogAdd(bool time, string newStr);
        bool TeleScopeLogClear();
        bool TeleScopeLogCopy();
        bool TeleScopeLogLogProperties(string title, string parentProp, string indent);
        bool TeleScopeLogPrint();
        bool TeleScopeLogUpdate(string newStr);
        bool TeleScopeLogProperties(string title, string parentProp, string indent);
        bool TimerLogProperties(string title, string parentProp, string indent);
    }

    /// <summary>
    /// The record control's interface, with the members its wrapper in AxetTT37 calls.
    /// </summary>
    public interface IetRecord
    {
        /// <summary>
        /// IetRecord declares no DispIds at all, and it exposes only the device, error, source and
        /// Enabled members listed here.
        /// </summary>
        bool DeviceActive { get; set; }
        int DeviceDelay { get; set; }
        bool DevicePause { get; set; }
        string ErrorText { get; }
        string SourceFileName { get; set; }
        /// <summary>
        /// SourceFormatID can be set on the record control. The values it takes are the
        /// TxWAVFORMATS members, and SourceFormatName is getter-only.
        /// </summary>
        TxWAVFORMATS SourceFormatID { get; set; }
        string SourceFormatName { get; }
        bool Enabled { get; set; }
    }

    /// <summary>
    /// The phone control's interface, with the members its wrapper in AxetTT37 calls.
    /// </summary>
    public interface IetPhone
    {
        /// <summary>
        /// IetPhone declares no DispIds. AboutLevel is its only About member.
        /// </summary>
        string AboutLevel { get; set; }
        bool DeviceActive { get; set; }
        int DeviceID { get; set; }
        /// <summary>
        /// DeviceState and DeviceStateDetails are getter-only ints, while DeviceID and DeviceActive
        /// are settable.
        /// </summary>
        int DeviceState { get; }
        int DeviceStateDetails { get; }
        string ErrorText { get; }
        /// <summary>
        /// The handset has four settable bools: microphone and speaker, microphone only, on hook,
        /// and speaker only. The speakerphone repeats the same four names.
        /// </summary>
        bool HandsetMicrophoneAndSpeaker { get; set; }
        bool HandsetMicrophoneOnly { get; set; }
        bool HandsetOnHook { get; set; }
        bool HandsetSpeakerOnly { get; set; }
        bool SpeakerphoneAvailable { get; }
        /// <summary>
        /// Speakerphone gain and volume are settable ints. Each has a getter-only bool with the
        /// same prefix and an Available suffix, alongside the overall SpeakerphoneAvailable flag.
        /// </summary>
        int SpeakerphoneGain { get; set; }
        bool SpeakerphoneGainAvailable { get; }
        bool SpeakerphoneMicrophoneAndSpeaker { get; set; }
        bool SpeakerphoneMicrophoneOnly { get; set; }
        bool SpeakerphoneOnHook { get; set; }
        bool SpeakerphoneSpeakerOnly { get; set; }
        int SpeakerphoneVolume { get; set; }
        bool SpeakerphoneVolumeAvailable { get; }
        bool Enabled { get; set; }
    }

    /// <summary>
    /// The wave formats a recording is made in (the record control's SourceFormatID).
    /// </summary>
    public enum TxWAVFORMATS
    {
        /// <summary>
        /// These members have no explicit values, so they take 0, 1 and 2 in declaration order.
        /// Reordering or inserting a member changes the number that a given format is sent as.
        /// </summary>
        wf8kHz8bitMono,
        wf8kHz16bitMono,
        wf8kHz16bitMonoITU,
    }

    /// <summary>
    /// The state of a control's TeleScope log window.
    /// </summary>
    public enum TxWindowState
    {
    }

    /// <summary>
    /// The development environment a control's TeleScope log names.
    /// </summary>
    public enum TxDevEnv
    {
    }
}

namespace StdVCL
{
    /// <summary>
    /// A list of strings a control hands out, such as its device names. ControlDefault(i) is the
    /// i-th string, the list's default member.
    /// </summary>
    public interface IStrings
    {
        /// <summary>
        /// IndexerName renames the indexer's underlying property from Item to ControlDefault. C#
        /// callers still write list[i], while late-bound and reflection callers use the name
        /// ControlDefault.
        /// </summary>
        [System.Runtime.CompilerServices.IndexerName("ControlDefault")]
        string this[int index] { get; set; }
        /// <summary>
        /// Count is getter-only. Through this interface the existing strings can be read or
        /// replaced by index, but strings cannot be added or removed.
        /// </summary>
        int Count { get; }
    }
}
