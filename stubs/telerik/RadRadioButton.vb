' Stand-in for Telerik UI for WinForms, built on WinForms controls: a radio button.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>Arguments of ToggleStateChanged.</summary>
    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' A WinForms RadioButton: checking one unchecks the others in the same container. IsChecked,
    ''' CheckState and ToggleState are other views of Checked.
    ''' </summary>
    Public Class RadRadioButton
        Inherits RadioButton
        Implements ISupportInitialize

        ''' <summary>Sizes itself to its text, as the Telerik control does by default.</summary>
        Public Sub New()
            AutoSize = True
        End Sub

        Public Event ToggleStateChanged(sender As Object, args As StateChangedEventArgs)

        Public Property IsChecked As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property CheckState As System.Windows.Forms.CheckState
            Get
                Return If(Checked, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            End Get
            Set(value As System.Windows.Forms.CheckState)
                Checked = (value = System.Windows.Forms.CheckState.Checked)
            End Set
        End Property

        Public Property ToggleState As Enumerations.ToggleState
            Get
                Return If(Checked, Enumerations.ToggleState.On, Enumerations.ToggleState.Off)
            End Get
            Set(value As Enumerations.ToggleState)
                Checked = (value = Enumerations.ToggleState.On)
            End Set
        End Property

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
