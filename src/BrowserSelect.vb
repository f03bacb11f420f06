' Lets the user pick a browser executable for the game screen, either by searching a drive for
' browserName plus ".exe" or by choosing the default browser. Search shows a Wait form and calls
' GetFiles, which walks folders recursively, fills lPaths and yields to the UI so the Wait form
' can set cancel. browserPath holds the choice, is cleared on Cancel and at each new search, and
' is what a caller reads after OK.
Imports System.IO

Public Class BrowserSelect
    Public browserName As String = "GameScreen"
    Public browserPath As String = Nothing
    Private fwait As Wait


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Cleared so a caller reading browserPath after Cancel gets Nothing.
        browserPath = Nothing
        Me.Close()
    End Sub

    Private Sub BrowserSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting SelectedItem raises cbBrowser_SelectedIndexChanged, which for "Windows Default
        ' Browser" sets browserPath and enables OK; the next two lines undo that, so the dialog
        ' opens with no choice made.
        cbBrowser.SelectedItem = browserName
        OK_Button.Enabled = False
        browserPath = Nothing

        For Each d As DriveInfo In DriveInfo.GetDrives()
            cbDrive.Items.Add(d.Name)
        Next
        If cbDrive.Items.Count = 0 Then
            MsgBox("Could not find any drives to search")
        Else
            cbDrive.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Each search starts from an empty lPaths, with OK and Find Path off while it runs. The first
    ''' match becomes browserPath.
    ''' </summary>
    Public Sub Search()
        lPaths.Items.Clear()
        browserPath = Nothing
        OK_Button.Enabled = False
        ' The Search button stays off while this runs because DoEvents inside GetFiles would
        ' otherwise let a second click start a nested search.
        bSearch.Enabled = False
        fwait = New Wait()
        fwait.Show()
        fwait.Refresh()

        Dim p As String = cbDrive.SelectedItem
        If p Is Nothing Then p = cbDrive.Items.Item(0)
        If p = "Program Files" Then
            p = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        ElseIf p = "Programs" Then
            p = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        ElseIf p = "Application Data" Then
            p = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        End If
        ' For example, browserName "GameScreen" searches for "GameScreen.exe".
        GetFiles(p, browserName & ".exe")
        If lPaths.Items.Count > 0 Then
            lPaths.SelectedIndex = 0
            OK_Button.Enabled = True
            browserPath = lPaths.SelectedItem
        End If
        fwait.Close()
        bSearch.Enabled = True
    End Sub

    Public Sub GetFiles(ByVal folder As String, ByVal filter As String)
        ' Checked on entry to every call, so a cancel set on the Wait form during DoEvents stops
        ' all further descent; files already found stay listed.
        If fwait.cancel = True Then Return
        Dim cnt As Integer = 0
        Try
            For Each f As String In My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchTopLevelOnly, filter)
                lPaths.Items.Add(f)
            Next
            For Each d As String In My.Computer.FileSystem.GetDirectories(folder, FileIO.SearchOption.SearchTopLevelOnly, "*")
                cnt = cnt + 1
                ' Yields every 50 subfolders; for example, 120 subfolders give DoEvents after the
                ' 50th and the 100th.
                If cnt = 50 Then
                    cnt = 0
                    Application.DoEvents()
                End If
                If fwait.showDetails = True Then
                    fwait.TextBox1.Text = d
                    fwait.Refresh()
                    Application.DoEvents()
                End If
                GetFiles(d, filter)
            Next
        Catch

        End Try
    End Sub

    Private Sub bSearch_Click(sender As Object, e As EventArgs) Handles bSearch.Click
        Search()
    End Sub

    Private Sub cbBrowser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbBrowser.SelectedIndexChanged
        browserName = cbBrowser.SelectedItem
        If browserName = "Windows Default Browser" Then
            browserPath = "Default Browser"
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub bUseDefault_Click(sender As Object, e As EventArgs) Handles bUseDefault.Click
        browserPath = "Default Browser"
        OK_Button.Enabled = True
    End Sub

    Private Sub lPaths_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lPaths.SelectedIndexChanged
        If lPaths.Items.Count > 0 Then
            OK_Button.Enabled = True
            browserPath = lPaths.SelectedItem
        End If
    End Sub
End Class
