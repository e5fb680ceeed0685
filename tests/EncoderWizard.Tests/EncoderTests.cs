/*
 * Exercises the Base64, QuotedPrintable and yEnc encoders plus Checksum and HMACMD5, each inside a
 * NoticeCloser so that a notice shown on construction is closed instead of blocking. Inputs are
 * known vectors or seeded random bytes, and each encoding is decoded back and compared with its
 * input. yEnc is also checked for catching altered data through its size and CRC. Bytes and Text
 * map each char to one byte and back, so characters up to U+00FF, such as é, survive as single
 * bytes.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using ZalviTix.EncoderWizard;
using Xunit;

namespace ZalviTix.Tests
{
    public class EncoderTests
    {
        static byte[] Bytes(string s) => s.Select(c => (byte)c).ToArray();
        static string Text(byte[] b) => new string(b.Select(x => (char)x).ToArray());

        [Fact]
        public void Base64EncodesAndDecodesBehindTheNotice()
        {
            using (var closer = new NoticeCloser())
            {
                var b64 = new Base64();
                Assert.Equal(1, closer.Closed); // no unlock code: the notice showed and was closed

                string text = "Man";
                // Three bytes make four characters with no padding. "TWE=" carries two bytes with
                // one pad character, and the same text without '=' must decode too.
                Assert.Equal("TWFu", b64.EncodeData(ref text));
                text = "TWE=";
                Assert.Equal("Ma", b64.DecodeData(ref text));
                text = "TWE"; // unpadded
                Assert.Equal("Ma", b64.DecodeData(ref text));

                // 200 bytes give 268 Base64 characters (67 groups of four), so the lines run 76,
                // 76, 76 and 40. Joining them must equal the framework's unbroken output, which
                // shows that only CRLF breaks were added.
                var data = new byte[200];
                new Random(3).NextBytes(data);
                byte[] encoded = b64.EncodeData(ref data);
                string[] lines = Text(encoded).Split(new[] { "\r\n" }, StringSplitOptions.None);
                Assert.Equal(76, lines[0].Length);
                Assert.Equal(Convert.ToBase64String(data), string.Concat(lines));
                Assert.Equal(data, b64.DecodeData(ref encoded));
            }
        }

        [Fact]
        public void Base64WritesOverALongerFile()
        {
            using (new NoticeCloser())
            {
                var b64 = new Base64();
                string file = Path.GetTempFileName();
                // The file starts at 100 bytes, so getting exactly the four encoded characters
                // back shows the file is cut to the new length rather than overwritten in place.
                File.WriteAllBytes(file, new byte[100]);
                string text = "Man";
                b64.EncodeDataToFile(ref text, file);
                Assert.Equal("TWFu", File.ReadAllText(file));
                File.WriteAllBytes(file, new byte[100]);
                text = "TWFu";
                b64.DecodeDataToFile(ref text, file);
                Assert.Equal("Man", File.ReadAllText(file));
            }
        }

        [Fact]
        public void QuotedPrintableEscapesBreaksLongLinesAndDecodesBack()
        {
            using (new NoticeCloser())
            {
                var qp = new QuotedPrintable();
                // The input holds '=' and é (0xE9), which must be escaped, then a hard CRLF break.
                // It ends with 40 words joined by spaces, 199 characters, which is long enough to
                // need soft breaks.
                byte[] data = Bytes("a=b \u00e9\r\n" + string.Join(" ", Enumerable.Repeat("word", 40)));
                byte[] encoded = qp.EncodeData(ref data);
                string text = Text(encoded);
                // '=' becomes =3D, é becomes =E9, and the hard break stays a CRLF.
                Assert.StartsWith("a=3Db =E9\r\n", text);
                string[] lines = text.Split(new[] { "\r\n" }, StringSplitOptions.None);
                Assert.True(lines.Length > 2);
                // Every line between the first, which ends at the hard break, and the last must
                // end in '=', the soft-break marker.
                Assert.All(lines.Take(lines.Length - 1).Skip(1), l => Assert.EndsWith("=", l));
                Assert.All(lines, l => Assert.True(l.Length <= 77, l));
                Assert.Equal(data, qp.DecodeData(ref encoded));
            }
        }

        [Fact]
        public void QuotedPrintableKeepsEscapesWholeInLongWordsAndEncodesManyLongLinks()
        {
            using (new NoticeCloser())
            {
                var qp = new QuotedPrintable();
                string link = "<a href=\"https://example.org/" + new string('p', 120) + "\">link</a>";
                // words of 70 to 77 letters, each ending in an accented one, so its escape falls near the line's end;
                // and HTML with many long links, which needs two soft breaks in some 72 bytes
                foreach (string text in new[] { string.Join("\r\n", Enumerable.Range(70, 8).Select(n => new string('a', n) + "\u00e9")),
                                                string.Join(" ", Enumerable.Repeat(link, 60)) })
                {
                    // Each escape takes three characters, so an é ending a 70- to 77-letter word
                    // lands where a line break could fall inside it, and only an escape kept whole
                    // decodes back to the input.
                    byte[] data = Bytes(text);
                    byte[] encoded = qp.EncodeData(ref data);
                    Assert.Equal(data, qp.DecodeData(ref encoded));
                }
            }
        }

        [Fact]
        public void QuotedPrintableDecodesLowercaseHexAndBareLineFeedBreaks()
        {
            using (new NoticeCloser())
            {
                var qp = new QuotedPrintable();
                // =e9 uses lowercase hex, and "=\n" is a soft break ended by a bare line feed,
                // which must vanish so that au and lait join.
                string text = "caf=e9 au=\nlait";
                Assert.Equal("caf\u00e9 aulait", qp.DecodeData(ref text));
            }
        }

        [Fact]
        public void YEncRoundTripCarriesTheCrcAndCatchesDamage()
        {
            using (new NoticeCloser())
            {
                var y = new yEnc();
                byte[] check = Bytes("123456789");
                // yEnc adds 42 to each byte modulo 256, so "789" encodes to "abc", which the
                // damage check below relies on.
                string encoded = Text(y.EncodeData(ref check));
                Assert.Contains("crc32=cbf43926 ", encoded); // the CRC-32 check value

                var data = new byte[6000];
                new Random(7).NextBytes(data);
                // 214 + 42 wraps to 0 and 0xE3 + 42 wraps to 13, so these output bytes must be
                // escaped.
                data[0] = 214; data[1] = 0xe3; data[2] = 0xdf; // become NUL, CR and LF, which are escaped
                byte[] enc = y.EncodeData(ref data);
                string name = ""; int crc = 0; bool good = false;
                // Besides the bytes, DecodeData returns the name from the header, the CRC it
                // found, and whether the size and CRC matched.
                Assert.Equal(data, y.DecodeData(ref enc, ref name, ref crc, ref good));
                Assert.True(good);
                Assert.Equal("SSI", name);

                var crc32 = new CRC32("");
                foreach (byte b in data) crc32.Update(b);
                // The reported crc must equal a CRC-32 computed separately, byte by byte, over the
                // original data.
                Assert.Equal(crc32.CalculatedCRC, crc);

                string damaged = Text(enc);
                // Deleting one character ten places into the first data line changes the decoded
                // bytes, so the check must fail.
                damaged = damaged.Remove(damaged.IndexOf("\r\n") + 10, 1);
                y.DecodeData(ref damaged, ref name, ref crc, ref good);
                Assert.False(good);

                // The decoded size stays at 9 bytes, so only the CRC can catch this change.
                damaged = encoded.Replace("abc", "abd"); // same length, "123456789" becomes "12345678:"
                y.DecodeData(ref damaged, ref name, ref crc, ref good);
                Assert.False(good);
            }
        }

        [Fact]
        public void YEncSplitsAFileIntoPartsAndJoinsThem()
        {
            using (new NoticeCloser())
            {
                var y = new yEnc();
                var data = new byte[250];
                new Random(5).NextBytes(data);
                var parts = new StringBuilder();
                for (int part = 1; part <= 3; part++)
                {
                    // Parts take bytes 0-99, 100-199 and 200-249, each with its number, the count
                    // 3 and the total 250. The ypart ranges are therefore 1-based and inclusive:
                    // 1-100, 101-200 and 201-250.
                    byte[] slice = data.Skip((part - 1) * 100).Take(100).ToArray();
                    parts.Append(Text(y.EncodeData(ref slice, "my dictation.wav", part, 3, data.Length)));
                }
                string posting = parts.ToString();
                Assert.Contains("=ypart begin=101 end=200\r\n", posting);
                Assert.Contains("=ypart begin=201 end=250\r\n", posting);

                byte[] encoded = Bytes(posting);
                string name = ""; int crc = 0; bool good = false;
                // Decoding the concatenated posting joins the parts in order and takes the name
                // from the header.
                Assert.Equal(data, y.DecodeData(ref encoded, ref name, ref crc, ref good));
                Assert.True(good);
                Assert.Equal("my dictation.wav", name);

                int at = posting.IndexOf("\r\n", posting.IndexOf("=ypart begin=101")) + 5; // in part 2's data
                // The character becomes q, or r if it already is q, so the posting always changes.
                string damaged = posting.Substring(0, at) + (posting[at] == 'q' ? 'r' : 'q') + posting.Substring(at + 1);
                y.DecodeData(ref damaged, ref name, ref crc, ref good);
                Assert.False(good);
            }
        }

        [Fact]
        public void ChecksumIsTheComplementOfTheByteSum()
        {
            using (new NoticeCloser())
            {
                var sum = new Checksum();
                byte[] data = { 1, 2 };
                // The sum 1 + 2 = 3, and its eight-bit complement is 0xFC.
                Assert.Equal(0xFC, sum.ComputeChecksum(ref data));
                string file = Path.GetTempFileName();
                File.WriteAllBytes(file, new byte[] { 0x80, 0x80, 5 });
                // The sum 0x80 + 0x80 + 5 = 0x105 keeps only its low byte, 5, whose complement is
                // 0xFA.
                Assert.Equal(0xFA, sum.ComputeFileChecksum(file));
            }
        }

        [Fact]
        public void HMACMD5GivesTheRfc2104Digests()
        {
            using (new NoticeCloser())
            {
                var hmac = new HMACMD5();
                string data = "what do ya want for nothing?";
                // ConvertDigestToHex gives lowercase hex, and the expected strings are fixed
                // digests for these keys and data.
                Assert.Equal("750c783e6ab0b503eaa86e310a5db738", HMACMD5.ConvertDigestToHex(hmac.ComputeDigest(ref data, "Jefe")));
                byte[] dd = Enumerable.Repeat((byte)0xDD, 50).ToArray();
                // The key is sixteen 0xAA characters, each one byte, and the data is fifty 0xDD
                // bytes.
                Assert.Equal("56be34521d144c88dbb8c733f0e8b3f6", HMACMD5.ConvertDigestToHex(hmac.ComputeDigest(ref dd, new string('\u00aa', 16))));
            }
        }
    }
}
