''' <summary>
''' Asks whether a game screen may be allowed, and the caller must set screen before the form loads
''' because the label reads its Name and ID. OK sets Allow, clears Ignore and sets Save only when
''' the checkbox is ticked, leaving Save unchanged otherwise; Cancel sets Ignore and clears Allow
''' and Save. Both call Screens.save, then close with a matching DialogResult.
''' </summary>
Public Class AllowScreenPrompt
    Public screen As Screen


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        screen.Allow = True
        screen.Ignore = False
        If (CheckBox1.Checked) Then
            screen.Save = True
        End If

        Screens.save()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        screen.Allow = False
        screen.Ignore = True
        screen.Save = False
        Screens.save()
        Me.Close()
    End Sub

    Private Sub AllowScreenPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Do you want to allow game screen named " & screen.Name & " which has ID of " & screen.ID & "?"
    End Sub
End Class
