/*
 * Declares the delegate types for events of the line, phone, play and record wrappers, grouped
 * under those four prefixes. Each delegate takes an object sender and one argument object named
 * after the event interface and event, in the usual .NET (sender, e) event shape. In
 * AxetRecordEventMulticaster the sender is the owning AxetRecord, and the argument object is built
 * from the parameters of the interface callback.
 */
namespace AxetTT37
{
	//
	//************ET_LINE************
	//
	public delegate void IetLineEvents_OnAddressForwardEventHandler(object sender, IetLineEvents_OnAddressForwardEvent e);
	/// <summary>
	/// Each line delegate names its argument class, such as IetLineEvents_OnAddressStateEvent, so
	/// adding an event here needs a class of exactly that name or the project will not compile.
	/// </summary>
	public delegate void IetLineEvents_OnAddressStateEventHandler(object sender, IetLineEvents_OnAddressStateEvent e);
	public delegate void IetLineEvents_OnBusyEventHandler(object sender, IetLineEvents_OnBusyEvent e);
	public delegate void IetLineEvents_OnCallBeginEventHandler(object sender, IetLineEvents_OnCallBeginEvent e);
	public delegate void IetLineEvents_OnCallEndEventHandler(object sender, IetLineEvents_OnCallEndEvent e);
	public delegate void IetLineEvents_OnCallInfoEventHandler(object sender, IetLineEvents_OnCallInfoEvent e);
	public delegate void IetLineEvents_OnCallMediaModeChangeEventHandler(object sender, IetLineEvents_OnCallMediaModeChangeEvent e);
	public delegate void IetLineEvents_OnCallOwnerChangeEventHandler(object sender, IetLineEvents_OnCallOwnerChangeEvent e);
	public delegate void IetLineEvents_OnCallStateEventHandler(object sender, IetLineEvents_OnCallStateEvent e);
	public delegate void IetLineEvents_OnCalledIDEventHandler(object sender, IetLineEvents_OnCalledIDEvent e);
	public delegate void IetLineEvents_OnCallerIDEventHandler(object sender, IetLineEvents_OnCallerIDEvent e);
	public delegate void IetLineEvents_OnConferencedEventHandler(object sender, IetLineEvents_OnConferencedEvent e);
	public delegate void IetLineEvents_OnConnectedEventHandler(object sender, IetLineEvents_OnConnectedEvent e);
	public delegate void IetLineEvents_OnConnectedIDEventHandler(object sender, IetLineEvents_OnConnectedIDEvent e);
	public delegate void IetLineEvents_OnDevSpecificEventHandler(object sender, IetLineEvents_OnDevSpecificEvent e);
	public delegate void IetLineEvents_OnDevSpecificFeatureEventHandler(object sender, IetLineEvents_OnDevSpecificFeatureEvent e);
	public delegate void IetLineEvents_OnDialingEventHandler(object sender, IetLineEvents_OnDialingEvent e);
	public delegate void IetLineEvents_OnDialtoneEventHandler(object sender, IetLineEvents_OnDialtoneEvent e);
	public delegate void IetLineEvents_OnDigitReceivedEventHandler(object sender, IetLineEvents_OnDigitReceivedEvent e);
	public delegate void IetLineEvents_OnDigitsGatheredEventHandler(object sender, IetLineEvents_OnDigitsGatheredEvent e);
	public delegate void IetLineEvents_OnDigitsSentEventHandler(object sender, IetLineEvents_OnDigitsSentEvent e);
	public delegate void IetLineEvents_OnDisconnectedEventHandler(object sender, IetLineEvents_OnDisconnectedEvent e);
	public delegate void IetLineEvents_OnHoldEventHandler(object sender, IetLineEvents_OnHoldEvent e);
	public delegate void IetLineEvents_OnHoldPendingConferenceEventHandler(object sender, IetLineEvents_OnHoldPendingConferenceEvent e);
	public delegate void IetLineEvents_OnHoldPendingTransferEventHandler(object sender, IetLineEvents_OnHoldPendingTransferEvent e);
	public delegate void IetLineEvents_OnIdleEventHandler(object sender, IetLineEvents_OnIdleEvent e);
	public delegate void IetLineEvents_OnLineStateEventHandler(object sender, IetLineEvents_OnLineStateEvent e);
	/// <summary>
	/// Every group declares its own OnLog delegate with its own argument type. A handler written
	/// for one group's log event therefore cannot be attached to another group's log event, even
	/// though the names match.
	/// </summary>
	public delegate void IetLineEvents_OnLogEventHandler(object sender, IetLineEvents_OnLogEvent e);
	public delegate void IetLineEvents_OnOfferingEventHandler(object sender, IetLineEvents_OnOfferingEvent e);
	public delegate void IetLineEvents_OnProceedingEventHandler(object sender, IetLineEvents_OnProceedingEvent e);
	public delegate void IetLineEvents_OnRedirectingIDEventHandler(object sender, IetLineEvents_OnRedirectingIDEvent e);
	public delegate void IetLineEvents_OnRedirectionIDEventHandler(object sender, IetLineEvents_OnRedirectionIDEvent e);
	public delegate void IetLineEvents_OnRingBackEventHandler(object sender, IetLineEvents_OnRingBackEvent e);
	public delegate void IetLineEvents_OnRingEventHandler(object sender, IetLineEvents_OnRingEvent e);
	public delegate void IetLineEvents_OnSilenceEventHandler(object sender, IetLineEvents_OnSilenceEvent e);
	public delegate void IetLineEvents_OnSpecialInfoEventHandler(object sender, IetLineEvents_OnSpecialInfoEvent e);
	/// <summary>
	/// TAPIMessage and TAPIReply delegates are declared in both the line and the phone group, again
	/// as separate types with separate argument classes.
	/// </summary>
	public delegate void IetLineEvents_OnTAPIMessageEventHandler(object sender, IetLineEvents_OnTAPIMessageEvent e);
	public delegate void IetLineEvents_OnTAPIReplyEventHandler(object sender, IetLineEvents_OnTAPIReplyEvent e);
	public delegate void IetLineEvents_OnToneSentEventHandler(object sender, IetLineEvents_OnToneSentEvent e);

