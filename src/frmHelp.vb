''' <summary>
''' Explains the controls of the main window.
''' </summary>
Public Class frmHelp

End Class
