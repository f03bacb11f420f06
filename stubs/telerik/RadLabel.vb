' Stand-in for Telerik UI for WinForms, built on WinForms controls: a label.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms Label.</summary>
    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize

        ''' <summary>Sizes itself to its text, as the Telerik control does by default.</summary>
        Public Sub New()
            AutoSize = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
