' Provides a generic JSON base class that data types inherit to serialize themselves with
' DataContractJsonSerializer, plus the Message record. ToString produces the JSON text that
' WriteFile saves and Upload wraps, while Deserialize and ReadFile go the other way. Every
' serializer is built from the runtime type of the instance, so these calls must be made on an
' instance of T. Upload and Download wrap the JSON in a MyWebMeta envelope, post it to the address
' in the WebService property and treat any status other than OK as an error. Most failures are
' reported through ErrorMsg and swallowed, but Deserialize, ReadFile and ReadFileDirect let
' exceptions reach the caller.
Imports System
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Json
Imports System.Text
Imports System.IO

<DataContract()> _
Public Class Message
    Inherits Json(Of Message)
    ''' <summary>
    ''' Holds the name of the Email member as text.
    ''' </summary>
    <DataMember()>
    Public Method As String = MessageMethods.Email.ToString
    <DataMember()>
    Public ToAddress As String
    <DataMember()>
    Public Subject As String = ""
    <DataMember()>
    Public Body As String

    Public Sub New()
    End Sub

End Class
<DataContract()>
Public Class Json(Of T)
    Public Sub New()
        ' default for deserialisation
    End Sub
    ''' <summary>
    ''' Uses the runtime type rather than T, so members of the derived class are written; on failure
    ''' it logs and returns Nothing, which WriteFile and Upload then pass on.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim s As MemoryStream = New MemoryStream
        Try
            Dim ds As New DataContractJsonSerializer(Me.GetType())
            ds.WriteObject(s, Me)
            Return Text.Encoding.UTF8.GetString(s.ToArray())
        Catch ex As Exception
            ErrorMsg(ex.Message, Me.GetType.ToString & vbCrLf & ex.StackTrace, True, True)
            Return Nothing
        Finally
            If s IsNot Nothing Then
                s.Close()
            End If
        End Try
    End Function
    Public Sub WriteFileDirect(path As String)
        Dim s As FileStream = Nothing
        Try
            Dim ds As New DataContractJsonSerializer(Me.GetType)
            ' FileMode.Create replaces any existing file, so a failure during WriteObject leaves
            ' the old contents gone.
            s = New FileStream(path, FileMode.Create)
            ds.WriteObject(s, Me)
        Catch ex As Exception
            ErrorMsg(ex.Message, Me.GetType.ToString & vbCrLf & ex.StackTrace, True, True)
        Finally
            If s IsNot Nothing Then
                s.Close()
            End If
        End Try

    End Sub
    Public Sub WriteFile(path As String)
        ' Files saved here are read back with ReadFile, which accepts both plain JSON and the
        ' forms it passes to XMLUtil.Decrypt.
        XMLUtil.SaveString(Me.ToString(), path)
    End Sub
    Public Function Upload() As String
        Dim sJson As String = ""
        Try
            ' Called without a type, LoginCheck may show the login dialog; if that is cancelled
            ' the upload is skipped and Nothing returned.
            If Module1.BingoUser.LoginCheck Then
                Dim meta As New MyWebMeta
                meta.Operation = $"Upload {Me.GetType.Name}"
                ' The object's JSON travels as a string nested inside the envelope's JSON.
                meta.Payload = Me.ToString

                Dim json As String = meta.ToString()
                Dim wc = New MyWebClient(Global.SelvaLia.BingoProperties.Item("WebService"))
                wc.SetPostString(json)
                sJson = wc.DownloadString()
                ' The reply is parsed as another MyWebMeta; its Message is the result on OK and
                ' becomes the exception text otherwise.
                Dim ret As MyWebMeta = meta.Deserialize(sJson)
                If ret.Status <> "OK" Then
                    Throw New Exception(ret.Message)
                End If
                Return ret.Message
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Logs the raw reply, which is still the empty string if the failure happened before a
            ' reply arrived.
            ErrorMsg(ex.Message, sJson, False, True)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Download the WebMetaData Payload
    ''' </summary>
    ''' <returns>The Payload</returns>
    ''' <remarks>Typically this is download payload for the implementing class</remarks>
    Public Function Download(Optional payload As String = Nothing) As T
        ' Passes the type name, so a download of User does not open the login dialog.
        If Not Module1.BingoUser.LoginCheck(Me.GetType.Name) Then
            Return Nothing
        End If
        Dim meta As MyWebMeta = Nothing
        Dim sJson As String = Nothing
        Try
            Dim OrigRqst As New MyWebMeta
            OrigRqst.Operation = $"Download {Me.GetType.Name}"
            OrigRqst.Payload = payload

            Dim json As String = OrigRqst.ToString()

            Dim wc = New MyWebClient(Global.SelvaLia.BingoProperties.Item("WebService"))
            wc.SetPostString(json)
            sJson = wc.DownloadString()
            meta = OrigRqst.Deserialize(sJson)
            If meta.Status <> "OK" Then
                Throw New Exception(meta.Message)
            End If
            ' The service returns the object's JSON in Payload; it is parsed with this instance's
            ' runtime type and cast to T.
            Return Me.Deserialize(meta.Payload)
        Catch ex As Exception
            ' No reply goes to a message box, a reply that could not be parsed is logged as raw
            ' text, and an error status logs the returned payload.
            If sJson Is Nothing Then
                MsgBox(ex.Message)
            Else
                If meta Is Nothing Then
                    ErrorMsg(ex.Message, sJson, True, True)
                Else
                    ErrorMsg(ex.Message, meta.Payload, True, True)
                End If
            End If
            Return Nothing
        End Try
    End Function
    Public Function Deserialize(jsonString As String) As T
        Dim s As MemoryStream = Nothing
        Try
            Dim ds As New DataContractJsonSerializer(Me.GetType)
            s = New MemoryStream(Encoding.UTF8.GetBytes(jsonString))
            ' The cast fails if the runtime type is not T, and malformed JSON throws from
            ' ReadObject; neither is caught here.
            Return CType(ds.ReadObject(s), T)
        Finally
            If s IsNot Nothing Then
                s.Close()
            End If
        End Try
    End Function
    Public Function ReadFileDirect(FilePath As String) As T
        ' Only a missing file gives Nothing; open and parse errors propagate.
        If Not My.Computer.FileSystem.FileExists(FilePath) Then
            Return Nothing
        End If
        Dim fs As FileStream = Nothing
        Try
            Dim ds As New DataContractJsonSerializer(Me.GetType())
            fs = New FileStream(FilePath, FileMode.Open)
            Return CType(ds.ReadObject(fs), T)
        Finally
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try
    End Function
    Public Function ReadFile(filename As String) As T
        Dim fi As New FileInfo(filename)
        If Not fi.Exists Then
            Return Nothing
        End If
        Dim sr As IO.StreamReader = fi.OpenText
        Dim sObj As String = sr.ReadToEnd
        sr.Close()
        ' Text starting with a brace is used as is; otherwise, with a comma after the first
        ' character, the text before it becomes Decrypt's third argument and the rest the data,
        ' and anything else is decrypted whole.
        If sObj.StartsWith("{") Then
            ' We're done! Unencrypted JSON
        ElseIf sObj.IndexOf(",") > 0 Then
            Dim iSplit As Integer = sObj.IndexOf(",")
            sObj = XMLUtil.Decrypt(sObj.Substring(iSplit + 1), Nothing, sObj.Substring(0, iSplit))
        Else
            sObj = XMLUtil.Decrypt(sObj, Nothing, Nothing)
        End If
        Return Deserialize(sObj)
    End Function
End Class
