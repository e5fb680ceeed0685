/*
 * Forwards the callbacks of the cyraTia record interface to the owning AxetRecord through its
 * RaiseOn methods, with that AxetRecord as sender. Done and error send plain EventArgs, log wraps
 * the line, and warning wraps the continue flag and copies it back once the handlers have run.
 */
using System;
using System.Runtime.InteropServices;

namespace AxetTT37
{
	/// <summary>
	/// Summary description for IetRecordEvents_OnWarningEvent.
	/// </summary>
	public class IetRecordEvents_OnWarningEvent
	{
		public bool @continue;

		public IetRecordEvents_OnWarningEvent(bool @continue)
		{
			this.@continue = @continue;
		}
	}

	/// <summary>
	/// Summary description for IetRecordEvents_OnLogEvent.
	/// </summary>
	public class IetRecordEvents_OnLogEvent
	{
		public string line;

		public IetRecordEvents_OnLogEvent(string line)
		{
			this.line = line;
		}
	}

	/// <summary>
	/// Summary description for AxetRecordEventMulticaster.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxetRecordEventMulticaster : cyraTia.IetRecordEvents
	{
		/// <summary>
		/// Owner whose RaiseOn methods receive every forwarded event; it also serves as the sender.
		/// </summary>
		private AxetRecord parent;

		public	AxetRecordEventMulticaster(AxetRecord parent)
		{
			this.parent = parent;
		}

		public virtual void OnDone()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnDone(parent, e);
		}

		public virtual void OnError()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnError(parent, e);
		}

		public virtual void OnWarning(ref bool @continue)
		{
			IetRecordEvents_OnWarningEvent e = new IetRecordEvents_OnWarningEvent(@continue);
			parent.RaiseOnOnWarning(parent, e);
			// A handler may set e.@continue; this copy hands its choice back to the caller through
			// the ref parameter.
			@continue = e.@continue;
		}

		public virtual void OnLog(string line)
		{
			IetRecordEvents_OnLogEvent e = new IetRecordEvents_OnLogEvent(line);
			parent.RaiseOnOnLog(parent, e);
		}
	} 
}
