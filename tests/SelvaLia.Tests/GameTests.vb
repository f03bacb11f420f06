''' <summary>
''' Drives the game, round-options and main forms against games that Harness.MakeGame builds and
''' places in the shared BingoGame. The constructor starts the harness and turns preview off,
''' because several tests change bPreview and other globals. Mark simulates calls by setting Played
''' on a card's cells. The cue tests rely on DrawCue filling CueIndex, NextSong walking through it,
''' and a saved game reloading to the same round, song and cue.
''' </summary>
Public Class GameTests
    Public Sub New()
        Harness.Start()
        bPreview = False
    End Sub

    ''' <summary>
    ''' Marks the tracks of the card's cells where the pattern is True, all but the first when
    ''' oneShort.
    ''' </summary>
    Private Sub Mark(card As Card, pattern As Boolean(,), oneShort As Boolean)
        ' The flags of the round's tracks are cleared first, and only the card's cells are then
        ' marked.
        For Each t In BingoGame.CurrentRound.Magazine
            t.Played = False
        Next
        ' When oneShort is set, the first True cell in row-by-row order (rows 0 to 2, columns 0 to
        ' 4) is left unmarked.
        Dim skip As Boolean = oneShort
        For r As Integer = 0 To 2
            For c As Integer = 0 To 4
                If Not pattern(r, c) Then Continue For
                If skip Then
                    skip = False
                Else
                    ' CurrentRoundIndex counts from 1 while card.Rounds counts from 0; the
                    ' pattern's row picks the cell and its column picks the card column.
                    card.Rounds(BingoGame.CurrentRoundIndex - 1).Columns(c).Cells(r).Played = True
                End If
            Next
        Next
    End Sub

    <Fact>
    Public Sub ACardWinsOnACompletedPatternAndNotOneCellShort()
        Dim g = MakeGame()
        g.CurrentRoundIndex = 1
        Dim f As New frmGame
        ' Each win type is checked twice: one cell short must fail, and the complete pattern must
        ' win.
        For Each w In {WinTypes.OneLine, WinTypes.LetterT}
            g.CurrentRound.Win = w
            Dim card = g.GetCard("105")
            ' Uses the first board listed for the win type as its pattern.
            Dim pattern = Wins.Board(w)(0).filled
            Mark(card, pattern, True)
            Assert.False(f.CheckCard("105"))
            Mark(card, pattern, False)
            Assert.True(f.CheckCard("105"))
            Assert.Contains("BINGO", f.lCardResult.Text)
        Next
        ' A card number with a letter is refused with a message rather than an exception.
        Assert.False(f.CheckCard("10x"))
        Assert.Contains("must be a number", f.lCardResult.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AProgressiveRoundWonWithinTargetShowsThePot()
        Dim g = MakeGame()
        g.CurrentRoundIndex = 1
        g.CurrentRound.Win = WinTypes.FullHouse
        g.CurrentRound.Progressive = True
        g.CurrentRound.Pot = "$75"
        Dim f As New frmGame
        Mark(g.GetCard("101"), Wins.Board(WinTypes.FullHouse)(0).filled, False)
        ' CurrentSongIndex counts from 0, so index 14 means 15 songs played. A target of 15 is met
        ' and the pot shows; a target of 14 is passed and it does not.
        g.CurrentSongIndex = 14
        g.CurrentRound.Target = 15
        Assert.True(f.CheckCard("101"))
        Assert.Contains("$75", f.lCardResult.Text)
        g.CurrentRound.Target = 14
        f.CheckCard("101")
        Assert.DoesNotContain("$75", f.lCardResult.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TheCueHoldsEachMagazineIndexOnce()
        Dim g = MakeGame()
        g.CurrentRoundIndex = 2
        Dim f As New frmGame
        f.DrawCue()
        ' DrawCue must give a mix of 0 to 14 with each index once, and reset the song index to -1
        ' before the first song.
        Assert.Equal(Enumerable.Range(0, 15), g.CueIndex.OrderBy(Function(i) i))
        Assert.Equal(-1, g.CurrentSongIndex)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClipsStartAtTheHookARandomSecondOrTheStart()
        Dim f As New frmGame
        Dim t As New Track With {.ClipPosition = 42, .PlayLength = 200}
        Dim rnd As New Round With {.ClipLength = 30, .ClipPlayStart = "Hook"}
        Assert.Equal(42, f.ClipStart(rnd, t))
        rnd.ClipPlayStart = "Start"
        Assert.Equal(0, f.ClipStart(rnd, t))
        rnd.ClipPlayStart = "Random"
        For i As Integer = 1 To 50
            ' A random start must leave room for the whole clip: 200 − 30 = 170 is the latest
            ' second.
            Assert.InRange(f.ClipStart(rnd, t), 0, 170)
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub NextSongPlaysTheCueAndSaysWhenItIsUsedUp()
        ' Track IDs come from the game ID, so 9002 gives this test its own track files.
        Dim g = MakeGame(9002)
        g.CurrentRoundIndex = 1
        Dim f As New frmGame
        f.DrawCue()
        For i As Integer = 1 To 15
            Assert.True(f.NextSong())
            Assert.True(fAudio._audio.bPlaying)
            Assert.True(g.CurrentSong.Played)
            Assert.Equal(g.CurrentSong.Title, f.lTitle.Text)
            ' CardColumn picks a letter of "BINGO"; MakeGame gives track i column i Mod 5.
            Assert.Equal("BINGO"(g.CurrentSong.CardColumn), f.lColumn.Text)
        Next
        ' The 16th call finds the 15-song cue used up, reports it, and stops playback.
        Assert.False(f.NextSong())
        Assert.Contains("no more songs", f.lStatus.Text)
        Assert.False(fAudio._audio.bPlaying)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AGameSavedMidRoundResumesAtItsRoundAndSong()
        Dim g = MakeGame(9003)
        g.CurrentRoundIndex = 2
        Dim f As New frmGame
        f.DrawCue()
        f.NextSong()
        f.NextSong()
        Dim played = f.lstPlayed.Items.Cast(Of String).ToList
        f.Dispose()
        Dim cue = g.CueIndex.ToList

        Dim resumed = Game.Load(g.FileName())
        BingoGame = resumed
        Dim f2 As New frmGame
        ' The round-options box that StartRound opens is closed with btClose so the round can
        ' resume.
        Harness.AnswerDialogs(Sub() Assert.True(f2.StartRound()), Sub(d) DirectCast(d, frmRoundOptions).btClose.PerformClick())
        Assert.Equal(2, resumed.CurrentRoundIndex)
        ' Two NextSong calls from index -1 leave the game at index 1.
        Assert.Equal(1, resumed.CurrentSongIndex)
        Assert.Equal(cue, resumed.CueIndex)
        Assert.True(resumed.CurrentSong.Played)
        Assert.Equal(2, played.Count)
        Assert.Equal(played, f2.lstPlayed.Items.Cast(Of String))
        f2.Dispose()
    End Sub

    <Fact>
    Public Sub TheLastRoundEndsTheGameWithItsHistory()
        Dim g = MakeGame(9004)
        g.CurrentRoundIndex = 2
        Dim f As New frmGame
        ' Round 2 is the last of MakeGame's two rounds, so EndGame finishes the game.
        f.EndGame()
        Assert.True(Game.Load(g.FileName()).Finished)
        Assert.Contains(PlayedHistory.Load().Games, Function(h) h.ID = 9004 And h.DateEnd <> "")
        ' The last round still shows, and the game stays finished.
        Assert.Same(g.Rounds(1), g.CurrentRound)
        Assert.True(g.Finished)
        ' An afternoon end is told from a morning one.
        PlayedHistory.Load().AddEnd(g, New Date(2026, 12, 15, 15, 30, 0))
        Assert.Contains(PlayedHistory.Load().Games, Function(h) h.ID = 9004 And h.DateEnd = "2026-12-15 15:30:00")
    End Sub

    <Fact>
    Public Sub RoundOptionsComeBackAsTheyWereFilled()
        ' Each clip length must come back unchanged through Fill and UpdateRound.
        For Each length In {10, 20, 30, 40, 50}
            Dim r As New Round With {.ClipLength = length, .Fade = False, .ClipPlayStart = "Random", .Win = WinTypes.LetterH}
            Dim f As New frmRoundOptions
            f.Fill(2, r)
            Dim back As New Round
            f.UpdateRound(back)
            Assert.Equal(length, back.ClipLength)
            Assert.False(back.Fade)
            Assert.Equal("Random", back.ClipPlayStart)
            Assert.Equal(WinTypes.LetterH, back.Win)
            f.Dispose()
        Next
        ' A progressive Full Cover round changed to another win is no longer progressive.
        Dim pot As New frmRoundOptions
        pot.Fill(1, New Round With {.Win = WinTypes.FullHouse, .Progressive = True, .Target = 30})
        Assert.True(pot.cbProgressive.Checked)
        ' Choosing the T win on a progressive Full House round must clear Progressive.
        pot.optionWinT.IsChecked = True
        Dim changed As New Round
        pot.UpdateRound(changed)
        Assert.False(changed.Progressive)
        pot.Dispose()
    End Sub

    <Fact>
    Public Sub APreviewWithoutItsSoundCheckFileOpensTheSoundCheckAndLeavesPlayAGame()
        Dim one As New frmOne
        Harness.AnswerDialogs(Sub() one.Show())
        one.GameSelected(MakeGame(9006))
        Dim folder As String = Path.Combine(My.Application.Info.DirectoryPath, "soundcheck")
        ' The sound check folder is moved away so the preview finds no sound check file. The
        ' Finally removes whatever folder then sits at that path and moves the original back.
        Directory.Move(folder, folder & ".away")
        Dim opened As Form = Nothing
        Try
            Harness.AnswerDialogs(Sub() one.btG5.PerformClick(), Sub(d)
                                                                    If opened Is Nothing Then opened = d
                                                                    d.Close()
                                                                End Sub)
        Finally
            Directory.Delete(folder, True)
            Directory.Move(folder & ".away", folder)
        End Try
        ' The first modal box opened must be the sound check, and preview must stay off.
        Assert.IsType(Of frmSoundCheck)(opened)
        Assert.False(bPreview)
        one.Dispose()
    End Sub

    <Fact>
    Public Sub APreviewPlaysTenSecondClipsFromTheStartAndSavesNothing()
        Dim g = MakeGame(9005)
        bPreview = True
        Try
            Dim r As New Round With {.ClipLength = 30, .ClipPlayStart = "Hook"}
            Dim f As New frmRoundOptions
            f.Fill(1, r)
            f.Show()
            f.UpdateRound(r)
            ' In preview, a 30-second Hook clip becomes a 10-second clip from the start.
            Assert.Equal(10, r.ClipLength)
            Assert.Equal("Start", r.ClipPlayStart)
            f.Dispose()
            g.Save()
            ' While bPreview is True, Save writes no file. The Finally turns preview off for the
            ' other tests.
            Assert.False(File.Exists(g.FileName()))
        Finally
            bPreview = False
        End Try
    End Sub
End Class
