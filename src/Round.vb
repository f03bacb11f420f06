' Defines the serializable settings of one bingo round: its track list, card grid size, win
' pattern, clip timing and prize text. WinType stores the pattern as text and the Win property
' converts between it and the WinTypes enum.
Imports System
Imports System.Runtime.Serialization
<DataContract()> _
Public Class Round

    <DataMember()>
    Public Name As String = ""
    <DataMember()>
    Public Magazine As New List(Of Track)
    <DataMember()>
    Public Rows As Integer = 3
    <DataMember()>
    Public Columns As Integer = 5
    <DataMember()>
    Public WinType As String = WinTypes.OneLine.ToString
    ''' <summary>
    ''' Reading can change state: unparsable text is replaced with "0" and OneLine is returned.
    ''' </summary>
    Public Property Win As WinTypes
        Get
            Dim ret As WinTypes
            If System.Enum.TryParse(WinType, ret) Then
                Return ret
            End If
            WinType = "0"
            Return WinTypes.OneLine
        End Get
        Set(value As WinTypes)
            WinType = value.ToString
        End Set
    End Property
    <DataMember()>
    Public ClipLength As Integer = 30
    <DataMember()>
    Public OriginalClipLength As Integer = 0
    <DataMember()>
    Public InterRoundTime As Integer = 300
    <DataMember()>
    Public Fade As Boolean = True
    <DataMember()>
    Public PlayStartLock As Boolean = False
    <DataMember()>
    Public ClipPlayStart As String = ClipPlayStartType.Hook.ToString
    <DataMember()>
    Public Progressive As Boolean = True
    ''' <summary>
    ''' Nothing for an Integer is 0.
    ''' </summary>
    <DataMember()>
    Public Target As Integer = Nothing
    <DataMember()>
    Public Pot As String = "$20"
    Public ReadOnly Property NameEdited As String
        Get
            ' For example "Intro&lt;br>Finale" becomes "Intro - Finale".
            Return Name.Replace("&lt;BR>", " - ").Replace("&lt;br>", " - ")
        End Get
    End Property
End Class
