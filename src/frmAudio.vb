''' <summary>
''' Holds an Audio object built from the form's window handle; RestartAudio reinitializes it with
''' the current handle.
''' </summary>
Public Class frmAudio
    Public _audio As New Audio(Me.Handle)

    Private Sub frmAudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Sub RestartAudio()
        _audio.ReInit(Me.Handle)
    End Sub


End Class
