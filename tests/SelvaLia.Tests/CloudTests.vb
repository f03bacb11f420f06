Imports System.Net

''' <summary>
''' Against the cloud stand-in that tests/run.sh starts: the program reaches it as its proxy.
''' </summary>
Public Class CloudTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the harness started,
    ''' preview off and dj signed in. Harness.Start does nothing after its first call.
    ''' </summary>
    Public Sub New()
        Harness.Start()
        bPreview = False
        SignIn("dj", "dj-pass")
    End Sub

    ''' <summary>
    ''' Any modal box that the sign-in opens is closed with Cancel by AnswerDialogs. The form is
    ''' returned so that callers can read the message it shows.
    ''' </summary>
    Private Shared Function SignIn(name As String, password As String) As frmLogin
        Dim f As New frmLogin
        f.Show()
        f.tbUser.Text = name
        f.tbPassword.Text = password
        Harness.AnswerDialogs(Sub() f.btOK.PerformClick())
        Return f
    End Function

    ''' <summary>
    ''' Credits are billing: only the stand-in's own test address gives them.
    ''' </summary>
    Private Shared Function Credits(Optional count As Integer = -1) As Integer
        Dim web As New WebClient With {.Proxy = Nothing}
        Dim url As String = Environment.GetEnvironmentVariable("CLOUD_TEST_URL") & "/test/credits?user=dj"
        If count >= 0 Then web.UploadString(url & "&count=" & count, "")
        Dim answer As String = web.DownloadString(url)
        Return CInt(Text.RegularExpressions.Regex.Match(answer, """Credits"":(\d+)").Groups(1).Value)
    End Function

    <Fact>
    Public Sub SignInIsAcceptedOrRefused()
        ' The And does not short-circuit, so all three flags are read and all must be True.
        Assert.True(BingoUser.isAdmin And BingoUser.isPrinter And BingoUser.mayPurchase)
        Assert.Equal("dj", New Properties().Load()("User"))

        ' A fresh User makes the refused sign-in start logged out, and the final good sign-in
        ' leaves dj signed in again.
        BingoUser = New User
        Dim refused = SignIn("dj", "wrong")
        Assert.Contains("refused", refused.lMessage.Text)
        Assert.False(BingoUser.LoggedIn)
        Assert.Contains("user name", SignIn(" ", "dj-pass").lMessage.Text)
        SignIn("dj", "dj-pass")
    End Sub

    <Fact>
    Public Sub TheGameListCarriesTheCatalogAndTheCredits()
        Credits(3)
        Dim list = New GameList().Download(New PlayedHistory With {.Venue = "The Pub"}.ToString)
        Assert.NotEmpty(list.Games)
        Assert.All(list.Games, Sub(g) Assert.False(String.IsNullOrEmpty(g.Name)))
        Assert.Equal(3, list.Credits)
    End Sub

    <Fact>
    Public Sub ADownloadedGameIsSavedWithVerifiedTracksAndItsBalanceUploadTakesACredit()
        ' Starting from 2 credits, the later check for 1 shows that exactly one credit was taken.
        Credits(2)
        Dim list = New GameList().Download(New PlayedHistory().ToString)
        Dim chosen = list.Games.First(Function(c) c.Name <> "Demo")
        Dim f As New frmDownloadNew
        ' Dialogs opened during the download are cancelled, and DownloadGame must still return
        ' True.
        Harness.AnswerDialogs(Sub() Assert.True(f.DownloadGame(CStr(chosen.GameID), New Venue With {.Name = "The Pub"}, "Quiz Night", Today.AddDays(1))))
        Dim g = Game.Load(BingoGame.FileName())
        Assert.Equal("The Pub", g.Venue)
        Assert.Equal(BingoProperties.MachineID, g.MachineID)
        ' Every track of every round must pass VerifyFile with the key saved for it.
        For Each t In g.Rounds.SelectMany(Function(r) r.Magazine)
            Assert.True(fAudio._audio.VerifyFile(t.EncryptedFile, t.Key))
        Next
        Assert.Equal(1, Credits())
        Dim root As String = BingoProperties("WebServerRoot")
        Dim art = New DownloadList().Download(CStr(g.ID)).Files
        Assert.NotEmpty(art)
        ' Each art file may be stored under its own name or under its ID plus the name's
        ' extension; Or checks both.
        Assert.All(art, Sub(a) Assert.True(File.Exists(root & a.Name) Or File.Exists(root & a.ID & Path.GetExtension(a.Name))))

        ' Options > Print Cards lists the downloaded game and fetches it again.
        Dim printing As New frmSelectPrintGame
        ' Show runs inside AnswerDialogs because loading the form may open modal boxes.
        Harness.AnswerDialogs(Sub() printing.Show())
        Assert.Equal(1, printing.GameList.Items.Count)
        Assert.True(printing.DownloadGame(CStr(g.ID)))
        Assert.Equal(g.ID, BingoGame.ID)
        ' After the print dialog another game can be chosen.
        printing.GameList.SelectedIndex = 0
        ' With the print dialog cancelled, no game stays loaded and the download button is usable
        ' again.
        Harness.AnswerDialogs(Sub() printing.btDownload.PerformClick())
        Assert.Null(BingoGame)
        Assert.True(printing.btDownload.Enabled)
        printing.Dispose()

        ' A damaged track file fails.
        Dim track = g.Rounds(0).Magazine(0)
        Dim text = File.ReadAllText(track.EncryptedFile)
        ' Cutting the last 7 characters is enough to make verification fail. The file is then
        ' deleted so the damaged copy does not stay on disk.
        File.WriteAllText(track.EncryptedFile, text.Substring(0, text.Length - 7))
        Assert.False(fAudio._audio.VerifyFile(track.EncryptedFile, track.Key))
        File.Delete(track.EncryptedFile)
    End Sub

    <Fact>
    Public Sub WithoutCreditsNothingIsDownloaded()
        ' With zero credits the download must leave the games folder's file count unchanged and
        ' the credits still at 0.
        Credits(0)
        Dim before = Directory.GetFiles("C:\BrilaLin\bingo\games").Length
        Dim f As New frmDownloadNew
        Harness.AnswerDialogs(Sub() f.DownloadGame("1", New Venue With {.Name = "The Pub"}, "Quiz Night", Today))
        Assert.Null(BingoGame)
        Assert.Equal(before, Directory.GetFiles("C:\BrilaLin\bingo\games").Length)
        Assert.Equal(0, Credits())
    End Sub

    <Fact>
    Public Sub AnUpdatedGameThatCannotBeHadLeavesTheScheduledOneInPlace()
        Credits(0)
        Dim cloud = New GameList().Download(New PlayedHistory().ToString).Games.First(Function(c) c.Name <> "Demo")
        ' The scheduled game shares the cloud game's GameID with a Version one higher, and
        ' FileGames is replaced so the form sees only this game.
        Dim scheduled = MakeGame(9301)
        scheduled.GameID = cloud.GameID
        scheduled.Version = cloud.Version + 1
        scheduled.Save()
        FileGames = New GameList
        FileGames.Games.Add(scheduled)
        Dim f As New frmDownloadNew
        ' Yes to the update; the cloud refuses it, as there are no credits.
        Harness.AnswerDialogs(Sub() f.Show(), Sub(d)
                                                  d.DialogResult = DialogResult.OK
                                                  d.Close()
                                              End Sub)
        Assert.True(File.Exists(scheduled.FileName()))
        Assert.False(File.Exists(scheduled.FileName() & ".recalled"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub WithTheCloudUnreachableTheFailedRequestIsReported()
        Dim service As String = BingoProperties("WebService")
        BingoProperties("WebService") = "http://localhost:1/bingo/WebService"
        Dim shown As String = Nothing
        Try
            ' Mono's message box keeps its text in msgbox_text.
            Harness.AnswerDialogs(Sub() Assert.Null(New GameList().Download()),
                                  Sub(d)
                                      ' The text is read by reflection from a private field, so
                                      ' this works only where the box has that field.
                                      shown = d.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
                                      d.Close()
                                  End Sub)
        Finally
            BingoProperties("WebService") = service
        End Try
        ' The reported text must begin with the failed address followed by a line break.
        Assert.StartsWith("Error getting request http://localhost:1/bingo/WebService" & vbNewLine, shown)
    End Sub

    <Fact>
    Public Sub AStringDownloadKeepsEveryCharacterAndReportsABrokenBody()
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 8097)
        listener.Start()
        ' Three bytes a character, so the 1 KB reads split characters; the second body breaks off
        ' with a chunk size that is not a number.
        Dim body As String = String.Concat(Enumerable.Repeat("€", 2000))
        ' The server answers two connections in order: the first with a whole body, the second
        ' with a broken one.
        Dim server = Threading.Tasks.Task.Run(Sub()
                                                   For Each broken In {False, True}
                                                       Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                                                           Dim reader As New StreamReader(stream)
                                                           ' Reads and drops the request's header lines up to
                                                           ' the blank line that ends them.
                                                           While reader.ReadLine() <> ""
                                                           End While
                                                           Dim bytes = Text.Encoding.UTF8.GetBytes(body)
                                                           ' The chunk size is the UTF-8 byte count in hex:
                                                           ' 2000 × 3 = 6000 bytes, written as 1770.
                                                           Dim head As String = "HTTP/1.1 200 OK" & vbCrLf & "Connection: close" & vbCrLf & "Transfer-Encoding: chunked" & vbCrLf & vbCrLf & bytes.Length.ToString("x") & vbCrLf
                                                           ' A good body ends with the "0" chunk and a blank
                                                           ' line. The broken one gives "zz" where a size is
                                                           ' expected.
                                                           Dim answer = Text.Encoding.ASCII.GetBytes(head).Concat(bytes).Concat(Text.Encoding.ASCII.GetBytes(vbCrLf & If(broken, "zz", "0") & vbCrLf & vbCrLf)).ToArray
                                                           stream.Write(answer, 0, answer.Length)
                                                       End Using
                                                   Next
                                               End Sub)
        Try
            Assert.Equal(body, New MyWebClient("http://localhost:8097/whole").DownloadString())
            Dim failed = Assert.ThrowsAny(Of Exception)(Function() New MyWebClient("http://localhost:8097/broken").DownloadString())
            Assert.StartsWith("Error downloading http://localhost:8097/broken", failed.Message)
        Finally
            ' Stopping in the Finally frees port 8097 even when an assertion fails.
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SoftCardMessagesGoToTheOutbox()
        MakeGame()
        Dim f As New frmSoftCard
        f.Show()
        f.tbEmail.Text = "player@example.com"
        f.bEmail.PerformClick()
        f.tbPhone.Text = "5550100"
        f.bSMS.PerformClick()
        Dim outbox = File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("SELVALIA_TEST_WORK"), "cloud", "outbox.txt"))
        Assert.Contains("player@example.com", outbox)
        Assert.Contains("5550100", outbox)
    End Sub
End Class
