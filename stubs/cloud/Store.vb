' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' its own state in the state folder: credits.json (credits per user, set only through the test
' address), instances.json (the game instances made), outbox.txt (messages, never sent) and
' history.txt (played histories the program uploaded). All access goes through one lock.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.Serialization

<DataContract()>
Public Class CreditsFile
    <DataMember()> Public Credits As New List(Of CreditData)
End Class

<DataContract()>
Public Class CreditData
    <DataMember()> Public User As String
    <DataMember()> Public Count As Integer
End Class

<DataContract()>
Public Class InstancesFile
    <DataMember()> Public NextID As Integer = 1001
    <DataMember()> Public Instances As New List(Of Instance)
End Class

<DataContract()>
Public Class Instance
    ''' <summary>Login of the user who made it.</summary>
    <DataMember()> Public Owner As String
    ''' <summary>Needs no credit: a demo game, or an update of a game already paid for.</summary>
    <DataMember()> Public Free As Boolean
    ''' <summary>Set by the Balance upload that pays for it (or confirms a free one).</summary>
    <DataMember()> Public Paid As Boolean
    <DataMember()> Public Game As Game
End Class

Public Class Store
    Private ReadOnly Folder As String
    Private ReadOnly Gate As New Object
    Private CreditList As CreditsFile
    Private InstanceList As InstancesFile

    Public Sub New(folder As String)
        Me.Folder = folder
        Directory.CreateDirectory(folder)
        CreditList = If(File.Exists(FilePath("credits.json")), JsonText.ReadFile(Of CreditsFile)(FilePath("credits.json")), New CreditsFile)
        InstanceList = If(File.Exists(FilePath("instances.json")), JsonText.ReadFile(Of InstancesFile)(FilePath("instances.json")), New InstancesFile)
        If CreditList.Credits Is Nothing Then CreditList.Credits = New List(Of CreditData)
        If InstanceList.Instances Is Nothing Then InstanceList.Instances = New List(Of Instance)
    End Sub

    Private Function FilePath(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Private Function FindCredit(user As String) As CreditData
        For Each c In CreditList.Credits
            If c.User = user Then Return c
        Next
        Return Nothing
    End Function

    Public Function Credits(user As String) As Integer
        SyncLock Gate
            Dim c = FindCredit(user)
            Return If(c Is Nothing, 0, c.Count)
        End SyncLock
    End Function

    Public Sub SetCredits(user As String, count As Integer)
        SyncLock Gate
            Dim c = FindCredit(user)
            If c Is Nothing Then
                c = New CreditData With {.User = user}
                CreditList.Credits.Add(c)
            End If
            c.Count = count
            JsonText.WriteFile(FilePath("credits.json"), CreditList)
        End SyncLock
    End Sub

    ''' <summary>Stores a new instance under the next ID and returns it.</summary>
    Public Function AddInstance(owner As String, game As Game, free As Boolean) As Instance
        SyncLock Gate
            game.ID = InstanceList.NextID
            InstanceList.NextID += 1
            Dim i As New Instance With {.Owner = owner, .Free = free, .Game = game}
            InstanceList.Instances.Add(i)
            JsonText.WriteFile(FilePath("instances.json"), InstanceList)
            Return i
        End SyncLock
    End Function

    ''' <summary>The owner's instance with this ID, or Nothing.</summary>
    Public Function FindInstance(owner As String, id As Integer) As Instance
        SyncLock Gate
            For Each i In InstanceList.Instances
                If i.Owner = owner AndAlso i.Game.ID = id Then Return i
            Next
            Return Nothing
        End SyncLock
    End Function

    Public Function Instances(owner As String) As List(Of Instance)
        SyncLock Gate
            Return InstanceList.Instances.FindAll(Function(i) i.Owner = owner)
        End SyncLock
    End Function

    ''' <summary>
    ''' Marks the instance paid. A cost above 0 is taken from the owner's credits; False, and
    ''' nothing changed, when they are too few. An instance already paid costs nothing again.
    ''' </summary>
    Public Function Pay(owner As String, id As Integer, cost As Integer, ByRef left As Integer) As Boolean
        SyncLock Gate
            Dim i = FindInstance(owner, id)
            Dim c = FindCredit(owner)
            left = If(c Is Nothing, 0, c.Count)
            If i.Paid Then Return True
            If cost > 0 Then
                If left < cost Then Return False
                c.Count -= cost
                left = c.Count
                JsonText.WriteFile(FilePath("credits.json"), CreditList)
            End If
            i.Paid = True
            JsonText.WriteFile(FilePath("instances.json"), InstanceList)
            Return True
        End SyncLock
    End Function

    Public Sub AppendOutbox(line As String)
        SyncLock Gate
            File.AppendAllText(FilePath("outbox.txt"), line & Environment.NewLine)
        End SyncLock
    End Sub

    Public Sub AppendHistory(line As String)
        SyncLock Gate
            File.AppendAllText(FilePath("history.txt"), line & Environment.NewLine)
        End SyncLock
    End Sub
End Class