	//
	//************ET_PHONE************
	//
	public delegate void IetPhoneEvents_OnDevSpecificEventHandler(object sender, IetPhoneEvents_OnDevSpecificEvent e);
	/// <summary>
	/// The phone group keeps the same sender-plus-argument shape as the line group, over a smaller
	/// set of events.
	/// </summary>
	public delegate void IetPhoneEvents_OnDigitDownEventHandler(object sender, IetPhoneEvents_OnDigitDownEvent e);
	public delegate void IetPhoneEvents_OnDigitUpEventHandler(object sender, IetPhoneEvents_OnDigitUpEvent e);
	public delegate void IetPhoneEvents_OnLogEventHandler(object sender, IetPhoneEvents_OnLogEvent e);
	public delegate void IetPhoneEvents_OnTAPIMessageEventHandler(object sender, IetPhoneEvents_OnTAPIMessageEvent e);
	public delegate void IetPhoneEvents_OnTAPIReplyEventHandler(object sender, IetPhoneEvents_OnTAPIReplyEvent e);

	//
	//************ET_PLAY************
	//
	public delegate void IetPlayEvents_OnLogEventHandler(object sender, IetPlayEvents_OnLogEvent e);
	/// <summary>
	/// The play and record groups each declare a log and a warning delegate. These are distinct
	/// types despite the matching names, so their handlers are not interchangeable.
	/// </summary>
	public delegate void IetPlayEvents_OnWarningEventHandler(object sender, IetPlayEvents_OnWarningEvent e);

	//
	//************ET_RECORD************
	//
	public delegate void IetRecordEvents_OnLogEventHandler(object sender, IetRecordEvents_OnLogEvent e);
	public delegate void IetRecordEvents_OnWarningEventHandler(object sender, IetRecordEvents_OnWarningEvent e);
}
