' Holds state shared by the whole program (settings, current game, user, audio and game forms, the
' game list) and small helpers that use it. Errors go through ErrorMsg, which tags them with the
' current game, stores them in the played history via RecordError, can upload them as a message,
' and shows a dialog when asked or configured. Audio checks play a file through the shared audio
' form and stop it at once. Browser launches hand their target to a background thread through a
' shared field.
Imports System.IO
Module Module1

    Public BingoProperties As Properties
    Public BingoGame As Game = Nothing
    Public bUseRealID3 As Boolean = True
    Public bPreview As Boolean = False
    Public bHtmlGameScreen As Boolean = False
    Public BingoUser As New User
    Public fAudio As New frmAudio
    Public fGame As frmGame = Nothing

    Public FileGames As GameList = Nothing
    Public Wins As New WinsType
    Public sShellTargetPath As String = ""

    ''' <summary>
    ''' Under one second gives "0:00", from 3600 up gives h:mm:ss, otherwise m:ss; e.g. 3725 gives
    ''' Int(1.03)=1, Int(125/60)=2 and 5, so "1:02:05", and 125 gives "2:05".
    ''' </summary>
    Public Function PlayTimeFormat(iSeconds As Long) As String
        If iSeconds < 1 Then
            PlayTimeFormat = "0:00"
        ElseIf iSeconds > 3599 Then
            PlayTimeFormat = $"{Int(iSeconds / 3600):0}" + ":" + $"{Int((iSeconds Mod 3600) / 60):00}" + ":" + $"{iSeconds Mod 60:00}"
        Else
            PlayTimeFormat = $"{Int(iSeconds / 60):0}" + ":" + $"{iSeconds Mod 60:00}"
        End If
    End Function


    ''' <summary>
    ''' Draws without replacement: each pick is removed from the pool, so results are distinct
    ''' values in Start..Start+Range-1, e.g. Start 1, Range 75.
    ''' </summary>
    Public Function GetPicks(ByRef rand As Random, ByVal Count As Integer, ByVal Start As Integer, ByVal Range As Integer) As List(Of Integer)
        Dim picks As New List(Of Integer)
        Dim remainder As New List(Of Integer)
        Dim i, loc As Integer
        For i = Start To Start + Range - 1
            remainder.Add(i)
        Next
        ' Asking for more than the pool holds warns and then returns the whole pool in random
        ' order; an empty pool gives an empty list.
        If Count > remainder.Count Then
            'danger
            MsgBox("Magazine for round has too few Tracks.")
            Count = remainder.Count
        End If
        For i = 1 To Count
            loc = rand.Next(remainder.Count)
            picks.Add(remainder(loc))
            remainder.RemoveAt(loc)
        Next
        Return picks
    End Function
    Public Sub ErrorMsg(ByVal message As String, Optional ByVal details As String = "", Optional ByVal SendMessage As Boolean = False, Optional AlwaysAlert As Boolean = False)
        ' The game ID goes before any caller details so every stored, sent or shown report names
        ' the game.
        If BingoGame IsNot Nothing Then details = "GameID=" & BingoGame.ID & ", " & vbCrLf & details

        RecordError(message, details)
        ' With And, LoggedIn is read even when SendMessage is False; the message goes out only
        ' when both hold.
        If SendMessage And BingoUser.LoggedIn Then
            Dim m As New Message With {.Method = MessageMethods.ErrorA.ToString, .ToAddress = "admin@brilalin.example", .Subject = (message & "  For " & BingoUser.Name), .Body = details}
            m.Upload()
        End If
        ' The setting is compared case-insensitively to "true", and it is read even when
        ' AlwaysAlert is set.
        If AlwaysAlert Or BingoProperties("AlertOnError").ToLower = "true" Then
            Dim f As New ErrorDialog
            f.lMessage.Text = message
            f.tbDetails.Text = details
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Precedence is cell, then column, then grid font.
    ''' </summary>
    Public Function GetCellFont(ByVal grid As TenTec.Windows.iGridLib.iGrid, ByVal rowIndex As Integer, ByVal colIndex As Integer) As Font
        ' Default to the control's font
        Dim font As Font = grid.Font

        ' Column's font overrides the default
        Dim iGCol As TenTec.Windows.iGridLib.iGCol = grid.Cols(colIndex)
        If (iGCol.CellStyle.Font IsNot Nothing) Then
            font = iGCol.CellStyle.Font
        End If

        ' Cell's font overrides the column's and default font
        If rowIndex >= 0 Then
            Dim iGCell As TenTec.Windows.iGridLib.iGCell = grid.Cells(rowIndex, colIndex)
            If (iGCell.Font IsNot Nothing) Then
                font = iGCell.Font
            End If
        End If

        Return font
    End Function
    Public Sub AppendText(ByVal input As String, ByRef sb As System.Text.StringBuilder)
        sb.AppendLine(input)
    End Sub
    Public Sub LaunchBrowser(ByVal sTargetPath As String)

        ' Set the link and execute.
        If sTargetPath = Nothing Then Exit Sub
        ' The thread entry takes no argument, so the target passes through this shared field and
        ' DoShell reads it from there.
        sShellTargetPath = sTargetPath
        Dim myThread As New Threading.Thread(AddressOf DoBackgroundShell)
        myThread.Start()

    End Sub
    Private Sub DoBackgroundShell()
        DoShell()
    End Sub
    Private Sub DoShell()
        Try
            ' Running this on its own thread keeps the caller from waiting on the shell; a failure
            ' only shows a message naming the target.
            Process.Start(sShellTargetPath)
        Catch ex As Exception
            MsgBox("Error opening " + sShellTargetPath, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Public Function AudioTest(ByVal _path As String, ByVal key As String) As Boolean
        fAudio._audio.Play(_path, False, 0, key)
        ' A zero stream means playback did not start; otherwise it is stopped at once so the test
        ' makes no lasting sound.
        If fAudio._audio.strm = 0 Then
            Return False
        Else
            fAudio._audio.StopHard()
            Return True
        End If
    End Function
    Public Function AudioTest(ByVal _path As String) As Boolean
        'return true if doesn't fail
        If Not fAudio._audio.Play(_path, False, 0, "") Then Return False
        If fAudio._audio.strm = 0 Then
            Return False
        Else
            fAudio._audio.StopHard()
            Return True
        End If
    End Function
    Public Function AudioTest() As Boolean
        ' An empty sound-check folder yields an empty path here.
        Return AudioTest(SoundCheckFile())
    End Function
    Public Function SoundCheckFile() As String
        Dim dir = Path.Combine(My.Application.Info.DirectoryPath, "soundcheck")
        Dim di As New DirectoryInfo(dir)
        ' Creating the folder first lets GetFiles run on a fresh install.
        If Not di.Exists Then di.Create()
        ' Only the first file's base name is used, and the test always plays it with an .mp3
        ' extension. With no file there is nothing to play, and the test fails.
        Dim files = di.GetFiles()
        If files.Length = 0 Then Return ""
        Dim FileName = IO.Path.GetFileNameWithoutExtension(files(0).FullName)
        Dim soundPath = Path.Combine(dir, FileName & ".mp3")
        Return soundPath
    End Function
    Public Sub Log(ByVal message As String)
        Console.WriteLine(message)
        'DONT Write to Remote

        Dim di As New DirectoryInfo("C:\BrilaLin\bingo\log")
        ' File logging only happens when the log folder already exists; every write failure is
        ' ignored so logging never raises.
        If di.Exists Then
            Dim sw As System.IO.StreamWriter
            Try
                sw = My.Computer.FileSystem.OpenTextFileWriter("c:\brilalin\bingo\log\BrilaLin.log", True)
                sw.WriteLine(DateTime.Now.ToString() & " " & message)
                sw.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Public Sub RecordError(ByVal mess As String, Optional ByVal notes As String = Nothing)
        Dim history As PlayedHistory
        Try
            ' If the history cannot load, a new one is started and the load failure is recorded
            ' first, then the caller's error.
            history = PlayedHistory.Load
        Catch ex As Exception
            history = New PlayedHistory
            history.AddError(ex.Message & " During history load - clearing", ex.StackTrace)
        End Try
        history.AddError(mess, notes)
    End Sub
End Module
