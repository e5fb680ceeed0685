/*
 * Receives play event callbacks and passes each one to the single delegate stored for it, ignoring
 * the event when that delegate is null. IetPlayEvents_EventProvider creates one helper per
 * handler, sets one delegate field and the cookie from Advise, and later unadvises the helper
 * using that cookie.
 */
namespace cyraTia
{
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed partial class IetPlayEvents_SinkHelper
    {
        public void OnDone()
        {
            if ((this.m_OnDoneDelegate != null))
            {
                this.m_OnDoneDelegate();
            }
        }
        public void OnError()
        {
            if ((this.m_OnErrorDelegate != null))
            {
                this.m_OnErrorDelegate();
            }
        }
        public void OnLoaded()
        {
            if ((this.m_OnLoadedDelegate != null))
            {
                this.m_OnLoadedDelegate();
            }
        }
        public void OnLoop()
        {
            if ((this.m_OnLoopDelegate != null))
            {
                this.m_OnLoopDelegate();
            }
        }
        public void OnTimer()
        {
            if ((this.m_OnTimerDelegate != null))
            {
                this.m_OnTimerDelegate();
            }
        }
        /// <summary>
        /// The flag is passed by ref, so a value the handler assigns goes back to the caller. With
        /// no handler, the flag is left as it came.
        /// </summary>
        public void OnWarning(ref bool @continue)
        {
            if ((this.m_OnWarningDelegate != null))
            {
                this.m_OnWarningDelegate(ref @continue);
            }
        }
        public void OnLog(string message)
        {
            if ((this.m_OnLogDelegate != null))
            {
                this.m_OnLogDelegate(message);
            }
        }
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a helper, as the
        /// provider's add_ methods do. The cookie stays 0 until the provider stores the one
        /// returned by Advise.
        /// </summary>
        internal IetPlayEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnDoneDelegate = null;
            this.m_OnErrorDelegate = null;
            this.m_OnLoadedDelegate = null;
            this.m_OnLoopDelegate = null;
            this.m_OnTimerDelegate = null;
            this.m_OnWarningDelegate = null;
            this.m_OnLogDelegate = null;
        }
    }
}
