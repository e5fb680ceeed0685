Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports GarleNix.My

''' <summary>
''' Runs stubs/smtp-server on a free port of 127.0.0.1 for one test class, and hands over what it received.
''' </summary>
Public NotInheritable Class MailServer
    Implements IDisposable

    Public Const User As String = "dictation", Password As String = "s3cret"
    Public ReadOnly Port As Integer
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "smtp_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly node As Process

    Public Sub New()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim dir As String = AppContext.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dir, "stubs", "smtp-server"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Dim script As String = Path.Combine(dir, "stubs", "smtp-server", "server.js")
        node = Process.Start(New ProcessStartInfo("node", $"""{script}"" {Port} ""{Folder}"" {User} {Password}") With
            {.UseShellExecute = False, .RedirectStandardOutput = True})
        If node.StandardOutput.ReadLine() <> "listening" Then Throw New InvalidOperationException("the SMTP server did not start")
    End Sub

    ''' <summary>The messages received since the last call, as they arrived.</summary>
    Public Function Take() As String()
        Dim files As String() = Directory.GetFiles(Folder)
        Dim messages As String() = files.Select(AddressOf File.ReadAllText).ToArray()
        For Each f As String In files
            File.Delete(f)
        Next
        Return messages
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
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
    Implements IClassFixture(Of MailServer)

    Private Const Outtray As String = "C:\dictations\outtray\"
    Private ReadOnly server As MailServer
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
                 For n As Integer = 1 To 5
                     CType(settings.Controls.Find("RichTextBox" & n, True).Single(), RichTextBox).Text = $"r{n}@office.example"
                 Next
                 Main.ComboBox1.Text = "chosen@office.example"
                 Main.cbo_priority.Text = "Normal"
                 Main.chk_receipt.Checked = False
                 If closer Is Nothing Then
                     closer = New Timer With {.Interval = 200, .Enabled = True}
                     AddHandler closer.Tick, AddressOf CloseNotices
                 End If
             End Sub)
        server.Take()
        TakeSaid()
    End Sub

    ''' <summary>
    ''' SMTPWizard's serial-number notice closes only through its own button, which shows after some
    ''' seconds: it is pressed then, as a user does. The timer, made on the program's thread, ticks inside
    ''' the notice's modal loop.
    ''' </summary>
    Private Shared Sub CloseNotices(sender As Object, e As EventArgs)
        For Each notice As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
            Dim close = notice.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Name = "cmdClose" AndAlso b.Visible)
            If close IsNot Nothing AndAlso notice.GetType().Name = "UnlicensedDNSMXDlg" Then
                close.PerformClick()
                noticesClosed += 1
            End If
        Next
    End Sub

    ''' <summary>Writes a dictation of random bytes to the out-tray and returns its bytes.</summary>
    Private Shared Function Dictation(name As String, size As Integer) As Byte()
        Dim data(size - 1) As Byte
        Call New Random(size).NextBytes(data)
        Dim file As String = Path.Combine(DriveC, "dictations", "outtray", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, data)
        Return data
    End Function

    ''' <summary>Lists a file in the dictations list and selects it, as a user picks it there.</summary>
    Private Shared Sub SelectItem(file As String)
        OnUI(Sub()
                 Main.lbx_display2.Items.Add(file)
                 Main.lbx_display2.SelectedIndex = Main.lbx_display2.Items.Count - 1
             End Sub)
    End Sub

    Private Shared Sub Click(item As ToolStripItem)
        OnUI(Sub() item.PerformClick())
    End Sub

    ''' <summary>The decoded bytes of the attachment of that name in a message as it arrived.</summary>
    Private Shared Function Attachment(message As String, name As String) As Byte()
        Dim start As Integer = message.IndexOf(vbCrLf & vbCrLf, message.IndexOf($"filename=""{name}""")) + 4
        Return Convert.FromBase64String(message.Substring(start, message.IndexOf(vbCrLf & "--", start) - start))
    End Function

    <Fact>
    Public Sub EachRecipientMenuSendsTheSelectedDictationWithThePriorityAndReceiptChosen()
        Dim data = Dictation("recipients.wav", 5000)
        SelectItem(Outtray & "recipients.wav")
        Dim menus = {Main.Recipient1ToolStripMenuItem, Main.Recipient2ToolStripMenuItem, Main.Recipient3ToolStripMenuItem,
                     Main.Recipient4ToolStripMenuItem, Main.Recipient5ToolStripMenuItem}
        Dim priorities = {"High", "Low", "Normal", "High", "Low"}
        Dim headers = {"1 (Highest)", "5 (Lowest)", "3 (Normal)", "1 (Highest)", "5 (Lowest)"}
        noticesClosed = 0
        For n As Integer = 1 To 5
            Dim receipt As Boolean = n Mod 2 = 1
            OnUI(Sub()
                     Main.cbo_priority.Text = priorities(n - 1)
                     Main.chk_receipt.Checked = receipt
                 End Sub)
            Click(menus(n - 1))
            Dim message As String = server.Take().Single()
            Assert.Contains($"To: <r{n}@office.example>" & vbCrLf, message)
            Assert.Contains("From: ""Typist"" <typist@office.example>" & vbCrLf, message)
            Assert.Contains("Subject: Dictation Studio File Attached" & vbCrLf, message)
            Assert.Contains("X-Priority: " & headers(n - 1) & vbCrLf, message)
            Assert.Equal(receipt, message.Contains("Disposition-Notification-To: ""Typist"" <typist@office.example>"))
            Assert.Equal(data, Attachment(message, "recipients.wav"))
            Assert.Contains("Sent with an Unlicensed Copy of SMTP Wizard!", message)
            Assert.Contains($"Dictation file successfully sent to r{n}@office.example", OnUI(Function() Main.lbx_display.Items(Main.lbx_display.Items.Count - 1).ToString()))
        Next
        ' The serial-number notice on each Connect, and EncoderWizard's notice for its encoders, were shown and closed.
        Assert.Equal(5, noticesClosed)
        Dim said As String = TakeSaid()
        Assert.Contains("You are currently using .NET SMTP Wizard", said)
        Assert.Contains("trial version of .NET Encoder Wizard", said)
    End Sub

End Class
