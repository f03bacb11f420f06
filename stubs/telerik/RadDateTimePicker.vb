' Stand-in for Telerik UI for WinForms, built on WinForms controls: a date picker.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms DateTimePicker: Value, MinDate, MaxDate and ValueChanged come from it.</summary>
    Public Class RadDateTimePicker
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
