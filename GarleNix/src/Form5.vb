''' <summary>
''' The notice shown when an unregistered copy reaches its recording limit, or when the
''' registration timer finds no valid registration code.
''' </summary>
Public Class Form5

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
        Form1.Show()
    End Sub

    Private Sub Register_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Register_Button.Click
        Form2.Show()
        Form2.TabControl1.SelectedTab = Form2.TabPageRegistration
    End Sub

End Class
