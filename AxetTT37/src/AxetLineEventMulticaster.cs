/*
 * Delivers line notifications from a COM event source to .NET subscribers of the AxetLine control.
 * AxetLineEventMulticaster implements the cyraTia.IetLineEvents sink interface. Each of its
 * callbacks copies its arguments into a small payload object and passes it to a matching Raise
 * method on the owning AxetLine, with that control as sender. The Raise methods in this part of
 * the partial class invoke their delegate field only when a handler is attached. The multicaster
 * keeps no state besides its parent reference. Each callback is forwarded on its own,
 * synchronously, on the thread that called it.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace AxetTT37
{
public partial class AxetLine : AxHost
{
    /// <summary>
    /// Forwards a line-state notification to subscribers. The multicaster builds the payload from
    /// the sink's three ints and passes the control itself as sender, so handlers receive the
    /// AxHost rather than the sink object.
    /// </summary>
    internal void RaiseOnOnLineState(object sender, IetLineEvents_OnLineStateEvent e)
    {
        // The delegate field is null while no handler is attached. Invoking it then would throw
        // NullReferenceException, so the notification is dropped silently instead.
        if (onLineStateEvent != null)
        {
            // A multicast delegate calls each handler in subscription order with the same sender
            // and payload instance. An exception from one handler stops the remaining ones and
            // propagates back into the sink callback that triggered it.
            onLineStateEvent(sender, e);
        }
    }
    /// <summary>
    /// Uses the same pattern as the line-state raiser: a null check, then synchronous invocation of
    /// every attached handler. Here the payload carries only the call handle.
    /// </summary>
    internal void RaiseOnOnProceeding(object sender, IetLineEvents_OnProceedingEvent e)
    {
        if (onProceedingEvent != null)
        {
            onProceedingEvent(sender, e);
        }
    }
    /// <summary>
    /// Called from OnToneSent. The payload holds just the call handle, and nothing happens if no
    /// handler is subscribed.
    /// </summary>
    internal void RaiseOnOnToneSent(object sender, IetLineEvents_OnToneSentEvent e)
    {
        if (onToneSentEvent != null)
        {
            onToneSentEvent(sender, e);
        }
    }
    /// <summary>
    /// Receives the idle notification for a call handle. Handlers run on whichever thread delivered
    /// the COM callback, since nothing here marshals the call to another thread.
    /// </summary>
    internal void RaiseOnOnIdle(object sender, IetLineEvents_OnIdleEvent e)
    {
        if (onIdleEvent != null)
        {
            onIdleEvent(sender, e);
        }
    }
    /// <summary>
    /// Message-off and message-on carry no data, so these two raisers take a plain EventArgs
    /// instead of a dedicated payload class.
    /// </summary>
    internal void RaiseOnOnMessageOff(object sender, System.EventArgs e)
    {
        if (onMessageOffEvent != null)
        {
            onMessageOffEvent(sender, e);
        }
    }
    /// <summary>
    /// Paired with the message-off raiser. The multicaster creates a new EventArgs for each
    /// notification rather than reusing one.
    /// </summary>
    internal void RaiseOnOnMessageOn(object sender, System.EventArgs e)
    {
        if (onMessageOnEvent != null)
        {
            onMessageOnEvent(sender, e);
        }
    }
    /// <summary>
    /// Raised for an offered call. The handle in the payload is the value the sink received, passed
    /// through unchanged.
    /// </summary>
    internal void RaiseOnOnOffering(object sender, IetLineEvents_OnOfferingEvent e)
    {
        if (onOfferingEvent != null)
        {
            onOfferingEvent(sender, e);
        }
    }
    /// <summary>
    /// Redirecting-ID and redirection-ID are distinct notifications with separate delegate fields
    /// and payload types, although both payloads hold only a call handle.
    /// </summary>
    internal void RaiseOnOnRedirectingID(object sender, IetLineEvents_OnRedirectingIDEvent e)
    {
        if (onRedirectingIDEvent != null)
        {
            onRedirectingIDEvent(sender, e);
        }
    }
    internal void RaiseOnOnRedirectionID(object sender, IetLineEvents_OnRedirectionIDEvent e)
    {
        if (onRedirectionIDEvent != null)
        {
            onRedirectionIDEvent(sender, e);
        }
    }
    /// <summary>
    /// The ring payload carries a count and a ring mode instead of a call handle, as built by
    /// OnRing.
    /// </summary>
    internal void RaiseOnOnRing(object sender, IetLineEvents_OnRingEvent e)
    {
        if (onRingEvent != null)
        {
            onRingEvent(sender, e);
        }
    }
    /// <summary>
    /// Raised for ring-back on a call. It follows the same null-check-then-invoke sequence as the
    /// other raisers.
    /// </summary>
    internal void RaiseOnOnRingBack(object sender, IetLineEvents_OnRingBackEvent e)
    {
        if (onRingBackEvent != null)
        {
            onRingBackEvent(sender, e);
        }
    }
    internal void RaiseOnOnSilence(object sender, IetLineEvents_OnSilenceEvent e)
    {
        if (onSilenceEvent != null)
        {
            onSilenceEvent(sender, e);
        }
    }
    internal void RaiseOnOnSpecialInfo(object sender, IetLineEvents_OnSpecialInfoEvent e)
    {
        if (onSpecialInfoEvent != null)
        {
            onSpecialInfoEvent(sender, e);
        }
    }
    /// <summary>
    /// Carries the widest payload of these raisers: the call handle, a message value and three
    /// parameters, all copied as received from the COM callback.
    /// </summary>
    internal void RaiseOnOnTAPIMessage(object sender, IetLineEvents_OnTAPIMessageEvent e)
    {
        if (onTAPIMessageEvent != null)
        {
            onTAPIMessageEvent(sender, e);
        }
    }
    /// <summary>
    /// Like the line-state payload, the reply payload holds three raw ints and no call handle.
    /// </summary>
    internal void RaiseOnOnTAPIReply(object sender, IetLineEvents_OnTAPIReplyEvent e)
    {
        if (onTAPIReplyEvent != null)
        {
            onTAPIReplyEvent(sender, e);
        }
    }
    /// <summary>
    /// Delivers a text line from the component. The string reference reaches handlers exactly as
    /// received, including null if that is what the sink got.
    /// </summary>
    internal void RaiseOnOnLog(object sender, IetLineEvents_OnLogEvent e)
    {
        if (onLogEvent != null)
        {
            onLogEvent(sender, e);
        }
    }
}

/// <summary>
/// The payload types below are plain classes, not EventArgs subclasses. Each stores its constructor
/// arguments in public fields without validation. Every handler of one event receives the same
/// instance and the fields are writable, so a change made by an earlier handler is visible to later
/// ones.
/// </summary>
public class IetLineEvents_OnAddressForwardEvent
{
    public int address;
    public IetLineEvents_OnAddressForwardEvent(int address)
    {
        this.address = address;
    }
}

/// <summary>
/// Carries two ints, stored in the same order as the constructor parameters, which matches the
/// argument order of OnAddressState.
/// </summary>
public class IetLineEvents_OnAddressStateEvent
{
    public int address;
    public int state;
    public IetLineEvents_OnAddressStateEvent(int address, int state)
    {
        this.address = address;
        this.state = state;
    }
}

/// <summary>
/// Single-handle payload. Most notifications in this file use this shape, each with its own class.
/// </summary>
public class IetLineEvents_OnBusyEvent
{
    public int callHandle;
    public IetLineEvents_OnBusyEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnCallBeginEvent
{
    public int callHandle;
    public IetLineEvents_OnCallBeginEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnCalledIDEvent
{
    public int callHandle;
    public IetLineEvents_OnCalledIDEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnCallEndEvent
{
    public int callHandle;
    public IetLineEvents_OnCallEndEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnCallerIDEvent
{
    public int callHandle;
    public IetLineEvents_OnCallerIDEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Pairs a call handle with a call-info state value. No mapping or range check is applied to
/// either.
/// </summary>
public class IetLineEvents_OnCallInfoEvent
{
    public int callHandle;
    public int callInfoState;
    public IetLineEvents_OnCallInfoEvent(int callHandle, int callInfoState)
    {
        this.callHandle = callHandle;
        this.callInfoState = callInfoState;
    }
}

public class IetLineEvents_OnCallMediaModeChangeEvent
{
    public int callHandle;
    public IetLineEvents_OnCallMediaModeChangeEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnCallOwnerChangeEvent
{
    public int callHandle;
    public IetLineEvents_OnCallOwnerChangeEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Holds four ints copied from OnCallState in parameter order. Because all four share the int type,
/// swapping arguments at a construction site would mislabel them without any compile error.
/// </summary>
public class IetLineEvents_OnCallStateEvent
{
    public int callHandle;
    public int state;
    public int stateMode;
    public int privilege;
    public IetLineEvents_OnCallStateEvent(int callHandle, int state, int stateMode, int privilege)
    {
        this.callHandle = callHandle;
        this.state = state;
        this.stateMode = stateMode;
        this.privilege = privilege;
    }
}

public class IetLineEvents_OnConferencedEvent
{
    public int callHandle;
    public IetLineEvents_OnConferencedEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnConnectedEvent
{
    public int callHandle;
    public IetLineEvents_OnConnectedEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnConnectedIDEvent
{
    public int callHandle;
    public IetLineEvents_OnConnectedIDEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Device-specific payloads keep the device handle and three parameters as raw ints. The
/// DevSpecific and DevSpecificFeature classes have the same shape but are separate types.
/// </summary>
public class IetLineEvents_OnDevSpecificEvent
{
    public int hDevice;
    public int lParam1;
    public int lParam2;
    public int lParam3;
    public IetLineEvents_OnDevSpecificEvent(int hDevice, int lParam1, int lParam2, int lParam3)
    {
        this.hDevice = hDevice;
        this.lParam1 = lParam1;
        this.lParam2 = lParam2;
        this.lParam3 = lParam3;
    }
}

public class IetLineEvents_OnDevSpecificFeatureEvent
{
    public int hDevice;
    public int lParam1;
    public int lParam2;
    public int lParam3;
    public IetLineEvents_OnDevSpecificFeatureEvent(int hDevice, int lParam1, int lParam2, int lParam3)
    {
        this.hDevice = hDevice;
        this.lParam1 = lParam1;
        this.lParam2 = lParam2;
        this.lParam3 = lParam3;
    }
}

public class IetLineEvents_OnDialingEvent
{
    public int callHandle;
    public IetLineEvents_OnDialingEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnDialtoneEvent
{
    public int callHandle;
    public IetLineEvents_OnDialtoneEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// The digit arrives as a short rather than a char, matching the sink signature. No conversion is
/// done here, so handlers interpret the value themselves.
/// </summary>
public class IetLineEvents_OnDigitReceivedEvent
{
    public int callHandle;
    public short digit;
    public int tag;
    public IetLineEvents_OnDigitReceivedEvent(int callHandle, short digit, int tag)
    {
        this.callHandle = callHandle;
        this.digit = digit;
        this.tag = tag;
    }
}

/// <summary>
/// Gathered digits arrive as one string together with a termination value and a tag. The string is
/// stored by reference as received, so it may be null or empty.
/// </summary>
public class IetLineEvents_OnDigitsGatheredEvent
{
    public int callHandle;
    public string digits;
    public int termination;
    public int tag;
    public IetLineEvents_OnDigitsGatheredEvent(int callHandle, string digits, int termination, int tag)
    {
        this.callHandle = callHandle;
        this.digits = digits;
        this.termination = termination;
        this.tag = tag;
    }
}

public class IetLineEvents_OnDigitsSentEvent
{
    public int callHandle;
    public IetLineEvents_OnDigitsSentEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnDisconnectedEvent
{
    public int callHandle;
    public IetLineEvents_OnDisconnectedEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnHoldEvent
{
    public int callHandle;
    public IetLineEvents_OnHoldEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnHoldPendingConferenceEvent
{
    public int callHandle;
    public IetLineEvents_OnHoldPendingConferenceEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnHoldPendingTransferEvent
{
    public int callHandle;
    public IetLineEvents_OnHoldPendingTransferEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Only the first field has a descriptive name; the other two keep positional names. All three come
/// straight from OnLineState.
/// </summary>
public class IetLineEvents_OnLineStateEvent
{
    public int state;
    public int param2;
    public int param3;
    public IetLineEvents_OnLineStateEvent(int state, int param2, int param3)
    {
        this.state = state;
        this.param2 = param2;
        this.param3 = param3;
    }
}

public class IetLineEvents_OnProceedingEvent
{
    public int callHandle;
    public IetLineEvents_OnProceedingEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnToneSentEvent
{
    public int callHandle;
    public IetLineEvents_OnToneSentEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnIdleEvent
{
    public int callHandle;
    public IetLineEvents_OnIdleEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnOfferingEvent
{
    public int callHandle;
    public IetLineEvents_OnOfferingEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnRedirectingIDEvent
{
    public int callHandle;
    public IetLineEvents_OnRedirectingIDEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnRedirectionIDEvent
{
    public int callHandle;
    public IetLineEvents_OnRedirectionIDEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Unlike most payloads here, it carries no call handle, only the ring count and ring mode.
/// </summary>
public class IetLineEvents_OnRingEvent
{
    public int count;
    public int ringMode;
    public IetLineEvents_OnRingEvent(int count, int ringMode)
    {
        this.count = count;
        this.ringMode = ringMode;
    }
}

public class IetLineEvents_OnRingBackEvent
{
    public int callHandle;
    public IetLineEvents_OnRingBackEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnSilenceEvent
{
    public int callHandle;
    public IetLineEvents_OnSilenceEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

public class IetLineEvents_OnSpecialInfoEvent
{
    public int callHandle;
    public IetLineEvents_OnSpecialInfoEvent(int callHandle)
    {
        this.callHandle = callHandle;
    }
}

/// <summary>
/// Holds five ints from OnTAPIMessage: the call handle first, then the message value and its three
/// parameters.
/// </summary>
public class IetLineEvents_OnTAPIMessageEvent
{
    public int callHandle;
    public int message;
    public int param1;
    public int param2;
    public int param3;
    public IetLineEvents_OnTAPIMessageEvent(int callHandle, int message, int param1, int param2, int param3)
    {
        this.callHandle = callHandle;
        this.message = message;
        this.param1 = param1;
        this.param2 = param2;
        this.param3 = param3;
    }
}

public class IetLineEvents_OnTAPIReplyEvent
{
    public int param1;
    public int param2;
    public int param3;
    public IetLineEvents_OnTAPIReplyEvent(int param1, int param2, int param3)
    {
        this.param1 = param1;
        this.param2 = param2;
        this.param3 = param3;
    }
}

/// <summary>
/// A single string field holding one log line passed to OnLog.
/// </summary>
public class IetLineEvents_OnLogEvent
{
    public string line;
    public IetLineEvents_OnLogEvent(string line)
    {
        this.line = line;
    }
}

/// <summary>
/// With ClassInterfaceType.None, COM interop generates no class interface, so COM reaches instances
/// only through the implemented cyraTia.IetLineEvents interface.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public class AxetLineEventMulticaster : cyraTia.IetLineEvents
{
    /// <summary>
    /// The control whose Raise methods receive every notification. It is set once in the
    /// constructor and is also used as the sender for every forwarded event.
    /// </summary>
    private AxetLine parent;

    /// <summary>
    /// Binds the sink to its owning control. A null parent would make every callback throw
    /// NullReferenceException on its first forward.
    /// </summary>
    public AxetLineEventMulticaster(AxetLine parent)
    {
        this.parent = parent;
    }

    /// <summary>
    /// Each callback follows the same two steps: wrap the arguments in a new payload object, then
    /// call the parent's matching Raise method with the parent as sender. The methods are virtual,
    /// so a subclass can intercept or change a notification before it is forwarded.
    /// </summary>
    public virtual void OnAddressForward(int address)
    {
        IetLineEvents_OnAddressForwardEvent evnt = new IetLineEvents_OnAddressForwardEvent(address);
        parent.RaiseOnOnAddressForward(parent, evnt);
    }

    public virtual void OnAddressState(int address, int state)
    {
        IetLineEvents_OnAddressStateEvent evnt = new IetLineEvents_OnAddressStateEvent(address, state);
        parent.RaiseOnOnAddressState(parent, evnt);
    }

    public virtual void OnBusy(int callHandle)
    {
        IetLineEvents_OnBusyEvent evnt = new IetLineEvents_OnBusyEvent(callHandle);
        parent.RaiseOnOnBusy(parent, evnt);
    }

    public virtual void OnCallBegin(int callHandle)
    {
        IetLineEvents_OnCallBeginEvent evnt = new IetLineEvents_OnCallBeginEvent(callHandle);
        parent.RaiseOnOnCallBegin(parent, evnt);
    }

    public virtual void OnCalledID(int callHandle)
    {
        IetLineEvents_OnCalledIDEvent evnt = new IetLineEvents_OnCalledIDEvent(callHandle);
        parent.RaiseOnOnCalledID(parent, evnt);
    }

    public virtual void OnCallEnd(int callHandle)
    {
        IetLineEvents_OnCallEndEvent evnt = new IetLineEvents_OnCallEndEvent(callHandle);
        parent.RaiseOnOnCallEnd(parent, evnt);
    }

    public virtual void OnCallerID(int callHandle)
    {
        IetLineEvents_OnCallerIDEvent evnt = new IetLineEvents_OnCallerIDEvent(callHandle);
        parent.RaiseOnOnCallerID(parent, evnt);
    }

    public virtual void OnCallInfo(int callHandle, int callInfoState)
    {
        IetLineEvents_OnCallInfoEvent evnt = new IetLineEvents_OnCallInfoEvent(callHandle, callInfoState);
        parent.RaiseOnOnCallInfo(parent, evnt);
    }

    public virtual void OnCallMediaModeChange(int callHandle)
    {
        IetLineEvents_OnCallMediaModeChangeEvent evnt = new IetLineEvents_OnCallMediaModeChangeEvent(callHandle);
        parent.RaiseOnOnCallMediaModeChange(parent, evnt);
    }

    public virtual void OnCallOwnerChange(int callHandle)
    {
        IetLineEvents_OnCallOwnerChangeEvent evnt = new IetLineEvents_OnCallOwnerChangeEvent(callHandle);
        parent.RaiseOnOnCallOwnerChange(parent, evnt);
    }

    public virtual void OnCallState(int callHandle, int state, int stateMode, int privilege)
    {
        IetLineEvents_OnCallStateEvent evnt = new IetLineEvents_OnCallStateEvent(callHandle, state, stateMode, privilege);
        parent.RaiseOnOnCallState(parent, evnt);
    }

    public virtual void OnConferenced(int callHandle)
    {
        IetLineEvents_OnConferencedEvent evnt = new IetLineEvents_OnConferencedEvent(callHandle);
        parent.RaiseOnOnConferenced(parent, evnt);
    }

    public virtual void OnConnected(int callHandle)
    {
        IetLineEvents_OnConnectedEvent evnt = new IetLineEvents_OnConnectedEvent(callHandle);
        parent.RaiseOnOnConnected(parent, evnt);
    }

    public virtual void OnConnectedID(int callHandle)
    {
        IetLineEvents_OnConnectedIDEvent evnt = new IetLineEvents_OnConnectedIDEvent(callHandle);
        parent.RaiseOnOnConnectedID(parent, evnt);
    }

    public virtual void OnDevSpecific(int hDevice, int lParam1, int lParam2, int lParam3)
    {
        IetLineEvents_OnDevSpecificEvent evnt = new IetLineEvents_OnDevSpecificEvent(hDevice, lParam1, lParam2, lParam3);
        parent.RaiseOnOnDevSpecific(parent, evnt);
    }

    public virtual void OnDevSpecificFeature(int hDevice, int lParam1, int lParam2, int lParam3)
    {
        IetLineEvents_OnDevSpecificFeatureEvent evnt = new IetLineEvents_OnDevSpecificFeatureEvent(hDevice, lParam1, lParam2, lParam3);
        parent.RaiseOnOnDevSpecificFeature(parent, evnt);
    }

    public virtual void OnDialing(int callHandle)
    {
        IetLineEvents_OnDialingEvent evnt = new IetLineEvents_OnDialingEvent(callHandle);
        parent.RaiseOnOnDialing(parent, evnt);
    }

    public virtual void OnDialtone(int callHandle)
    {
        IetLineEvents_OnDialtoneEvent evnt = new IetLineEvents_OnDialtoneEvent(callHandle);
        parent.RaiseOnOnDialtone(parent, evnt);
    }

    public virtual void OnDigitReceived(int callHandle, short digit, int tag)
    {
        IetLineEvents_OnDigitReceivedEvent evnt = new IetLineEvents_OnDigitReceivedEvent(callHandle, digit, tag);
        parent.RaiseOnOnDigitReceived(parent, evnt);
    }

    public virtual void OnDigitsGathered(int callHandle, string digits, int termination, int tag)
    {
        IetLineEvents_OnDigitsGatheredEvent evnt = new IetLineEvents_OnDigitsGatheredEvent(callHandle, digits, termination, tag);
        parent.RaiseOnOnDigitsGathered(parent, evnt);
    }

    public virtual void OnDigitsSent(int callHandle)
    {
        IetLineEvents_OnDigitsSentEvent evnt = new IetLineEvents_OnDigitsSentEvent(callHandle);
        parent.RaiseOnOnDigitsSent(parent, evnt);
    }

    public virtual void OnDisconnected(int callHandle)
    {
        IetLineEvents_OnDisconnectedEvent evnt = new IetLineEvents_OnDisconnectedEvent(callHandle);
        parent.RaiseOnOnDisconnected(parent, evnt);
    }

    /// <summary>
    /// Error, message-off and message-on have no arguments, so each call creates a new, empty
    /// EventArgs.
    /// </summary>
    public virtual void OnError()
    {
        EventArgs evnt = new EventArgs();
        parent.RaiseOnOnError(parent, evnt);
    }

    public virtual void OnHold(int callHandle)
    {
        IetLineEvents_OnHoldEvent evnt = new IetLineEvents_OnHoldEvent(callHandle);
        parent.RaiseOnOnHold(parent, evnt);
    }

    public virtual void OnHoldPendingConference(int callHandle)
    {
        IetLineEvents_OnHoldPendingConferenceEvent evnt = new IetLineEvents_OnHoldPendingConferenceEvent(callHandle);
        parent.RaiseOnOnHoldPendingConference(parent, evnt);
    }

    public virtual void OnHoldPendingTransfer(int callHandle)
    {
        IetLineEvents_OnHoldPendingTransferEvent evnt = new IetLineEvents_OnHoldPendingTransferEvent(callHandle);
        parent.RaiseOnOnHoldPendingTransfer(parent, evnt);
    }

    /// <summary>
    /// A new payload is allocated for each notification, so a handler that keeps a reference is not
    /// affected by later line-state callbacks.
    /// </summary>
    public virtual void OnLineState(int state, int param2, int param3)
    {
        IetLineEvents_OnLineStateEvent evnt = new IetLineEvents_OnLineStateEvent(state, param2, param3);
        parent.RaiseOnOnLineState(parent, evnt);
    }

    public virtual void OnProceeding(int callHandle)
    {
        IetLineEvents_OnProceedingEvent evnt = new IetLineEvents_OnProceedingEvent(callHandle);
        parent.RaiseOnOnProceeding(parent, evnt);
    }

    public virtual void OnToneSent(int callHandle)
    {
        IetLineEvents_OnToneSentEvent evnt = new IetLineEvents_OnToneSentEvent(callHandle);
        parent.RaiseOnOnToneSent(parent, evnt);
    }

    public virtual void OnIdle(int callHandle)
    {
        IetLineEvents_OnIdleEvent evnt = new IetLineEvents_OnIdleEvent(callHandle);
        parent.RaiseOnOnIdle(parent, evnt);
    }

    public virtual void OnMessageOff()
    {
        EventArgs evnt = new EventArgs();
        parent.RaiseOnOnMessageOff(parent, evnt);
    }

    public virtual void OnMessageOn()
    {
        EventArgs evnt = new EventArgs();
        parent.RaiseOnOnMessageOn(parent, evnt);
    }

    public virtual void OnOffering(int callHandle)
    {
        IetLineEvents_OnOfferingEvent evnt = new IetLineEvents_OnOfferingEvent(callHandle);
        parent.RaiseOnOnOffering(parent, evnt);
    }

    public virtual void OnRedirectingID(int callHandle)
    {
        IetLineEvents_OnRedirectingIDEvent evnt = new IetLineEvents_OnRedirectingIDEvent(callHandle);
        parent.RaiseOnOnRedirectingID(parent, evnt);
    }

    public virtual void OnRedirectionID(int callHandle)
    {
        IetLineEvents_OnRedirectionIDEvent evnt = new IetLineEvents_OnRedirectionIDEvent(callHandle);
        parent.RaiseOnOnRedirectionID(parent, evnt);
    }

    /// <summary>
    /// Forwards the ring count and mode in that order. The count is not accumulated here; each
    /// callback passes on the value it received.
    /// </summary>
    public virtual void OnRing(int count, int ringMode)
    {
        IetLineEvents_OnRingEvent evnt = new IetLineEvents_OnRingEvent(count, ringMode);
        parent.RaiseOnOnRing(parent, evnt);
    }

    public virtual void OnRingBack(int callHandle)
    {
        IetLineEvents_OnRingBackEvent evnt = new IetLineEvents_OnRingBackEvent(callHandle);
        parent.RaiseOnOnRingBack(parent, evnt);
    }

    public virtual void OnSilence(int callHandle)
    {
        IetLineEvents_OnSilenceEvent evnt = new IetLineEvents_OnSilenceEvent(callHandle);
        parent.RaiseOnOnSilence(parent, evnt);
    }

    public virtual void OnSpecialInfo(int callHandle)
    {
        IetLineEvents_OnSpecialInfoEvent evnt = new IetLineEvents_OnSpecialInfoEvent(callHandle);
        parent.RaiseOnOnSpecialInfo(parent, evnt);
    }

    /// <summary>
    /// All five arguments are passed to the payload constructor in the same order they arrive.
    /// </summary>
    public virtual void OnTAPIMessage(int callHandle, int message, int param1, int param2, int param3)
    {
        IetLineEvents_OnTAPIMessageEvent evnt = new IetLineEvents_OnTAPIMessageEvent(callHandle, message, param1, param2, param3);
        parent.RaiseOnOnTAPIMessage(parent, evnt);
    }

    public virtual void OnTAPIReply(int param1, int param2, int param3)
    {
        IetLineEvents_OnTAPIReplyEvent evnt = new IetLineEvents_OnTAPIReplyEvent(param1, param2, param3);
        parent.RaiseOnOnTAPIReply(parent, evnt);
    }

    /// <summary>
    /// The log text is wrapped without copying or trimming, so handlers receive the same string
    /// object the sink was given.
    /// </summary>
    public virtual void OnLog(string line)
    {
        IetLineEvents_OnLogEvent evnt = new IetLineEvents_OnLogEvent(line);
        parent.RaiseOnOnLog(parent, evnt);
    }

}
}
