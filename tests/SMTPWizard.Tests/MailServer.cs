/*
 * Starts a node SMTP server as a child process on a port picked by the system and waits until it
 * reports that it is listening. Message finds a saved message by its subject, and Dispose kills
 * the server and deletes its folder.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;

namespace ZalviTix.Tests
{
    // Runs stubs/smtp-server on a free port of 127.0.0.1 for the tests of one class, and reads what it saved.
    public sealed class MailServer : IDisposable
    {
        public const string User = "dictation", Password = "s3cret", Refused = "nobody@mailhost.example";
        /// <summary>
        /// Field initializers run before the constructor, so Port is already set when the server's
        /// arguments are built.
        /// </summary>
        public readonly int Port = FreePort();
        public readonly string Folder = Path.Combine(Path.GetTempPath(), "smtp_" + Guid.NewGuid().ToString("N"));
        readonly Process node;

        public MailServer()
        {
            string dir = AppContext.BaseDirectory;
            while (!Directory.Exists(Path.Combine(dir, "stubs", "smtp-server"))) dir = Path.GetDirectoryName(dir.TrimEnd('/'));
            string script = Path.Combine(dir, "stubs", "smtp-server", "server.js");
            node = Process.Start(new ProcessStartInfo("node", $"\"{script}\" {Port} \"{Folder}\" {User} {Password} {Refused}")
            { UseShellExecute = false, RedirectStandardOutput = true });
            // The first output line must be listening, so no test connects before the server is
            // ready.
            if (node.StandardOutput.ReadLine() != "listening") throw new InvalidOperationException("the SMTP server did not start");
        }

        public static int FreePort()
        {
            // Port 0 lets the system pick an unused port, and stopping the listener frees it for
            // the server.
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        // The one saved message whose subject is given, as it arrived.
        public string Message(string subject) =>
            Directory.GetFiles(Folder).Select(File.ReadAllText).Single(m => m.Contains("\r\nSubject: " + subject + "\r\n"));

        public void Dispose()
        {
            node.Kill();
            node.WaitForExit();
            Directory.Delete(Folder, true);
        }
    }
}
