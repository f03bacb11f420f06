' Lets the user pick an unexpired game from a downloaded list and fetch that game's full data for
' card printing. On load, the list view is configured and then filled from a download keyed by the
' played history. GameIDs is kept in the same order as the list rows, so a selected row index maps
' straight to a game ID. Downloading a game stores it in the shared BingoGame, opens the
' print-cards form modally, records the game in played history and then clears BingoGame. If the
' list download fails or no playable games remain, the form closes.
Imports System.Globalization
Imports Telerik.WinControls

Public Class frmSelectPrintGame
    Dim GameIDs As List(Of Integer)
    Dim DownloadedGames As DownloadedGameList

#Region "setup"


    Private Sub PrepGameList()
        With GameList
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
        End With
        GameList.ViewType = Telerik.WinControls.UI.ListViewType.ListView
    End Sub

    Private Sub FillGames()
        GameIDs = New Generic.List(Of Integer)

        Dim History As PlayedHistory = PlayedHistory.Load()
        DownloadedGames = New DownloadedGameList().Download(History.ToString)
        ' A failed list download closes the form before any rows or history are written.
        If DownloadedGames Is Nothing Then
            Me.Close()
            Exit Sub
        End If
        Dim ThisRow As Telerik.WinControls.UI.ListViewDataItem
        GameList.SuspendUpdate()
        Dim g As Game
        For Each g In DownloadedGames.Games
            ' Games with no expiry date, or whose parsed expiry is earlier than the current time,
            ' are left out of both the rows and GameIDs, which keeps the two aligned.
            If g.DateExpired Is Nothing Then GoTo SkipGame
            ' Parsing with the invariant culture reads the expiry string the same way whatever the
            ' machine's regional settings are.
            If Date.Parse(g.DateExpired, CultureInfo.InvariantCulture) < Date.Now Then GoTo SkipGame
            GameIDs.Add(g.ID)
            ThisRow = New Telerik.WinControls.UI.ListViewDataItem
            GameList.Items.Add(ThisRow)
            ThisRow.Text = g.Name & " (" & g.ID & ") on " & g.DateScheduled & " at " & g.Venue & " for " & g.Occasion
Skipgame:
        Next
        GameList.ResumeUpdate()
        ' A fresh PlayedHistory is built here instead of reusing the loaded one, and its upload
        ' date is taken from the downloaded list before saving.
        History = New PlayedHistory 'set last uploaded date iff, and only if, we got it back from the cloud.
        History.LastUploadedDate = DownloadedGames.HistoryUploadDate
        History.Save()
        ' An empty GameIDs means every game was expired or undated, so there is nothing to select.
        If GameIDs.Count = 0 Then
            MsgBox("No Games Available for Card Printing.", MsgBoxStyle.Exclamation, "DJ Bingo")
            Me.Close()
        End If
    End Sub
#End Region

#Region "forms"
    Private Sub frmSelectPrintGame_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        Dim History As PlayedHistory = PlayedHistory.Load()
        DownloadedGames = New DownloadedGameList().Download(History.ToString)
    End Sub

    Private Sub frmSelectPrintGame_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        PrepGameList()
        FillGames()
    End Sub

#End Region

    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click
        DoDownload()

    End Sub
    Private Sub DoDownload()
        ' Without a selected row there is no index into GameIDs, so nothing happens.
        If GameList.SelectedIndex < 0 Then Exit Sub
        Dim GameID As Integer = GameIDs(GameList.SelectedIndex)
        btDownload.Enabled = False
        Cursor = Cursors.WaitCursor
        Me.Visible = False
        If DownloadGame(GameID) Then
            Cursor = Cursors.Default
            DoModel(New frmPrintCards)
            ' The game is recorded before BingoGame is cleared, because the Add call reads it.
            PlayedHistory.Load.Add(BingoGame)
            BingoGame = Nothing
            btDownload.Enabled = True
        Else
            Cursor = Cursors.Default
            MsgBox("Error downloading game", MsgBoxStyle.OkOnly, "Critical Error")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides this form while the given form runs modally, then disposes that form and shows this
    ''' one again.
    ''' </summary>
    Public Sub DoModel(f As Form)
        Me.Visible = False
        f.ShowDialog()
        f.Dispose()
        Me.Visible = True
    End Sub
    Public Function DownloadGame(GameID As String) As Boolean
        Dim R As New GameInstanceRequest
        R.GameID = GameID
        Dim G As New Game
        BingoGame = G.Download(R.ToString) 'big bingo date download from cloud
        ' Success is judged only by whether the download returned a game.
        Return Not BingoGame Is Nothing

    End Function

End Class
