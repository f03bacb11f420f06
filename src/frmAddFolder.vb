''' <summary>
''' Collects a folder path in the txtNewMusicPath box and reports the choice through DialogResult:
''' the OK button or pressing Enter in the box closes with OK, and the Cancel button closes with
''' Cancel, without checking the path either way. Browse opens FolderBrowserDialog1 at the typed
''' path only when that directory exists, otherwise with an empty starting path. Afterwards any
''' non-empty SelectedPath replaces the box text, whichever button closed the folder dialog.
''' </summary>
Public Class frmAddFolder

    Private Sub txtNewMusicPath_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtNewMusicPath.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btPathBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPathBrowse.Click
        Me.DoBrowse()
    End Sub


    Private Sub frmAddFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub DoBrowse()

        Dim wsPath As String = ""
        Dim wsLastPath As String = ""
        wsPath = txtNewMusicPath.Text
        If IO.Directory.Exists(wsPath) Then
            wsLastPath = wsPath
        End If
        With FolderBrowserDialog1
            .SelectedPath = wsLastPath
            .ShowDialog()
        End With
        wsPath = FolderBrowserDialog1.SelectedPath
        If wsPath = "" Then
            Exit Sub
        End If
        txtNewMusicPath.Text = wsPath
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
