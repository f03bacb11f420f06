' Stand-in for Telerik UI for WinForms, built on WinForms controls: a text box with a grey hint.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms TextBox that shows NullText in grey while it is empty and not focused.</summary>
    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private Const WM_PAINT As Integer = &HF
        Private myNullText As String = ""

        Public Property NullText As String
            Get
                Return myNullText
            End Get
            Set(value As String)
                myNullText = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>Like TextBox.SelectionStart, but a position past the end goes to the end.</summary>
        Public Shadows Property SelectionStart As Integer
            Get
                Return MyBase.SelectionStart
            End Get
            Set(value As Integer)
                MyBase.SelectionStart = Math.Max(0, Math.Min(value, TextLength))
            End Set
        End Property

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso TextLength = 0 AndAlso Not Focused AndAlso myNullText <> "" Then
                Using g As Graphics = CreateGraphics()
                    TextRenderer.DrawText(g, myNullText, Font, New Point(1, 1), SystemColors.GrayText)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
