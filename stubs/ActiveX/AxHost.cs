// Stand-in for System.Windows.Forms.AxHost, the host of an ActiveX control. Mono's AxHost cannot
// host one (no handle, no Visible, no connection points, a finalizer that throws), and there is no
// COM here. This one is a plain Control: from the CLSID given to its constructor it makes the
// control object, the class of this assembly whose [Guid] is that CLSID, at EndInit or when its
// handle is made; then the wrapper's AttachInterfaces and CreateSink run, and DetachSink on Dispose.
// It is declared in namespace AxetTT37 so that the wrappers there, which derive from "AxHost", get it.
namespace AxetTT37
{
    using System;
    using System.ComponentModel;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;

    public class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object ocx;
        private bool initializing;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        /// <summary>
        /// The control's saved state from the form's resources; kept as given (no control here reads one).
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        /// <summary>
        /// Virtual so that a wrapper can forward the stock Enabled property to its control.
        /// </summary>
        public new virtual bool Enabled
        {
            get { return base.Enabled; }
            set { base.Enabled = value; }
        }

        public void BeginInit()
        {
            initializing = true;
        }

        public void EndInit()
        {
            initializing = false;
            CreateOcx();
        }

        /// <summary>
        /// The control object, or null before it is made.
        /// </summary>
        public object GetOcx()
        {
            return ocx;
        }

        protected bool PropsValid()
        {
            return ocx != null && !initializing;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            CreateOcx();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null)
            {
                DetachSink();
                (ocx as IDisposable)?.Dispose();
                ocx = null;
            }
            base.Dispose(disposing);
        }

        private void CreateOcx()
        {
            if (ocx != null)
            {
                return;
            }
            Type type = typeof(AxHost).Assembly.GetTypes().FirstOrDefault(t => t.IsClass && t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid);
            if (type == null)
            {
                throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
            }
            ocx = Activator.CreateInstance(type);
            AttachInterfaces();
            CreateSink();
        }

        /// <summary>
        /// Names the CLSID of the control a wrapper hosts.
        /// </summary>
        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
                Value = clsid;
            }

            public string Value { get; }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet,
        }

        /// <summary>
        /// Thrown by a wrapper's member while its control is not made; the message names the member.
        /// </summary>
        public class InvalidActiveXStateException : System.Windows.Forms.AxHost.InvalidActiveXStateException
        {
            private readonly string name;
            private readonly ActiveXInvokeKind kind;

            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name, (System.Windows.Forms.AxHost.ActiveXInvokeKind)kind)
            {
                this.name = name;
                this.kind = kind;
            }

            public override string Message
            {
                get { return kind + " " + name + ": the ActiveX control has not been created."; }
            }
        }

        /// <summary>
        /// A sink advised on the control's connection point for one event interface, until Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private IConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint != null)
                {
                    connectionPoint.Unadvise(cookie);
                    connectionPoint = null;
                }
            }
        }
    }
}

namespace AxAcWpLib
{
    /// <summary>
    /// The same stand-in host for the AxAcWpLib wrapper, whose "AxHost" is looked up in its own namespace.
    /// </summary>
    public class AxHost : AxetTT37.AxHost
    {
        protected AxHost(string clsid) : base(clsid)
        {
        }
    }
}
