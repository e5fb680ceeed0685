Imports System.IO

''' <summary>
''' The file list (lbx_display2) with its menu items, the folder and file lists beside it, the last
''' recorded file, the log file and the two views.
''' </summary>
<Collection("Program")>
Public Class FileListTests

    Private Const Folder As String = "C:\dictations\filelist"
    Private Const A As String = Folder & "\a.wav"
    Private Const B As String = Folder & "\b.wav"

    Public Sub New()
        Ready()
        ' Recreating the folder removes marked copies left by earlier tests, which would otherwise
        ' make marking fail.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        For Each name As String In New String() {A, B}
            ' Both list files are copies of the same installed sound.
            File.Copy("C:\Program Files\EVBENOR Dictate\Sounds\Beep2.wav", name)
        Next
        ' Every test starts with the list holding a.wav and then b.wav.
        List(A, B)
    End Sub

    Private Shared Sub List(ParamArray files() As String)
        OnUI(Sub()
                 Main.lbx_display2.Items.Clear()
                 Main.lbx_display2.Items.AddRange(files)
             End Sub)
    End Sub

    ''' <summary>Selects a row of the file list, then clicks a menu item as a user does.</summary>
    Private Shared Sub ClickOnRow(row As Integer, item As ToolStripItem)
        OnUI(Sub()
                 Main.lbx_display2.SelectedIndex = row
                 item.PerformClick()
             End Sub)
    End Sub

    Private Shared Function Listed() As String()
        Return OnUI(Function() Main.lbx_display2.Items.Cast(Of String)().ToArray())
    End Function

    <Fact>
    Public Sub DroppedFilesJoinTheList()
        ' The list is emptied first, so after the drop it holds exactly the two dropped files.
        List()
        OnUI(Sub()
                 Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {A, B}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                 Fire(Main.lbx_display2, "OnDragEnter", drop)
                 ' DragEnter must accept file-drop data as a copy, or DragDrop would not be
                 ' meaningful.
                 Assert.Equal(DragDropEffects.Copy, drop.Effect)
                 Fire(Main.lbx_display2, "OnDragDrop", drop)
             End Sub)
        Assert.Equal(New String() {A, B}, Listed())
    End Sub

    <Fact>
    Public Sub DoubleClickPlaysAWaveAndRefusesAnEncryptedFile()
        ' The second row has the same name plus .dsf, so only its extension marks it as encrypted.
        List(A, A & ".dsf")
        TakeSaid()
        OnUI(Sub()
                 Main.lbx_display2.SelectedIndex = 1
                 Fire(Main.lbx_display2, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
             End Sub)
        Assert.True(WaitFor(Function() TakeSaid().Contains("protected, encrypted file")))
        OnUI(Sub()
                 Main.lbx_display2.SelectedIndex = 0
                 Fire(Main.lbx_display2, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
             End Sub)
        ' Form4 is fetched on the program's thread, where its instance lives.
        Dim player = OnUI(Function() GarleNix.My.MyProject.Forms.Form4)
        Try
            Assert.True(WaitFor(Function() player.Visible))
            Assert.Equal(A, OnUI(Function() player.AxWindowsMediaPlayer1.URL))
        Finally
            ' The player is closed even when an assertion fails, so it does not stay open for
            ' later tests.
            OnUI(Sub() player.ToolStripButton2.PerformClick())
        End Try
        ' Closing the player leaves the main window in its normal state.
        Assert.Equal(FormWindowState.Normal, OnUI(Function() Main.WindowState))
    End Sub

    <Fact>
    Public Sub MarkAsDoneAndPendingListACopyUnderTheNewName()
        ' Both are items of the file list's context menu.
        Assert.True(OnUI(Function() Main.MarkasdoneToolStripMenuItem.Owner Is Main.ContextMenuStrip1 And Main.MarkaspendingToolStripMenuItem.Owner Is Main.ContextMenuStrip1))
        ClickOnRow(0, Main.MarkasdoneToolStripMenuItem)
        ClickOnRow(0, Main.MarkaspendingToolStripMenuItem)
        ' Each mark removes the row and appends the copy. After the first mark the list is {b,
        ' a_done}; row 0 is then b, giving {a_done, b_pending}.
        Assert.Equal(New String() {Folder & "\a_done.wav", Folder & "\b_pending.wav"}, Listed())
        ' Marking copies the file: a.wav stays on disk beside its copy.
        Assert.True(File.Exists(A) AndAlso File.Exists(Folder & "\a_done.wav") AndAlso File.Exists(Folder & "\b_pending.wav"))
        ' Marking a file again finds its copy there already: the error is logged, the list stays.
        List(A)
        ClickOnRow(0, Main.MarkasdoneToolStripMenuItem)
        Assert.Equal(New String() {A}, Listed())
        ' The last log line names the copy that already exists.
        Assert.Contains("a_done.wav", OnUI(Function() Main.lbx_display.Items(Main.lbx_display.Items.Count - 1).ToString()))
    End Sub

    <Fact>
    Public Sub RemoveDeleteAndClearTakeFilesOffTheListOnly()
        ' Row 1 is b.wav.
        ClickOnRow(1, Main.RemovefromlistToolStripMenuItem)
        Assert.Equal(New String() {A}, Listed())
        OnUI(Sub()
                 Main.lbx_display2.SelectedIndex = 0
                 ' The context menu's Delete item is raised on the last remaining row, a.wav.
                 Fire(Main.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(Main.Delete))
             End Sub)
        Assert.Empty(Listed())
        List(A, B)
        OnUI(Sub()
                 Main.TextBox_filetag.Text = "tag"
                 Main.ClearwholelistToolStripMenuItem2.PerformClick()
                 ' Clearing the whole list also empties the file tag box.
                 Assert.Equal("", Main.TextBox_filetag.Text)
             End Sub)
        Assert.Empty(Listed())
        ' Remove, Delete and Clear only take rows off the list; both files stay on disk.
        Assert.True(File.Exists(A) AndAlso File.Exists(B))
    End Sub

    <Fact>
    Public Sub TheFolderListOpensAFolderAndItsFilesJoinTheList()
        List()
        OnUI(Sub()
                 Main.DirListBox1.Path = "c:\Dictations"
                 ' Subfolder rows are indented with spaces, so Trim is needed to find "filelist".
                 Main.DirListBox1.SelectedIndex = Main.DirListBox1.Items.Cast(Of String)().ToList().FindIndex(Function(item) item.Trim() = "filelist")
                 ' The double click makes filelist the folder list's Path, and the file list then
                 ' shows that folder.
                 Fire(Main.DirListBox1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                 Assert.Equal("c:\Dictations\filelist", Main.FileListBox1.Path)
                 ' The file list is sorted, so a.wav comes before b.wav.
                 Assert.Equal(New Object() {"a.wav", "b.wav"}, Main.FileListBox1.Items.Cast(Of Object)().ToArray())
                 Main.FileListBox1.SelectedIndex = 1
                 ' With b.wav selected in the file list, setting the folder list's path again ends
                 ' with b.wav's full name appended to the file list.
                 Main.DirListBox1.Path = "c:\Dictations"
             End Sub)
        Assert.Equal("c:\Dictations\filelist\b.wav", Listed().Last())
    End Sub

    <Fact>
    Public Sub SaveLogFileWritesTheLogAndSaysWhere()
        TakeSaid()
        OnUI(Sub()
                 ' Only the test's own lines: an earlier test's log line with a line break in it cuts the text this Mono saves.
                 Main.lbx_display.Items.Clear()
                 Main.lbx_display.Items.Add("first line")
                 Main.lbx_display.Items.Add("last line")
                 Main.SavelogfileToolStripMenuItem.PerformClick()
             End Sub)
        Assert.Contains("Log file saved to C:\dictationstudiologfile.txt", TakeSaid())
        ' The saved file holds the lines joined with no separator between them.
        Assert.Contains("first linelast line", File.ReadAllText("C:\dictationstudiologfile.txt"))
    End Sub

    <Fact>
    Public Sub ClearDisplayAsksFirstAndDisplaySwapsTheLists()
        OnUI(Sub() Main.lbx_display.Items.Add("kept"))
        Try
            Answer = DialogResult.Cancel
            ' With Cancel as the answer, Clear display changes nothing and both rows stay.
            OnUI(Sub() Main.CleardisplayToolStripMenuItem.PerformClick())
            Assert.Equal(2, Listed().Length)
            Answer = DialogResult.OK
            ' With OK as the answer, the clear removes the selected row 1 (b.wav) and empties the
            ' log.
            ClickOnRow(1, Main.CleardisplayToolStripMenuItem)
            Assert.Equal(New String() {A}, Listed())
            OnUI(Sub()
                     Assert.Equal(0, Main.lbx_display.Items.Count)
                     ' View > Report log and Dictation list are disabled in the designer; their handlers:
                     Fire(Main, "DisplayToolStripMenuItem_Click", Main, EventArgs.Empty)
                     Assert.True(Main.lbx_display.Visible And Not Main.lbx_display2.Visible)
                 End Sub)
        Finally
            Answer = DialogResult.OK
            OnUI(Sub()
                     Fire(Main, "DictatedfilesToolStripMenuItem_Click", Main, EventArgs.Empty)
                     Assert.True(Main.lbx_display2.Visible And Not Main.lbx_display.Visible)
                     ' The log list is made visible again so later tests find it as they expect.
                     Main.lbx_display.Visible = True
                 End Sub)
        End Try
    End Sub

End Class
