using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace cyraTia
{
    internal sealed partial class IetPhoneEvents_EventProvider : IDisposable
    {
        /// <summary>
        /// Opens the connection point lazily, on the first subscription and again after the last
        /// unsubscription has released it. Every add_ method calls this under the lock whenever
        /// m_ConnectionPoint is null, and this also replaces m_aEventSinkHelpers with a new empty
        /// list.
        /// </summary>
        private void Init()
        {
            // This GUID names the outgoing event interface the sink helpers implement.
            // FindConnectionPoint looks up the point for exactly that interface on the container.
            Guid riid = new Guid("d8b4646f-484e-4398-9fb4-8abe7ce1bfee");
            // If the container has no point for this interface the call throws. m_ConnectionPoint
            // then stays null, so the next add_ runs Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out var ppCP);
            m_ConnectionPoint = ppCP;
            // A new list each time the connection is reopened; every helper from the earlier
            // connection was removed before that connection was released.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes handler to OnDevSpecific. Each call makes its own sink helper and its own
        /// Advise connection. Adding the same handler twice gives two connections, and it runs
        /// twice per event until both are removed.
        /// </summary>
        public void add_OnDevSpecific(IetPhoneEvents_OnDevSpecificEventHandler handler)
        {
            // One lock on this instance serializes every add_ and remove_ of every event kind,
            // because they all share one connection point and one helper list.
            Monitor.Enter(this);
            try
            {
                // Null means either no subscription has been made yet, or the last one was removed
                // and the connection point released.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                // Advise hands the helper to the phone object as an event sink. If it throws, the
                // helper is never added to the list, so the list holds only advised helpers.
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                // Unadvise takes only this cookie, so it is kept on the helper that remove_ later
                // finds by its delegate.
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                // Only this one delegate field is set. The other event fields on this helper stay
                // null, which is how each remove_ tells which helpers belong to its event.
                ietPhoneEvents_SinkHelper.m_OnDevSpecificDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one OnDevSpecific subscription: the first helper in list order whose
        /// OnDevSpecific delegate equals handler. An unknown or null handler leaves everything
        /// unchanged.
        /// </summary>
        public void remove_OnDevSpecific(IetPhoneEvents_OnDevSpecificEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null before any add_ and after the last helper was removed; in both cases there
                // is nothing to unadvise.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                // count is read before any RemoveAt, and the loop exits right after a removal, so
                // num never indexes past the shrinking list.
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    // Delegate Equals matches the same target and method, so a delegate newly
                    // built over the same object and method still finds the helper. Helpers made
                    // for other events have null here and are skipped.
                    if (ietPhoneEvents_SinkHelper.m_OnDevSpecificDelegate != null && ietPhoneEvents_SinkHelper.m_OnDevSpecificDelegate.Equals(handler))
                    {
                        // Example: helpers A, B, C with B matching. num 0 misses, num 1 hits, and
                        // B is removed and unadvised. count was 3, so the connection stays open
                        // for A and C.
                        m_aEventSinkHelpers.RemoveAt(num);
                        // The helper leaves the list before Unadvise runs, so it is out of the
                        // list even if Unadvise throws.
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        // count is the size before removal, so count <= 1 means the list has just
                        // become empty.
                        if (count <= 1)
                        {
                            // Releases the wrapper for the connection point once no sink is
                            // advised. Setting it to null makes the next add_ call Init to look it
                            // up again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // With the list null, later remove_ calls return at the first check
                            // until an add_ recreates it.
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        // No match here; once num reaches count the handler was not subscribed to
                        // this event.
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnDigitDown with its own connection and cookie, in the same way as
        /// add_OnDevSpecific.
        /// </summary>
        public void add_OnDigitDown(IetPhoneEvents_OnDigitDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnDigitDownDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnDigitDown subscription equal to handler. It follows the same search
        /// and release-on-last rule as remove_OnDevSpecific.
        /// </summary>
        public void remove_OnDigitDown(IetPhoneEvents_OnDigitDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    // Helpers advised for any other event have a null OnDigitDown field and never
                    // match.
                    if (ietPhoneEvents_SinkHelper.m_OnDigitDownDelegate != null && ietPhoneEvents_SinkHelper.m_OnDigitDownDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnDigitUp with its own connection and cookie.
        /// </summary>
        public void add_OnDigitUp(IetPhoneEvents_OnDigitUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnDigitUpDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnDigitUp subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnDigitUp(IetPhoneEvents_OnDigitUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnDigitUpDelegate != null && ietPhoneEvents_SinkHelper.m_OnDigitUpDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        // The count covers helpers of every event kind. Removing the last
                        // OnDigitUp handler keeps the connection open while any other event still
                        // has a subscriber.
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnError with its own connection and cookie.
        /// </summary>
        public void add_OnError(IetPhoneEvents_OnErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnErrorDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnError subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnError(IetPhoneEvents_OnErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnErrorDelegate != null && ietPhoneEvents_SinkHelper.m_OnErrorDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHandsetHookSwitch with its own connection and cookie.
        /// </summary>
        public void add_OnHandsetHookSwitch(IetPhoneEvents_OnHandsetHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHandsetHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHandsetHookSwitch subscription equal to handler; nothing happens if
        /// none matches.
        /// </summary>
        public void remove_OnHandsetHookSwitch(IetPhoneEvents_OnHandsetHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHandsetHookSwitchDelegate != null && ietPhoneEvents_SinkHelper.m_OnHandsetHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnSpeakerphoneHookSwitch with its own connection and cookie.
        /// </summary>
        public void add_OnSpeakerphoneHookSwitch(IetPhoneEvents_OnSpeakerphoneHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnSpeakerphoneHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnSpeakerphoneHookSwitch subscription equal to handler; nothing
        /// happens if none matches.
        /// </summary>
        public void remove_OnSpeakerphoneHookSwitch(IetPhoneEvents_OnSpeakerphoneHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnSpeakerphoneHookSwitchDelegate != null && ietPhoneEvents_SinkHelper.m_OnSpeakerphoneHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHeadsetHookSwitch with its own connection and cookie.
        /// </summary>
        public void add_OnHeadsetHookSwitch(IetPhoneEvents_OnHeadsetHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHeadsetHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHeadsetHookSwitch subscription equal to handler; nothing happens if
        /// none matches.
        /// </summary>
        public void remove_OnHeadsetHookSwitch(IetPhoneEvents_OnHeadsetHookSwitchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHeadsetHookSwitchDelegate != null && ietPhoneEvents_SinkHelper.m_OnHeadsetHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHandsetVolume with its own connection and cookie.
        /// </summary>
        public void add_OnHandsetVolume(IetPhoneEvents_OnHandsetVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHandsetVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHandsetVolume subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnHandsetVolume(IetPhoneEvents_OnHandsetVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHandsetVolumeDelegate != null && ietPhoneEvents_SinkHelper.m_OnHandsetVolumeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHandsetGain with its own connection and cookie.
        /// </summary>
        public void add_OnHandsetGain(IetPhoneEvents_OnHandsetGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHandsetGainDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHandsetGain subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnHandsetGain(IetPhoneEvents_OnHandsetGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHandsetGainDelegate != null && ietPhoneEvents_SinkHelper.m_OnHandsetGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnSpeakerphoneVolume with its own connection and cookie.
        /// </summary>
        public void add_OnSpeakerphoneVolume(IetPhoneEvents_OnSpeakerphoneVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnSpeakerphoneVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnSpeakerphoneVolume subscription equal to handler; nothing happens if
        /// none matches.
        /// </summary>
        public void remove_OnSpeakerphoneVolume(IetPhoneEvents_OnSpeakerphoneVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnSpeakerphoneVolumeDelegate != null && ietPhoneEvents_SinkHelper.m_OnSpeakerphoneVolumeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnSpeakerphoneGain with its own connection and cookie.
        /// </summary>
        public void add_OnSpeakerphoneGain(IetPhoneEvents_OnSpeakerphoneGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnSpeakerphoneGainDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnSpeakerphoneGain subscription equal to handler; nothing happens if
        /// none matches.
        /// </summary>
        public void remove_OnSpeakerphoneGain(IetPhoneEvents_OnSpeakerphoneGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnSpeakerphoneGainDelegate != null && ietPhoneEvents_SinkHelper.m_OnSpeakerphoneGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHeadsetVolume with its own connection and cookie.
        /// </summary>
        public void add_OnHeadsetVolume(IetPhoneEvents_OnHeadsetVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHeadsetVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHeadsetVolume subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnHeadsetVolume(IetPhoneEvents_OnHeadsetVolumeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHeadsetVolumeDelegate != null && ietPhoneEvents_SinkHelper.m_OnHeadsetVolumeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnHeadsetGain with its own connection and cookie.
        /// </summary>
        public void add_OnHeadsetGain(IetPhoneEvents_OnHeadsetGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnHeadsetGainDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnHeadsetGain subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnHeadsetGain(IetPhoneEvents_OnHeadsetGainEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnHeadsetGainDelegate != null && ietPhoneEvents_SinkHelper.m_OnHeadsetGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnPhoneState with its own connection and cookie.
        /// </summary>
        public void add_OnPhoneState(IetPhoneEvents_OnPhoneStateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnPhoneStateDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnPhoneState subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnPhoneState(IetPhoneEvents_OnPhoneStateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnPhoneStateDelegate != null && ietPhoneEvents_SinkHelper.m_OnPhoneStateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnTAPIMessage with its own connection and cookie.
        /// </summary>
        public void add_OnTAPIMessage(IetPhoneEvents_OnTAPIMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnTAPIMessageDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnTAPIMessage subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnTAPIMessage(IetPhoneEvents_OnTAPIMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnTAPIMessageDelegate != null && ietPhoneEvents_SinkHelper.m_OnTAPIMessageDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnTAPIReply with its own connection and cookie.
        /// </summary>
        public void add_OnTAPIReply(IetPhoneEvents_OnTAPIReplyEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnTAPIReplyDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnTAPIReply subscription equal to handler; nothing happens if none
        /// matches.
        /// </summary>
        public void remove_OnTAPIReply(IetPhoneEvents_OnTAPIReplyEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnTAPIReplyDelegate != null && ietPhoneEvents_SinkHelper.m_OnTAPIReplyDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes handler to OnLog with its own connection and cookie.
        /// </summary>
        public void add_OnLog(IetPhoneEvents_OnLogEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper ietPhoneEvents_SinkHelper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(ietPhoneEvents_SinkHelper, out var pdwCookie);
                ietPhoneEvents_SinkHelper.m_dwCookie = pdwCookie;
                ietPhoneEvents_SinkHelper.m_OnLogDelegate = handler;
                m_aEventSinkHelpers.Add(ietPhoneEvents_SinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first OnLog subscription equal to handler; nothing happens if none matches.
        /// </summary>
        public void remove_OnLog(IetPhoneEvents_OnLogEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                var count = m_aEventSinkHelpers.Count;
                var num = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var ietPhoneEvents_SinkHelper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[num];
                    if (ietPhoneEvents_SinkHelper.m_OnLogDelegate != null && ietPhoneEvents_SinkHelper.m_OnLogDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(num);
                        m_ConnectionPoint.Unadvise(ietPhoneEvents_SinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        num++;
                        if (num >= count)
                        {
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only stores the container; no connection point is looked up until the first add_. The
        /// cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public IetPhoneEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Runs the class's Finalize cleanup directly rather than waiting for the garbage
            // collector.
            Finalize();
            // Keeps the runtime from calling the finalizer again for this instance after Dispose
            // has already run it.
            GC.SuppressFinalize(this);
        }
    }
}
