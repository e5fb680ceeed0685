// Stand-in for the media player ActiveX control (a host program) that Form4, the mini transcription
// player, hosts through AxWMPLib.AxWindowsMediaPlayer. It plays no sound: the control object reads
// the length of the WAV file named in URL and moves its position through it in real time at the set
// rate, with the members Form4 calls (Ctlcontrols.play, pause, stop, currentPosition,
// currentPositionString, settings.rate and volume, currentMedia.duration, PositionChange).
namespace WMPLib
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;

    [Guid("6BF52A52-394A-11D3-B153-00C04F79FAA6")]
    public class WindowsMediaPlayer
    {
        private string url = "";
        private double position;
        private DateTime? since;

        public WindowsMediaPlayer()
        {
            Ctlcontrols = new Controls(this);
            settings = new Settings(this);
            currentMedia = new Media(0);
        }

        /// <summary>
        /// Raised with the old and the new position when the position is set.
        /// </summary>
        public event Action<double, double> PositionChange;

        public Controls Ctlcontrols { get; }

        public Settings settings { get; }

        public Media currentMedia { get; private set; }

        public bool enabled { get; set; } = true;

        /// <summary>
        /// The file to play; setting it loads the file and starts playing it from the start.
        /// </summary>
        public string URL
        {
            get { return url; }
            set
            {
                url = value ?? "";
                position = 0;
                currentMedia = new Media(WaveSeconds(url));
                since = DateTime.Now;
            }
        }

        /// <summary>
        /// Seconds from the start; back at 0, stopped, once the end is reached.
        /// </summary>
        private double Position
        {
            get
            {
                if (since == null)
                {
                    return position;
                }
                double now = position + (DateTime.Now - since.Value).TotalSeconds * settings.rate;
                if (now < currentMedia.duration)
                {
                    return now;
                }
                since = null;
                position = 0;
                return 0;
            }
            set
            {
                double old = Position;
                position = Math.Max(0, Math.Min(value, currentMedia.duration));
                if (since != null)
                {
                    since = DateTime.Now;
                }
                PositionChange?.Invoke(old, position);
            }
        }

        /// <summary>
        /// The length in seconds of a WAV file, read as the play control's stand-in reads it; 0 for a
        /// missing or other file.
        /// </summary>
        private static double WaveSeconds(string file)
        {
            try
            {
                return cyraTia.Wave.Read(file).Seconds;
            }
            catch (Exception e) when (e is IOException || e is InvalidDataException || e is UnauthorizedAccessException || e is ArgumentException || e is NotSupportedException)
            {
                return 0;
            }
        }

        public class Controls
        {
            private readonly WindowsMediaPlayer player;

            internal Controls(WindowsMediaPlayer player)
            {
                this.player = player;
            }

            public double currentPosition
            {
                get { return player.Position; }
                set { player.Position = value; }
            }

            public string currentPositionString
            {
                get
                {
                    int seconds = (int)player.Position;
                    return string.Format("{0:00}:{1:00}", seconds / 60, seconds % 60);
                }
            }

            public void play()
            {
                if (player.since == null && player.currentMedia.duration > 0)
                {
                    player.since = DateTime.Now;
                }
            }

            public void pause()
            {
                player.position = player.Position;
                player.since = null;
            }

            public void stop()
            {
                player.since = null;
                player.position = 0;
            }
        }

        public class Settings
        {
            private readonly WindowsMediaPlayer player;
            private double speed = 1;

            internal Settings(WindowsMediaPlayer player)
            {
                this.player = player;
            }

            /// <summary>
            /// The playing speed; a change takes effect from the current position.
            /// </summary>
            public double rate
            {
                get { return speed; }
                set
                {
                    player.position = player.Position;
                    if (player.since != null)
                    {
                        player.since = DateTime.Now;
                    }
                    speed = value;
                }
            }

            public int volume { get; set; } = 50;
        }

        public class Media
        {
            internal Media(double duration)
            {
                this.duration = duration;
            }

            public double duration { get; }
        }
    }
}

namespace AxWMPLib
{
    using WMPLib;

    public class _WMPOCXEvents_PositionChangeEvent
    {
        public double oldPosition;
        public double newPosition;

        public _WMPOCXEvents_PositionChangeEvent(double oldPosition, double newPosition)
        {
            this.oldPosition = oldPosition;
            this.newPosition = newPosition;
        }
    }

    public delegate void _WMPOCXEvents_PositionChangeEventHandler(object sender, _WMPOCXEvents_PositionChangeEvent e);

    /// <summary>
    /// The wrapper a form holds; its members are the control object's.
    /// </summary>
    public class AxWindowsMediaPlayer : AxetTT37.AxHost
    {
        private WindowsMediaPlayer ocx;

        public AxWindowsMediaPlayer() : base("6BF52A52-394A-11D3-B153-00C04F79FAA6")
        {
        }

        public event _WMPOCXEvents_PositionChangeEventHandler PositionChange;

        public string URL
        {
            get { return Ocx("URL").URL; }
            set { Ocx("URL").URL = value; }
        }

        public WindowsMediaPlayer.Controls Ctlcontrols => Ocx("Ctlcontrols").Ctlcontrols;

        public WindowsMediaPlayer.Settings settings => Ocx("settings").settings;

        public WindowsMediaPlayer.Media currentMedia => Ocx("currentMedia").currentMedia;

        public bool Ctlenabled
        {
            get { return Ocx("Ctlenabled").enabled; }
            set { Ocx("Ctlenabled").enabled = value; }
        }

        protected override void AttachInterfaces()
        {
            ocx = (WindowsMediaPlayer)GetOcx();
        }

        protected override void CreateSink()
        {
            ocx.PositionChange += RaisePositionChange;
        }

        protected override void DetachSink()
        {
            ocx.PositionChange -= RaisePositionChange;
        }

        private void RaisePositionChange(double oldPosition, double newPosition)
        {
            PositionChange?.Invoke(this, new _WMPOCXEvents_PositionChangeEvent(oldPosition, newPosition));
        }

        private WindowsMediaPlayer Ocx(string member)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException(member, ActiveXInvokeKind.PropertyGet);
            }
            return ocx;
        }
    }
}
