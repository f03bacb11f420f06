<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundCheck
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
        Me.lStatus = New System.Windows.Forms.Label()
        Me.btPlay = New Telerik.WinControls.UI.RadButton()
        Me.btStop = New Telerik.WinControls.UI.RadButton()
        Me.btRestart = New Telerik.WinControls.UI.RadButton()
        Me.btClose = New Telerik.WinControls.UI.RadButton()
        Me.StatusTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.btPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btRestart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lStatus.Location = New System.Drawing.Point(20, 20)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(420, 40)
        Me.lStatus.Text = "Press Play Test Sound to hear the test sound."
        Me.btPlay.Location = New System.Drawing.Point(20, 70)
        Me.btPlay.Name = "btPlay"
        Me.btPlay.Size = New System.Drawing.Size(100, 40)
        Me.btPlay.TabIndex = 0
        Me.btPlay.Text = "Play Test Sound"
        Me.btStop.Location = New System.Drawing.Point(127, 70)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(100, 40)
        Me.btStop.TabIndex = 1
        Me.btStop.Text = "Stop"
        Me.btRestart.Location = New System.Drawing.Point(234, 70)
        Me.btRestart.Name = "btRestart"
        Me.btRestart.Size = New System.Drawing.Size(100, 40)
        Me.btRestart.TabIndex = 2
        Me.btRestart.Text = "Restart Audio"
        Me.btClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btClose.Location = New System.Drawing.Point(341, 70)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(100, 40)
        Me.btClose.TabIndex = 3
        Me.btClose.Text = "Close"
        Me.StatusTimer.Interval = 500
        Me.CancelButton = Me.btClose
        Me.ClientSize = New System.Drawing.Size(460, 125)
        Me.Controls.Add(Me.lStatus)
        Me.Controls.Add(Me.btPlay)
        Me.Controls.Add(Me.btStop)
        Me.Controls.Add(Me.btRestart)
        Me.Controls.Add(Me.btClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSoundCheck"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sound Check"
        CType(Me.btPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btRestart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents btPlay As Telerik.WinControls.UI.RadButton
    Friend WithEvents btStop As Telerik.WinControls.UI.RadButton
    Friend WithEvents btRestart As Telerik.WinControls.UI.RadButton
    Friend WithEvents btClose As Telerik.WinControls.UI.RadButton
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
End Class
