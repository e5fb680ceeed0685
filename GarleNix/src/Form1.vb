' Imports two external libraries and declares Form1, a Windows Forms window, through the fields
' for its controls and components. These include three FileCrypto components, three timers, a menu
' bar, four AxetTT37 components, and buttons and labels grouped in three group boxes. Every field
' is WithEvents, so any handler written with a Handles clause on one of them is attached
' automatically. Assigning a new object to such a field detaches those handlers from the old
' object and attaches them to the new one.
Imports DrasaRel.CryptographyLib
Imports ZalviTix.SMTPWizard
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' FileCrypto1, FileCrypto2 and FileCrypto3 are separate instances, so each keeps its own
    ''' settings and raises its own events.
    ''' </summary>
    Friend WithEvents FileCrypto1 As DrasaRel.CryptographyLib.FileCrypto
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update labels
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The file dialogs only return a path and a DialogResult when shown; they do not open or write
    ''' any file themselves.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FileCrypto2 As DrasaRel.CryptographyLib.FileCrypto
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Recipient1 through Recipient5 are separate menu items, so each needs its own Click handler
    ''' or a shared one that names all five.
    ''' </summary>
    Friend WithEvents Recipient1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleardisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' AxetPhone1, AxetLine1, AxetPlay1 and AxetRecord1 are typed from the AxetTT37 library, and
    ''' their events reach this form through WithEvents.
    ''' </summary>
    Friend WithEvents AxetPhone1 As AxetTT37.AxetPhone
    Friend WithEvents AxetLine1 As AxetTT37.AxetLine
    Friend WithEvents AxetPlay1 As AxetTT37.AxetPlay
    Friend WithEvents AxetRecord1 As AxetTT37.AxetRecord
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_time As System.Windows.Forms.Label
    Friend WithEvents lbl_timer As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite its txt_ prefix this is a Label, so the user cannot edit the text it shows.
    ''' </summary>
    Friend WithEvents txt_dialnumber1 As System.Windows.Forms.Label
    Friend WithEvents HelpfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DictatedfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recipient2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separators only divide menu items visually and raise no events that matter here.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkipforwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_pause As System.Windows.Forms.Label
    Friend WithEvents lbl_percent As System.Windows.Forms.Label
    Friend WithEvents Recipient3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recipient4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recipient5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileCrypto3 As DrasaRel.CryptographyLib.FileCrypto
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' CommandAnswer and cmd_hangup are ordinary Buttons, so they act only through their Click
    ''' handlers.
    ''' </summary>
    Friend WithEvents CommandAnswer As System.Windows.Forms.Button
    Friend WithEvents cmd_hangup As System.Windows.Forms.Button
End Class
