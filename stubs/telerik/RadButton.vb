' Stand-in for Telerik UI for WinForms, built on WinForms controls: a push button.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Telerik.WinControls.UI

    ''' <summary>A WinForms Button, so it clicks, carries a DialogResult and can be a form's AcceptButton.</summary>
    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize

        ''' <summary>Kept for the designer; the stand-in does not theme.</summary>
        Public Property ThemeName As String = ""

        ''' <summary>Kept for the designer; a WinForms Button already wraps long text.</summary>
        Public Property TextWrap As Boolean

        ''' <summary>Like the themed button, it keeps its own colours rather than its parent's.</summary>
        Public Sub New()
            BackColor = SystemColors.Control
            ForeColor = SystemColors.ControlText
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
