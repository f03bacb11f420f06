' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' JSON reading and writing with the same serializer the program uses.
Imports System.IO
Imports System.Runtime.Serialization.Json
Imports System.Text

Public Module JsonText
    Public Function Write(o As Object) As String
        Using ms As New MemoryStream
            Dim ds As New DataContractJsonSerializer(o.GetType())
            ds.WriteObject(ms, o)
            Return Encoding.UTF8.GetString(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Writes every character past ASCII as \uXXXX. It is the same JSON, and a reader that decodes
    ''' UTF-8 piece by piece (the program reads 1024 bytes at a time) cannot split a character.
    ''' </summary>
    Public Function AsciiOnly(json As String) As String
        Dim sb As New StringBuilder(json.Length)
        For Each c In json
            If AscW(c) < 128 Then sb.Append(c) Else sb.Append("\u").Append(AscW(c).ToString("x4"))
        Next
        Return sb.ToString()
    End Function

    Public Function Read(Of T)(text As String) As T
        Using ms As New MemoryStream(Encoding.UTF8.GetBytes(text))
            Dim ds As New DataContractJsonSerializer(GetType(T))
            Return DirectCast(ds.ReadObject(ms), T)
        End Using
    End Function

    Public Function ReadFile(Of T)(path As String) As T
        Return Read(Of T)(File.ReadAllText(path, Encoding.UTF8))
    End Function

    ''' <summary>Writes beside the file and then replaces it, so a crash leaves the old file whole.</summary>
    Public Sub WriteFile(path As String, o As Object)
        Dim temp As String = path & ".new"
        File.WriteAllText(temp, Write(o), New UTF8Encoding(False))
        If File.Exists(path) Then File.Delete(path)
        File.Move(temp, path)
    End Sub
End Module
