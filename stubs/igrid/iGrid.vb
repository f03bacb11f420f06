' Stand-in for 10Tec iGrid, on a WinForms DataGridView: columns with header text and width, rows with
' keys, and cells the program and the user can both change.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace TenTec.Windows.iGridLib

    Public Enum iGControlPaintAppearance
        Office2010 = 0
    End Enum

    Public Class iGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _view As DataGridView
        Private ReadOnly _header As iGHeader
        Private ReadOnly _cols As iGColCollection
        Private ReadOnly _rows As iGRowCollection
        Private ReadOnly _cells As iGCellCollection

        Public Sub New()
            _view = New DataGridView()
            _view.Dock = DockStyle.Fill
            _view.AllowUserToAddRows = False
            _view.AllowUserToDeleteRows = False
            _view.AllowUserToOrderColumns = False
            _view.RowHeadersVisible = False
            _view.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' A cleared cell reads back as an empty string, not DBNull.
            _view.DefaultCellStyle.DataSourceNullValue = String.Empty
            AddHandler _view.CellFormatting, AddressOf ViewCellFormatting
            Controls.Add(_view)

            _header = New iGHeader(_view)
            _cols = New iGColCollection(_view)
            _rows = New iGRowCollection(_view)
            _cells = New iGCellCollection(_view)
        End Sub

        ' Kept as given; the DataGridView draws in its own way.
        Public Property Appearance As iGControlPaintAppearance = iGControlPaintAppearance.Office2010

        Public ReadOnly Property Header As iGHeader
            Get
                Return _header
            End Get
        End Property

        Public ReadOnly Property Cols As iGColCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Rows As iGRowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cells As iGCellCollection
            Get
                Return _cells
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            CType(_view, ISupportInitialize).BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            CType(_view, ISupportInitialize).EndInit()
        End Sub

        ' A column's CellStyle.Font applies to its cells that have no font of their own.
        Private Sub ViewCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            ' Of a column's style, only the Font reaches its cells in this stub. 10Tec iGrid's
            ' iGCellStyle also carries colours, alignment and other settings, and nothing here
            ' stands for them.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim col As iGCol = TryCast(_view.Columns(e.ColumnIndex).Tag, iGCol)
            If col Is Nothing OrElse col.CellStyle.Font Is Nothing Then Return
            Dim cell As DataGridViewCell = _view.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If cell.HasStyle AndAlso cell.Style.Font IsNot Nothing Then Return
            e.CellStyle.Font = col.CellStyle.Font
        End Sub
    End Class

    Public Class iGHeader
        Private ReadOnly _view As DataGridView

        Friend Sub New(view As DataGridView)
            _view = view
        End Sub

        Public Property Height As Integer
            Get
                Return _view.ColumnHeadersHeight
            End Get
            Set(value As Integer)
                _view.ColumnHeadersHeight = Math.Max(4, value)
            End Set
        End Property
    End Class

End Namespace
