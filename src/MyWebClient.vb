' Sends one HTTP request per call and returns the body either as a file or as a string, while
' MyWebMeta gathers the user, password, time, version and machine ID from BingoProperties into one
' object. Each public download first runs Connect, which builds the request, turning it into a
' POST when a body was set through the SetPost methods, and then fetches the response. Each step
' runs on a background thread through DoThread, which pumps window messages while the caller waits
' and lets only one worker run at a time. Download reports failure as False, and DownloadString
' throws with LastError.
Imports System.IO
Imports TenTec
Imports System.Windows.Forms
Imports System.Web

Public Class MyWebMeta
    Inherits Json(Of MyWebMeta)
    Sub Initialize()
        ' UTC in a month/day/year, 24-hour layout with a literal GMT suffix; the invariant culture
        ' keeps the separators independent of the machine's regional settings.
        Now = DateTime.UtcNow.ToString("MM/dd/yyyy HH:mm:ss 'GMT'", System.Globalization.CultureInfo.InvariantCulture)
        ' Only the major and minor numbers, joined by a dot; build and revision are left out.
        Version = My.Application.Info.Version.Major.ToString() + "." + My.Application.Info.Version.Minor.ToString()
        User = BingoProperties("User")
        Pass = BingoProperties("Password")
        MachineID = BingoProperties.MachineID
    End Sub
    Sub New()
        Initialize()
    End Sub
    Public User As String
    Public Pass As String
    Public Now As String
    Public Version As String
    Public MachineID As String
    ''' <summary>
    ''' Initialize does not set Operation, Status, Message or Payload, so they stay Nothing until
    ''' assigned.
    ''' </summary>
    Public Operation As String
    Public Status As String
    Public Message As String
    Public Payload As String
End Class

