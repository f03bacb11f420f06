' Stand-in for Infragistics UltraPanel, on a WinForms Control: paints its Appearance and hosts a ClientArea panel.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Infragistics.Win.Misc

    Public Class UltraPanel
        Inherits Control

        Private _appearance As Appearance
        Private ReadOnly _clientArea As Panel

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            _clientArea = New Panel()
            _clientArea.Dock = DockStyle.Fill
            _clientArea.BackColor = Color.Transparent
            Controls.Add(_clientArea)
        End Sub

        ' The panel that holds the child controls; it fills the UltraPanel and lets its background show.
        Public ReadOnly Property ClientArea As Panel
            Get
                Return _clientArea
            End Get
        End Property

        Public Property Appearance As Appearance
            Get
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = value
                Invalidate(True)
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim a As Appearance = _appearance
            If a Is Nothing OrElse a.BackColor.IsEmpty Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            Dim r As Rectangle = ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If a.BackGradientStyle = GradientStyle.None OrElse a.BackColor2.IsEmpty Then
                Using b As New SolidBrush(a.BackColor)
                    e.Graphics.FillRectangle(b, r)
                End Using
            Else
                ' Every gradient style but None is filled as a forward diagonal here, while
                ' Infragistics fills each GradientStyle in its own way.
                Using b As New LinearGradientBrush(r, a.BackColor, a.BackColor2, LinearGradientMode.ForwardDiagonal)
                    e.Graphics.FillRectangle(b, r)
                End Using
            End If
        End Sub
    End Class

End Namespace
