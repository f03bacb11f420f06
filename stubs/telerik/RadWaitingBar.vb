' Stand-in for Telerik UI for WinForms, built on WinForms controls: a spinning ring of dots.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>The ring indicator the designer adds to a RadWaitingBar.</summary>
    Public Class DotsRingWaitingBarIndicatorElement
        Public Property Name As String = ""
    End Class

    ''' <summary>A control that draws a ring of dots; after StartWaiting a timer moves the bright dot round.</summary>
    Public Class RadWaitingBar
        Inherits Control
        Implements ISupportInitialize

        Private Const DotCount As Integer = 8
        Private ReadOnly myIndicators As New List(Of DotsRingWaitingBarIndicatorElement)()
        Private ReadOnly myTimer As New Timer()
        Private mySpeed As Integer = 90
        Private myStep As Integer

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            myTimer.Interval = IntervalFor(mySpeed)
            AddHandler myTimer.Tick, AddressOf OnTick
        End Sub

        Public ReadOnly Property WaitingIndicators As List(Of DotsRingWaitingBarIndicatorElement)
            Get
                Return myIndicators
            End Get
        End Property

        ''' <summary>0 (slow) to 100 (fast).</summary>
        Public Property WaitingSpeed As Integer
            Get
                Return mySpeed
            End Get
            Set(value As Integer)
                mySpeed = Math.Max(0, Math.Min(100, value))
                myTimer.Interval = IntervalFor(mySpeed)
            End Set
        End Property

        ''' <summary>
        ''' The stub stores WaitingStyle but never reads it, so it draws the same dot ring for every
        ''' style. Telerik's RadWaitingBar draws a different indicator for each WaitingBarStyles
        ''' value.
        ''' </summary>
        Public Property WaitingStyle As Enumerations.WaitingBarStyles = Enumerations.WaitingBarStyles.DotsRing

        Public Sub StartWaiting()
            myTimer.Start()
        End Sub

        Private Shared Function IntervalFor(speed As Integer) As Integer
            Return 20 + (100 - speed) * 3
        End Function

        Private Sub OnTick(sender As Object, e As EventArgs)
            myStep = (myStep + 1) Mod DotCount
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim size As Integer = Math.Min(Width, Height)
            Dim dot As Single = size / 8.0F
            Dim radius As Single = size / 2.0F - dot
            Dim centre As New PointF(Width / 2.0F, Height / 2.0F)
            For i As Integer = 0 To DotCount - 1
                Dim angle As Double = 2 * Math.PI * i / DotCount
                Dim x As Single = centre.X + radius * CSng(Math.Cos(angle)) - dot / 2
                Dim y As Single = centre.Y + radius * CSng(Math.Sin(angle)) - dot / 2
                Dim age As Integer = (myStep - i + DotCount) Mod DotCount
                Dim alpha As Integer = 255 - age * 200 \ DotCount
                Using brush As New SolidBrush(Color.FromArgb(alpha, ForeColor))
                    e.Graphics.FillEllipse(brush, x, y, dot, dot)
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then myTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
