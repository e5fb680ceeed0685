/*
 * Bridges COM connection-point events to .NET delegates for one event source object, which the
 * constructor receives as an IConnectionPointContainer. Each add_ method takes the instance lock
 * and, on first use, finds the connection point through Init. It then creates a fresh sink helper
 * holding the handler in that event's field, advises the helper with the source, records the
 * returned cookie and appends the helper to a list shared by every event. Each remove_ method
 * finds the first helper whose field for its event equals the handler and unadvises it by cookie.
 * When the last helper of any event is gone, it releases the connection point and nulls the shared
 * state, so a later add starts over.
 */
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
        /// Looks up the connection point for one outgoing interface, named by the GUID literal, on
        /// the container given to the constructor, and starts an empty helper list. The add_
        /// methods call it only under the instance lock and only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            Guid riid = new Guid("d8b4646f-484e-4398-9fb4-8abe7ce1bfee");
            // If the lookup throws, m_ConnectionPoint is not assigned and the list is not created,
            // so both stay as they were. The calling add_ method then leaves through its finally
            // without advising anything.
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out var connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // In this file m_ConnectionPoint is set to null only together with the list, after the
            // last helper has been removed and unadvised. Replacing the list here therefore drops
            // no advised helper.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes a handler by giving it its own sink. Every call advises a new helper, even
        /// for a handler already added. Adding the same delegate twice yields two helpers and two
        /// cookies, and it takes two remove calls to undo.
        /// </summary>
        public void add_OnDevSpecific(IetPhoneEvents_OnDevSpecificEventHandler handler)
        {
            // Locking on this serializes every add_ and remove_ method of the instance, so Init
            // cannot run twice and no concurrent call changes the list or the connection point.
            // The finally releases the lock even when Init or Advise throws.
            Monitor.Enter(this);
            try
            {
                // A null connection point means nothing has been subscribed yet or the last helper
                // was removed. Init then rebuilds both the connection point and the list.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                // Advise hands the helper to the source and returns the cookie that Unadvise needs
                // later. If Advise throws, the helper is never stored and the handler is not
                // subscribed.
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                // Only this event's field is set on the helper. The remove_ methods for other
                // events pass over it because they require their own field to be non-null.
                helper.m_OnDevSpecificDelegate = handler;
                // The list keeps the helper and its cookie reachable for the matching remove_
                // call.
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes the first helper, in add order, whose OnDevSpecific field equals the
        /// handler. Delegate equality compares target and method, so a new delegate built from the
        /// same instance method still matches. A handler that was never added changes nothing.
        /// </summary>
        public void remove_OnDevSpecific(IetPhoneEvents_OnDevSpecificEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // The list is null before Init has run and after the last helper is removed, so a
                // remove in either state does nothing.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                // count is read before any RemoveAt, and the loop exits right after a removal, so
                // index never runs past the shrinking list.
                var count = m_aEventSinkHelpers.Count;
                var index = 0;
                // The list can be empty but non-null when Init succeeded and Advise then threw. In
                // that case the method returns here and the connection point stays held.
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnDevSpecificDelegate != null && helper.m_OnDevSpecificDelegate.Equals(handler))
                    {
                        // Example: helpers A, B, C with B matching. index 0 misses, index 1 hits,
                        // and B is removed and unadvised. count was 3, so the connection stays open
                        // for A and C.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // RemoveAt runs before Unadvise. If Unadvise throws, the helper is already
                        // out of the list, and the finally still releases the lock.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // The list is shared by all events, so count <= 1 means this helper was
                        // the only one left of any kind. Example: one OnDigitUp helper plus this
                        // one gives count 2, so the connection point stays open.
                        if (count <= 1)
                        {
                            // ReleaseComObject drops the runtime wrapper's reference to the
                            // connection point. The field is nulled right after, so the released
                            // wrapper is never used again and the next add_ call runs Init for a
                            // fresh one.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only one helper is removed per call, even when the same handler was
                        // added more than once.
                        break;
                    }
                    else
                    {
                        // No match here; once index reaches count the handler was not subscribed to
                        // this event.
                        index++;
                        if (index >= count)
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
        /// Uses the same subscribe steps but stores the handler in the digit-down field. Helpers
        /// for all events share one connection point and one list, so whichever add_ runs first
        /// performs the Init.
        /// </summary>
        public void add_OnDigitDown(IetPhoneEvents_OnDigitDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    // Example: after one add_OnDevSpecific call, m_ConnectionPoint is already set,
                    // so this call skips Init and advises a second helper on the same connection
                    // point.
                    Init();
                }
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                // The cookie from Advise is the only handle Unadvise accepts, so it is stored on
                // the helper before the helper joins the list.
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnDigitDownDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Finds the first helper whose digit-down field equals the handler and unadvises it. A
        /// helper made by another event's add_ method has null here and is passed over.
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
                // Example: the list holds a dev-specific helper and then a digit-down helper
                // matching the handler, so count is 2. Index 0 is skipped because its digit-down
                // field is null. Index 1 matches and is removed, and because count was 2 the
                // connection point is kept.
                var count = m_aEventSinkHelpers.Count;
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnDigitDownDelegate != null && helper.m_OnDigitDownDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Nulling the list as well as the connection point keeps both null
                            // checks in step: remove_ methods return early and add_ methods call
                            // Init.
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a digit-up handler. The lock is held across Init and Advise, so other add_
        /// and remove_ calls on this instance wait while those COM calls run.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnDigitUpDelegate = handler;
                // Each Add grows the shared count by one. The remove_ methods read that count to
                // decide whether to tear down the connection.
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a digit-up handler the same way the other remove_ methods do, comparing
        /// only the digit-up field of each helper.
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
                // Example: with three helpers and no match, index goes 0, 1, 2 and then 3. That
                // equals count, so the loop ends having changed nothing.
                var count = m_aEventSinkHelpers.Count;
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnDigitUpDelegate != null && helper.m_OnDigitUpDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // The cookie passed here is the one Advise returned for this same helper
                        // in add_OnDigitUp.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes an error handler on the shared connection point. Init creates that connection
        /// point if this is the first subscription since construction or since the last full
        /// removal.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                // Because every handler gets its own Advise, the source is given one sink per
                // subscribed delegate across all events.
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnErrorDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one error-handler subscription. The connection point is touched only after a
        /// match, so a null list or a miss never calls into the COM object.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnErrorDelegate != null && helper.m_OnErrorDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            // Example: the error helper is the only entry, so count is 1. After
                            // RemoveAt and Unadvise, the connection point is released and both
                            // fields become null.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a handset hook-switch handler. If Init throws, nothing is added and the
        /// exception reaches the caller after the lock is released.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHandsetHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the earliest-added helper whose hook-switch field equals the handler. If the
        /// same delegate was added twice, the later helper stays subscribed until a second call.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // The null check before Equals passes over helpers made for other events,
                    // whose hook-switch field is unset.
                    if (helper.m_OnHandsetHookSwitchDelegate != null && helper.m_OnHandsetHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            // Release happens only when no helper of any event remains. Removing
                            // the last handset hook-switch handler does not close the connection
                            // while other events are still subscribed.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a speakerphone hook-switch handler with a helper of its own, advised on the
        /// shared connection point.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnSpeakerphoneHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one speakerphone hook-switch handler. It returns at once when the list is
        /// null or empty.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnSpeakerphoneHookSwitchDelegate != null && helper.m_OnSpeakerphoneHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise follows RemoveAt while the lock is held. No other add_ or
                        // remove_ call can observe the moment when the list no longer has the
                        // helper but the source still does.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a headset hook-switch handler. The list entry is added only after Advise has
        /// returned a cookie.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHeadsetHookSwitchDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one headset hook-switch handler, matched by delegate equality on that field
        /// alone.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnHeadsetHookSwitchDelegate != null && helper.m_OnHeadsetHookSwitchDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Setting the list to null makes the next remove_ call of any event
                            // return at once until an add_ runs Init again.
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a handset volume handler on the shared connection point, running Init first
        /// if the connection point is null.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHandsetVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose handset volume field equals the handler. Helpers of other
        /// events and non-matching handlers are left in place.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnHandsetVolumeDelegate != null && helper.m_OnHandsetVolumeDelegate.Equals(handler))
                    {
                        // Example: with two handset volume helpers at indices 0 and 1 and the
                        // handler matching index 1, index 0 is checked first and misses. Index 1
                        // is then removed, leaving one helper and an open connection.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a handset gain handler. Each call adds exactly one helper to the shared list.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHandsetGainDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one handset gain handler and tears down the connection only if it held the
        /// last helper.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnHandsetGainDelegate != null && helper.m_OnHandsetGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            // After this release the object can subscribe again, because the null
                            // connection point sends the next add_ call through Init.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a speakerphone volume handler, advising a new helper even if an equal handler
        /// is already subscribed.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnSpeakerphoneVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one speakerphone volume subscription. Its failure modes match the other remove_
        /// methods: a miss, or a null or empty list, changes nothing.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnSpeakerphoneVolumeDelegate != null && helper.m_OnSpeakerphoneVolumeDelegate.Equals(handler))
                    {
                        // The index points at the matching helper, so RemoveAt takes out exactly
                        // that entry and shifts later helpers down by one.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a speakerphone gain handler with its own helper and cookie.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnSpeakerphoneGainDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one speakerphone gain handler, scanning helpers in the order they were
        /// added.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnSpeakerphoneGainDelegate != null && helper.m_OnSpeakerphoneGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Each helper's cookie is unique to its own Advise call, so only this
                        // helper's subscription ends.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a headset volume handler. The lock is released in finally even if Advise
        /// fails.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHeadsetVolumeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first matching headset volume helper. The count taken before the loop bounds
        /// the scan.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnHeadsetVolumeDelegate != null && helper.m_OnHeadsetVolumeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Example: the list holds only this helper, so count is 1. The comparison
                        // count <= 1 passes and the connection point is released.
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a headset gain handler on the shared connection point.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnHeadsetGainDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one headset gain handler. A delegate of another event type never equals it,
        /// and helpers of other events have null here.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnHeadsetGainDelegate != null && helper.m_OnHeadsetGainDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a phone-state handler. The helper is stored only after the source has
        /// accepted it through Advise.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnPhoneStateDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first phone-state helper whose delegate equals the handler, and closes the
        /// connection if that helper was the last of any event.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnPhoneStateDelegate != null && helper.m_OnPhoneStateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            // Only the runtime wrapper for the connection point is released here;
                            // m_ConnectionPointContainer is kept, so Init can look up the
                            // connection point again later.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Subscribes a TAPI message handler, running Init first when the connection point is null.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnTAPIMessageDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one TAPI message handler. When no helper matches, neither the list nor the
        /// connection point changes.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnTAPIMessageDelegate != null && helper.m_OnTAPIMessageDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise uses the cookie saved on the helper, not its position, so later
                        // shifts in the list do not affect which subscription ends.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a TAPI reply handler with a fresh helper advised on the shared connection
        /// point.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnTAPIReplyDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one TAPI reply subscription, the earliest added whose field equals the handler.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnTAPIReplyDelegate != null && helper.m_OnTAPIReplyDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // count is the list size before RemoveAt. A value of 1 here means the list
                        // is now empty, which triggers the teardown.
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
                        index++;
                        if (index >= count)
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
        /// Subscribes a log handler. Like every add_ method, it calls Init if the connection point
        /// is null and then advises one new helper.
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
                IetPhoneEvents_SinkHelper helper = new IetPhoneEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out var cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnLogDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one log handler under the instance lock, following the same match, unadvise
        /// and last-helper teardown steps as the other remove_ methods.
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
                var index = 0;
                if (0 >= count)
                {
                    return;
                }
                while (true)
                {
                    var helper = (IetPhoneEvents_SinkHelper)m_aEventSinkHelpers[index];
                    if (helper.m_OnLogDelegate != null && helper.m_OnLogDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // After this step both shared fields are null, which is the same state
                            // in which the first add_ call finds the object.
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    else
                    {
                        index++;
                        if (index >= count)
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
        /// Stores the event source as a connection-point container. The cast throws
        /// InvalidCastException if the object does not implement IConnectionPointContainer. No
        /// connection point is looked up here; that waits for the first add_ call.
        /// </summary>
        public IetPhoneEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Calls Finalize directly, then GC.SuppressFinalize tells the runtime not to run the
            // finalizer for this object later, so that work runs only once.
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
