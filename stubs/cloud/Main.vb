' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks).
'
' Command line:  mono CloudStandIn.exe [port] [pfx] [stateDir] [dataDir]
'   port      port on 127.0.0.1 to listen on (default 8888)
'   pfx       server certificate for games.example and tracks.example, made by certs.sh
'             (default ~/.cloud-stand-in-certs/server.pfx; password "cloud")
'   stateDir  folder for credits, game instances, outbox and uploaded history (default ./cloud-state)
'   dataDir   users, catalog, tracks, art and audio (default the "data" folder beside the exe,
'             which the build copies from stubs/cloud/data)
'
' The program reaches it as its HTTP proxy (http_proxy=http://127.0.0.1:PORT): it answers
' "CONNECT games.example:443" and "CONNECT tracks.example:443" with 200, speaks TLS as those hosts
' and serves inside the tunnel:
'   POST https://games.example/bingo/WebService          the WebService (see Service.vb)
'   GET  https://tracks.example/bingo-songs/ID[-V].mp3e  encrypted tracks (see TrackFiles.vb)
' CONNECT to any other host gets 403.
'
' Test address, plain HTTP straight to 127.0.0.1:PORT (never through a tunnel):
'   POST /test/credits   form or query user=LOGIN&count=N   sets the user's credits to N
'   GET  /test/credits?user=LOGIN                           tells the user's credits
' Credits are only ever given there; every user starts with 0.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Public Module Program
    Private Const PfxPassword As String = "cloud"
    Private Cert As X509Certificate2
    Private Cloud As Service
    Private State As Store
    Private Data As DataFolder
    Private Tracks As TrackFiles

    Public Function Main(args As String()) As Integer
        Dim port As Integer = 8888
        If args.Length > 0 AndAlso Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("Usage: CloudStandIn.exe [port] [pfx] [stateDir] [dataDir]")
            Return 2
        End If
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim pfx As String = If(args.Length > 1, args(1), Path.Combine(home, ".cloud-stand-in-certs", "server.pfx"))
        Dim stateDir As String = If(args.Length > 2, args(2), "cloud-state")
        Dim dataDir As String = If(args.Length > 3, args(3), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))

        Cert = New X509Certificate2(pfx, PfxPassword)
        Data = New DataFolder(dataDir)
        State = New Store(stateDir)
        Tracks = New TrackFiles(Data)
        Cloud = New Service(Data, State, Tracks)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Cloud stand-in on 127.0.0.1:{0}, data {1}, state {2}", port, Path.GetFullPath(dataDir), Path.GetFullPath(stateDir))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    Private Sub Serve(client As TcpClient)
        Try
            Using client
                client.ReceiveTimeout = 120000
                client.SendTimeout = 120000
                Dim s As Stream = client.GetStream()
                Dim first = HttpRequest.Read(s)
                If first Is Nothing Then Return
                If first.Method = "CONNECT" Then
                    Dim host As String = first.Target.ToLowerInvariant()
                    If host <> "games.example:443" AndAlso host <> "tracks.example:443" Then
                        HttpReply.Text(403, "This proxy only reaches games.example and tracks.example").Send(s, False)
                        Return
                    End If
                    Dim ok = Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    s.Write(ok, 0, ok.Length)
                    s.Flush()
                    Using tls As New SslStream(s, False)
                        tls.AuthenticateAsServer(Cert, False, SslProtocols.Tls12, False)
                        ServeRequests(tls, Nothing, host.Substring(0, host.IndexOf(":"c)))
                    End Using
                Else
                    ServeRequests(s, first, Nothing)
                End If
            End Using
        Catch ex As IOException
            ' The client went away or timed out.
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>Answers requests until the client closes. host is the tunnel's host, Nothing for plain HTTP.</summary>
    Private Sub ServeRequests(s As Stream, first As HttpRequest, host As String)
        Dim request = If(first, HttpRequest.Read(s))
        While request IsNot Nothing
            Dim reply As HttpReply
            Try
                reply = If(host Is Nothing, TestAnswer(request), TunnelAnswer(host, request))
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                reply = HttpReply.Text(500, ex.Message)
            End Try
            reply.Send(s, request.KeepAlive)
            If Not request.KeepAlive Then Return
            request = HttpRequest.Read(s)
        End While
    End Sub

    Private Function TunnelAnswer(host As String, r As HttpRequest) As HttpReply
        If host = "games.example" AndAlso r.Path = "/bingo/WebService" Then
            If r.Method <> "POST" Then Return HttpReply.Text(405, "POST only")
            Return Cloud.Answer(r.Body)
        End If
        If host = "tracks.example" AndAlso r.Path.StartsWith("/bingo-songs/") Then
            If r.Method <> "GET" Then Return HttpReply.Text(405, "GET only")
            Dim m = RegularExpressions.Regex.Match(r.Path.Substring("/bingo-songs/".Length), "^(\d+)(?:-(\d+))?\.mp3e$")
            If m.Success Then
                Dim version As Integer = If(m.Groups(2).Success, Integer.Parse(m.Groups(2).Value), 0)
                Dim bytes = Tracks.FileBytes(Integer.Parse(m.Groups(1).Value), version)
                Console.WriteLine("{0} GET {1}: {2}", DateTime.Now.ToString("HH:mm:ss"), r.Path, If(bytes Is Nothing, 404, 200))
                If bytes IsNot Nothing Then Return New HttpReply(200, "application/octet-stream", bytes)
            End If
        End If
        Return HttpReply.Text(404, "Not found")
    End Function

    ''' <summary>The test address; plain HTTP to this stand-in only.</summary>
    Private Function TestAnswer(r As HttpRequest) As HttpReply
        Dim target As String = r.Target
        If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
            ' A proxy-style request: only to this stand-in itself.
            Dim u As Uri = Nothing
            If Not Uri.TryCreate(target, UriKind.Absolute, u) OrElse Not (u.Host = "127.0.0.1" OrElse u.Host = "localhost") Then
                Return HttpReply.Text(403, "This proxy only tunnels (CONNECT) to games.example and tracks.example")
            End If
            target = u.PathAndQuery
        End If
        Dim q = target.IndexOf("?"c)
        Dim path As String = If(q < 0, target, target.Substring(0, q))
        If path <> "/test/credits" Then Return HttpReply.Text(404, "Not found")
        Dim form = ParseForm(If(q < 0, "", target.Substring(q + 1)) & "&" & Encoding.UTF8.GetString(r.Body))
        Dim user = Data.FindUser(If(form("user"), ""))
        If user Is Nothing Then Return HttpReply.Text(404, "Unknown user")
        If r.Method = "POST" Then
            Dim count As Integer
            If Not Integer.TryParse(form("count"), count) OrElse count < 0 Then Return HttpReply.Text(400, "count must be a whole number, 0 or more")
            State.SetCredits(user.Login, count)
            Console.WriteLine("{0} test: credits of {1} set to {2}", DateTime.Now.ToString("HH:mm:ss"), user.Login, count)
        ElseIf r.Method <> "GET" Then
            Return HttpReply.Text(405, "GET or POST")
        End If
        Dim json = "{""User"":""" & user.Login & """,""Credits"":" & State.Credits(user.Login) & "}"
        Return New HttpReply(200, "application/json; charset=utf-8", Encoding.UTF8.GetBytes(json))
    End Function

    ''' <summary>name=value pairs joined by "&amp;", URL-decoded; a name given twice keeps the last value.</summary>
    Private Function ParseForm(text As String) As Collections.Generic.Dictionary(Of String, String)
        Dim d As New Collections.Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        d("user") = Nothing
        d("count") = Nothing
        For Each pair In text.Split("&"c)
            Dim eq = pair.IndexOf("="c)
            If eq <= 0 Then Continue For
            d(Decode(pair.Substring(0, eq))) = Decode(pair.Substring(eq + 1))
        Next
        Return d
    End Function

    Private Function Decode(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+", " ")).Trim()
    End Function
End Module
