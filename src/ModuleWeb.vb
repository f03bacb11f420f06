Imports System.Environment

Module ModuleWeb

    Public WebServer As MyWebServer = Nothing
    Public Screens As New _Screens
    Public HTMLProcess As Process = Nothing
    Public HTMLProcessName = Nothing


    Public Sub WebStart()
        ' The flag is set on every call, but the server is built only once, so later calls keep
        ' the first root and port.
        bHtmlGameScreen = True
        If WebServer Is Nothing Then
            WebServer = New MyWebServer(BingoProperties("WebServerRoot"), BingoProperties.Int("WebServerPort"))
        End If
    End Sub
    Public Sub SendScreenClose()
        If HTMLProcessName IsNot Nothing Then
            Dim processes = Process.GetProcessesByName(HTMLProcessName)
            For Each proc As Process In processes
                ' This asks each matching process to close its main window. Nothing is killed, so
                ' a process that ignores the request keeps running.
                proc.CloseMainWindow()
            Next
        End If

    End Sub

End Module

Partial Public Class MyWebClient

    ReadOnly Property Request As System.Net.HttpWebRequest
        Get
            Return mRequest
        End Get
    End Property
    ReadOnly Property Response As System.Net.HttpWebResponse
        Get
            Return mResponse
        End Get
    End Property

    ''' <summary>
    ''' Sends the request and writes the response body to the file given. False when the request,
    ''' the response or the write failed; LastError says why.
    ''' </summary>
    Function Download() As Boolean
        If Not Connect() Then Return False
        DownloadOK = True
        DoThread(AddressOf DoDownload)
        mResponse.Close()
        Return DownloadOK
    End Function

    ''' <summary>
    ''' Sends the request and returns the response body; when the request, the response or the read
    ''' failed, throws with LastError.
    ''' </summary>
    Function DownloadString() As String
        If Not Connect() Then Throw New Exception(LastError)
        mData = Nothing
        Try
            DoThread(AddressOf DoDownloadToString)
        Finally
            mResponse.Close()
        End Try
        If mData Is Nothing Then Throw New Exception(LastError)
        Return mData
    End Function

    Private Function Connect() As Boolean
        DoThread(AddressOf DoGetRequest)
        If mRequest Is Nothing Then Return False
        DoThread(AddressOf DoGetResponse)
        Return mResponse IsNot Nothing
    End Function
End Class
