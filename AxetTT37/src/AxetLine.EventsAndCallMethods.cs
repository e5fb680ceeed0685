/*
 * Wraps a hosted ActiveX line control in a Windows Forms AxHost, so its events appear as .NET
 * events and its methods as virtual .NET calls. Each event keeps its subscribers in a private
 * delegate field, and its add and remove accessors change that field under a lock on the control
 * instance. Each method first checks the ocx field. If it is null, the method throws
 * InvalidActiveXStateException with its own name. Otherwise it forwards its arguments unchanged
 * and returns the control's result as is, so call these methods only while ocx is set.
 */
namespace AxetTT37
{
    public partial class AxetLine : AxHost
    {
        /// <summary>
        /// Backing store for OnAddressForward. It starts null and holds the combined invocation
        /// list of every handler added through the event's add accessor, so with no subscribers it
        /// stays null.
        /// </summary>
        private IetLineEvents_OnAddressForwardEventHandler onAddressForwardEvent;
        /// <summary>
        /// Each field from here down backs the event of the matching name below. The add and remove
        /// accessors are the only code here that assigns these fields.
        /// </summary>
        private IetLineEvents_OnAddressStateEventHandler onAddressStateEvent;
        /// <summary>
        /// Like the other backing fields, this holds a delegate, and delegates cannot change, so
        /// every add or remove stores a new list instead of editing the old one.
        /// </summary>
        private IetLineEvents_OnBusyEventHandler onBusyEvent;
        private IetLineEvents_OnCallBeginEventHandler onCallBeginEvent;
        private IetLineEvents_OnCalledIDEventHandler onCalledIDEvent;
        private IetLineEvents_OnCallEndEventHandler onCallEndEvent;
        private IetLineEvents_OnCallerIDEventHandler onCallerIDEvent;
        private IetLineEvents_OnCallInfoEventHandler onCallInfoEvent;
        private IetLineEvents_OnCallMediaModeChangeEventHandler onCallMediaModeChangeEvent;
        private IetLineEvents_OnCallOwnerChangeEventHandler onCallOwnerChangeEvent;
        private IetLineEvents_OnCallStateEventHandler onCallStateEvent;
        private IetLineEvents_OnConferencedEventHandler onConferencedEvent;
        private IetLineEvents_OnConnectedEventHandler onConnectedEvent;
        private IetLineEvents_OnConnectedIDEventHandler onConnectedIDEvent;
        private IetLineEvents_OnDevSpecificEventHandler onDevSpecificEvent;
        private IetLineEvents_OnDevSpecificFeatureEventHandler onDevSpecificFeatureEvent;
        private IetLineEvents_OnDialingEventHandler onDialingEvent;
        private IetLineEvents_OnDialtoneEventHandler onDialtoneEvent;
        private IetLineEvents_OnDigitReceivedEventHandler onDigitReceivedEvent;
        private IetLineEvents_OnDigitsGatheredEventHandler onDigitsGatheredEvent;
        private IetLineEvents_OnDigitsSentEventHandler onDigitsSentEvent;
        private IetLineEvents_OnDisconnectedEventHandler onDisconnectedEvent;
        /// <summary>
        /// This field uses the general System.EventHandler type instead of a line-specific
        /// delegate, so its handlers take a sender and an EventArgs with no extra fields.
        /// </summary>
        private System.EventHandler onErrorEvent;
        private IetLineEvents_OnHoldEventHandler onHoldEvent;
        private IetLineEvents_OnHoldPendingConferenceEventHandler onHoldPendingConferenceEvent;
        private IetLineEvents_OnHoldPendingTransferEventHandler onHoldPendingTransferEvent;
        private IetLineEvents_OnLineStateEventHandler onLineStateEvent;
        private IetLineEvents_OnProceedingEventHandler onProceedingEvent;
        private IetLineEvents_OnToneSentEventHandler onToneSentEvent;
        /// <summary>
        /// Backs OnIdle. It sits after onToneSentEvent rather than in alphabetical order, but field
        /// order has no effect on how the events behave.
        /// </summary>
        private IetLineEvents_OnIdleEventHandler onIdleEvent;
        /// <summary>
        /// Both message-indicator fields use System.EventHandler, so a handler written for one fits
        /// the other, and one method can be attached to both.
        /// </summary>
        private System.EventHandler onMessageOffEvent;
        private System.EventHandler onMessageOnEvent;
        private IetLineEvents_OnOfferingEventHandler onOfferingEvent;
        private IetLineEvents_OnRedirectingIDEventHandler onRedirectingIDEvent;
        private IetLineEvents_OnRedirectionIDEventHandler onRedirectionIDEvent;
        private IetLineEvents_OnRingEventHandler onRingEvent;
        private IetLineEvents_OnRingBackEventHandler onRingBackEvent;
        private IetLineEvents_OnSilenceEventHandler onSilenceEvent;
        private IetLineEvents_OnSpecialInfoEventHandler onSpecialInfoEvent;
        /// <summary>
        /// Backs OnTAPIMessage. Its delegate type is separate from the one behind OnTAPIReply, so a
        /// handler for one cannot be attached to the other without a matching signature.
        /// </summary>
        private IetLineEvents_OnTAPIMessageEventHandler onTAPIMessageEvent;
        private IetLineEvents_OnTAPIReplyEventHandler onTAPIReplyEvent;
        /// <summary>
        /// Backs OnLog, the last of the event fields. Its value is the whole set of current log
        /// subscribers, and it is null when none are attached.
        /// </summary>
        private IetLineEvents_OnLogEventHandler onLogEvent;

