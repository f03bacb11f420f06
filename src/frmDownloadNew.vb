' A wizard form that walks the user through choosing a venue, a date, a game and an occasion, then
' downloads that game, fetches its missing music tracks, charges a credit and pulls artwork.
' iStage holds the current step. btNext runs ValidateStage for that step and only advances through
' DoNextStage when it passes, and FormatHeader swaps the visible panel. On load the form fetches
' the cloud game list (FillGames, LoadGames, DisplayGames), offers updates for locally scheduled
' games that have not started (CheckForRecall), and deletes old track files. DownloadGame is the
' shared end point for both the wizard and the recall path, and it leaves its result in the shared
' BingoGame. The two DownloadFile overloads serve artwork posts and encrypted track files
' respectively.
Imports System.Text

Public Class frmDownloadNew

    ' Data Members
    Private PlaceholderVenue As String = "Please select a Venue"
    ''' <summary>
    ''' Shown to non-affiliate users, who may type a venue. ValidateStage treats this text and
    ''' PlaceholderVenue the same as an empty box.
    ''' </summary>
    Private PlaceholderVenueALACARTE As String = "Enter a new venue name or select from the saved list below."
    ''' <summary>
    ''' Result of the last game-list download. It is Nothing when that download failed, which is why
    ''' several methods test it before use.
    ''' </summary>
    Private CloudGames As GameList
    Private Venues As VenueList
    ''' <summary>
    ''' Parallel to the rows of GameList: row i shows the game whose ID is GameIDs(i). DisplayGames
    ''' rebuilds both together, so CheckSelectedGame can turn SelectedIndex into a game ID.
    ''' </summary>
    Dim GameIDs As List(Of Integer)
    ''' <summary>
    ''' Wizard step: 0 Where, 1 When, 2 Game, 3 Event, 4 confirm and download. It only moves
    ''' forward, through DoNextStage.
    ''' </summary>
    Private iStage As Integer = 0
    Private selectedGame As Integer = 0
    ''' <summary>
    ''' An empty Name means the venue was typed rather than picked from the list. ValidateStage then
    ''' builds it from the text boxes.
    ''' </summary>
    Private selectedVenue As Venue = New Venue
    Private selectedOccasion As String = "DJ Bingo"
    Private selectedDate As Date = Today
    ''' <summary>
    ''' Set when the user asks to see missing songs. It suppresses the error message boxes in
    ''' DoDownload and DownloadGame, because that download is expected to stop short.
    ''' </summary>
    Private bJustLooking As Boolean = False

    ' Gui Forms
    Dim fProgress As New frmProgress
    ''' <summary>
    ''' fProgress covers the initial list download, and fProgress2 shows per-track progress in
    ''' MergeTracks.
    ''' </summary>
    Dim fProgress2 As New frmProgress2

    ''' <summary>
    ''' Set by the caller before the form loads. It makes Load jump straight to the confirm and
    ''' download page.
    ''' </summary>
    Public bDownloadMissingTracks As Boolean = False

    ' Load
    Private Sub frmDownloadNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Order matters: PrepGameList sets up the list and sort order before FillGames fills it,
        ' and CheckForRecall needs the CloudGames that FillGames loads. When any recall update is
        ' accepted, the form closes without showing the wizard.
        If bDownloadMissingTracks Then iStage = 4
        FormatHeader(iStage)
        DoSetDates()
        PrepGameList()
        lblBuyLink.Visible = BingoUser.mayPurchase
        FillGames()
        If CheckForRecall() Then Me.Close()
        CheckStatus()
        PurgeExpiredTracks()

    End Sub
    Private Sub DoSetDates()

        ' The picker allows today through 45 days ahead. The quick-pick buttons cover tomorrow
        ' through five days ahead, with btDay2 holding today plus 1 and btDay6 holding today plus
        ' 5. Each Tag holds the Date that its click handler copies into the picker.
        Dim d = Today
        With RadDatePicker
            .MinDate = d.ToShortDateString
            .MaxDate = Today.AddDays(45).ToShortDateString
        End With
        btDay2.Tag = d.AddDays(1)
        btDay3.Tag = d.AddDays(2)
        btDay4.Tag = d.AddDays(3)
        btDay5.Tag = d.AddDays(4)
        btDay6.Tag = d.AddDays(5)

        btDay2.Text = d.AddDays(1).ToString("dddd MMMM dd")
        btDay3.Text = d.AddDays(2).ToString("dddd MMMM dd")
        btDay4.Text = d.AddDays(3).ToString("dddd MMMM dd")
        btDay5.Text = d.AddDays(4).ToString("dddd MMMM dd")
        btDay6.Text = d.AddDays(5).ToString("dddd MMMM dd")

    End Sub

    ' Stage Navigation
    Private Sub FormatHeader(stage As Integer)

        ' Each case enables the header labels up to the current step, so they read as progress,
        ' and docks that step's panel to fill. Stage 0 disables btNext until a venue is chosen or
        ' its fields validate. Stage 4 hides the header and footer and makes btDownload the
        ' AcceptButton, so Enter starts the download.
        Select Case stage

            Case 2 ' Games

                lGame.Enabled = True
                lWhereArrow.Enabled = True
                lWhere.Enabled = True
                lWhenArrow.Enabled = True
                lWhen.Enabled = True
                lEventArrow.Enabled = False
                lEvent.Enabled = False
                pnlCredits.Visible = True
                pnlGame.Visible = True
                pnlWhen.Visible = False
                pnlGame.Dock = DockStyle.Fill
                cbGameOrder.Visible = True

            Case 1 ' When

                lGame.Enabled = False
                lWhenArrow.Enabled = True
                lWhen.Enabled = True
                lWhereArrow.Enabled = False
                lWhere.Enabled = True
                lEventArrow.Enabled = False
                lEvent.Enabled = False
                pnlCredits.Visible = True
                pnlGame.Visible = False
                pnlWhere.Visible = False
                pnlWhen.Visible = True
                pnlWhen.Dock = DockStyle.Fill
                cbGameOrder.Visible = False

            Case 0 ' Where

                lGame.Enabled = False
                lWhenArrow.Enabled = False
                lWhen.Enabled = False
                lWhereArrow.Enabled = False
                lWhere.Enabled = True
                lEventArrow.Enabled = False
                lEvent.Enabled = False
                pnlCredits.Visible = True
                pnlWhen.Visible = False
                pnlWhere.Visible = True
                pnlWhere.Dock = DockStyle.Fill
                cbVenue.Focus()
                btNext.Enabled = False
                cbGameOrder.Visible = False
            Case 3 ' Event

                lGame.Enabled = True
                lWhenArrow.Enabled = True
                lWhen.Enabled = True
                lWhereArrow.Enabled = True
                lWhere.Enabled = True
                lEventArrow.Enabled = True
                lEvent.Enabled = True
                pnlCredits.Visible = False
                pnlWhere.Visible = False
                pnlGame.Visible = False
                pnlEvent.Visible = True
                pnlEvent.Dock = DockStyle.Fill
                cbGameOrder.Visible = False

            Case 4
                pnlEvent.Visible = False
                pnlTop.Visible = False
                pnlFooter.Visible = False
                pnlDownload.Visible = True
                pnlConfirm.Visible = True
                pnlConfirm.Dock = DockStyle.Fill
                AcceptButton = btDownload
                cbGameOrder.Visible = False

        End Select
    End Sub
    Private Sub CheckStatus()

        ' Game Credits
        If CloudGames IsNot Nothing Then lblGameCredits.Text = CloudGames.Credits Else lblGameCredits.Text = "0"

    End Sub

    ' Game Actions
    Public Function GetVenueByName(name As String) As Venue

        ' Exact-name linear search. When nothing matches, it returns a new Venue with only Name
        ' set, so the caller always gets an object. It is only reached after
        ' CheckForRecall(filegame) has found a cloud game, which means CloudGames is loaded.
        For Each venue As Venue In CloudGames.Venues
            If venue.Name = name Then Return venue

        Next
        ' If we got there we have a new venue
        Dim newv = New Venue
        newv.Name = name
        Return newv
    End Function
    Public Function CheckForRecall() As Boolean
        ' Loop through file games to check for updated versions
        Dim bGetOne As Boolean = False
        ' Only games that have not started are offered an update. For each accepted update, the
        ' old file is set aside with a .recalled suffix. It is moved back when DownloadGame
        ' returns False or leaves BingoGame as Nothing.
        For Each filegame In FileGames.Games
            If filegame.Started() = False Then
                Dim CloudGame = CheckForRecall(filegame)
                If CloudGame IsNot Nothing Then
                    If MsgBoxResult.Ok = MsgBox("The Game " & CloudGame.Name & " scheduled for " & filegame.DateScheduled & " has been updated.  " & vbCrLf & " Download the update?", MsgBoxStyle.OkCancel, "Download Updated Game") Then
                        ' Rename the old game file
                        Dim file As New IO.FileInfo(filegame.FileName)
                        file.MoveTo(file.FullName & ".recalled")
                        ' With Cost 0, fetching an updated version of an already scheduled game
                        ' does not charge a credit. When no updated game comes, the old file is
                        ' put back.
                        If Not DownloadGame(CloudGame.GameID, GetVenueByName(filegame.Venue), filegame.Occasion, filegame.DateScheduled, 0) OrElse BingoGame Is Nothing Then file.MoveTo(filegame.FileName)
                        ' Set on acceptance whatever the download outcome. Load then closes the
                        ' form.
                        bGetOne = True
                    End If
                End If
            End If
        Next
        Return bGetOne
    End Function
    Function CheckForRecall(filegame As Game) As Game
        ' Look for the game in the cloud list
        If CloudGames Is Nothing Then Return Nothing
        ' The first cloud game with the same GameID decides the result: the same Version gives
        ' Nothing, and any other Version returns the cloud copy. No ID match, or no cloud list,
        ' also gives Nothing.
        For Each CloudGame In CloudGames.Games
            If CloudGame.GameID = filegame.GameID Then
                If CloudGame.Version = filegame.Version Then
                    Return Nothing
                Else
                    Return CloudGame
                End If
            End If
        Next
        Return Nothing

    End Function
    Private Function CheckSelectedGame() As Boolean
        ' Maps the list row to a game ID through GameIDs, whose order matches the rows.
        selectedGame = GameIDs.Item(GameList.SelectedIndex)
        ' Loop through cloud games
        For Each CloudGame In CloudGames.Games
            If CloudGame.GameID = selectedGame Then
                If BingoProperties.Item("Mode") <> "PromoOnly" Then
                    If CloudGame.MissingTracks > 0 Then
                        ' Outside PromoOnly mode, a game with missing tracks blocks the step. Yes
                        ' runs DoDownload in look-only mode, which closes the form. Both answers
                        ' return False, so the wizard does not advance.
                        Dim e = MsgBox("You are missing required songs for this game." & vbCrLf & "To see missing songs, pick YES, to select another game pick NO.", MsgBoxStyle.YesNo, "Missing Songs")
                        If e = MsgBoxResult.Yes Then
                            bJustLooking = True
                            DoDownload()
                            Return False
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        Next
        Return True
    End Function
    Function GetVenue() As Venue
        ' Builds a fresh Venue from the six venue controls. It is used both for typed venues and
        ' for entries saved to the venue list.
        Dim venue As New Venue
        venue.Name = cbVenue.Text
        venue.Address = tbAddress.Text
        venue.City = tbCity.Text
        venue.State = tbState.Text
        venue.Zip = tbZip.Text
        venue.Phone = tbPhone.Text
        Return venue
    End Function
    Sub SetVenue(venue As Venue)
        cbVenue.Text = venue.Name
        tbAddress.Text = venue.Address
        tbCity.Text = venue.City
        tbState.Text = venue.State
        tbZip.Text = venue.Zip
        tbPhone.Text = venue.Phone
    End Sub
    Private Function ValidateStage(stage As Integer) As Boolean

        ' Returns True when the step may advance. Stages outside 0 to 3 fall through and are
        ' accepted.
        Select Case stage

            Case 2 ' Game
                ' Checks run in this order: no list, no row selected, no credits (with a message),
                ' then the missing-track check.
                If CloudGames Is Nothing Then Return False ' no auto advance
                If GameList.SelectedIndex < 0 Then Return False ' no auto advance
                If CloudGames.Credits <= 0 Then ' display message and return
                    DoShowCreditMessage()
                    Return False
                End If
                Return CheckSelectedGame()

            Case 1 ' When start time
                ' The date is captured here, so a quick-pick button only counts once Next accepts
                ' it.
                selectedDate = RadDatePicker.Value
                Return True

            Case 0 ' Where
                ' Empty text or either placeholder blocks the step. In PromoOnly mode the game
                ' list is still reloaded and redrawn.
                If cbVenue.Text.Trim.Length = 0 Or cbVenue.Text = PlaceholderVenue Or cbVenue.Text = PlaceholderVenueALACARTE Then
                    If BingoProperties.Item("Mode") = "PromoOnly" Then
                        LoadGames()
                        DisplayGames()
                    End If
                    Return False
                End If

                ' A venue typed rather than picked is taken from the fields.
                If selectedVenue.Name = "" Then selectedVenue = GetVenue()
                ' Remember the venue
                If Not BingoUser.isAffiliateUser Then
                    If Not Venues.Venues Is Nothing Then
                        For Each _venue As Venue In Venues.Venues
                            If _venue.Name = cbVenue.Text Then
                                If cbSave.Checked Then
                                    Venues.Venues.Remove(_venue)
                                    Dim newvenue = GetVenue()
                                    Venues.Venues.Add(newvenue)
                                Else
                                    Venues.Venues.Remove(_venue) ' Remove
                                End If
                                BingoProperties.Item("Venues") = Venues.ToString
                                BingoProperties.Save()
                                Return True
                            End If
                        Next
                    End If
                    ' A name not yet in the list is only appended when cbSave is ticked.
                    If cbSave.Checked Then
                        Dim _venue = GetVenue()
                        Venues.Venues.Add(_venue)
                        BingoProperties.Item("Venues") = Venues.ToString
                        BingoProperties.Save()
                    End If
                End If
                ' Reloads with selectedVenue's name in the played history, so the list reflects
                ' that venue.
                LoadGames()
                DisplayGames()
                Return True


            Case 3 ' Event

                ' An occasion is required. The confirm labels are filled here, before FormatHeader
                ' shows stage 4.
                If cbOccasion.Text.Trim.Length = 0 Then Return False ' no auto advance
                selectedOccasion = cbOccasion.Text
                FormatConfirmationPage()
                Return True

        End Select

        Return True
    End Function
    Private Sub btNext_Click(sender As Object, e As EventArgs) Handles btNext.Click

        If ValidateStage(iStage) Then DoNextStage()

    End Sub
    Private Sub DoNextStage()

        iStage = iStage + 1
        FormatHeader(iStage)

    End Sub
    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click
        DoDownload()

    End Sub
    Private Sub DoDownload()

        ' The button is disabled and the form hidden for the duration of the download. The form
        ' closes on success and on failure alike, and the error box is skipped in look-only mode.
        btDownload.Enabled = False
        Cursor = Cursors.WaitCursor
        Visible = False
        If DownloadGame(selectedGame, selectedVenue, selectedOccasion, selectedDate) Then
            Cursor = Cursors.Default
            Me.Close()
        Else
            Cursor = Cursors.Default
            If Not bJustLooking Then MsgBox("Error downloading game", , "Critical Error")
            Me.Close()
        End If

    End Sub

    ' GameList support functions
    Private Sub PrepGameList()

        ' Set default Sort order of games
        cbGameOrder.SelectedIndex = 0

        ' Configure
        With GameList
            ' Read-only, single-select list view with three columns, so a selection always maps to
            ' exactly one entry in GameIDs.
            .ViewType = Telerik.WinControls.UI.ListViewType.ListView
            .AllowArbitraryItemHeight = True
            .EnableKineticScrolling = True
            .AllowEdit = False
            .AllowRemove = False
            .SelectLastAddedItem = False
            .MultiSelect = False
            .Columns.Add("Col1")
            .Columns.Add("Col2")
            .Columns.Add("Col3")
            GameList.ViewType = Telerik.WinControls.UI.ListViewType.ListView
        End With

    End Sub
    Private Sub LoadGames()

        ' Clears GameIDs so no stale row-to-ID mapping survives a reload. If the download gives
        ' Nothing, the form is closed.
        GameIDs = New List(Of Integer)

        ' This list is of available games NOT what we are currently playing
        Dim history = PlayedHistory.Load()
        history.Venue = selectedVenue.Name
        CloudGames = New GameList().Download(history.ToString)
        If CloudGames Is Nothing Then Me.Close()

    End Sub
    Private Sub DisplayGames()

        ' sort games first
        If CloudGames Is Nothing Then Return ' Game is gone

        ' Sorting happens in place before the rows are built, so GameIDs follows the sorted order.
        SortGames()
        GameIDs = New List(Of Integer)

        GameList.SuspendUpdate()
        GameList.Items.Clear()
        Dim g As Game
        For Each g In CloudGames.Games
            ' Games with no expiry date, or that expired more than a day ago, are skipped. For
            ' that reason a GameList row index can differ from the game's index in
            ' CloudGames.Games.
            If g.DateExpired Is Nothing Then Continue For
            If DateTime.Parse(g.DateExpired, System.Globalization.CultureInfo.InvariantCulture) < Date.Now.AddDays(-1) Then Continue For
            GameIDs.Add(g.GameID)
            Dim item As New Telerik.WinControls.UI.ListViewDataItem()
            GameList.Items.Add(item)
            item.Text = g.Name
            ' Outside PromoOnly mode, missing tracks are appended to the name, for example "Name
            ' (3 tracks missing)". In PromoOnly mode, a previously scheduled game shows its last
            ' date in black, and a never-scheduled game is shown in blue.
            If BingoProperties.Item("Mode") <> "PromoOnly" Then
                If g.MissingTracks > 0 Then
                    item.Text = item.Text & " (" & g.MissingTracks & " tracks missing)"
                End If
            Else
                If g.LastScheduled <> "" Then
                    item.Text = item.Text & " (last " & g.LastScheduled & ")"
                    item.ForeColor = Color.Black
                Else
                    item.ForeColor = Color.Blue
                End If
            End If
        Next

        GameList.ResumeUpdate()

    End Sub
    Private Sub SortGames()
        ' Index 0 puts the earliest LastScheduledDate first, 1 sorts by name, and 2 puts the most
        ' recent first. Any other index leaves the order unchanged.
        Select Case cbGameOrder.SelectedIndex
            Case 0
                CloudGames.Games.Sort(New SortGamesByNotPlayed())
            Case 1
                CloudGames.Games.Sort(Function(a, b) a.Name.CompareTo(b.Name))
            Case 2
                CloudGames.Games.Sort(New SortGamesByLastPlayed())
        End Select
    End Sub
    ''' <summary>
    ''' Ascending by LastScheduledDate, with ties broken by Name.
    ''' </summary>
    Friend Class SortGamesByNotPlayed
        Implements IComparer(Of Game)
        Public Function Compare(ByVal x As Game, ByVal y As Game) As Integer Implements System.Collections.Generic.IComparer(Of Game).Compare
            Dim cc As Integer
            cc = x.LastScheduledDate.CompareTo(y.LastScheduledDate)
            If cc <> 0 Then Return cc
            Return x.Name.CompareTo(y.Name)
        End Function
    End Class
    ''' <summary>
    ''' Same as SortGamesByNotPlayed but with x and y swapped on the date, giving descending dates.
    ''' Ties are still broken by ascending Name.
    ''' </summary>
    Friend Class SortGamesByLastPlayed
        Implements IComparer(Of Game)
        Public Function Compare(ByVal x As Game, ByVal y As Game) As Integer Implements System.Collections.Generic.IComparer(Of Game).Compare
            Dim cc As Integer
            cc = y.LastScheduledDate.CompareTo(x.LastScheduledDate)
            If cc <> 0 Then Return cc
            Return x.Name.CompareTo(y.Name)
        End Function
    End Class


    ' Download and display games
    Private Sub FillGames()

        ' The progress form is shown modeless and owned by this form, and it is hidden once
        ' loading ends.
        fProgress.lblStatus.Text = "Downloading Updates ..."
        fProgress.Show(Me)

        ' Get list of games/venues/occasions for this affiliate
        LoadGames()
        DisplayGames()

        If CloudGames IsNot Nothing Then
            ' Non-affiliate users get venues from the local Venues property, falling back to an
            ' empty JSON list. Affiliate users get the cloud venues, and Venues points at that
            ' same list, so selection indexes line up.
            If Not BingoUser.isAffiliateUser Then
                ' Setup venue information retrieved from bingo.properties
                Dim VenueStuff As String = "{""Venues"": [ ] }"
                If BingoProperties.Item("Venues") <> "" Then
                    VenueStuff = BingoProperties.Item("Venues")
                End If
                Venues = New VenueList().Deserialize(VenueStuff)
                FillVenue(Venues.Venues)
            Else
                Venues = New VenueList
                Venues.Venues = CloudGames.Venues
                FillVenue(CloudGames.Venues)
            End If
            FillOccasions(CloudGames.Occasions)
            ' Stores the cloud's history upload date locally once a list has downloaded.
            Dim history As New PlayedHistory
            history.LastUploadedDate = CloudGames.HistoryUploadDate
            history.Save()

            ' Get Artwork
            GetArtwork()
        End If

        fProgress.Hide()

    End Sub
    Public Sub FillVenue(ByVal Venues As List(Of Venue))

        ' cbVenue_SelectedIndexChanged reads Venues.Venues at the selected position, so items are
        ' added in list order.
        cbVenue.Items.Clear()
        cbVenue.Text = PlaceholderVenue
        If Venues Is Nothing Then Return

        Dim seen As New List(Of String)
        For Each venue As Venue In Venues
            If seen.Contains(venue.Name) Then Continue For
            cbVenue.Items.Add(venue.Name)
            seen.Add(venue.Name.ToLower)
        Next
        cbVenue.Text = PlaceholderVenue

        If BingoUser.isAffiliateUser Then
            ' Affiliate users can only pick, not type, a venue.
            cbVenue.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList 'Only allow selection for affiliate users.
            cbVenue.Text = PlaceholderVenue
        Else
            cbVenue.Text = PlaceholderVenueALACARTE
        End If
    End Sub
    Public Sub FillOccasions(ByVal Occasions As List(Of Occasion))

        ' The default occasion text stays when the cloud sends no occasions.
        cbOccasion.Items.Clear()
        cbOccasion.Text = "DJ Bingo"
        If Occasions Is Nothing Then Return

        For Each occasion As SelvaLia.Occasion In Occasions
            cbOccasion.Items.Add(occasion.Name)
        Next
        cbOccasion.Text = "DJ Bingo"

    End Sub
    Public Function DownloadGame(ByVal GameProto As String, venue As Venue, Occasion As String, DateScheduled As Date, Optional Cost As Integer = 1) As Boolean
        ' The date is sent as MM/dd/yyyy in the invariant culture whatever the machine's culture,
        ' and the Mode property goes with the request.
        Dim gwi As New GameInstanceRequest
        gwi.ID = GameProto
        gwi.Venue = venue
        gwi.Occasion = Occasion
        gwi.DateScheduled = DateScheduled.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        gwi.Mode = BingoProperties.Item("Mode")

        Try

            Dim g As Game = New Game
            ' The result lands in the shared BingoGame. A Nothing result falls through to Return
            ' True, which is why CheckForRecall also tests BingoGame.
            BingoGame = g.Download(gwi.ToString)
            If BingoGame IsNot Nothing Then
                ' The credit is only charged once every track is present and VerifyMusic passes.
                If MergeTracks() AndAlso BingoGame.VerifyMusic(True, True) Then

                    ' Update player credits
                    Dim credit As New Balance
                    ' The amount is negative. Cost 1 gives -1, the recall path's Cost 0 gives 0,
                    ' and a game named Demo always gives 0.
                    If BingoGame.Name = "Demo" Then
                        credit.Credits = 0
                    Else
                        credit.Credits = -Cost
                    End If
                    credit.GameID = BingoGame.ID

                    Dim response = credit.Upload
                    ' With no response to the credit upload, BingoGame is cleared and the game is
                    ' not saved.
                    If response Is Nothing Then
                        BingoGame = Nothing
                        MsgBox("Your game download was aborted.", , "Missing Critical Data")
                    Else
                        BingoGame.Save()
                        GetArtwork(BingoGame.ID)
                        GetArtworkAds(BingoGame.Info)
                    End If

                Else
                    If Not bJustLooking Then MsgBox("Your game download was aborted.", , "Missing Critical Data")
                    BingoGame = Nothing
                    Return False
                End If
            End If


        Catch ex As Exception
            ' Exceptions are reported with the request text and stack trace, and execution
            ' continues to Return True.
            ErrorMsg("Exception During Bingo DownloadGame", gwi.ToString & vbCrLf & ex.StackTrace, True, True)
        End Try
        Return True

    End Function
    Private Function CountMissingTracks() As Integer

        ' Counts tracks in all rounds whose encrypted file is absent on disk. This is the same
        ' test DownloadMissingTracks uses, so its "n of total" count lines up.
        Dim cnt As Integer = 0
        For Each R As Round In BingoGame.Rounds
            For Each t As Track In R.Magazine
                Dim Local As New IO.FileInfo(t.EncryptedFile)
                If Not Local.Exists Then
                    cnt += 1
                End If
            Next
        Next
        Return cnt

    End Function
    Private Function DownloadMissingTracks(total As Integer) As Boolean

        ' For each track that doesn't exist
        Dim track As Integer = 0
        Dim err As Integer = 0
        For Each R As Round In BingoGame.Rounds
            For Each t As Track In R.Magazine
                Dim Local As New IO.FileInfo(t.EncryptedFile)
                If Not Local.Exists Then
                    track += 1
                    fProgress2.pbProgress.Text = track & " of " & total & " tracks"
                    If Not DownloadTrack(t.CloudFile, Local, t.Key) Then
                        ' retry just one more time
                        If Not DownloadTrack(t.CloudFile, Local, t.Key) Then
                            err += 1
                            If err > 2 Then Return False
                        End If
                    End If
                    ' Percent done. For example, track 10 of 40 gives 100 * 10 / 40 = 25.
                    fProgress2.pbProgress.Value1 = 100 * track / total
                    fProgress2.Refresh()
                End If
            Next
        Next
        Return True

    End Function
    Public Function MergeTracks() As Boolean
        ' IF we are missing tracks download them from cloud
        Dim bOK As Boolean = True
        Dim e = New StringBuilder

        ' Missing Tracks If we are missing tracks download them from cloud
        Dim total As Integer = CountMissingTracks()

        ' The progress window appears even when total is 0. The loop then finds nothing to fetch
        ' and returns True.
        fProgress2.pbProgress.Value1 = 0
        fProgress2.lblStatus.Text = "Downloading Game Music"
        fProgress2.pbProgress.Text = total & " tracks"
        fProgress2.Show()
        bOK = DownloadMissingTracks(total)
        e.Append("Your current internet connection prevented DJ Bingo from downloading the required game files.  We recommend trying an alternate high-speed internet connection to download the game")
        fProgress2.Hide()
        ' Only on failure is the connection advice shown in a modal frmVerify.
        If bOK Then Return True
        Dim V As New frmVerify
        V.RichText.Text = e.ToString
        V.ShowDialog()
        Return False

    End Function
    Public Sub GetArtwork(Optional GameID As String = "")

        ' Local name: WebServerRoot plus Name when UseName is "true". Otherwise it is the ID plus
        ' the extension of Name, so ID 123 and Name logo.png give root & "123.png".
        Dim retrieve = New DownloadList
        Dim Downloads As DownloadList = retrieve.Download(GameID)
        If Downloads Is Nothing Then
            Return
        End If
        For Each f As CloudFile In Downloads.Files
            Dim diskfile As String = BingoProperties.Item("WebServerRoot") & f.Name
            If f.UseName <> "true" Then
                diskfile = BingoProperties.Item("WebServerRoot") & f.ID & f.Name.Substring(f.Name.LastIndexOf("."))
            End If
            ' Names built from server data are skipped unless they resolve inside the root folder.
            If Not IsUnderWebServerRoot(diskfile) Then Continue For
            Dim fi As New IO.FileInfo(diskfile)
            ' The file is fetched when it is missing, its size differs, or its write time differs
            ' from ModifiedDate. DownloadFile stamps that time afterwards, so an unchanged file is
            ' skipped on later runs.
            If Not fi.Exists OrElse f.Size <> fi.Length OrElse DateTime.Parse(f.ModifiedDate, System.Globalization.CultureInfo.InvariantCulture) <> fi.LastWriteTime Then DownloadFile(f, fi)
        Next

    End Sub
    Private Function IsUnderWebServerRoot(diskfile As String) As Boolean
        ' Both paths are resolved to full paths first, so "root\..\x.png" resolves outside and
        ' fails. With no root configured, the current directory plus a trailing separator is the
        ' base. The path must be strictly longer than the base, which rules out the root itself.
        ' Any path error gives False.
        Dim root As String = BingoProperties.Item("WebServerRoot")
        Try
            Dim basePath As String
            If String.IsNullOrEmpty(root) Then
                basePath = IO.Directory.GetCurrentDirectory()
                If Not basePath.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then basePath &= IO.Path.DirectorySeparatorChar
            Else
                basePath = IO.Path.GetFullPath(root)
            End If
            Dim fullPath As String = IO.Path.GetFullPath(diskfile)
            Return fullPath.Length > basePath.Length AndAlso fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub GetArtworkAds(ByVal Infos As List(Of Information))

        ' Entries with no BinaryID are skipped. The local name is BinaryID plus the extension of
        ' Path. Each entry is wrapped in a CloudFile so the same freshness test and DownloadFile
        ' overload apply.
        For Each info As Information In Infos
            If info.BinaryID = "" Then Continue For
            Dim diskfile As String = BingoProperties.Item("WebServerRoot") & info.BinaryID & info.Path.Substring(info.Path.LastIndexOf("."))
            If Not IsUnderWebServerRoot(diskfile) Then Continue For
            Dim fi As New IO.FileInfo(diskfile)
            Dim f As New CloudFile
            f.Name = info.Name
            f.ModifiedDate = info.ModifiedDate
            f.Size = info.Size
            f.ID = info.BinaryID
            If Not fi.Exists OrElse f.Size <> fi.Length OrElse DateTime.Parse(f.ModifiedDate, System.Globalization.CultureInfo.InvariantCulture) <> fi.LastWriteTime Then DownloadFile(f, fi)
        Next

    End Sub
    Public Sub DownloadFile(ByVal file As CloudFile, ByVal fi As IO.FileInfo)

        ' Posts a "Download File" request carrying the file ID to the web service, writing the
        ' response to fi.
        Dim wc As New MyWebClient(BingoProperties.Item("WebService"), fi.FullName)

        ' Setup Parm to send to request file to send initialization request
        Dim parm = New MyWebMeta
        parm.Operation = "Download File"
        parm.Payload = file.ID
        Dim meta As String = parm.ToString
        wc.SetPostString(meta)

        Try
            wc.Download()
            ' Stamps the server's modification time so the freshness test in GetArtwork and
            ' GetArtworkAds matches next time. Errors only show a message box.
            fi.LastWriteTime = DateTime.Parse(file.ModifiedDate, System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Public Function DownloadTrack(ByVal cloudfile As String, ByVal diskfi As IO.FileInfo, key As String) As Boolean
        ' A download that fails verification against the key is deleted. CountMissingTracks then
        ' sees it as missing again, so a retry or a later run fetches it again.
        If DownloadFile(cloudfile, diskfi) Then
            If fAudio._audio.VerifyFile(diskfi.FullName, key) Then Return True
            diskfi.Delete()
            Return False
        End If
        Return False
    End Function
    Public Function DownloadFile(ByVal cloudfile As String, ByVal diskfi As IO.FileInfo) As Boolean

        ' Uses a diskfi.
        ' The download goes to a free numbered file beside the target
        ' If the result is successful the file is moved from download to permanent
        ' If the result is unsuccessful the file is left in the download directory

        Dim download As IO.FileInfo
        ' Picks the first free temp name, starting at target.0.downloading. If that file remains
        ' from an earlier failure, target.1.downloading is used, and so on.
        Dim sfx As Integer = 0
        download = New IO.FileInfo(diskfi.FullName & "." & sfx & ".downloading")
        While download.Exists
            sfx += 1
            download = New IO.FileInfo(diskfi.FullName & "." & sfx & ".downloading")
        End While
        Dim webclient As New MyWebClient(cloudfile, download.FullName)
        Try
            If webclient.Download() Then
                ' Only a complete download is moved onto the target name, and a failed one stays
                ' as the temp file. MoveTo throws when the target already exists, and the catch
                ' below turns that into False. Refresh drops the Exists read before the download.
                download.Refresh()
                download.MoveTo(diskfi.FullName)
                Return True
            End If
            Return False
        Catch ex As Exception
            ErrorMsg(ex.Message, diskfi.Name, False, False)
            Return False
        End Try

    End Function

    ' Events
    Private Sub lblBuyLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblBuyLink.LinkClicked

        ' check user permissions allow purchases
        If Not BingoUser.mayPurchase Then
            ' Re-checks permission even though the link is only visible to users who may purchase.
            ' On success, it opens the configured purchase URL and closes the form.
            MsgBox("Contact your Bingo account manager for assistance.", , "Error: Account not authorized to buy Credits")
            Return
        End If
        System.Diagnostics.Process.Start(BingoProperties.Item("BuyGamesURL"))
        Me.Close()

    End Sub
    Private Sub GameList_SelectedItemChanged(sender As Object, e As EventArgs) Handles GameList.SelectedItemChanged
        ' Refreshes the credit label whenever the selected game changes.
        CheckStatus()
    End Sub
    Private Sub DoShowCreditMessage()

        ' Action the user if they need more game credits
        If Not BingoUser.mayPurchase Then
            ' Users who cannot purchase are also told to contact their account manager.
            MsgBox("You need more credits to download a new bingo game." & vbCrLf & "Contact your Bingo account manager for assistance.", , "Error: Credits")
        Else
            MsgBox("You need more credits to download a new bingo game.", , "Error: Credits")
        End If

    End Sub
    Private Sub pnlWhen_Layout(sender As Object, e As LayoutEventArgs) Handles pnlWhen.Layout

        ' Centres the picker and btDay4, and places the other day buttons on either side with
        ' 12-pixel gaps. With a 600-wide panel and 100-wide buttons, the lefts are btDay2 26,
        ' btDay3 138, btDay4 250, btDay5 362 and btDay6 474.
        Dim panWidth As Integer = pnlWhen.Width
        RadDatePicker.Left = (panWidth - RadDatePicker.Width) / 2
        btDay4.Left = (panWidth - btDay4.Width) / 2
        btDay3.Left = btDay4.Left - (btDay3.Width + 12)
        btDay2.Left = btDay3.Left - (btDay3.Width + 12)
        btDay5.Left = btDay4.Left + (btDay4.Width + 12)
        btDay6.Left = btDay5.Left + (btDay5.Width + 12)

    End Sub
    Private Sub RadDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles RadDatePicker.ValueChanged
        ' Moves focus to Next after a date is chosen, so the picked value is confirmed there.
        btNext.Focus()
    End Sub
    Private Sub btDay2_Click(sender As Object, e As EventArgs) Handles btDay2.Click
        ' The Tag set in DoSetDates becomes the picker value. ValidateStage reads it from the
        ' picker when Next is pressed.
        RadDatePicker.Value = btDay2.Tag
    End Sub
    Private Sub btDay3_Click(sender As Object, e As EventArgs) Handles btDay3.Click
        RadDatePicker.Value = btDay3.Tag
    End Sub
    Private Sub btDay4_Click(sender As Object, e As EventArgs) Handles btDay4.Click
        RadDatePicker.Value = btDay4.Tag
    End Sub
    Private Sub btDay5_Click(sender As Object, e As EventArgs) Handles btDay5.Click
        RadDatePicker.Value = btDay5.Tag
    End Sub
    Private Sub btDay6_Click(sender As Object, e As EventArgs) Handles btDay6.Click
        RadDatePicker.Value = btDay6.Tag
    End Sub
    Private Sub pnlWhere_Layout(sender As Object, e As LayoutEventArgs) Handles pnlWhere.Layout

        Dim panWidth As Integer = pnlWhere.Width
        cbVenue.Left = (panWidth - cbVenue.Width) / 2

    End Sub
    Private Sub pnlEvent_Layout(sender As Object, e As LayoutEventArgs) Handles pnlEvent.Layout

        Dim panWidth As Integer = pnlEvent.Width
        cbOccasion.Left = (panWidth - cbOccasion.Width) / 2

    End Sub
    Private Sub FormatConfirmationPage()

        ' Day and month names use the invariant culture, whatever the machine's culture.
        lblConfirmDate.Text = selectedDate.ToString("dddd MMMM dd", System.Globalization.CultureInfo.InvariantCulture)
        lblConfirmVenue.Text = selectedVenue.Name
        lblConfirmOccasion.Text = selectedOccasion

        For Each g As Game In CloudGames.Games
            ' Each "&" is doubled so the label shows it literally instead of treating it as a
            ' mnemonic marker.
            If g.GameID = selectedGame Then lblConfirmGame.Text = g.Name.Replace("&", "&&")
        Next

    End Sub
    Private Function SetVenueField(tb As Telerik.WinControls.UI.RadTextBox, t As String, ro As Boolean) As Boolean
        ' A read-only field with no value is hidden. An editable field is pink while empty and
        ' white once filled. The result is always True.
        If ro And t = "" Then
            tb.Visible = False
            Return True
        End If
        tb.Text = t
        tb.Visible = True
        tb.ReadOnly = ro
        If ro = True Then Return True
        If t <> "" Then
            tb.BackColor = Color.White
            Return True
        End If
        tb.BackColor = Color.LightPink
        Return True
    End Function
    Private Sub cbVenue_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles cbVenue.SelectedIndexChanged
        ' Position is -1 when no item is selected. Affiliate users get read-only fields. Picking
        ' an item enables Next directly, without the text-box validation.
        If e.Position > -1 Then
            Dim b As Boolean = True
            selectedVenue = Venues.Venues.Item(e.Position)
            b = b And SetVenueField(tbAddress, selectedVenue.Address, BingoUser.isAffiliateUser)
            b = b And SetVenueField(tbCity, selectedVenue.City, BingoUser.isAffiliateUser)
            b = b And SetVenueField(tbState, selectedVenue.State, BingoUser.isAffiliateUser)
            b = b And SetVenueField(tbZip, selectedVenue.Zip, BingoUser.isAffiliateUser)
            If b Then btNext.Enabled = True
        End If
    End Sub
    Private Sub cbVenue_TextChanged(sender As Object, e As EventArgs) Handles cbVenue.TextChanged

        ' Only when a non-affiliate user types a name on stage 0 that is not in the list.
        ' selectedVenue is reset so ValidateStage builds it from the fields. The fields are
        ' cleared, and they are read-only while the box is empty or shows a placeholder.
        If Not BingoUser.isAffiliateUser And cbVenue.SelectedIndex = -1 And iStage = 0 Then
            selectedVenue = New Venue
            Dim b As Boolean = BingoUser.isAffiliateUser Or cbVenue.Text = "" Or cbVenue.Text = PlaceholderVenue Or cbVenue.Text = PlaceholderVenueALACARTE
            SetVenueField(tbAddress, "", b)
            SetVenueField(tbCity, "", b)
            SetVenueField(tbState, "", b)
            SetVenueField(tbZip, "", b)
            cbSave.Visible = (Not BingoUser.isAffiliateUser)
        End If

    End Sub
    Function ValidateTextBox(tb As Telerik.WinControls.UI.RadTextBox) As Boolean
        ' Colours the box, then sets Next from validateAll. Only address, city and zip decide
        ' whether Next is enabled; state and phone are only coloured.
        If tb.Text = "" Then
            tb.BackColor = Color.LightPink
            btNext.Enabled = validateAll()
            Return False
        Else
            tb.BackColor = Color.White
            btNext.Enabled = validateAll()
            Return True
        End If
    End Function
    Function validateAll() As Boolean
        Dim b As Boolean = True
        b = b And tbAddress.Text <> ""
        b = b And tbCity.Text <> ""
        b = b And tbZip.Text <> ""
        Return b
    End Function
    Private Sub tbAddress_TextChanged(sender As Object, e As EventArgs) Handles tbAddress.TextChanged
        ValidateTextBox(tbAddress)
    End Sub
    Private Sub tbCity_TextChanged(sender As Object, e As EventArgs) Handles tbCity.TextChanged
        ValidateTextBox(tbCity)
    End Sub
    Private Sub tbState_TextChanged(sender As Object, e As EventArgs) Handles tbState.TextChanged
        ValidateTextBox(tbState)
    End Sub
    Private Sub tbZip_TextChanged(sender As Object, e As EventArgs) Handles tbZip.TextChanged
        ValidateTextBox(tbZip)
    End Sub
    Private Sub tbPhone_TextChanged(sender As Object, e As EventArgs) Handles tbPhone.TextChanged
        ValidateTextBox(tbPhone)
    End Sub
    Private Sub cbGameOrder_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles cbGameOrder.SelectedIndexChanged
        ' Redraws in the new order. While no list is loaded, DisplayGames returns at once.
        DisplayGames()
    End Sub
    Private Sub PurgeExpiredTracks()
        ' Clean up tracks not accessed for over 180 days
        Dim di As New IO.DirectoryInfo("C:\BrilaLin\bingo\music\")

        Dim elapsed As Long
        ' Deletes any file in the music folder whose last access was more than 180 whole days ago.
        ' A file accessed 181 days ago is removed, and one accessed exactly 180 days ago is kept.
        For Each sfi As System.IO.FileInfo In di.GetFiles
            elapsed = DateDiff(DateInterval.Day, sfi.LastAccessTime, Date.Now())
            If elapsed > 180 Then
                sfi.Delete()
            End If
        Next

    End Sub

End Class
