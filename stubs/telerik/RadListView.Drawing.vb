' Stand-in for Telerik UI for WinForms, built on WinForms controls: drawing of a RadListView.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    Partial Public Class RadListView

        Private Const CellFlags As TextFormatFlags = TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or
            TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix

        Private Sub DrawListItem(sender As Object, e As DrawItemEventArgs)
            e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            If e.Index < 0 OrElse e.Index >= myList.Items.Count Then Return
            Dim item As ListViewDataItem = DirectCast(myList.Items(e.Index), ListViewDataItem)
            Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim row As New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height - myItemSpacing)
            Dim fore As Color = If(item.ForeColor.IsEmpty, myList.ForeColor, item.ForeColor)
            ' Every ViewType except DetailsView, IconsView included, draws one line of text per
            ' row here, whereas Telerik lays IconsView items out as tiles.
            If myViewType = ListViewType.DetailsView AndAlso myColumns.Count > 0 Then
                DrawCells(e.Graphics, item, row, selected, fore)
            Else
                If selected Then e.Graphics.FillRectangle(SystemBrushes.Highlight, row)
                Dim textColor As Color = If(selected, SystemColors.HighlightText, fore)
                TextRenderer.DrawText(e.Graphics, item.Text, Font, row, textColor, CellFlags)
            End If
        End Sub

        ''' <summary>Draws the visible columns side by side, raising CellFormatting for each cell.</summary>
        Private Sub DrawCells(g As Graphics, item As ListViewDataItem, row As Rectangle, selected As Boolean, fore As Color)
            Dim x As Integer = row.X
            Dim first As Boolean = True
            For Each column As ListViewDetailColumn In myColumns
                If Not column.Visible Then Continue For
                Dim cell As New Rectangle(x, row.Y, column.Width, row.Height)
                x += column.Width
                ' Each cell gets a new element with DrawBorder on, and that element carries
                ' neither the item nor the column, so a handler cannot tell which cell it is
                ' formatting, unlike Telerik's cell element.
                Dim element As New LightVisualElement()
                RaiseEvent CellFormatting(Me, New ListViewCellFormattingEventArgs(element))
                Dim textColor As Color = fore
                If selected AndAlso (FullRowSelect OrElse first) Then
                    g.FillRectangle(SystemBrushes.Highlight, cell)
                    textColor = SystemColors.HighlightText
                End If
                TextRenderer.DrawText(g, CellText(item, column, first), Font, cell, textColor, CellFlags)
                If element.DrawBorder Then
                    g.DrawRectangle(SystemPens.ControlDark, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                End If
                first = False
            Next
        End Sub

        ''' <summary>A bound item shows the column's value; an unbound one shows its Text in the first cell.</summary>
        Private Shared Function CellText(item As ListViewDataItem, column As ListViewDetailColumn, first As Boolean) As String
            If item.Row Is Nothing Then Return If(first, item.Text, "")
            If Not item.Row.Row.Table.Columns.Contains(column.Name) Then Return ""
            Return Convert.ToString(item.Row(column.Name))
        End Function

        Private Sub PaintHeader(sender As Object, e As PaintEventArgs)
            Dim x As Integer = 0
            For Each column As ListViewDetailColumn In myColumns
                If Not column.Visible Then Continue For
                Dim cell As New Rectangle(x, 0, column.Width, myHeader.Height)
                x += column.Width
                e.Graphics.FillRectangle(SystemBrushes.Control, cell)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                ' The header shows each column's Name, where Telerik shows the column's
                ' HeaderText.
                TextRenderer.DrawText(e.Graphics, column.Name, Font, cell, SystemColors.ControlText, CellFlags)
            Next
        End Sub

    End Class

End Namespace
