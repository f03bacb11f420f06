Public Module Utils
    ''' <summary>
    ''' Formats seconds as a time span. "MMSS" gives m:ss (65 gives "1:05"); "HHMMSS" gives h:mm:ss.
    ''' </summary>
    Public Function FixTimespan(ByVal seconds As Single, ByVal format As String) As String
        Dim ts As TimeSpan = TimeSpan.FromSeconds(Math.Max(0, Math.Floor(seconds)))
        If format = "HHMMSS" Then Return CInt(Math.Floor(ts.TotalHours)) & ":" & ts.ToString("mm\:ss")
        Return CInt(Math.Floor(ts.TotalMinutes)) & ":" & ts.ToString("ss")
    End Function
End Module
