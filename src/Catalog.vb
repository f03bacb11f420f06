<System.Runtime.Serialization.DataContract()> _
Public Class DownloadList
    Inherits SelvaLia.Json(Of DownloadList)

    <System.Runtime.Serialization.DataMember()>
    Public Files As List(Of CloudFile)

    Public Sub New()

    End Sub

End Class

<System.Runtime.Serialization.DataContract()> _
Public Class CloudFile
    Inherits SelvaLia.Json(Of CloudFile)

    Public Sub New()

    End Sub
    <System.Runtime.Serialization.DataMember()> _
    Public ID As Integer

    <System.Runtime.Serialization.DataMember()> _
    Public Name As String

    <System.Runtime.Serialization.DataMember()> _
    Public ModifiedDate As String

    <System.Runtime.Serialization.DataMember()> _
    Public Size As Integer

    <System.Runtime.Serialization.DataMember()> _
    Public UseName As String

End Class
