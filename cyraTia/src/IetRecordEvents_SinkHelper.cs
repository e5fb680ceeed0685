/*
 * Receives the COM source's callbacks and passes each one to the delegate stored on this helper,
 * doing nothing when that slot is empty. The provider gives each helper one delegate and the
 * cookie from its Advise call.
 */
using System;

namespace cyraTia
{
 [ System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
 public sealed partial class IetRecordEvents_SinkHelper
 {
  public void OnDone()
  {
   if (m_OnDoneDelegate != null)
    m_OnDoneDelegate();
  }
  public void OnError()
  {
   if (m_OnErrorDelegate != null)
    m_OnErrorDelegate();
  }
  /// <summary>
  /// Passing value by ref lets the handler change what the caller receives back.
  /// </summary>
  public void OnWarning(ref System.Boolean value)
  {
   if (m_OnWarningDelegate != null)
    m_OnWarningDelegate(ref value);
  }
  public void OnLog(System.String message)
  {
   if (m_OnLogDelegate != null)
    m_OnLogDelegate(message);
  }
  internal  IetRecordEvents_SinkHelper()
  {
   m_dwCookie = 0;
   m_OnDoneDelegate = null;
   m_OnErrorDelegate = null;
   m_OnWarningDelegate = null;
   m_OnLogDelegate = null;
  }
 }

}
