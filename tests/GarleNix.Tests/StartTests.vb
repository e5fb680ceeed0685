''' <summary>
''' Dictation Studio starts through its own entry point and shows its main window.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub TheProgramShowsItsMainWindow()
        OnUI(Sub()
                 Assert.Equal("Dictation Studio (unregistered)", Main.Text)
                 For Each name As String In New String() {"MenuStrip1", "ToolStrip1", "DirListBox1", "FileListBox1", "lbx_display", "lbx_display2"}
                     Assert.True(Main.Controls.Find(name, True).Single().Visible, name)
                 Next
                 Assert.Equal("File", Main.MenuStrip1.Items(0).Text.Replace("&", ""))
                 Assert.True(Main.ToolStrip1.Items.Count > 10)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnUnexpectedErrorIsToldAndTheProgramGoesOn()
        Ready()
        TakeSaid()
        ' An error in an event of the program's thread, here a timer's tick.
        OnUI(Sub()
                 Dim failing As New Timer With {.Interval = 10, .Enabled = True}
                 AddHandler failing.Tick, Sub()
                                              failing.Dispose()
                                              Throw New InvalidOperationException("unexpected")
                                          End Sub
             End Sub)
        ' Waited for off the program's thread, which a failing handler would end.
        Dim told As String = ""
        For tries As Integer = 1 To 100
            told &= TakeSaid()
            If told.Contains("Error, please contact support") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("Error, please contact support", told)
        Assert.Contains("Details: unexpected", told)
        Threading.Thread.Sleep(500)
        Assert.True(Running)
    End Sub

    <Fact>
    Public Sub ASecondStartPausesThroughTheSignalSavedWithTheSettings()
        Ready()
        Dim signal As String = IO.Path.Combine(DriveC, "Program Files", "EVBENOR Dictate", "Settings", "dictationemail888.txt")
        Dim settings = OnUI(Function() GarleNix.My.MyProject.Forms.Form2)
        ' The single-instance start hands a second start to this copy as this event.
        Dim saved As String = OnUI(Function()
                                       Dim second As New ApplicationServices.StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}), False)
                                       Fire(GarleNix.My.MyProject.Application, "MyApplication_StartupNextInstance", Nothing, second)
                                       Return IO.File.ReadAllText(signal)
                                   End Function)
        Assert.Contains("paused", saved)
        ' The main window's timer pauses on it, launches the word processor, and saves the signal as handled.
        Assert.True(WaitFor(Function() settings.RichTextBox_pause.Text = "returned"))
        Assert.Contains("returned", IO.File.ReadAllText(signal))
        OnUI(Sub() Main.ToolStripButton_stop.PerformClick())
    End Sub

End Class
