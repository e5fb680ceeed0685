<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lbl_length = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_play = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_pause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_rewind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_fastforward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_stop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_autopause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_pauseduration = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_autopause = New System.Windows.Forms.Button()
        Me.Timer_rewindduration = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediaplayerontopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkipbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkipforwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaypauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayslowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lbl_media_counter = New System.Windows.Forms.Label()
        Me.lbl_position = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_filename = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.label_vol = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(-2, 40)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(475, 45)
        Me.AxWindowsMediaPlayer1.Text = "AxWindowsMediaPlayer1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 196)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 29)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Play"
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(74, 196)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(49, 29)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Pause"
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(573, 194)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(59, 31)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Button3"
        Me.Button3.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(455, 194)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(112, 30)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "sendkeys"
        Me.Button7.Visible = False
        '
        'lbl_length
        '
        Me.lbl_length.AutoSize = True
        Me.lbl_length.Location = New System.Drawing.Point(279, 14)
        Me.lbl_length.Name = "lbl_length"
        Me.lbl_length.Size = New System.Drawing.Size(67, 13)
        Me.lbl_length.TabIndex = 9
        Me.lbl_length.Text = "Length of file:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(26, 36)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_play, Me.ToolStripButton1, Me.ToolStripButton_pause, Me.ToolStripButton_rewind, Me.ToolStripButton_fastforward, Me.ToolStripButton_stop, Me.ToolStripLabel1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(685, 54)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_play
        '
        Me.ToolStripButton_play.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_play.Image = CType(resources.GetObject("ToolStripButton_play.Image"), System.Drawing.Image)
        Me.ToolStripButton_play.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_play.Name = "ToolStripButton_play"
        Me.ToolStripButton_play.Text = "F7"
        Me.ToolStripButton_play.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_play.ToolTipText = "Play / restart"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "F10"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Play at slow speed"
        '
        'ToolStripButton_pause
        '
        Me.ToolStripButton_pause.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton_pause.Image = CType(resources.GetObject("ToolStripButton_pause.Image"), System.Drawing.Image)
        Me.ToolStripButton_pause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_pause.Name = "ToolStripButton_pause"
        Me.ToolStripButton_pause.Text = "F4"
        Me.ToolStripButton_pause.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_pause.ToolTipText = "Pause playback"
        '
        'ToolStripButton_rewind
        '
        Me.ToolStripButton_rewind.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton_rewind.Image = CType(resources.GetObject("ToolStripButton_rewind.Image"), System.Drawing.Image)
        Me.ToolStripButton_rewind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_rewind.Name = "ToolStripButton_rewind"
        Me.ToolStripButton_rewind.Text = "F2"
        Me.ToolStripButton_rewind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_rewind.ToolTipText = "Skip back"
        '
        'ToolStripButton_fastforward
        '
        Me.ToolStripButton_fastforward.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton_fastforward.Image = CType(resources.GetObject("ToolStripButton_fastforward.Image"), System.Drawing.Image)
        Me.ToolStripButton_fastforward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_fastforward.Name = "ToolStripButton_fastforward"
        Me.ToolStripButton_fastforward.Text = "F3"
        Me.ToolStripButton_fastforward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_fastforward.ToolTipText = "Skip forward 2 sec"
        '
        'ToolStripButton_stop
        '
        Me.ToolStripButton_stop.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton_stop.Image = CType(resources.GetObject("ToolStripButton_stop.Image"), System.Drawing.Image)
        Me.ToolStripButton_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_stop.Name = "ToolStripButton_stop"
        Me.ToolStripButton_stop.Text = "F9"
        Me.ToolStripButton_stop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_stop.ToolTipText = "Stop"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "DS"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Return to main window"
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.LargeChange = 2
        Me.TrackBar1.Location = New System.Drawing.Point(33, 17)
        Me.TrackBar1.Maximum = 70
        Me.TrackBar1.Minimum = 30
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(98, 19)
        Me.TrackBar1.SmallChange = 2
        Me.TrackBar1.TabIndex = 22
        Me.TrackBar1.TickFrequency = 2
        Me.TrackBar1.Value = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(475, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Playback Speed"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(126, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "1.0"
        '
        'txt_autopause
        '
        Me.txt_autopause.Enabled = False
        Me.txt_autopause.Location = New System.Drawing.Point(446, 119)
        Me.txt_autopause.Name = "txt_autopause"
        Me.txt_autopause.Size = New System.Drawing.Size(22, 20)
        Me.txt_autopause.TabIndex = 26
        Me.txt_autopause.Text = "4.0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(475, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "seconds"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(567, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "seconds"
        '
        'txt_pauseduration
        '
        Me.txt_pauseduration.Enabled = False
        Me.txt_pauseduration.Location = New System.Drawing.Point(538, 119)
        Me.txt_pauseduration.Name = "txt_pauseduration"
        Me.txt_pauseduration.Size = New System.Drawing.Size(22, 20)
        Me.txt_pauseduration.TabIndex = 28
        Me.txt_pauseduration.Text = "0.5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(519, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "for"
        '
        'cmd_autopause
        '
        Me.cmd_autopause.BackColor = System.Drawing.Color.White
        Me.cmd_autopause.Enabled = False
        Me.cmd_autopause.Location = New System.Drawing.Point(632, 119)
        Me.cmd_autopause.Name = "cmd_autopause"
        Me.cmd_autopause.Size = New System.Drawing.Size(76, 19)
        Me.cmd_autopause.TabIndex = 31
        Me.cmd_autopause.Text = "Enable"
        Me.cmd_autopause.UseVisualStyleBackColor = False
        '
        'Timer_rewindduration
        '
        Me.Timer_rewindduration.Interval = 500
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(685, 24)
        Me.MenuStrip1.TabIndex = 34
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MediaplayerontopToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MediaplayerontopToolStripMenuItem
        '
        Me.MediaplayerontopToolStripMenuItem.Name = "MediaplayerontopToolStripMenuItem"
        Me.MediaplayerontopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MediaplayerontopToolStripMenuItem.Text = "Media player on top"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Text = "Exit Mini Media Player"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkipbackToolStripMenuItem, Me.SkipforwardToolStripMenuItem, Me.PlaypauseToolStripMenuItem, Me.PauseToolStripMenuItem, Me.PlayslowToolStripMenuItem, Me.StopToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'SkipbackToolStripMenuItem
        '
        Me.SkipbackToolStripMenuItem.Name = "SkipbackToolStripMenuItem"
        Me.SkipbackToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.SkipbackToolStripMenuItem.Text = "Skip back"
        '
        'SkipforwardToolStripMenuItem
        '
        Me.SkipforwardToolStripMenuItem.Name = "SkipforwardToolStripMenuItem"
        Me.SkipforwardToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.SkipforwardToolStripMenuItem.Text = "Skip forward"
        '
        'PlaypauseToolStripMenuItem
        '
        Me.PlaypauseToolStripMenuItem.Name = "PlaypauseToolStripMenuItem"
        Me.PlaypauseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.PlaypauseToolStripMenuItem.Text = "Play"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'PlayslowToolStripMenuItem
        '
        Me.PlayslowToolStripMenuItem.Name = "PlayslowToolStripMenuItem"
        Me.PlayslowToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.PlayslowToolStripMenuItem.Text = "Play slow"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBox1.Location = New System.Drawing.Point(394, 2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(123, 16)
        Me.CheckBox1.TabIndex = 35
        Me.CheckBox1.Text = "Dock player                          "
        '
        'lbl_media_counter
        '
        Me.lbl_media_counter.AutoSize = True
        Me.lbl_media_counter.BackColor = System.Drawing.Color.AliceBlue
        Me.lbl_media_counter.Location = New System.Drawing.Point(183, 24)
        Me.lbl_media_counter.Name = "lbl_media_counter"
        Me.lbl_media_counter.Size = New System.Drawing.Size(38, 13)
        Me.lbl_media_counter.TabIndex = 37
        Me.lbl_media_counter.Text = "paused"
        '
        'lbl_position
        '
        Me.lbl_position.AutoSize = True
        Me.lbl_position.BackColor = System.Drawing.Color.AliceBlue
        Me.lbl_position.Location = New System.Drawing.Point(289, 24)
        Me.lbl_position.Name = "lbl_position"
        Me.lbl_position.Size = New System.Drawing.Size(9, 13)
        Me.lbl_position.TabIndex = 38
        Me.lbl_position.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.AliceBlue
        Me.Label8.Location = New System.Drawing.Point(241, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Position:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.AliceBlue
        Me.Label9.Location = New System.Drawing.Point(145, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Status:"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 200
        '
        'lbl_filename
        '
        Me.lbl_filename.AutoSize = True
        Me.lbl_filename.BackColor = System.Drawing.Color.AliceBlue
        Me.lbl_filename.Location = New System.Drawing.Point(0, 2)
        Me.lbl_filename.Name = "lbl_filename"
        Me.lbl_filename.Size = New System.Drawing.Size(22, 13)
        Me.lbl_filename.TabIndex = 41
        Me.lbl_filename.Text = "File:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GroupBox1.Location = New System.Drawing.Point(211, 194)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(209, 97)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Controls.Add(Me.lbl_filename)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Location = New System.Drawing.Point(3, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(499, 16)
        Me.Panel2.TabIndex = 45
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.TrackBar2)
        Me.Panel3.Controls.Add(Me.label_vol)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.lbl_position)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.lbl_media_counter)
        Me.Panel3.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Panel3.Controls.Add(Me.TrackBar1)
        Me.Panel3.Location = New System.Drawing.Point(211, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(600, 54)
        Me.Panel3.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.AliceBlue
        Me.Label7.Location = New System.Drawing.Point(3, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Speed"
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.LargeChange = 2
        Me.TrackBar2.Location = New System.Drawing.Point(361, 17)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(98, 19)
        Me.TrackBar2.SmallChange = 2
        Me.TrackBar2.TabIndex = 51
        Me.TrackBar2.TickFrequency = 5
        Me.TrackBar2.Value = 50
        '
        'label_vol
        '
        Me.label_vol.AutoSize = True
        Me.label_vol.BackColor = System.Drawing.Color.Transparent
        Me.label_vol.Enabled = False
        Me.label_vol.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_vol.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.label_vol.Location = New System.Drawing.Point(457, 25)
        Me.label_vol.Name = "label_vol"
        Me.label_vol.Size = New System.Drawing.Size(13, 12)
        Me.label_vol.TabIndex = 50
        Me.label_vol.Text = "50"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.AliceBlue
        Me.Label6.Location = New System.Drawing.Point(341, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Vol."
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(685, 78)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmd_autopause)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_pauseduration)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_autopause)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lbl_length)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form4"
        Me.Text = "Dictation Studio at www.product-site.example"
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents lbl_length As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_play As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_pause As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_rewind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_fastforward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_autopause As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_pauseduration As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmd_autopause As System.Windows.Forms.Button
    Friend WithEvents Timer_rewindduration As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipforwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaypauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_media_counter As System.Windows.Forms.Label
    Friend WithEvents lbl_position As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PlayslowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_filename As System.Windows.Forms.Label
    Friend WithEvents MediaplayerontopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents label_vol As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
