''' <summary>
''' No click handlers here: OK and Cancel close the dialog with their DialogResult; Enter and Escape press them.
''' </summary>
Public Class Dialog2

End Class
