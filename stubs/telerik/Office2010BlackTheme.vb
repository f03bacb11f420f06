' Stand-in for Telerik UI for WinForms, built on WinForms controls: a theme component that changes nothing.
Imports System.ComponentModel

Namespace Telerik.WinControls.Themes

    ''' <summary>Placed on a form by the designer; the stand-in controls keep their WinForms look.</summary>
    Public Class Office2010BlackTheme
        Inherits Component
    End Class

End Namespace
