' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' the JSON shapes on the wire. Member names are the program's DataMember names. The program's
' reader skips field initializers, so every object sent is built with New and sent whole.
Imports System.Collections.Generic
Imports System.Runtime.Serialization

<DataContract()>
Public Class WebMeta
    <DataMember()> Public User As String
    <DataMember()> Public Pass As String
    <DataMember()> Public Now As String
    <DataMember()> Public Version As String
    <DataMember()> Public MachineID As String
    <DataMember()> Public Operation As String
    <DataMember()> Public Status As String
    <DataMember()> Public Message As String
    <DataMember()> Public Payload As String
End Class

<DataContract()>
Public Class UserInfo
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public Login As String
    <DataMember()> Public Roles As String
    <DataMember()> Public AffiliateID As Integer
    <DataMember()> Public AffiliateName As String
End Class

<DataContract()>
Public Class Venue
    <DataMember()> Public ID As Integer = -1
    <DataMember()> Public Name As String = ""
    <DataMember()> Public Address As String = ""
    <DataMember()> Public City As String = ""
    <DataMember()> Public State As String = ""
    <DataMember()> Public Zip As String = ""
    <DataMember()> Public Phone As String = ""
End Class

<DataContract()>
Public Class Occasion
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
End Class

<DataContract()>
Public Class Information
    <DataMember()> Public Name As String
    <DataMember()> Public BinaryID As String
    <DataMember()> Public Path As String
    <DataMember()> Public TextContent As String
    <DataMember()> Public RuntimeEdit As String = "false"
    <DataMember()> Public ModifiedDate As String
    <DataMember()> Public Size As Integer
    <DataMember()> Public DisplayTime As Integer = 20
End Class

<DataContract()>
Public Class Track
    <DataMember()> Public Title As String = ""
    <DataMember()> Public Artist As String = ""
    <DataMember()> Public YearRecorded As Integer
    <DataMember()> Public PlayLength As Integer
    <DataMember()> Public ClipPosition As Integer
    <DataMember()> Public Keywords As New List(Of String)
    <DataMember()> Public ID As Integer
    <DataMember()> Public Delta As Double
    <DataMember()> Public FullTitle As String = ""
    <DataMember()> Public FullArtist As String = ""
    <DataMember()> Public MatchTitle As String = ""
    <DataMember()> Public MatchArtist As String = ""
    <DataMember()> Public FilePath As String = ""
    <DataMember()> Public FileName As String = ""
    <DataMember()> Public CardColumn As Integer
    <DataMember()> Public Key As String = ""
    <DataMember()> Public Version As Integer
    ' The program's MatchType; 0 is None.
    <DataMember()> Public Match As Integer
    <DataMember()> Public zOrder As Integer
    <DataMember()> Public Played As Boolean
    <DataMember()> Public dtCreated As DateTime = New DateTime(2000, 1, 1, 0, 0, 0, DateTimeKind.Utc)
    <DataMember()> Public dtEdited As DateTime = New DateTime(2000, 1, 1, 0, 0, 0, DateTimeKind.Utc)
    <DataMember()> Public bytes As Long
End Class

<DataContract()>
Public Class Round
    <DataMember()> Public Name As String = ""
    <DataMember()> Public Magazine As New List(Of Track)
    <DataMember()> Public Rows As Integer = 3
    <DataMember()> Public Columns As Integer = 5
    <DataMember()> Public WinType As String = "OneLine"
    <DataMember()> Public ClipLength As Integer = 30
    <DataMember()> Public OriginalClipLength As Integer = 0
    <DataMember()> Public InterRoundTime As Integer = 300
    <DataMember()> Public Fade As Boolean = True
    <DataMember()> Public PlayStartLock As Boolean = False
    <DataMember()> Public ClipPlayStart As String = "Hook"
    <DataMember()> Public Progressive As Boolean = True
    <DataMember()> Public Target As Integer = 0
    <DataMember()> Public Pot As String = "$20"
