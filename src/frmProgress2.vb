''' <summary>
''' Form class whose load handler runs no code when it opens.
''' </summary>
Public Class frmProgress2
    Private Sub frmProgress2_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
