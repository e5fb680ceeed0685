// Part of the stand-ins for the telephony controls (etLine, etPlay, etRecord, etPhone), which are a
// device and have no sound here. What they share: the connection point through which a wrapper's
// sink is advised for the control's event interface, and a clock on the thread that made the
// control, which hands the events to the sinks one at a time, after the call that caused them has
// returned, and lets a control follow real time (Tick).
namespace cyraTia
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;

    public abstract class Device<TEvents> : IConnectionPointContainer, IConnectionPoint, IDisposable where TEvents : class
    {
        private readonly Dictionary<int, TEvents> sinks = new Dictionary<int, TEvents>();
        private readonly Queue<Action> pending = new Queue<Action>();
        private readonly Timer clock = new Timer { Interval = 50 };
        private int lastCookie;

        protected Device()
        {
            clock.Tick += delegate { OnClock(); };
        }

        public bool Enabled { get; set; } = true;

        public string ErrorText { get; protected set; } = "";

        /// <summary>
        /// Whether the control follows time (Tick runs while it does).
        /// </summary>
        protected abstract bool Running { get; }

        /// <summary>
        /// Queues a step (a change of state and its events) for a later turn of the clock.
        /// </summary>
        protected void Post(Action step)
        {
            pending.Enqueue(step);
            clock.Enabled = true;
        }

        /// <summary>
        /// Queues an event for every advised sink.
        /// </summary>
        protected void Raise(Action<TEvents> call)
        {
            Post(() => Send(call));
        }

        /// <summary>
        /// Hands an event to every advised sink now.
        /// </summary>
        protected void Send(Action<TEvents> call)
        {
            foreach (TEvents sink in sinks.Values.ToArray())
            {
                call(sink);
            }
        }

        /// <summary>
        /// Keeps the clock going while the control follows time.
        /// </summary>
        protected void Follow()
        {
            clock.Enabled = true;
        }

        /// <summary>
        /// Sets ErrorText and queues the control's OnError.
        /// </summary>
        protected void Fail(string text, Action<TEvents> onError)
        {
            ErrorText = text;
            Raise(onError);
        }

        protected virtual void Tick()
        {
        }

        private void OnClock()
        {
            if (pending.Count > 0)
            {
                pending.Dequeue()();
            }
            if (Running)
            {
                Tick();
            }
            clock.Enabled = pending.Count > 0 || Running;
        }

        public virtual void Dispose()
        {
            clock.Dispose();
            pending.Clear();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(TEvents).GUID)
            {
                throw new COMException("No connection point for {" + riid + "}", unchecked((int)0x80040200));
            }
            ppCP = this;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(TEvents).GUID;
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            sinks.Add(pdwCookie, (TEvents)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }

    /// <summary>
    /// What the line and play controls have alike and no caller needs more of than to keep what is
    /// set: their About, TeleScope log window and designer members.
    /// </summary>
    public abstract class TeleControl<TEvents> : Device<TEvents> where TEvents : class
    {
        public bool PopupOnError { get; set; }
        public bool EnabledControl { get; set; }
        public string ErrorHex { get; set; }
        public bool TeleScopeEvents { get; set; }
        public int TeleScopeHeight { get; set; }
        public int TeleScopeLeft { get; set; }
        public int TeleScopeTop { get; set; }
        public int TeleScopeWidth { get; set; }
        public TxWindowState TeleScopeWindowState { get; set; }
        public int ID { get; set; }
        public string AboutCompany { get; set; }
        public bool AboutLoadSerialNumber { get; set; }
        public string AboutLines { get; set; }
        public string AboutName { get; set; }
        public string AboutSerialNumber { get; set; }
        public string AboutUser { get; set; }
        public string AboutVersion { get; set; }
        public bool TeleScopeLogActive { get; set; }
        public int TeleScopeLogCount { get; set; }
        public StdVCL.IStrings TeleScopeLogLines { get; set; }
        public bool TeleScopeLogTimeStamp { get; set; }
        public TxDevEnv TeleScopeDevEnv { get; set; }
        public bool TeleScopeStayOnTop { get; set; }
        public bool TeleScopeVisible { get; set; }
        public bool DoubleBuffered { get; set; }
        public int VisibleDockClientCount { get; set; }
        public bool Visible { get; set; }
        public short Cursor { get; set; }
        public int DrawTextBiDiModeFlagsReadingOnly() => default(int);
        public void InitiateAction() { }
        public bool IsRightToLeft() => default(bool);
        public bool UseRightToLeftReading() => default(bool);
        public bool UseRightToLeftScrollBar() => default(bool);
        public void InitCtrl(int iControlType, string sBitMap, string sControlName) { }
        public void DesignerUpdate() { }
        public bool LogProperties(string title, string parentProp, string indent) => default(bool);
        public bool AboutLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool DeviceLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool ErrorLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool PopupLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TeleScopeLogAdd(bool time, string newStr) => default(bool);
        public bool TeleScopeLogClear() => default(bool);
        public bool TeleScopeLogCopy() => default(bool);
        public bool TeleScopeLogLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TeleScopeLogPrint() => default(bool);
        public bool TeleScopeLogUpdate(string newStr) => default(bool);
        public bool TeleScopeLogProperties(string title, string parentProp, string indent) => default(bool);
    }

    /// <summary>
    /// The list of strings a control hands out (StdVCL.IStrings), such as the line's device names.
    /// </summary>
    public class Strings : List<string>, StdVCL.IStrings
    {
        public Strings(params string[] items) : base(items)
        {
        }
    }
}
