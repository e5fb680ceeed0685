Imports System.IO

''' <summary>
''' Encrypting the active file to .dsf (Button2's handler, ToolStripButton5, the list's context menu,
''' Encrypt all files) and decrypting it back (open encrypted, Button3).
''' </summary>
<Collection("Program")>
Public Class EncryptTests

    Public Sub New()
        ' Both start-up timers must have stopped, so the settings form has already been shown and
        ' closed before a test starts.
        Assert.True(WaitFor(Function() Not Main.Timer2.Enabled AndAlso Not Main.Timer3.Enabled))
    End Sub

    ''' <summary>Writes a file of the given bytes under "C:\dictations\crypt" and returns its Windows name.</summary>
    Private Shared Function Dictation(name As String, bytes As Byte()) As String
        Directory.CreateDirectory(Path.Combine(DriveC, "dictations", "crypt"))
        File.WriteAllBytes(Path.Combine(DriveC, "dictations", "crypt", name), bytes)
        ' Any old .dsf is deleted so Written waits for a fresh file and cannot pass on a leftover
        ' one.
        File.Delete(Path.Combine(DriveC, "dictations", "crypt", name & ".dsf"))
        ' The program is given the Windows name, while the file itself was written under DriveC.
        Return "C:\dictations\crypt\" & name
    End Function

    ''' <summary>Adds a file to the list and selects it, as a click on its row does.</summary>
    Friend Shared Sub SelectRow(name As String)
        OnUI(Sub()
                 Dim row As Integer = Main.lbx_display2.Items.IndexOf(name)
                 ' An existing row is reused so repeated selects don't grow the list. Add returns
                 ' the index of the new row.
                 If row < 0 Then row = Main.lbx_display2.Items.Add(name)
                 Main.lbx_display2.SelectedIndex = row
             End Sub)
    End Sub

    ''' <summary>Waits until the encryption thread has written the whole of a file (DES pads to 8 bytes).</summary>
    Friend Shared Function Written(name As String, length As Integer) As Boolean
        ' The exact length is awaited, not just existence, because the file appears before the
        ' encryption thread has finished writing it.
        Return WaitFor(Function() File.Exists(name) AndAlso New FileInfo(name).Length = length)
    End Function

    <Fact>
    Public Sub EncryptTheActiveFileAndOpenItEncryptedBackToTheSameBytes()
        ' The value i * 7 mod 256 gives a varied pattern (0, 7, 14, …) rather than constant bytes.
        Dim bytes As Byte() = Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray()
        Dim name As String = Dictation("memo.wav", bytes)
        SelectRow(name)
        OnUI(Sub() Main.ToolStripButton5.PerformClick())
        ' 5000 bytes is already a multiple of 8 (625 blocks), so padding adds a whole block: 5008.
        Assert.True(Written(name & ".dsf", 5008))
        ' The first 5000 bytes must differ from the original, which shows the content was really
        ' encrypted.
        Assert.NotEqual(bytes, File.ReadAllBytes(name & ".dsf").Take(5000).ToArray())
        OnUI(Sub()
                 Assert.Equal(name & ".dsf", Main.lbx_display2.Items(Main.lbx_display2.Items.Count - 1))
                 Assert.Equal(name & ".dsf", Main.ToolStripStatusLabel1.Text)
             End Sub)

        ' The original is deleted so that decrypting has to recreate it.
        File.Delete(name)
        SelectRow(name & ".dsf")
        OnUI(Sub() Main.ToolStripButton_openencrypted.PerformClick())
        Assert.True(Written(name, 5000))
        Assert.Equal(bytes, File.ReadAllBytes(name))
        ' After decryption the recreated file is loaded into the player.
        Assert.Equal(name, OnUI(Function() Main.AxetPlay2.SourceFileName))
    End Sub

    <Fact>
    Public Sub TheContextMenuEncryptsTheSelectedFileButNotAnEncryptedOne()
        Dim name As String = Dictation("letter.wav", New Byte(99) {})
        SelectRow(name)
        OnUI(Sub() Fire(Main.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(Main.Encrypt)))
        ' 100 bytes pad up to the next multiple of 8, which is 104.
        Assert.True(Written(name & ".dsf", 104))

        SelectRow(name & ".dsf")
        OnUI(Sub() Fire(Main.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(Main.Encrypt)))
        ' No file is expected, so there is nothing to wait for. A fixed pause comes before
        ' checking that no .dsf.dsf was made.
        Wait(500)
        Assert.False(File.Exists(Path.Combine(DriveC, "dictations", "crypt", "letter.wav.dsf.dsf")))
    End Sub

    <Fact>
    Public Sub EncryptAllFilesEncryptsEveryRow()
        Dim names As String() = {Dictation("one.wav", New Byte(9) {}), Dictation("two.wav", New Byte(19) {})}
        OnUI(Sub()
                 Main.lbx_display2.Items.Clear()
                 Main.lbx_display2.Items.AddRange(names)
                 Main.EncryptallfilesToolStripMenuItem.PerformClick()
             End Sub)
        ' 10 bytes pad to 16 and 20 bytes pad to 24, so each row got its own encrypted file.
        Assert.True(Written(names(0) & ".dsf", 16))
        Assert.True(Written(names(1) & ".dsf", 24))
        Assert.Contains("Click OK to confirm that no files are already encrypted", TakeSaid())
    End Sub

    <Fact>
    Public Sub EncryptingWithNoRowSelectedOrAMissingFileLogsTheProblemAndWritesNothing()
        Dim missing As String = "C:\dictations\crypt\gone.wav"
        File.Delete(Path.Combine(DriveC, "dictations", "crypt", "gone.wav.dsf"))
        OnUI(Sub()
                 Main.lbx_display2.Items.Clear()
                 ' The first click has no row selected. The second has a row whose file does not
                 ' exist.
                 Main.ToolStripButton5.PerformClick()
                 Main.lbx_display2.Items.Add(missing)
                 Main.lbx_display2.SelectedIndex = 0
                 Main.ToolStripButton5.PerformClick()
                 Assert.EndsWith(missing & " encryption problem: InFileName does not exist;  5", Main.lbx_display.Items(Main.lbx_display.Items.Count - 1))
                 Assert.Equal(missing, Main.ToolStripStatusLabel1.Text)
                 ' The missing file's row stays in the list; no .dsf row is added.
                 Assert.Equal(1, Main.lbx_display2.Items.Count)
             End Sub)
        Wait(300)
        Assert.False(File.Exists(Path.Combine(DriveC, "dictations", "crypt", "gone.wav.dsf")))
    End Sub

    <Fact>
    Public Sub DecryptFromFileDecryptsTheFileItsComponentNames()
        Dim bytes As Byte() = Enumerable.Range(0, 300).Select(Function(i) CByte(i Mod 256)).ToArray()
        File.WriteAllBytes(Path.Combine(DriveC, "record1.wav"), bytes)
        File.Delete(Path.Combine(DriveC, "record2.wav"))
        File.Delete(Path.Combine(DriveC, "record3.wav"))
        ' The form's FileCrypto3 encrypts record1 to record2 with the password that FileCrypto2 decrypts with.
        OnUI(Sub() Main.FileCrypto3.Encrypt())
        ' 300 bytes is 37 blocks plus 4, so the encrypted file is 304 bytes.
        Assert.True(Written(Path.Combine(DriveC, "record2.wav"), 304))
        ' Button3 is hidden (Visible = False in the designer), so PerformClick does nothing; its Click runs the handler.
        OnUI(Sub() Fire(Main.Button3, "OnClick", EventArgs.Empty))
        Assert.True(Written(Path.Combine(DriveC, "record3.wav"), 300))
        ' Decrypting record2 into record3 gives back the original 300 bytes.
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(DriveC, "record3.wav")))
    End Sub

End Class
