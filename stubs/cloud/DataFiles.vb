' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' the data it serves, read once at start from the data folder: users.json, catalog.json,
' tracks.json, art/files.json and the MP3s under audio/.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.Serialization

<DataContract()>
Public Class UserFile
    <DataMember()> Public Affiliates As List(Of Affiliate)
    <DataMember()> Public Users As List(Of UserData)
End Class

<DataContract()>
Public Class Affiliate
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public Venues As List(Of Venue)
End Class

<DataContract()>
Public Class UserData
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public Login As String
    <DataMember()> Public Password As String
    <DataMember()> Public Roles As String
    <DataMember()> Public AffiliateID As Integer
End Class

<DataContract()>
Public Class CatalogFile
    ''' <summary>Days after the scheduled date that an instance stays valid.</summary>
    <DataMember()> Public DaysValid As Integer
    <DataMember()> Public Occasions As List(Of Occasion)
    <DataMember()> Public Games As List(Of CatalogGame)
End Class

<DataContract()>
Public Class CatalogGame
    <DataMember()> Public GameID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public Version As Integer
    <DataMember()> Public DateExpired As String
    ''' <summary>Only Name, BinaryID, TextContent and DisplayTime; the rest comes from the art file.</summary>
    <DataMember()> Public Info As List(Of Information)
    <DataMember()> Public Rounds As List(Of CatalogRound)
End Class

<DataContract()>
Public Class CatalogRound
    <DataMember()> Public Name As String
    <DataMember()> Public WinType As String
    <DataMember()> Public ClipLength As Integer
    <DataMember()> Public Pot As String
    ''' <summary>Track IDs of card columns 0 to 4.</summary>
    <DataMember()> Public Columns As List(Of List(Of Integer))
End Class

<DataContract()>
Public Class TrackFile
    ''' <summary>Mixed into each track's key and IV, so they stay the same for the same track.</summary>
    <DataMember()> Public KeySalt As String
    ''' <summary>yyyy-MM-dd, the tracks' created and edited date.</summary>
    <DataMember()> Public Added As String
    <DataMember()> Public Audio As List(Of AudioData)
    <DataMember()> Public Tracks As List(Of TrackData)
End Class

<DataContract()>
Public Class AudioData
    <DataMember()> Public File As String
    <DataMember()> Public Seconds As Integer
End Class

<DataContract()>
Public Class TrackData
    <DataMember()> Public ID As Integer
    <DataMember()> Public Version As Integer
    <DataMember()> Public Title As String
    <DataMember()> Public Artist As String
    <DataMember()> Public Year As Integer
    ''' <summary>Seconds into the audio where the clip starts.</summary>
    <DataMember()> Public Clip As Integer
    ''' <summary>File name under audio/.</summary>
    <DataMember()> Public Audio As String
End Class

<DataContract()>
Public Class ArtFile
    <DataMember()> Public Files As List(Of ArtData)
End Class

<DataContract()>
Public Class ArtData
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public UseName As String
    ''' <summary>0 for files every installation gets; else the catalog game the file belongs to.</summary>
    <DataMember()> Public GameID As Integer
    <DataMember()> Public ModifiedDate As String
End Class

Public Class DataFolder
    Public ReadOnly Folder As String
    Public ReadOnly Users As UserFile
    Public ReadOnly Catalog As CatalogFile
    Public ReadOnly Tracks As TrackFile
    Public ReadOnly Art As ArtFile

    Public Sub New(folder As String)
        Me.Folder = folder
        Users = JsonText.ReadFile(Of UserFile)(Path.Combine(folder, "users.json"))
        Catalog = JsonText.ReadFile(Of CatalogFile)(Path.Combine(folder, "catalog.json"))
        Tracks = JsonText.ReadFile(Of TrackFile)(Path.Combine(folder, "tracks.json"))
        Art = JsonText.ReadFile(Of ArtFile)(Path.Combine(folder, "art", "files.json"))
    End Sub

    ''' <summary>The user whose login (any case) and password match, or Nothing.</summary>
    Public Function SignIn(login As String, password As String) As UserData
        If login Is Nothing OrElse password Is Nothing Then Return Nothing
        For Each u In Users.Users
            If String.Equals(u.Login, login.Trim(), StringComparison.OrdinalIgnoreCase) AndAlso u.Password = password Then Return u
        Next
        Return Nothing
    End Function

    Public Function FindUser(login As String) As UserData
        For Each u In Users.Users
            If String.Equals(u.Login, login, StringComparison.OrdinalIgnoreCase) Then Return u
        Next
        Return Nothing
    End Function

    Public Function FindAffiliate(id As Integer) As Affiliate
        For Each a In Users.Affiliates
            If a.ID = id Then Return a
        Next
        Return Nothing
    End Function

    Public Function FindGame(gameID As Integer) As CatalogGame
        For Each g In Catalog.Games
            If g.GameID = gameID Then Return g
        Next
        Return Nothing
    End Function

    Public Function FindTrack(id As Integer, version As Integer) As TrackData
        For Each t In Tracks.Tracks
            If t.ID = id AndAlso t.Version = version Then Return t
        Next
        Return Nothing
    End Function

    Public Function FindTrack(id As Integer) As TrackData
        For Each t In Tracks.Tracks
            If t.ID = id Then Return t
        Next
        Return Nothing
    End Function

    Public Function AudioSeconds(file As String) As Integer
        For Each a In Tracks.Audio
            If a.File = file Then Return a.Seconds
        Next
        Return 0
    End Function

    Public Function AudioPath(file As String) As String
        Return Path.Combine(Folder, "audio", file)
    End Function

    Public Function FindArt(id As Integer) As ArtData
        For Each a In Art.Files
            If a.ID = id Then Return a
        Next
        Return Nothing
    End Function

    Public Function ArtPath(a As ArtData) As String
        Return Path.Combine(Folder, "art", a.Name)
    End Function
End Class
