/*
 * Drives SMTPWizardUC against one MailServer shared by every test in the class. The tests connect
 * with the server's user and password, send messages and session commands, and check replies,
 * events and the messages the server saved. Each test finds its messages by a subject of its own.
 * Part and QuotedPrintable pull a MIME part's body out of a saved message and undo
 * quoted-printable, so bodies can be compared with what was sent. Every test runs inside a
 * NoticeCloser because connecting shows notices that wait for a click.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using ZalviTix.SMTPWizard;
using Xunit;

namespace ZalviTix.Tests
{
    public class SMTPWizardTests : IClassFixture<MailServer>
    {
        readonly MailServer server;
        public SMTPWizardTests(MailServer server) { this.server = server; }

        SMTPWizardUC Connected()
        {
            var smtp = new SMTPWizardUC();
            // Every test that needs a session starts here and fails at once if the connection or
            // login is refused.
            Assert.True(smtp.Connect("127.0.0.1", server.Port, MailServer.User, MailServer.Password));
            return smtp;
        }

        // The body of the MIME part of the given content type, as it was sent.
        static string Part(string message, string contentType)
        {
            // Finds the part's Content-Type header and starts after the blank line that ends that
            // part's headers.
            int start = message.IndexOf("\r\n\r\n", message.IndexOf("Content-Type: " + contentType)) + 4;
            // The body ends at the nearest following delimiter line of any boundary declared in
            // the message, which handles nested multiparts. IndexOf gives -1 for a boundary that
            // does not follow, and the filter drops it.
            int end = Regex.Matches(message, "boundary=\"([^\"]+)\"").Cast<Match>()
                .Select(b => message.IndexOf("\r\n--" + b.Groups[1].Value, start)).Where(i => i > 0).Min();
            return message.Substring(start, end - start);
        }

        /// <summary>
        /// Soft breaks are removed first, then each =XX in uppercase hex becomes its character.
        /// </summary>
        static string QuotedPrintable(string text) =>
            Regex.Replace(text.Replace("=\r\n", ""), "=([0-9A-F]{2})", m => ((char)Convert.ToInt32(m.Groups[1].Value, 16)).ToString());

        [Fact]
        public void ConnectsWithAndWithoutAUserNameBehindTheNotice()
        {
            using (var closer = new NoticeCloser())
            {
                var smtp = Connected(); // CRAM-MD5, as the server offers it
                Assert.True(smtp.Disconnect());
                Assert.Equal(3, closer.Closed); // the serial number notice, and EncoderWizard's for HMACMD5 and Base64
                // An empty user and password connect without logging in.
                Assert.True(smtp.Connect("127.0.0.1", server.Port, "", ""));
                Assert.True(smtp.Disconnect());
                // A second Disconnect returns false because no session is left.
                Assert.False(smtp.Disconnect());
            }
        }

        [Fact]
        public void SendsAMessageWithRecipientsCcAttachmentAndPriority()
        {
            using (new NoticeCloser())
            {
                var data = new byte[3000];
                new Random(11).NextBytes(data);
                string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".wav");
                File.WriteAllBytes(file, data);
                var message = new SMTPMessage
                {
                    From = SMTPMessageRecipient.Parse("Dictation Studio <studio@mailhost.example>"),
                    TO = SMTPMessageRecipients.Parse("typist@mailhost.example; Second Typist <second@mailhost.example>"),
                    CC = SMTPMessageRecipients.Parse("office@mailhost.example"),
                    Subject = "Dictation 42",
                    PlainTextBody = "Letter to the bank = urgent\r\n.\r\n",
                    Priority = SMTPMessagePriority.High,
                    ReturnReceiptRequested = true,
                };
                // The attachment is sent as application/octet-stream in Base64 and is decoded
                // below for comparison with the file's bytes.
                message.Attachments.Add(file);
                var progress = new List<int[]>();
                var smtp = Connected();
                // Each event passes the bytes sent so far and the total length.
                smtp.OnMessageSendProgress += (sent, length) => progress.Add(new[] { sent, length });

                Assert.True(smtp.SendMessage(message));
                smtp.Disconnect();

                string mail = server.Message("Dictation 42");
                string headers = mail.Substring(0, mail.IndexOf("\r\n\r\n"));
                // "Name <address>" is written with the name quoted, the ';'-separated TO list
                // comes out joined by ", ", and an address without a name keeps only its angle
                // brackets.
                Assert.Contains("From: \"Dictation Studio\" <studio@mailhost.example>", headers);
                Assert.Contains("To: <typist@mailhost.example>, \"Second Typist\" <second@mailhost.example>", headers);
                Assert.Contains("Cc: <office@mailhost.example>", headers);
                // High priority appears as X-Priority: 1, and the return receipt as
                // Disposition-Notification-To with the sender's address.
                Assert.Contains("X-Priority: 1", headers);
                Assert.Contains("Disposition-Notification-To: \"Dictation Studio\" <studio@mailhost.example>", headers);
                string text = QuotedPrintable(Part(mail, "text/plain"));
                // The body holds '=' and a line with a lone '.', which ends SMTP DATA unless sent
                // escaped, and both must come back unchanged once quoted-printable is undone.
                Assert.StartsWith("Letter to the bank = urgent\r\n.\r\n", text);
                Assert.Contains("Sent with an Unlicensed Copy of SMTP Wizard!", text);
                Assert.Contains("filename=\"" + Path.GetFileName(file) + "\"", mail);
                Assert.Equal(data, Convert.FromBase64String(Part(mail, "application/octet-stream")));

                Assert.True(progress.Count > 2);
                Assert.All(progress, p => Assert.True(p[0] <= p[1]));
                // Every report has sent at most length, and the last has the two equal, which
                // marks the end of the send.
                Assert.Equal(progress.Last()[1], progress.Last()[0]);
            }
        }

        [Fact]
        public void SendsTheShortFormWithAnHtmlBody()
        {
            using (new NoticeCloser())
            {
                var smtp = Connected();
                Assert.True(smtp.SendMessage("studio@mailhost.example", "typist@mailhost.example", "plain words", "<html><body>html words</body></html>", ""));
                smtp.Disconnect();

                // The message is found by its empty Subject header line.
                string mail = server.Message("");
                Assert.Contains("To: <typist@mailhost.example>", mail);
                Assert.StartsWith("plain words", QuotedPrintable(Part(mail, "text/plain")));
                string html = QuotedPrintable(Part(mail, "text/html"));
                // The notice is inserted right after the opening html and body tags, ahead of the
                // given HTML.
                Assert.StartsWith("<html><body><BR>This Message Was Sent with an <B>Unlicensed Copy</B>", html);
                Assert.EndsWith("html words</body></html>", html);
                // With no file attached, no application/octet-stream part is sent.
                Assert.DoesNotContain("application/octet-stream", mail);
            }
        }

        [Fact]
        public void SessionCommandsReadTheServersReplies()
        {
            using (new NoticeCloser())
            {
                var smtp = Connected();
                Assert.True(smtp.SendNoOp());
                Assert.True(smtp.SendReset());
                string reply = "";
                Assert.True(smtp.GetHelp("", ref reply));
                Assert.StartsWith("214 ", reply);
                // this server confirms no address (252) and knows no EXPN (500): both count as failures
                Assert.False(smtp.VerifyAddress("typist@mailhost.example", ref reply));
                // A failed verify leaves the reply empty, and the server's reply text goes to
                // LastErrorDescription instead.
                Assert.Equal("", reply);
                Assert.StartsWith("252 ", smtp.LastErrorDescription);
                Assert.False(smtp.ExpandAddress("typists", ref reply));
                Assert.StartsWith("500 ", smtp.LastErrorDescription);
                // An address holding a CRLF followed by a second command must fail too.
                Assert.False(smtp.VerifyAddress("a@b\r\nRSET", ref reply));
                Assert.True(smtp.Disconnect());
                // After Disconnect, commands return false.
                Assert.False(smtp.SendNoOp());
            }
        }

        [Fact]
        public void ConnectFailsWithoutAServerOrWithAWrongPassword()
        {
            using (new NoticeCloser())
            {
                var smtp = new SMTPWizardUC();
                // Nothing listens on a port from FreePort, so the connection itself fails and the
                // exception propagates, yet LastErrorDescription is still set.
                Assert.ThrowsAny<Exception>(() => smtp.Connect("127.0.0.1", MailServer.FreePort(), "", ""));
                Assert.NotEqual("", smtp.LastErrorDescription);
                var refused = Assert.ThrowsAny<Exception>(() => smtp.Connect("127.0.0.1", server.Port, MailServer.User, "wrong"));
                Assert.StartsWith("535 ", refused.Message); // refused on CRAM-MD5, then on LOGIN
                // The exception's message and LastErrorDescription hold the same reply text.
                Assert.Equal(refused.Message, smtp.LastErrorDescription);
            }
        }

        [Fact]
        public void ARefusedRecipientIsReportedAndSkippedOrCancelsTheSend()
        {
            using (new NoticeCloser())
            {
                var errors = new List<string>();
                var failed = new List<string>();
                bool cancel = false;
                var smtp = Connected();
                // OnError gives the description and the number. Joined here as number then
                // description, and since the description also begins with the reply code, the
                // entry starts 550 550.
                smtp.OnError += (description, number) => errors.Add(number + " " + description);
                smtp.OnRecipientFailure += (SMTPMessageRecipient recipient, string reason, ref bool carryOn) =>
                {
                    failed.Add(recipient.EmailAddress);
                    // carryOn is passed by reference. Left unchanged, the refused address is
                    // skipped and the send goes on; set to false, the whole send is cancelled.
                    if (cancel) carryOn = false;
                };
                var message = new SMTPMessage
                {
                    From = SMTPMessageRecipient.Parse("studio@mailhost.example"),
                    TO = SMTPMessageRecipients.Parse(MailServer.Refused + ", typist@mailhost.example"),
                    Subject = "Partly refused",
                };
                Assert.True(smtp.SendMessage(message));
                Assert.Equal(new[] { MailServer.Refused }, failed);
                Assert.Single(errors);
                Assert.StartsWith("550 550 ", errors[0]);
                // The refused address still appears in the To header, and the message is saved for
                // the accepted recipient.
                Assert.Contains("To: <nobody@mailhost.example>, <typist@mailhost.example>", server.Message("Partly refused"));

                cancel = true;
                message.Subject = "Cancelled";
                // With cancel set, the same message fails and closes the connection, so SendNoOp
                // fails afterwards. The server saves nothing under this subject, and Message's
                // Single throws InvalidOperationException when no message matches.
                Assert.False(smtp.SendMessage(message));
                Assert.Equal("Operation cancelled due to recipient failure(s). Connection is now closed!", smtp.LastErrorDescription);
                Assert.False(smtp.SendNoOp());
                Assert.Throws<InvalidOperationException>(() => server.Message("Cancelled"));
            }
        }

        [Fact]
        public void AMessageWhoseRecipientsAreAllRefusedLeavesTheSessionReadyForTheNext()
        {
            using (new NoticeCloser())
            {
                var smtp = Connected();
                // When every recipient is refused, the send fails with this description.
                Assert.False(smtp.SendMessage("studio@mailhost.example", MailServer.Refused, "refused words", "", ""));
                Assert.Equal("No Recipients accepted by server! Did you authenticate?", smtp.LastErrorDescription);
                var message = new SMTPMessage
                {
                    From = SMTPMessageRecipient.Parse("studio@mailhost.example"),
                    TO = SMTPMessageRecipients.Parse("typist@mailhost.example"),
                    Subject = "After a refusal",
                };
                // A later send on the same connection must still succeed, which shows the refusal
                // left the session usable.
                Assert.True(smtp.SendMessage(message));
                smtp.Disconnect();
                Assert.Contains("To: <typist@mailhost.example>", server.Message("After a refusal"));
            }
        }
    }
}
