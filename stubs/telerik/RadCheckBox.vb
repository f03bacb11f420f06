' Stand-in for Telerik UI for WinForms, built on WinForms controls: a check box.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms CheckBox that also raises ToggleStateChanged when it is ticked or cleared.</summary>
    Public Class RadCheckBox
        Inherits CheckBox
        Implements ISupportInitialize

        ''' <summary>Sizes itself to its text, as the Telerik control does by default.</summary>
        Public Sub New()
            AutoSize = True
        End Sub

        Public Event ToggleStateChanged(sender As Object, args As StateChangedEventArgs)

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
