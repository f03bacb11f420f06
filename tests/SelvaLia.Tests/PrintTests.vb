Imports System.Drawing
Imports System.Drawing.Printing

Public Class PrintTests
    Public Sub New()
        Harness.Start()
        bPreview = False
    End Sub

    ''' <summary>
    ''' A game of four rounds, only the first named, with 4 tracks in each card column and a fixed
    ''' seed.
    ''' </summary>
    Private Function MakePrintGame() As Game
        Dim g As New Game With {.ID = 9002, .GameID = 7, .Version = 3, .Name = "Print Night", .Venue = "The Pub",
            .Occasion = "Quiz", .DateScheduled = "12/20/2026", .GameSeed = 4242}
        For r As Integer = 1 To 4
            Dim rnd As New Round With {.Name = If(r = 1, "Golden Oldies", "")}
            For i As Integer = 0 To 19
                ' IDs are round*100+i, so they never repeat: round 1 gets 100 to 119, and round 4
                ' gets 400 to 419. i Mod 5 spreads the 20 tracks over columns 0 to 4, and the
                ' first track of round 1 is 'Song A1' by 'Artist A'.
                rnd.Magazine.Add(New Track With {.ID = r * 100 + i, .Title = "Song " & ChrW(65 + i) & r, .Artist = "Artist " & ChrW(65 + i), .CardColumn = i Mod 5})
            Next
            g.Rounds.Add(rnd)
        Next
        ' Also stored in BingoGame, since the forms in these tests are given no game of their own.
        BingoGame = g
        Return g
    End Function

    ''' <summary>
    ''' Opens Print Cards as the main window does and types a range.
    ''' </summary>
    Private Function OpenForm(lowest As String, highest As String) As frmPrintCards
        Dim f As New frmPrintCards
        ' WinForms raises Load on Show, so the range typed after it is not overwritten by anything
        ' Load puts in the boxes.
        f.Show()
        f.txtPrintLowest.Text = lowest
        f.txtPrintHighest.Text = highest
        Return f
    End Function

    ''' <summary>
    ''' Answers as a user: the preview is looked at and closed, the print dialog gets OK.
    ''' </summary>
    Private Sub Answer(d As Form)
        If TypeOf d Is PrintPreviewDialog Then
            ' Refreshing draws the preview before the dialog is closed.
            CType(d, PrintPreviewDialog).PrintPreviewControl.Refresh()
            d.Close()
        Else
            d.AcceptButton.PerformClick()
        End If
    End Sub

    Private Function Run(tool As String, arguments As String) As String
        Dim p = Process.Start(New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before waiting, so a child that fills the pipe cannot block on
        ' it while this thread waits.
        Run = p.StandardOutput.ReadToEnd
        p.WaitForExit()
    End Function

    <Fact>
    Public Sub PrintingThroughAPreviewControllerGivesAPagePerCardAndKeepsLastCardID()
        Dim g = MakePrintGame()
        Dim f = OpenForm("105", "106")
        ' A PreviewPrintController collects the pages in memory instead of sending them to a
        ' printer.
        Dim preview As New PreviewPrintController
        f.PrintDocument1.PrintController = preview
        AnswerDialogs(Sub() f.bPrint.PerformClick(), AddressOf Answer)
        Dim pages = preview.GetPreviewPageInfo()
        ' Cards 105 and 106 give two pages, each wider than it is tall, and this kind of print
        ' leaves LastCardID at 101.
        Assert.Equal(2, pages.Length)
        Assert.True(pages(0).PhysicalSize.Width > pages(0).PhysicalSize.Height)
        Assert.Equal(101, g.LastCardID)
        ' A range the wrong way round, or not a number, cannot be printed.
        f.txtPrintHighest.Text = "106"
        f.txtPrintLowest.Text = "110"
        ' The buttons follow the text: either box out of order or not numeric disables both.
        Assert.False(f.bPrint.Enabled Or f.bPreview.Enabled)
        f.txtPrintLowest.Text = "1o5"
        Assert.False(f.bPrint.Enabled Or f.bPreview.Enabled)
        f.txtPrintLowest.Text = "105"
        Assert.True(f.bPrint.Enabled And f.bPreview.Enabled)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PrintingAfterAPreviewWritesALandscapePdfPagePerCardAndAdvancesTheRange()
        Dim g = MakePrintGame()
        ' An ID of its own tells this print's PDF from others in the printer's folder.
        g.ID = New Random().Next(10000, 99999)
        ' One second back, so a PDF written within the same second still counts as newer.
        Dim started As Date = Date.Now.AddSeconds(-1)
        Dim f = OpenForm("102", "103")
        AnswerDialogs(Sub() f.bPreview.PerformClick(), AddressOf Answer)
        ' A preview does not move LastCardID, and the real print of 102 to 103 then does.
        Assert.Equal(101, g.LastCardID)
        f.txtPrintLowest.Text = "102"
        f.txtPrintHighest.Text = "103"
        AnswerDialogs(Sub() f.bPrint.PerformClick(), AddressOf Answer)
        Assert.Equal(103, g.LastCardID)
        ' After printing, the range starts after the last card printed and spans ten: 104 to 113.
        Assert.Equal("104", f.txtPrintLowest.Text)
        Assert.Equal("113", f.txtPrintHighest.Text)
        f.Dispose()

        ' cups-pdf writes the pages under ~/PDF of the user printing.
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim pdf As String = Nothing
        ' Polls up to 60 times at 500 ms, 30 s in all, for a new PDF whose text carries this
        ' print's first footer: card 102, the game ID, then GameID.Version.
        For i As Integer = 1 To 60
            If Directory.Exists(folder) Then pdf = Directory.GetFiles(folder, "*.pdf").FirstOrDefault(
                Function(p) File.GetLastWriteTime(p) > started AndAlso Run("pdftotext", """" & p & """ -").Contains("102-" & g.ID & "-7.3"))
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        ' With -f 1 -l 1 and '-', pdftotext writes only the first page's text to standard output.
        Dim page1 As String = Run("pdftotext", "-f 1 -l 1 """ & pdf & """ -")
        ' The named round shows its name, and an unnamed one appears by its number, here Round 4.
        Assert.Contains("Golden Oldies", page1)
        Assert.Contains("Round 4", page1)
        ' Every cell of card 102 in every round must appear on page one, so all four rounds fit on
        ' one page.
        For Each t As Track In g.GetCard("102").Rounds.SelectMany(Function(r) r.Columns).SelectMany(Function(c) c.Cells)
            Assert.Contains(t.Title, page1)
            Assert.Contains(t.Artist, page1)
        Next
        Assert.Contains("103-" & g.ID & "-7.3", Run("pdftotext", "-f 2 -l 2 """ & pdf & """ -"))
        Dim png As String = Path.Combine(Path.GetTempPath(), "card" & g.ID)
        ' At 10 dpi, pdftoppm writes one small PNG per page, named with the prefix, a dash and the
        ' page number.
        Run("pdftoppm", "-r 10 -png """ & pdf & """ """ & png & """")
        Dim pages = Directory.GetFiles(Path.GetTempPath(), "card" & g.ID & "-*.png")
        Assert.Equal(2, pages.Length)
        For Each p In pages
            Using page As Image = Image.FromFile(p)
                Assert.True(page.Width > page.Height)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TheHeaderFromTheTickedBoxesAndTheFooterCarryTheCardID()
        MakePrintGame()
        Dim f As New frmPrintCards
        ' Before any box is ticked, the header holds the venue and a zero ID.
        Assert.Equal("Card ID  000 @ The Pub ", f.tbCardHeader.Text)
        f.ckName.Checked = True
        Assert.Equal("Card ID  105 Print Night @ The Pub ", f.ReformatHeader(105))
        Assert.Equal("Card ID  12345 Print Night @ The Pub ", f.ReformatHeader(12345))
        ' FormatFooter is not public, so it is called by reflection. It joins card ID, game ID,
        ' GameID and Version: 105, 9002, 7 and 3 give 105-9002-7.3.
        Dim footer = GetType(frmPrintCards).GetMethod("FormatFooter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Equal("105-9002-7.3", footer.Invoke(f, {105}))
        Assert.Equal("12345-9002-7.3", footer.Invoke(f, {12345}))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ALongVerifyReportPrintsOnAsManyPagesAsItNeeds()
        Dim f As New frmVerify
        f.Show()
        f.RichText.Text = String.Join(vbCrLf, Enumerable.Range(1, 150).Select(Function(i) "Error: File Not Found C:\BrilaLin\bingo\music\" & i & ".mp3e"))
        Dim preview As New PreviewPrintController
        f.PrintDocument1.PrintController = preview
        AnswerDialogs(Sub() f.btPrint.PerformClick(), AddressOf Answer)
        ' 150 lines must spread over at least three pages.
        Assert.True(preview.GetPreviewPageInfo().Length >= 3)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ACardIDAlwaysGivesTheSameCellsAndAnotherIDOthers()
        Dim g = MakePrintGame()
        Dim cells = Function(c As Card) String.Join(" ", c.Rounds.SelectMany(Function(r) r.Columns).SelectMany(Function(col) col.Cells).Select(Function(t) t.ID))
        Assert.Equal(cells(g.GetCard("105")), cells(g.GetCard("105")))
        Assert.NotEqual(cells(g.GetCard("105")), cells(g.GetCard("106")))
    End Sub
End Class
