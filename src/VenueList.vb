<System.Runtime.Serialization.DataContract()>
Public Class VenueList
    Inherits SelvaLia.Json(Of VenueList)

    <System.Runtime.Serialization.DataMember()>
    Public Venues As List(Of Venue)

    Public Sub New()
        Venues = New List(Of Venue)
    End Sub

End Class

<System.Runtime.Serialization.DataContract()>
Public Class Venue

    <System.Runtime.Serialization.DataMember()>
    Public ID As Integer = -1

    <System.Runtime.Serialization.DataMember()>
    Public Name As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public Address As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public City As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public State As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public Zip As String = ""

    <System.Runtime.Serialization.DataMember()>
    Public Phone As String = ""

End Class


<System.Runtime.Serialization.DataContract()>
Public Class Occasion

    <System.Runtime.Serialization.DataMember()>
    Public ID As Integer

    <System.Runtime.Serialization.DataMember()>
    Public Name As String

End Class
