' Keeps the shared web server and screen state: WebStart switches the game screen to HTML and
' builds the server only once, from the configured root and port; SendScreenClose asks windows of
' processes with the stored name to close.
Imports System.Environment

Module ModuleWeb

    Public WebServer As MyWebServer = Nothing
    Public Screens As New _Screens
    Public HTMLProcess As Process = Nothing
    Public HTMLProcessName = Nothing


    Public Sub WebStart()
        bHtmlGameScreen = True
        If WebServer Is Nothing Then
            WebServer = New MyWebServer(BingoProperties("WebServerRoot"), BingoProperties.Int("WebServerPort"))
        End If
    End Sub
    Public Sub SendScreenClose()
        If HTMLProcessName IsNot Nothing Then
            Dim processes = Process.GetProcessesByName(HTMLProcessName)
            For Each proc As Process In processes
                proc.CloseMainWindow()
            Next
        End If

    End Sub

End Module
