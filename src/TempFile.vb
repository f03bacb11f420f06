''' <summary>
''' Hands out temporary file names and remembers each one, so CleanTemp can delete them all and
''' start a fresh list.
''' </summary>
Module TempFile

    Private TempFiles As New List(Of String)

    Public Function GetTempFile() As String
        Dim f As String = FileIO.FileSystem.GetTempFileName
        TempFiles.Add(f)
        Return f
    End Function

    Public Sub CleanTemp()
        For Each f As String In TempFiles
            FileIO.FileSystem.DeleteFile(f)
        Next
        TempFiles = New List(Of String)
    End Sub

End Module
