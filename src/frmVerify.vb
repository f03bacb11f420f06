Imports Telerik.WinControls.UI

Public Class frmVerify

    Private Sub frmVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.Dispose()

    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            ' PrintDialog1.Document is PrintDocument1, so this prints to the printer and settings
            ' the user just picked.
            PrintDocument1.Print()

        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim mFont As New Font("Microsoft San Serif", 10)
        ' The whole report is drawn once at a 50-unit margin and HasMorePages is left false, so
        ' printing ends after this page.
        e.Graphics.DrawString(RichText.Text, New Font(mFont, FontStyle.Regular), Brushes.Black, 50, 50) 'Now print the document
    End Sub

    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click
        ' This form is never shown; it runs MergeTracks with the missing-tracks flag set and is
        ' disposed once that call returns.
        Dim f As New frmDownloadNew With {.bDownloadMissingTracks = True}
        f.MergeTracks()
        f.Dispose()

    End Sub
End Class
