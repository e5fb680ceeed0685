''' <summary>
''' The program's shared state, which the main form's handlers read and write across its files
''' (Form1.MenuItems.vb imports it by this name).
''' </summary>
Module PVSE_TeleTact_Priv
    ''' <summary>True once Form1_Load has run, so designer-time CheckLoop events are ignored.</summary>
    Public gbInitialized As Boolean
    ''' <summary>Counts recordings in this run; it goes into each new file name.</summary>
    Public SESSIONNUMBER As Integer
    ''' <summary>The playback position in seconds that Timer1 last read.</summary>
    Public POSITIONSECOND As Double
    ''' <summary>1 or 2: which of the two start-of-play calls is running (2 logs the file).</summary>
    Public PLAYCOUNTTAG As Integer
    Public PLAYTHENPAUSE As Boolean
    Public PAUSENUMBER As Integer
    ''' <summary>The recording indicator's frame, 1 to 4.</summary>
    Public RECORDINGCOUNT As Integer
    Public RECORDINGFLASH As Boolean
    ''' <summary>True in playback mode (headphone), False in record mode (microphone).</summary>
    Public DISPLAY As Boolean
    ''' <summary>Form1's activation count, 1 to 3.</summary>
    Public ACTIVATEDCOUNTER As Integer
End Module
