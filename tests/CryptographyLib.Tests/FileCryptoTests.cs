/*
 * Tests FileCrypto, which encrypts or decrypts one file into another on a background thread and
 * reports through the FileStatus and FileComplete events. It round-trips each algorithm, makes
 * repeated calls on one instance with changing names and passwords, and checks the exceptions for
 * missing settings. It also covers a wrong password and a separately compiled program that must
 * keep running after a failed decryption. Temp gives each test fresh file names, and Run turns the
 * asynchronous call into a blocking one by waiting for the completion event.
 */
using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using DrasaRel.CryptographyLib;
using Microsoft.CSharp;
using Xunit;

namespace CryptographyLib.Tests
{
    public class FileCryptoTests
    {
        /// <summary>
        /// A GUID in each name keeps the files of different tests and runs apart, and the given
        /// suffix becomes the extension, so ".wav" gives fc_ followed by 32 hex digits and .wav in
        /// the temp folder.
        /// </summary>
        static string Temp(string name) => Path.Combine(Path.GetTempPath(), "fc_" + Guid.NewGuid().ToString("N") + name);

        // Runs Encrypt or Decrypt as a caller does and waits for its FileComplete event.
        static FileCompleteEventArgs Run(FileCrypto crypto, bool encrypt)
        {
            FileCompleteEventArgs done = null;
            // The handler sets done before Set, so once WaitOne returns, done holds the event's
            // arguments. The 20-second limit fails the test instead of hanging when no
            // FileComplete arrives.
            var signal = new ManualResetEvent(false);
            FileCompleteEventHandler handler = (s, e) => { done = e; signal.Set(); };
            crypto.FileComplete += handler;
            if (encrypt) crypto.Encrypt(); else crypto.Decrypt();
            Assert.True(signal.WaitOne(20000));
            // Without this removal, a later Run on the same instance would also fire this closure
            // and set a signal that nobody waits on.
            crypto.FileComplete -= handler;
            return done;
        }

        [Theory]
        [InlineData(EncryptionAlgorithm.DES)]
        [InlineData(EncryptionAlgorithm.RC2)]
        [InlineData(EncryptionAlgorithm.Rijndael)]
        [InlineData(EncryptionAlgorithm.TripleDES)]
        public void EncryptThenDecryptGivesTheOriginalBytes(EncryptionAlgorithm algorithm)
        {
            // 70000 bytes split as 32000 + 32000 + 6000, so two FileStatus events are counted and
            // the trailing 6000 bytes bring none.
            var data = new byte[70000];
            new Random(5).NextBytes(data);
            string plain = Temp(".wav"), cipher = plain + ".dsf", back = Temp(".out");
            File.WriteAllBytes(plain, data);
            int statusEvents = 0;
            var crypto = new FileCrypto { Password = "Password1", Algorithm = algorithm, InFileName = plain, OutFileName = cipher };
            // Only events with encrypting set are counted, and Interlocked is used because the
            // events arrive on the worker thread.
            crypto.FileStatus += (s, e) => { if (e.encrypting) Interlocked.Increment(ref statusEvents); };

            var encrypted = Run(crypto, true);
            Assert.True(encrypted.encrypted);
            Assert.Equal(data.Length, encrypted.bytesProcessed);
            Assert.Equal(2, statusEvents); // one for each whole 32000 bytes
            // The cipher file must differ from the input bytes, so a plain copy would not pass.
            Assert.NotEqual(data, File.ReadAllBytes(cipher));

            // The same instance is reused for decryption with only the names swapped, so Password
            // and Algorithm stay as they were set.
            crypto.InFileName = cipher;
            crypto.OutFileName = back;
            Assert.False(Run(crypto, false).encrypted);
            Assert.Equal(data, File.ReadAllBytes(back));
        }

        [Fact]
        public void EncryptingFileAfterFileEncryptsEachWithItsOwnNamesAndPassword()
        {
            // As "Encrypt all files" does: the next call sets its names before the last thread has started.
            var names = new string[10];
            // Each file holds different text, so a mix-up of names or passwords shows in the
            // decrypted content.
            for (int i = 0; i < names.Length; i++) File.WriteAllText(names[i] = Temp(".wav"), "dictation " + i);
            int completed = 0;
            var crypto = new FileCrypto();
            crypto.FileComplete += (s, e) => Interlocked.Increment(ref completed);
            for (int i = 0; i < names.Length; i++)
            {
                crypto.Password = "Password" + i;
                crypto.InFileName = names[i];
                crypto.OutFileName = names[i] + ".dsf";
                crypto.Encrypt();
            }
            // All ten threads share one counter, so it is raised with Interlocked and awaited for
            // up to 20 seconds.
            Assert.True(SpinWait.SpinUntil(() => completed == names.Length, 20000));

            for (int i = 0; i < names.Length; i++)
            {
                // Decrypting each file in a fresh instance with its own password proves that each
                // encryption used the settings current when Encrypt was called.
                Run(new FileCrypto { Password = "Password" + i, InFileName = names[i] + ".dsf", OutFileName = names[i] + ".out" }, false);
                Assert.Equal("dictation " + i, File.ReadAllText(names[i] + ".out"));
            }
        }

