''' <summary>
''' Drives the main game-selection screen: on load it prepares the folder tree, forces the Mode
''' property to PromoOnly, builds the game list and checks the machine ID, ending the program after
''' a reset dialog if that check fails. PopulateGames scans the games folder, renames files that
''' fail to load, belong to another machine, are expired or finished, and puts the rest into the
''' GameList table that BindData attaches to the list view. Selecting a row rebuilds the game from
''' its key column and shows its details, and the buttons print, preview, play or download games in
''' modal dialogs. The shared BingoGame, bPreview and FileGames values carry the current game
''' between these steps, and bLoading mutes selection events while the list is rebuilt.
''' </summary>
Public Class frmOne

    Private ds As DataSet
    ''' <summary>
    ''' True only while FillGamesGrid rebinds the list, so that GameGrid_SelectedIndexChanged
    ''' ignores the selection changes the rebind causes.
    ''' </summary>
    Private bLoading As Boolean = False

    Private Sub frmOne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Folders must exist before properties and games are read, so this runs first.
        CheckAndCreatePaths("C:\BrilaLin\bingo\")
        CheckAdmin()
        Dim p As New Properties
        BingoProperties = p.Load()
        ' The property is rewritten and saved only when it differs, so an unchanged file is not
        ' saved again on every start.
        If BingoProperties.Items("Mode") <> "PromoOnly" Then
            BingoProperties.Items("Mode") = "PromoOnly"
            BingoProperties.Save()
        End If

        layoutGameSelect.Visible = True
        PrepData()
        FillGamesGrid()
        VerifyUser()
        PrepSoundCheck()

        ' A failed check shows the reset dialog and then ends the whole program through Goodbye,
        ' whatever the dialog returns.
        If Not BingoProperties.CheckSecondaryMachineID Then
            Dim f As New frmReset
            f.ShowDialog()
            Goodbye()
        End If

    End Sub
    ''' <summary>
    ''' Only ever makes Settings visible; VerifyUser, called later in the load, sets its final
    ''' visibility from the user's rights or the same marker file.
    ''' </summary>
    Private Sub CheckAdmin()
        If IO.File.Exists("C:\BrilaLin\bingo\1.txt") Then
            Me.bOptions.Items("Settings").Visibility = Telerik.WinControls.ElementVisibility.Visible
        End If
    End Sub
    Private Sub PrepSoundCheck()
        bt3.Text = "Sound Check"
    End Sub

    ''' <summary>
    ''' Columns are added without a type, so each holds text; the list view, HideData and the
    ''' selection handler all rely on their order: 0 key, 1 display name, 2 status.
    ''' </summary>
    Private Sub PrepData()
        ds = New DataSet()

        Dim dt As DataTable = ds.Tables.Add("GameList")
        dt.Columns.Add("Key")
        dt.Columns.Add("Name")
        dt.Columns.Add("Status")
    End Sub
    Private Sub BindData()

        ' Only the Name column stays visible; the key and status columns are hidden below but
        ' still read by index.
        GameGrid.DataSource = Me.ds
        GameGrid.DataMember = "GameList"
        GameGrid.ViewType = Telerik.WinControls.UI.ListViewType.DetailsView
        With GameGrid
            .ViewType = Telerik.WinControls.UI.ListViewType.DetailsView
            .ShowColumnHeaders = False
            .AllowColumnReorder = False
            .AllowColumnResize = False
            .AllowEdit = False
            .AllowDragDrop = False
            .FullRowSelect = True
            .AllowRemove = False
            .Columns(0).Visible = False
            .Columns(2).Visible = False
            .ItemSpacing = 2
            .AllowArbitraryItemHeight = True
            ' Forces the items to be measured again so the arbitrary item height and spacing take
            ' effect at once.
            .ListViewElement.InvalidateMeasure(True)
            .ListViewElement.UpdateLayout()
        End With
    End Sub
    Private Sub HideData()

        Dim row As Telerik.WinControls.UI.ListViewDataItem
        ' Any row whose status column reads Finished or Expired is hidden rather than removed.
        For n = 0 To GameGrid.Items.Count - 1
            row = GameGrid.Items(n)
            If row(2).ToString = "Finished" Or row(2).ToString = "Expired" Then
                GameGrid.Items(n).Visible = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' Everything under the base path is hidden except the log folder; C:\BrilaLin\ itself is left
    ''' visible.
    ''' </summary>
    Private Sub CheckAndCreatePaths(sBasePath As String)
        MakePath("C:\BrilaLin\")

        MakePath(sBasePath, True)
        MakePath(sBasePath & "data1", True)
        MakePath(sBasePath & "games", True)
        MakePath(sBasePath & "xml", True)
        MakePath(sBasePath & "art", True)
        MakePath(sBasePath & "index", True)
        MakePath(sBasePath & "log")
        MakePath(sBasePath & "music", True)

    End Sub
    ''' <summary>
    ''' Creates the folder when absent and, when hidden is requested, adds the Hidden attribute to
    ''' whatever attributes the folder already has.
    ''' </summary>
    Private Sub MakePath(path As String, Optional hidden As Boolean = False)
        If Not IO.Directory.Exists(path) Then
            IO.Directory.CreateDirectory(path)
        End If
        Dim d As New IO.DirectoryInfo(path)
        If hidden And Not d.Attributes & vbHidden = vbHidden Then
            d.Attributes = d.Attributes Or IO.FileAttributes.Hidden

        End If
    End Sub
    ''' <summary>
    ''' Clears the current game and details panel, reloads the table, then rebinds inside
    ''' BeginUpdate and SuspendLayout so the list redraws once; the selection is cleared so no game
    ''' starts out chosen.
    ''' </summary>
    Public Sub FillGamesGrid()
        BingoGame = Nothing
        pnlGameDetails.Visible = False
        bLoading = True
        PopulateGames()

        GameGrid.BeginUpdate()
        GameGrid.SuspendLayout()
        BindData()
        HideData()
        GameGrid.SelectedIndex = -1
        GameGrid.SelectedItems.Clear()
        GameGrid.ResumeLayout()
        GameGrid.EndUpdate()
        bLoading = False

    End Sub
    ''' <summary>
    ''' Rebuilds the GameList table from the .game files, sorting each file by outcome: load
    ''' failure, foreign machine ID, expired, finished, or still playable.
    ''' </summary>
    Private Sub PopulateGames()
        Dim gameD As IO.DirectoryInfo
        Dim drGames As DataRow
        Dim dtGames As DataTable
        Dim tDeadLine As DateTime

        tDeadLine = Now()
        tDeadLine = tDeadLine.AddHours(-30)
        dtGames = ds.Tables("GameList")
        ' Clearing and accepting changes empties the table before the rescan, so a second call,
        ' such as the one after a game is finished below, does not duplicate rows.
        dtGames.Rows.Clear()
        dtGames.AcceptChanges()

        BingoGame = Nothing
        gameD = New IO.DirectoryInfo(BingoProperties.BasePath & "games")
        If Not gameD.Exists Then
            gameD.Create()
        End If

        FileGames = New GameList
        For Each F As IO.FileInfo In gameD.GetFiles("*.game")
            Dim g As Game
            Try
                g = Game.Load(F.FullName)
            Catch ex As Exception
                ' A file that cannot be loaded is reported and renamed with a .corruptFile suffix
                ' so the scan goes on to the next file.
                ErrorMsg("Could not load game " & F.FullName, ex.Message & ex.StackTrace, True, True)
                F.MoveTo(F.FullName & ".corruptFile")
                Continue For
            End Try

            If Not BingoProperties.CompareMachineID(g.MachineID) Then
                F.MoveTo(F.FullName & ".invalidID")
                Continue For
            End If

            Dim status As String = "New"
            If g.Expired Then
                status = "Expired"
                ' Expired is tested before Finished, so a game that is both gets the .expired
                ' suffix.
                F.MoveTo(F.FullName & ".expired")
            ElseIf g.Finished Then
                status = "Finished"
                F.MoveTo(F.FullName & ".played")
            Else
                ' If more than one playable game is marked started, BingoGame ends up as the last
                ' one found in the scan.
                If g.Started Then
                    status = "InProgress"
                    BingoGame = g
                End If
                FileGames.Games.Add(g)

                drGames = dtGames.NewRow()
                ' The selection handler later reads this column as a string and passes it to
                ' Game.Deserialize to rebuild the game.
                drGames(0) = g
                If g.Name = "Demo" Then
                    drGames(1) = "Demo"
                Else
                    ' For example a game scheduled on a given date for a wedding at a hall shows
                    ' as that date, then the occasion, then "@" and the venue.
                    drGames(1) = g.DateScheduled & " " & g.Occasion & " @ " & g.Venue
                End If
                drGames(2) = status

                dtGames.Rows.Add(drGames)
            End If


        Next
        ' An interrupted game gives three paths: OK plays it at once, Abort marks it finished,
        ' saves it and rescans so its file is renamed .played, and any other answer leaves it in
        ' the list.
        If BingoGame IsNot Nothing Then
            Dim f As New frmContinueGame
            f.tbPrompt.Text = "A game was in progress when the program last exited." & vbCrLf & BingoGame.Name & vbCrLf & vbCrLf & "What would you like to do?"
            Dim r As DialogResult = f.ShowDialog()
            If r = Windows.Forms.DialogResult.OK Then
                PlayGame()
                Exit Sub
            End If
            If r = Windows.Forms.DialogResult.Abort Then
                BingoGame.Finish()
                BingoGame.Save()
                PopulateGames()
            End If
        End If


    End Sub

    Private Sub pnlTop_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles pnlTop.Layout
        Dim w As Integer = pnlTop.Width
        ' The division gives a Double that is rounded to an Integer on assignment; a 500-pixel
        ' panel and a 201-pixel logo give 149.5, which rounds to 150.
        picLogo.Left = (w - picLogo.Width) / 2
    End Sub

    Public Sub GameSelected(g As Game)
        BingoGame = g
        pnlGameDetails.Visible = True

        lblDate.Text = g.DateScheduled
        lblVenue.Text = g.Venue
        lblCardGroup.Text = g.GameID & "." & g.Version
        lblOccasion.Text = g.Occasion
        lblGameId.Text = g.ID
        ' Doubling the ampersand makes the label show one literal ampersand instead of treating it
        ' as a mnemonic marker.
        lblName.Text = g.Name.Replace("&amp;", "&&")


        ' The demo game cannot be played from this button; btG5 still previews it.
        btG4.Visible = g.Name <> "Demo"

    End Sub


    Private Sub bt5_Click(sender As System.Object, e As System.EventArgs) Handles bt5.Click
        Goodbye()
    End Sub
    ''' <summary>
    ''' Removes every xid*.js file in the folder named by the WebServerRoot property.
    ''' </summary>
    Public Sub CleanUpXID()
        Dim d As New IO.DirectoryInfo(BingoProperties("WebServerRoot"))
        For Each f As IO.FileInfo In d.GetFiles("xid*.js")
            f.Delete()
        Next

    End Sub

    ''' <summary>
    ''' Releases the audio form, tries to notify the game screen that it is closing while ignoring
    ''' any failure, removes the xid files and then ends the process.
    ''' </summary>
    Private Sub Goodbye()
        fAudio.Dispose()
        Try
            SendScreenClose()
        Catch ex As Exception
        End Try
        CleanUpXID()
        Try
            End
        Catch ex As Exception
        End Try
        End

    End Sub

    Private Sub btG4_Click(sender As System.Object, e As System.EventArgs) Handles btG4.Click
        PlayGame()
    End Sub

    ''' <summary>
    ''' Play requires a passing audio test first; on failure the preview flag is cleared and the
    ''' sound check dialog opens instead.
    ''' </summary>
    Private Sub PlayGame()
        If Not AudioTest() Then
            bPreview = False
            DoSoundCheck()
            Exit Sub
        End If
        If BingoGame.VerifyMusic(True, False) Then
            ' A preview is recorded in the played history before the game form opens.
            If bPreview Then
                PlayedHistory.Load().AddPreview(BingoGame)
            End If

            DoModel(New frmGame)
            ' After a preview the screen returns to a freshly loaded list; after a real game the
            ' program ends.
            If bPreview Then
                bPreview = False
                pnlGameDetails.Visible = False
                BingoGame = Nothing
                FillGamesGrid()
            Else
                Goodbye()

            End If
        Else
            bPreview = False
        End If
    End Sub

    Private Sub GameGrid_CellFormatting(sender As Object, e As Telerik.WinControls.UI.ListViewCellFormattingEventArgs) Handles GameGrid.CellFormatting
        DirectCast(e.CellElement, Telerik.WinControls.UI.LightVisualElement).DrawBorder = False
    End Sub
    Private Sub GameGrid_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles GameGrid.Layout
        ' Only after binding, when all three columns exist, is the name column widened to fill the
        ' list, leaving 25 pixels spare.
        If GameGrid.Columns.Count > 2 Then
            GameGrid.Columns(1).Width = GameGrid.Width - 25
        End If
    End Sub



    Private Sub GameGrid_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles GameGrid.SelectedIndexChanged
        If bLoading Then Exit Sub
        If GameGrid.SelectedIndex >= 0 Then
            ' SelectedIndex is -1 when nothing is chosen, so only a real selection loads the game.
            GameSelected(New Game().Deserialize(CType(GameGrid.Items(GameGrid.SelectedIndex)(0), String)))
        End If
    End Sub


    Private Sub bt2_Click(sender As System.Object, e As System.EventArgs) Handles bt2.Click
        DownloadGame()
    End Sub
    Public Sub DownloadGame()
        ' The form is disabled so it takes no clicks while the login and download dialogs are
        ' open.
        Me.Enabled = False
        If Not BingoUser.LoggedIn Then
            Dim f As New frmLogin
            f.ShowDialog(Me)
            f.Dispose()
        End If
        ' Checked again because the user may have closed the login dialog without signing in.
        If BingoUser.LoggedIn Then
            Dim f As New frmDownloadNew
            f.ShowDialog(Me)
            f.Dispose()
            FillGamesGrid()
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Hides this form while the modal dialog runs, disposes the dialog, then refreshes the menu
    ''' items that depend on BingoUser.
    ''' </summary>
    Public Sub DoModel(f As Form)
        Me.Visible = False
        f.ShowDialog()
        f.Dispose()
        Me.Visible = True
        VerifyUser()
    End Sub
    Private Sub btDownload_Click(sender As System.Object, e As System.EventArgs)
        DownloadGame()
    End Sub

    Private Sub btG1_Click(sender As System.Object, e As System.EventArgs) Handles btG1.Click
        DoModel(New frmPrintCards)
        ' The game is saved after the print dialog closes so that any changes the dialog made to
        ' BingoGame are kept.
        BingoGame.Save()

    End Sub
    Private Sub btG2_Click(sender As System.Object, e As System.EventArgs) Handles btG2.Click
        DoModel(New frmSoftCard)
    End Sub
    Private Sub btG3_Click(sender As System.Object, e As System.EventArgs) Handles btG3.Click
        If BingoGame IsNot Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' Runs the music check with the other flag pair from PlayGame's, showing the wait
            ' cursor while it runs.
            BingoGame.VerifyMusic(False, True)
            Me.Cursor = Cursors.Default

        End If
    End Sub
    Private Sub CloudLogon_Click(sender As System.Object, e As System.EventArgs) Handles CloudLogon.Click
        DoModel(New frmLogin)
    End Sub
    Private Sub VerifyUser()
        bOptions.Items("Settings").Visibility = RadVisible(BingoUser.isAdmin Or IO.File.Exists("C:\BrilaLin\bingo\1.txt"))
        bOptions.Items("PrintCards").Visibility = RadVisible(BingoUser.isPrinter)
    End Sub
    ''' <summary>
    ''' Collapsed, rather than Hidden, is returned for false so that the menu item takes up no
    ''' space.
    ''' </summary>
    Private Function RadVisible(visible As Boolean) As Telerik.WinControls.ElementVisibility
        If visible Then
            Return Telerik.WinControls.ElementVisibility.Visible
        End If
        Return Telerik.WinControls.ElementVisibility.Collapsed
    End Function


    Private Sub Settings_Click(sender As System.Object, e As System.EventArgs) Handles Settings.Click
        DoModel(New frmProperties)
    End Sub
    Private Sub Account_Click(sender As System.Object, e As System.EventArgs) Handles Account.Click
        MsgBox("TBD")
    End Sub
    Private Sub Contact_Click(sender As System.Object, e As System.EventArgs) Handles Contact.Click
        MsgBox("TBD")
    End Sub
    Private Sub Help_Click(sender As System.Object, e As System.EventArgs)
        MsgBox("TBD")
    End Sub
    Private Sub About_Click(sender As System.Object, e As System.EventArgs) Handles About.Click
        DoModel(New frmAbout)
    End Sub

    Private Sub BuyGames_Click(sender As System.Object, e As System.EventArgs) Handles BuyGames.Click
        ' The purchase page opens in the default browser only after the login check passes.
        If BingoUser.LoginCheck(Nothing) Then
            System.Diagnostics.Process.Start(BingoProperties.Item("BuyGamesURL"))
        End If
    End Sub
    Private Sub btG5_Click(sender As System.Object, e As System.EventArgs) Handles btG5.Click
        ' PlayGame reads this flag and clears it once the game form closes, or when the game does
        ' not start.
        bPreview = True
        PlayGame()
    End Sub

    Private Sub GameScreenSelect_Click(sender As System.Object, e As System.EventArgs) Handles GameScreenSelect.Click
        ' Starts the web server and locates a browser, then saves properties that these calls may
        ' have changed.
        WebStart()
        WebServer.FindBrowserInternal()
        BingoProperties.Save()
    End Sub

    Private Sub bt3_Click(sender As System.Object, e As System.EventArgs) Handles bt3.Click
        DoSoundCheck()

    End Sub
    Private Sub DoSoundCheck()
        Me.Enabled = False
        Dim f As New frmSoundCheck
        f.ShowDialog(Me)
        f.Dispose()
        Me.Enabled = True

    End Sub

    Private Sub PrintCards_Click(sender As Object, e As EventArgs) Handles PrintCards.Click
        DoModel(New frmSelectPrintGame)
    End Sub
End Class
