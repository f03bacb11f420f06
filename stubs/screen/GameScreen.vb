' Stand-in for the game screen program, a host that can't be had here. Run as
' GameScreen.exe URL, like the real one: it records the URL in screen.log of the working folder,
' loads the page and the screen's xid script once, and then asks for the game state (/screen?id=ID)
' every second until it is closed, as the page does; it records each status there and keeps the
' latest state in screen-state.txt. stubs/env.sh bundles it into a native program with mkbundle,
' so that it runs under its own process name, as the real program does.
Imports System.IO
Imports System.Net

Module GameScreen
    Sub Main(args As String())
        Dim url As String = args(0)
        File.AppendAllText("screen.log", url & vbLf)
        Dim page As New Uri(url)
        Dim id As String = url.Substring(url.IndexOf("xid=") + 4)
        Fetch("page", page, "screen-page.htm")
        Fetch("script", New Uri(page, "xid" & id & ".js"), "screen-xid.js")
        Do
            Fetch("state", New Uri(page, "screen?id=" & id), "screen-state.txt")
            Threading.Thread.Sleep(1000)
        Loop
    End Sub

    ''' <summary>
    ''' Keeps what the address answers in the file and records its status in screen.log.
    ''' </summary>
    Private Sub Fetch(what As String, address As Uri, file As String)
        Dim status As Integer = 200
        Try
            Dim web As New WebClient With {.Proxy = Nothing}
            web.DownloadFile(address, file)
        Catch ex As WebException When ex.Response IsNot Nothing
            status = CInt(DirectCast(ex.Response, HttpWebResponse).StatusCode)
        End Try
        IO.File.AppendAllText("screen.log", what & " " & status & vbLf)
    End Sub
End Module
