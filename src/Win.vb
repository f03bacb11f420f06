''' <summary>
''' Pairs a win type with its filled-cell grid and a checked flag.
''' </summary>
Public Class Win
    Public Name As WinTypes
    Public Checked As Boolean

    Public filled(,) As Boolean


    Public Sub New(_Name As WinTypes, _filled(,) As Boolean)
        Name = _Name
        filled = _filled
    End Sub
End Class
