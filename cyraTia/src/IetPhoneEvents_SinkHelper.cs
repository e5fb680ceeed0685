/*
 * Receives phone event callbacks and forwards each one, with its arguments unchanged, to the
 * delegate stored in the field of the same name. Each event method reads only its own field, so a
 * helper whose other fields are null reacts to one kind of event and ignores the rest. A null
 * field makes the call do nothing rather than throw. ClassInterfaceType.None stops COM interop
 * from generating a class interface for the type, and TypeLibTypeFlags.FHidden marks it hidden in
 * a type library. The constructor sets the cookie to zero and leaves every delegate null.
 */
namespace cyraTia
{
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed partial class IetPhoneEvents_SinkHelper
    {
        /// <summary>
        /// The four integer parameters go to the delegate in the same order, with no check on their
        /// values. With no handler attached the event is dropped without error.
        /// </summary>
        public void OnDevSpecific(int param1, int param2, int param3, int param4)
        {
            if ((this.m_OnDevSpecificDelegate != null))
            {
                this.m_OnDevSpecificDelegate(param1, param2, param3, param4);
            }
        }
        /// <summary>
        /// The digit arrives as a short and is forwarded as is. OnDigitUp below does the same for
        /// the release of a key.
        /// </summary>
        public void OnDigitDown(short digit)
        {
            if ((this.m_OnDigitDownDelegate != null))
            {
                this.m_OnDigitDownDelegate(digit);
            }
        }
        public void OnDigitUp(short digit)
        {
            if ((this.m_OnDigitUpDelegate != null))
            {
                this.m_OnDigitUpDelegate(digit);
            }
        }
        /// <summary>
        /// OnError and the hook-switch, volume, gain and state methods below take no arguments. A
        /// handler learns only that the event fired, not any new value.
        /// </summary>
        public void OnError()
        {
            if ((this.m_OnErrorDelegate != null))
            {
                this.m_OnErrorDelegate();
            }
        }
        public void OnHandsetHookSwitch()
        {
            if ((this.m_OnHandsetHookSwitchDelegate != null))
            {
                this.m_OnHandsetHookSwitchDelegate();
            }
        }
        public void OnSpeakerphoneHookSwitch()
        {
            if ((this.m_OnSpeakerphoneHookSwitchDelegate != null))
            {
                this.m_OnSpeakerphoneHookSwitchDelegate();
            }
        }
        public void OnHeadsetHookSwitch()
        {
            if ((this.m_OnHeadsetHookSwitchDelegate != null))
            {
                this.m_OnHeadsetHookSwitchDelegate();
            }
        }
        public void OnHandsetVolume()
        {
            if ((this.m_OnHandsetVolumeDelegate != null))
            {
                this.m_OnHandsetVolumeDelegate();
            }
        }
        public void OnHandsetGain()
        {
            if ((this.m_OnHandsetGainDelegate != null))
            {
                this.m_OnHandsetGainDelegate();
            }
        }
        public void OnSpeakerphoneVolume()
        {
            if ((this.m_OnSpeakerphoneVolumeDelegate != null))
            {
                this.m_OnSpeakerphoneVolumeDelegate();
            }
        }
        public void OnSpeakerphoneGain()
        {
            if ((this.m_OnSpeakerphoneGainDelegate != null))
            {
                this.m_OnSpeakerphoneGainDelegate();
            }
        }
        public void OnHeadsetVolume()
        {
            if ((this.m_OnHeadsetVolumeDelegate != null))
            {
                this.m_OnHeadsetVolumeDelegate();
            }
        }
        public void OnHeadsetGain()
        {
            if ((this.m_OnHeadsetGainDelegate != null))
            {
                this.m_OnHeadsetGainDelegate();
            }
        }
        public void OnPhoneState()
        {
            if ((this.m_OnPhoneStateDelegate != null))
            {
                this.m_OnPhoneStateDelegate();
            }
        }
        /// <summary>
        /// Forwards five integers in order. OnTAPIReply below forwards three in the same way.
        /// </summary>
        public void OnTAPIMessage(int param1, int param2, int param3, int param4, int param5)
        {
            if ((this.m_OnTAPIMessageDelegate != null))
            {
                this.m_OnTAPIMessageDelegate(param1, param2, param3, param4, param5);
            }
        }
        public void OnTAPIReply(int param1, int param2, int param3)
        {
            if ((this.m_OnTAPIReplyDelegate != null))
            {
                this.m_OnTAPIReplyDelegate(param1, param2, param3);
            }
        }
        /// <summary>
        /// The message is passed through without any check, so a null or empty string reaches the
        /// handler as it came.
        /// </summary>
        public void OnLog(string message)
        {
            if ((this.m_OnLogDelegate != null))
            {
                this.m_OnLogDelegate(message);
            }
        }
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a helper. Until a
        /// delegate field is assigned, every event method returns without doing anything.
        /// </summary>
        internal IetPhoneEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnDevSpecificDelegate = null;
            this.m_OnDigitDownDelegate = null;
            this.m_OnDigitUpDelegate = null;
            this.m_OnErrorDelegate = null;
            this.m_OnHandsetHookSwitchDelegate = null;
            this.m_OnSpeakerphoneHookSwitchDelegate = null;
            this.m_OnHeadsetHookSwitchDelegate = null;
            this.m_OnHandsetVolumeDelegate = null;
            this.m_OnHandsetGainDelegate = null;
            this.m_OnSpeakerphoneVolumeDelegate = null;
            this.m_OnSpeakerphoneGainDelegate = null;
            this.m_OnHeadsetVolumeDelegate = null;
            this.m_OnHeadsetGainDelegate = null;
            this.m_OnPhoneStateDelegate = null;
            this.m_OnTAPIMessageDelegate = null;
            this.m_OnTAPIReplyDelegate = null;
            this.m_OnLogDelegate = null;
        }
    }
}
