/*
 * Hosts a COM ActiveX control, created from the class id below, as a Windows Forms control and
 * exposes its IAcWp interface as ordinary .NET methods. When AxHost calls AttachInterfaces, the
 * hosted object is cast to IAcWp and kept in the ocx field. Every public method first checks that
 * field and then forwards its arguments unchanged to the interface. Any call made before the
 * interface is attached, or after the cast failed, throws InvalidActiveXStateException instead of
 * reaching the control.
 */
namespace AxAcWpLib
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// AxHost reads this class id, and the constructor passes the same id string to the base class,
    /// so the two values name the same COM class.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{0ff3639a-8a82-11d2-b46f-fa00ad000000}")]
    [DesignTimeVisible(true)]
    public class AxAcWp : AxHost
    {
        /// <summary>
        /// Holds the attached interface of the hosted control. It is null until AttachInterfaces
        /// succeeds and stays null if the cast there fails.
        /// </summary>
        private AcWpLib.IAcWp ocx;
        public AxAcWp() : 
                base("0ff3639a-8a82-11d2-b46f-fa00ad000000")
        {
        }
        /// <summary>
        /// Each wrapper below follows this pattern: the null check throws an exception carrying the
        /// member name and the MethodInvoke kind, and otherwise the call is forwarded with no
        /// conversion of arguments or results.
        /// </summary>
        public virtual void Initialize(object pIWksFrame)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Initialize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Initialize(pIWksFrame);
        }
        public virtual void ProcessCommandLine(string bstrCommandLine)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ProcessCommandLine", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ProcessCommandLine(bstrCommandLine);
        }
        /// <summary>
        /// The message values are passed through as given, and plResult is filled only by the
        /// control's own call. If the guard throws, the out value is never assigned for the caller.
        /// </summary>
        public virtual void PreProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PreProcessFrameMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PreProcessFrameMessage(uMsg, wParam, lParam, out plResult);
        }
        /// <summary>
        /// Mirrors PreProcessFrameMessage with the same parameters, forwarding to the control's
        /// post-processing entry instead.
        /// </summary>
        public virtual void PostProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PostProcessFrameMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PostProcessFrameMessage(uMsg, wParam, lParam, out plResult);
        }
        /// <summary>
        /// The handle is passed by reference, so any change the control makes to it is visible to
        /// the caller after the call returns.
        /// </summary>
        public virtual void ShowWindowFirstTime(ref AcWpLib._RemotableHandle hWndFrame, int nCmdShow)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowWindowFirstTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowWindowFirstTime(ref hWndFrame, nCmdShow);
        }
        /// <summary>
        /// Takes the frame handle by reference in the same way as ShowWindowFirstTime.
        /// </summary>
        public virtual void CloseWindowFinalTime(ref AcWpLib._RemotableHandle hWndFrame)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseWindowFinalTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseWindowFinalTime(ref hWndFrame);
        }
        public virtual void QueryClose()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("QueryClose", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.QueryClose();
        }
        public virtual void InitNewDocument(string bstrTemplate)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitNewDocument", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitNewDocument(bstrTemplate);
        }
        public virtual void DisplayHelpTopic(string bstrTopic)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayHelpTopic", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayHelpTopic(bstrTopic);
        }
        public virtual void DisplayHelpTopicWithoutFocus(string bstrTopic)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayHelpTopicWithoutFocus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayHelpTopicWithoutFocus(bstrTopic);
        }
        /// <summary>
        /// Returns the control's result as a plain object, and the caller must cast it to the
        /// interface it expects.
        /// </summary>
        public virtual object GetQDManager()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetQDManager", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetQDManager();
        }
        public virtual object GetQDEdit()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetQDEdit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetQDEdit();
        }
        /// <summary>
        /// Returns the control's integer result unchanged, with no conversion to a window handle
        /// type.
        /// </summary>
        public virtual int GetWindow()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetWindow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetWindow();
        }
        public virtual int GetDWMeasurementUnit()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDWMeasurementUnit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDWMeasurementUnit();
        }
        /// <summary>
        /// Takes no arguments despite its name and returns whatever object the control produces.
        /// </summary>
        public virtual object SetWABVariant()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetWABVariant", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetWABVariant();
        }
        public virtual void MailMergeViewResults()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailMergeViewResults", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MailMergeViewResults();
        }
        public virtual void KillMailMergeness()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KillMailMergeness", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.KillMailMergeness();
        }
        /// <summary>
        /// AxHost calls this once the COM object exists. Any exception from GetOcx or from the cast
        /// is swallowed, so a control that lacks IAcWp leaves ocx null and the failure shows up
        /// later as InvalidActiveXStateException from the first wrapper call.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                // GetOcx returns the underlying COM object, and the explicit cast queries it for
                // the IAcWp interface.
                this.ocx = ((AcWpLib.IAcWp)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }
}
