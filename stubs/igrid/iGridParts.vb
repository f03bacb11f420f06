' Stand-in for the column, row, cell and style classes of 10Tec iGrid, each over a DataGridView part.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace TenTec.Windows.iGridLib

    Public Class iGCellStyle
        ' The flag is accepted and not used.
        Public Sub New(flag As Boolean)
        End Sub

        Public Property Font As Font
    End Class

    Public Class iGColHdrStyle
        ' The flag is accepted and not used.
        Public Sub New(flag As Boolean)
        End Sub
    End Class

    ' What a new column is made from.
    Public Class iGColPattern
        Public Property CellStyle As iGCellStyle
        Public Property ColHdrStyle As iGColHdrStyle
        Public Property IncludeInSelect As Boolean = True
        Public Property Key As String
        Public Property Text As String
        Public Property Width As Integer = 100
    End Class

    Public Class iGCol
        Private ReadOnly _cellStyle As iGCellStyle

        Friend Sub New(cellStyle As iGCellStyle)
            If cellStyle Is Nothing Then cellStyle = New iGCellStyle(False)
            _cellStyle = cellStyle
        End Sub

        Public ReadOnly Property CellStyle As iGCellStyle
            Get
                Return _cellStyle
            End Get
        End Property
    End Class

    Public Class iGColCollection
        Private ReadOnly _view As DataGridView
        Private ReadOnly _list As New List(Of iGCol)

        Friend Sub New(view As DataGridView)
            _view = view
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As iGCol
            Get
                Return _list(index)
            End Get
        End Property

        ''' <summary>
        ''' A pattern's IncludeInSelect and ColHdrStyle are taken but never applied, so every column
        ''' here can be selected and every header is drawn the same. In iGrid, a column made with
        ''' IncludeInSelect False stays out of the selection.
        ''' </summary>
        Public Sub AddRange(patterns As iGColPattern())
            For Each p As iGColPattern In patterns
                Dim c As New iGCol(p.CellStyle)
                Dim dc As New DataGridViewTextBoxColumn()
                dc.Name = p.Key
                dc.HeaderText = p.Text
                dc.Width = Math.Max(dc.MinimumWidth, p.Width)
                dc.ValueType = GetType(String)
                dc.SortMode = DataGridViewColumnSortMode.NotSortable
                dc.Tag = c
                _view.Columns.Add(dc)
                _list.Add(c)
            Next
        End Sub
    End Class

    Public Class iGCell
        Private ReadOnly _cell As DataGridViewCell

        Friend Sub New(cell As DataGridViewCell)
            _cell = cell
        End Sub

        ' Nothing unless this cell was given a font of its own.
        Public Property Font As Font
            Get
                If _cell.HasStyle Then Return _cell.Style.Font
                Return Nothing
            End Get
            Set(value As Font)
                _cell.Style.Font = value
            End Set
        End Property

        Public Property Value As Object
            Get
                ' An edit still open in this cell is taken first, so the typed text is read.
                If _cell.IsInEditMode Then _cell.DataGridView.EndEdit()
                Return _cell.Value
            End Get
            Set(value As Object)
                _cell.Value = value
            End Set
        End Property
    End Class

    Public Class iGRow
        Private ReadOnly _row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            _row = row
        End Sub

        Public Property Key As String

        ' The cell of this row in the column with the given key.
        Public ReadOnly Property Cells(colKey As String) As iGCell
            Get
                Return New iGCell(_row.Cells(iGCellCollection.ColumnIndex(_row.DataGridView, colKey)))
            End Get
        End Property
    End Class

    Public Class iGRowCollection
        Implements IEnumerable(Of iGRow)

        Private ReadOnly _view As DataGridView

        Friend Sub New(view As DataGridView)
            _view = view
        End Sub

        Public Sub Clear()
            _view.Rows.Clear()
        End Sub

        ''' <summary>
        ''' This stub's row collection can only clear, add and enumerate. 10Tec iGrid's row
        ''' collection also has a Count and an indexer, which this stub does not have.
        ''' </summary>
        Public Function Add() As iGRow
            Dim index As Integer = _view.Rows.Add()
            Dim dr As DataGridViewRow = _view.Rows(index)
            Dim r As New iGRow(dr)
            dr.Tag = r
            Return r
        End Function

        Public Iterator Function GetEnumerator() As IEnumerator(Of iGRow) Implements IEnumerable(Of iGRow).GetEnumerator
            For i As Integer = 0 To _view.Rows.Count - 1
                Yield DirectCast(_view.Rows(i).Tag, iGRow)
            Next
        End Function

        Private Function GetEnumeratorUntyped() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ' The grid's cells, by row and column index or by row key and column key.
    Public Class iGCellCollection
        Private ReadOnly _view As DataGridView

        Friend Sub New(view As DataGridView)
            _view = view
        End Sub

        Default Public ReadOnly Property Item(rowIndex As Integer, colIndex As Integer) As iGCell
            Get
                Return New iGCell(_view.Rows(rowIndex).Cells(colIndex))
            End Get
        End Property

        Default Public ReadOnly Property Item(rowKey As String, colKey As String) As iGCell
            Get
                For i As Integer = 0 To _view.Rows.Count - 1
                    Dim r As iGRow = TryCast(_view.Rows(i).Tag, iGRow)
                    If r IsNot Nothing AndAlso String.Equals(r.Key, rowKey, StringComparison.Ordinal) Then
                        Return New iGCell(_view.Rows(i).Cells(ColumnIndex(_view, colKey)))
                    End If
                Next
                Throw New ArgumentException("No row has the key '" & rowKey & "'.", NameOf(rowKey))
            End Get
        End Property

        Friend Shared Function ColumnIndex(view As DataGridView, colKey As String) As Integer
            For Each c As DataGridViewColumn In view.Columns
                If String.Equals(c.Name, colKey, StringComparison.Ordinal) Then Return c.Index
            Next
            Throw New ArgumentException("No column has the key '" & colKey & "'.", NameOf(colKey))
        End Function
    End Class

End Namespace
