// Stand-in for the telephony play control (etPlay), a device with no sound here. It reads the WAV
// file named in SourceFileName and, while active, advances its position in real time: in seconds,
// percent and bytes of the file's sound; setting a position seeks. At the end it starts again and
// raises OnLoop when DeviceLoop is set, else it closes and raises OnDone. A file it cannot read
// gives OnError, with ErrorText saying why.
namespace cyraTia
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Position is kept as a start offset plus a Stopwatch. Seek clamps the offset to between 0 and
    /// the file's length in seconds and restarts the watch, and PositionSecond adds the elapsed
    /// time to that offset, capped at the length. The byte and percent positions are derived from
    /// the second count, with bytes rounded down to a whole block, and their setters convert back
    /// to seconds before seeking. With no file loaded, every position reads 0 and seeking does
    /// nothing. Activation loads the file and seeks to 0. Tick, once offset plus elapsed time
    /// reaches the length, either seeks to 0 for a loop or drops the file. Setting SourceFileName
    /// also drops the loaded file, so DeviceActive reads false until it is set again.
    /// </summary>
    [Guid("1dec032f-0253-4880-be67-65bf74cdfd2c")]
    public class etPlay : TeleControl<IetPlayEvents>, IetPlay
    {
        private readonly Stopwatch played = new Stopwatch();
        private Wave source;
        private double start;
        private string sourceFileName = "";

        public bool DeviceLoop { get; set; }

        public bool DeviceActive
        {
            get { return source != null; }
            set
            {
                if (value == DeviceActive)
                {
                    return;
                }
                if (!value)
                {
                    source = null;
                    return;
                }
                try
                {
                    source = Wave.Read(SourceFileName);
                }
                catch (Exception e) when (e is IOException || e is InvalidDataException || e is UnauthorizedAccessException || e is ArgumentException)
                {
                    Fail(SourceFileName + ": " + e.Message, sink => sink.OnError());
                    return;
                }
                Seek(0);
                Follow();
            }
        }

        /// <summary>
        /// A new file closes the one playing; it plays from the next activation.
        /// </summary>
        public string SourceFileName
        {
            get { return sourceFileName; }
            set
            {
                source = null;
                sourceFileName = value;
            }
        }

        public float PositionSecond
        {
            get { return source == null ? 0 : (float)Math.Min(start + played.Elapsed.TotalSeconds, source.Seconds); }
            set { Seek(value); }
        }

        public int PositionByte
        {
            get { return source == null ? 0 : (int)(PositionSecond * source.AvgBytesPerSec) / source.BlockAlign * source.BlockAlign; }
            set { Seek(source == null ? 0 : (double)value / source.AvgBytesPerSec); }
        }

        public int PositionPercent
        {
            get { return source == null || source.DataBytes == 0 ? 0 : (int)(100 * PositionSecond / source.Seconds); }
            set { Seek(source == null ? 0 : value * source.Seconds / 100); }
        }

        protected override bool Running
        {
            get { return source != null; }
        }

        protected override void Tick()
        {
            if (start + played.Elapsed.TotalSeconds < source.Seconds)
            {
                return;
            }
            if (DeviceLoop)
            {
                Seek(0);
                Raise(sink => sink.OnLoop());
            }
            else
            {
                source = null;
                Raise(sink => sink.OnDone());
            }
        }

        private void Seek(double seconds)
        {
            if (source == null)
            {
                return;
            }
            start = Math.Max(0, Math.Min(seconds, source.Seconds));
            played.Restart();
        }

        // The members below are kept as set; no caller needs more of them.
        public string DeviceName { get; set; }
        public int DeviceCount { get; set; }
        public StdVCL.IStrings DeviceList { get; set; }
        public int DeviceID { get; set; }
        public bool PopupOnDone { get; set; }
        public bool PopupOnLoaded { get; set; }
        public bool PopupOnLoop { get; set; }
        public bool PopupOnTimer { get; set; }
        public bool PopupOnWarning { get; set; }
        public bool SourceBufferActive { get; set; }
        public int SourceBufferHandle { get; set; }
        public StdVCL.IStrings SourceBufferList { get; set; }
        public int SourceFormatAvgBytesPerSec { get; set; }
        public int SourceFormatBitsPerSample { get; set; }
        public int SourceFormatBlockAlign { get; set; }
        public int SourceFormatBytes { get; set; }
        public int SourceFormatChannels { get; set; }
        public TxWAVFORMATS SourceFormatID { get; set; }
        public string SourceFormatName { get; set; }
        public int SourceFormatSamplesPerSec { get; set; }
        public float SourceFormatSeconds { get; set; }
        public int SourceFormatTag { get; set; }
        public bool SourceValid { get; set; }
        public int DeviceDelay { get; set; }
        public bool DevicePause { get; set; }
        public int DeviceTimeout { get; set; }
        public bool DeviceWait { get; set; }
        public int SourceMaxSize { get; set; }
        public bool TimerEnabled { get; set; }
        public uint TimerInterval { get; set; }
        public bool VolumeDefault { get; set; }
        public bool VolumeEnabled { get; set; }
        public bool VolumeReset { get; set; }
        public int VolumePosition { get; set; }
        public int ErrorNumber { get; set; }
        public string AboutLevel { get; set; }
        public int SourceBufferCount { get; set; }
        public string SourceBufferAuthor { get; set; }
        public string SourceBufferCategory { get; set; }
        public string SourceBufferComments { get; set; }
        public string SourceBufferCopyright { get; set; }
        public DateTime SourceBufferCreationDate { get; set; }
        public string SourceBufferKeywords { get; set; }
        public string SourceBufferSubject { get; set; }
        public string SourceBufferName { get; set; }
        public int SourceBufferMemoryPointer { get; set; }
        public bool DeviceCODECsEnabled { get; set; }
        public int SourceBufferBytes { get; set; }
        public bool VolumeLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool FillErrorStrings(bool bWarning, int lSetError) => default(bool);
        public string StringWAVEERR(int iValue) => default(string);
        public bool PositionLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool SourceBufferCreateBuffer(int size) => default(bool);
        public bool SourceBufferDeleteAfter(float position) => default(bool);
        public bool SourceBufferDeleteBefore(float position) => default(bool);
        public bool SourceBufferFreeBuffer() => default(bool);
        public bool SourceBufferLoadFromBuffer(string sHandle) => default(bool);
        public bool SourceBufferLoadFromFile(string sFileName) => default(bool);
        public bool SourceBufferLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool SourceBufferSaveToFile(string sFileName) => default(bool);
        public bool SourceFormatLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool SourceLogProperties(string title, string parentProp, string indent) => default(bool);
        public bool TimerLogProperties(string title, string parentProp, string indent) => default(bool);
    }
}
