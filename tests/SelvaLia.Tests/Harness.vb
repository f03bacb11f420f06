<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's state as frmOne_Load does (settings loaded under the working folder),
''' makes games, and answers the dialogs a test opens.
''' </summary>
Public Module Harness
    Private Closer As Timer

    Public Sub Start()
        If BingoProperties IsNot Nothing Then Return
        ' The runner moves to the tests' folder; tests/run.sh names the working folder.
        If Environment.GetEnvironmentVariable("SELVALIA_TEST_WORK") IsNot Nothing Then Directory.SetCurrentDirectory(Environment.GetEnvironmentVariable("SELVALIA_TEST_WORK"))
        For Each folder In {"data1", "games", "xml", "art", "index", "log", "music"}
            IO.Directory.CreateDirectory("C:\BrilaLin\bingo\" & folder)
        Next
        BingoProperties = New Properties().Load()
        ' As after the first start, which keeps the machine ID it started on.
        BingoProperties.Items("OldMachineID") = BingoProperties.MachineID
        BingoProperties.Save()
    End Sub

    ''' <summary>
    ''' While the action runs, each modal form found is answered: closed with Cancel, or by the
    ''' answer given.
    ''' </summary>
    Public Sub AnswerDialogs(action As Action, Optional answer As Action(Of Form) = Nothing)
        Closer = New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If Not f.Modal Then Continue For
                                        If answer Is Nothing Then
                                            f.DialogResult = DialogResult.Cancel
                                            f.Close()
                                        Else
                                            answer(f)
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Try
            action()
        Finally
            Closer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A game of this machine with two rounds of 15 tracks, 3 for each card column; the tracks'
    ''' .mp3e files are made from the sound check MP3, with keys as the cloud gives them.
    ''' </summary>
    Public Function MakeGame(Optional id As Integer = 9001) As Game
        Dim g As New Game With {.ID = id, .GameID = 1, .Name = "Test Game", .Venue = "The Pub", .Occasion = "Quiz Night",
            .DateScheduled = "12/20/2026", .DateExpired = Date.Now.AddDays(30).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture),
            .MachineID = BingoProperties.MachineID, .Mode = "PromoOnly"}
        Dim mp3 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "soundcheck", "soundcheck.mp3")
        For r As Integer = 1 To 2
            Dim rnd As New Round With {.Name = "Round " & r}
            For i As Integer = 0 To 14
                Dim t As New Track With {.ID = id * 100 + r * 20 + i, .Title = "Song " & r & "." & i, .Artist = "Artist " & i, .CardColumn = i Mod 5, .ClipPosition = 1, .PlayLength = 2}
                If Not File.Exists(t.EncryptedFile) Then
                    File.WriteAllText(t.EncryptedFile & ".key", XMLUtil.Encrypt(XMLUtil.SaveNew(mp3, t.EncryptedFile), "", Nothing))
                End If
                t.Key = File.ReadAllText(t.EncryptedFile & ".key")
                rnd.Magazine.Add(t)
            Next
            g.Rounds.Add(rnd)
        Next
        BingoGame = g
        Return g
    End Function
End Module
