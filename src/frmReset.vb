''' <summary>
''' Tells the DJ that the machine ID check failed; the program ends after OK. It changes nothing.
''' </summary>
Public Class frmReset

End Class
