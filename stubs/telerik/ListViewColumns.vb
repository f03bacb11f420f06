' Stand-in for Telerik UI for WinForms, built on WinForms controls: the columns of a RadListView.
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls.UI

    ''' <summary>A column of a RadListView; in DetailsView each visible column is drawn Width pixels wide.</summary>
    Public Class ListViewDetailColumn
        Private ReadOnly myName As String
        Private myVisible As Boolean = True
        Private myWidth As Integer = 200
        Friend Owner As RadListView

        Friend Sub New(name As String)
            myName = name
        End Sub

        ''' <summary>
        ''' Name is Friend here, and the collection has no indexer by name. In Telerik, a column's
        ''' Name is public and Columns can be looked up by it.
        ''' </summary>
        Friend ReadOnly Property Name As String
            Get
                Return myName
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return myVisible
            End Get
            Set(value As Boolean)
                myVisible = value
                If Owner IsNot Nothing Then Owner.OnColumnsChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return myWidth
            End Get
            Set(value As Integer)
                myWidth = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.OnColumnsChanged()
            End Set
        End Property
    End Class

    ''' <summary>The Columns of a RadListView; data binding fills it with the table's columns.</summary>
    Public Class ListViewColumnCollection
        Inherits Collection(Of ListViewDetailColumn)

        Private ReadOnly myOwner As RadListView

        Friend Sub New(owner As RadListView)
            myOwner = owner
        End Sub

        Public Overloads Sub Add(name As String)
            Add(New ListViewDetailColumn(name))
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ListViewDetailColumn)
            item.Owner = myOwner
            MyBase.InsertItem(index, item)
            myOwner.OnColumnsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ListViewDetailColumn)
            item.Owner = myOwner
            MyBase.SetItem(index, item)
            myOwner.OnColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            myOwner.OnColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            myOwner.OnColumnsChanged()
        End Sub
    End Class

End Namespace
