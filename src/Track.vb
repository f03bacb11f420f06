' Describes one music track for matching, display and playback, serialized through the Json base
' class. MassageTitles fills Title and Artist either from FullTitle and FullArtist, cleaned of
' bracketed text and featured artists, or, when both are empty, by parsing FilePath. Several
' string properties only format numeric and date fields for display and ignore assignments.
' Complete reports whether artist, title and year are all present, and two path properties build
' file names from ID and Version.
Imports System.Runtime.Serialization
Imports System.Globalization
<DataContract()> _
Public Class Track
    Inherits Json(Of Track)
    ' Enum MatchType
    ' -------------
    Public Enum MatchType
        None = 0
        TitleArtistYear = 1
        TitleArtist = 2
        Manual = 3
        FileTitleArtist = 4
        Excluded = 5 '   Like instrumentals
        EditedTitleArtist = 6
        SynonymTitleArtist = 7
    End Enum
    <DataMember()>
    Public Title As String = ""
    <DataMember()>
    Public Artist As String = ""
    <DataMember()>
    Public YearRecorded As Integer
    ''' <summary>
    ''' Untyped property: 0 reads as an empty string, and the setter uses Val, so "1985 remaster"
    ''' stores 1985 and non-numeric text stores 0.
    ''' </summary>
    Property Year
        Get
            If YearRecorded = 0 Then
                Return ""
            End If
            Return YearRecorded.ToString
        End Get
        Set(value)
            YearRecorded = CInt(Val(value))
        End Set
    End Property
    <DataMember()>
    Public PlayLength As Integer = 0
    Property Length
        Get
            ' Nothing compares equal to 0 here, so a zero length shows as empty.
            If PlayLength = Nothing Then
                Return ""
            End If
            Return PlayTimeFormat(PlayLength)
        End Get
        Set(value)
        End Set
    End Property
    <DataMember()>
    Public ClipPosition As Integer = 0
    <DataMember()>
    Public Keywords As New List(Of String)

    '   DB Values
    '   ===========
    <DataMember()>
    Public ID As Integer
    <DataMember()>
    Public Delta As Double

    '   These fields are used for matching
    '   =====================================================================
    <DataMember()>
    Public FullTitle As String = ""
    <DataMember()>
    Public FullArtist As String = ""
    '   Matching Values
    '   ---------------
    <DataMember()>
    Public MatchTitle As String = ""
    <DataMember()>
    Public MatchArtist As String = ""
    <DataMember()>
    Public FilePath As String = ""
    <DataMember()>
    Public FileName As String = ""
    <DataMember()>
    Public CardColumn As Integer = Nothing

    '   These fields are used for display in the Track control
    '   ======================================================
    '   DisplayValues
    '   -------------
    <DataMember()>
    Public Key As String = ""
    <DataMember()>
    Public Version As Integer = Nothing
    <DataMember()>
    Public Match As MatchType = MatchType.None
    <DataMember()>
    Public zOrder As Integer = Nothing
    <DataMember()>
    Public Played As Boolean = False
    ''' <summary>
    ''' Has no DataMember, so it is not saved or sent.
    ''' </summary>
    Public Hits As Single = 0
    '   File Attributes
    '   ===================
    <DataMember()>
    Public dtCreated As DateTime
    <DataMember()>
    Public dtEdited As DateTime
    <DataMember()>
    Public bytes As Long
    Property FileCreated As String
        Get
            ' Only the date part is shown; the setter discards assignments.
            Return dtCreated.Date.ToString("dd/MM/yyyy",
                                 System.Globalization.CultureInfo.InvariantCulture)
        End Get
        Set(value As String)

        End Set
    End Property
    Property FileModified As String
        Get
            Return dtEdited.Date.ToString("dd/MM/yyyy",
                                 System.Globalization.CultureInfo.InvariantCulture)
        End Get
        Set(value As String)

        End Set
    End Property
    Property Size As String
        Get
            If bytes > 0 Then
                ' For example 1234567 bytes shows as "1,234,567"; zero or less shows as empty.
                Return bytes.ToString("#,###,###,###")
            End If
            Return ""
        End Get
        Set(value As String)

        End Set
    End Property
    '   Functions
    '   =========
    '   Encrypted file path
    ReadOnly Property CloudFile As String
        Get
            ' Version 0 counts as Nothing and gives "{ID}.mp3e"; otherwise ID 42 with Version 3
            ' gives "42-3.mp3e".
            If Version = Nothing Then
                Return "https://tracks.example/bingo-songs/" & ID & ".mp3e"
            End If
            Return "https://tracks.example/bingo-songs/" & ID & "-" & Version & ".mp3e"
        End Get
    End Property
    ReadOnly Property EncryptedFile As String
        Get
            ' Same naming rule as CloudFile, under a local folder.
            If Version = Nothing Then
                Return "C:\BrilaLin\bingo\music\" & ID & ".mp3e"
            End If
            Return "C:\BrilaLin\bingo\music\" & ID & "-" & Version & ".mp3e"
        End Get
    End Property
    ''' <summary>
    ''' Copies file attributes from the other track and takes its FullTitle and FullArtist as match
    ''' values; this track's own titles are left alone.
    ''' </summary>
    Public Sub Clone(collection As Track)
        FilePath = collection.FilePath
        PlayLength = collection.PlayLength
        FileName = collection.FileName
        dtCreated = collection.dtCreated
        dtEdited = collection.dtEdited
        bytes = collection.bytes
        MatchTitle = collection.FullTitle
        MatchArtist = collection.FullArtist
    End Sub
    ''' <summary>
    ''' Removes the first [..] and then the first (..) group, then trims: "Song (Remix) [Live]"
    ''' becomes "Song".
    ''' </summary>
    Private Function CleanTitle(sDisplayTitle As String) As String
        If sDisplayTitle.Contains("[") Then
            sDisplayTitle = RemoveBracketed(sDisplayTitle, "[", "]")
        End If
        If sDisplayTitle.Contains("(") Then
            sDisplayTitle = RemoveBracketed(sDisplayTitle, "(", ")")
        End If
        If sDisplayTitle.StartsWith(" ") Or sDisplayTitle.EndsWith(" ") Then
            sDisplayTitle = sDisplayTitle.Trim
        End If
        Return sDisplayTitle
    End Function
    ''' <summary>
    ''' Uses only the first opener and first closer; if either is missing or the closer comes first,
    ''' as in "a) (b", the input is returned unchanged.
    ''' </summary>
    Private Function RemoveBracketed(input As String, opener As String, closer As String) As String
        Dim sResult As String = input
        Dim i1 As Integer = input.IndexOf(opener)
        Dim i2 As Integer = input.IndexOf(closer)
        If i1 > -1 And i2 > -1 And i2 > i1 Then
            sResult = sResult.Remove(i1, i2 - i1 + 1)
        End If
        Return sResult
    End Function
    Private Function CleanArtist(sDisplayArtist As String) As String
        If sDisplayArtist.Contains("(") Then
            sDisplayArtist = RemoveBracketed(sDisplayArtist, "(", ")")
        End If
        ' Case-insensitive cut at the first "feat.", so "Name Feat. Other" becomes "Name " before
        ' the trim.
        If sDisplayArtist.ToLower.Contains("feat.") Then
            sDisplayArtist = sDisplayArtist.Substring(0, sDisplayArtist.ToLower.IndexOf("feat."))
        End If
        If sDisplayArtist.StartsWith(" ") Or sDisplayArtist.EndsWith(" ") Then
            sDisplayArtist = sDisplayArtist.Trim
        End If
        Return sDisplayArtist
    End Function
    Public ReadOnly Property DisplayTitle As String
        Get
            Return Me.Title
        End Get
    End Property
    Public ReadOnly Property DisplayArtist As String
        Get
            Return Me.Artist
        End Get
    End Property
    ''' <summary>
    ''' Retrieve the title for this track from the Filename
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FileTitle As String
        Get
            If FilePath Is Nothing Then
                Return ""
            End If
            ' For "C:\m\01 Artist - Song.mp3" the name starts at the first space after the last
            ' backslash, giving "Artist - Song" after trimming and removing the extension, and the
            ' last dash-separated part, "Song", becomes the title.
            Dim i2 As Integer = FilePath.LastIndexOf("\")
            If i2 = -1 Then
                Return ""
            End If
            i2 = FilePath.IndexOf(" ", i2)
            If i2 = -1 Then
                Return ""
            End If
            Dim sFileName As String = FilePath.Substring(i2)
            sFileName = sFileName.Trim(" "c, "-"c)
            ' The check is case-sensitive, so ".MP3" stays on and ends up in the last segment.
            If sFileName.EndsWith(".mp3") Then
                sFileName = sFileName.Substring(0, sFileName.Length - 4)
            End If
            Dim Res() As String = sFileName.Split("-"c)
            ' Needs at least one dash; without one the title is empty.
            If Res.Count > 1 Then
                Return CleanTitle(Res(Res.Count - 1))
            End If
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Retrieve the artist for this track from the Filename
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property FileArtist As String
        Get
            If FilePath Is Nothing Then
                Return ""
            End If
            Dim i2 As Integer = FilePath.LastIndexOf("\")
            If i2 = -1 Then
                Return ""
            End If
            ' Same parsing as FileTitle, but the artist is the first dash-separated part, "Artist"
            ' in that example.
            i2 = FilePath.IndexOf(" ", i2)
            If i2 = -1 Then
                Return ""
            End If
            Dim sFileName As String = FilePath.Substring(i2)
            sFileName = sFileName.Trim(" "c, "-"c)
            If sFileName.EndsWith(".mp3") Then
                sFileName = sFileName.Substring(0, sFileName.Length - 4)
            End If
            Dim Res() As String = sFileName.Split("-"c)
            ' Split always returns at least one element, so with no dash the whole remaining name
            ' becomes the artist.
            If Res.Count > 0 Then
                Return CleanArtist(Res(0))
            End If
            Return ""
        End Get
    End Property
    Public Sub MassageTitles()
        ' The file name is used only when both full values are empty; one non-empty value is
        ' enough to use the cleaned full values.
        If FullTitle.Length = 0 And FullArtist.Length = 0 Then
            Title = FileTitle
            Artist = FileArtist
        Else
            Title = CleanTitle(FullTitle)
            Artist = CleanArtist(FullArtist)
        End If
    End Sub
    Public Function Complete() As Boolean

        ' Fails when both artist fields are blank, when both title fields are blank, or when the
        ' year is 0.
        If FullArtist.Trim.Length = 0 And Artist.Trim.Length = 0 Then
            Return False
        End If
        If FullTitle.Trim.Length = 0 And Title.Trim.Length = 0 Then
            Return False
        End If
        If YearRecorded = Nothing Then
            Return False
        End If
        Return True
    End Function

End Class
