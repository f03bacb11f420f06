Imports System.Runtime.Serialization

''' <summary>
''' Plays BingoGame round by round: the round options, the clips of the round's shuffled
''' magazine, card checks and the break between rounds. The game is saved after each change, so
''' a restart resumes it; a preview saves nothing.
''' </summary>
Public Class frmGame
    Private rand As New Random
    Private ClipWatch As New Stopwatch
    Private Fading As Boolean = False
    Private BreakLeft As Integer = 0
    Private ShowTitle As Boolean = True
    Private ShowArtist As Boolean = True
    Private ShowColumn As Boolean = True
    Private Const Letters As String = "BINGO"

    Private Sub frmGame_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fGame = Me
        If Not BingoGame.Started Then
            BingoGame.CurrentRoundIndex = 1
            BingoGame.DateStarted = Now
            If Not bPreview Then PlayedHistory.Load().AddStart(BingoGame)
            BingoGame.Save()
        End If
        OpenScreen()
    End Sub

    Private Sub frmGame_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If Not StartRound() Then Close()
    End Sub

    ''' <summary>
    ''' Shows the round options of the current round; a round under way keeps its cue and opens
    ''' them locked. Ignore goes back to the previous round. False when the options were closed.
    ''' </summary>
    Public Function StartRound() As Boolean
        Dim underway As Boolean = BingoGame.CueIndex.Count > 0
        Do
            If BingoProperties("ResetScreenOnRoundStart") = "true" Then
                SendScreenClose()
                OpenScreen()
            End If
            Using f As New frmRoundOptions
                f.Fill(BingoGame.CurrentRoundIndex, BingoGame.CurrentRound)
                If underway Then f.LockForm(True)
                Select Case f.ShowDialog(Me)
                    Case DialogResult.OK
                        f.UpdateRound(BingoGame.CurrentRound)
                        ShowTitle = f.chkTitleHint.Checked
                        ShowArtist = f.chkArtistHint.Checked
                        ShowColumn = f.chkColumnHint.Checked
                        Exit Do
                    Case DialogResult.Ignore
                        BingoGame.CurrentRoundIndex -= 1
                        underway = False
                    Case Else
                        Return False
                End Select
            End Using
        Loop
        If Not underway Then DrawCue()
        For i As Integer = 0 To BingoGame.CurrentSongIndex
            lstPlayed.Items.Insert(0, SongText(BingoGame.CurrentRound.Magazine(BingoGame.CueIndex(i))))
        Next
        BingoGame.Save()
        ShowGame()
        Return True
    End Function

    ''' <summary>
    ''' Every index of the round's magazine once, in random order.
    ''' </summary>
    Public Sub DrawCue()
        Dim count As Integer = BingoGame.CurrentRound.Magazine.Count
        BingoGame.CueIndex = GetPicks(rand, count, 0, count)
        BingoGame.CurrentSongIndex = -1
    End Sub

    ''' <summary>
    ''' The second of the track where its clip starts: the hook, a random second that leaves a
    ''' whole clip, or the start.
    ''' </summary>
    Public Function ClipStart(rnd As Round, t As Track) As Integer
        Select Case rnd.ClipPlayStart
            Case ClipPlayStartType.Hook.ToString
                Return t.ClipPosition
            Case ClipPlayStartType.Random.ToString
                Return rand.Next(Math.Max(0, t.PlayLength - rnd.ClipLength) + 1)
            Case Else
                Return 0
        End Select
    End Function

    Private Sub btNextSong_Click(sender As Object, e As EventArgs) Handles btNextSong.Click
        NextSong()
    End Sub

    Public Function NextSong() As Boolean
        StopClip()
        If BingoGame.CurrentSongIndex + 1 >= BingoGame.CueIndex.Count Then
            lStatus.Text = "This round has no more songs."
            Return False
        End If
        BingoGame.CurrentSongIndex += 1
        Dim rnd As Round = BingoGame.CurrentRound
        Dim t As Track = BingoGame.CurrentSong
        Dim file As String = t.FilePath
        If BingoGame.Mode = "PromoOnly" Then file = t.EncryptedFile
        fAudio._audio.Play(file, rnd.Fade, ClipStart(rnd, t), t.Key)
        t.Played = True
        BingoGame.Save()
        Fading = False
        ClipWatch.Restart()
        ClipTimer.Start()
        lstPlayed.Items.Insert(0, SongText(t))
        ShowGame()
        Return True
    End Function

    Private Function SongText(t As Track) As String
        Dim s As String = ""
        If ShowColumn Then s = Letters(t.CardColumn) & "  "
        If ShowTitle Then s &= t.Title
        If ShowArtist Then s &= " - " & t.Artist
        Return s
    End Function

    Private Sub ClipTimer_Tick(sender As Object, e As EventArgs) Handles ClipTimer.Tick
        Dim percentage As Decimal = 0
        lStatus.Text = fAudio._audio.StatusUpdate(percentage)
        pbClip.Value = Math.Max(0, Math.Min(100, CInt(percentage)))
        Dim rnd As Round = BingoGame.CurrentRound
        If rnd.Fade And Not Fading And ClipWatch.Elapsed.TotalSeconds >= rnd.ClipLength - 3 Then
            Fading = True
            fAudio._audio.FadeOut()
        End If
        If ClipWatch.Elapsed.TotalSeconds >= rnd.ClipLength Or Not fAudio._audio.bPlaying Then StopClip()
    End Sub

    Private Sub btStop_Click(sender As Object, e As EventArgs) Handles btStop.Click
        StopClip()
    End Sub

    Private Sub StopClip()
        ClipTimer.Stop()
        ClipWatch.Reset()
        fAudio._audio.StopHard()
        pbClip.Value = 0
    End Sub

    Private Sub btCheckCard_Click(sender As Object, e As EventArgs) Handles btCheckCard.Click
        CheckCard(tbCardID.Text)
    End Sub

    ''' <summary>
    ''' A cell is marked when its track was played; the card wins when every cell of one layout of
    ''' the round's win type is marked.
    ''' </summary>
    Public Function CheckCard(cardID As String) As Boolean
        Dim card As Card = BingoGame.GetCard(cardID)
        If card Is Nothing Then
            lCardResult.Text = "The card ID must be a number."
            Return False
        End If
        Dim rnd As Round = BingoGame.CurrentRound
        Dim cr As CardRound = card.Rounds(BingoGame.CurrentRoundIndex - 1)
        Dim marked As Integer = 0
        For Each col In cr.Columns
            For Each cell In col.Cells
                If cell.Played Then marked += 1
            Next
        Next
        Dim won As Boolean = False
        For Each pattern As Win In Wins.Board(rnd.Win)
            Dim complete As Boolean = True
            For r As Integer = 0 To pattern.filled.GetUpperBound(0)
                For c As Integer = 0 To pattern.filled.GetUpperBound(1)
                    If pattern.filled(r, c) AndAlso Not cr.Columns(c).Cells(r).Played Then complete = False
                Next
            Next
            won = won Or complete
        Next
        lCardResult.Text = "Card " & cardID & ": " & marked & " cells marked." & vbCrLf
        If won Then
            lCardResult.Text &= "BINGO! A winning " & rnd.Win.ToString & "."
            If rnd.Progressive And BingoGame.CurrentSongIndex + 1 <= rnd.Target Then lCardResult.Text &= vbCrLf & "Progressive pot won: " & rnd.Pot
        Else
            lCardResult.Text &= "Not a winner yet."
        End If
        Return won
    End Function

    Private Sub btNextRound_Click(sender As Object, e As EventArgs) Handles btNextRound.Click
        StopClip()
        If BreakTimer.Enabled Then
            EndBreak()
        ElseIf BingoGame.LastRound Then
            EndGame()
        Else
            BreakLeft = BingoGame.CurrentRound.InterRoundTime
            btNextRound.Text = "Skip Break"
            lStatus.Text = "Break: next round in " & PlayTimeFormat(BreakLeft)
            BreakTimer.Start()
        End If
    End Sub

    Private Sub BreakTimer_Tick(sender As Object, e As EventArgs) Handles BreakTimer.Tick
        BreakLeft -= 1
        lStatus.Text = "Break: next round in " & PlayTimeFormat(BreakLeft)
        If BreakLeft <= 0 Then EndBreak()
    End Sub

    Private Sub EndBreak()
        BreakTimer.Stop()
        btNextRound.Text = "Next Round"
        BingoGame.CurrentRoundIndex += 1
        BingoGame.CueIndex = New List(Of Integer)
        BingoGame.CurrentSongIndex = -1
        lstPlayed.Items.Clear()
        BingoGame.Save()
        If Not StartRound() Then Close()
    End Sub

    Public Sub EndGame()
        BingoGame.Finish()
        BingoGame.Save()
        If Not bPreview Then PlayedHistory.Load().AddEnd(BingoGame, Now)
        Close()
    End Sub

    Private Sub ShowGame()
        Dim rnd As Round = BingoGame.CurrentRound
        lRound.Text = If(rnd.Name = "", "Round " & BingoGame.CurrentRoundIndex, rnd.Name)
        lWin.Text = "Win: " & rnd.Win.ToString
        lSongCount.Text = "Song " & (BingoGame.CurrentSongIndex + 1) & " of " & BingoGame.CueIndex.Count
        lTitle.Text = ""
        lArtist.Text = ""
        lColumn.Text = ""
        If BingoGame.CurrentSongIndex >= 0 Then
            Dim t As Track = BingoGame.CurrentSong
            If ShowTitle Then lTitle.Text = t.Title
            If ShowArtist Then lArtist.Text = t.Artist
            If ShowColumn Then lColumn.Text = Letters(t.CardColumn)
        End If
        UpdateScreens()
    End Sub

    ''' <summary>
    ''' Gives every screen the game's state as its Initialization.
    ''' </summary>
    Private Sub UpdateScreens()
        Dim state As New ScreenState With {.Round = lRound.Text, .Win = BingoGame.CurrentRound.Win.ToString, .Pot = BingoGame.CurrentRound.Pot, .SongsPlayed = BingoGame.CurrentSongIndex + 1, .Title = lTitle.Text, .Artist = lArtist.Text, .Column = lColumn.Text}
        For Each s As Screen In Screens.Items
            s.Initialization = state.ToString
        Next
    End Sub

    ''' <summary>
    ''' Opens the screen program on the game screen page with a new screen's script.
    ''' </summary>
    Private Sub OpenScreen()
        If Not bHtmlGameScreen Then Return
        ' A screen the DJ allowed and remembered is opened again rather than asked about anew.
        Dim s As Screen = Screens.Items.Find(Function(x) x.Save And x.Allow)
        If s Is Nothing Then s = Screens.MakeNew()
        UpdateScreens()
        Dim h As New HTMLInterface(s)
        h.WriteJavascript()
        Dim url As String = "http://localhost:" & BingoProperties("WebServerPort") & "/gamescreen.htm?xid=" & s.ID
        If BingoProperties("WebBrowser") = "Default Browser" Then
            HTMLProcess = Process.Start(url)
        Else
            HTMLProcess = Process.Start(BingoProperties("WebBrowser"), url)
            ' The screen program's process is named after its file, as SendScreenClose looks for it.
            HTMLProcessName = IO.Path.GetFileNameWithoutExtension(BingoProperties("WebBrowser").Replace("\", "/"))
        End If
    End Sub

    Private Sub frmGame_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        BreakTimer.Stop()
        StopClip()
        fGame = Nothing
    End Sub
End Class

''' <summary>
''' What a game screen shows: the round, its win and pot, and the last song as the hints allow.
''' </summary>
<DataContract()>
Public Class ScreenState
    Inherits Json(Of ScreenState)
    <DataMember()> Public Round As String
    <DataMember()> Public Win As String
    <DataMember()> Public Pot As String
    <DataMember()> Public SongsPlayed As Integer
    <DataMember()> Public Title As String
    <DataMember()> Public Artist As String
    <DataMember()> Public Column As String
End Class
