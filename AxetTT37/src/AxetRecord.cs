/*
 * Wraps the COM record control for Windows Forms hosting. AxHost creates the control from the
 * CLSID given to the constructor. AttachInterfaces then keeps the control's IetRecord interface in
 * ocx. CreateSink joins an AxetRecordEventMulticaster to the control's IetRecordEvents connection
 * point, so control events come back through the internal RaiseOn methods to handlers added on the
 * public events. Enabled is the only property that does not depend on ocx being set. DetachSink
 * breaks the event link again.
 */
namespace AxetTT37
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// The record control's wrapper, in the style of AxetPlay: each member throws
    /// InvalidActiveXStateException until the control is made, then forwards to it; its events come
    /// through AxetRecordEventMulticaster.
    /// </summary>
    [AxHost.ClsidAttribute("{431dfa11-6af6-41ae-903f-8e89274a0ca4}"), DefaultEvent("OnDone"), DesignTimeVisible(true)]
    public class AxetRecord : AxHost
    {
        /// <summary>
        /// The control's interface, null until AttachInterfaces succeeds; every forwarding member
        /// tests it first.
        /// </summary>
        private cyraTia.IetRecord ocx;
        /// <summary>
        /// Keeps the sink object referenced while the connection made from it is open.
        /// </summary>
        private AxetRecordEventMulticaster eventMulticaster;
        /// <summary>
        /// The connection made in CreateSink, which DetachSink uses to disconnect; it stays null if
        /// CreateSink failed.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Handler lists behind the public events; each is null until a handler is added, and null
        /// again after the last one is removed.
        /// </summary>
        private EventHandler OnOnDoneEvent;
        private EventHandler OnOnErrorEvent;
        private AxetTT37.IetRecordEvents_OnWarningEventHandler OnOnWarningEvent;
        private AxetTT37.IetRecordEvents_OnLogEventHandler OnOnLogEvent;

        /// <summary>
        /// Passes the same CLSID as the class attribute, which AxHost uses to create the control.
        /// </summary>
        public AxetRecord() : base("431dfa11-6af6-41ae-903f-8e89274a0ca4")
        {
        }

        /// <summary>
        /// Hidden from the property grid and from designer serialization, so it can only be set in
        /// code at run time after the control exists; the getter and setter then pass straight to
        /// the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool DeviceActive
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceActive;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceActive", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceActive = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int DeviceDelay
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceDelay", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceDelay;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DeviceDelay", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceDelay = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool DevicePause
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DevicePause", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DevicePause;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("DevicePause", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DevicePause = value;
            }
        }

        /// <summary>
        /// Read-only: there is no setter, so the text can only come from the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string ErrorText
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ErrorText", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ErrorText;
            }
        }

        /// <summary>
        /// No value is checked here; whatever is assigned, including null or an empty name, is
        /// handed to the control as given.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string SourceFileName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFileName", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceFileName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFileName", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceFileName = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual cyraTia.TxWAVFORMATS SourceFormatID
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatID", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceFormatID;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatID", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SourceFormatID = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual string SourceFormatName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("SourceFormatName", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SourceFormatName;
            }
        }

        /// <summary>
        /// The stock Enabled property (dispatch id -514): the host's, and the control's once it is made.
        /// </summary>
        [Browsable(true), DispId(-514), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            // Reads the control only when it exists and base.PropsValid() reports true; otherwise
            // it returns the host's own value, so this getter never throws.
            get
            {
                if ((this.ocx != null) && base.PropsValid())
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The host value is written first, so it is kept even when the control is not made
                // yet. For example, setting false while ocx is null stores false only in the base,
                // and the getter returns that value while ocx stays null.
                base.Enabled = value;
                if (this.ocx != null)
                {
                    this.ocx.Enabled = value;
                }
            }
        }

        /// <summary>
        /// OnDone is the class's DefaultEvent, the one a designer opens when the control is
        /// double-clicked.
        /// </summary>
        public event EventHandler OnDone
        {
            // Synchronized locks the instance, so concurrent add and remove calls cannot lose a
            // handler; Delegate.Remove of a handler that was never added leaves the list as it
            // was.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnDoneEvent = (EventHandler) Delegate.Combine(this.OnOnDoneEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnDoneEvent = (EventHandler) Delegate.Remove(this.OnOnDoneEvent, value); }
        }

        public event EventHandler OnError
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnErrorEvent = (EventHandler) Delegate.Combine(this.OnOnErrorEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnErrorEvent = (EventHandler) Delegate.Remove(this.OnOnErrorEvent, value); }
        }

        public event AxetTT37.IetRecordEvents_OnWarningEventHandler OnWarning
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnWarningEvent = (AxetTT37.IetRecordEvents_OnWarningEventHandler) Delegate.Combine(this.OnOnWarningEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnWarningEvent = (AxetTT37.IetRecordEvents_OnWarningEventHandler) Delegate.Remove(this.OnOnWarningEvent, value); }
        }

        public event AxetTT37.IetRecordEvents_OnLogEventHandler OnLog
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.OnOnLogEvent = (AxetTT37.IetRecordEvents_OnLogEventHandler) Delegate.Combine(this.OnOnLogEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.OnOnLogEvent = (AxetTT37.IetRecordEvents_OnLogEventHandler) Delegate.Remove(this.OnOnLogEvent, value); }
        }

        /// <summary>
        /// Needs ocx from AttachInterfaces, because the connection is made on it. Any exception is
        /// swallowed, so a failure here leaves the wrapper raising no events and cookie null.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxetRecordEventMulticaster(this);
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(cyraTia.IetRecordEvents));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never set the cookie, this throws NullReferenceException; the
                // catch absorbs it, so detaching never throws.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // A control that does not implement IetRecord makes the cast throw; the catch
                // leaves ocx null, so later property use throws InvalidActiveXStateException.
                this.ocx = (cyraTia.IetRecord) base.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called by the multicaster with the wrapper as sender; does nothing when no handler is
        /// attached.
        /// </summary>
        internal void RaiseOnOnDone(object sender, EventArgs e)
        {
            if (this.OnOnDoneEvent != null)
            {
                this.OnOnDoneEvent(sender, e);
            }
        }

        internal void RaiseOnOnError(object sender, EventArgs e)
        {
            if (this.OnOnErrorEvent != null)
            {
                this.OnOnErrorEvent(sender, e);
            }
        }

        /// <summary>
        /// Same null check as RaiseOnOnDone; the warning argument object is passed on exactly as
        /// given.
        /// </summary>
        internal void RaiseOnOnWarning(object sender, AxetTT37.IetRecordEvents_OnWarningEvent e)
        {
            if (this.OnOnWarningEvent != null)
            {
                this.OnOnWarningEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for log lines.
        /// </summary>
        internal void RaiseOnOnLog(object sender, AxetTT37.IetRecordEvents_OnLogEvent e)
        {
            if (this.OnOnLogEvent != null)
            {
                this.OnOnLogEvent(sender, e);
            }
        }
    }
}
