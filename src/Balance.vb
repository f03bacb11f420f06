' Serializable record of credits, amount and a game ID that gets its JSON saving, loading and web
' transfer from Json.
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Json
<DataContract()> _
Public Class Balance
    Inherits Json(Of Balance)

    <DataMember()>
    Public Credits As Integer = 0
    <DataMember()>
    Public Amount As Integer = 0
    <DataMember()>
    Public GameID As Integer = 0

    Public Sub New()
        ' default
    End Sub
End Class
