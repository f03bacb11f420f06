Imports System.Runtime.Serialization
Imports SelvaLia.Encryption

''' <summary>
''' A game screen: its identity, the key and IV its page decrypts the game state with, and the
''' DJ's answer to it.
''' </summary>
<DataContract()>
Public Class Screen
    <DataMember()> Public ID As String
    <DataMember()> Public IV As String
    <DataMember()> Public Key As String
    <DataMember()> Public Name As String
    <DataMember()> Public Initialization As String = ""
    <DataMember()> Public Allow As Boolean = False
    <DataMember()> Public Ignore As Boolean = False
    <DataMember()> Public Save As Boolean = False
End Class

''' <summary>
''' The screens known to this installation. The remembered ones (Save) are kept in
''' data1\Screens.json and read back at start.
''' </summary>
<DataContract()>
Public Class _Screens
    Inherits Json(Of _Screens)
    <DataMember()> Public Items As New List(Of Screen)

    Public Sub New()
        Dim saved As _Screens = ReadFile(FileName())
        If saved IsNot Nothing Then Items = saved.Items
    End Sub

    Private Shared Function FileName() As String
        Return BingoProperties.BasePath & "data1\Screens.json"
    End Function

    Public Function Find(ByVal id As String) As Screen
        Return Items.Find(Function(s) s.ID = id)
    End Function

    Public Function MakeNew() As Screen
        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim s As New Screen
        s.ID = Guid.NewGuid.ToString("N").Substring(0, 8)
        s.Key = aes.RandomKey.Base64
        s.IV = aes.RandomInitializationVector.Base64
        s.Name = "Screen " & (Items.Count + 1)
        Items.Add(s)
        Return s
    End Function

    Public Sub save()
        ' A copy, not a New one, which would read the file first.
        Dim kept As _Screens = DirectCast(MemberwiseClone(), _Screens)
        kept.Items = Items.FindAll(Function(s) s.Save)
        kept.WriteFile(FileName())
    End Sub
End Class
