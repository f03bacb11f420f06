''' <summary>
''' A choice dialog: each of three buttons sets its own public flag to True, returns OK and closes.
''' Cancel returns Cancel without touching any flag. The caller reads the dialog result and the
''' flags once the form has closed.
''' </summary>
Public Class frmClear
    Public bClearAll As Boolean = False
    Public bClearAuto As Boolean = False
    Public bClearManual As Boolean = False
    Private Sub bt1_Click(sender As Object, e As EventArgs) Handles bt1.Click
        bClearAll = True
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub bt2_Click(sender As Object, e As EventArgs) Handles bt2.Click
        bClearAuto = True
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub bt3_Click(sender As Object, e As EventArgs) Handles bt3.Click
        bClearManual = True
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' No flag is set here, so a caller that only reads the flags sees no choice made.
    ''' </summary>
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
