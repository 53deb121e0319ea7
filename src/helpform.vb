''' <summary>
''' The help window that F1 on the main window opens.
''' </summary>
Public Class helpform

End Class
