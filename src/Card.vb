Public Class Card

    Dim mGame As Game


    Private Shared seeds As New Random


    Public Seed As Integer
    Public ID As Integer

    Public Sub New(_game As Game, _id As Integer)
        Seed = seeds.Next
        ID = _id
        mGame = _game
        FillCard(_game)
    End Sub

    Public Sub New(_game As Game, _id As Integer, _seed As Integer)
        Seed = _seed
        ID = _id
        mGame = _game
        FillCard(_game)
    End Sub


    Private Sub FillCard(_game As Game)

        ' Never change seed inside same card
        Rounds = New List(Of CardRound)
        Dim Rnd As New Random(Seed)

        For r As Integer = 0 To _game.Rounds.Count - 1

            Dim _round As Round = _game.Rounds(r)
            Dim Rows As Integer = _round.Magazine.Count / _round.Columns
            Dim newRound As CardRound = New CardRound

            For c As Integer = 0 To _round.Columns - 1

                Dim newColumn As CardColumn = New CardColumn
                Dim colTracks As New List(Of Track)
                For Each _track As Track In _round.Magazine
                    If _track.CardColumn = c Then
                        colTracks.Add(_track)
                    End If
                Next

                Dim picks As List(Of Integer) = GetPicks(Rnd, _round.Rows, 0, colTracks.Count)

                For Each pick As Integer In picks
                    newColumn.Cells.Add(colTracks.Item(pick))
                Next
                newRound.Columns.Add(newColumn)
            Next
            Rounds.Add(newRound)
        Next

    End Sub

    Public Rounds As List(Of CardRound)


End Class

Public Class CardRound
    Public Columns As New List(Of CardColumn)

End Class
Public Class CardColumn
    Public Cells As New List(Of Track)

End Class
