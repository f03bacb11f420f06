' Keeps the played-game history and error log that are written to History.json in the catalog
' folder, plus the Information record. PlayedHistory holds GameHistory and ErrorInstance lists,
' and each of its Add methods appends one entry and then calls Save, so the file is rewritten with
' the whole in-memory object every time. Load rebuilds the object through the Json base class's
' ReadFile and falls back to an empty history when the file does not exist. Dates are stored as
' invariant-culture text in yyyy-MM-dd HH:mm:ss form.
Imports System
Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Json
Imports System.IO

<DataContract()> _
Public Class PlayedHistory
    Inherits Json(Of PlayedHistory)
    <DataMember()>
    Public LastUploadedDate As String = ""
    <DataMember()>
    Public Games As New List(Of GameHistory)
    <DataMember()>
    Public Venue As String = ""
    ''' <summary>
    ''' Deserialization does not run field initializers, so a file written without this member
    ''' leaves it Nothing, which AddError checks for.
    ''' </summary>
    <DataMember()>
    Public ErrorList As New List(Of ErrorInstance)
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Like the other Add methods, this appends a new entry rather than updating an existing one,
    ''' so one game can appear several times with a different date field set in each.
    ''' </summary>
    Public Sub Add(ByVal game As Game)
        Dim gh As New GameHistory(game)

        Games.Add(gh)
        Save()
    End Sub
    Public Sub AddStart(ByVal game As Game)
        Dim gh As New GameHistory(game)
        gh.DateStart = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        Games.Add(gh)
        Save()
    End Sub
    ''' <summary>
    ''' A default DateTime compares equal to Nothing in VB, so an unset end time adds nothing and
    ''' does not save.
    ''' </summary>
    Public Sub AddEnd(ByVal game As Game, ByVal d As DateTime)
        If d <> Nothing Then
            Dim gh As New GameHistory(game)
            gh.DateEnd = d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Games.Add(gh)
            Save()
        End If
    End Sub
    Public Sub AddPreview(ByVal game As Game)
        Dim d As DateTime = DateTime.Now
        Dim gh As New GameHistory(game)
        gh.DatePreview = d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        Games.Add(gh)
        Save()
    End Sub
    Public Sub AddError(ByVal e As ErrorInstance)
        ' Recreates the list when deserialization left it Nothing, before the add.
        If ErrorList Is Nothing Then
            ErrorList = New List(Of ErrorInstance)
        End If
        ErrorList.Add(e)
        Save()
    End Sub
    ''' <summary>
    ''' Notes keeps its empty default unless a value is supplied.
    ''' </summary>
    Public Sub AddError(ByVal mess As String, Optional notes As String = Nothing)
        Dim i As New ErrorInstance(mess)
        If notes IsNot Nothing Then
            i.Notes = notes
        End If
        AddError(i)
    End Sub
    Public Sub Save()
        ' Load builds the same path, so the two must change together.
        WriteFile($"{BingoProperties.BasePath}{BingoProperties.Item("CatalogPath")}\History.json")
    End Sub
    Public Shared Function Load() As PlayedHistory
        Dim FileName As String = $"{BingoProperties.BasePath}{BingoProperties.Item("CatalogPath")}\History.json"
        If Not IO.File.Exists(FileName) Then
            Return New PlayedHistory
        End If
        ' ReadFile is an instance method, so this instance exists only to make the call; the
        ' object returned is a different one.
        Dim obj As New PlayedHistory
        Return obj.ReadFile(FileName)
    End Function
End Class

<DataContract()> _
   Public Class GameHistory
    <DataMember()>
    Public ID As Integer
    <DataMember()>
    Public DateStart As String = ""
    <DataMember()>
    Public DateEnd As String = ""
    <DataMember()>
    Public DatePreview As String = ""
    <DataMember()>
    Public FirstCardID As Integer = 101
    <DataMember()>
    Public LastCardID As Integer = 101
    <DataMember()>
    Public PaperCardCount As Integer = 0

    ''' <summary>
    ''' Copies only identity and card range; the three date fields stay empty until the caller sets
    ''' one.
    ''' </summary>
    Public Sub New(ByVal game As Game)
        ID = game.ID
        FirstCardID = game.FirstCardID
        LastCardID = game.LastCardID
        PaperCardCount = game.PaperCardCount
    End Sub
End Class
<DataContract()> _
Public Class ErrorInstance
    <DataMember()>
    Public Message As String
    <DataMember()>
    Public When1 As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    <DataMember()>
    Public Notes As String = ""
    Public Sub New(ByVal Mess As String)
        Message = Mess
    End Sub
End Class
<DataContract()>
Public Class Information
    Inherits Json(Of Information)

    <DataMember()>
    Public Name As String
    <DataMember()>
    Public BinaryID As String
    <DataMember()>
    Public Path As String
    <DataMember()>
    Public TextContent As String
    <DataMember()>
    Public RuntimeEdit As String = "false"
    <DataMember()>
    Public ModifiedDate As String
    <DataMember()>
    Public Size As Integer
    <DataMember()>
    Public DisplayTime As Integer = 20
    Public Sub New()
    End Sub
End Class