Partial Public Class MyWebClient

    ''' <summary>
    ''' Reports through ErrorMsg and throws only when throwError is True.
    ''' </summary>
    Sub Log(message As String, Optional throwError As Boolean = False)
        ErrorMsg(message, "", False, False)
        If throwError Then Throw New Exception(message)
    End Sub
    Sub Log(message As String, e As Exception)
        ' Never throws: the exception's message is appended on a new line and reported.
        Log(message + vbNewLine + e.Message, False)
    End Sub
    Function Exists() As Boolean
        If Response Is Nothing Then Return False
        Return True
    End Function


    Sub New(url As String, file As String)
        mURL = url
        mFile = file
    End Sub

    Sub New(url As String)
        mURL = url
        mFile = Nothing
    End Sub

    Private Sub DoGetRequest()
        Try
            ' This is a process-wide setting, so it applies to every later request in the process,
            ' not only to this client's requests.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls13
            mRequest = DirectCast(System.Net.WebRequest.Create(mURL), System.Net.HttpWebRequest)
            If mPost IsNot Nothing Then
                mRequest.Method = "POST"
                ' SetPostXML bodies start with "<" and get a single root element: <A>1</A><B>2</B>
                ' is sent as <Request><A>1</A><B>2</B></Request>. Name/value bodies are sent
                ' unchanged.
                If mPost.StartsWith("<") Then mPost = "<Request>" + mPost + "</Request>"
                Dim buffer As Byte() = System.Text.Encoding.GetEncoding(1252).GetBytes(mPost)
                ' The length is taken from the encoded bytes and set before the request stream is
                ' opened.
                mRequest.ContentLength = buffer.Length
                Using PostStream As System.IO.Stream = mRequest.GetRequestStream()
                    PostStream.Write(buffer, 0, buffer.Length)
                End Using
            End If
        Catch ex As Exception
            ' Connect tests for Nothing here and stops before asking for a response.
            mRequest = Nothing
            LastError = "Error getting request " + mURL + vbNewLine + ex.Message
        Finally
            ' Set in Finally so that DoThread's wait loop ends whether the step worked or failed.
            ThreadDone = True
        End Try
    End Sub

    Function Check() As String
        ' Gives the failure reason when there is no response, and Nothing after a successful
        ' connection.
        If Response Is Nothing Then Return LastError
        Return Nothing
    End Function
    Private Sub DoGetResponse()
        Try
            mResponse = CType(mRequest.GetResponse(), System.Net.HttpWebResponse)
        Catch ex As Exception
            mResponse = Nothing
            LastError = "Error getting response " + mURL + vbNewLine + ex.Message
        Finally
            ThreadDone = True
        End Try
    End Sub

    ReadOnly Property LastModified As DateTime
        Get
            ' Needs a successful Connect first; while Response is Nothing this read cannot
            ' succeed.
            Return Response.LastModified
        End Get
    End Property

    Dim mURL As String
    Dim mFile As String
    Dim mRequest As System.Net.HttpWebRequest = Nothing
    Dim mResponse As System.Net.HttpWebResponse = Nothing

    Private fThread As System.Threading.Thread = Nothing
    Private ThreadDone As Boolean = True
    Private DownloadOK As Boolean = True
    Private mData As String = Nothing

    Private Sub DoThread(ByRef method As System.Threading.ThreadStart)
        ' ThreadDone is False while an earlier worker is still running, and a second worker would
        ' share mRequest, mResponse and mData with it.
        If ThreadDone = False Then Throw New Exception("Strange multithreading issue")
        ThreadDone = False
        fThread = New System.Threading.Thread(method)
        fThread.IsBackground = True
        fThread.Start()
        ' Pumping messages keeps the window responsive while the caller blocks, but it also lets
        ' other event handlers run during the wait.
        Application.DoEvents()
        Dim t As Integer = 250
        Dim ttl As Integer = 0
        While Not ThreadDone
            System.Threading.Thread.Sleep(t)
            Application.DoEvents()
            ttl = ttl + 1
            ' Each pass sleeps 250 ms, so the wait ends on pass 12001, about 3000 seconds (50
            ' minutes) after it began, not counting time spent in DoEvents.
            If ttl > 1000 * 12 Then
                fThread.Abort()
                ' Marking the flag done lets the next DoThread call start instead of failing its
                ' check.
                ThreadDone = True
                Throw New Exception("http request timed out.")
            End If
        End While
    End Sub

    Function Download(_file As String) As Boolean
        mFile = _file
        Return Download()
    End Function

    Private Sub DoDownload()
        Dim inStream As Stream = Nothing
        Dim writeStream As FileStream = Nothing
        Try
            inStream = mResponse.GetResponseStream()
            writeStream = New FileStream(mFile, FileMode.Create, FileAccess.Write)
            ' Buffer(1024) holds 1025 bytes; each read asks for at most 1024, and only bytesRead
            ' of them are written.
            Dim Buffer(1024) As Byte
            Dim bytesRead As Integer
            bytesRead = inStream.Read(Buffer, 0, 1024)
            Do While (bytesRead > 0)
                writeStream.Write(Buffer, 0, bytesRead)
                bytesRead = inStream.Read(Buffer, 0, 1024)
            Loop
        Catch ex As Exception
            ErrorMsg("Exception During Bingo wc.DoDownload", Request.ToString + vbNewLine + ex.Message + vbNewLine + ex.ToString() + vbNewLine + ex.StackTrace, True, True)
            ' Download returns this flag, so a failed copy becomes False after being reported
            ' through ErrorMsg and Log.
            DownloadOK = False
            Log("Error downloading " + mURL, ex)
        Finally
            ' Both streams are closed in Finally, so a failed copy still releases the file that
            ' FileMode.Create already created or emptied.
            If inStream IsNot Nothing Then inStream.Close()
            If writeStream IsNot Nothing Then
                writeStream.Flush()
                writeStream.Close()
                writeStream.Dispose()
            End If
            ThreadDone = True
        End Try
    End Sub

    Private Sub DoDownloadToString()
        Try
            ' Starting from "" means an empty body returns an empty string, whereas Nothing would
            ' be taken as a failure.
            mData = ""
            Dim inStream = mResponse.GetResponseStream()
            Dim Buffer(1024) As Byte
            ' One decoder for the whole body keeps a character split between two reads whole.
            Dim decoder = System.Text.Encoding.UTF8.GetDecoder()
            Dim chars(1024) As Char
            Dim bytesRead As Integer
            bytesRead = inStream.Read(Buffer, 0, 1024)
            Do While (bytesRead > 0)
                ' GetChars returns how many characters were decoded into chars; bytes of an
                ' unfinished character wait in the decoder for the next read.
                mData += New String(chars, 0, decoder.GetChars(Buffer, 0, bytesRead, chars, 0))
                bytesRead = inStream.Read(Buffer, 0, 1024)
            Loop
            inStream.Close()
        Catch ex As Exception
            mData = Nothing
            ' Unlike DoDownload, the failure goes on: DownloadString throws it on the caller's thread.
            LastError = "Error downloading " + mURL + vbNewLine + ex.Message
            Log(LastError)
        Finally
            ThreadDone = True
        End Try
    End Sub
    Public LastError As String = Nothing
    Dim mPost As String = Nothing
    Sub SetPostString(Val As String)
        mPost = Val
    End Sub
    Sub SetPost(Name As String, Value As String)
        'For name/value pairs
        If mPost Is Nothing Then mPost = "" Else mPost += "&"
        ' Pairs are joined with &: SetPost("a","1") then SetPost("b","2") gives a=1&b=2, with
        ' names and values added as given.
        mPost += Name + "=" + Value
    End Sub
    Sub SetPostXML(Name As String, Value As String)
        If mPost Is Nothing Then mPost = ""
        ' Elements are appended side by side with no root; DoGetRequest wraps them in Request when
        ' sending.
        mPost += "<" + Name + ">" + Value + "</" + Name + ">"
    End Sub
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
        ' Reset before each run, because only a failing DoDownload sets it to False.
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
        ' Cleared first so that a body from an earlier call can't be returned if this read fails.
        mData = Nothing
        Try
            DoThread(AddressOf DoDownloadToString)
        Finally
            ' Closed in Finally, so the response is released even when DoThread throws on timeout.
            mResponse.Close()
        End Try
        If mData Is Nothing Then Throw New Exception(LastError)
        Return mData
    End Function

    Private Function Connect() As Boolean
        ' Two worker runs in order: the request with any POST body first, then the response, and
        ' each run finishes before the next begins.
        DoThread(AddressOf DoGetRequest)
        If mRequest Is Nothing Then Return False
        DoThread(AddressOf DoGetResponse)
        Return mResponse IsNot Nothing
    End Function
End Class
