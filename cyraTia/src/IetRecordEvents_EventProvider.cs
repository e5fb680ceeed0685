/*
 * Connects managed event handlers to a COM connection point so that callbacks from a COM source
 * reach .NET delegates. The constructor keeps the container, and the first add_ call runs Init,
 * which finds the connection point and creates the list of sink helpers. Each add_ call advises a
 * new helper that carries one delegate and keeps its cookie. Each remove_ call unadvises the first
 * helper whose delegate equals the handler. When that helper was the only one left, it releases
 * the connection point and drops the list, so a later add_ call runs Init again. Every add and
 * remove call locks on the provider instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

namespace cyraTia
{
 internal sealed partial class IetRecordEvents_EventProvider : IDisposable
 {
  /// <summary>
  /// Runs only while m_ConnectionPoint is null and sets both that field and a new empty helper list
  /// before any Advise call uses them.
  /// </summary>
  private void Init()
  {
   IConnectionPoint pConnectionPoint = null;
   // The bytes give the interface id whose connection point is requested below.
   System.Guid iid = new System.Guid(new byte[] { 0x6c, 0xe, 0xe7, 0x9a, 0x25, 0x36, 0x2c, 0x43, 0xb0, 0x10, 0x41, 0x65, 0x65, 0x3f, 0xb9, 0x50 });
   // A failing HRESULT is thrown as an exception, so m_ConnectionPoint stays null and the next
   // add_ call tries Init again.
   m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pConnectionPoint);
   m_ConnectionPoint = pConnectionPoint;
   m_aEventSinkHelpers = new ArrayList();
  }
  public void add_OnDone(IetRecordEvents_OnDoneEventHandler handler)
  {
   // Locking on the instance keeps Init, the helper list and the connection point consistent
   // across concurrent add and remove calls.
   System.Threading.Monitor.Enter(this);
   try
   {
    // Connects lazily on the first subscription, and again after the last removal released the
    // connection point.
    if (m_ConnectionPoint == null)
     Init();
    // There is one helper per handler, so each handler has its own cookie. A helper gets every
    // callback but forwards only the delegate set on it.
    IetRecordEvents_SinkHelper aSinkHelper = new IetRecordEvents_SinkHelper();
    int dwCookie = 0;
    // If Advise throws, the helper is never added to the list.
    m_ConnectionPoint.Advise(aSinkHelper, out dwCookie);
    aSinkHelper.m_dwCookie = dwCookie;
    aSinkHelper.m_OnDoneDelegate = handler;
    m_aEventSinkHelpers.Add(aSinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  public void remove_OnDone(IetRecordEvents_OnDoneEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    // The list is null before any add_ call or after the last handler was removed, and the call
    // then does nothing.
    if (m_aEventSinkHelpers != null)
    {
     int cnt = m_aEventSinkHelpers.Count;
     for (int i = 0; i < cnt; i++)
     {
      IetRecordEvents_SinkHelper aSinkHelper = (IetRecordEvents_SinkHelper)m_aEventSinkHelpers[i];
      // Only helpers made by add_OnDone have this delegate set. Equals matches any equal delegate,
      // so if a handler was added twice, one remove drops one copy.
      if ((aSinkHelper.m_OnDoneDelegate != null) && aSinkHelper.m_OnDoneDelegate.Equals(handler))
      {
       m_aEventSinkHelpers.RemoveAt(i);
       m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
       // cnt is the count before RemoveAt, across all event kinds. For example, after adding
       // OnDone and OnLog, removing OnDone sees 2 and keeps the connection, while a later OnLog
       // removal sees 1 and releases it.
       if (cnt == 1)
       {
        Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
       }
       break;
      }
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// This follows the same steps as add_OnDone but fills the error slot of the helper.
  /// </summary>
  public void add_OnError(IetRecordEvents_OnErrorEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
     Init();
    IetRecordEvents_SinkHelper aSinkHelper = new IetRecordEvents_SinkHelper();
    int dwCookie = 0;
    m_ConnectionPoint.Advise(aSinkHelper, out dwCookie);
    aSinkHelper.m_dwCookie = dwCookie;
    aSinkHelper.m_OnErrorDelegate = handler;
    m_aEventSinkHelpers.Add(aSinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// Matching, unadvising and the release on the last helper work as in remove_OnDone.
  /// </summary>
  public void remove_OnError(IetRecordEvents_OnErrorEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     int cnt = m_aEventSinkHelpers.Count;
     for (int i = 0; i < cnt; i++)
     {
      IetRecordEvents_SinkHelper aSinkHelper = (IetRecordEvents_SinkHelper)m_aEventSinkHelpers[i];
      if ((aSinkHelper.m_OnErrorDelegate != null) && aSinkHelper.m_OnErrorDelegate.Equals(handler))
      {
       m_aEventSinkHelpers.RemoveAt(i);
       m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
       if (cnt == 1)
       {
        Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
       }
       break;
      }
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// This follows the same steps as add_OnDone but fills the warning slot.
  /// </summary>
  public void add_OnWarning(IetRecordEvents_OnWarningEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
     Init();
    IetRecordEvents_SinkHelper aSinkHelper = new IetRecordEvents_SinkHelper();
    int dwCookie = 0;
    m_ConnectionPoint.Advise(aSinkHelper, out dwCookie);
    aSinkHelper.m_dwCookie = dwCookie;
    aSinkHelper.m_OnWarningDelegate = handler;
    m_aEventSinkHelpers.Add(aSinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// This works as remove_OnDone, matching on the warning delegate.
  /// </summary>
  public void remove_OnWarning(IetRecordEvents_OnWarningEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     int cnt = m_aEventSinkHelpers.Count;
     for (int i = 0; i < cnt; i++)
     {
      IetRecordEvents_SinkHelper aSinkHelper = (IetRecordEvents_SinkHelper)m_aEventSinkHelpers[i];
      if ((aSinkHelper.m_OnWarningDelegate != null) && aSinkHelper.m_OnWarningDelegate.Equals(handler))
      {
       m_aEventSinkHelpers.RemoveAt(i);
       m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
       if (cnt == 1)
       {
        Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
       }
       break;
      }
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// This follows the same steps as add_OnDone but fills the log slot.
  /// </summary>
  public void add_OnLog(IetRecordEvents_OnLogEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_ConnectionPoint == null)
     Init();
    IetRecordEvents_SinkHelper aSinkHelper = new IetRecordEvents_SinkHelper();
    int dwCookie = 0;
    m_ConnectionPoint.Advise(aSinkHelper, out dwCookie);
    aSinkHelper.m_dwCookie = dwCookie;
    aSinkHelper.m_OnLogDelegate = handler;
    m_aEventSinkHelpers.Add(aSinkHelper);
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }
  /// <summary>
  /// This works as remove_OnDone, matching on the log delegate.
  /// </summary>
  public void remove_OnLog(IetRecordEvents_OnLogEventHandler handler)
  {
   System.Threading.Monitor.Enter(this);
   try
   {
    if (m_aEventSinkHelpers != null)
    {
     int cnt = m_aEventSinkHelpers.Count;
     for (int i = 0; i < cnt; i++)
     {
      IetRecordEvents_SinkHelper aSinkHelper = (IetRecordEvents_SinkHelper)m_aEventSinkHelpers[i];
      if ((aSinkHelper.m_OnLogDelegate != null) && aSinkHelper.m_OnLogDelegate.Equals(handler))
      {
       m_aEventSinkHelpers.RemoveAt(i);
       m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
       if (cnt == 1)
       {
        Marshal.ReleaseComObject(m_ConnectionPoint);
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
       }
       break;
      }
     }
    }
   }
   finally
   {
    System.Threading.Monitor.Exit(this);
   }
  }

  /// <summary>
  /// The cast throws if container lacks IConnectionPointContainer. Nothing is advised until the
  /// first add_ call.
  /// </summary>
  public IetRecordEvents_EventProvider(System.Object container)
  {
   m_ConnectionPointContainer = (IConnectionPointContainer)container;
  }
  public void Dispose()
  {
   this.Finalize();
   GC.SuppressFinalize(this);
  }
 }
}
