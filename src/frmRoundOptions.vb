''' <summary>
''' Shows one round's settings in a dialog so the user can review and change them between rounds.
''' Fill copies a Round into the controls, and UpdateRound later writes the controls back into a
''' Round. The dialog closes with OK to continue or Ignore to go back a round. Fill also sets the
''' cell count that CheckTargetValue uses to suggest a progressive target, so Fill should run before
''' the user can tick the progressive box. A preview mode, chosen when the form loads, locks most
''' choices to fixed values.
''' </summary>
Public Class frmRoundOptions
    ''' <summary>
    ''' Set by Fill to rows times columns; until then it is zero.
    ''' </summary>
    Private NumberOfCells As Integer = 0
    Private MagazineSize As Integer = 0
    Private rand As New Random

    ''' <summary>
    ''' In preview mode the choices are fixed: clip plays from the start, 10-second clip, fade on,
    ''' 0:10 between rounds, all hints on, and win type locked. Otherwise the 10-second option is
    ''' hidden.
    ''' </summary>
    Private Sub frmRoundOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bPreview Then
            Me.optionStart.IsChecked = True
            Me.optionStart.Enabled = True

            Me.optionRandomStart.Enabled = False
            Me.optionHook.Enabled = False

            Me.option10.IsChecked = True
            Me.option20.Enabled = False
            Me.option30.Enabled = False
            Me.option40.Enabled = False
            Me.option50.Enabled = False

            Me.optionFadeYes.IsChecked = True
            Me.optionFadeNo.Enabled = False

            Me.tbInterRound.Text = "0:10"
            Me.tbInterRound.Enabled = False

            Me.gWinType.Enabled = False

            Me.chkTitleHint.Checked = True
            Me.chkArtistHint.Checked = True
            Me.chkColumnHint.Checked = True

            Me.chkTitleHint.Enabled = False
            Me.chkArtistHint.Enabled = False
            Me.chkColumnHint.Enabled = False
        Else
            Me.option10.Visible = False
        End If
    End Sub

    Public Sub Fill(ByVal roundIndex As Integer, rnd As Round)
        With Me
            .lRound.Text = "Round " & roundIndex
            .btClose.Text = "Continue to" & vbCrLf & "Round " & roundIndex
            If roundIndex > 1 Then
                .btCancel.Text = "Cancel and Return " & vbCrLf & "to Round " & (roundIndex - 1)
                .btCancel.Visible = True
            Else
                .btCancel.Visible = False
            End If

            If rnd.Fade = True Then
                .optionFadeYes.IsChecked = True
                .optionFadeNo.IsChecked = False
            Else
                .optionFadeYes.IsChecked = False
                .optionFadeNo.IsChecked = True
            End If

            ' Hook is checked first, so a ClipPlayStart value that matches no case still leaves
            ' Hook selected.
            .optionHook.IsChecked = True
            .optionRandomStart.IsChecked = False
            .optionStart.IsChecked = False

            Select Case rnd.ClipPlayStart
                Case ClipPlayStartType.Hook.ToString
                    .optionHook.IsChecked = True
                Case ClipPlayStartType.Random.ToString
                    .optionRandomStart.IsChecked = True
                Case ClipPlayStartType.Start.ToString
                    .optionStart.IsChecked = True
            End Select

            ' A ClipLength outside 10/20/30/40/50 leaves no length checked, and UpdateRound then
            ' falls back to 40.
            .option50.IsChecked = (rnd.ClipLength = 50)
            .option30.IsChecked = (rnd.ClipLength = 30)
            .option20.IsChecked = (rnd.ClipLength = 20)
            .option40.IsChecked = (rnd.ClipLength = 40)
            .option10.IsChecked = (rnd.ClipLength = 10)

            ' The first locked Fill records the current clip length as the original and saves it
            ' in the round. Longer lengths are then disabled. For example, an original length of
            ' 30 disables 40 and 50. The 10-second option is never disabled here.
            If rnd.PlayStartLock Then
                Me.GroupBox2.Enabled = False

                If rnd.OriginalClipLength = 0 Then
                    rnd.OriginalClipLength = rnd.ClipLength
                End If

                If rnd.OriginalClipLength < 50 Then .option50.Enabled = False
                If rnd.OriginalClipLength < 40 Then .option40.Enabled = False
                If rnd.OriginalClipLength < 30 Then .option30.Enabled = False
                If rnd.OriginalClipLength < 20 Then .option20.Enabled = False
            Else
                Me.GroupBox2.Enabled = True
            End If

            ' Each win-type button's Tag is compared with the name of the round's Win value.
            For Each c As Telerik.WinControls.UI.RadRadioButton In gWinType.Controls
                If c.Tag = rnd.Win.ToString Then c.IsChecked = True
            Next

            ' Builds m:ss from seconds. For 75 this gives 1, then 15\10=1, then 5, so "1:15". For
            ' 605 it gives "10:05".
            .tbInterRound.Text = "" & (rnd.InterRoundTime \ 60) & ":" & (rnd.InterRoundTime Mod 60) \ 10 & (rnd.InterRoundTime Mod 10)

            Me.chkTitleHint.Checked = True
            Me.chkArtistHint.Checked = True
            Me.chkColumnHint.Checked = True

            NumberOfCells = rnd.Rows * rnd.Columns
            MagazineSize = 35

            ' This reads the win-type button checked just above. Only a full-cover win allows the
            ' progressive option.
            If Me.optionWinFullCover.IsChecked = False Then
                Me.cbProgressive.Enabled = False
            Else
                If rnd.Progressive Then
                    Me.cbProgressive.Enabled = True
                    .cbProgressive.Checked = True
                    .sTarget.Value = rnd.Target
                    .tbPot.Text = rnd.Pot
                    Me.sTarget.Enabled = True
                    Me.tbPot.Enabled = True
                    CheckTargetValue()
                Else
                    Me.cbProgressive.Enabled = True
                    Me.sTarget.Enabled = False
                    Me.tbPot.Enabled = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Length checks run from 50 down to 10, and 40 is the fallback when nothing else is checked.
    ''' If no start option or win-type button is checked, the round keeps its old value for that
    ''' setting.
    ''' </summary>
    Public Sub UpdateRound(ByRef rnd As Round)
        With Me

            If .option50.IsChecked Then
                rnd.ClipLength = 50
            ElseIf .option30.IsChecked Then
                rnd.ClipLength = 30
            ElseIf .option20.IsChecked Then
                rnd.ClipLength = 20
            ElseIf .option10.IsChecked Then
                rnd.ClipLength = 10
            Else
                rnd.ClipLength = 40
            End If

            rnd.Fade = .optionFadeYes.IsChecked

            If .optionHook.IsChecked Then
                rnd.ClipPlayStart = ClipPlayStartType.Hook.ToString
            ElseIf .optionRandomStart.IsChecked Then
                rnd.ClipPlayStart = ClipPlayStartType.Random.ToString
            ElseIf .optionStart.IsChecked Then
                rnd.ClipPlayStart = ClipPlayStartType.Start.ToString
            End If

            Dim t As New TimeSpan
            ' Adding "0:" makes "1:15" read as "0:1:15", that is 0 hours, 1 minute and 15 seconds,
            ' giving 75. Text that cannot be parsed gives 300 seconds.
            If TimeSpan.TryParse("0:" & .tbInterRound.Text, t) Then
                rnd.InterRoundTime = CInt(t.TotalSeconds)
            Else
                rnd.InterRoundTime = 300
            End If

            For Each c As Telerik.WinControls.UI.RadRadioButton In gWinType.Controls
                If c.IsChecked Then
                    rnd.WinType = c.Tag
                    Dim x As WinTypes = rnd.Win
                End If
            Next

            ' Progressive, target and pot are copied even while their controls are disabled.
            rnd.Progressive = .cbProgressive.Checked
            rnd.Target = .sTarget.Value
            rnd.Pot = tbPot.Text
        End With
    End Sub

    ''' <summary>
    ''' Passing True disables groups 2 to 4, and passing False enables them again.
    ''' </summary>
    Public Sub LockForm(ByVal status As Boolean)
        Me.GroupBox2.Enabled = Not status
        Me.GroupBox3.Enabled = Not status
        Me.GroupBox4.Enabled = Not status
    End Sub

    ''' <summary>
    ''' Only warns and moves focus back to the box. UpdateRound still falls back to 300 seconds if
    ''' the text cannot be parsed.
    ''' </summary>
    Private Sub tbInterRound_Validating(sender As Object, e As EventArgs) Handles tbInterRound.Validating
        Dim t As New TimeSpan
        If Not TimeSpan.TryParse("0:" & tbInterRound.Text, t) Then
            MsgBox("The value must be mm:ss")
            tbInterRound.Focus()
        End If
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        ' Ignore tells the caller to return to the previous round, while btClose returns OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cbProgressive_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles cbProgressive.ToggleStateChanged
        If cbProgressive.Checked Then
            Me.sTarget.Enabled = True
            Me.tbPot.Enabled = True
            CheckTargetValue()
        Else
            Me.sTarget.Enabled = False
            Me.tbPot.Enabled = False
        End If
    End Sub

    Private Sub CheckTargetValue()
        ' if cbProgressive was just checked and sTarget has not already been set to a 
        ' probable winning value (Numbersofcells + rnd between o and margazine-numberofcells
        ' set it to the probable random winning value.
        If sTarget.Value = 0 Then
            ' With a 5x5 grid, rand.Next(11) returns 0 to 10, so the target lands between 25 and
            ' 35.
            sTarget.Value = NumberOfCells + rand.Next(1 + MagazineSize - NumberOfCells)
        End If
    End Sub

    Private Sub tbPot_TextChanged(sender As Object, e As EventArgs) Handles tbPot.TextChanged
        Dim t As String = tbPot.Text
        ' The pot always starts with "$", and the length cap leaves room for four more characters.
        If t.StartsWith("$") = False Then
            t = "$" + t
        End If

        If t.Length > 5 Then
            Beep()
            t = t.Substring(0, 5)
        End If

        tbPot.Text = t
        ' The caret moves to the end so typing goes on after the rewritten text. If the assignment
        ' raises this handler again, nothing changes, because the text already starts with "$" and
        ' is at most five characters long.
        tbPot.SelectionStart = tbPot.TextLength + 1

    End Sub

    Private Sub optionWinFullCover_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles optionWinFullCover.ToggleStateChanged
        cbProgressive.Enabled = optionWinFullCover.IsChecked
        ' Unchecking the progressive box also raises its own handler, which disables the target
        ' and pot.
        If Not optionWinFullCover.IsChecked Then cbProgressive.Checked = False
    End Sub

End Class
