' Stand-in for Telerik UI for WinForms, built on WinForms controls: a number box with up/down arrows.
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms NumericUpDown: Value is a Decimal, and it already implements ISupportInitialize.</summary>
    Public Class RadSpinEditor
        Inherits NumericUpDown
    End Class

End Namespace
