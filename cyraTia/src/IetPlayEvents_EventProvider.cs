/*
 * Connects .NET handlers to a COM object's play events through the COM connection point protocol.
 * The constructor only casts the event source to IConnectionPointContainer. The first add_ call
 * runs Init, which finds the connection point and creates the list of sink helpers. Each add_ call
 * creates its own IetPlayEvents_SinkHelper, advises it on the connection point, and stores the
 * returned cookie and one handler in it, so each handler gets a separate COM connection. Each
 * remove_ call unadvises one matching helper and releases the connection point once the last one
 * is gone, while Dispose unadvises all of them. Every one of these methods locks on the instance,
 * so calls on one provider run one at a time.
 */
using System;
namespace cyraTia
{
    using System.Runtime.InteropServices.ComTypes;
    internal sealed partial class IetPlayEvents_EventProvider : System.IDisposable
    {
        // Methods
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid iid;
            // The Guid(byte[]) constructor needs exactly 16 bytes. The resulting Guid is the
            // interface ID whose connection point is requested from the container.
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 0xe5;
            guidBytes[1] = 0x7e;
            guidBytes[2] = 0x2b;
            guidBytes[3] = 0x18;
            guidBytes[4] = 0xa6;
            guidBytes[5] = 0x58;
            guidBytes[6] = 0x4a;
            guidBytes[7] = 0x4b;
            guidBytes[8] = 130;
            guidBytes[9] = 0x90;
            guidBytes[10] = 0x99;
            guidBytes[11] = 0xd6;
            guidBytes[12] = 0xc3;
            guidBytes[13] = 0x30;
            guidBytes[14] = 0xff;
            guidBytes[15] = 220;
            iid = new Guid(guidBytes);
            // The ComTypes FindConnectionPoint returns void, so a failure HRESULT surfaces as an
            // exception. Init then stops before either field is assigned, and m_ConnectionPoint
            // stays null.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // Init runs only when m_ConnectionPoint is null: at the first subscription, and again
            // after the last remove_ or a Dispose. Each run starts a fresh, empty list.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// The lock makes the null check, Init, Advise and the list update atomic with respect to
        /// other add_, remove_ and Dispose calls on this provider.
        /// </summary>
        public void add_OnDone(IetPlayEvents_OnDoneEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            // A new helper is made for every call, even when the same handler is added twice. Each
            // one gets its own Advise and cookie, so a handler added twice runs twice per event.
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            // Advise attaches the helper to the COM source and returns the cookie that Unadvise
            // needs later. The delegate is stored only after this, so an event raised in between
            // finds a null field and the helper ignores it.
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnDoneDelegate = handler;
            // The helper joins the list only after Advise has returned. If Advise throws, the
            // helper is never stored.
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Removes at most one helper: the first whose OnDone delegate equals the handler, which
        /// means the same method on the same target. If no helper matches, or the list is null, the
        /// call returns without effect or error.
        /// </summary>
        public void remove_OnDone(IetPlayEvents_OnDoneEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                // The count is read before any removal, so it still includes the helper being
                // removed. For example, with one helper the count is 1, and the test 1 >= count
                // below sees that the list is now empty.
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    // Linear scan by index. The loop ends at the first match or once the index
                    // reaches the count.
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        // Helpers made for other events have a null OnDone field, so the null
                        // check skips them.
                        if ((helper.m_OnDoneDelegate != null) && helper.m_OnDoneDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise uses the cookie saved by add_OnDone to detach exactly this
                            // helper from the COM source.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // When the removed helper was the only one, the connection point is
                            // released and both fields are set to null. The next add_ call then
                            // runs Init again.
                            if ((1 >= count))
                            {
                                // ReleaseComObject lowers the reference count of the runtime
                                // callable wrapper around the connection point.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, but the handler is stored in the helper's OnError field.
        /// </summary>
        public void add_OnError(IetPlayEvents_OnErrorEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnErrorDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnErrorDelegate. Helpers made by other add_
        /// methods are skipped because that field is null in them.
        /// </summary>
        public void remove_OnError(IetPlayEvents_OnErrorEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnErrorDelegate != null) && helper.m_OnErrorDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, storing the handler in the OnLoaded field.
        /// </summary>
        public void add_OnLoaded(IetPlayEvents_OnLoadedEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnLoadedDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnLoadedDelegate. It removes only the first
        /// match.
        /// </summary>
        public void remove_OnLoaded(IetPlayEvents_OnLoadedEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnLoadedDelegate != null) && helper.m_OnLoadedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, storing the handler in the OnLoop field.
        /// </summary>
        public void add_OnLoop(IetPlayEvents_OnLoopEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnLoopDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnLoopDelegate. Removing the only remaining
        /// helper also releases the connection point.
        /// </summary>
        public void remove_OnLoop(IetPlayEvents_OnLoopEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnLoopDelegate != null) && helper.m_OnLoopDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, storing the handler in the OnTimer field.
        /// </summary>
        public void add_OnTimer(IetPlayEvents_OnTimerEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnTimerDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnTimerDelegate.
        /// </summary>
        public void remove_OnTimer(IetPlayEvents_OnTimerEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnTimerDelegate != null) && helper.m_OnTimerDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, storing the handler in the OnWarning field. That handler
        /// receives the ref flag the helper passes on.
        /// </summary>
        public void add_OnWarning(IetPlayEvents_OnWarningEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnWarningDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnWarningDelegate.
        /// </summary>
        public void remove_OnWarning(IetPlayEvents_OnWarningEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnWarningDelegate != null) && helper.m_OnWarningDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// Same steps as add_OnDone, storing the handler in the OnLog field.
        /// </summary>
        public void add_OnLog(IetPlayEvents_OnLogEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint == null))
            {
                this.Init();
            }
            cyraTia.IetPlayEvents_SinkHelper helper = new IetPlayEvents_SinkHelper();
            int cookie;
            this.m_ConnectionPoint.Advise(helper, out cookie);
            helper.m_dwCookie = cookie;
            helper.m_OnLogDelegate = handler;
            this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same scan as remove_OnDone, matching on m_OnLogDelegate. Like the other remove_ methods,
        /// it does nothing when no subscription exists.
        /// </summary>
        public void remove_OnLog(IetPlayEvents_OnLogEventHandler handler)
        {
            lock (this)
            {
            if ((this.m_aEventSinkHelpers != null))
            {
                int count;
                count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count))
                {
                    for (; ; )
                    {
                        cyraTia.IetPlayEvents_SinkHelper helper = (cyraTia.IetPlayEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                        if ((helper.m_OnLogDelegate != null) && helper.m_OnLogDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((1 >= count))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                        if ((index >= count))
                        {
                            break;
                        }
                    }
                }
            }
            }
        }

        /// <summary>
        /// The constructor only performs the cast and makes no connection point call. A source that
        /// does not implement IConnectionPointContainer fails here with InvalidCastException.
        /// </summary>
        public IetPlayEvents_EventProvider(object eventSource)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(eventSource));
        }
        /// <summary>
        /// Unadvises every remaining helper by its cookie, drops the list, then releases the
        /// connection point. With no subscriptions, only SuppressFinalize runs. A later add_ call
        /// finds m_ConnectionPoint null and runs Init, so the provider can be used again.
        /// </summary>
        public void Dispose()
        {
            lock (this)
            {
            if ((this.m_ConnectionPoint != null))
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // The loop only calls Unadvise and never changes the list, so the enumeration
                    // stays valid.
                    foreach (cyraTia.IetPlayEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    this.m_aEventSinkHelpers = null;
                }
                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                this.m_ConnectionPoint = null;
            }
            }
            // SuppressFinalize runs outside the lock, and it runs even when there was nothing to
            // release.
            System.GC.SuppressFinalize(this);
        }
    }
}
