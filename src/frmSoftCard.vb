''' <summary>
''' Issues app-based bingo cards for the current BingoGame. The card ID shown is one past the game's
''' LastCardID, and the link joins the AppCardURL property with the game and card IDs. That link can
''' be sent by email or SMS as an uploaded Message. Sending controls appear only when BingoUser is
''' logged in.
''' </summary>
Public Class frmSoftCard

#Region "console"
    Sub FillAppCard()
        ' The D5 format zero-pads to five digits, so a LastCardID of 41 shows as 00042.
        tbAppCardID.Text = (BingoGame.LastCardID + 1).ToString("D5")
    End Sub
    Sub ManageVisibility()
        ' The login button and the sending controls are always shown in opposite states.
        Dim loggedIn As Boolean = BingoUser.LoggedIn
        bLogin.Visible = Not loggedIn
        tbEmail.Visible = loggedIn
        bEmail.Visible = loggedIn
        lEmail.Visible = loggedIn
        lPhone.Visible = loggedIn
        tbPhone.Visible = loggedIn
        bSMS.Visible = loggedIn
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        UpdateAppLink()

    End Sub

    Sub UpdateAppLink()
        LinkLabel1.Text = AppLink()
        LinkLabel1.Visible = True
    End Sub

    Function AppLink() As String
        ' The card ID is read from the text box, so the link matches whatever the box shows, for
        ' example game 7 with box 00042 gives ?GameID=7&CardID=00042 after the URL.
        AppLink = BingoProperties.Item("AppCardURL") & "?GameID=" & BingoGame.ID & "&CardID=" & tbAppCardID.Text


    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The counter is raised before the box is refilled, so a LastCardID of 41 becomes 42 and
        ' the box then shows 00043.
        BingoGame.LastCardID += 1
        FillAppCard()
        UpdateAppLink()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text is passed to the shell, which opens it with the default handler for the
        ' URL.
        Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub bEmail_Click(sender As Object, e As EventArgs) Handles bEmail.Click
        SendEmail(tbEmail.Text, AppLink())
    End Sub

    Private Sub SendEmail(ToAddr As String, Link As String)
        Dim M As New Message

        ' The method is stored as the enum member's name, not its number.
        M.Method = MessageMethods.Email.ToString
        M.ToAddress = ToAddr
        M.Subject = "Your Bingo Card for " & BingoGame.Name
        M.Body = "Click " & Link & " to load the Bingo Card for " & BingoGame.Name & "  being held at " & BingoGame.Venue & " on " & BingoGame.DateScheduled
        M.Upload()

    End Sub

    ''' <summary>
    ''' Builds the same subject and body as SendEmail, differing only in the method sent.
    ''' </summary>
    Private Sub SendSMS(ToAddr As String, Link As String)
        Dim M As New Message
        M.Method = MessageMethods.SMS.ToString
        M.ToAddress = ToAddr
        M.Subject = "Your Bingo Card for " & BingoGame.Name
        M.Body = "Click " & Link & " to load the Bingo Card for " & BingoGame.Name & "  being held at " & BingoGame.Venue & " on " & BingoGame.DateScheduled
        M.Upload()

    End Sub
    Private Sub bSMS_Click(sender As Object, e As EventArgs) Handles bSMS.Click
        SendSMS(tbPhone.Text, AppLink())

    End Sub

    Private Sub bLogin_Click(sender As Object, e As EventArgs) Handles bLogin.Click
        ' Visibility is checked again after the login attempt, so the sending controls appear once
        ' a user is logged in.
        BingoUser.LoginCheck(Nothing) 'we have a cloud user
        ManageVisibility()
    End Sub

    Private Sub frmSoftCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ManageVisibility()
    End Sub
#End Region

End Class