        [Fact]
        public void MissingPasswordOrNamesRaiseTheirExceptions()
        {
            string plain = Temp(".txt");
            File.WriteAllText(plain, "x");
            // These checks throw on the calling thread, so Assert.Throws sees them. The four cases
            // are no password, no input name, a missing input file for Decrypt, and no output
            // name.
            Assert.Throws<InvalidPasswordLengthException>(() => new FileCrypto { InFileName = plain, OutFileName = plain + ".dsf" }.Encrypt());
            Assert.Throws<InvalidInFileNameException>(() => new FileCrypto { Password = "p", OutFileName = "o" }.Encrypt());
            Assert.Throws<InvalidInFileNameException>(() => new FileCrypto { Password = "p", InFileName = plain + ".none", OutFileName = "o" }.Decrypt());
            Assert.Throws<InvalidOutFileNameException>(() => new FileCrypto { Password = "p", InFileName = plain }.Decrypt());
        }

        [Fact]
        public void WrongPasswordNeverGivesTheOriginalBack()
        {
            // The decrypting thread hits bad padding on the last block and ends there:
            // no FileComplete arrives, and the output holds only the wrongly decrypted blocks.
            string plain = Temp(".txt"), cipher = plain + ".dsf", back = Temp(".out");
            File.WriteAllText(plain, "a dictation to keep private");
            var crypto = new FileCrypto { Password = "Password1", InFileName = plain, OutFileName = cipher };
            Run(crypto, true);
            var wrong = new FileCrypto { Password = "Password2", InFileName = cipher, OutFileName = back };
            bool completed = false;
            wrong.FileComplete += (s, e) => completed = true;
            wrong.Decrypt();
            // No completion is expected, so a fixed two-second sleep gives the thread time to fail
            // before the checks.
            Thread.Sleep(2000);
            Assert.False(completed);
            Assert.Equal(24, new FileInfo(back).Length);
            Assert.DoesNotContain("dictation", File.ReadAllText(back));
        }

        [Fact]
        public void AProgramGoesOnAfterADecryptionFails()
        {
            // The test host forgives an exception that ends a thread, a program does not: a small one
            // decrypts with the wrong password and then says it is still running.
            string plain = Temp(".txt"), cipher = plain + ".dsf", exe = Temp(".exe"), library = typeof(FileCrypto).Assembly.Location;
            File.WriteAllText(plain, "a dictation to keep private");
            Run(new FileCrypto { Password = "Password1", InFileName = plain, OutFileName = cipher }, true);
            // Compiles a console program against System.dll and this library. The program decrypts
            // with the wrong password, sleeps past the failure and then writes running.
            var built = new CSharpCodeProvider().CompileAssemblyFromSource(new CompilerParameters(new[] { "System.dll", library }, exe) { GenerateExecutable = true },
                "class P { static void Main(string[] a) { new DrasaRel.CryptographyLib.FileCrypto { Password = \"Password2\", InFileName = a[0], OutFileName = a[1] }.Decrypt();" +
                " System.Threading.Thread.Sleep(2000); System.Console.Write(\"running\"); } }");
            Assert.Empty(built.Errors);
            // The program runs under mono, and MONO_PATH points at the library's folder so the
            // compiled program can load it.
            var start = new ProcessStartInfo("mono", $"\"{exe}\" \"{cipher}\" \"{Temp(".out")}\"") { UseShellExecute = false, RedirectStandardOutput = true };
            start.EnvironmentVariables["MONO_PATH"] = Path.GetDirectoryName(library);
            // ReadToEnd returns only when the program closes its output, and the text running
            // arrives only if the failed decryption did not end the process.
            using (var program = Process.Start(start))
                Assert.Equal("running", program.StandardOutput.ReadToEnd());
        }

        /// <summary>
        /// Joins the text of a control and all its descendants, one per line, so the version is
        /// found in whichever child control holds it.
        /// </summary>
        static string AllText(Control c)
        {
            string text = c.Text;
            foreach (Control child in c.Controls) text += "\n" + AllText(child);
            return text;
        }

        [Fact]
        public void AboutFormShowsTheVersion()
        {
            using (var about = new AboutForm(new FileCrypto().Version))
            {
                // The form is shown before its text is read, so text it sets while being shown is
                // included.
                about.Show();
                Assert.Contains("FileCrypto version 1.0.2", AllText(about));
            }
        }
    }
}
