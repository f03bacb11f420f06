' Stand-in for EO.WebBrowser WebView and its Runtime: renders nothing; it keeps the URL it is given
' and Print writes that URL to the console.
Imports System.ComponentModel

Namespace EO.WebBrowser

    Public Class WebView
        Inherits Component

        Private _url As String

        Public Property InputMsgFilter As Object
        Public Property ObjectForScripting As Object
        Public Property Title As String

        Public Sub LoadUrl(url As String)
            _url = url
        End Sub

        Public Sub Print()
            Console.WriteLine("WebView print: " & If(_url, "(no page loaded)"))
        End Sub
    End Class

    Public NotInheritable Class Runtime
        Private Sub New()
        End Sub

        ' No key is checked, kept or taken as valid: the call does nothing.
        Public Shared Sub AddLicense(key As String)
        End Sub
    End Class

End Namespace

Namespace EO.Base

    Public NotInheritable Class Runtime
        Private Sub New()
        End Sub

        ' Kept as set; nothing reads it here.
        Public Shared Property EnableEOWP As Boolean
    End Class

End Namespace
