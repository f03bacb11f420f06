<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContinueGame
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbPrompt = New System.Windows.Forms.TextBox()
        Me.btAbort = New Telerik.WinControls.UI.RadButton()
        Me.btCancel = New Telerik.WinControls.UI.RadButton()
        Me.btOk = New Telerik.WinControls.UI.RadButton()
        CType(Me.btAbort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbPrompt
        '
        Me.tbPrompt.BackColor = System.Drawing.Color.Black
        Me.tbPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbPrompt.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPrompt.ForeColor = System.Drawing.Color.White
        Me.tbPrompt.Location = New System.Drawing.Point(49, 12)
        Me.tbPrompt.Multiline = True
        Me.tbPrompt.Name = "tbPrompt"
        Me.tbPrompt.ReadOnly = True
        Me.tbPrompt.Size = New System.Drawing.Size(353, 76)
        Me.tbPrompt.TabIndex = 3
        Me.tbPrompt.Text = "Game in Progress"
        '
        'btAbort
        '
        Me.btAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAbort.Location = New System.Drawing.Point(282, 94)
        Me.btAbort.Name = "btAbort"
        Me.btAbort.Size = New System.Drawing.Size(102, 62)
        Me.btAbort.TabIndex = 2
        Me.btAbort.Text = "Cancel"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btCancel.Location = New System.Drawing.Point(174, 94)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(102, 62)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "End Game"
        '
        'btOk
        '
        Me.btOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOk.Location = New System.Drawing.Point(66, 94)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(102, 62)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "Resume Game"
        '
        'frmContinueGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(451, 163)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btAbort)
        Me.Controls.Add(Me.tbPrompt)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(467, 201)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(467, 201)
        Me.Name = "frmContinueGame"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Continue Game"
        CType(Me.btAbort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPrompt As System.Windows.Forms.TextBox
    Friend WithEvents btAbort As Telerik.WinControls.UI.RadButton
    Friend WithEvents btCancel As Telerik.WinControls.UI.RadButton
    Friend WithEvents btOk As Telerik.WinControls.UI.RadButton
End Class
