Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports GarleNix.My

''' <summary>
''' Runs stubs/smtp-server on a free port of 127.0.0.1 for one test class, and hands over what it received.
''' </summary>
Public NotInheritable Class MailServer
    Implements IDisposable

    ''' <summary>
    ''' User and Password go to the server script on its command line. Refused goes there too, and
    ''' the refused-recipient test puts it in every recipient field and expects nothing to arrive.
    ''' </summary>
    Public Const User As String = "dictation", Password As String = "s3cret", Refused As String = "refused@office.example"
    Public ReadOnly Port As Integer
    ''' <summary>
    ''' Each fixture gets its own folder, named with a GUID in "N" form (32 hex digits, no dashes),
    ''' so messages from separate test runs never mix. Dispose removes the folder with its contents.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "smtp_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly node As Process

    Public Sub New()
        ' Binding to port 0 lets the system choose a free loopback port. The listener is stopped
        ' at once so the node server can bind the same number.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        ' The search starts from the test binaries' folder and walks up one parent at a time until
        ' a folder holds stubs/smtp-server.
        Dim dir As String = AppContext.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dir, "stubs", "smtp-server"))
            ' The trailing "/" is trimmed first so GetDirectoryName drops the last folder, not
            ' just the separator.
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Dim script As String = Path.Combine(dir, "stubs", "smtp-server", "server.js")
        ' The script path and the mail folder are quoted because they may contain spaces. Standard
        ' output is redirected so the constructor can read the server's first line.
        node = Process.Start(New ProcessStartInfo("node", $"""{script}"" {Port} ""{Folder}"" {User} {Password} {Refused}") With
            {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' This blocks until the script prints its first line. Any other line, or the end of the
        ' stream, fails the fixture before any test in the class runs.
        If node.StandardOutput.ReadLine() <> "listening" Then Throw New InvalidOperationException("the SMTP server did not start")
    End Sub

    ''' <summary>The messages received since the last call, as they arrived.</summary>
    Public Function Take() As String()
        ' The file list is taken once, and the same list is read and then deleted. A message
        ' arriving after GetFiles stays in the folder for the next call.
        Dim files As String() = Directory.GetFiles(Folder)
        Dim messages As String() = files.Select(AddressOf File.ReadAllText).ToArray()
        For Each f As String In files
            File.Delete(f)
        Next
        Return messages
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit lets the killed process release the folder before Directory.Delete removes
        ' it recursively.
        node.Kill()
        node.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' Dictation Studio e-mails dictations through SMTPWizard to the server in its settings (Form2), here
''' stubs/smtp-server; each test reads what the server received.
''' </summary>
<Collection("Program")>
Public Class EmailTests
    Implements IClassFixture(Of MailServer), IDisposable

    ''' <summary>
    ''' This is the Windows name the program sees. Dictation writes the matching file under DriveC.
    ''' </summary>
    Private Const Outtray As String = "C:\dictations\outtray\"
    Private ReadOnly server As MailServer
    ''' <summary>
    ''' The field is Shared because xUnit makes a new instance of the class for each test, and one
    ''' timer must serve them all. noticesClosed counts presses so the recipient test can check
    ''' them.
    ''' </summary>
    Private Shared closer As Timer
    Private Shared noticesClosed As Integer

    Public Sub New(server As MailServer)
        Me.server = server
        ' Once after the start, Form1's Timer2 shows the settings form and fills the recipient list from it,
        ' and Timer3 closes it: the settings go into the one made after that.
        WaitFor(Function() Not Main.Timer2.Enabled AndAlso Not Main.Timer3.Enabled)
        OnUI(Sub()
                 Dim settings = MyProject.Forms.Form2
                 settings.RichTextBox_server.Text = "127.0.0.1"
                 settings.RichTextBox_port.Text = server.Port.ToString()
                 settings.RichTextBox_username.Text = MailServer.User
                 settings.RichTextBox13.Text = MailServer.Password
                 settings.RichTextBox6.Text = "Typist <typist@office.example>"
                 Dim n As Integer = 0
                 For Each recipient In {settings.RichTextBox1, settings.RichTextBox2, settings.RichTextBox3, settings.RichTextBox4, settings.RichTextBox5}
                     n += 1
                     recipient.Text = $"r{n}@office.example"
                 Next
                 Main.ComboBox1.Text = "chosen@office.example"
                 Main.cbo_priority.Text = "Normal"
                 Main.chk_receipt.Checked = False
                 ' The timer is made once, and inside OnUI, so it belongs to the program's thread
                 ' and can tick while a notice runs its modal loop.
                 If closer Is Nothing Then
                     closer = New Timer With {.Interval = 200, .Enabled = True}
                     AddHandler closer.Tick, AddressOf CloseNotices
                 End If
             End Sub)
        ' Messages and spoken text left over from earlier tests are drained here, so each test
        ' sees only its own.
        server.Take()
        TakeSaid()
    End Sub

    ''' <summary>
    ''' The registration timer hides the main window behind its notice (Form5) every minute while the copy is
    ''' unregistered; after each test the notice is answered with its OK button, as a user does.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseNotice()
    End Sub

    ''' <summary>
    ''' SMTPWizard's serial-number notice closes only through its own button, which shows after some
    ''' seconds: it is pressed then, as a user does. The timer, made on the program's thread, ticks inside
    ''' the notice's modal loop.
    ''' </summary>
    Private Shared Sub CloseNotices(sender As Object, e As EventArgs)
        ' ToArray copies the open forms first, because a press closes a form and changes
        ' Application.OpenForms during the loop.
        For Each notice As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
            Dim close = notice.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Name = "cmdClose" AndAlso b.Visible)
            ' A press happens only on a visible cmdClose button on a UnlicensedDNSMXDlg form.
            ' Other modal forms are left alone.
            If close IsNot Nothing AndAlso notice.GetType().Name = "UnlicensedDNSMXDlg" Then
                close.PerformClick()
                noticesClosed += 1
            End If
        Next
    End Sub

    ''' <summary>Writes a dictation of random bytes to the out-tray and returns its bytes.</summary>
    Private Shared Function Dictation(name As String, size As Integer) As Byte()
        ' An upper bound of size - 1 gives exactly size bytes: for 5000, indices 0 to 4999.
        Dim data(size - 1) As Byte
        ' Seeding with the size makes the bytes repeatable for a given size. Two files of
        ' different sizes get different contents.
        Call New Random(size).NextBytes(data)
        Dim file As String = Path.Combine(DriveC, "dictations", "outtray", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, data)
        Return data
    End Function

    Private Shared Sub Click(item As ToolStripItem)
        OnUI(Sub() item.PerformClick())
    End Sub

    ''' <summary>The decoded bytes of the attachment of that name in a message as it arrived.</summary>
    Private Shared Function Attachment(message As String, name As String) As Byte()
        ' The search finds the part whose header names the file, then the blank line that ends
        ' that part's headers. The + 4 skips CRLF CRLF: if the blank line starts at 100, the body
        ' starts at 104.
        Dim start As Integer = message.IndexOf(vbCrLf & vbCrLf, message.IndexOf($"filename=""{name}""")) + 4
        ' The body runs up to the CRLF before the next boundary's "--". FromBase64String skips the
        ' line breaks that wrap the encoded lines.
        Return Convert.FromBase64String(message.Substring(start, message.IndexOf(vbCrLf & "--", start) - start))
    End Function

    <Fact>
    Public Sub EachRecipientMenuSendsTheSelectedDictationWithThePriorityAndReceiptChosen()
        Dim data = Dictation("recipients.wav", 5000)
        EncryptTests.SelectRow(Outtray & "recipients.wav")
        Dim menus = {Main.Recipient1ToolStripMenuItem, Main.Recipient2ToolStripMenuItem, Main.Recipient3ToolStripMenuItem,
                     Main.Recipient4ToolStripMenuItem, Main.Recipient5ToolStripMenuItem}
        ' The two arrays pair up by index. High gives X-Priority "1 (Highest)", Low gives "5
        ' (Lowest)" and Normal gives "3 (Normal)".
        Dim priorities = {"High", "Low", "Normal", "High", "Low"}
        Dim headers = {"1 (Highest)", "5 (Lowest)", "3 (Normal)", "1 (Highest)", "5 (Lowest)"}
        noticesClosed = 0
        For n As Integer = 1 To 5
            ' A receipt is requested for n = 1, 3 and 5 and not for 2 and 4, so both header cases
            ' are checked.
            Dim receipt As Boolean = n Mod 2 = 1
            OnUI(Sub()
                     Main.cbo_priority.Text = priorities(n - 1)
                     Main.chk_receipt.Checked = receipt
                 End Sub)
            Click(menus(n - 1))
            ' Single fails if the click sent no message or more than one.
            Dim message As String = server.Take().Single()
            Assert.Contains($"To: <r{n}@office.example>" & vbCrLf, message)
            Assert.Contains("From: ""Typist"" <typist@office.example>" & vbCrLf, message)
            Assert.Contains("Subject: Dictation Studio File Attached" & vbCrLf, message)
            Assert.Contains("X-Priority: " & headers(n - 1) & vbCrLf, message)
            ' The notification header must appear exactly when the receipt box was checked,
            ' addressed to the sender.
            Assert.Equal(receipt, message.Contains("Disposition-Notification-To: ""Typist"" <typist@office.example>"))
            Assert.Equal(data, Attachment(message, "recipients.wav"))
            Assert.Contains("Sent with an Unlicensed Copy of SMTP Wizard!", message)
            ' The program's last log line must confirm the send to that menu's recipient.
            Assert.Contains($"Dictation file successfully sent to r{n}@office.example", OnUI(Function() Main.lbx_display.Items(Main.lbx_display.Items.Count - 1).ToString()))
        Next
        ' The serial-number notice on each Connect, and EncoderWizard's notice for its encoders, were shown and closed.
        Assert.Equal(5, noticesClosed)
        Dim said As String = TakeSaid()
        Assert.Contains("You are currently using .NET SMTP Wizard", said)
        Assert.Contains("trial version of .NET Encoder Wizard", said)
    End Sub

    <Fact>
    Public Sub TheLastItemGoesToTheChosenRecipientFromTheButtonAndTheMenu()
        Dim data = Dictation("last.wav", 4000)
        OnUI(Sub()
                 ' Where stopping a recording or encrypting keeps the last file.
                 MyProject.Forms.Form2.RichTextBox_lastrecorded.Text = Outtray & "last.wav"
                 Main.cbo_priority.Text = "Low"
             End Sub)
        ' Both the toolbar button and the menu item send the file named in
        ' RichTextBox_lastrecorded to the address in ComboBox1. Their subject differs from the
        ' recipient menus'.
        For Each press As ToolStripItem In {Main.ToolStripButton2, Main.EmailToolStripMenuItem1}
            Click(press)
            Dim message As String = server.Take().Single()
            Assert.Contains("To: <chosen@office.example>" & vbCrLf, message)
            Assert.Contains("Subject: Dictation Studio, www.product-home.example" & vbCrLf, message)
            Assert.Contains("X-Priority: 5 (Lowest)" & vbCrLf, message)
            Assert.Equal(data, Attachment(message, "last.wav"))
        Next
    End Sub

    <Fact>
    Public Sub SeveralItemsGoOneMessageEachToTheChosenRecipient()
        ' The two sizes give different seeds and so different bytes, which lets each attachment be
        ' matched to its own file.
        Dim first = Dictation("several1.wav", 2000), second = Dictation("several2.wav", 2500)
        OnUI(Sub()
                 Main.lbx_display2.Items.Clear()
                 Main.lbx_display2.Items.AddRange({Outtray & "several1.wav", Outtray & "several2.wav"})
             End Sub)
        Click(Main.ToolStripButton3)
        Dim messages As String() = server.Take()
        Assert.Equal(2, messages.Length)
        ' The order of arrival is not relied on: each message is found by the file name it
        ' carries.
        Assert.All(messages, Sub(m) Assert.Contains("To: <chosen@office.example>" & vbCrLf, m))
        Assert.Equal(first, Attachment(messages.Single(Function(m) m.Contains("several1.wav")), "several1.wav"))
        Assert.Equal(second, Attachment(messages.Single(Function(m) m.Contains("several2.wav")), "several2.wav"))
        ' The batch send first asks for confirmation, and that question must have been said.
        Assert.Contains("Are you sure you want to email all these files?", TakeSaid())
    End Sub

    <Fact>
    Public Sub EncryptAndSendMailsTheEncryptedDictationToRecipient1()
        ' The returned bytes are not kept: the attachment is the encrypted .dsf, which is compared
        ' against the file on disk.
        Dictation("secret.wav", 3000)
        EncryptTests.SelectRow(Outtray & "secret.wav")
        Click(Main.ToolStripButton1)
        Dim message As String = server.Take().Single()
        Assert.Contains("To: <r1@office.example>" & vbCrLf, message)
        Assert.Equal(File.ReadAllBytes(Path.Combine(DriveC, "dictations", "outtray", "secret.wav.dsf")), Attachment(message, "secret.wav.dsf"))
    End Sub

    <Fact>
    Public Sub TheLogFileGoesToTheLogAddressWithHighPriority()
        ' The expected log is every display line joined with no separator, read after one line is
        ' added.
        Dim log As String = OnUI(Function()
                                     Main.lbx_display.Items.Add(Date.Now & ": dictation file opened: C:\dictations\intray\a.wav")
                                     Return String.Concat(Main.lbx_display.Items.Cast(Of Object)())
                                 End Function)
        Click(Main.EmaillogfiletoDictationStudioToolStripMenuItem)
        Dim message As String = server.Take().Single()
        Assert.Contains("To: <logfiles@mailhost.example>" & vbCrLf, message)
        Assert.Contains("Subject: Dictation Studio LogFile" & vbCrLf, message)
        Assert.Contains("X-Priority: 1 (Highest)" & vbCrLf, message)
        ' The body of the text/html part is taken from after its header block up to the next
        ' boundary.
        Dim html As String = message.Substring(message.IndexOf(vbCrLf & vbCrLf, message.IndexOf("text/html")) + 4)
        ' Quoted-printable soft breaks ("=" at a line end) are removed here.
        html = html.Substring(0, html.IndexOf(vbCrLf & "--")).Replace("=" & vbCrLf, "")
        ' Each =XX hex escape is decoded, so "=20" becomes a space.
        Assert.Equal(log, Regex.Replace(html, "=([0-9A-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16))))
        Assert.Contains("Logfile successfully sent.", TakeSaid())
    End Sub

    <Fact>
    Public Sub ARefusedRecipientIsToldAndTheConnectionClosed()
        Dictation("refused.wav", 1000)
        OnUI(Sub() Main.lbx_display2.Items.Clear())
        EncryptTests.SelectRow(Outtray & "refused.wav")
        Dim settings = OnUI(Function() MyProject.Forms.Form2)
        OnUI(Sub()
                 For Each box In {settings.RichTextBox1, settings.RichTextBox2, settings.RichTextBox3, settings.RichTextBox4, settings.RichTextBox5}
                     box.Text = MailServer.Refused
                 Next
                 Main.ComboBox1.Text = MailServer.Refused
                 settings.RichTextBox_lastrecorded.Text = Outtray & "refused.wav"
             End Sub)
        ' The mail control's private pSocket field is read by reflection to see whether the
        ' connection was closed after each refusal.
        Dim socket = GetType(ZalviTix.SMTPWizard.SMTPWizardUC).GetField("pSocket", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each press As ToolStripItem In {Main.Recipient1ToolStripMenuItem, Main.Recipient2ToolStripMenuItem, Main.Recipient3ToolStripMenuItem,
                                            Main.Recipient4ToolStripMenuItem, Main.Recipient5ToolStripMenuItem, Main.ToolStripButton2, Main.ToolStripButton3}
            Click(press)
            ' The recipient menus report "Message not sent.", while the two toolbar buttons report
            ' "Email not processed.".
            Assert.Contains(If(press.Name.StartsWith("Recipient"), "Message not sent.", "Email not processed."), TakeSaid())
            Dim client = CType(socket.GetValue(Main.SmtpWizardUC1), TcpClient)
            ' A socket that is gone or no longer connected both count as closed. press.Name labels
            ' a failure.
            Assert.True(client.Client Is Nothing OrElse Not client.Client.Connected, press.Name)
        Next
        ' No sender got a message through to the server.
        Assert.Empty(server.Take())
    End Sub

    <Fact>
    Public Sub AMissingRecipientOrServerSettingGivesTheCodesMessageAndSendsNothing()
        Dim senders As ToolStripItem() = {Main.Recipient1ToolStripMenuItem, Main.Recipient2ToolStripMenuItem, Main.Recipient3ToolStripMenuItem,
                                          Main.Recipient4ToolStripMenuItem, Main.Recipient5ToolStripMenuItem, Main.ToolStripButton2, Main.ToolStripButton3}
        ' Recipient 1 and the chosen recipient in ComboBox1 are both reported simply as
        ' "Recipient".
        Dim recipient = {"Recipient", "Recipient 2", "Recipient 3", "Recipient 4", "Recipient 5", "Recipient", "Recipient"}
        ' My.Forms keeps its forms per thread: the program's settings form is reached on its thread.
        Dim settings = OnUI(Function() MyProject.Forms.Form2)
        ' The boxes come from the settings form fetched on the program's thread. Their text is
        ' then changed only inside OnUI.
        Dim boxes = {settings.RichTextBox1, settings.RichTextBox2, settings.RichTextBox3, settings.RichTextBox4, settings.RichTextBox5}
        OnUI(Sub()
                 ' Every recipient field and ComboBox1 are emptied, so each of the seven senders
                 ' stops at the missing-recipient check.
                 Array.ForEach(boxes, Sub(b) b.Text = "")
                 Main.ComboBox1.Text = ""
             End Sub)
        For i As Integer = 0 To senders.Length - 1
            Click(senders(i))
            Assert.Contains(recipient(i) & " not set. Select in Tools > Settings - Email Tab", TakeSaid())
        Next
        OnUI(Sub()
                 ' With recipients filled in and the server name blank, each sender gets past the
                 ' recipient check and stops at the server-settings check instead.
                 Array.ForEach(boxes, Sub(b) b.Text = "someone@office.example")
                 Main.ComboBox1.Text = "someone@office.example"
                 settings.RichTextBox_server.Text = ""
             End Sub)
        For Each press As ToolStripItem In senders
            Click(press)
            Assert.Contains("Some server settings are missing. Please enter the correct details in Tools > Settings - Email tab", TakeSaid())
        Next
        ' Neither kind of missing setting let any message reach the server.
        Assert.Empty(server.Take())
    End Sub

End Class
