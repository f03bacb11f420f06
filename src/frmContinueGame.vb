''' <summary>
''' Declares the form class with no fields or event handlers of its own.
''' </summary>
Public Class frmContinueGame

End Class
