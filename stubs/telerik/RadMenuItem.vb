' Stand-in for Telerik UI for WinForms, built on WinForms controls: menu items of a RadSplitButton.
Imports System.Drawing

Namespace Telerik.WinControls.UI

    ''' <summary>A clickable menu entry; RadSplitButton shows it as a ToolStripMenuItem.</summary>
    Public Class RadMenuItem
        Inherits RadItem

        Public Event Click As EventHandler

        Friend Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A line between menu entries; RadSplitButton shows it as a ToolStripSeparator.</summary>
    Public Class RadMenuSeparatorItem
        Inherits RadItem

        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

End Namespace
