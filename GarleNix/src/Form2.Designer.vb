<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageEmail = New System.Windows.Forms.TabPage()
        Me.TabPageEmailTable = New System.Windows.Forms.TableLayoutPanel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_server = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_port = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_username = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox13 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox16 = New System.Windows.Forms.RichTextBox()
        Me.TabPagePlayback = New System.Windows.Forms.TabPage()
        Me.TabPagePlaybackTable = New System.Windows.Forms.TableLayoutPanel()
        Me.RichTextBox10 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox11 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox12 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_greeting = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_locat = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_controller2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_controller3 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_controller2a = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_controller3a = New System.Windows.Forms.RichTextBox()
        Me.TabPageRegistration = New System.Windows.Forms.TabPage()
        Me.TabPageRegistrationTable = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_1 = New System.Windows.Forms.TextBox()
        Me.txt_2 = New System.Windows.Forms.TextBox()
        Me.txt_3 = New System.Windows.Forms.TextBox()
        Me.txt_4 = New System.Windows.Forms.TextBox()
        Me.txt_5 = New System.Windows.Forms.TextBox()
        Me.RichTextBox_temppw1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_installdate = New System.Windows.Forms.RichTextBox()
        Me.TextBox_nowdate = New System.Windows.Forms.TextBox()
        Me.lbl_registration = New System.Windows.Forms.Label()
        Me.TabPageOther = New System.Windows.Forms.TabPage()
        Me.TabPageOtherTable = New System.Windows.Forms.TableLayoutPanel()
        Me.RichTextBox_lastrecorded = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_logfile = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_pause = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox_controller1 = New System.Windows.Forms.RichTextBox()
        Me.txt_1a = New System.Windows.Forms.TextBox()
        Me.txt_2a = New System.Windows.Forms.TextBox()
        Me.txt_3a = New System.Windows.Forms.TextBox()
        Me.txt_4a = New System.Windows.Forms.TextBox()
        Me.txt_5a = New System.Windows.Forms.TextBox()
        Me.Button_save = New System.Windows.Forms.Button()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TabPageEmail
        '
        Me.TabPageEmailTable.ColumnCount = 2
        Me.TabPageEmailTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TabPageEmailTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TabPageEmailTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageEmailTable.Name = "TabPageEmailTable"
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Multiline = False
        Me.RichTextBox1.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Recipient 1", Me.RichTextBox1)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Multiline = False
        Me.RichTextBox2.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Recipient 2", Me.RichTextBox2)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Multiline = False
        Me.RichTextBox3.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Recipient 3", Me.RichTextBox3)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.Multiline = False
        Me.RichTextBox4.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Recipient 4", Me.RichTextBox4)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.Multiline = False
        Me.RichTextBox5.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Recipient 5", Me.RichTextBox5)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.Multiline = False
        Me.RichTextBox6.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Sender (from)", Me.RichTextBox6)
        Me.RichTextBox_server.Name = "RichTextBox_server"
        Me.RichTextBox_server.Multiline = False
        Me.RichTextBox_server.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "SMTP server", Me.RichTextBox_server)
        Me.RichTextBox_port.Name = "RichTextBox_port"
        Me.RichTextBox_port.Multiline = False
        Me.RichTextBox_port.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Port", Me.RichTextBox_port)
        Me.RichTextBox_username.Name = "RichTextBox_username"
        Me.RichTextBox_username.Multiline = False
        Me.RichTextBox_username.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "User name", Me.RichTextBox_username)
        Me.RichTextBox13.Name = "RichTextBox13"
        Me.RichTextBox13.Multiline = False
        Me.RichTextBox13.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Password", Me.RichTextBox13)
        Me.RichTextBox16.Name = "RichTextBox16"
        Me.RichTextBox16.Multiline = False
        Me.RichTextBox16.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageEmailTable, "Settings password", Me.RichTextBox16)
        Me.TabPageEmail.Controls.Add(Me.TabPageEmailTable)
        Me.TabPageEmail.Name = "TabPageEmail"
        Me.TabPageEmail.Text = "Email"
        Me.TabControl1.TabPages.Add(Me.TabPageEmail)
        '
        'TabPagePlayback
        '
        Me.TabPagePlaybackTable.ColumnCount = 2
        Me.TabPagePlaybackTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TabPagePlaybackTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TabPagePlaybackTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPagePlaybackTable.Name = "TabPagePlaybackTable"
        Me.RichTextBox10.Name = "RichTextBox10"
        Me.RichTextBox10.Multiline = False
        Me.RichTextBox10.Size = New System.Drawing.Size(320, 20)
        Me.RichTextBox10.Text = "2"
        AddSetting(Me.TabPagePlaybackTable, "Step back on restart (s)", Me.RichTextBox10)
        Me.RichTextBox11.Name = "RichTextBox11"
        Me.RichTextBox11.Multiline = False
        Me.RichTextBox11.Size = New System.Drawing.Size(320, 20)
        Me.RichTextBox11.Text = "5"
        AddSetting(Me.TabPagePlaybackTable, "Fast forward step (s)", Me.RichTextBox11)
        Me.RichTextBox12.Name = "RichTextBox12"
        Me.RichTextBox12.Multiline = False
        Me.RichTextBox12.Size = New System.Drawing.Size(320, 20)
        Me.RichTextBox12.Text = "5"
        AddSetting(Me.TabPagePlaybackTable, "Rewind step (s)", Me.RichTextBox12)
        Me.RichTextBox_greeting.Name = "RichTextBox_greeting"
        Me.RichTextBox_greeting.Multiline = False
        Me.RichTextBox_greeting.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Greeting wave file", Me.RichTextBox_greeting)
        Me.RichTextBox_locat.Name = "RichTextBox_locat"
        Me.RichTextBox_locat.Multiline = False
        Me.RichTextBox_locat.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Location tag", Me.RichTextBox_locat)
        Me.RichTextBox_controller2.Name = "RichTextBox_controller2"
        Me.RichTextBox_controller2.Multiline = False
        Me.RichTextBox_controller2.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Mini window left", Me.RichTextBox_controller2)
        Me.RichTextBox_controller3.Name = "RichTextBox_controller3"
        Me.RichTextBox_controller3.Multiline = False
        Me.RichTextBox_controller3.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Mini window top", Me.RichTextBox_controller3)
        Me.RichTextBox_controller2a.Name = "RichTextBox_controller2a"
        Me.RichTextBox_controller2a.Multiline = False
        Me.RichTextBox_controller2a.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Mini player left", Me.RichTextBox_controller2a)
        Me.RichTextBox_controller3a.Name = "RichTextBox_controller3a"
        Me.RichTextBox_controller3a.Multiline = False
        Me.RichTextBox_controller3a.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPagePlaybackTable, "Mini player top", Me.RichTextBox_controller3a)
        Me.TabPagePlayback.Controls.Add(Me.TabPagePlaybackTable)
        Me.TabPagePlayback.Name = "TabPagePlayback"
        Me.TabPagePlayback.Text = "Playback"
        Me.TabControl1.TabPages.Add(Me.TabPagePlayback)
        '
        'TabPageRegistration
        '
        Me.TabPageRegistrationTable.ColumnCount = 2
        Me.TabPageRegistrationTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TabPageRegistrationTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TabPageRegistrationTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageRegistrationTable.Name = "TabPageRegistrationTable"
        Me.txt_1.Name = "txt_1"
        Me.txt_1.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Code part 1", Me.txt_1)
        Me.txt_2.Name = "txt_2"
        Me.txt_2.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Code part 2", Me.txt_2)
        Me.txt_3.Name = "txt_3"
        Me.txt_3.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Code part 3", Me.txt_3)
        Me.txt_4.Name = "txt_4"
        Me.txt_4.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Code part 4", Me.txt_4)
        Me.txt_5.Name = "txt_5"
        Me.txt_5.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Code part 5", Me.txt_5)
        Me.RichTextBox_temppw1.Name = "RichTextBox_temppw1"
        Me.RichTextBox_temppw1.Multiline = False
        Me.RichTextBox_temppw1.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Temporary password", Me.RichTextBox_temppw1)
        Me.RichTextBox_installdate.Name = "RichTextBox_installdate"
        Me.RichTextBox_installdate.Multiline = False
        Me.RichTextBox_installdate.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Installed", Me.RichTextBox_installdate)
        Me.TextBox_nowdate.Name = "TextBox_nowdate"
        Me.TextBox_nowdate.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageRegistrationTable, "Today", Me.TextBox_nowdate)
        Me.lbl_registration.Name = "lbl_registration"
        Me.lbl_registration.Size = New System.Drawing.Size(320, 20)
        Me.lbl_registration.Text = "Unregistered"
        AddSetting(Me.TabPageRegistrationTable, "Status", Me.lbl_registration)
        Me.TabPageRegistration.Controls.Add(Me.TabPageRegistrationTable)
        Me.TabPageRegistration.Name = "TabPageRegistration"
        Me.TabPageRegistration.Text = "Registration"
        Me.TabControl1.TabPages.Add(Me.TabPageRegistration)
        '
        'TabPageOther
        '
        Me.TabPageOtherTable.ColumnCount = 2
        Me.TabPageOtherTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TabPageOtherTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TabPageOtherTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageOtherTable.Name = "TabPageOtherTable"
        Me.RichTextBox_lastrecorded.Name = "RichTextBox_lastrecorded"
        Me.RichTextBox_lastrecorded.Multiline = False
        Me.RichTextBox_lastrecorded.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageOtherTable, "Last recorded file", Me.RichTextBox_lastrecorded)
        Me.RichTextBox_logfile.Name = "RichTextBox_logfile"
        Me.RichTextBox_logfile.Multiline = False
        Me.RichTextBox_logfile.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageOtherTable, "Log file", Me.RichTextBox_logfile)
        Me.RichTextBox_pause.Name = "RichTextBox_pause"
        Me.RichTextBox_pause.Multiline = False
        Me.RichTextBox_pause.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageOtherTable, "Pause signal", Me.RichTextBox_pause)
        Me.RichTextBox_controller1.Name = "RichTextBox_controller1"
        Me.RichTextBox_controller1.Multiline = False
        Me.RichTextBox_controller1.Size = New System.Drawing.Size(320, 20)
        AddSetting(Me.TabPageOtherTable, "Controller", Me.RichTextBox_controller1)
        Me.TabPageOther.Controls.Add(Me.TabPageOtherTable)
        Me.TabPageOther.Name = "TabPageOther"
        Me.TabPageOther.Text = "Other"
        Me.TabControl1.TabPages.Add(Me.TabPageOther)
        '
        'the expected registration code
        '
        Me.txt_1a.Name = "txt_1a"
        Me.txt_1a.Visible = False
        Me.Controls.Add(Me.txt_1a)
        Me.txt_2a.Name = "txt_2a"
        Me.txt_2a.Visible = False
        Me.Controls.Add(Me.txt_2a)
        Me.txt_3a.Name = "txt_3a"
        Me.txt_3a.Visible = False
        Me.Controls.Add(Me.txt_3a)
        Me.txt_4a.Name = "txt_4a"
        Me.txt_4a.Visible = False
        Me.Controls.Add(Me.txt_4a)
        Me.txt_5a.Name = "txt_5a"
        Me.txt_5a.Visible = False
        Me.Controls.Add(Me.txt_5a)
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(500, 300)
        '
        'Button_save
        '
        Me.Button_save.Location = New System.Drawing.Point(352, 316)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(75, 23)
        Me.Button_save.Text = "Save"
        '
        'Button_close
        '
        Me.Button_close.Location = New System.Drawing.Point(433, 316)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(75, 23)
        Me.Button_close.Text = "Close"
        '
        'Form2
        '
        Me.AcceptButton = Me.Button_save
        Me.CancelButton = Me.Button_close
        Me.ClientSize = New System.Drawing.Size(516, 348)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_save)
        Me.Controls.Add(Me.Button_close)
        Me.Name = "Form2"
        Me.Text = "Settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageEmail As System.Windows.Forms.TabPage
    Friend WithEvents TabPageEmailTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_server As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_port As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_username As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox13 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox16 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPagePlayback As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePlaybackTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RichTextBox10 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox11 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox12 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_greeting As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_locat As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_controller2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_controller3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_controller2a As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_controller3a As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPageRegistration As System.Windows.Forms.TabPage
    Friend WithEvents TabPageRegistrationTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txt_1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_5 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox_temppw1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_installdate As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox_nowdate As System.Windows.Forms.TextBox
    Friend WithEvents lbl_registration As System.Windows.Forms.Label
    Friend WithEvents TabPageOther As System.Windows.Forms.TabPage
    Friend WithEvents TabPageOtherTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RichTextBox_lastrecorded As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_logfile As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_pause As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_controller1 As System.Windows.Forms.RichTextBox
    Friend WithEvents txt_1a As System.Windows.Forms.TextBox
    Friend WithEvents txt_2a As System.Windows.Forms.TextBox
    Friend WithEvents txt_3a As System.Windows.Forms.TextBox
    Friend WithEvents txt_4a As System.Windows.Forms.TextBox
    Friend WithEvents txt_5a As System.Windows.Forms.TextBox
    Friend WithEvents Button_save As System.Windows.Forms.Button
    Friend WithEvents Button_close As System.Windows.Forms.Button
End Class
