Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Class MyApplication

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            'This runs when another instance of this program has been loaded, such as from a file.

            Form2.RichTextBox_pause.Text = "paused"
            ' Runs in the first copy on a second launch; the saved text is the shared pause
            ' signal, in the settings file that Form2 reads it from.
            Form2.RichTextBox_pause.SaveFile("C:\Program Files\EVBENOR Dictate\Settings\dictationemail888.txt")

        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' No arguments makes Item(0) throw; err then skips the item lines silently.
            On Error GoTo err

            ' This default Form1 becomes the main form, so these entries persist.
            Form1.lbx_display.Items.Add("Command line count: " & e.CommandLine.Count)

            Form1.lbx_display.Items.Add("Command line item string: " & e.CommandLine.Item(0).ToString)
            Form1.lbx_display.Items.Add("Command line item: " & e.CommandLine.Item(0))

            Exit Sub
err:

        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox("Error, please contact support. You may need to register certain system files to continue. Please read the FAQ at www.support.example. Details: " & e.Exception.Message)
            e.ExitApplication = False
        End Sub

        Protected Overrides Sub Finalize()
            MyBase.Finalize()
        End Sub

    End Class
End Namespace
