' Stand-in for EO.WinForm WebControl, on a WinForms Control: it only holds its WebView and draws nothing of it.
Imports System.Windows.Forms

Namespace EO.WinForm

    Public Class WebControl
        Inherits Control

        Public Property WebView As EO.WebBrowser.WebView
    End Class

End Namespace
