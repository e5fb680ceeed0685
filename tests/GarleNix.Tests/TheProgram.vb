Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Dictation Studio, started once for the whole test run through its own entry point (My.MyApplication,
''' which makes Form1 the main form) on a thread of its own, as the start command starts it. The tests
''' call its handlers on that thread, as a user's clicks do. Message boxes and dialogs the handlers open
''' are answered as a user would, and their texts are kept in Said.
''' </summary>
Public Module TheProgram

    Private ReadOnly started As New Lazy(Of Form1)(AddressOf Start)
    Private programThread As Thread
    Public ReadOnly Said As New List(Of String)
    ''' <summary>The button a test wants pressed on the next message boxes (None: the test presses them itself).</summary>
    Public Answer As DialogResult = DialogResult.OK

    ''' <summary>"C:\" as stubs/winpaths maps it for the test host (tests/GarleNix.Tests' runsettings).</summary>
    Public ReadOnly Property DriveC As String
        Get
            Return Path.Combine(Environment.GetEnvironmentVariable("WINPATHS_ROOT"), "c")
        End Get
    End Property

    Public ReadOnly Property Main As Form1
        Get
            Return started.Value
        End Get
    End Property

    Private Function Start() As Form1
        Dim data As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", "GarleNix", "data"))
        For Each file As String In Directory.GetFiles(data, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(DriveC, "Program Files", "EVBENOR Dictate", file.Substring(data.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            IO.File.Copy(file, target, True)
        Next
        Dim program As New Thread(Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.IsBackground = True
        program.Start()
        programThread = program
        ' A run that leaves ExitTests out still ends the program before its domain unloads.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Quit()
        Dim answerer As New Thread(AddressOf AnswerDialogs)
        answerer.IsBackground = True
        answerer.Start()
        For wait As Integer = 1 To 300
            ' Mono runs Invoke inline until the handle's thread is set, after Form1_Load has run.
            Dim shown = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f.Visible AndAlso f.InvokeRequired)
            If shown IsNot Nothing Then Return shown
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("Form1 was not shown")
    End Function

    ''' <summary>Whether the program's thread still runs.</summary>
    Public ReadOnly Property Running As Boolean
        Get
            Return programThread.IsAlive
        End Get
    End Property

    ''' <summary>Ends the program as a user does, with File > Exit, and tells whether it ended.</summary>
    Public Function Quit() As Boolean
        If programThread.IsAlive Then Main.BeginInvoke(New Action(AddressOf Main.ExitToolStripMenuItem.PerformClick))
        Return programThread.Join(30000)
    End Function

    ''' <summary>Runs a piece of a test on the program's thread and hands its result back.</summary>
    Public Function OnUI(Of T)(work As Func(Of T)) As T
        Return CType(Main.Invoke(work), T)
    End Function

    Public Sub OnUI(work As Action)
        Main.Invoke(work)
    End Sub

    ''' <summary>Lets the program's timers and events run for a while.</summary>
    Public Sub Wait(milliseconds As Integer)
        Thread.Sleep(milliseconds)
        OnUI(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Waits until a condition, checked on the program's thread, holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            If OnUI(condition) Then Return True
            Thread.Sleep(100)
        Loop While Date.Now < until
        Return False
    End Function

    Private Sub AnswerDialogs()
        Do
            Thread.Sleep(200)
            Try
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.Modal AndAlso box.Visible AndAlso TypeOf box IsNot Form1 Then
                        box.Invoke(Sub()
                                       If Answer = DialogResult.None Then Return
                                       If FileToOpen IsNot Nothing AndAlso box.GetType().Name = "DialogForm" Then
                                           TypeFileName(box)
                                           Return
                                       End If
                                       SyncLock Said
                                           Said.Add(String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & MessageText(box))
                                       End SyncLock
                                       box.DialogResult = Answer
                                   End Sub)
                    End If
                Next
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Sub

    ''' <summary>The file a test wants chosen in the next open dialog (Nothing: the dialog is answered like a message box).</summary>
    Public FileToOpen As String

    ' Mono's file dialog (a CommonDialog.DialogForm): a user types the name in its editable "File name:" box and presses its Open button.
    Private Sub TypeFileName(dialog As Form)
        Dim boxes As New Queue(Of Control)(dialog.Controls.Cast(Of Control)())
        Do While boxes.Count > 0
            Dim box = boxes.Dequeue()
            If box.GetType() Is GetType(ComboBox) AndAlso CType(box, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then box.Text = FileToOpen
            For Each inner As Control In box.Controls
                boxes.Enqueue(inner)
            Next
        Loop
        FileToOpen = Nothing
        CType(dialog.AcceptButton, Button).PerformClick()
    End Sub

    ' Mono's message box draws its text itself; it keeps it in a field.
    Private Function MessageText(box As Form) As String
        Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(box)))
    End Function

    ''' <summary>Waits until the start-up timer (Timer2) has made the folders and filled the lists, and the main window is up.</summary>
    Public Sub Ready()
        Assert.True(WaitFor(Function() Not Main.Timer2.Enabled AndAlso Main.DirListBox1.Path <> ""), "start-up did not finish")
        CloseNotice()
    End Sub

    ''' <summary>The registration timer hides Form1 behind its notice (Form5) each minute: it is closed with its OK button, as a user does.</summary>
    Public Sub CloseNotice()
        OnUI(Sub()
                 For Each notice As Form5 In Application.OpenForms.OfType(Of Form5)().ToArray()
                     notice.OK_Button.PerformClick()
                 Next
             End Sub)
    End Sub

    ''' <summary>
    ''' Calls a handler or event raiser that is not public (a timer's Tick, a control's OnDragDrop), or the
    ''' toolkit's own step for a user's input that no public member raises (a context menu's OnItemClicked,
    ''' a trackbar's OnScroll).
    ''' </summary>
    Public Sub Fire(target As Object, method As String, ParamArray args() As Object)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Takes the texts of the message boxes answered so far.</summary>
    Public Function TakeSaid() As String
        SyncLock Said
            Dim all As String = String.Join(vbLf, Said)
            Said.Clear()
            Return all
        End SyncLock
    End Function

End Module