        /// <summary>
        /// Every event accessor below takes a lock through MethodImplOptions.Synchronized, so adds
        /// and removes from different threads cannot lose a subscriber while the delegate field is
        /// rebuilt. That lock is on this instance, so any outside code that locks the control
        /// itself will block subscription until it releases.
        /// </summary>
        public event IetLineEvents_OnAddressForwardEventHandler OnAddressForward
        {
            // The Synchronized attribute is what makes the compound += safe here. Removing it
            // would turn the read, combine and write of the delegate field into steps another
            // thread could interleave with.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Delegate combination yields a new delegate and stores it, so a raiser that has
                // already copied the field keeps invoking the old list and does not see this
                // handler until the next event.
                this.onAddressForwardEvent += value;
            }
            // Remove has the same Synchronized attribute as add, so an add and a remove that race
            // on two threads take turns on the one instance lock and neither write is lost.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Removing a handler that was never added is a no-op rather than an error.
                // Removing the last handler leaves the field null, so any code raising this event
                // must check for null first.
                this.onAddressForwardEvent -= value;
            }
        }

        /// <summary>
        /// Same locked add and remove pattern as OnAddressForward. Only the delegate type and
        /// backing field differ.
        /// </summary>
        public event IetLineEvents_OnAddressStateEventHandler OnAddressState
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // As with OnAddressForward, += builds a new combined delegate. Passing a null
                // handler gives back the existing list, so the field keeps its value.
                this.onAddressStateEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // The -= finds the handler by delegate equality. An instance method group is equal
                // when both the target object and the method match, so `line.OnAddressState -=
                // form.Handler` detaches a handler added the same way.
                this.onAddressStateEvent -= value;
            }
        }

        /// <summary>
        /// Subscribing here does not by itself start any line activity. It only registers interest
        /// for when the control reports a busy condition.
        /// </summary>
        public event IetLineEvents_OnBusyEventHandler OnBusy
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Adding the same handler twice puts it in the list twice. It then runs twice for
                // each busy notification, and it needs two removes to detach fully.
                this.onBusyEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Delegate removal takes out the last matching occurrence. After two adds of
                // handler H, one -= H leaves a single H subscribed.
                this.onBusyEvent -= value;
            }
        }

        /// <summary>
        /// Subscribers are kept in onCallBeginEvent. Each add or remove below replaces that field
        /// as a whole, and the field is null whenever no handler is attached.
        /// </summary>
        public event IetLineEvents_OnCallBeginEventHandler OnCallBegin
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallBeginEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallBeginEvent -= value;
            }
        }

        /// <summary>
        /// When a multicast delegate is invoked, handlers run in the order they were added. A form
        /// subscribed before another therefore sees each called-ID notification first.
        /// </summary>
        public event IetLineEvents_OnCalledIDEventHandler OnCalledID
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCalledIDEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCalledIDEvent -= value;
            }
        }

        /// <summary>
        /// The accessor lock is the instance monitor, which is reentrant. A thread that already
        /// holds lock on this control can still add or remove handlers without blocking itself.
        /// </summary>
        public event IetLineEvents_OnCallEndEventHandler OnCallEnd
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallEndEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallEndEvent -= value;
            }
        }

        /// <summary>
        /// Caller ID arrives through this event and not as a return value. Forms that need the
        /// number must subscribe before the call is offered, or they miss it.
        /// </summary>
        public event IetLineEvents_OnCallerIDEventHandler OnCallerID
        {
            // A lambda that captures a local creates a new delegate object each time it is
            // evaluated. Writing the same lambda again in a later -= therefore finds no match, and
            // the first one stays attached.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallerIDEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // To detach a lambda later, keep the delegate in a variable and pass that same
                // variable to both += and -=.
                this.onCallerIDEvent -= value;
            }
        }

        /// <summary>
        /// The field holds strong references to each handler's target. A form subscribed here stays
        /// reachable for as long as this control does, until it removes its handler.
        /// </summary>
        public event IetLineEvents_OnCallInfoEventHandler OnCallInfo
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallInfoEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallInfoEvent -= value;
            }
        }

        /// <summary>
        /// Same locked add and remove on onCallMediaModeChangeEvent. The only things that vary
        /// between these event blocks are the delegate type and the field.
        /// </summary>
        public event IetLineEvents_OnCallMediaModeChangeEventHandler OnCallMediaModeChange
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallMediaModeChangeEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallMediaModeChangeEvent -= value;
            }
        }

        /// <summary>
        /// Each accessor runs one combine or remove under the lock. The lock is held only for that
        /// step, never while handlers run, since no handler is invoked inside these accessors.
        /// </summary>
        public event IetLineEvents_OnCallOwnerChangeEventHandler OnCallOwnerChange
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onCallOwnerChangeEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallOwnerChangeEvent -= value;
            }
        }

        /// <summary>
        /// Call state changes come only through this event. A handler added late does not receive
        /// the states that were already reported.
        /// </summary>
        public event IetLineEvents_OnCallStateEventHandler OnCallState
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Adding during the period when the field is null stores the new handler as the
                // whole list. Nothing else needs to happen for the first subscriber.
                this.onCallStateEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onCallStateEvent -= value;
            }
        }

        /// <summary>
        /// Adds and removes are serialized per control instance. Two AxetLine controls on one form
        /// lock on different objects, so neither one blocks the other's subscriptions.
        /// </summary>
        public event IetLineEvents_OnConferencedEventHandler OnConferenced
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onConferencedEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onConferencedEvent -= value;
            }
        }

        /// <summary>
        /// A handler removed from another thread may still run once. This happens if a delegate
        /// list copied before the remove is invoked after it, because the copy does not change.
        /// </summary>
        public event IetLineEvents_OnConnectedEventHandler OnConnected
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onConnectedEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onConnectedEvent -= value;
            }
        }

        /// <summary>
        /// Same pattern as the neighbouring events. onConnectedIDEvent is replaced on every change
        /// and never edited in place.
        /// </summary>
        public event IetLineEvents_OnConnectedIDEventHandler OnConnectedID
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onConnectedIDEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onConnectedIDEvent -= value;
            }
        }

        /// <summary>
        /// The delegate type pins the handler signature, so a handler for OnDevSpecific cannot be
        /// attached to OnDevSpecificFeature unless the two types match.
        /// </summary>
        public event IetLineEvents_OnDevSpecificEventHandler OnDevSpecific
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDevSpecificEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDevSpecificEvent -= value;
            }
        }

        /// <summary>
        /// Removing a multicast delegate that was added as a group takes out that group only when
        /// its handlers still sit together in the same order within the list.
        /// </summary>
        public event IetLineEvents_OnDevSpecificFeatureEventHandler OnDevSpecificFeature
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDevSpecificFeatureEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDevSpecificFeatureEvent -= value;
            }
        }

        /// <summary>
        /// Subscribing or unsubscribing has no side effect beyond the field update. No call reaches
        /// ocx from these accessors.
        /// </summary>
        public event IetLineEvents_OnDialingEventHandler OnDialing
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDialingEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDialingEvent -= value;
            }
        }

        /// <summary>
        /// The accessors are not virtual, so a subclass cannot add logic to subscription here. It
        /// can only override the virtual methods further down.
        /// </summary>
        public event IetLineEvents_OnDialtoneEventHandler OnDialtone
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDialtoneEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDialtoneEvent -= value;
            }
        }

        /// <summary>
        /// Adding from a UI thread and removing from a worker thread is serialized by the shared
        /// instance lock, so the list always reflects both operations.
        /// </summary>
        public event IetLineEvents_OnDigitReceivedEventHandler OnDigitReceived
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDigitReceivedEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDigitReceivedEvent -= value;
            }
        }

        /// <summary>
        /// onDigitsGatheredEvent follows the same rule as every backing field: it is null exactly
        /// when the last handler has been removed or none was ever added.
        /// </summary>
        public event IetLineEvents_OnDigitsGatheredEventHandler OnDigitsGathered
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDigitsGatheredEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDigitsGatheredEvent -= value;
            }
        }

        /// <summary>
        /// A handler that throws while the list is invoked stops the handlers after it in that
        /// invocation. This holds for any multicast delegate, including this one.
        /// </summary>
        public event IetLineEvents_OnDigitsSentEventHandler OnDigitsSent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onDigitsSentEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDigitsSentEvent -= value;
            }
        }

        /// <summary>
        /// Disconnect notifications are delivered only to handlers present at that moment, so
        /// release per-call resources here and not on later events.
        /// </summary>
        public event IetLineEvents_OnDisconnectedEventHandler OnDisconnected
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // As in the other accessors, the combine is atomic with respect to other adds and
                // removes on this instance, but not with respect to code that reads the field
                // without the lock.
                this.onDisconnectedEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onDisconnectedEvent -= value;
            }
        }

        /// <summary>
        /// OnError uses the plain System.EventHandler signature, so handlers get no error details
        /// in the arguments and must query the control for them.
        /// </summary>
        public event System.EventHandler OnError
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Because this is a System.EventHandler, any method with the (object, EventArgs)
                // signature can be attached, including one that already handles other standard
                // control events.
                this.onErrorEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onErrorEvent -= value;
            }
        }

        /// <summary>
        /// onHoldEvent is one of several hold-related fields. OnHoldPendingConference and
        /// OnHoldPendingTransfer have separate fields and separate subscriber lists.
        /// </summary>
        public event IetLineEvents_OnHoldEventHandler OnHold
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onHoldEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onHoldEvent -= value;
            }
        }

        /// <summary>
        /// A handler on OnHold is not called for this event. Each of the three hold variants
        /// delivers only to its own subscribers.
        /// </summary>
        public event IetLineEvents_OnHoldPendingConferenceEventHandler OnHoldPendingConference
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onHoldPendingConferenceEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onHoldPendingConferenceEvent -= value;
            }
        }

        /// <summary>
        /// Same locked accessors as OnHoldPendingConference, backed by onHoldPendingTransferEvent.
        /// </summary>
        public event IetLineEvents_OnHoldPendingTransferEventHandler OnHoldPendingTransfer
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onHoldPendingTransferEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onHoldPendingTransferEvent -= value;
            }
        }

        /// <summary>
        /// onLineStateEvent is separate from onCallStateEvent, so line-level and call-level state
        /// are subscribed to independently.
        /// </summary>
        public event IetLineEvents_OnLineStateEventHandler OnLineState
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onLineStateEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onLineStateEvent -= value;
            }
        }

        /// <summary>
        /// The usual add and remove pair. Adding null is harmless and removing an unknown handler
        /// leaves the list as it was.
        /// </summary>
        public event IetLineEvents_OnProceedingEventHandler OnProceeding
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onProceedingEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onProceedingEvent -= value;
            }
        }

        /// <summary>
        /// Like OnDigitsSent, this has its own field. Subscribing to one does not subscribe to the
        /// other.
        /// </summary>
        public event IetLineEvents_OnToneSentEventHandler OnToneSent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onToneSentEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onToneSentEvent -= value;
            }
        }

        /// <summary>
        /// OnIdle here is a member of this class with its own IetLineEvents_OnIdleEventHandler type
        /// and its own field, onIdleEvent.
        /// </summary>
        public event IetLineEvents_OnIdleEventHandler OnIdle
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onIdleEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onIdleEvent -= value;
            }
        }

        /// <summary>
        /// OnMessageOff and OnMessageOn use plain System.EventHandler, so they carry no payload. A
        /// handler can only tell the indicator changed and which way.
        /// </summary>
        public event System.EventHandler OnMessageOff
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Subscribing to OnMessageOff alone leaves OnMessageOn unobserved. Attach to both
                // to follow the indicator in each direction.
                this.onMessageOffEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onMessageOffEvent -= value;
            }
        }

        public event System.EventHandler OnMessageOn
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Same locked pattern as OnMessageOff, on the separate onMessageOnEvent field.
                this.onMessageOnEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onMessageOnEvent -= value;
            }
        }

        /// <summary>
        /// An incoming call is offered through this event, and answering is done by calling
        /// CallAnswer, commonly from this handler.
        /// </summary>
        public event IetLineEvents_OnOfferingEventHandler OnOffering
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Handlers attached here stay until they are removed. A form that closes without
                // -= remains referenced through onOfferingEvent.
                this.onOfferingEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onOfferingEvent -= value;
            }
        }

        /// <summary>
        /// OnRedirectingID and OnRedirectionID are distinct events with distinct fields, even
        /// though their names differ by only a few letters.
        /// </summary>
        public event IetLineEvents_OnRedirectingIDEventHandler OnRedirectingID
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onRedirectingIDEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onRedirectingIDEvent -= value;
            }
        }

        /// <summary>
        /// Same locked accessors as OnRedirectingID, backed by onRedirectionIDEvent.
        /// </summary>
        public event IetLineEvents_OnRedirectionIDEventHandler OnRedirectionID
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onRedirectionIDEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onRedirectionIDEvent -= value;
            }
        }

        /// <summary>
        /// Each add stores a fresh delegate, so the cost of subscribing grows with the number of
        /// handlers already in the list.
        /// </summary>
        public event IetLineEvents_OnRingEventHandler OnRing
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onRingEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onRingEvent -= value;
            }
        }

        /// <summary>
        /// OnRingBack has its own list, separate from OnRing. A handler on one does not see the
        /// other's notifications.
        /// </summary>
        public event IetLineEvents_OnRingBackEventHandler OnRingBack
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onRingBackEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onRingBackEvent -= value;
            }
        }

        /// <summary>
        /// Standard locked add and remove, backed by onSilenceEvent.
        /// </summary>
        public event IetLineEvents_OnSilenceEventHandler OnSilence
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onSilenceEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onSilenceEvent -= value;
            }
        }

        /// <summary>
        /// Standard locked add and remove, backed by onSpecialInfoEvent.
        /// </summary>
        public event IetLineEvents_OnSpecialInfoEventHandler OnSpecialInfo
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onSpecialInfoEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onSpecialInfoEvent -= value;
            }
        }

        /// <summary>
        /// OnTAPIMessage and OnTAPIReply expose raw messages from the telephony layer, for callers
        /// that need detail the typed events above do not give.
        /// </summary>
        public event IetLineEvents_OnTAPIMessageEventHandler OnTAPIMessage
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Subscribing to the raw-message event does not change how the typed events
                // behave. Both kinds of subscription are independent fields.
                this.onTAPIMessageEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onTAPIMessageEvent -= value;
            }
        }

        /// <summary>
        /// The reply event has its own delegate type and field, separate from OnTAPIMessage, so
        /// handlers for one are not shared with the other.
        /// </summary>
        public event IetLineEvents_OnTAPIReplyEventHandler OnTAPIReply
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.onTAPIReplyEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onTAPIReplyEvent -= value;
            }
        }

        /// <summary>
        /// Log output from the control comes through this event. The *LogProperties methods below
        /// report into the same log stream.
        /// </summary>
        public event IetLineEvents_OnLogEventHandler OnLog
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Log handlers are combined the same way as every other event here, so several
                // loggers can be attached and each gets every entry in the order they were added.
                this.onLogEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.onLogEvent -= value;
            }
        }

        /// <summary>
        /// Every method from here on follows one rule. If the underlying control has not been
        /// created yet, or has already been released, the method throws
        /// InvalidActiveXStateException instead of touching a null reference. Call these only after
        /// the handle is created and before the control is disposed.
        /// </summary>
        public virtual void DesignerUpdate()
        {
            // The ocx field is null before the AxHost attaches the ActiveX object and again after
            // it detaches, and this guard covers both cases.
            if ((this.ocx == null))
            {
                // The exception carries the member name and MethodInvoke, so the error message
                // names the call that was made too early or too late.
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DesignerUpdate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Forwards with no arguments and no return value. Any exception thrown by the hosted
            // control itself propagates to the caller, because nothing here catches it.
            this.ocx.DesignerUpdate();
        }

        /// <summary>
        /// Returns a flags integer straight from the control without any interpretation in this
        /// wrapper.
        /// </summary>
        public virtual int DrawTextBiDiModeFlagsReadingOnly()
        {
            // The same null guard opens every method below. The name in the string literal must be
            // kept equal to the method name, or the exception will report the wrong member.
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // The int is returned as given, and no bits are masked or tested here. Use the value
            // only as the control defines it.
            return this.ocx.DrawTextBiDiModeFlagsReadingOnly();
        }

        /// <summary>
        /// InitiateAction takes and returns nothing. Its only checked precondition is a non-null
        /// ocx.
        /// </summary>
        public virtual void InitiateAction()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitiateAction", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Any effect of the call happens inside the control. The wrapper keeps no state before
            // or after the call.
            this.ocx.InitiateAction();
        }

        public virtual bool IsRightToLeft()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsRightToLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // The bool comes straight from the control. The wrapper does not combine it with the
            // RightToLeft property of the hosting form.
            return this.ocx.IsRightToLeft();
        }

        public virtual bool UseRightToLeftReading()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Same guard-and-forward shape as IsRightToLeft. Only the member invoked on ocx
            // differs.
            return this.ocx.UseRightToLeftReading();
        }

        public virtual bool UseRightToLeftScrollBar()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftScrollBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Third of the right-to-left queries. It is virtual like the others, so an override
            // that skips base also skips the null check.
            return this.ocx.UseRightToLeftScrollBar();
        }

        /// <summary>
        /// Turns a call-features bitmask into readable text for logging, and the control does the
        /// formatting. The value is passed through unchecked, so any int is accepted here.
        /// </summary>
        public virtual string StringLINECALLFEATURES(int iValue)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StringLINECALLFEATURES", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // iValue is a signed int, so a mask with the top bit set arrives here as a negative
            // number and is forwarded with no conversion.
            return this.ocx.StringLINECALLFEATURES(iValue);
        }

        /// <summary>
        /// Companion to StringLINECALLFEATURES for the second feature mask. The same rule applies:
        /// the value goes straight through to the control.
        /// </summary>
        public virtual string StringLINECALLFEATURES2(int iValue)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StringLINECALLFEATURES2", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Same forwarding as StringLINECALLFEATURES, calling the second member on ocx. The two
            // methods differ only in which one they call.
            return this.ocx.StringLINECALLFEATURES2(iValue);
        }

        /// <summary>
        /// Sets up the control with its type, a bitmap name and a control name, all forwarded
        /// unchanged. This method does not check null or empty strings.
        /// </summary>
        public virtual void InitCtrl(int iControlType, string sBitMap, string sControlName)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitCtrl", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // The three arguments reach ocx in the same order they were received: type, then
            // bitmap, then control name.
            this.ocx.InitCtrl(iControlType, sBitMap, sControlName);
        }

        /// <summary>
        /// Each *LogProperties method writes one group of properties under the given title. Here
        /// parentProp and indent only shape the output layout. The bool result is whatever the
        /// control returns.
        /// </summary>
        public virtual bool LineLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // title, parentProp and indent are forwarded as is. A null string is passed to the
            // control without being replaced by an empty one.
            return this.ocx.LineLogProperties(title, parentProp, indent);
        }

        public virtual bool PhoneLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PhoneLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Same three-string forwarding as LineLogProperties, for the phone group.
            return this.ocx.PhoneLogProperties(title, parentProp, indent);
        }

        public virtual bool PopupLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PopupLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Popup group. Same argument order and same bool passthrough.
            return this.ocx.PopupLogProperties(title, parentProp, indent);
        }

        public virtual bool PrivilegeLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrivilegeLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Privilege group. It keeps the same guard, so it also throws when ocx is null instead
            // of returning false.
            return this.ocx.PrivilegeLogProperties(title, parentProp, indent);
        }

        public virtual bool TAPILogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TAPILogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // TAPI group. The result is the control's bool, unchanged.
            return this.ocx.TAPILogProperties(title, parentProp, indent);
        }

        public virtual bool TerminalLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TerminalLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Terminal group, with the same three pass-through strings.
            return this.ocx.TerminalLogProperties(title, parentProp, indent);
        }

        public virtual bool TransferLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Transfer group. It is distinct from TransferParametersLogProperties, which calls a
            // different member on ocx.
            return this.ocx.TransferLogProperties(title, parentProp, indent);
        }

        public virtual bool TransferParametersLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferParametersLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Transfer-parameters group, with the same forwarding pattern.
            return this.ocx.TransferParametersLogProperties(title, parentProp, indent);
        }

        public virtual bool WavePlayLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WavePlayLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Wave playback group.
            return this.ocx.WavePlayLogProperties(title, parentProp, indent);
        }

        public virtual bool WaveRecordLogProperties(string title, string parentProp, string indent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WaveRecordLogProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Wave recording group, the last of the *LogProperties methods. All ten share one
            // signature and one body shape.
            return this.ocx.WaveRecordLogProperties(title, parentProp, indent);
        }

        /// <summary>
        /// Opens device configuration through the control. The result is the control's own success
        /// flag, not an exception, so callers must check it.
        /// </summary>
        public virtual bool DeviceConfigure()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceConfigure", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Takes no arguments, so which device is configured is decided by the control's
            // current state, not by this call.
            return this.ocx.DeviceConfigure();
        }

        /// <summary>
        /// All call-control methods below report failure by returning false, not by throwing. The
        /// only exception these wrappers raise is the missing-control state error above.
        /// </summary>
        public virtual bool CallAnswer()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallAnswer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // The bool is the control's answer. A false here means the control declined or failed,
            // whereas a null ocx throws before any call is made.
            return this.ocx.CallAnswer();
        }

        /// <summary>
        /// Takes no number argument here, so the number to dial must already be set on the control
        /// before this call.
        /// </summary>
        public virtual bool CallDial()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallDial", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // No argument is checked or prepared here. The call goes straight to ocx.CallDial and
            // its result is returned.
            return this.ocx.CallDial();
        }

        /// <summary>
        /// Park, pickup, redirect and unpark pass their number strings through unchanged. An empty
        /// string reaches the control as is.
        /// </summary>
        public virtual bool CallPark(string sPhoneNumber)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallPark", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // sPhoneNumber reaches the control untrimmed. A value such as " 123" keeps its leading
            // space.
            return this.ocx.CallPark(sPhoneNumber);
        }

        /// <summary>
        /// sGroupID is forwarded together with the number, and this wrapper does not validate
        /// either one.
        /// </summary>
        public virtual bool CallPickup(string sPhoneNumber, string sGroupID)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallPickup", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // The number and group ID keep their order, and either may be null or empty when it
            // reaches the control.
            return this.ocx.CallPickup(sPhoneNumber, sGroupID);
        }

        public virtual bool CallRedirect(string sPhoneNumber)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallRedirect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Redirect forwards a single number string in the same way as CallPark.
            return this.ocx.CallRedirect(sPhoneNumber);
        }

        public virtual bool CallUnpark(string sPhoneNumber)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallUnpark", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Unpark mirrors CallPark: one string in, the control's bool out.
            return this.ocx.CallUnpark(sPhoneNumber);
        }

        /// <summary>
        /// Conference and transfer calls form sequences that the control tracks. For example,
        /// TransferDial, then optionally TransferSwapHold, then TransferComplete or
        /// TransferThreeWay. Calling them out of order depends on the control rejecting the call,
        /// shown by a false return.
        /// </summary>
        public virtual bool ConferenceDial()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConferenceDial", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Starting a conference needs no arguments here. Any state the control needs has to be
            // in place before the call.
            return this.ocx.ConferenceDial();
        }

        public virtual bool ConferenceSwapHold()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConferenceSwapHold", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Returns the control's flag. The wrapper does not track which leg is on hold, so it
            // cannot refuse a swap on its own.
            return this.ocx.ConferenceSwapHold();
        }

        public virtual bool ConferenceAddCall()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConferenceAddCall", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Adding a call is forwarded directly. The wrapper does not count how many calls are
            // in the conference.
            return this.ocx.ConferenceAddCall();
        }

        public virtual bool ConferenceRemoveCall()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConferenceRemoveCall", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Removal is likewise forwarded directly, with no local bookkeeping to keep in step.
            return this.ocx.ConferenceRemoveCall();
        }

        public virtual bool TransferDial()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferDial", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // This is the first step of the transfer sequence. The wrapper records nothing, so
            // order is enforced only by what the control returns.
            return this.ocx.TransferDial();
        }

        public virtual bool TransferSwapHold()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferSwapHold", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Swap during a transfer is a different member on ocx from ConferenceSwapHold, even
            // though the two wrappers have the same shape.
            return this.ocx.TransferSwapHold();
        }

        public virtual bool TransferComplete()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferComplete", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Completes the transfer. A false result leaves things as the control decides, with no
            // cleanup performed here.
            return this.ocx.TransferComplete();
        }

        public virtual bool TransferThreeWay()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferThreeWay", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // This is the alternative ending to TransferComplete. The two are separate members on
            // ocx and are not chained.
            return this.ocx.TransferThreeWay();
        }

        /// <summary>
        /// Hands the current call to the application named by sApplication. The name is passed
        /// through unchecked.
        /// </summary>
        public virtual bool CallHandOff(string sApplication)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallHandOff", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // sApplication is forwarded as is, including null or an empty string.
            return this.ocx.CallHandOff(sApplication);
        }

        public virtual bool CallHangup()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallHangup", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Hangup takes no call handle, so the call it acts on is whichever one the control
            // currently holds.
            return this.ocx.CallHangup();
        }

        public virtual bool CallHold()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallHold", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Hold is forwarded without arguments. The matching notification, if any, comes
            // through OnHold and not through this return value.
            return this.ocx.CallHold();
        }

        /// <summary>
        /// dwDuration is forwarded unchanged with the digit string, and its unit and valid range
        /// are set by the control, not here.
        /// </summary>
        public virtual bool CallSendDigits(string sDigits, int dwDuration)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallSendDigits", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // dwDuration is an int, so 100 and -1 both reach the control unchanged. No unit
            // conversion happens here.
            return this.ocx.CallSendDigits(sDigits, dwDuration);
        }

        /// <summary>
        /// Pulse dialing uses the same argument pattern as CallSendDigits, with the string and
        /// duration forwarded unchanged.
        /// </summary>
        public virtual bool CallSendPulseDigits(string sDigits, int dwDuration)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallSendPulseDigits", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Same argument order as CallSendDigits (digits, then duration), but it invokes the
            // pulse member on ocx.
            return this.ocx.CallSendPulseDigits(sDigits, dwDuration);
        }

        /// <summary>
        /// iTone selects the tone as an integer, and this wrapper does not restrict it to any set
        /// of values.
        /// </summary>
        public virtual bool CallSendTone(int iTone, int dwDuration)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallSendTone", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke)                ;
            }
            // Both ints go through unchanged and in order. A negative tone or duration is not
            // rejected here and is left for the control to judge.
            return this.ocx.CallSendTone(iTone, dwDuration);
        }
    }
}
