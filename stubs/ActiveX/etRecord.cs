// Stand-in for the telephony record control (etRecord), a device with no sound here. While it is
// active and not paused it writes to the WAV file named in SourceFileName the silence that the
// time gone by holds, in the SourceFormatID format; closing it completes the file's header and
// raises OnDone. A file it cannot make gives OnError, with ErrorText saying why.
namespace cyraTia
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.IO;
    using System.Runtime.InteropServices;

    [Guid("431dfa11-6af6-41ae-903f-8e89274a0ca4")]
    public class etRecord : Device<IetRecordEvents>, IetRecord
    {
        /// <summary>
        /// The formats, with the byte a sample of silence is. The ITU one is G.711 mu-law, the ITU
        /// telephone code for 16-bit sound in 8 bits a sample.
        /// </summary>
        private static readonly Dictionary<TxWAVFORMATS, Tuple<string, Wave, byte>> Formats = new Dictionary<TxWAVFORMATS, Tuple<string, Wave, byte>>
        {
            { TxWAVFORMATS.wf8kHz8bitMono, Tuple.Create("8 kHz, 8 bit, Mono", new Wave { Tag = Wave.Pcm, Channels = 1, SamplesPerSec = 8000, AvgBytesPerSec = 8000, BlockAlign = 1, BitsPerSample = 8 }, (byte)0x80) },
            { TxWAVFORMATS.wf8kHz16bitMono, Tuple.Create("8 kHz, 16 bit, Mono", new Wave { Tag = Wave.Pcm, Channels = 1, SamplesPerSec = 8000, AvgBytesPerSec = 16000, BlockAlign = 2, BitsPerSample = 16 }, (byte)0) },
            { TxWAVFORMATS.wf8kHz16bitMonoITU, Tuple.Create("8 kHz, 16 bit, Mono, ITU G.711 mu-law", new Wave { Tag = Wave.MuLaw, Channels = 1, SamplesPerSec = 8000, AvgBytesPerSec = 8000, BlockAlign = 1, BitsPerSample = 8 }, (byte)0xFF) },
        };

        private readonly Stopwatch recorded = new Stopwatch();
        private FileStream file;
        private Tuple<string, Wave, byte> format;
        private int written;

        public string SourceFileName { get; set; } = "";

        public TxWAVFORMATS SourceFormatID { get; set; }

        public string SourceFormatName
        {
            get { return Formats[SourceFormatID].Item1; }
        }

        public int DeviceDelay { get; set; }

        public bool DeviceActive
        {
            get { return file != null; }
            set
            {
                if (value == DeviceActive)
                {
                    return;
                }
                if (!value)
                {
                    Close();
                    Raise(sink => sink.OnDone());
                    return;
                }
                format = Formats[SourceFormatID];
                try
                {
                    file = new FileStream(SourceFileName, FileMode.Create);
                }
                catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException)
                {
                    Fail(SourceFileName + ": " + e.Message, sink => sink.OnError());
                    return;
                }
                format.Item2.WriteHeader(file, 0);
                written = 0;
                recorded.Restart();
                Follow();
            }
        }

        /// <summary>
        /// Pausing an active recording stops its clock until it is resumed.
        /// </summary>
        public bool DevicePause
        {
            get { return file != null && !recorded.IsRunning; }
            set
            {
                if (file == null)
                {
                    return;
                }
                Write();
                if (value)
                {
                    recorded.Stop();
                }
                else
                {
                    recorded.Start();
                }
            }
        }

        protected override bool Running
        {
            get { return file != null; }
        }

        protected override void Tick()
        {
            Write();
        }

        public override void Dispose()
        {
            Close();
            base.Dispose();
        }

        /// <summary>
        /// Writes the silence of the time recorded since the last write.
        /// </summary>
        private void Write()
        {
            Wave wave = format.Item2;
            int due = (int)(recorded.Elapsed.TotalSeconds * wave.AvgBytesPerSec) / wave.BlockAlign * wave.BlockAlign;
            var silence = new byte[due - written];
            for (int i = 0; i < silence.Length; i++)
            {
                silence[i] = format.Item3;
            }
            file.Write(silence, 0, silence.Length);
            written = due;
        }

        private void Close()
        {
            if (file == null)
            {
                return;
            }
            Write();
            if ((written & 1) == 1)
            {
                file.WriteByte(0);
            }
            format.Item2.WriteHeader(file, written);
            file.Dispose();
            file = null;
            recorded.Reset();
        }
    }
}
