''' <summary>
''' No click handlers here; Enter and Escape trigger OK and Cancel.
''' </summary>
Public Class Dialog2

End Class
