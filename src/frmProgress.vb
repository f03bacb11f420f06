''' <summary>
''' Form that starts its RadWaitingBar1 animation as soon as it loads.
''' </summary>
Public Class frmProgress

    Private Sub frmProgress_Load(sender As Object, e As EventArgs) Handles Me.Load
        RadWaitingBar1.StartWaiting()
    End Sub
End Class
