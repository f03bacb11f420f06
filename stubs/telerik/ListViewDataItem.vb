' Stand-in for Telerik UI for WinForms, built on WinForms controls: the rows of a RadListView.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Drawing

Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' One row of a RadListView. A row made by data binding carries its data row; item(i) reads
    ''' column i of it.
    ''' </summary>
    Public Class ListViewDataItem
        Private myText As String = ""
        Private myForeColor As Color = Color.Empty
        Private myVisible As Boolean = True
        Friend Owner As RadListView
        Friend Row As DataRowView

        Public Property Text As String
            Get
                Return myText
            End Get
            Set(value As String)
                myText = If(value, "")
                If Owner IsNot Nothing Then Owner.OnItemLookChanged()
            End Set
        End Property

        ''' <summary>Colour of the text; Color.Empty uses the list's ForeColor.</summary>
        Public Property ForeColor As Color
            Get
                Return myForeColor
            End Get
            Set(value As Color)
                myForeColor = value
                If Owner IsNot Nothing Then Owner.OnItemLookChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return myVisible
            End Get
            Set(value As Boolean)
                If myVisible = value Then Return
                myVisible = value
                If Owner IsNot Nothing Then Owner.OnItemsChanged()
            End Set
        End Property

        ''' <summary>The value of column index of the bound data row; Nothing for an unbound item.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                If Row Is Nothing Then Return Nothing
                Return Row(index)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return myText
        End Function
    End Class

    ''' <summary>The Items of a RadListView; every change is shown by the list.</summary>
    Public Class ListViewDataItemCollection
        Inherits Collection(Of ListViewDataItem)

        Private ReadOnly myOwner As RadListView

        Friend Sub New(owner As RadListView)
            myOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ListViewDataItem)
            item.Owner = myOwner
            MyBase.InsertItem(index, item)
            myOwner.OnItemAdded(item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ListViewDataItem)
            Me(index).Owner = Nothing
            item.Owner = myOwner
            MyBase.SetItem(index, item)
            myOwner.OnItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            myOwner.OnItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As ListViewDataItem In Me
                item.Owner = Nothing
            Next
            MyBase.ClearItems()
            myOwner.OnItemsChanged()
        End Sub
    End Class

End Namespace
