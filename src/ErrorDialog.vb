''' <summary>
''' Modal error dialog: OK and Cancel close it with the matching DialogResult, bDetails shows or
''' hides the details text and its split panel together, and Button1 copies the message and details
''' to the clipboard.
''' </summary>
Public Class ErrorDialog

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub bDetails_Click(sender As System.Object, e As System.EventArgs) Handles bDetails.Click
        tbDetails.Visible = Not tbDetails.Visible
        SplitContainer2.Panel1Collapsed = Not SplitContainer2.Panel1Collapsed
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Clipboard.SetText(lMessage.Text + vbNewLine + tbDetails.Text)
    End Sub
End Class
