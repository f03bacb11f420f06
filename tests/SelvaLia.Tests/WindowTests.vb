''' <summary>
''' The main window's smaller jobs: sound check, settings, errors and the dialogs nothing opens yet.
''' </summary>
Public Class WindowTests
    Public Sub New()
        ' Runs before each test, since xUnit builds a new instance of the class for each test.
        Harness.Start()
    End Sub

    <Fact>
    Public Sub TheSoundCheckPlaysAndStops()
        Dim f As New frmSoundCheck
        f.Show()
        f.btPlay.PerformClick()
        ' Play starts the shared audio player and the status says so; Stop ends it.
        Assert.True(fAudio._audio.bPlaying)
        Assert.StartsWith("...Playing...", f.lStatus.Text)
        f.btStop.PerformClick()
        Assert.False(fAudio._audio.bPlaying)
        f.btRestart.PerformClick()
        ' After Restart, the audio test must pass.
        Assert.True(AudioTest())
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingsShowTheirDescriptionsAndOKSavesAnEdit()
        Dim f As New frmProperties
        f.Show()
        ' Find searches nested controls for the settings grid, whose rows are keyed by setting
        ' name and whose columns are Desc and Value.
        Dim grid = DirectCast(f.Controls.Find("iGridDirect", True)(0), TenTec.Windows.iGridLib.iGrid)
        Assert.Equal("Port of local web server", grid.Cells("WebServerPort", "Desc").Value)
        grid.Cells("FadeFactor", "Value").Value = "2500"
        f.OK_Button.PerformClick()
        ' OK writes the edit to disk, as a fresh load shows.
        Assert.Equal("2500", New Properties().Load()("FadeFactor"))

        Dim reset As New frmProperties
        reset.Show()
        ' The confirm prompt is answered with OK.
        Harness.AnswerDialogs(Sub() reset.bReset.PerformClick(), Sub(d)
                                                                      d.DialogResult = DialogResult.OK
                                                                      d.Close()
                                                                  End Sub)
        ' The reset brings FadeFactor back to 1800 and leaves a file named after the settings file
        ' with a further suffix.
        Assert.Equal("1800", BingoProperties("FadeFactor"))
        Assert.NotEmpty(Directory.GetFiles("C:\BrilaLin\bingo\data1", "BingoSettings.json.*"))
        reset.Close()
        ' Stores the current machine ID as the previous one again, so a later comparison against
        ' it still matches.
        BingoProperties.Items("OldMachineID") = BingoProperties.MachineID
    End Sub

    <Fact>
    Public Sub ErrorsAreRecordedAndShownWhenAlertOnErrorIsSet()
        ' With no game loaded, the error is still written to the played history.
        BingoGame = Nothing
        ErrorMsg("Tape jammed", "deck 2")
        Assert.Contains(PlayedHistory.Load().ErrorList, Function(e) e.Message = "Tape jammed" And e.Notes = "deck 2")
        Dim shown As String = Nothing
        ' An ErrorDialog appears only with AlertOnError true; its text is captured and the dialog
        ' closed. The setting is turned off again before the assert.
        BingoProperties("AlertOnError") = "true"
        Harness.AnswerDialogs(Sub() ErrorMsg("Needle skipped"), Sub(d)
                                                                    shown = DirectCast(d, ErrorDialog).lMessage.Text
                                                                    d.Close()
                                                                End Sub)
        BingoProperties("AlertOnError") = "false"
        Assert.Equal("Needle skipped", shown)
    End Sub

    <Fact>
    Public Sub StartListsThePlayableGamesAndSetsAsideTheRest()
        Dim folder As String = "C:\BrilaLin\bingo\games\"
        ' The games folder is emptied so only the five files below are seen.
        For Each old In Directory.GetFiles(folder)
            File.Delete(old)
        Next
        ' One playable game, then one for another machine, one expired, one finished and started,
        ' and a file that is not a game.
        MakeGame(9201).Save()
        Dim foreign = MakeGame(9202)
        foreign.MachineID = "another computer"
        foreign.Save()
        Dim expired = MakeGame(9203)
        expired.DateExpired = "01/01/2020"
        expired.Save()
        Dim played = MakeGame(9204)
        played.Finish()
        played.DateStarted = Now
        played.Save()
        File.WriteAllText(folder & "9205.game", "not a game")

        Dim f As New frmOne
        Harness.AnswerDialogs(Sub() f.Show())
        ' Only 9201 is listed, and each other file is renamed with a suffix naming why it was set
        ' aside.
        Assert.Equal(1, f.GameGrid.Items.Count)
        Assert.Equal(9201, FileGames.Games.Single.ID)
        Assert.True(File.Exists(folder & "9202.game.invalidID"))
        Assert.True(File.Exists(folder & "9203.game.expired"))
        Assert.True(File.Exists(folder & "9204.game.played"))
        Assert.True(File.Exists(folder & "9205.game.corruptFile"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ALinkOpensInTheBrowser()
        File.Delete("browser.log")
        LaunchBrowser(BingoProperties("BuyGamesURL"))
        ' Waits up to 200 times at 50 ms, 10 s in all, for the log that the browser launch writes.
        For i As Integer = 1 To 200
            If File.Exists("browser.log") AndAlso File.ReadAllText("browser.log").Contains("BuyGames") Then Exit For
            Threading.Thread.Sleep(50)
        Next
        ' The logged line, trimmed, must be exactly the URL.
        Assert.Equal(BingoProperties("BuyGamesURL"), File.ReadAllText("browser.log").Trim)
    End Sub

    <Fact>
    Public Sub TheDialogsNothingOpensYetReturnTheirAnswer()
        Dim clear As New frmClear
        Dim result As DialogResult
        ' bt2 closes the dialog with OK and sets only bClearAuto.
        Harness.AnswerDialogs(Sub() result = clear.ShowDialog(), Sub(d) clear.bt2.PerformClick())
        Assert.Equal(DialogResult.OK, result)
        Assert.True(clear.bClearAuto And Not clear.bClearAll And Not clear.bClearManual)

        Dim folder As New frmAddFolder
        Harness.AnswerDialogs(Sub() result = folder.ShowDialog(), Sub(d)
                                                                      ' The path is typed while the dialog is open and is
                                                                      ' kept after OK.
                                                                      folder.txtNewMusicPath.Text = "C:\Music"
                                                                      folder.btOK.PerformClick()
                                                                  End Sub)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("C:\Music", folder.txtNewMusicPath.Text)
    End Sub
End Class
