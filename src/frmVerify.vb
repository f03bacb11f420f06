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
    ' How much of the report the pages so far have printed.
    Private PrintedChars As Integer = 0

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using mFont As New Font("Microsoft San Serif", 10), pFont As New Font(mFont, FontStyle.Regular)
            ' The report is wrapped inside a half-inch margin, in points (the page is in hundredths
            ' of an inch); what does not fit goes on the next page.
            e.Graphics.PageUnit = GraphicsUnit.Point
            Dim area As New RectangleF(36, 36, e.PageBounds.Width * 0.72F - 72, e.PageBounds.Height * 0.72F - 72)
            Dim rest As String = RichText.Text.Substring(PrintedChars)
            Dim chars, lines As Integer
            e.Graphics.MeasureString(rest, pFont, area.Size, StringFormat.GenericDefault, chars, lines)
            e.Graphics.DrawString(rest.Substring(0, chars), pFont, Brushes.Black, area) 'Now print the document
            PrintedChars += chars
            e.HasMorePages = PrintedChars < RichText.Text.Length
            If Not e.HasMorePages Then PrintedChars = 0
        End Using
    End Sub

    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click
        ' This form is never shown; it runs MergeTracks with the missing-tracks flag set and is
        ' disposed once that call returns.
        Dim f As New frmDownloadNew With {.bDownloadMissingTracks = True}
        f.MergeTracks()
        f.Dispose()

    End Sub
End Class
