<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClear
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
        Me.btCancel = New Telerik.WinControls.UI.RadButton()
        Me.bt3 = New Telerik.WinControls.UI.RadButton()
        Me.bt2 = New Telerik.WinControls.UI.RadButton()
        Me.bt1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(39, 241)
        Me.btCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(225, 68)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Cancel"
        '
        'bt3
        '
        Me.bt3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bt3.Location = New System.Drawing.Point(39, 165)
        Me.bt3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt3.Name = "bt3"
        Me.bt3.Size = New System.Drawing.Size(225, 68)
        Me.bt3.TabIndex = 2
        Me.bt3.Text = "Clear Manual Matches"
        '
        'bt2
        '
        Me.bt2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt2.Location = New System.Drawing.Point(39, 89)
        Me.bt2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt2.Name = "bt2"
        Me.bt2.Size = New System.Drawing.Size(225, 68)
        Me.bt2.TabIndex = 1
        Me.bt2.Text = "Clear Automatic Matches"
        '
        'bt1
        '
        Me.bt1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bt1.Location = New System.Drawing.Point(39, 13)
        Me.bt1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bt1.Name = "bt1"
        Me.bt1.Size = New System.Drawing.Size(225, 68)
        Me.bt1.TabIndex = 0
        Me.bt1.Text = "Clear All Matches"
        '
        'frmClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(303, 323)
        Me.Controls.Add(Me.bt2)
        Me.Controls.Add(Me.bt1)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.bt3)
        Me.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmClear"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clear Matched Tracks"
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btCancel As Telerik.WinControls.UI.RadButton
    Friend WithEvents bt3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents bt2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents bt1 As Telerik.WinControls.UI.RadButton
End Class
