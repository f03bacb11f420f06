''' <summary>
''' Signs in to the cloud: the name and password become the User and Password settings, which
''' MyWebMeta sends with every request. OK closes only on a sign-in the cloud accepts.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbUser.Text = BingoProperties("User")
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        If tbUser.Text.Trim = "" Then
            lMessage.Text = "Please enter your user name."
            Return
        End If
        BingoProperties("User") = tbUser.Text.Trim
        BingoProperties("Password") = tbPassword.Text
        Dim u As User = New User().Download()
        If u Is Nothing Then
            lMessage.Text = "Sign-in refused. Check your user name and password."
            Return
        End If
        BingoUser = u
        BingoProperties.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
