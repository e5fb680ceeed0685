/*
 * Relays the phone control's COM events to the AxetPhone wrapper. The control calls the
 * IetPhoneEvents methods on AxetPhoneEventMulticaster. Each method copies the event's arguments
 * into one of the holder classes here, or into a fresh EventArgs when the event has none. It then
 * hands them to the matching internal RaiseOn method of the AxetPhone it was built with. The
 * holder classes have no logic: their public fields are set once by the constructor and read by
 * handlers.
 */
using System;
using System.Runtime.InteropServices;

namespace AxetTT37
{
	/// <summary>
	/// Holds the four integers of a device-specific event in the order the control passed them,
	/// with no checking or conversion.
	/// </summary>
	public class IetPhoneEvents_OnDevSpecificEvent
	{
		public int param1;
		public int param2;
		public int param3;
		public int param4;

		public IetPhoneEvents_OnDevSpecificEvent(int param1, int param2, int param3, int param4)
		{
			this.param1 = param1;
			this.param2 = param2;
			this.param3 = param3;
			this.param4 = param4;
		}
	}

	/// <summary>
	/// Digit events carry the digit as a short, exactly as the control sent it; the down and up
	/// classes have the same shape.
	/// </summary>
	public class IetPhoneEvents_OnDigitDownEvent
	{
		public short digit;

		public IetPhoneEvents_OnDigitDownEvent(short digit)
		{
			this.digit = digit;
		}
	}

	public class IetPhoneEvents_OnDigitUpEvent
	{
		public short digit;

		public IetPhoneEvents_OnDigitUpEvent(short digit)
		{
			this.digit = digit;
		}
	}

	/// <summary>
	/// Carries the five integers of a TAPI message as they arrived; handlers must interpret them,
	/// because this class only stores them.
	/// </summary>
	public class IetPhoneEvents_OnTAPIMessageEvent
	{
		public int param1;
		public int param2;
		public int param3;
		public int param4;
		public int param5;

		public IetPhoneEvents_OnTAPIMessageEvent(int param1, int param2, int param3, int param4, int param5)
		{
			this.param1 = param1;
			this.param2 = param2;
			this.param3 = param3;
			this.param4 = param4;
			this.param5 = param5;
		}
	}

	/// <summary>
	/// Same pattern for a TAPI reply, with three integers.
	/// </summary>
	public class IetPhoneEvents_OnTAPIReplyEvent
	{
		public int param1;
		public int param2;
		public int param3;

		public IetPhoneEvents_OnTAPIReplyEvent(int param1, int param2, int param3)
		{
			this.param1 = param1;
			this.param2 = param2;
			this.param3 = param3;
		}
	}

	/// <summary>
	/// Holds one log line from the control; null or empty text is passed on unchanged.
	/// </summary>
	public class IetPhoneEvents_OnLogEvent
	{
		public string line;

		public IetPhoneEvents_OnLogEvent(string line)
		{
			this.line = line;
		}
	}

	/// <summary>
	/// The phone control's event sink: each event it gets is raised on the AxetPhone wrapper, with
	/// the wrapper as sender.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxetPhoneEventMulticaster : cyraTia.IetPhoneEvents
	{
		/// <summary>
		/// The wrapper that receives every event, set once by the constructor and used both as the
		/// call target and as the sender.
		/// </summary>
		private AxetPhone parent;

		public AxetPhoneEventMulticaster(AxetPhone parent)
		{
			this.parent = parent;
		}

		public virtual void OnDevSpecific(int param1, int param2, int param3, int param4)
		{
			parent.RaiseOnOnDevSpecific(parent, new IetPhoneEvents_OnDevSpecificEvent(param1, param2, param3, param4));
		}

		public virtual void OnDigitDown(short digit)
		{
			parent.RaiseOnOnDigitDown(parent, new IetPhoneEvents_OnDigitDownEvent(digit));
		}

		public virtual void OnDigitUp(short digit)
		{
			parent.RaiseOnOnDigitUp(parent, new IetPhoneEvents_OnDigitUpEvent(digit));
		}

		/// <summary>
		/// Each parameterless event gets a new EventArgs, so its handler on the wrapper has the
		/// common EventHandler shape.
		/// </summary>
		public virtual void OnError()
		{
			parent.RaiseOnOnError(parent, new EventArgs());
		}

		public virtual void OnHandsetHookSwitch()
		{
			parent.RaiseOnOnHandsetHookSwitch(parent, new EventArgs());
		}

		public virtual void OnSpeakerphoneHookSwitch()
		{
			parent.RaiseOnOnSpeakerphoneHookSwitch(parent, new EventArgs());
		}

		public virtual void OnHeadsetHookSwitch()
		{
			parent.RaiseOnOnHeadsetHookSwitch(parent, new EventArgs());
		}

		public virtual void OnHandsetVolume()
		{
			parent.RaiseOnOnHandsetVolume(parent, new EventArgs());
		}

		public virtual void OnHandsetGain()
		{
			parent.RaiseOnOnHandsetGain(parent, new EventArgs());
		}

		public virtual void OnSpeakerphoneVolume()
		{
			parent.RaiseOnOnSpeakerphoneVolume(parent, new EventArgs());
		}

		public virtual void OnSpeakerphoneGain()
		{
			parent.RaiseOnOnSpeakerphoneGain(parent, new EventArgs());
		}

		public virtual void OnHeadsetVolume()
		{
			parent.RaiseOnOnHeadsetVolume(parent, new EventArgs());
		}

		public virtual void OnHeadsetGain()
		{
			parent.RaiseOnOnHeadsetGain(parent, new EventArgs());
		}

		public virtual void OnPhoneState()
		{
			parent.RaiseOnOnPhoneState(parent, new EventArgs());
		}

		public virtual void OnTAPIMessage(int param1, int param2, int param3, int param4, int param5)
		{
			parent.RaiseOnOnTAPIMessage(parent, new IetPhoneEvents_OnTAPIMessageEvent(param1, param2, param3, param4, param5));
		}

		public virtual void OnTAPIReply(int param1, int param2, int param3)
		{
			parent.RaiseOnOnTAPIReply(parent, new IetPhoneEvents_OnTAPIReplyEvent(param1, param2, param3));
		}

		public virtual void OnLog(string line)
		{
			parent.RaiseOnOnLog(parent, new IetPhoneEvents_OnLogEvent(line));
		}
	}
}
