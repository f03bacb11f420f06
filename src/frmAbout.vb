Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sBrand As String = BingoProperties("Brand")
        sBrand = "DJ Bingo"
        Me.Text = String.Format("About {0}", sBrand)
        Me.LabelProductName.Text = sBrand
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = sBrand

        ' The description holds the brand and a music credit, each followed by a blank line.
        Dim text As New System.Text.StringBuilder

        text.AppendLine(sBrand)
        text.AppendLine()
        text.AppendLine("Royalty Free Music from BenSound (www.bensound.com)")
        text.AppendLine()

        Me.TextBoxDescription.Text = text.ToString

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
