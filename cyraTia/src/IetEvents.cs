// The telephony controls' event interfaces (their Guids are those the EventProviders look up), the
// delegates the EventProviders and sink helpers name, the sink helpers' fields and the part the
// three EventProviders share.
namespace cyraTia
{
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The DispIds here run 1 to 7 in declaration order. The source picks the number it sends with
    /// each event, so a member added later must carry the same number the source uses for that
    /// event, whatever its place in this list.
    /// </summary>
    [ComImport, Guid("182b7ee5-58a6-4b4a-8290-99d6c330ffdc"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IetPlayEvents
    {
        /// <summary>
        /// OnDone, OnError, OnLoaded, OnLoop and OnTimer carry no arguments, so a handler learns
        /// only which of them fired.
        /// </summary>
        [DispId(1)] void OnDone();
        [DispId(2)] void OnError();
        [DispId(3)] void OnLoaded();
        [DispId(4)] void OnLoop();
        [DispId(5)] void OnTimer();
        /// <summary>
        /// The ref makes the bool an in-out argument, and the value a handler leaves in it goes
        /// back through the dispatch call. The @ lets the C# keyword continue serve as the
        /// parameter name.
        /// </summary>
        [DispId(6)] void OnWarning(ref bool @continue);
        /// <summary>
        /// With no MarshalAs, a string on a COM interface method marshals by default as a BSTR.
        /// That is the same form the line interface spells out for its own OnLog.
        /// </summary>
        [DispId(7)] void OnLog(string line);
    }

    /// <summary>
    /// The DispIds restart at 1 and do not line up with IetPlayEvents. OnWarning is 3 here but 6
    /// there, and OnLog is 4 here but 7 there, so a member must not be copied between the two along
    /// with its DispId.
    /// </summary>
    [ComImport, Guid("9ae70e6c-3625-432c-b010-4165653fb950"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IetRecordEvents
    {
        [DispId(1)] void OnDone();
        [DispId(2)] void OnError();
        [DispId(3)] void OnWarning(ref bool @continue);
        [DispId(4)] void OnLog(string line);
    }

    /// <summary>
    /// The DispIds run 1 to 17 in declaration order. OnError is 4 here while the line interface
    /// gives it 23, so each number holds only within its own interface.
    /// </summary>
    [ComImport, Guid("d8b4646f-484e-4398-9fb4-8abe7ce1bfee"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IetPhoneEvents
    {
        [DispId(1)] void OnDevSpecific(int param1, int param2, int param3, int param4);
        /// <summary>
        /// The digit is a 16-bit short, and the matching delegates take a short too. A method whose
        /// parameter is int therefore cannot be bound to those delegates.
        /// </summary>
        [DispId(2)] void OnDigitDown(short digit);
        [DispId(3)] void OnDigitUp(short digit);
        [DispId(4)] void OnError();
        [DispId(5)] void OnHandsetHookSwitch();
        [DispId(6)] void OnSpeakerphoneHookSwitch();
        [DispId(7)] void OnHeadsetHookSwitch();
        [DispId(8)] void OnHandsetVolume();
        [DispId(9)] void OnHandsetGain();
        [DispId(10)] void OnSpeakerphoneVolume();
        [DispId(11)] void OnSpeakerphoneGain();
        [DispId(12)] void OnHeadsetVolume();
        [DispId(13)] void OnHeadsetGain();
        [DispId(14)] void OnPhoneState();
        /// <summary>
        /// Unlike the line interface's OnTAPIMessage, no call handle comes first: all five ints are
        /// passed by position with no meaning given to them here.
        /// </summary>
        [DispId(15)] void OnTAPIMessage(int param1, int param2, int param3, int param4, int param5);
        [DispId(16)] void OnTAPIReply(int param1, int param2, int param3);
        [DispId(17)] void OnLog(string line);
    }

    /// <summary>
    /// Each line delegate copies one IetLineEvents member's parameter types and order, so the sink
    /// helper can forward its arguments unchanged. Changing a type here without the interface
    /// member makes that forwarding call fail to compile.
    /// </summary>
    public delegate void IetLineEvents_OnAddressForwardEventHandler(int Address);
    public delegate void IetLineEvents_OnAddressStateEventHandler(int Address, int State);
    public delegate void IetLineEvents_OnBusyEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCallBeginEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCalledIDEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCallEndEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCallerIDEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCallInfoEventHandler(int CallHandle, int CallInfoState);
    public delegate void IetLineEvents_OnCallMediaModeChangeEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnCallOwnerChangeEventHandler(int CallHandle);
    /// <summary>
    /// All four values are int, in the order handle, state, state mode, privilege. Swapping two of
    /// them still compiles and only shows up as wrong values at the handler.
    /// </summary>
    public delegate void IetLineEvents_OnCallStateEventHandler(int CallHandle, int State, int StateMode, int Privilege);
    public delegate void IetLineEvents_OnConferencedEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnConnectedEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnConnectedIDEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnDevSpecificEventHandler(int hDevice, int lParam1, int lParam2, int lParam3);
    public delegate void IetLineEvents_OnDevSpecificFeatureEventHandler(int hDevice, int lParam1, int lParam2, int lParam3);
    public delegate void IetLineEvents_OnDialingEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnDialtoneEventHandler(int CallHandle);
    /// <summary>
    /// The short in second place matches OnDigitReceived, so a handler method must also take a
    /// short there.
    /// </summary>
    public delegate void IetLineEvents_OnDigitReceivedEventHandler(int CallHandle, short Digit, int Tag);
    public delegate void IetLineEvents_OnDigitsGatheredEventHandler(int CallHandle, string Digits, int Termination, int Tag);
    public delegate void IetLineEvents_OnDigitsSentEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnDisconnectedEventHandler(int CallHandle);
    /// <summary>
    /// The OnError, OnMessageOff and OnMessageOn delegates take nothing, so attaching one means
    /// supplying a parameterless method.
    /// </summary>
    public delegate void IetLineEvents_OnErrorEventHandler();
    public delegate void IetLineEvents_OnHoldEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnHoldPendingConferenceEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnHoldPendingTransferEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnLineStateEventHandler(int State, int Param2, int Param3);
    public delegate void IetLineEvents_OnProceedingEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnToneSentEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnIdleEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnMessageOffEventHandler();
    public delegate void IetLineEvents_OnMessageOnEventHandler();
    public delegate void IetLineEvents_OnOfferingEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnRedirectingIDEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnRedirectionIDEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnRingEventHandler(int Count, int RingMode);
    public delegate void IetLineEvents_OnRingBackEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnSilenceEventHandler(int CallHandle);
    public delegate void IetLineEvents_OnSpecialInfoEventHandler(int CallHandle);
    /// <summary>
    /// Here the call handle and message lead and three generic values follow, whereas the phone
    /// version's five ints carry no handle.
    /// </summary>
    public delegate void IetLineEvents_OnTAPIMessageEventHandler(int CallHandle, int Message, int param1, int Param2, int Param3);
    public delegate void IetLineEvents_OnTAPIReplyEventHandler(int param1, int Param2, int Param3);
    public delegate void IetLineEvents_OnLogEventHandler(string Line);

    /// <summary>
    /// The play delegates follow IetPlayEvents one for one, each with its member's parameter list.
    /// </summary>
    public delegate void IetPlayEvents_OnDoneEventHandler();
    public delegate void IetPlayEvents_OnErrorEventHandler();
    public delegate void IetPlayEvents_OnLoadedEventHandler();
    public delegate void IetPlayEvents_OnLoopEventHandler();
    public delegate void IetPlayEvents_OnTimerEventHandler();
    /// <summary>
    /// Because the flag is ref, when the field holds a combined delegate, each handler in the
    /// invocation list sees the value the previous one left. For example, if the first sets true
    /// and the second sets false, false is what remains.
    /// </summary>
    public delegate void IetPlayEvents_OnWarningEventHandler(ref bool @continue);
    public delegate void IetPlayEvents_OnLogEventHandler(string line);

    /// <summary>
    /// The record delegates have the same shapes as the play ones but are distinct types. A play
    /// delegate instance cannot be stored in a record field without building a new delegate over
    /// the same method.
    /// </summary>
    public delegate void IetRecordEvents_OnDoneEventHandler();
    public delegate void IetRecordEvents_OnErrorEventHandler();
    public delegate void IetRecordEvents_OnWarningEventHandler(ref bool @continue);
    public delegate void IetRecordEvents_OnLogEventHandler(string line);

    public delegate void IetPhoneEvents_OnDevSpecificEventHandler(int param1, int param2, int param3, int param4);
    /// <summary>
    /// DigitDown and DigitUp share one signature but are separate delegate types, so neither field
    /// accepts the other's instance.
    /// </summary>
    public delegate void IetPhoneEvents_OnDigitDownEventHandler(short digit);
    public delegate void IetPhoneEvents_OnDigitUpEventHandler(short digit);
    public delegate void IetPhoneEvents_OnErrorEventHandler();
    public delegate void IetPhoneEvents_OnHandsetHookSwitchEventHandler();
    public delegate void IetPhoneEvents_OnSpeakerphoneHookSwitchEventHandler();
    public delegate void IetPhoneEvents_OnHeadsetHookSwitchEventHandler();
    public delegate void IetPhoneEvents_OnHandsetVolumeEventHandler();
    public delegate void IetPhoneEvents_OnHandsetGainEventHandler();
    public delegate void IetPhoneEvents_OnSpeakerphoneVolumeEventHandler();
    public delegate void IetPhoneEvents_OnSpeakerphoneGainEventHandler();
    public delegate void IetPhoneEvents_OnHeadsetVolumeEventHandler();
    public delegate void IetPhoneEvents_OnHeadsetGainEventHandler();
    public delegate void IetPhoneEvents_OnPhoneStateEventHandler();
    public delegate void IetPhoneEvents_OnTAPIMessageEventHandler(int param1, int param2, int param3, int param4, int param5);
    public delegate void IetPhoneEvents_OnTAPIReplyEventHandler(int param1, int param2, int param3);
    public delegate void IetPhoneEvents_OnLogEventHandler(string line);

    public sealed partial class IetLineEvents_SinkHelper : EventSinkHelper
    {
        /// <summary>
        /// There is one public field per line event. Storing null detaches that event's handler,
        /// and Delegate.Combine lets several methods share one field; they then run in the order
        /// they were combined.
        /// </summary>
        public IetLineEvents_OnAddressForwardEventHandler m_OnAddressForwardDelegate;
        public IetLineEvents_OnAddressStateEventHandler m_OnAddressStateDelegate;
        public IetLineEvents_OnBusyEventHandler m_OnBusyDelegate;
        public IetLineEvents_OnCallBeginEventHandler m_OnCallBeginDelegate;
        public IetLineEvents_OnCalledIDEventHandler m_OnCalledIDDelegate;
        public IetLineEvents_OnCallEndEventHandler m_OnCallEndDelegate;
        public IetLineEvents_OnCallerIDEventHandler m_OnCallerIDDelegate;
        public IetLineEvents_OnCallInfoEventHandler m_OnCallInfoDelegate;
        public IetLineEvents_OnCallMediaModeChangeEventHandler m_OnCallMediaModeChangeDelegate;
        public IetLineEvents_OnCallOwnerChangeEventHandler m_OnCallOwnerChangeDelegate;
        public IetLineEvents_OnCallStateEventHandler m_OnCallStateDelegate;
        public IetLineEvents_OnConferencedEventHandler m_OnConferencedDelegate;
        public IetLineEvents_OnConnectedEventHandler m_OnConnectedDelegate;
        public IetLineEvents_OnConnectedIDEventHandler m_OnConnectedIDDelegate;
        public IetLineEvents_OnDevSpecificEventHandler m_OnDevSpecificDelegate;
        public IetLineEvents_OnDevSpecificFeatureEventHandler m_OnDevSpecificFeatureDelegate;
        public IetLineEvents_OnDialingEventHandler m_OnDialingDelegate;
        public IetLineEvents_OnDialtoneEventHandler m_OnDialtoneDelegate;
        public IetLineEvents_OnDigitReceivedEventHandler m_OnDigitReceivedDelegate;
        public IetLineEvents_OnDigitsGatheredEventHandler m_OnDigitsGatheredDelegate;
        public IetLineEvents_OnDigitsSentEventHandler m_OnDigitsSentDelegate;
        public IetLineEvents_OnDisconnectedEventHandler m_OnDisconnectedDelegate;
        public IetLineEvents_OnErrorEventHandler m_OnErrorDelegate;
        public IetLineEvents_OnHoldEventHandler m_OnHoldDelegate;
        public IetLineEvents_OnHoldPendingConferenceEventHandler m_OnHoldPendingConferenceDelegate;
        public IetLineEvents_OnHoldPendingTransferEventHandler m_OnHoldPendingTransferDelegate;
        public IetLineEvents_OnLineStateEventHandler m_OnLineStateDelegate;
        public IetLineEvents_OnProceedingEventHandler m_OnProceedingDelegate;
        public IetLineEvents_OnToneSentEventHandler m_OnToneSentDelegate;
        public IetLineEvents_OnIdleEventHandler m_OnIdleDelegate;
        public IetLineEvents_OnMessageOffEventHandler m_OnMessageOffDelegate;
        public IetLineEvents_OnMessageOnEventHandler m_OnMessageOnDelegate;
        public IetLineEvents_OnOfferingEventHandler m_OnOfferingDelegate;
        public IetLineEvents_OnRedirectingIDEventHandler m_OnRedirectingIDDelegate;
        public IetLineEvents_OnRedirectionIDEventHandler m_OnRedirectionIDDelegate;
        public IetLineEvents_OnRingEventHandler m_OnRingDelegate;
        public IetLineEvents_OnRingBackEventHandler m_OnRingBackDelegate;
        public IetLineEvents_OnSilenceEventHandler m_OnSilenceDelegate;
        public IetLineEvents_OnSpecialInfoEventHandler m_OnSpecialInfoDelegate;
        public IetLineEvents_OnTAPIMessageEventHandler m_OnTAPIMessageDelegate;
        public IetLineEvents_OnTAPIReplyEventHandler m_OnTAPIReplyDelegate;
        public IetLineEvents_OnLogEventHandler m_OnLogDelegate;
    }

    public sealed partial class IetPlayEvents_SinkHelper : EventSinkHelper, IetPlayEvents
    {
        /// <summary>
        /// There are seven fields, one per IetPlayEvents member, and null here stands for no
        /// handler for that event.
        /// </summary>
        public IetPlayEvents_OnDoneEventHandler m_OnDoneDelegate;
        public IetPlayEvents_OnErrorEventHandler m_OnErrorDelegate;
        public IetPlayEvents_OnLoadedEventHandler m_OnLoadedDelegate;
        public IetPlayEvents_OnLoopEventHandler m_OnLoopDelegate;
        public IetPlayEvents_OnTimerEventHandler m_OnTimerDelegate;
        public IetPlayEvents_OnWarningEventHandler m_OnWarningDelegate;
        public IetPlayEvents_OnLogEventHandler m_OnLogDelegate;
    }

    public sealed partial class IetRecordEvents_SinkHelper : EventSinkHelper, IetRecordEvents
    {
        /// <summary>
        /// There are four fields, one per IetRecordEvents member, with the same
        /// null-means-no-handler rule.
        /// </summary>
        public IetRecordEvents_OnDoneEventHandler m_OnDoneDelegate;
        public IetRecordEvents_OnErrorEventHandler m_OnErrorDelegate;
        public IetRecordEvents_OnWarningEventHandler m_OnWarningDelegate;
        public IetRecordEvents_OnLogEventHandler m_OnLogDelegate;
    }

    public sealed partial class IetPhoneEvents_SinkHelper : EventSinkHelper, IetPhoneEvents
    {
        /// <summary>
        /// There are seventeen fields, one per IetPhoneEvents member, each null until a handler is
        /// stored.
        /// </summary>
        public IetPhoneEvents_OnDevSpecificEventHandler m_OnDevSpecificDelegate;
        public IetPhoneEvents_OnDigitDownEventHandler m_OnDigitDownDelegate;
        public IetPhoneEvents_OnDigitUpEventHandler m_OnDigitUpDelegate;
        public IetPhoneEvents_OnErrorEventHandler m_OnErrorDelegate;
        public IetPhoneEvents_OnHandsetHookSwitchEventHandler m_OnHandsetHookSwitchDelegate;
        public IetPhoneEvents_OnSpeakerphoneHookSwitchEventHandler m_OnSpeakerphoneHookSwitchDelegate;
        public IetPhoneEvents_OnHeadsetHookSwitchEventHandler m_OnHeadsetHookSwitchDelegate;
        public IetPhoneEvents_OnHandsetVolumeEventHandler m_OnHandsetVolumeDelegate;
        public IetPhoneEvents_OnHandsetGainEventHandler m_OnHandsetGainDelegate;
        public IetPhoneEvents_OnSpeakerphoneVolumeEventHandler m_OnSpeakerphoneVolumeDelegate;
        public IetPhoneEvents_OnSpeakerphoneGainEventHandler m_OnSpeakerphoneGainDelegate;
        public IetPhoneEvents_OnHeadsetVolumeEventHandler m_OnHeadsetVolumeDelegate;
        public IetPhoneEvents_OnHeadsetGainEventHandler m_OnHeadsetGainDelegate;
        public IetPhoneEvents_OnPhoneStateEventHandler m_OnPhoneStateDelegate;
        public IetPhoneEvents_OnTAPIMessageEventHandler m_OnTAPIMessageDelegate;
        public IetPhoneEvents_OnTAPIReplyEventHandler m_OnTAPIReplyDelegate;
        public IetPhoneEvents_OnLogEventHandler m_OnLogDelegate;
    }

    /// <summary>
    /// A sink helper's cookie: the connection point's answer to Advise, handed back to Unadvise.
    /// </summary>
    public abstract class EventSinkHelper
    {
        /// <summary>
        /// Finalize passes this value to IConnectionPoint.Unadvise for the helper, so it must hold
        /// what Advise returned for that same helper. The line helper's constructor starts it at 0.
        /// </summary>
        public int m_dwCookie;
    }

    /// <summary>
    /// The connection an EventProvider holds on its control: the container it was made with, the
    /// connection point opened on the first add_, and the sink helpers advised on it.
    /// </summary>
    internal abstract class EventProvider
    {
        /// <summary>
        /// Finalize never reads or clears this field, so it stays set after the connection point
        /// and the list are dropped.
        /// </summary>
        protected IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null means no connection is open. Finalize treats that as nothing to undo and also
        /// clears this field itself, so a second call returns early.
        /// </summary>
        protected IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// ArrayList holds plain objects, and the foreach in Finalize casts each element to
        /// EventSinkHelper. An element of any other type throws InvalidCastException there.
        /// </summary>
        protected ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Unadvises every helper still advised and lets go of the connection point, as Dispose asks.
        /// </summary>
        public void Finalize()
        {
            // The lock is taken on the provider instance itself, so this body cannot interleave
            // with other code that locks the same provider.
            lock (this)
            {
                // This check covers both a provider that never opened a connection and a repeat
                // call after the fields were cleared below.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                // Each helper's cookie is handed back in list order. If Unadvise throws, control
                // leaves the loop and the lock, and the two assignments below are skipped, so both
                // fields keep their values.
                foreach (EventSinkHelper helper in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                }
                // Both fields are cleared only after every Unadvise call returned, so they stay
                // set while any helper may still be advised.
                m_ConnectionPoint = null;
                // Dropping the list releases the provider's references to its helpers.
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class IetPlayEvents_EventProvider : EventProvider
    {
    }

    internal sealed partial class IetRecordEvents_EventProvider : EventProvider
    {
    }

    internal sealed partial class IetPhoneEvents_EventProvider : EventProvider
    {
    }
}
