// Part of the stand-ins for the telephony controls: the WAV file format, as etPlay reads a file's
// header and etRecord writes one.
namespace cyraTia
{
    using System.IO;
    using System.Text;

    /// <summary>
    /// A WAV file's format (its "fmt " chunk) and the length of its sound data.
    /// </summary>
    public sealed class Wave
    {
        public const short Pcm = 1;
        public const short MuLaw = 7;

        public short Tag;
        public short Channels;
        public int SamplesPerSec;
        public int AvgBytesPerSec;
        public short BlockAlign;
        public short BitsPerSample;
        public int DataBytes;

        public double Seconds
        {
            get { return (double)DataBytes / AvgBytesPerSec; }
        }

        /// <summary>
        /// Reads the format and data length of the WAV file at path; a data chunk that claims more
        /// than the file holds counts as long as the file.
        /// </summary>
        public static Wave Read(string path)
        {
            using (var reader = new BinaryReader(File.OpenRead(path)))
            {
                if (Id(reader) != "RIFF" || reader.ReadInt32() < 4 || Id(reader) != "WAVE")
                {
                    throw new InvalidDataException("not a WAVE file");
                }
                Wave wave = null;
                while (true)
                {
                    string id = Id(reader);
                    int size = reader.ReadInt32();
                    long next = reader.BaseStream.Position + size + (size & 1);
                    if (id == "fmt ")
                    {
                        wave = new Wave { Tag = reader.ReadInt16(), Channels = reader.ReadInt16(), SamplesPerSec = reader.ReadInt32(), AvgBytesPerSec = reader.ReadInt32(), BlockAlign = reader.ReadInt16(), BitsPerSample = reader.ReadInt16() };
                        if (wave.AvgBytesPerSec <= 0 || wave.BlockAlign <= 0)
                        {
                            throw new InvalidDataException("bad format chunk");
                        }
                    }
                    else if (id == "data")
                    {
                        if (wave == null)
                        {
                            throw new InvalidDataException("no format chunk before the data");
                        }
                        wave.DataBytes = (int)System.Math.Min(size, reader.BaseStream.Length - reader.BaseStream.Position);
                        return wave;
                    }
                    reader.BaseStream.Position = next;
                }
            }
        }

        /// <summary>
        /// Writes the RIFF header of a file of this format with dataBytes of sound at the stream's start.
        /// </summary>
        public void WriteHeader(Stream stream, int dataBytes)
        {
            int formatBytes = Tag == Pcm ? 16 : 18;
            stream.Position = 0;
            var writer = new BinaryWriter(stream, Encoding.ASCII, true);
            writer.Write(Encoding.ASCII.GetBytes("RIFF"));
            writer.Write(4 + 8 + formatBytes + 8 + dataBytes + (dataBytes & 1));
            writer.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
            writer.Write(formatBytes);
            writer.Write(Tag);
            writer.Write(Channels);
            writer.Write(SamplesPerSec);
            writer.Write(AvgBytesPerSec);
            writer.Write(BlockAlign);
            writer.Write(BitsPerSample);
            if (formatBytes == 18)
            {
                writer.Write((short)0);
            }
            writer.Write(Encoding.ASCII.GetBytes("data"));
            writer.Write(dataBytes);
            writer.Flush();
        }

        private static string Id(BinaryReader reader)
        {
            return Encoding.ASCII.GetString(reader.ReadBytes(4));
        }
    }
}
