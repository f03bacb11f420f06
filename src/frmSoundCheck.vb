''' <summary>
''' Plays the sound check file that AudioTest uses, so the DJ can hear whether audio works.
''' </summary>
Public Class frmSoundCheck

    ''' <summary>
    ''' Playback is stopped hard first, so every press starts the sound check from the top.
    ''' </summary>
    Private Sub btPlay_Click(sender As Object, e As EventArgs) Handles btPlay.Click
        fAudio._audio.StopHard()
        Try
            fAudio._audio.Play(SoundCheckFile(), False, 0, "")
        Catch ex As Exception
            ' A missing or unreadable file only shows up as status text; the timer below still
            ' starts, and it stops itself on its first tick because bPlaying is false.
            fAudio._audio.Status = "No sound check file: " & ex.Message
        End Try
        ShowStatus()
        StatusTimer.Start()
    End Sub

    Private Sub btStop_Click(sender As Object, e As EventArgs) Handles btStop.Click
        fAudio._audio.StopHard()
        fAudio._audio.Status = "Stopped"
        ShowStatus()
    End Sub

    Private Sub btRestart_Click(sender As Object, e As EventArgs) Handles btRestart.Click
        fAudio._audio.StopHard()
        fAudio.RestartAudio()
        fAudio._audio.Status = "Audio restarted"
        ShowStatus()
    End Sub

    Private Sub StatusTimer_Tick(sender As Object, e As EventArgs) Handles StatusTimer.Tick
        ' The label is still refreshed once after playback ends, so the final status stays on
        ' screen.
        If Not fAudio._audio.bPlaying Then StatusTimer.Stop()
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        lStatus.Text = fAudio._audio.Status & " " & fAudio._audio.StatusUpdate(0)
    End Sub

    Private Sub frmSoundCheck_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        StatusTimer.Stop()
        fAudio._audio.StopHard()
    End Sub

End Class
