' Stand-in for Telerik UI for WinForms, built on WinForms controls: helper objects of a RadListView.

Namespace Telerik.WinControls.UI

    ''' <summary>A drawn cell; CellFormatting handlers may turn its border off.</summary>
    Public Class LightVisualElement
        Public Property DrawBorder As Boolean = True
    End Class

    ''' <summary>Arguments of RadListView.CellFormatting, raised for each cell as it is drawn.</summary>
    Public Class ListViewCellFormattingEventArgs
        Inherits EventArgs

        Private ReadOnly myCell As LightVisualElement

        Public Sub New(cell As LightVisualElement)
            myCell = cell
        End Sub

        Public ReadOnly Property CellElement As LightVisualElement
            Get
                Return myCell
            End Get
        End Property
    End Class

    ''' <summary>RadListView.SelectedItems; Clear leaves nothing selected.</summary>
    Public Class ListViewSelectedItemCollection
        Private ReadOnly myOwner As RadListView

        Friend Sub New(owner As RadListView)
            myOwner = owner
        End Sub

        Public Sub Clear()
            myOwner.SelectedIndex = -1
        End Sub
    End Class

    ''' <summary>RadListView.ListViewElement: asks the list to measure and lay itself out again.</summary>
    Public Class RadListViewElement
        Private ReadOnly myOwner As RadListView

        Friend Sub New(owner As RadListView)
            myOwner = owner
        End Sub

        Public Sub InvalidateMeasure(recursive As Boolean)
            myOwner.OnItemsChanged()
        End Sub

        Public Sub UpdateLayout()
            myOwner.PerformLayout()
            myOwner.Invalidate(True)
        End Sub
    End Class

End Namespace