End Class

''' <summary>
''' A game: a catalog entry in game lists, or an instance made for one machine. The program's
''' DateStarted is left out, so it reads as not started.
''' </summary>
<DataContract()>
Public Class Game
    <DataMember()> Public Name As String
    <DataMember()> Public DateScheduled As String
    <DataMember()> Public DateExpired As String
    <DataMember()> Public ID As Integer
    <DataMember()> Public GameID As Integer
    <DataMember()> Public Version As Integer
    <DataMember()> Public MissingTracks As Integer
    <DataMember()> Public MachineID As String
    <DataMember()> Public Mode As String
    <DataMember()> Public Rounds As New List(Of Round)
    <DataMember()> Public Info As New List(Of Information)
    <DataMember()> Public GameSeed As Integer
    <DataMember()> Public Venue As String
    <DataMember()> Public Occasion As String
    <DataMember()> Public FirstCardID As Integer = 101
    <DataMember()> Public LastCardID As Integer = 101
    <DataMember()> Public PaperCardCount As Integer = 0
    <DataMember()> Public CurrentRoundIndex As Integer = 0
    <DataMember()> Public CurrentSongIndex As Integer = -1
    <DataMember()> Public CueIndex As New List(Of Integer)
    <DataMember()> Public DateSaved As String = ""
    <DataMember()> Public LastScheduled As String = ""
End Class

<DataContract()>
Public Class GameInstanceRequest
    <DataMember()> Public ID As String
    <DataMember()> Public Venue As Venue
    <DataMember()> Public Occasion As String
    <DataMember()> Public DateScheduled As String
    <DataMember()> Public GameID As String
    <DataMember()> Public Mode As String
End Class

''' <summary>Answer to GameList and DownloadedGameList.</summary>
<DataContract()>
Public Class GameList
    <DataMember()> Public Games As New List(Of Game)
    <DataMember()> Public Venues As New List(Of Venue)
    <DataMember()> Public Occasions As New List(Of Occasion)
    <DataMember()> Public Credits As Integer
    <DataMember()> Public HistoryUploadDate As String
End Class

<DataContract()>
Public Class Balance
    <DataMember()> Public Credits As Integer
    <DataMember()> Public Amount As Integer
    <DataMember()> Public GameID As Integer
End Class

<DataContract()>
Public Class DownloadList
    <DataMember()> Public Files As New List(Of CloudFile)
End Class

<DataContract()>
Public Class CloudFile
    <DataMember()> Public ID As Integer
    <DataMember()> Public Name As String
    <DataMember()> Public ModifiedDate As String
    <DataMember()> Public Size As Integer
    <DataMember()> Public UseName As String
End Class

''' <summary>The played history the program sends with its game list requests.</summary>
<DataContract()>
Public Class PlayedHistory
    <DataMember()> Public LastUploadedDate As String
    <DataMember()> Public Games As List(Of GameHistory)
    <DataMember()> Public Venue As String
    <DataMember()> Public ErrorList As List(Of ErrorInstance)
End Class

<DataContract()>
Public Class GameHistory
    <DataMember()> Public ID As Integer
    <DataMember()> Public DateStart As String
    <DataMember()> Public DateEnd As String
    <DataMember()> Public DatePreview As String
    <DataMember()> Public FirstCardID As Integer
    <DataMember()> Public LastCardID As Integer
    <DataMember()> Public PaperCardCount As Integer
End Class

<DataContract()>
Public Class ErrorInstance
    <DataMember()> Public Message As String
    <DataMember()> Public When1 As String
    <DataMember()> Public Notes As String
End Class

''' <summary>An email, SMS or error report; the stand-in only files it in its outbox.</summary>
<DataContract()>
Public Class OutMessage
    <DataMember()> Public Method As String
    <DataMember()> Public ToAddress As String
    <DataMember()> Public Subject As String
    <DataMember()> Public Body As String
End Class
