' Stand-in for Telerik UI for WinForms, built on WinForms controls: a list of rows, bound or filled by hand.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' A Panel holding an owner-drawn ListBox that shows the visible Items. In DetailsView each row is
    ''' drawn as the visible Columns. DataSource (a DataSet with DataMember naming the table, a
    ''' DataTable or a DataView) fills Items and Columns and keeps them up to date.
    ''' </summary>
    Public Class RadListView
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly myList As New ListBox()
        Private ReadOnly myHeader As New Panel()
        Private ReadOnly myItems As ListViewDataItemCollection
        Private ReadOnly myColumns As ListViewColumnCollection
        Private ReadOnly mySelectedItems As ListViewSelectedItemCollection
        Private ReadOnly myElement As RadListViewElement
        Private mySelected As ListViewDataItem
        Private myUpdating As Integer
        Private myRefilling As Boolean
        Private myBinding As Boolean
        Private myDataSource As Object
        Private myDataMember As String = ""
        Private myView As DataView
        Private myViewType As ListViewType = ListViewType.ListView
        Private myShowHeaders As Boolean = True
        Private myArbitraryHeight As Boolean
        Private myItemSpacing As Integer
        Private myItemSize As New Size(200, 20)
        Private myHeaderHeight As Single = 20

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedItemChanged As EventHandler
        Public Event CellFormatting(sender As Object, e As ListViewCellFormattingEventArgs)

        Public Sub New()
            myItems = New ListViewDataItemCollection(Me)
            myColumns = New ListViewColumnCollection(Me)
            mySelectedItems = New ListViewSelectedItemCollection(Me)
            myElement = New RadListViewElement(Me)
            BorderStyle = BorderStyle.FixedSingle
            myList.Dock = DockStyle.Fill
            myList.BorderStyle = BorderStyle.None
            myList.BackColor = SystemColors.Window
            myList.IntegralHeight = False
            myList.DrawMode = DrawMode.OwnerDrawFixed
            myHeader.Dock = DockStyle.Top
            myHeader.Visible = False
            Controls.Add(myList)
            Controls.Add(myHeader)
            AddHandler myList.DrawItem, AddressOf DrawListItem
            AddHandler myList.SelectedIndexChanged, AddressOf ListSelectionChanged
            AddHandler myHeader.Paint, AddressOf PaintHeader
        End Sub

        Public ReadOnly Property Items As ListViewDataItemCollection
            Get
                Return myItems
            End Get
        End Property

        Public ReadOnly Property Columns As ListViewColumnCollection
            Get
                Return myColumns
            End Get
        End Property

        Public ReadOnly Property SelectedItems As ListViewSelectedItemCollection
            Get
                Return mySelectedItems
            End Get
        End Property

        Public ReadOnly Property ListViewElement As RadListViewElement
            Get
                Return myElement
            End Get
        End Property

        ''' <summary>Index in Items of the selected item, or -1.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return If(mySelected Is Nothing, -1, myItems.IndexOf(mySelected))
            End Get
            Set(value As Integer)
                SelectItem(If(value >= 0 AndAlso value < myItems.Count, myItems(value), Nothing))
            End Set
        End Property

        Public Property ViewType As ListViewType
            Get
                Return myViewType
            End Get
            Set(value As ListViewType)
                myViewType = value
                OnItemsChanged()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return myDataSource
            End Get
            Set(value As Object)
                myDataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return myDataMember
            End Get
            Set(value As String)
                myDataMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Property ShowColumnHeaders As Boolean
            Get
                Return myShowHeaders
            End Get
            Set(value As Boolean)
                myShowHeaders = value
                OnItemsChanged()
            End Set
        End Property

        ''' <summary>True: rows are as high as their text needs; False: rows are ItemSize.Height high.</summary>
        Public Property AllowArbitraryItemHeight As Boolean
            Get
                Return myArbitraryHeight
            End Get
            Set(value As Boolean)
                myArbitraryHeight = value
                OnItemsChanged()
            End Set
        End Property

        ''' <summary>Pixels left empty below each row.</summary>
        Public Property ItemSpacing As Integer
            Get
                Return myItemSpacing
            End Get
            Set(value As Integer)
                myItemSpacing = Math.Max(0, value)
                OnItemsChanged()
            End Set
        End Property

        Public Property ItemSize As Size
            Get
                Return myItemSize
            End Get
            Set(value As Size)
                myItemSize = value
                OnItemsChanged()
            End Set
        End Property

        Public Property HeaderHeight As Single
            Get
                Return myHeaderHeight
            End Get
            Set(value As Single)
                myHeaderHeight = value
                OnItemsChanged()
            End Set
        End Property

        Public Property MultiSelect As Boolean
            Get
                Return myList.SelectionMode = SelectionMode.MultiExtended
            End Get
            Set(value As Boolean)
                ' With MultiSelect on, the ListBox lets several rows be selected, but only its
                ' first selected row becomes the selected item; Telerik keeps every selected item
                ' in SelectedItems.
                myList.SelectionMode = If(value, SelectionMode.MultiExtended, SelectionMode.One)
            End Set
        End Property

        ''' <summary>True: the selection colour covers the whole row, not just its first cell.</summary>
        Public Property FullRowSelect As Boolean = True
        ''' <summary>True: Items.Add selects the added item.</summary>
        Public Property SelectLastAddedItem As Boolean = True
        ' Kept for the designer and callers; the stand-in has no editing, dragging or groups.
        Public Property AllowColumnReorder As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowEdit As Boolean
        Public Property AllowDragDrop As Boolean
        Public Property AllowRemove As Boolean
        Public Property EnableKineticScrolling As Boolean
        Public Property GroupItemSize As Size
        Public Property GroupIndent As Integer
        Public Property ThemeName As String = ""

        Public Sub BeginUpdate()
            myUpdating += 1
        End Sub

        Public Sub EndUpdate()
            If myUpdating > 0 Then myUpdating -= 1
            OnItemsChanged()
        End Sub

        Public Sub SuspendUpdate()
            BeginUpdate()
        End Sub

        Public Sub ResumeUpdate()
            EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub OnItemAdded(item As ListViewDataItem)
            If SelectLastAddedItem AndAlso Not myBinding Then SelectItem(item)
            OnItemsChanged()
        End Sub

        ''' <summary>Items, their visibility or the row size changed: fill the ListBox again.</summary>
        Friend Sub OnItemsChanged()
            If mySelected IsNot Nothing AndAlso Not myItems.Contains(mySelected) Then SelectItem(Nothing)
            If myUpdating > 0 Then Return
            myRefilling = True
            myList.BeginUpdate()
            myList.Items.Clear()
            ' A ListBox row is at most 255 pixels high, so a taller row height plus spacing is cut
            ' to 255, where Telerik's rows have no such limit.
            myList.ItemHeight = Math.Max(1, Math.Min(255, RowHeight() + myItemSpacing))
            For Each item As ListViewDataItem In myItems
                If item.Visible Then myList.Items.Add(item)
            Next
            myList.EndUpdate()
            myRefilling = False
            ShowSelection()
            OnColumnsChanged()
        End Sub

        ''' <summary>Text, colour or columns changed: draw again.</summary>
        Friend Sub OnColumnsChanged()
            If myUpdating > 0 Then Return
            myHeader.Height = Math.Max(1, CInt(myHeaderHeight))
            myHeader.Visible = myViewType = ListViewType.DetailsView AndAlso myShowHeaders AndAlso myColumns.Count > 0
            myHeader.Invalidate()
            myList.Invalidate()
        End Sub

        Friend Sub OnItemLookChanged()
            If myUpdating = 0 Then myList.Invalidate()
        End Sub

        Private Function RowHeight() As Integer
            ' Every row gets this one height, taken from a line of "Ag" plus 8 pixels, and its
            ' text stays on a single line, whereas Telerik measures each item on its own.
            If myArbitraryHeight Then Return TextRenderer.MeasureText("Ag", Font).Height + 8
            ' Only ItemSize.Height is read, so the width has no effect here, though Telerik sizes
            ' IconsView items from it.
            Return myItemSize.Height
        End Function

        Private Sub SelectItem(item As ListViewDataItem)
            If item Is mySelected Then Return
            mySelected = item
            ShowSelection()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowSelection()
            If myUpdating > 0 Then Return
            myRefilling = True
            myList.ClearSelected()
            Dim shown As Integer = If(mySelected Is Nothing, -1, myList.Items.IndexOf(mySelected))
            If shown >= 0 Then myList.SetSelected(shown, True)
            myRefilling = False
        End Sub

        Private Sub ListSelectionChanged(sender As Object, e As EventArgs)
            If myRefilling Then Return
            SelectItem(TryCast(myList.SelectedItem, ListViewDataItem))
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If myItems IsNot Nothing Then OnItemsChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso myView IsNot Nothing Then RemoveHandler myView.ListChanged, AddressOf DataChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
