Imports System.IO

<System.Runtime.Serialization.DataContract()>
Public Class Game
    Inherits SelvaLia.Json(Of Game)

    <System.Runtime.Serialization.DataMember()>
    Public Name As String

    <System.Runtime.Serialization.DataMember()>
    Public DateScheduled As String
    <System.Runtime.Serialization.DataMember()>
    Public DateExpired As String

    <System.Runtime.Serialization.DataMember()>
    Public ID As Integer
    <System.Runtime.Serialization.DataMember()>
    Public GameID As Integer

    <System.Runtime.Serialization.DataMember()>
    Public Version As Integer

    <System.Runtime.Serialization.DataMember()>
    Public MissingTracks As Integer

    <System.Runtime.Serialization.DataMember()>
    Public MachineID As String

    <System.Runtime.Serialization.DataMember()>
    Public Mode As String


    <System.Runtime.Serialization.DataMember()>
    Public Rounds As New List(Of Round)

    <System.Runtime.Serialization.DataMember()>
    Public Info As New List(Of Information)


    <System.Runtime.Serialization.DataMember()>
    Public GameSeed As Integer


    <System.Runtime.Serialization.DataMember()>
    Public Venue As String

    <System.Runtime.Serialization.DataMember()>
    Public Occasion As String


    <System.Runtime.Serialization.DataMember()>
    Public FirstCardID As Integer = 101


    <System.Runtime.Serialization.DataMember()>
    Public LastCardID As Integer = 101

    <System.Runtime.Serialization.DataMember()>
    Public PaperCardCount As Integer = 0


    ''' <summary>
    ''' KEY DATA POINTERS!  Always Use Current Round Index -1
    ''' </summary>
    ''' <remarks></remarks>
    <System.Runtime.Serialization.DataMember()>
    Public CurrentRoundIndex As Integer = 0
    <System.Runtime.Serialization.DataMember()>
    Public CurrentSongIndex As Integer = -1
    <System.Runtime.Serialization.DataMember()>
    Public CueIndex As New List(Of Integer)


    <System.Runtime.Serialization.DataMember()>
    Public DateStarted As Date = Nothing

    <System.Runtime.Serialization.DataMember()>
    Public DateSaved As String

    <System.Runtime.Serialization.DataMember()>
    Public LastScheduled As String

    Public Function LastScheduledDate() As Date
        If LastScheduled = "" Then
            Return DateTime.Parse("01/01/2000")
        Else
            Return DateTime.Parse(LastScheduled)
        End If
    End Function

    Public Sub New()
        SetSeed()
    End Sub

    Public Sub SetSeed()
        Dim Rnd As New Random
        GameSeed = Rnd.Next
    End Sub
    Public Function Valid(ByVal sID As String) As Boolean

        Dim iID As Integer
        Dim OK As Boolean

        OK = Integer.TryParse(sID, iID)

        If OK = False Then
            Return OK
        End If

        Return True

    End Function
    Public Function SoftCardUrl() As String
        Return BingoProperties.Item("AppCardURL") & "?GameID=" & ID & "&CardID=Auto"
    End Function

    Public ReadOnly Property CurrentRound As Round
        Get
            If CurrentRoundIndex = 0 Then
                Return Rounds.Item(0)
            ElseIf CurrentRoundIndex > Rounds.Count Then
                Return Rounds.Item(Rounds.Count - 1)
            Else
                Return Rounds.Item(CurrentRoundIndex - 1)
            End If
        End Get
    End Property

    Public ReadOnly Property CurrentSong As Track
        Get
            Return Rounds.Item(CurrentRoundIndex - 1).Magazine(CueIndex.Item(CurrentSongIndex))
        End Get
    End Property

    Public Function Started() As Boolean
        Return CurrentRoundIndex > 0
    End Function


    Public Function Finished() As Boolean
        Return CurrentRoundIndex > Rounds.Count
    End Function
    Public Sub Finish()
        CurrentRoundIndex = 1 + Rounds.Count
    End Sub

    Public Function LastRound() As Boolean
        Return CurrentRoundIndex >= Rounds.Count
    End Function


    Public Function Expired() As Boolean
        Return DateDiff(DateInterval.Day, Date.Parse(DateExpired, System.Globalization.CultureInfo.InvariantCulture), DateTime.Now) > 60 Or (Started() And DateDiff(DateInterval.Day, DateStarted, DateTime.Now) > 1)
    End Function


    Public Function CardSeed(ID As Integer) As Integer
        Return GameSeed + ID
    End Function

    Public Function GetCard(ByVal ID As String) As Card

        If BingoGame.Valid(ID) Then
            Dim CardID As Integer = Integer.Parse(ID)
            Dim CardSeed As Integer = BingoGame.CardSeed(CardID)
            Return New Card(BingoGame, CardID, CardSeed)
        Else
            Return Nothing
        End If


    End Function


    Public Function FileName() As String
        Return BingoProperties.BasePath & "games/" & ID & ".game"
    End Function
    Public Sub Save()
        If bPreview Then
            Return
        End If
        DateSaved = DateTime.Now
        WriteFile(FileName())
    End Sub
    Public Shared Function Load(Optional path As String = "") As Game
        If path = "" Then
            path = BingoProperties.BasePath & BingoProperties.Item("GamePath")
        End If
        Dim G As New Game
        Return G.ReadFile(path)
    End Function

    Public Function VerifyMusic(Optional silent As Boolean = False, Optional testAudio As Boolean = True) As Boolean
        Dim rtn As Boolean = False
        Dim errormessage As New System.Text.StringBuilder
        Try
            Dim wait As New frmProgress
            wait.lblStatus.Text = "Please wait while we verify music  ..."
            wait.Show()


            Dim cntPass As Integer = 0
            Dim cntFail As Integer = 0
            Dim cntCorrupted As Integer = 0

            For Each _round As Round In Rounds
                For Each _track In _round.Magazine

                    System.Windows.Forms.Application.DoEvents()

                    cntPass = cntPass + 1
                    ' File Exists?
                    Dim fname As String = _track.FilePath
                    If Mode = "PromoOnly" Then
                        fname = _track.EncryptedFile

                    End If

                    If fname = "" Then
                        cntFail = cntFail + 1
                        errormessage.AppendLine("Error: Missing Music")
                        errormessage.AppendLine(_track.FullTitle)
                        errormessage.AppendLine(_track.FullArtist)
                        errormessage.AppendLine(_track.YearRecorded)
                        errormessage.AppendLine()

                    ElseIf Not File.Exists(fname) Then
                        cntFail = cntFail + 1
                        errormessage.AppendLine("Error: File Not Found")
                        errormessage.AppendLine(fname)
                        errormessage.AppendLine(_track.FullTitle)
                        errormessage.AppendLine(_track.FullArtist)
                        errormessage.AppendLine(_track.YearRecorded)
                        errormessage.AppendLine()
                    Else
                        File.SetLastAccessTime(fname, Now)
                        If testAudio Then
                            If Not AudioTest(fname, _track.Key) Then
                                cntCorrupted = cntCorrupted + 1
                                errormessage.AppendLine("Error: Failed Audio Test - Deleting File")
                                errormessage.AppendLine(fname)
                                Dim fi As FileInfo = New FileInfo(fname)
                                fi.Delete()
                                cntFail = cntFail + 1
                                errormessage.AppendLine(_track.FullTitle)
                                errormessage.AppendLine(_track.FullArtist)
                                errormessage.AppendLine(_track.YearRecorded)
                                errormessage.AppendLine()
                            End If
                        End If
                    End If
                Next
            Next
            wait.Close()

            ' Wrap it up
            If cntFail = 0 And cntCorrupted = 0 Then
                If silent Then
                    Return True
                Else
                    rtn = True
                    AppendText(cntPass & " files, all found.", errormessage)
                End If
            Else
                rtn = False

                AppendText(cntPass & " files, " & cntFail & " missing.", errormessage)
                ErrorMsg("Missing Tracks on Game Play", errormessage.ToString, False, False)
                If silent And cntFail < 3 Then
                    Return True
                End If
            End If

            ' Show the customer a message if need be!
            Dim frm As New frmVerify
            If cntFail > 0 Then
                frm.RichText.Text = "Oh, no!  It looks like there is some missing track information. Click on the Download Missing Tracks Button to update." & errormessage.ToString
                frm.btDownload.Visible = True
            Else
                frm.RichText.Text = errormessage.ToString
            End If
            frm.ShowDialog()
            frm.Dispose()
        Catch
        End Try

        Return rtn

    End Function

    Public Sub CleanAudioFiles(ageMonths As Integer)
        Dim d As Date = Now.AddMonths(-ageMonths)
        Dim di As DirectoryInfo = New DirectoryInfo("C:\BrilaLin\bingo\music\")
        Dim fi As FileInfo
        For Each fi In di.GetFiles()
            If fi.LastAccessTime < d Then
                fi.Delete()
                Console.WriteLine("delete " & fi.FullName)
            Else
                Console.WriteLine("keep " & fi.FullName)
            End If
        Next

    End Sub

End Class

<System.Runtime.Serialization.DataContract()>
Public Class GameInstanceRequest
    Inherits SelvaLia.Json(Of SelvaLia.Game)

    <System.Runtime.Serialization.DataMember()>
    Public ID As String

    <System.Runtime.Serialization.DataMember()>
    Public Venue As Venue

    <System.Runtime.Serialization.DataMember()>
    Public Occasion As String

    <System.Runtime.Serialization.DataMember()>
    Public DateScheduled As String

    <System.Runtime.Serialization.DataMember()>
    Public GameID As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public Mode As String

End Class

<System.Runtime.Serialization.DataContract()>
Public Class GameList
    Inherits SelvaLia.Json(Of GameList)

    <System.Runtime.Serialization.DataMember()>
    Public Games As List(Of Game)


    <System.Runtime.Serialization.DataMember()>
    Public Venues As List(Of Venue)

    <System.Runtime.Serialization.DataMember()>
    Public Occasions As List(Of Occasion)

    <System.Runtime.Serialization.DataMember()>
    Public Credits As Integer

    <System.Runtime.Serialization.DataMember()>
    Public HistoryUploadDate As String

    Public Sub New()
        Games = New List(Of Game)
    End Sub

    Public Function Contains(ID As Integer) As Boolean

        For Each g As Game In Games
            If g.GameID = ID Then
                Return True
            End If
        Next
        Return False

    End Function


    Public Function Contains(ID As Integer,
                                Venue As String,
                                Occasion As String,
                                DateScheduled As String) As Boolean

        For Each g As Game In Games
            If g.GameID = ID And
                g.Venue = Venue And
                g.Occasion = Occasion And
                Date.Parse(g.DateScheduled) = Date.Parse(DateScheduled) Then

                Return True

            End If
        Next
        Return False

    End Function

End Class

<System.Runtime.Serialization.DataContract()>
Public Class DownloadedGameList
    Inherits GameList

    Public Sub New()
        MyBase.New()
    End Sub


End Class
