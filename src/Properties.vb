' Holds the application's string settings in a serializable dictionary that is seeded with
' defaults on construction and saved to data1\BingoSettings.json under BasePath through the
' inherited WriteFile and ReadFile. Reads go through the default Item property, which back-fills a
' missing key from a freshly built default instance and saves at once. MachineID and OldMachineID
' hold values from DriveSerial.GetVolumeSerial for C:\, and CheckSecondaryMachineID and
' CompareMachineID compare against them.
Imports System.Runtime.Serialization

<DataContract()>
Friend Class Properties
    Inherits Json(Of Properties)
    Public Sub New()
        InitializeProperties()
    End Sub

    ''' <summary>
    ''' This is the only DataMember in this class, so every setting, including keys added later such
    ''' as OldMachineID, is stored here.
    ''' </summary>
    <DataMember> Public Items As Dictionary(Of String, String) = New Dictionary(Of String, String)

    Private Sub InitializeProperties()
        ' Add throws on a repeated key, so this runs only on the new, empty dictionary from the
        ' constructor.
        Items.Add("BasePath", "C:\BrilaLin\bingo\")
        Items.Add("Brand", "SelvaLia")
        Items.Add("CatalogPath", "data1\")
        Items.Add("CatalogPathSuffix", "Catalog.json")
        Items.Add("MusicPath", "data1\music.json")
        Items.Add("GamePath", "data1\game.json")
        Items.Add("WebService", "https://games.example/bingo/WebService")
        Items.Add("AppCardURL", "https://games.example/bingo/Card/card.jsp")
        Items.Add("BuyGamesURL", "https://games.example/bingo/BuyGames.jsp")
        Items.Add("User", "")
        Items.Add("WebServerPort", "8085")
        Items.Add("WebBrowser", "C:\Program Files (x86)\DJ Bingo\GameScreen.exe")
        Items.Add("WebServerRoot", "C:\BrilaLin\bingo\art\")
        Items.Add("FadeFactor", "1800")
        Items.Add("StopWatchAdjust", "1.3")
        Items.Add("AlertOnError", "false")
        Items.Add("Mode", "PromoOnly")
        Items.Add("MachineID", DriveSerial.GetVolumeSerial("C:\"))
        Items.Add("ResetScreenOnRoundStart", "false")

    End Sub

    ''' <summary>
    ''' The description of each setting; Item is the default member, so obj("BasePath") is the value.
    ''' Keys not listed here, BuyGamesURL among them, give "".
    ''' </summary>
    Public ReadOnly Property Descriptions(ByVal key As String) As String
        Get
            Select Case key
                Case "BasePath" : Return "Path to DJ Bingo files"
                Case "Brand" : Return "SelvaLia"
                Case "CatalogPath" : Return "Path from base to catalog"
                Case "CatalogPathSuffix" : Return "Catalog file name"
                Case "MusicPath" : Return "Collection file name"
                Case "GamePath" : Return "Path to game storage"
                Case "WebService" : Return "url of web service"
                Case "AppCardURL" : Return "url of Soft Card"
                Case "User" : Return "User name"
                Case "WebServerPort" : Return "Port of local web server"
                Case "WebBrowser" : Return "Path and name of web browser execuatable for Game Screen"
                Case "WebServerRoot" : Return "Root path for game screen artifacts"
                Case "FadeFactor" : Return "Adjustment for fading"
                Case "StopWatchAdjust" : Return "Adjustmebnt for stop watch"
                Case "AlertOnError" : Return "Pop an alert box on Game Screen Javascript error"
                Case "Mode" : Return "Production, Beta, PromoOnly"
                Case "MachineID" : Return "Machine Identifier. Do not change, stuff WILL break."
                Case "ResetScreenOnRoundStart" : Return "Reset screen on round start"
                Case Else : Return ""
            End Select
        End Get
    End Property

    Public Sub MachineIDReset(ByVal OldID As String)
        ' The previous ID is kept so CompareMachineID still accepts it, and the change is written
        ' at once.
        Items("OldMachineID") = OldID
        Items("MachineID") = DriveSerial.GetVolumeSerial("C:\")
        Save()
    End Sub

    Public Function CheckSecondaryMachineID() As Boolean
        ' On first run no OldMachineID exists, so the current ID is copied there, and MachineID is
        ' refreshed and saved before the comparison.
        If Not Items.ContainsKey("OldMachineID") Then
            MachineIDReset(MachineID)
        End If
        Dim c As String = DriveSerial.GetVolumeSerial("C:\")

        If c = MachineID Then
            Return True
        Else
            RecordError("Unmatching MachineIDs", "Primary: " + MachineID + " - Secondary: " + c)
            Return False
        End If
    End Function

    Public Property BasePath() As String
        Get
            Return Item("BasePath")
        End Get
        Set(ByVal value As String)
            Item("BasePath") = value
        End Set
    End Property

    Default Public Property Item(ByVal key As String) As String
        Get
            If Items.ContainsKey(key) Then
                Return Items(key)
            End If
            ' A key missing from a loaded file but present in the defaults is written back and
            ' saved; for example, a file without ResetScreenOnRoundStart gets "false". Every such
            ' read builds a whole default Properties. Unknown keys return "" and change nothing.
            Dim defaults As New Properties
            If defaults.Items.ContainsKey(key) Then
                Items(key) = defaults.Items(key)
                Save()
                Return defaults.Items(key)
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            Items(key) = value
        End Set
    End Property

    Public ReadOnly Property MachineID() As String
        Get
            Return Items("MachineID")
        End Get
    End Property

    Public Function CompareMachineID(ByVal M As String) As Boolean
        If M = MachineID Then Return True
        If M = Items("OldMachineID") Then Return True
        If M Is Nothing Then Return True
        Return False
    End Function


    Public Property Int(ByVal key As String) As Integer
        Get
            ' Integer.Parse throws on non-integer text, so this suits keys like WebServerPort or
            ' FadeFactor but not StopWatchAdjust ("1.3").
            Return Integer.Parse(Items(key))
        End Get
        Set(ByVal value As Integer)
            ' The Integer is stored in its string form; for example, 1800 is stored as "1800".
            Items(key) = value
        End Set
    End Property

    Private Function Path() As String

        ' BasePath is joined without a separator, so it must end in "\". Example:
        ' "C:\BrilaLin\bingo\data1\BingoSettings.json".
        Return BasePath & "data1\BingoSettings.json"
    End Function

    Public Sub Save()
        WriteFile(Path)
    End Sub

    Public Sub Backup()
        ' Renames the settings file with a yyyyMMdd-HHmmss suffix rather than copying it, so the
        ' next Load finds no file and writes fresh defaults.
        Dim FI As New System.IO.FileInfo(Path)
        If FI.Exists Then
            FI.MoveTo(Path & "." & Date.Now.ToString("yyyyMMdd-HHmmss", System.Globalization.CultureInfo.InvariantCulture))
        End If
    End Sub

    Public Function Load() As Properties
        ' Returns a new object and leaves this one unchanged, so the caller must use the result.
        Dim p As Properties = Nothing
        If Not System.IO.File.Exists(Path) Then
            ' With no file, the defaults are written so later runs read from disk.
            p = New Properties
            p.Save()
        Else
            Dim P1 As New Properties
            p = P1.ReadFile(Path)
        End If
        Return p
    End Function

End Class
