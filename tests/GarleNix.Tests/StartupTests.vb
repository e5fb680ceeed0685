Imports System.IO

''' <summary>
''' Start-up (Timer2) and the registration timer of an unregistered copy.
''' </summary>
<Collection("Program")>
Public Class StartupTests

    ''' <summary>
    ''' Firing Timer2's tick directly should copy Form2's five recipient boxes into ComboBox1 in
    ''' order, select the first one, turn Timer2 off and point the folder list at c:\Dictations.
    ''' </summary>
    <Fact>
    Public Sub StartUpMakesTheFoldersAndFillsTheRecipientList()
        Ready()
        Dim recipients As String() = {"one@example.test", "two@example.test", "three@example.test", "four@example.test", "five@example.test"}
        OnUI(Sub()
                 Dim settings = GarleNix.My.MyProject.Forms.Form2
                 settings.RichTextBox1.Text = recipients(0)
                 settings.RichTextBox2.Text = recipients(1)
                 settings.RichTextBox3.Text = recipients(2)
                 settings.RichTextBox4.Text = recipients(3)
                 settings.RichTextBox5.Text = recipients(4)
                 ' The list is emptied first, so an exact five-item match shows that this tick
                 ' refilled it. Items left from start-up or added twice would make the arrays
                 ' differ.
                 Main.ComboBox1.Items.Clear()
                 Fire(Main, "Timer2_Tick", Main, EventArgs.Empty)
                 Assert.False(Main.Timer2.Enabled)
                 Assert.Equal(recipients, Main.ComboBox1.Items.Cast(Of String)().ToArray())
                 Assert.Equal(recipients(0), Main.ComboBox1.Text)
                 Assert.Equal("c:\Dictations", Main.DirListBox1.Path)
             End Sub)
        For Each folder As String In New String() {"C:\dictations\todo", "C:\dictations\intray", "C:\dictations\outtray", "C:\Program Files\EVBENOR Dictate\Settings", "C:\Program Files\EVBENOR Dictate\Sounds"}
            Assert.True(Directory.Exists(folder), folder)
        Next
        ' Timer2 shows Form2 minimized for Timer3 to close.
        Assert.True(WaitFor(Function() Not GarleNix.My.MyProject.Forms.Form2.Visible))
    End Sub

    <Fact>
    Public Sub TheRegistrationTimerHidesTheProgramBehindTheNoticeUntilItIsClosed()
        Ready()
        ' The handler runs at once on the program's thread, without waiting for the timer's
        ' interval.
        OnUI(Sub() Fire(Main, "timer_register_Tick", Main, EventArgs.Empty))
        Dim notice = OnUI(Function() GarleNix.My.MyProject.Forms.Form5)
        ' The notice and the hidden main window are polled for, not read right after the call.
        Assert.True(WaitFor(Function() notice.Visible And Not Main.Visible))
        OnUI(Sub() notice.OK_Button.PerformClick())
        ' The OK button both disposes the notice and brings the main window back, and the test
        ' waits for both.
        Assert.True(WaitFor(Function() Main.Visible And notice.IsDisposed))
        ' The notice leaves Form2's registration label reading Unregistered.
        Assert.Equal("Unregistered", OnUI(Function() GarleNix.My.MyProject.Forms.Form2.lbl_registration.Text))
    End Sub

End Class
