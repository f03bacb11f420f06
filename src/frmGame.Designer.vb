<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGame
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lRound = New System.Windows.Forms.Label()
        Me.lWin = New System.Windows.Forms.Label()
        Me.lSongCount = New System.Windows.Forms.Label()
        Me.lTitle = New System.Windows.Forms.Label()
        Me.lArtist = New System.Windows.Forms.Label()
        Me.lColumn = New System.Windows.Forms.Label()
        Me.lStatus = New System.Windows.Forms.Label()
        Me.pbClip = New System.Windows.Forms.ProgressBar()
        Me.lstPlayed = New System.Windows.Forms.ListBox()
        Me.btNextSong = New Telerik.WinControls.UI.RadButton()
        Me.btStop = New Telerik.WinControls.UI.RadButton()
        Me.btNextRound = New Telerik.WinControls.UI.RadButton()
        Me.lCardID = New System.Windows.Forms.Label()
        Me.tbCardID = New System.Windows.Forms.TextBox()
        Me.btCheckCard = New Telerik.WinControls.UI.RadButton()
        Me.lCardResult = New System.Windows.Forms.Label()
        Me.ClipTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BreakTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.btNextSong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btNextRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btCheckCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lRound.Location = New System.Drawing.Point(15, 10)
        Me.lRound.Name = "lRound"
        Me.lRound.Size = New System.Drawing.Size(300, 28)
        Me.lWin.Location = New System.Drawing.Point(320, 15)
        Me.lWin.Name = "lWin"
        Me.lWin.Size = New System.Drawing.Size(170, 20)
        Me.lSongCount.Location = New System.Drawing.Point(495, 15)
        Me.lSongCount.Name = "lSongCount"
        Me.lSongCount.Size = New System.Drawing.Size(110, 20)
        Me.lTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lTitle.Location = New System.Drawing.Point(15, 48)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(590, 24)
        Me.lArtist.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lArtist.Location = New System.Drawing.Point(15, 75)
        Me.lArtist.Name = "lArtist"
        Me.lArtist.Size = New System.Drawing.Size(480, 22)
        Me.lColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lColumn.Location = New System.Drawing.Point(545, 70)
        Me.lColumn.Name = "lColumn"
        Me.lColumn.Size = New System.Drawing.Size(60, 32)
        Me.lStatus.Location = New System.Drawing.Point(15, 105)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(590, 20)
        Me.pbClip.Location = New System.Drawing.Point(15, 128)
        Me.pbClip.Name = "pbClip"
        Me.pbClip.Size = New System.Drawing.Size(590, 14)
        Me.btNextSong.Location = New System.Drawing.Point(15, 152)
        Me.btNextSong.Name = "btNextSong"
        Me.btNextSong.Size = New System.Drawing.Size(110, 40)
        Me.btNextSong.TabIndex = 0
        Me.btNextSong.Text = "Next Song"
        Me.btStop.Location = New System.Drawing.Point(132, 152)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(110, 40)
        Me.btStop.TabIndex = 1
        Me.btStop.Text = "Stop"
        Me.btNextRound.Location = New System.Drawing.Point(249, 152)
        Me.btNextRound.Name = "btNextRound"
        Me.btNextRound.Size = New System.Drawing.Size(110, 40)
        Me.btNextRound.TabIndex = 2
        Me.btNextRound.Text = "Next Round"
        Me.lstPlayed.Location = New System.Drawing.Point(15, 205)
        Me.lstPlayed.Name = "lstPlayed"
        Me.lstPlayed.Size = New System.Drawing.Size(340, 186)
        Me.lCardID.Location = New System.Drawing.Point(370, 205)
        Me.lCardID.Name = "lCardID"
        Me.lCardID.Size = New System.Drawing.Size(60, 20)
        Me.lCardID.Text = "Card ID"
        Me.tbCardID.Location = New System.Drawing.Point(435, 203)
        Me.tbCardID.Name = "tbCardID"
        Me.tbCardID.Size = New System.Drawing.Size(80, 20)
        Me.tbCardID.TabIndex = 3
        Me.btCheckCard.Location = New System.Drawing.Point(522, 198)
        Me.btCheckCard.Name = "btCheckCard"
        Me.btCheckCard.Size = New System.Drawing.Size(83, 30)
        Me.btCheckCard.TabIndex = 4
        Me.btCheckCard.Text = "Check Card"
        Me.lCardResult.Location = New System.Drawing.Point(370, 235)
        Me.lCardResult.Name = "lCardResult"
        Me.lCardResult.Size = New System.Drawing.Size(235, 150)
        Me.ClipTimer.Interval = 250
        Me.BreakTimer.Interval = 1000
        Me.AcceptButton = Me.btNextSong
        Me.ClientSize = New System.Drawing.Size(620, 405)
        Me.Controls.Add(Me.lRound)
        Me.Controls.Add(Me.lWin)
        Me.Controls.Add(Me.lSongCount)
        Me.Controls.Add(Me.lTitle)
        Me.Controls.Add(Me.lArtist)
        Me.Controls.Add(Me.lColumn)
        Me.Controls.Add(Me.lStatus)
        Me.Controls.Add(Me.pbClip)
        Me.Controls.Add(Me.btNextSong)
        Me.Controls.Add(Me.btStop)
        Me.Controls.Add(Me.btNextRound)
        Me.Controls.Add(Me.lstPlayed)
        Me.Controls.Add(Me.lCardID)
        Me.Controls.Add(Me.tbCardID)
        Me.Controls.Add(Me.btCheckCard)
        Me.Controls.Add(Me.lCardResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmGame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bingo Game"
        CType(Me.btNextSong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btNextRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btCheckCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lRound As System.Windows.Forms.Label
    Friend WithEvents lWin As System.Windows.Forms.Label
    Friend WithEvents lSongCount As System.Windows.Forms.Label
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents lArtist As System.Windows.Forms.Label
    Friend WithEvents lColumn As System.Windows.Forms.Label
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents pbClip As System.Windows.Forms.ProgressBar
    Friend WithEvents lstPlayed As System.Windows.Forms.ListBox
    Friend WithEvents btNextSong As Telerik.WinControls.UI.RadButton
    Friend WithEvents btStop As Telerik.WinControls.UI.RadButton
    Friend WithEvents btNextRound As Telerik.WinControls.UI.RadButton
    Friend WithEvents lCardID As System.Windows.Forms.Label
    Friend WithEvents tbCardID As System.Windows.Forms.TextBox
    Friend WithEvents btCheckCard As Telerik.WinControls.UI.RadButton
    Friend WithEvents lCardResult As System.Windows.Forms.Label
    Friend WithEvents ClipTimer As System.Windows.Forms.Timer
    Friend WithEvents BreakTimer As System.Windows.Forms.Timer
End Class
