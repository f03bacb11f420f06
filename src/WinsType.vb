''' <summary>
''' Builds a catalogue of winning patterns on a 3-row by 5-column grid, grouped by pattern kind. The
''' constructor creates each Win from a WinTypes value and a Boolean mask, where True marks a cell
''' that must be covered. It then hands the Win to Add, which files it under its Name in Board. A
''' kind with several placements, such as lines or corners, therefore holds a list of several masks,
''' and callers look up Board by kind to get them.
''' </summary>
Public Class WinsType

    ''' <summary>
    ''' Maps each pattern kind to its masks in the order the constructor adds them; a kind never
    ''' added has no key.
    ''' </summary>
    Public Board As Dictionary(Of WinTypes, List(Of Win))

    Public Sub New()
        Board = New Dictionary(Of WinTypes, List(Of Win))

        ' New Boolean(2, 4) sets upper bounds 2 and 4, giving 3 rows by 5 columns with the row
        ' index first; this mask is the top row fully covered.
        Me.Add(New Win(WinTypes.OneLine, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {False, False, False, False, False}, _
            {False, False, False, False, False}}))
        Me.Add(New Win(WinTypes.OneLine, New Boolean(2, 4) { _
            {False, False, False, False, False}, _
            {True, True, True, True, True}, _
            {False, False, False, False, False}}))
        Me.Add(New Win(WinTypes.OneLine, New Boolean(2, 4) { _
            {False, False, False, False, False}, _
            {False, False, False, False, False}, _
            {True, True, True, True, True}}))

        ' Each two-line mask covers one of the three possible pairs of rows: top and middle, top
        ' and bottom, then middle and bottom.
        Me.Add(New Win(WinTypes.TwoLines, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {True, True, True, True, True}, _
            {False, False, False, False, False}}))
        Me.Add(New Win(WinTypes.TwoLines, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {False, False, False, False, False}, _
            {True, True, True, True, True}}))
        Me.Add(New Win(WinTypes.TwoLines, New Boolean(2, 4) { _
            {False, False, False, False, False}, _
            {True, True, True, True, True}, _
            {True, True, True, True, True}}))

        ' The checkerboard marks cells whose row plus column is even, for example (0,0), (1,1) and
        ' (2,4), which gives 8 of the 15 cells.
        Me.Add(New Win(WinTypes.Checkerboard, New Boolean(2, 4) { _
            {True, False, True, False, True}, _
            {False, True, False, True, False}, _
            {True, False, True, False, True}}))

        Me.Add(New Win(WinTypes.FullHouse, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {True, True, True, True, True}, _
            {True, True, True, True, True}}))

        Me.Add(New Win(WinTypes.Frame, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {True, False, False, False, True}, _
            {True, True, True, True, True}}))

        ' The four corner masks each pair a full top or bottom row with the left or right column
        ' running to the opposite edge.
        Me.Add(New Win(WinTypes.Corner, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {True, False, False, False, False}, _
            {True, False, False, False, False}}))
        Me.Add(New Win(WinTypes.Corner, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {False, False, False, False, True}, _
            {False, False, False, False, True}}))
        Me.Add(New Win(WinTypes.Corner, New Boolean(2, 4) { _
            {True, False, False, False, False}, _
            {True, False, False, False, False}, _
            {True, True, True, True, True}}))
        Me.Add(New Win(WinTypes.Corner, New Boolean(2, 4) { _
            {False, False, False, False, True}, _
            {False, False, False, False, True}, _
            {True, True, True, True, True}}))

        Me.Add(New Win(WinTypes.LetterT, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {False, False, True, False, False}, _
            {False, False, True, False, False}}))

        Me.Add(New Win(WinTypes.LetterH, New Boolean(2, 4) { _
            {True, False, False, False, True}, _
            {True, True, True, True, True}, _
            {True, False, False, False, True}}))

        Me.Add(New Win(WinTypes.LetterI, New Boolean(2, 4) { _
            {True, True, True, True, True}, _
            {False, False, True, False, False}, _
            {True, True, True, True, True}}))

        Me.Add(New Win(WinTypes.LetterU, New Boolean(2, 4) { _
            {True, False, False, False, True}, _
            {True, False, False, False, True}, _
            {True, True, True, True, True}}))

        Me.Add(New Win(WinTypes.LetterV, New Boolean(2, 4) { _
            {True, False, False, False, True}, _
            {False, True, False, True, False}, _
            {False, False, True, False, False}}))

        Me.Add(New Win(WinTypes.Cross, New Boolean(2, 4) { _
            {False, False, True, False, False}, _
            {True, True, True, True, True}, _
            {False, False, True, False, False}}))

        Me.Add(New Win(WinTypes.Pyramid, New Boolean(2, 4) { _
            {False, False, True, False, False}, _
            {False, True, True, True, False}, _
            {True, True, True, True, True}}))
    End Sub

    ''' <summary>
    ''' Add creates the list the first time a kind appears and then appends to it, so an identical
    ''' mask added twice would be stored twice.
    ''' </summary>
    Private Sub Add(ByVal winItem As Win)
        If Not Board.ContainsKey(winItem.Name) Then
            Board.Add(winItem.Name, New List(Of Win))
        End If
        Board(winItem.Name).Add(winItem)
    End Sub

End Class
