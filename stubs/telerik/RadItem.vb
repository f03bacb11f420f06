' Stand-in for Telerik UI for WinForms, built on WinForms controls: an item of a drop-down menu.
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls

    ''' <summary>Base of the menu items a RadSplitButton drops down.</summary>
    Public Class RadItem
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visibility As ElementVisibility = ElementVisibility.Visible
    End Class

    ''' <summary>The items of a RadSplitButton; an item can also be found by its Name.</summary>
    Public Class RadItemCollection
        Inherits Collection(Of RadItem)

        Public Sub AddRange(items As RadItem())
            For Each item As RadItem In items
                Add(item)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As RadItem
            Get
                For Each candidate As RadItem In Me
                    If candidate.Name = name Then Return candidate
                Next
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
