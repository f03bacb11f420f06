' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' the WebService operations. A request is a meta (User, Pass, Operation, Payload, ...) in code
' page 1252; the answer is a meta with Status "OK" and the Payload, or "ERROR" and a Message.
' "Download File" answers the file's raw bytes instead.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>A refusal whose message goes back to the program.</summary>
Public Class CloudError
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class Service
    Private ReadOnly Data As DataFolder
    Private ReadOnly State As Store
    Private ReadOnly Tracks As TrackFiles
    Private ReadOnly Rand As New Random

    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ' Game.Expired and the game lists parse DateExpired with the invariant culture.
    Private Const ExpiryFormat As String = "MM/dd/yyyy HH:mm:ss"
    ' The program sends DateScheduled month first.
    Private Const RequestDateFormat As String = "MM/dd/yyyy"
    ' Dates the program parses with the machine's culture are sent in a form every culture reads.
    Private Const DayFormat As String = "yyyy-MM-dd"
    Private Const StampFormat As String = "yyyy-MM-dd HH:mm:ss"

    Public Sub New(data As DataFolder, state As Store, tracks As TrackFiles)
        Me.Data = data
        Me.State = state
        Me.Tracks = tracks
    End Sub

    ''' <summary>Answers one POST to the WebService.</summary>
    Public Function Answer(body As Byte()) As HttpReply
        Dim meta As WebMeta
        Try
            meta = JsonText.Read(Of WebMeta)(Encode1252.GetString(body))
        Catch ex As Exception
            Return Reply(Failed(New WebMeta, "The request could not be read"))
        End Try
        Dim op As String = If(meta.Operation, "")
        Dim user = Data.SignIn(meta.User, meta.Pass)
        If op = "Download File" Then Return DownloadFile(user, meta.Payload)
        Dim result As WebMeta
        If user Is Nothing Then
            result = Failed(meta, "Invalid user name or password")
        Else
            Try
                result = Operate(user, meta, op)
            Catch ex As CloudError
                result = Failed(meta, ex.Message)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                result = Failed(meta, "Server error: " & ex.Message)
            End Try
        End If
        Console.WriteLine("{0} {1} {2}: {3} {4}", DateTime.Now.ToString("HH:mm:ss"), meta.User, op, result.Status, result.Message)
        Return Reply(result)
    End Function

    Private Function Operate(user As UserData, meta As WebMeta, op As String) As WebMeta
        Select Case op
            Case "Download User" : Return Ok(meta, JsonText.Write(UserAnswer(user)))
            Case "Download GameList" : Return Ok(meta, JsonText.Write(CatalogList(user, meta.Payload)))
            Case "Download DownloadedGameList" : Return Ok(meta, JsonText.Write(InstanceList(user, meta.Payload)))
            Case "Download Game" : Return Ok(meta, JsonText.Write(GameAnswer(user, meta)))
            Case "Download DownloadList" : Return Ok(meta, JsonText.Write(ArtList(user, meta.Payload)))
            Case "Upload Balance" : Return Ok(meta, "", PayBalance(user, meta.Payload))
            Case "Upload Message" : Return Ok(meta, "", FileMessage(user, meta.Payload))
        End Select
        Throw New CloudError("Unknown operation """ & op & """")
    End Function

    Private Shared Function Ok(request As WebMeta, payload As String, Optional message As String = "OK") As WebMeta
        Return New WebMeta With {.User = request.User, .Now = Stamp(), .Operation = request.Operation,
                                 .Status = "OK", .Message = message, .Payload = payload}
    End Function

    Private Shared Function Failed(request As WebMeta, message As String) As WebMeta
        Return New WebMeta With {.User = request.User, .Now = Stamp(), .Operation = request.Operation,
                                 .Status = "ERROR", .Message = message, .Payload = ""}
    End Function

    Private Shared Function Reply(meta As WebMeta) As HttpReply
        Return New HttpReply(200, "application/json; charset=utf-8", Encoding.ASCII.GetBytes(JsonText.AsciiOnly(JsonText.Write(meta))))
    End Function

    Private Shared Function Stamp() As String
        Return DateTime.Now.ToString(StampFormat, Inv)
    End Function

    Private Shared ReadOnly Property Encode1252 As Encoding
        Get
            Try
                Return Encoding.GetEncoding(1252)
            Catch ex As Exception
                Return Encoding.GetEncoding(28591)
            End Try
        End Get
    End Property

    ' --- Download User ---

    Private Function UserAnswer(user As UserData) As UserInfo
        Dim affiliate = Data.FindAffiliate(user.AffiliateID)
        Return New UserInfo With {.ID = user.ID, .Name = user.Name, .Login = user.Login, .Roles = If(user.Roles, ""),
                                  .AffiliateID = user.AffiliateID, .AffiliateName = If(affiliate Is Nothing, "", affiliate.Name)}
    End Function

    ' --- Download GameList / DownloadedGameList ---

    ''' <summary>Reads the played history sent along and files it, if it holds anything.</summary>
    Private Function TakeHistory(user As UserData, payload As String) As PlayedHistory
        If String.IsNullOrWhiteSpace(payload) Then Return New PlayedHistory
        Dim h As PlayedHistory
        Try
            h = JsonText.Read(Of PlayedHistory)(payload)
        Catch ex As Exception
            Throw New CloudError("The played history could not be read")
        End Try
        If (h.Games IsNot Nothing AndAlso h.Games.Count > 0) OrElse (h.ErrorList IsNot Nothing AndAlso h.ErrorList.Count > 0) Then
            State.AppendHistory(Stamp() & " " & user.Login & " " & payload.Replace(vbCr, " ").Replace(vbLf, " "))
        End If
        Return h
    End Function

    ''' <summary>The fields both lists share: venues, occasions, credits and the upload date.</summary>
    Private Function NewList(user As UserData) As GameList
        Dim list As New GameList
        Dim affiliate = Data.FindAffiliate(user.AffiliateID)
        If affiliate IsNot Nothing AndAlso affiliate.Venues IsNot Nothing Then list.Venues.AddRange(affiliate.Venues)
        list.Occasions.AddRange(Data.Catalog.Occasions)
        list.Credits = State.Credits(user.Login)
        list.HistoryUploadDate = Stamp()
        Return list
    End Function

    Private Function CatalogList(user As UserData, payload As String) As GameList
        Dim history = TakeHistory(user, payload)
        Dim list = NewList(user)
        Dim mine = State.Instances(user.Login)
        For Each cg In Data.Catalog.Games
            Dim g As New Game With {.GameID = cg.GameID, .Name = cg.Name, .Version = cg.Version, .DateExpired = cg.DateExpired}
            ' The last paid day this game was scheduled, at the venue asked about if one is given.
            Dim last As Date = Nothing
            For Each i In mine
                If i.Paid AndAlso i.Game.GameID = cg.GameID AndAlso (String.IsNullOrEmpty(history.Venue) OrElse i.Game.Venue = history.Venue) Then
                    Dim d = ParseDay(i.Game.DateScheduled)
                    If d > last Then last = d
                End If
            Next
            If last <> Nothing Then g.LastScheduled = last.ToString(DayFormat, Inv)
            list.Games.Add(g)
        Next
        Return list
    End Function

    Private Function InstanceList(user As UserData, payload As String) As GameList
        TakeHistory(user, payload)
        Dim list = NewList(user)
        For Each i In State.Instances(user.Login)
            If Not i.Paid Then Continue For
            Dim g = JsonText.Read(Of Game)(JsonText.Write(i.Game))
            g.Rounds = New List(Of Round)
            list.Games.Add(g)
        Next
        Return list
    End Function

    ' --- Download Game ---

    Private Function GameAnswer(user As UserData, meta As WebMeta) As Game
        Dim request As GameInstanceRequest
        Try
            request = JsonText.Read(Of GameInstanceRequest)(meta.Payload)
        Catch ex As Exception
            Throw New CloudError("The game request could not be read")
        End Try
        If Not String.IsNullOrEmpty(request.GameID) Then
            ' An instance made before, again (for card printing).
            Dim id As Integer
            Dim i = If(Integer.TryParse(request.GameID, id), State.FindInstance(user.Login, id), Nothing)
            If i Is Nothing OrElse Not i.Paid Then Throw New CloudError("Unknown game " & request.GameID)
            Return i.Game
        End If
        Return NewInstance(user, meta, request)
    End Function

    Private Function NewInstance(user As UserData, meta As WebMeta, request As GameInstanceRequest) As Game
        Dim gameID As Integer
        Dim cg = If(Integer.TryParse(request.ID, gameID), Data.FindGame(gameID), Nothing)
        If cg Is Nothing Then Throw New CloudError("Unknown game " & request.ID)
        Dim venue As String = If(request.Venue Is Nothing OrElse request.Venue.Name Is Nothing, "", request.Venue.Name)
        Dim affiliate = Data.FindAffiliate(user.AffiliateID)
        If affiliate IsNot Nothing AndAlso (affiliate.Venues Is Nothing OrElse affiliate.Venues.Find(Function(v) v.Name = venue) Is Nothing) Then
            Throw New CloudError("Unknown venue """ & venue & """")
        End If
        Dim occasion As String = If(request.Occasion, "")
        Dim day As Date = ParseDay(request.DateScheduled)
        If day = Nothing Then day = Date.Today

        ' The program charges after the download: 1 credit, or 0 for a demo and for an updated
        ' version of a game already paid for (same game, venue, occasion and day).
        Dim free As Boolean = cg.Name = "Demo"
        For Each i In State.Instances(user.Login)
            If i.Paid AndAlso i.Game.GameID = cg.GameID AndAlso i.Game.Venue = venue AndAlso i.Game.Occasion = occasion AndAlso ParseDay(i.Game.DateScheduled) = day Then free = True
        Next
        If Not free AndAlso State.Credits(user.Login) < 1 Then Throw New CloudError("No credits left")

        Dim g As New Game With {
            .GameID = cg.GameID, .Name = cg.Name, .Version = cg.Version, .MachineID = meta.MachineID,
            .Mode = request.Mode, .Venue = venue, .Occasion = occasion, .GameSeed = NextSeed(),
            .DateScheduled = day.ToString(DayFormat, Inv),
            .DateExpired = day.AddDays(Data.Catalog.DaysValid).AddHours(23).AddMinutes(59).AddSeconds(59).ToString(ExpiryFormat, Inv)}
        If cg.Info IsNot Nothing Then
            For Each info In cg.Info
                g.Info.Add(MakeInfo(info))
            Next
        End If
        For Each cr In cg.Rounds
            g.Rounds.Add(MakeRound(cr))
        Next
        Return State.AddInstance(user.Login, g, free).Game
    End Function

    Private Function NextSeed() As Integer
        SyncLock Rand
            Return Rand.Next()
        End SyncLock
    End Function

    Private Function MakeInfo(source As Information) As Information
        Dim info As New Information With {.Name = source.Name, .BinaryID = source.BinaryID, .TextContent = source.TextContent}
        If source.DisplayTime > 0 Then info.DisplayTime = source.DisplayTime
        Dim id As Integer
        Dim art = If(Integer.TryParse(source.BinaryID, id), Data.FindArt(id), Nothing)
        If art IsNot Nothing Then
            info.Path = art.Name
            info.ModifiedDate = art.ModifiedDate
            info.Size = CInt(New FileInfo(Data.ArtPath(art)).Length)
        End If
        Return info
    End Function

    Private Function MakeRound(source As CatalogRound) As Round
        Dim r As New Round With {.Name = source.Name}
        If Not String.IsNullOrEmpty(source.WinType) Then r.WinType = source.WinType
        If source.ClipLength > 0 Then r.ClipLength = source.ClipLength
        If source.Pot IsNot Nothing Then r.Pot = source.Pot
        r.Columns = source.Columns.Count
        For c As Integer = 0 To source.Columns.Count - 1
            For Each id In source.Columns(c)
                Dim t = Data.FindTrack(id)
                If t Is Nothing Then Throw New CloudError("Track " & id & " is missing from the catalog")
                r.Magazine.Add(MakeTrack(t, c, r.Magazine.Count))
            Next
        Next
        Return r
    End Function

    Private Function MakeTrack(t As TrackData, column As Integer, order As Integer) As Track
        Dim added As Date = Date.SpecifyKind(Date.ParseExact(Data.Tracks.Added, DayFormat, Inv), DateTimeKind.Utc)
        Return New Track With {
            .ID = t.ID, .Version = t.Version, .Title = t.Title, .Artist = t.Artist,
            .FullTitle = t.Title, .FullArtist = t.Artist, .YearRecorded = t.Year,
            .PlayLength = Data.AudioSeconds(t.Audio), .ClipPosition = t.Clip,
            .CardColumn = column, .zOrder = order, .Key = Tracks.GameKey(t),
            .bytes = New FileInfo(Data.AudioPath(t.Audio)).Length,
            .dtCreated = added, .dtEdited = added}
    End Function

    ''' <summary>The day of a DateScheduled, month first or year first; Nothing if neither.</summary>
    Private Shared Function ParseDay(text As String) As Date
        Dim d As Date
        If text Is Nothing Then Return Nothing
        If Date.TryParseExact(text, {RequestDateFormat, DayFormat}, Inv, DateTimeStyles.None, d) Then Return d
        If Date.TryParse(text, Inv, DateTimeStyles.None, d) Then Return d.Date
        Return Nothing
    End Function

    ' --- Upload Balance ---

    Private Function PayBalance(user As UserData, payload As String) As String
        Dim b As Balance
        Try
            b = JsonText.Read(Of Balance)(payload)
        Catch ex As Exception
            Throw New CloudError("The balance could not be read")
        End Try
        Dim i = State.FindInstance(user.Login, b.GameID)
        If i Is Nothing Then Throw New CloudError("Unknown game " & b.GameID)
        If b.Credits > 0 Then Throw New CloudError("Credits are bought, not uploaded")
        If b.Credits = 0 AndAlso Not i.Free AndAlso Not i.Paid Then Throw New CloudError("This game costs a credit")
        Dim left As Integer
        If Not State.Pay(user.Login, b.GameID, -b.Credits, left) Then Throw New CloudError("No credits left")
        Return "Credits left: " & left
    End Function

    ' --- Upload Message ---

    Private Function FileMessage(user As UserData, payload As String) As String
        Dim m As OutMessage
        Try
            m = JsonText.Read(Of OutMessage)(payload)
        Catch ex As Exception
            Throw New CloudError("The message could not be read")
        End Try
        State.AppendOutbox(Stamp() & " " & user.Login & " " & JsonText.Write(m))
        Return "Message queued"
    End Function

    ' --- Download DownloadList / File ---

    Private Function ArtList(user As UserData, payload As String) As DownloadList
        Dim gameID As Integer = 0
        If Not String.IsNullOrWhiteSpace(payload) Then
            Dim id As Integer
            Dim i = If(Integer.TryParse(payload, id), State.FindInstance(user.Login, id), Nothing)
            If i Is Nothing Then Throw New CloudError("Unknown game " & payload)
            gameID = i.Game.GameID
        End If
        Dim list As New DownloadList
        For Each a In Data.Art.Files
            Dim fi As New FileInfo(Data.ArtPath(a))
            If a.GameID <> gameID OrElse Not fi.Exists Then Continue For
            list.Files.Add(New CloudFile With {.ID = a.ID, .Name = a.Name, .ModifiedDate = a.ModifiedDate, .Size = CInt(fi.Length), .UseName = a.UseName})
        Next
        Return list
    End Function

    ''' <summary>The art file's raw bytes; 403 when not signed in, 404 for an unknown ID.</summary>
    Private Function DownloadFile(user As UserData, payload As String) As HttpReply
        Dim id As Integer
        Dim art = If(Integer.TryParse(payload, id), Data.FindArt(id), Nothing)
        Dim status As Integer = If(user Is Nothing, 403, If(art Is Nothing OrElse Not File.Exists(Data.ArtPath(art)), 404, 200))
        Console.WriteLine("{0} {1} Download File {2}: {3}", DateTime.Now.ToString("HH:mm:ss"), If(user Is Nothing, "?", user.Login), payload, status)
        If status <> 200 Then Return HttpReply.Text(status, If(status = 403, "Invalid user name or password", "Unknown file"))
        Return New HttpReply(200, ContentType(art.Name), File.ReadAllBytes(Data.ArtPath(art)))
    End Function

    Private Shared Function ContentType(name As String) As String
        Select Case Path.GetExtension(name).ToLowerInvariant()
            Case ".png" : Return "image/png"
            Case ".htm", ".html" : Return "text/html; charset=utf-8"
            Case ".js" : Return "application/javascript"
        End Select
        Return "application/octet-stream"
    End Function
End Class
