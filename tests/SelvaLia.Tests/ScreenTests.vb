Imports System.Net

Public Class ScreenTests
    ''' <summary>
    ''' Shared, so it lives across test instances and only the first constructor creates and shows
    ''' it.
    ''' </summary>
    Private Shared Owner As Form

    Public Sub New()
        Harness.Start()
        ' The port is set before WebStart so the server listens where GetPage sends its requests.
        BingoProperties("WebServerPort") = "8095"
        WebStart()
        If Owner Is Nothing Then
            Owner = New Form
            Owner.Show()
        End If
    End Sub

    ''' <summary>
    ''' GETs the path from the game screen server on a worker thread while this thread runs the
    ''' dialogs; gives the status and the body.
    ''' </summary>
    Private Function GetPage(path As String, Optional answer As Action(Of Form) = Nothing) As Tuple(Of Integer, String)
        Dim result As Tuple(Of Integer, String) = Nothing
        ' The request runs on a worker so this thread stays free to pump messages and answer any
        ' prompt the request raises.
        Dim t As New Threading.Thread(Sub()
                                          Dim request = DirectCast(WebRequest.Create("http://localhost:8095/" & path), HttpWebRequest)
                                          ' With no proxy, the local request goes straight to the
                                          ' server.
                                          request.Proxy = Nothing
                                          Try
                                              Using response = DirectCast(request.GetResponse(), HttpWebResponse)
                                                  result = Tuple.Create(CInt(response.StatusCode), New StreamReader(response.GetResponseStream).ReadToEnd)
                                              End Using
                                          Catch ex As WebException When ex.Response IsNot Nothing
                                              result = Tuple.Create(CInt(DirectCast(ex.Response, HttpWebResponse).StatusCode), "")
                                          End Try
                                      End Sub)
        t.Start()
        Harness.AnswerDialogs(Sub()
                                  ' Pumps messages every 20 ms until the worker ends, so result is
                                  ' set before it is read.
                                  While t.IsAlive
                                      Application.DoEvents()
                                      Threading.Thread.Sleep(20)
                                  End While
                              End Sub, answer)
        Return result
    End Function

    <Fact>
    Public Sub FilesAreServedFromTheRootAndNothingOutsideIt()
        File.WriteAllText(BingoProperties("WebServerRoot") & "page.htm", "<p>screen</p>")
        Assert.Equal(Tuple.Create(200, "<p>screen</p>"), GetPage("page.htm"))
        Assert.Equal(404, GetPage("missing.htm").Item1)
        ' The encoded slash and backslash forms of '..' must not reach the settings file outside
        ' the root.
        Assert.Equal(404, GetPage("..%2Fdata1%2FBingoSettings.json").Item1)
        Assert.Equal(404, GetPage("..%5Cdata1%5CBingoSettings.json").Item1)
    End Sub

    <Fact>
    Public Sub OnlyAnAllowedScreenGetsTheStateAndARememberedOneIsKept()
        Dim allowed = Screens.MakeNew()
        allowed.Initialization = "{""Round"":""Round 1""}"
        ' An ID that no screen was made for gets 404.
        Assert.Equal(404, GetPage("screen?id=nobody").Item1)
        Dim page = GetPage("screen?id=" & allowed.ID, Sub(f)
                                                           Dim p = DirectCast(f, AllowScreenPrompt)
                                                           ' Ticking the box and pressing OK allows the screen
                                                           ' and keeps the answer.
                                                           p.CheckBox1.Checked = True
                                                           p.OK_Button.PerformClick()
                                                       End Sub)
        Assert.Equal(200, page.Item1)
        ' The body is the screen's Initialization, encrypted with that screen's own key and IV.
        Assert.Equal(allowed.Initialization, XMLUtil.Decrypt(page.Item2, allowed.Key, allowed.IV))

        Dim blocked = Screens.MakeNew()
        Assert.Equal(403, GetPage("screen?id=" & blocked.ID, Sub(f) DirectCast(f, AllowScreenPrompt).Cancel_Button.PerformClick()).Item1)
        ' Answered once: no second prompt, the same answer.
        Assert.Equal(403, GetPage("screen?id=" & blocked.ID).Item1)

        ' A new _Screens reads what was stored: the allowed, ticked screen with Allow set, and no
        ' entry for the blocked one answered without the tick.
        Dim remembered = New _Screens().Items
        Assert.Contains(remembered, Function(s) s.ID = allowed.ID And s.Allow)
        Assert.DoesNotContain(remembered, Function(s) s.ID = blocked.ID)
    End Sub

    <Fact>
    Public Sub AGameOpensTheScreenProgramWhichReadsTheStateAndExitClosesIt()
        Dim g = MakeGame(9010)
        ' Cleared so the game's single screen can be found with Single.
        Screens.Items.Clear()
        ' Points the browser setting at the screen program, whose screen.log and screen-state.txt
        ' are removed first so only this run's output is checked.
        BingoProperties("WebBrowser") = "C:\Program Files (x86)\DJ Bingo\GameScreen.exe"
        File.Delete("screen.log")
        File.Delete("screen-state.txt")
        File.WriteAllText(BingoProperties("WebServerRoot") & "gamescreen.htm", "<html></html>")
        ' A brand with a line break and an apostrophe tests the escaping in the generated script.
        BingoProperties("Brand") = "Joe's" & vbCrLf & "Trivia"
        Dim f As New frmGame
        Harness.AnswerDialogs(Sub()
                                  f.Show()
                                  ' Up to 300 tries, 50 ms apart (about 15 s), for the screen
                                  ' program to read the first round's state.
                                  For i As Integer = 1 To 300
                                      Application.DoEvents()
                                      If RoundShown() Then Exit For
                                      Threading.Thread.Sleep(50)
                                  Next
                              End Sub, Sub(d)
                                           ' The round options dialog is closed, and the screen is
                                           ' allowed.
                                           If TypeOf d Is frmRoundOptions Then DirectCast(d, frmRoundOptions).btClose.PerformClick()
                                           If TypeOf d Is AllowScreenPrompt Then DirectCast(d, AllowScreenPrompt).OK_Button.PerformClick()
                                       End Sub)
        Dim s = Screens.Items.Single
        Dim script As String = BingoProperties("WebServerRoot") & "xid" & s.ID & ".js"
        Assert.True(File.Exists(script))
        ' The brand is one whole script string.
        Assert.Matches("getBrand: function \(\) \{ return '([^'\\\r\n]|\\.)*'; \}", File.ReadAllText(script))
        ' Restores the brand saved on disk so later tests see the usual setting.
        BingoProperties("Brand") = New Properties().Item("Brand")
        Assert.Contains("gamescreen.htm?xid=" & s.ID, File.ReadAllText("screen.log"))
        ' The program fetched the page, its script and the state in that order, each with status
        ' 200.
        Assert.Contains("page 200" & vbLf & "script 200" & vbLf & "state 200", File.ReadAllText("screen.log"))
        Assert.True(RoundShown())
        f.Close()

        SendScreenClose()
        ' The close message must end the screen program within 10 s.
        Assert.True(HTMLProcess.WaitForExit(10000))
        Dim one As New frmOne
        ' CleanUpXID must remove every generated xid script from the art folder.
        one.CleanUpXID()
        Assert.Empty(Directory.GetFiles("C:\BrilaLin\bingo\art", "xid*.js"))
        bHtmlGameScreen = False
    End Sub

    <Fact>
    Public Sub ASearchFindsOnlyTheProgramChosen()
        Dim folder As String = Path.GetFullPath("programs")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "GameScreen.exe"), "")
        Dim f As New BrowserSelect
        f.Show()
        ' The search is limited to the test folder, which holds an empty GameScreen.exe.
        f.cbDrive.Items.Add(folder)
        f.cbDrive.SelectedItem = folder
        f.bSearch.PerformClick()
        Assert.Equal(Path.Combine(folder, "GameScreen.exe"), f.browserPath)
        ' Another browser choice finds nothing there, clears browserPath and keeps OK disabled.
        f.cbBrowser.SelectedItem = "opera"
        f.bSearch.PerformClick()
        Assert.Empty(f.lPaths.Items)
        Assert.Null(f.browserPath)
        Assert.False(f.OK_Button.Enabled)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Whether the latest state the screen program read carries the first round; a file it is
    ''' still writing doesn't decrypt.
    ''' </summary>
    Private Function RoundShown() As Boolean
        Try
            Dim s = Screens.Items.Single
            ' Any failure, such as no single screen or no state file yet, counts as not shown.
            Return XMLUtil.Decrypt(File.ReadAllText("screen-state.txt"), s.Key, s.IV).Contains("""Round"":""Round 1""")
        Catch
            Return False
        End Try
    End Function
End Class
