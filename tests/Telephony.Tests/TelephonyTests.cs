/*
 * Exercises the telephony wrapper controls end to end. Each test places a control on the shared
 * form with Place, drives it through its properties, and runs Pump until the labels its handlers
 * append to events reach the expected count or contents, then checks them and the control's state.
 * The play and record tests work on WAV files named by Temp, made by MakeWave, and read back
 * through Wave. xUnit makes a new instance for each test, so form and events start empty and
 * Dispose frees the form.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using AxetTT37;
using cyraTia;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Telephony.Tests
{
    // The telephony controls as Form1 holds them: each wrapper put on a form between BeginInit and
    // EndInit, as the designer does, running on the stand-ins of stubs/ActiveX.
    public class TelephonyTests : IDisposable
    {
        /// <summary>
        /// Disposing the form in Dispose also disposes every control Place added to it.
        /// </summary>
        readonly Form form = new Form();
        /// <summary>
        /// Tests compare the whole list, so order and duplicates matter; tests clear it between
        /// phases.
        /// </summary>
        readonly List<string> events = new List<string>();

        /// <summary>
        /// Returns the control it was given, typed as T, so the test keeps using the placed
        /// wrapper; the casts throw InvalidCastException if T doesn't implement ISupportInitialize.
        /// </summary>
        T Place<T>(T control) where T : Control
        {
            ((ISupportInitialize)control).BeginInit();
            form.Controls.Add(control);
            ((ISupportInitialize)control).EndInit();
            return control;
        }

        // Runs the message loop, as the program's does, until the condition holds.
        static void Pump(Func<bool> until, int milliseconds = 5000)
        {
            var clock = Stopwatch.StartNew();
            // The condition is tested before any pumping, so one that already holds returns at
            // once; with 5 ms sleeps the 5000 ms default allows roughly a thousand passes.
            while (!until())
            {
                Assert.True(clock.ElapsedMilliseconds < milliseconds, "timed out");
                Application.DoEvents();
                Thread.Sleep(5);
            }
        }

        /// <summary>
        /// A fresh GUID in N format, 32 hex digits, makes each name distinct, and name is the
        /// suffix, so ".wav" gives tel_&lt;guid&gt;.wav; no file is created.
        /// </summary>
        static string Temp(string name) => Path.Combine(Path.GetTempPath(), "tel_" + Guid.NewGuid().ToString("N") + name);

        // A WAV file of the given seconds of 8 kHz 8-bit mono sound.
        static string MakeWave(double seconds)
        {
            string path = Temp(".wav");
            using (var file = File.Create(path))
            {
                var wave = new Wave { Tag = Wave.Pcm, Channels = 1, SamplesPerSec = 8000, AvgBytesPerSec = 8000, BlockAlign = 1, BitsPerSample = 8 };
                // One byte per sample at 8000 samples a second, so 1.5 s gives 12000 bytes and 0.2
                // s gives 1600; the cast drops any fraction.
                int bytes = (int)(seconds * 8000);
                wave.WriteHeader(file, bytes);
                file.Write(new byte[bytes], 0, bytes);
            }
            return path;
        }

        public void Dispose()
        {
            form.Dispose();
        }

        [Fact]
        public void PlayAdvancesInRealTimeSeeksAndEndsWithOnDone()
        {
            var play = Place(new AxetPlay());
            play.OnDone += (s, e) => events.Add("done");
            play.SourceFileName = MakeWave(1.5);
            play.DeviceActive = true;
            // Once 0.3 s of the 1.5 s file has played, 20% and 2400 bytes are the least expected;
            // the upper bounds allow for playback moving on between reads.
            Pump(() => play.PositionSecond >= 0.3);
            Assert.InRange(play.PositionPercent, 20, 60);
            Assert.InRange(play.PositionByte, 2400, 8000);
            // The seek must land at or a little past 1.2 s, leaving about 0.3 s before OnDone.
            play.PositionSecond = 1.2f;
            Assert.InRange(play.PositionSecond, 1.2f, 1.4f);
            Pump(() => events.Count > 0);
            Assert.Equal(new[] { "done" }, events);
            // After OnDone the device has switched itself off.
            Assert.False(play.DeviceActive);
        }

        [Fact]
        public void PlayLoopsWithDeviceLoopAndReportsABadFile()
        {
            var play = Place(new AxetPlay());
            play.OnLoop += (s, e) => events.Add("loop");
            play.OnDone += (s, e) => events.Add("done");
            play.OnError += (s, e) => events.Add("error");
            // Set before activating; with looping, the end of the 0.2 s file raises OnLoop instead
            // of OnDone and the device stays active.
            play.DeviceLoop = true;
            play.SourceFileName = MakeWave(0.2);
            play.DeviceActive = true;
            Pump(() => events.Count >= 2);
            // Both events being loop shows no done or error came during two passes.
            Assert.Equal(new[] { "loop", "loop" }, events);
            Assert.True(play.DeviceActive);

            events.Clear();
            string missing = Temp(".wav");
            // Temp names a file that doesn't exist, so activation fails at once: DeviceActive
            // reads false straight after, while OnError arrives later through the message loop and
            // ErrorText names the path.
            play.SourceFileName = missing;
            play.DeviceActive = true;
            Assert.False(play.DeviceActive);
            Pump(() => events.Count > 0);
            Assert.Equal(new[] { "error" }, events);
            Assert.Contains(missing, play.ErrorText);

            // The path now exists but holds text, so the failure moves from opening the file to
            // checking its header.
            File.WriteAllText(missing, "not a wave");
            play.DeviceActive = true;
            Assert.False(play.DeviceActive);
            Assert.Contains("not a WAVE file", play.ErrorText);
        }

        /// <summary>
        /// Each row gives a format and the header fields expected back; at 8000 samples a second,
        /// 16-bit mono is 16000 bytes a second.
        /// </summary>
        [Theory]
        [InlineData(TxWAVFORMATS.wf8kHz8bitMono, 1, 8, 8000)]
        [InlineData(TxWAVFORMATS.wf8kHz16bitMono, 1, 16, 16000)]
        [InlineData(TxWAVFORMATS.wf8kHz16bitMonoITU, 7, 8, 8000)]
        public void RecordWritesAWaveOfTheFormatForTheTimeNotPaused(TxWAVFORMATS format, short tag, short bits, int bytesPerSecond)
        {
            var record = Place(new AxetRecord());
            record.OnDone += (s, e) => events.Add("done");
            record.SourceFormatID = format;
            record.SourceFileName = Temp(".wav");
            // Started before activation, so the clock can only overstate the time spent recording.
            var clock = Stopwatch.StartNew();
            record.DeviceActive = true;
            // Records until 0.5 s, pauses until 1.5 s, records again until 2.0 s, so about 1.0 s
            // of sound should be written.
            Pump(() => clock.ElapsedMilliseconds >= 500);
            record.DevicePause = true;
            var paused = Stopwatch.StartNew();
            Assert.True(record.DevicePause);
            Pump(() => clock.ElapsedMilliseconds >= 1500);
            paused.Stop();
            record.DevicePause = false;
            Pump(() => clock.ElapsedMilliseconds >= 2000);
            record.DeviceActive = false;
            // Total minus paused, for example 2.0 - 1.0 = 1.0 s; the file may fall up to 0.1 s
            // short of this but not exceed it.
            double seconds = clock.Elapsed.TotalSeconds - paused.Elapsed.TotalSeconds;
            Pump(() => events.Count > 0);
            Assert.Equal(new[] { "done" }, events);

            Wave wave = Wave.Read(record.SourceFileName);
            Assert.Equal(new object[] { tag, (short)1, 8000, bits, bytesPerSecond }, new object[] { wave.Tag, wave.Channels, wave.SamplesPerSec, wave.BitsPerSample, wave.AvgBytesPerSec });
            Assert.InRange(wave.Seconds, seconds - 0.1, seconds);
            // The file is the header, 44 bytes for tag 1 and 46 otherwise, plus the data, plus one
            // pad byte when the data length is odd.
            Assert.Equal(new FileInfo(record.SourceFileName).Length, (tag == 1 ? 44 : 46) + wave.DataBytes + (wave.DataBytes & 1));
        }

        // Opens the line device as Form1_Load and CheckActive do; its handlers log the call's events,
        // and the one for OnDisconnected hangs up as Form1's does.
        AxetLine OpenLine()
        {
            var line = Place(new AxetLine());
            line.OnCallBegin += (s, e) => events.Add("begin " + e.callHandle);
            line.OnConnected += (s, e) => events.Add("connected");
            // This CallHangup runs inside the dispatch of OnDisconnected, nested in whatever
            // raised it.
            line.OnDisconnected += (s, e) => { events.Add("disconnected"); line.CallHangup(); };
            line.OnIdle += (s, e) => events.Add("idle");
            line.OnCallEnd += (s, e) => events.Add("end");
            line.OnSilence += (s, e) => events.Add("silence");
            line.DeviceID = 0;
            // Device 0 is the only one reported, and its name is the first entry of DeviceList.
            Assert.Equal(1, line.DeviceCount);
            Assert.Equal(line.DeviceName, line.DeviceList[0]);
            line.DeviceActive = true;
            Assert.True(line.DeviceActive);
            return line;
        }

        [Fact]
        public void LineDialsConnectsAndHangsUp()
        {
            var line = OpenLine();
            line.CallPhoneNumber = "01632960000";
            Assert.True(line.CallDial());
            Pump(() => events.Contains("connected"));
            // The begin label carries the handle from the event, which must match CallHandle read
            // afterwards.
            Assert.Equal(new[] { "begin " + line.CallHandle, "connected" }, events);
            Assert.True(line.CallActive);
            Assert.Equal(1, line.CallOrigin);
            Assert.Equal("01632960000", line.CallConnectedIDNumber);

            events.Clear();
            Assert.True(line.CallHangup());
            Pump(() => events.Contains("end"));
            Assert.Equal(new[] { "disconnected", "idle", "end" }, events);
            Assert.Equal("LINEDISCONNECTMODE_NORMAL", line.StringLINEDISCONNECTMODE(line.CallDisconnectMode));
            // Hanging up a call that has already ended fails, and ErrorText starts with the
            // error's name.
            Assert.False(line.CallHangup());
            Assert.StartsWith("LINEERR_INVALCALLHANDLE", line.ErrorText);
        }

        [Fact]
        public void SilenceMonitoringOfAConnectedCallRaisesOnSilence()
        {
            var line = OpenLine();
            line.CallMonitorSilenceActive = true;
            // Monitoring can't be turned on before a call is connected; the property still reads
            // false.
            Assert.False(line.CallMonitorSilenceActive);
            line.CallPhoneNumber = "01632960000";
            line.CallDial();
            Pump(() => events.Contains("connected"));
            line.CallMonitorSilenceDuration = 400;
            // Timed from just before monitoring starts, OnSilence must arrive between 400 and 2000
            // ms later.
            var clock = Stopwatch.StartNew();
            line.CallMonitorSilenceActive = true;
            Pump(() => events.Contains("silence"));
            Assert.InRange(clock.ElapsedMilliseconds, 400, 2000);
        }

        [Fact]
        public void PhoneHookSwitchVolumeAndGainRaiseTheirEvents()
        {
            var phone = Place(new AxetPhone());
            phone.OnError += (s, e) => events.Add("error");
            phone.OnSpeakerphoneHookSwitch += (s, e) => events.Add("hook " + phone.SpeakerphoneMicrophoneAndSpeaker);
            phone.OnSpeakerphoneVolume += (s, e) => events.Add("volume " + phone.SpeakerphoneVolume);
            phone.OnSpeakerphoneGain += (s, e) => events.Add("gain " + phone.SpeakerphoneGain);
            phone.OnPhoneState += (s, e) => events.Add("state " + phone.DeviceState.ToString("X") + " " + phone.DeviceStateDetails);
            phone.SpeakerphoneVolume = 100;
            // Before the device is active the set is refused, the volume reads 0, and the first
            // logged event is error.
            Assert.Equal(0, phone.SpeakerphoneVolume);
            phone.DeviceActive = true;
            Assert.True(phone.SpeakerphoneOnHook);
            // Going off-hook, volume 0x8000 (32768) and gain 0x4000 (16384) each log their own
            // event followed by a state event.
            phone.SpeakerphoneMicrophoneAndSpeaker = true;
            phone.SpeakerphoneVolume = 0x8000;
            phone.SpeakerphoneGain = 0x4000;
            Assert.False(phone.SpeakerphoneOnHook);
            // Seven labels: the early error, then one event and one state event for each of the
            // three changes.
            Pump(() => events.Count >= 7);
            Assert.Equal(new[] { "error", "hook True", "state 1000 8", "volume 32768", "state 2000 32768", "gain 16384", "state 4000 16384" }, events);
        }

        [Fact]
        public void AWrapperThrowsNamingTheMemberUntilItsControlIsMade()
        {
            // Never placed, so no underlying control is made; no form owns it, so using disposes
            // it.
            using (var play = new AxetPlay())
            {
                // Setting a property in that state throws, and the message names the member.
                var e = Assert.Throws<AxetTT37.AxHost.InvalidActiveXStateException>(() => play.DeviceActive = true);
                Assert.Contains("DeviceActive", e.Message);
            }
        }
    }
}
