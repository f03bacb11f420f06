' Prints and previews a range of bingo cards, one card per landscape page, and tracks which card
' IDs have been printed. Print and Preview set _id to the lowest ID, and each PrintPage event then
' draws card _id and advances it until the highest ID. Each page is drawn by PrintPage, which
' calls PrintRounds; that calls PrintRoundHeader and PrintRound for each round, and PrintRound
' calls PrintCell for each track. All layout is in inches, and text goes through DrawText and
' TextHeight, which switch units only for the call and then restore inches. Edits to the ID boxes
' call CheckIDs, and after each print or preview FillPrintedCard proposes the next block of IDs.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Public Class frmPrintCards

    ''' <summary>
    ''' ID of the next card to draw, shared across successive PrintPage events; each button click
    ''' resets it to the lowest ID.
    ''' </summary>
    Private _id As Integer = 0

    Private Function IDFormat() As String
        ' .NET "D" format with the chosen digit count, so with 3 selected, 42 formats as "042".
        Return "D" & cbNumDigits.SelectedItem
    End Function

    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        ' Later geometry is in inches; DrawText and TextHeight switch units only for their own
        ' call.
        g.PageUnit = GraphicsUnit.Inch

        ' MarginBounds are in hundredths of an inch, so this factor converts them to inches.
        Dim _marginsPerInch As Double = 0.01

        Dim drawingArea As RectangleF = New RectangleF(e.MarginBounds.X * _marginsPerInch,
                                                       e.MarginBounds.Y * _marginsPerInch,
                                                       e.MarginBounds.Width * _marginsPerInch,
                                                       e.MarginBounds.Height * _marginsPerInch)

        ' Takes back half the left and top margins: with 1-inch margins, X goes from 1.0 to 0.5
        ' and Width grows by 1.0, so the right edge also moves out by half an inch.
        Dim w As Single = drawingArea.X / 2
        Dim h As Single = drawingArea.Y / 2
        drawingArea.X = drawingArea.X - w
        drawingArea.Width = drawingArea.Width + 2 * w
        drawingArea.Y = drawingArea.Y - h
        drawingArea.Height = drawingArea.Height + 2 * h

        ' Read on every page; CheckIDs keeps the buttons disabled unless this box parses as an
        ' integer.
        Dim _lastID As Integer = Integer.Parse(txtPrintHighest.Text)
        Dim _Card As Card = BingoGame.GetCard(_id)

        PrintPage(g, BingoGame, _Card, drawingArea)

        ' Only a real print raises LastCardID, so previewing never marks cards as printed.
        If _id > BingoGame.LastCardID And Not (PrintDocument1.PrintController.IsPreview) Then
            BingoGame.LastCardID = _id
        End If

        ' With lowest 5 and highest 7, pages 5, 6 and 7 are drawn; after 7, _id becomes 8 > 7, so
        ' no further page is requested.
        _id += 1
        If _id > _lastID Then
            If PrintDocument1.PrintController.IsPreview = True Then
                ' Preview restarts at the lowest ID so a later render from the preview dialog
                ' begins at the first card again.
                _id = txtPrintLowest.Text
            Else
                ' After a real print the last printed ID is written back, which also fires CheckIDs()
                ' through TextChanged.
                txtPrintLowest.Text = (_id - 1)
            End If

        Else
            ' Makes the print framework raise PrintPage again for the next card.
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Draws the header in a half-inch strip at the top, the footer 0.1 inch below the drawing
    ''' area, a player-name box, and then the rounds below the header.
    ''' </summary>
    Private Sub PrintPage(g As Graphics, BingoGame As Game, _card As Card, a As RectangleF)

        Dim _headerHeight As Double = 0.5

        Dim _headerFont As New System.Drawing.Font("Open Sans", 22, GraphicsUnit.Point)
        Dim _footerFont As New System.Drawing.Font("Open Sans", 8, GraphicsUnit.Point)
        Dim _header As String
        Dim _footer As String

        _header = ReformatHeader(_card.ID)

        DrawText(g, _header, _headerFont, Brushes.Black, New RectangleF(a.X, a.Y, a.Width, _headerHeight))

        _footer = FormatFooter(_card.ID)

        ' The footer falls in the half margin kept below the drawing area.
        DrawText(g, _footer, _footerFont, Brushes.Black, New RectangleF(a.X, a.Height + a.Y + 0.1, a.Width, _headerHeight))

        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        ' One-element array because DrawRectangles takes an array.
        Dim rectangles(0) As RectangleF

        ' Box for the player's name in the top right corner.
        rectangles(0) = New RectangleF(CSng(a.X + a.Width * 0.75),
                                                CSng(a.Y - _headerHeight / 2),
                                                CSng(a.Width * 0.25),
                                                CSng(_headerHeight * 0.6))

        ' The pen width is in page units, so 0.03 inch.
        g.DrawRectangles(New Pen(Color.Black, 0.03), rectangles)

        DrawText(g, "Player Name", New Drawing.Font("Open Sans", 14, System.Drawing.GraphicsUnit.Point), Brushes.LightGray, rectangles(0), stringFormat)

        ' Rounds get the whole area below the header strip.
        PrintRounds(g, BingoGame, _card, New RectangleF(a.X, a.Y + _headerHeight, a.Width, a.Height - _headerHeight))

    End Sub

    ''' <summary>
    ''' Places rounds in a 2 by 2 grid: round r goes in column r Mod 2 and row r \ 2, so r = 3 lands
    ''' at column 1, row 1. With a 10-inch width each slot is 5 inches; column 0 spans 0 to 4.8 and
    ''' column 1 spans 5.2 to 10.
    ''' </summary>
    Private Sub PrintRounds(g As Graphics, BingoGame As Game, _card As Card, a As RectangleF)

        Dim _margin As Double = 0.1
        Dim _footerHeight As Double = 0.5
        Dim _roundsPerRow As Integer = 2
        Dim _roundWidth As Single = a.Width / _roundsPerRow
        Dim _roundRows As Integer = 2
        Dim _roundHeight As Single = a.Height / _roundRows
        Dim across As Integer
        Dim down As Integer

        Dim p As New Pen(Color.Black, 0.03)

        ' _card.Rounds must hold at least as many entries as the game has rounds, because both are
        ' indexed by r.
        For r = 0 To BingoGame.Rounds.Count - 1
            across = (r Mod _roundsPerRow)
            down = (r \ _roundsPerRow)
            ' The header takes the top 0.5 inch of a slot. The grid starts below it with height
            ' roundHeight - 0.6, so both end where the outline drawn below ends, at roundHeight -
            ' 0.1.
            PrintRoundHeader(g, BingoGame.Rounds(r), r,
                       New RectangleF((a.X + across * (_roundWidth + _margin * 2)),
                                      (a.Y + down * (_roundHeight + _margin * 2)),
                                      (_roundWidth - 2 * _margin),
                                      _footerHeight))

            PrintRound(g, _card.Rounds(r),
                   New RectangleF((a.X + across * (_roundWidth + _margin * 2)),
                                  (_footerHeight + a.Y + down * (_roundHeight + _margin * 2)),
                                  _roundWidth - 2 * _margin,
                                  _roundHeight - (_footerHeight + _margin)))

            g.DrawRectangles(p, New RectangleF() {New RectangleF(CSng(a.X + across * (_roundWidth + _margin * 2)),
            CSng(a.Y + down * (_roundHeight + _margin * 2)),
            CSng(_roundWidth - 2 * _margin),
            CSng(_roundHeight - _margin))})

        Next

    End Sub

    ''' <summary>
    ''' The lower half of the strip shows the letters B, I, N, G, O, each a fifth of the width; the
    ''' upper half shows the round name.
    ''' </summary>
    Private Sub PrintRoundHeader(g As Graphics, _round As Round, roundIndex As Integer, a As RectangleF)
        For c = 0 To 4

            PrintBackHeader(g, "BINGO"(c), New RectangleF(a.X + (c * a.Width / 5), a.Y + a.Height / 2, a.Width / 5, a.Height / 2))

        Next
        Dim _font As New System.Drawing.Font("Open Sans", 14, System.Drawing.GraphicsUnit.Point)
        Dim stringFormat As New StringFormat()
        stringFormat.LineAlignment = StringAlignment.Center
        stringFormat.Alignment = StringAlignment.Center

        Dim roundname As String = UnescapeAmpersands(_round.NameEdited)
        ' An unnamed round gets a 1-based label, so index 0 prints as "Round 1".
        If roundname Is Nothing Or roundname.Length = 0 Then roundname = "Round " & roundIndex + 1

        DrawText(g, roundname,
            _font, Brushes.Black,
            New RectangleF(a.X,
                           a.Y,
                           a.Width,
                           a.Height / 2), stringFormat)
    End Sub

    Private Sub PrintBackHeader(g As Graphics, backChar As String, a As RectangleF)

        ' Bold follows whether the form's own font is bold.
        Dim _font As New System.Drawing.Font("Open Sans", 14, If(Me.Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular), System.Drawing.GraphicsUnit.Point)
        Dim stringFormat As New StringFormat()
        stringFormat.LineAlignment = StringAlignment.Center
        stringFormat.Alignment = StringAlignment.Center

        DrawText(g, backChar, _font, Brushes.DarkGray, a, stringFormat)

        Dim p As New Pen(Color.DarkGray, 0.001)

        g.DrawRectangles(p, New RectangleF() {a})

    End Sub

    ''' <summary>
    ''' Row count comes from the first column, so all columns are taken to have that many cells.
    ''' Cells are laid out column by column, each a.Width / column count wide.
    ''' </summary>
    Private Sub PrintRound(g As Graphics, _round As CardRound, a As RectangleF)

        Dim _rowcount As Integer = _round.Columns(0).Cells.Count
        Dim _rowheight As Single = a.Height / _rowcount
        Dim _columnCount As Integer = _round.Columns.Count
        Dim _columnWidth As Single = a.Width / _columnCount

        For c = 0 To _columnCount - 1

            For r = 0 To _rowcount - 1

                ' An empty backChar makes PrintCell skip the background letter.
                PrintCell(g, _round.Columns(c).Cells(r),
                            New RectangleF(a.X + c * _columnWidth,
                                           a.Y + r * _rowheight,
                                           _columnWidth,
                                           _rowheight),
                                           "")

            Next

        Next

    End Sub

    ''' <summary>
    ''' Picks an artist font by measured height, then splits the cell at _posY, with the title above
    ''' and the artist below.
    ''' </summary>
    Private Sub PrintCell(g As Graphics, _track As Track, a As RectangleF, backChar As String)

        ' By point size the artist choice runs 8, then 7, then 6, whatever the variable names say.
        Dim _fontNormalBig As New System.Drawing.Font("Open Sans", 6, System.Drawing.GraphicsUnit.Point)
        Dim _fontNormalSmall As New System.Drawing.Font("Open Sans", 7, System.Drawing.GraphicsUnit.Point)
        Dim _fontArtistBig As New System.Drawing.Font("Open Sans", 8, System.Drawing.GraphicsUnit.Point)
        Dim _fontArtistSmall As New System.Drawing.Font("Open Sans", 9, System.Drawing.GraphicsUnit.Point)
        Dim _fontTitle As New System.Drawing.Font("Open Sans Semibold", 10, System.Drawing.GraphicsUnit.Point)
        Dim _fontBack As New System.Drawing.Font("Open Sans", 14, If(Me.Font.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular), System.Drawing.GraphicsUnit.Point)

        Dim _font As Drawing.Font
        Dim p As New Pen(Color.Black, 0.001)

        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center

        If backChar IsNot Nothing AndAlso backChar.Length > 0 Then
            stringFormat.LineAlignment = StringAlignment.Center
            DrawText(g, backChar, _fontBack, Brushes.LightGray, New RectangleF(a.X, a.Y, a.Width, a.Height), stringFormat)
        End If
        Dim _title As String = UnescapeAmpersands(_track.DisplayTitle)
        Dim _artist As String = UnescapeAmpersands(_track.DisplayArtist)
        Dim _titleEstimatedHeight As Single
        Dim _artistEstimatedHeightBig As Single
        Dim _artistEstimatedHeightSmall As Single
        Dim _artistEstimatedHeight As Single
        Dim _posY As Single

        _artistEstimatedHeightSmall = TextHeight(g, _artist, _fontNormalSmall, a.Width)
        _artistEstimatedHeightBig = TextHeight(g, _artist, _fontArtistBig, a.Width)
        ' Thresholds are in inches: 8 pt is kept if the artist wraps to under 0.17 inch; otherwise
        ' 7 pt if under 0.15 inch; otherwise 6 pt.
        If _artistEstimatedHeightBig < 0.17 Then
            _font = _fontArtistBig
        ElseIf _artistEstimatedHeightSmall < 0.15 Then
            _font = _fontNormalSmall
        Else
            _font = _fontNormalBig
        End If

        _titleEstimatedHeight = TextHeight(g, _title, _fontTitle, a.Width)

        _artistEstimatedHeight = TextHeight(g, _artist, _font, a.Width)

        ' In a 1-inch cell the title band is 0.6 inch by default. A title measuring 0.7 inch
        ' widens it to 0.75. If the artist exceeds 0.6 and the title is under a third of the cell,
        ' the band shrinks to about 0.33.
        _posY = a.Height * 3 / 5
        If _titleEstimatedHeight > _posY Then
            _posY = a.Height * 3 / 4
        ElseIf _artistEstimatedHeight > _posY And _titleEstimatedHeight < a.Height / 3 Then
            _posY = a.Height / 3
        End If

        stringFormat.LineAlignment = StringAlignment.Center
        ' The title is centred in its band; the artist below is top-aligned in the rest of the
        ' cell.
        DrawText(g, _title, _fontTitle, Brushes.Black, New RectangleF(a.X, a.Y, a.Width, _posY), stringFormat)

        g.DrawRectangles(p, New RectangleF() {a})

        stringFormat.LineAlignment = StringAlignment.Near
        DrawText(g, _artist + vbCrLf, _font, Brushes.Black, New RectangleF(a.X, a.Y + _posY, a.Width, a.Height - _posY), stringFormat)

    End Sub

    ''' <summary>
    ''' Sets g up for text and returns its units to the inch. Mono's libgdiplus places text in the
    ''' units of the surface underneath whatever the page unit (pixels of the preview's bitmap,
    ''' points of the printed page) and sizes it for 96 dpi, so text is drawn in those units and,
    ''' on Mono's printed page, at a scale of 72/96.
    ''' </summary>
    Private Function TextUnits(g As Graphics) As Single
        ' Returns units per inch: DpiX for the preview's pixels and 72 for printed points. On
        ' Mono's printed page it returns 96 with a 0.75 scale, and 96 × 0.75 = 72 points per inch.
        g.PageUnit = If(PrintDocument1.PrintController.IsPreview, GraphicsUnit.Pixel, GraphicsUnit.Point)
        If g.PageUnit = GraphicsUnit.Pixel Then Return g.DpiX
        If Type.GetType("Mono.Runtime") Is Nothing Then Return 72
        g.ScaleTransform(0.75, 0.75)
        Return 96
    End Function

    ''' <summary>
    ''' Draws text in a rectangle given in inches.
    ''' </summary>
    Private Sub DrawText(g As Graphics, s As String, font As Drawing.Font, brush As Brush, a As RectangleF, Optional format As StringFormat = Nothing)
        ' At 96 dpi in preview, a 0.5-inch header rectangle becomes 48 pixels.
        Dim u As Single = TextUnits(g)
        g.DrawString(s, font, brush, New RectangleF(a.X * u, a.Y * u, a.Width * u, a.Height * u), format)
        ' Restores the transform and inch units so the caller's next rectangles are still read as
        ' inches.
        g.ResetTransform()
        g.PageUnit = GraphicsUnit.Inch
    End Sub

    ''' <summary>
    ''' Height in inches of text wrapped to a width in whole inches.
    ''' </summary>
    Private Function TextHeight(g As Graphics, s As String, font As Drawing.Font, width As Integer) As Single
        Dim u As Single = TextUnits(g)
        ' The width parameter is an Integer, so a 1.9-inch cell width is rounded to 2 before
        ' scaling; dividing by u turns the height back into inches.
        TextHeight = g.MeasureString(s, font, width * u).Height / u
        g.ResetTransform()
        g.PageUnit = GraphicsUnit.Inch
    End Function

    ''' <summary>
    ''' Disables both buttons unless a game is loaded, both IDs pass the game's Valid test and
    ''' parse, and highest is at least lowest. For 5 to 14 the label becomes "10 Cards"; for 7 to 7
    ''' it becomes "1 Card".
    ''' </summary>
    Private Sub CheckIDs()

        If BingoGame Is Nothing Then
            Disable()
            Exit Sub
        End If
        If BingoGame.Valid(txtPrintHighest.Text) = False Then
            Disable()
            Exit Sub
        End If
        If BingoGame.Valid(txtPrintLowest.Text) = False Then
            Disable()
            Exit Sub
        End If

        Dim _min As Integer
        Dim _max As Integer
        If Integer.TryParse(txtPrintHighest.Text, _max) And Integer.TryParse(txtPrintLowest.Text, _min) Then
            Dim n As Integer = 1 + _max - _min
            If n < 1 Then
                Disable()
            ElseIf n = 1 Then
                Enable(n & " Card")
            Else
                Enable(n & " Cards")
            End If
        Else
            Disable()
        End If

    End Sub

    Private Sub Disable()
        bPrint.Enabled = False
        bPreview.Enabled = False
    End Sub

    ''' <summary>
    ''' The argument finishes both labels, e.g. "Print 10 Cards".
    ''' </summary>
    Private Sub Enable(t As String)
        bPrint.Enabled = True
        bPreview.Enabled = True

        bPrint.Text = "Print " & t
        bPreview.Text = "Preview " & t
    End Sub

    ''' <summary>
    ''' RefreshCardRanges runs last, so the print boxes always end up at the ten IDs after
    ''' LastCardID.
    ''' </summary>
    Private Sub FillPrintedCard()
        If BingoGame.FirstCardID = BingoGame.LastCardID Then
            DoAddCards()
        End If
        RefreshCardRanges()
    End Sub

    Private Sub bPrint_Click(sender As Object, e As EventArgs) Handles bPrint.Click

        ' Reset before printing so the first PrintPage event draws the lowest ID.
        _id = Integer.Parse(txtPrintLowest.Text)

        Landscape()

        ' Tries to open the Print Dialog and Print!

        If PrintDialog1.ShowDialog = DialogResult.OK Then
            ' This calls the Print Doco
            PrintDocument1.Print()
        End If

        ' Runs even if the dialog is cancelled; after a real print, LastCardID has risen, so the
        ' next suggested range starts after it.
        FillPrintedCard()

    End Sub

    Private Sub bPreview_Click(sender As Object, e As EventArgs) Handles bPreview.Click

        _id = Integer.Parse(txtPrintLowest.Text)

        Landscape()

        ' Mono's preview prints through a status dialog controller already on the document (as
        ' Print leaves it), else leaves its own preview controller there; a standard one is put
        ' back on either side.
        PrintDocument1.PrintController = New StandardPrintController
        ' Rendering the preview raises PrintPage too, where IsPreview keeps LastCardID unchanged.
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = New StandardPrintController

        FillPrintedCard()

    End Sub

    ''' <summary>
    ''' Lays the page landscape. Mono previews a landscape page on upright paper, and has CUPS turn
    ''' the printed pages after the first once more, so there the paper is turned instead.
    ''' </summary>
    Private Sub Landscape()
        ' On Mono, the swap happens only while the paper is portrait, so a second call does not
        ' turn it back upright.
        Dim paper As PaperSize = PrintDocument1.DefaultPageSettings.PaperSize
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Me.PrintDocument1.DefaultPageSettings.Landscape = True
        ElseIf paper.Width < paper.Height Then
            PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize(paper.PaperName, paper.Height, paper.Width)
        End If
    End Sub

    Private Sub bAddCards_Click(sender As Object, e As EventArgs) Handles bAddCards.Click
        DoAddCards()
    End Sub

    ''' <summary>
    ''' The box text is added to as a number: a box showing 10 becomes 20, or 19 when 10 equals the
    ''' game's FirstCardID.
    ''' </summary>
    Private Sub DoAddCards()
        If BingoGame.FirstCardID = txtPrintHighest.Text Then
            txtPrintHighest.Text += 9
        Else
            txtPrintHighest.Text += 10
        End If
    End Sub

    ''' <summary>
    ''' Shows the game's full ID range and proposes the next ten: with LastCardID 20 and 3 digits,
    ''' printing runs from "021" to "030". Setting these boxes fires CheckIDs.
    ''' </summary>
    Private Sub RefreshCardRanges()

        txtIdLowest.Text = BingoGame.FirstCardID.ToString(IDFormat)
        txtIdHighest.Text = BingoGame.LastCardID.ToString(IDFormat)
        txtPrintLowest.Text = (BingoGame.LastCardID + 1).ToString(IDFormat)
        txtPrintHighest.Text = (BingoGame.LastCardID + 10).ToString(IDFormat)

    End Sub

    Private Sub frmPrintCards_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EO.WebBrowser.Runtime.AddLicense("YOUR-EO-WEBBROWSER-LICENSE-KEY")
        EO.Base.Runtime.EnableEOWP = True

        ' Fills the ID ranges before the QR page is loaded.
        FillPrintedCard()
        LoadQR()
    End Sub

    Private Sub ckSchedDate_CheckedChanged(sender As Object, e As EventArgs) Handles ckSchedDate.CheckedChanged
        UpdateHeader()
    End Sub


    Private Sub UpdateHeader()

        ' FormatHeader's default ID of 0 puts zero padding such as "000" in the box, which
        ' ReformatHeader later replaces with each card's ID.
        tbCardHeader.Text = FormatHeader()
    End Sub

    Private Function FormatHeader(Optional ID As Integer = 0) As String

        Dim _header As String = ""

        If ckID.Checked Then _header = _header & "Card ID  " & ID.ToString(IDFormat) & " "
        If ckName.Checked Then _header = _header & UnescapeAmpersands(BingoGame.Name) & " "
        If ckOccasion.Checked Then _header = _header & UnescapeAmpersands(BingoGame.Occasion) & " "
        If ckVenue.Checked Then _header = _header & "@ " & UnescapeAmpersands(BingoGame.Venue) & " "
        ' The date is appended in its default string form.
        If ckSchedDate.Checked Then _header = _header & BingoGame.DateScheduled & " "

        Return _header
    End Function
    Function UnescapeAmpersands(s As String) As String
        ' Turns stored "&amp;" back into "&" for printing.
        Return Regex.Replace(s, "&amp;", "&")
    End Function

    ''' <summary>
    ''' With 3 digits, header "Card ID  000 Quiz " and ID 42 gives "Card ID  042 Quiz ".
    ''' </summary>
    Function ReformatHeader(ID As Integer)
        ' The pattern is only digits, so it matches literally as a regex. Only its first match, the
        ' card ID's place, is replaced.
        Return New Regex((0).ToString(IDFormat)).Replace(tbCardHeader.Text, ID.ToString(IDFormat), 1)
    End Function
    Private Function FormatFooter(Optional ID As Integer = 0) As String

        ' Card ID, game ID, then GameID and version, e.g. "042-7-12.3".
        Return ID.ToString(IDFormat) & "-" & BingoGame.ID & "-" & BingoGame.GameID & "." & BingoGame.Version
    End Function


    Private Sub ckName_CheckedChanged(sender As Object, e As EventArgs) Handles ckName.CheckedChanged
        UpdateHeader()
    End Sub

    Private Sub ckVenue_CheckedChanged(sender As Object, e As EventArgs) Handles ckVenue.CheckedChanged
        UpdateHeader()
    End Sub

    Private Sub ckOccasion_CheckedChanged(sender As Object, e As EventArgs) Handles ckOccasion.CheckedChanged
        UpdateHeader()
    End Sub

    Private Sub ckID_CheckedChanged(sender As Object, e As EventArgs) Handles ckID.CheckedChanged
        UpdateHeader()
    End Sub

    Private Sub btPrintQR_Click(sender As Object, e As EventArgs) Handles btPrintQR.Click
        WebView2.Print()
    End Sub
    ''' <summary>
    ''' Builds a file URL to a page under the configured web server root, with the game's details
    ''' URL-encoded as query values, and loads it into the browser control that btPrintQR prints.
    ''' </summary>
    Sub LoadQR()

        Dim url As String = "file://" + BingoProperties.Item("WebServerRoot") + "/qrcodePrinted.htm?"

        url = url & "Name=" & System.Web.HttpUtility.UrlEncode(BingoGame.Name)
        url = url & "&ID=" & System.Web.HttpUtility.UrlEncode(BingoGame.ID)
        url = url & "&Venue=" & System.Web.HttpUtility.UrlEncode(BingoGame.Venue)
        url = url & "&Date=" & System.Web.HttpUtility.UrlEncode(BingoGame.DateScheduled)
        url = url & "&Occasion=" & System.Web.HttpUtility.UrlEncode(BingoGame.Occasion)
        url = url & "&url=" & System.Web.HttpUtility.UrlEncode(BingoGame.SoftCardUrl)

        WebView2.LoadUrl(url)

    End Sub

    ''' <summary>
    ''' Enables both buttons with a bare label when both boxes parse as integers, without CheckIDs'
    ''' validity and order tests.
    ''' </summary>
    Sub check()
        Dim dummy As Integer
        If Integer.TryParse(txtPrintLowest.Text, dummy) And Integer.TryParse(txtPrintHighest.Text, dummy) Then
            Enable("")
        Else
            Disable()
        End If

    End Sub

    ''' <summary>
    ''' Every edit to either ID box revalidates the range and relabels the buttons.
    ''' </summary>
    Private Sub txtPrintLowest_TextChanged(sender As Object, e As EventArgs) Handles txtPrintLowest.TextChanged
        CheckIDs()
    End Sub

    Private Sub txtPrintHighest_TextChanged(sender As Object, e As EventArgs) Handles txtPrintHighest.TextChanged
        CheckIDs()
    End Sub

End Class
