Imports System.IO
Imports System.Net

''' <summary>
''' The local web server of the game screen: files under the root, and /screen?id=ID, the game
''' state for an allowed screen, encrypted with that screen's key.
''' </summary>
Public Class MyWebServer
    Private mRoot As String
    Private mListener As New HttpListener

    Public Sub New(root As String, port As Integer)
        mRoot = root
        mListener.Prefixes.Add("http://localhost:" & port & "/")
        mListener.Start()
        Dim t As New Threading.Thread(AddressOf Listen)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Listen()
        While mListener.IsListening
            Dim context As HttpListenerContext
            Try
                context = mListener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(context))
        End While
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim body As Byte() = Nothing
        Dim status As Integer = 200
        Try
            Dim local As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c)
            Dim file As String = mRoot & local.Replace("/", "\")
            If local = "screen" Then
                status = AnswerScreen(context.Request.QueryString("id"), body)
            ElseIf local.Split("/"c, "\"c).Contains("..") OrElse Not IO.File.Exists(file) Then
                status = 404
            Else
                body = IO.File.ReadAllBytes(file)
                context.Response.ContentType = System.Web.MimeMapping.GetMimeMapping(local)
            End If
        Catch ex As Exception
            status = 500
        End Try
        context.Response.StatusCode = status
        If body IsNot Nothing Then context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' A screen neither allowed nor blocked is put to the DJ first.
    ''' </summary>
    Private Function AnswerScreen(id As String, ByRef body As Byte()) As Integer
        Dim s As Screen = Screens.Find(id)
        If s Is Nothing Then Return 404
        If Not s.Allow And Not s.Ignore Then
            Dim owner As Form = If(fGame, Application.OpenForms(0))
            owner.Invoke(Sub()
                             Dim prompt As New AllowScreenPrompt With {.screen = s}
                             prompt.ShowDialog(owner)
                         End Sub)
        End If
        If Not s.Allow Then Return 403
        body = Text.Encoding.UTF8.GetBytes(XMLUtil.Encrypt(s.Initialization, s.Key, s.IV))
        Return 200
    End Function

    ''' <summary>
    ''' Lets the DJ pick the game screen program, kept as the WebBrowser setting.
    ''' </summary>
    Public Sub FindBrowserInternal()
        Dim f As New BrowserSelect
        If f.ShowDialog() = DialogResult.OK AndAlso f.browserPath IsNot Nothing Then
            BingoProperties("WebBrowser") = f.browserPath
        End If
        f.Dispose()
    End Sub
End Class
