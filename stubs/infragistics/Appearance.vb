' Stand-in for Infragistics.Win Appearance and GradientStyle: a plain holder of two colours and a gradient style.
Imports System.Drawing

Namespace Infragistics.Win

    ' How a background is filled. Only the style the program names is given a name here; any other
    ' value but None is drawn as ForwardDiagonal too.
    Public Enum GradientStyle
        None = 0
        ForwardDiagonal = 1
    End Enum

    Public Class Appearance
        Public Sub New()
        End Sub

        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
    End Class

End Namespace
