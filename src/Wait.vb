''' <summary>
''' Dialog that exposes two public flags for its caller to read: Button1 toggles showDetails and the
''' details text box together, and Button2 sets cancel, which nothing here clears.
''' </summary>
Public Class Wait

    Public showDetails As Boolean = False
    Public cancel As Boolean = False


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Button1.Text = "Show Details" Then
            showDetails = True
            Button1.Text = "Hide Details"
            TextBox1.Visible = True
        Else
            showDetails = False
            Button1.Text = "Show Details"
            TextBox1.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        cancel = True
    End Sub
End Class
