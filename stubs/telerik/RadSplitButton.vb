' Stand-in for Telerik UI for WinForms, built on WinForms controls: a button that drops down a menu.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A Button that, when clicked, drops down its visible Items in a ContextMenuStrip.</summary>
    Public Class RadSplitButton
        Inherits Button
        Implements ISupportInitialize

        Private ReadOnly myItems As New RadItemCollection()
        Private myMenu As ContextMenuStrip

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return myItems
            End Get
        End Property

        ''' <summary>
        ''' Any click on this stub opens the drop-down menu. In Telerik's RadSplitButton, a click on
        ''' the action part raises Click without opening it, and only the arrow part drops the menu
        ''' down.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ShowMenu()
        End Sub

        Private Sub ShowMenu()
            If myMenu IsNot Nothing Then myMenu.Dispose()
            myMenu = New ContextMenuStrip()
            For Each item As RadItem In myItems
                If item.Visibility <> ElementVisibility.Visible Then Continue For
                If TypeOf item Is RadMenuSeparatorItem Then
                    myMenu.Items.Add(New ToolStripSeparator())
                ElseIf TypeOf item Is RadMenuItem Then
                    Dim menuItem As RadMenuItem = DirectCast(item, RadMenuItem)
                    myMenu.Items.Add(item.Text, Nothing, Sub(s, a) menuItem.PerformClick())
                End If
            Next
            myMenu.Font = Font
            myMenu.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' A small arrow at the right tells the user a menu drops down.
            Dim x As Integer = Width - 14
            Dim y As Integer = Height \ 2 - 2
            Dim arrow As Point() = {New Point(x, y), New Point(x + 8, y), New Point(x + 4, y + 4)}
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.FillPolygon(brush, arrow)
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso myMenu IsNot Nothing Then myMenu.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
