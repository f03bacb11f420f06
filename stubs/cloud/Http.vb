' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' plain HTTP/1.1 requests and replies over any stream (the proxy socket or the TLS tunnel).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Class HttpRequest
    Public Method As String
    Public Target As String
    Public Version As String
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte() = New Byte() {}

    Public Function Header(name As String) As String
        Dim v As String = Nothing
        Return If(Headers.TryGetValue(name, v), v, "")
    End Function

    ''' <summary>The target without its query string.</summary>
    Public ReadOnly Property Path As String
        Get
            Dim q = Target.IndexOf("?"c)
            Return If(q < 0, Target, Target.Substring(0, q))
        End Get
    End Property

    Public ReadOnly Property Query As String
        Get
            Dim q = Target.IndexOf("?"c)
            Return If(q < 0, "", Target.Substring(q + 1))
        End Get
    End Property

    ''' <summary>Whether the client wants the connection kept after the reply.</summary>
    Public ReadOnly Property KeepAlive As Boolean
        Get
            Dim c As String = (Header("Connection") & "," & Header("Proxy-Connection")).ToLowerInvariant()
            If c.Contains("close") Then Return False
            Return Version <> "HTTP/1.0" OrElse c.Contains("keep-alive")
        End Get
    End Property

    ''' <summary>
    ''' Reads one request: line, headers and body (Content-Length or chunked). Answers
    ''' "Expect: 100-continue" before reading the body. Nothing when the stream ends first.
    ''' </summary>
    Public Shared Function Read(s As Stream) As HttpRequest
        Dim line = ReadLine(s)
        While line IsNot Nothing AndAlso line = ""
            line = ReadLine(s)
        End While
        If line Is Nothing Then Return Nothing
        Dim parts = line.Split(" "c)
        If parts.Length <> 3 Then Throw New IOException("Bad request line: " & line)
        Dim r As New HttpRequest With {.Method = parts(0).ToUpperInvariant(), .Target = parts(1), .Version = parts(2).ToUpperInvariant()}
        Do
            line = ReadLine(s)
            If line Is Nothing Then Return Nothing
            If line = "" Then Exit Do
            Dim colon = line.IndexOf(":"c)
            If colon > 0 Then r.Headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
        Loop
        Dim chunked As Boolean = r.Header("Transfer-Encoding").ToLowerInvariant().Contains("chunked")
        Dim length As Integer = 0
        Integer.TryParse(r.Header("Content-Length"), length)
        If (chunked OrElse length > 0) AndAlso r.Header("Expect").ToLowerInvariant() = "100-continue" Then
            Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            s.Write(cont, 0, cont.Length)
            s.Flush()
        End If
        If chunked Then
            Using body As New MemoryStream
                Do
                    Dim size = Convert.ToInt32(ReadLine(s).Split(";"c)(0).Trim(), 16)
                    If size = 0 Then Exit Do
                    Dim chunk = ReadExactly(s, size)
                    body.Write(chunk, 0, chunk.Length)
                    ReadLine(s)
                Loop
                Do
                    line = ReadLine(s)
                Loop Until String.IsNullOrEmpty(line)
                r.Body = body.ToArray()
            End Using
        ElseIf length > 0 Then
            r.Body = ReadExactly(s, length)
        End If
        Return r
    End Function

    ''' <summary>One line without its CR LF, byte by byte so nothing past it is taken; Nothing at the end.</summary>
    Private Shared Function ReadLine(s As Stream) As String
        Dim bytes As New List(Of Byte)
        Do
            Dim b = s.ReadByte()
            If b < 0 Then Return If(bytes.Count = 0, Nothing, Encoding.ASCII.GetString(bytes.ToArray()))
            If b = 10 Then Exit Do
            bytes.Add(CByte(b))
            If bytes.Count > 16384 Then Throw New IOException("Header line too long")
        Loop
        If bytes.Count > 0 AndAlso bytes(bytes.Count - 1) = 13 Then bytes.RemoveAt(bytes.Count - 1)
        Return Encoding.ASCII.GetString(bytes.ToArray())
    End Function

    Private Shared Function ReadExactly(s As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n = s.Read(buffer, done, count - done)
            If n <= 0 Then Throw New EndOfStreamException("Body cut short")
            done += n
        End While
        Return buffer
    End Function
End Class

Public Class HttpReply
    Public Status As Integer
    Public ContentType As String
    Public Body As Byte()

    Public Sub New(status As Integer, contentType As String, body As Byte())
        Me.Status = status
        Me.ContentType = contentType
        Me.Body = body
    End Sub

    Public Shared Function Text(status As Integer, message As String) As HttpReply
        Return New HttpReply(status, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes(message & vbLf))
    End Function

    Private Shared Function Reason(status As Integer) As String
        Select Case status
            Case 200 : Return "OK"
            Case 400 : Return "Bad Request"
            Case 403 : Return "Forbidden"
            Case 404 : Return "Not Found"
            Case 405 : Return "Method Not Allowed"
            Case 500 : Return "Internal Server Error"
        End Select
        Return "Error"
    End Function

    Public Sub Send(s As Stream, keepAlive As Boolean)
        Dim head As New StringBuilder
        head.Append("HTTP/1.1 ").Append(Status).Append(" ").Append(Reason(Status)).Append(vbCrLf)
        head.Append("Content-Type: ").Append(ContentType).Append(vbCrLf)
        head.Append("Content-Length: ").Append(Body.Length).Append(vbCrLf)
        head.Append("Connection: ").Append(If(keepAlive, "keep-alive", "close")).Append(vbCrLf)
        head.Append(vbCrLf)
        Dim h = Encoding.ASCII.GetBytes(head.ToString())
        s.Write(h, 0, h.Length)
        s.Write(Body, 0, Body.Length)
        s.Flush()
    End Sub
End Class
