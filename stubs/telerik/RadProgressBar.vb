' Stand-in for Telerik UI for WinForms, built on WinForms controls: a progress bar that shows its Text.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A control that fills Value1 percent of its width and writes its Text in the middle.</summary>
    Public Class RadProgressBar
        Inherits Control
        Implements ISupportInitialize

        Private myValue As Integer

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        ''' <summary>Progress from 0 to 100.</summary>
        Public Property Value1 As Integer
            Get
                Return myValue
            End Get
            Set(value As Integer)
                myValue = Math.Max(0, Math.Min(100, value))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = ClientRectangle
            e.Graphics.FillRectangle(SystemBrushes.Control, area)
            Dim filled As New Rectangle(0, 0, area.Width * myValue \ 100, area.Height)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, filled)
            ControlPaint.DrawBorder(e.Graphics, area, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            TextRenderer.DrawText(e.Graphics, Text, Font, area, ForeColor, flags)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
