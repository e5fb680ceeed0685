// Stand-in for the telephony phone control (etPhone), the phone device that goes with the line: a
// handset and a speakerphone, each with its hook switch (on hook, microphone only, speaker only,
// or both) and the speakerphone's volume and gain. Opened (DeviceActive) it keeps that state; each
// change raises its event (OnHandsetHookSwitch, OnSpeakerphoneHookSwitch, OnSpeakerphoneVolume,
// OnSpeakerphoneGain) and OnPhoneState, with DeviceState the TAPI PHONESTATE_ flag of the change
// and DeviceStateDetails its new value. PressDigit acts for the user: a key pressed on the phone.
namespace cyraTia
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("219153a0-2d01-4be2-b88e-7e020f991332")]
    public class etPhone : Device<IetPhoneEvents>, IetPhone
    {
        private const int OnHook = 1, MicrophoneOnly = 2, SpeakerOnly = 4, MicrophoneAndSpeaker = 8;
        private const int HandsetHookSwitchState = 0x200, SpeakerHookSwitchState = 0x1000, SpeakerVolumeState = 0x2000, SpeakerGainState = 0x4000;

        private bool active;
        private int handset = OnHook, speakerphone = OnHook, volume, gain;

        public string AboutLevel { get; set; } = "";

        /// <summary>
        /// The one phone device is 0.
        /// </summary>
        public int DeviceID { get; set; }

        public bool DeviceActive
        {
            get { return active; }
            set
            {
                if (value && DeviceID != 0)
                {
                    Fail("PHONEERR_BADDEVICEID: no phone device " + DeviceID, sink => sink.OnError());
                    return;
                }
                active = value;
            }
        }

        public int DeviceState { get; private set; }

        public int DeviceStateDetails { get; private set; }

        public bool SpeakerphoneAvailable => true;

        public bool SpeakerphoneVolumeAvailable => true;

        public bool SpeakerphoneGainAvailable => true;

        public bool HandsetOnHook { get => handset == OnHook; set => Hook(ref handset, OnHook, value, HandsetHookSwitchState); }

        public bool HandsetMicrophoneOnly { get => handset == MicrophoneOnly; set => Hook(ref handset, MicrophoneOnly, value, HandsetHookSwitchState); }

        public bool HandsetSpeakerOnly { get => handset == SpeakerOnly; set => Hook(ref handset, SpeakerOnly, value, HandsetHookSwitchState); }

        public bool HandsetMicrophoneAndSpeaker { get => handset == MicrophoneAndSpeaker; set => Hook(ref handset, MicrophoneAndSpeaker, value, HandsetHookSwitchState); }

        public bool SpeakerphoneOnHook { get => speakerphone == OnHook; set => Hook(ref speakerphone, OnHook, value, SpeakerHookSwitchState); }

        public bool SpeakerphoneMicrophoneOnly { get => speakerphone == MicrophoneOnly; set => Hook(ref speakerphone, MicrophoneOnly, value, SpeakerHookSwitchState); }

        public bool SpeakerphoneSpeakerOnly { get => speakerphone == SpeakerOnly; set => Hook(ref speakerphone, SpeakerOnly, value, SpeakerHookSwitchState); }

        public bool SpeakerphoneMicrophoneAndSpeaker { get => speakerphone == MicrophoneAndSpeaker; set => Hook(ref speakerphone, MicrophoneAndSpeaker, value, SpeakerHookSwitchState); }

        /// <summary>
        /// 0 to 0xFFFF.
        /// </summary>
        public int SpeakerphoneVolume { get => volume; set => Change(ref volume, value, SpeakerVolumeState); }

        public int SpeakerphoneGain { get => gain; set => Change(ref gain, value, SpeakerGainState); }

        protected override bool Running => false;

        /// <summary>
        /// For the user: a key of the open phone pressed and released (OnDigitDown, OnDigitUp).
        /// </summary>
        public void PressDigit(char digit)
        {
            if (active)
            {
                Raise(sink => sink.OnDigitDown((short)digit));
                Raise(sink => sink.OnDigitUp((short)digit));
            }
        }

        /// <summary>
        /// Setting a hook switch mode puts the switch in it; clearing the mode it is in puts it on
        /// hook, or, clearing on hook, off hook with microphone and speaker.
        /// </summary>
        private void Hook(ref int mode, int to, bool value, int state)
        {
            if (value || mode == to)
            {
                Change(ref mode, value ? to : to == OnHook ? MicrophoneAndSpeaker : OnHook, state);
            }
        }

        private void Change(ref int setting, int value, int state)
        {
            if (!active)
            {
                Fail("PHONEERR_INVALPHONEHANDLE: the phone device is not open", sink => sink.OnError());
                return;
            }
            if (setting == value)
            {
                return;
            }
            setting = value;
            Post(() =>
            {
                DeviceState = state;
                DeviceStateDetails = value;
            });
            switch (state)
            {
                case HandsetHookSwitchState: Raise(sink => sink.OnHandsetHookSwitch()); break;
                case SpeakerHookSwitchState: Raise(sink => sink.OnSpeakerphoneHookSwitch()); break;
                case SpeakerVolumeState: Raise(sink => sink.OnSpeakerphoneVolume()); break;
                default: Raise(sink => sink.OnSpeakerphoneGain()); break;
            }
            Raise(sink => sink.OnPhoneState());
        }
    }
}
