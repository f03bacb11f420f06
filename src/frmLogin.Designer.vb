<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.lUser = New System.Windows.Forms.Label()
        Me.tbUser = New System.Windows.Forms.TextBox()
        Me.lPassword = New System.Windows.Forms.Label()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.lMessage = New System.Windows.Forms.Label()
        Me.btOK = New Telerik.WinControls.UI.RadButton()
        Me.btCancel = New Telerik.WinControls.UI.RadButton()
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lUser.Location = New System.Drawing.Point(20, 20)
        Me.lUser.Name = "lUser"
        Me.lUser.Size = New System.Drawing.Size(90, 20)
        Me.lUser.Text = "User name"
        Me.tbUser.Location = New System.Drawing.Point(115, 18)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(200, 20)
        Me.tbUser.TabIndex = 0
        Me.lPassword.Location = New System.Drawing.Point(20, 52)
        Me.lPassword.Name = "lPassword"
        Me.lPassword.Size = New System.Drawing.Size(90, 20)
        Me.lPassword.Text = "Password"
        Me.tbPassword.Location = New System.Drawing.Point(115, 50)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = "*"c
        Me.tbPassword.Size = New System.Drawing.Size(200, 20)
        Me.tbPassword.TabIndex = 1
        Me.lMessage.ForeColor = System.Drawing.Color.Red
        Me.lMessage.Location = New System.Drawing.Point(20, 80)
        Me.lMessage.Name = "lMessage"
        Me.lMessage.Size = New System.Drawing.Size(295, 20)
        Me.btOK.Location = New System.Drawing.Point(115, 108)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(95, 30)
        Me.btOK.TabIndex = 2
        Me.btOK.Text = "OK"
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(220, 108)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(95, 30)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Cancel"
        Me.AcceptButton = Me.btOK
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(340, 152)
        Me.Controls.Add(Me.lUser)
        Me.Controls.Add(Me.tbUser)
        Me.Controls.Add(Me.lPassword)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.lMessage)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cloud Logon"
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lUser As System.Windows.Forms.Label
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents lPassword As System.Windows.Forms.Label
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents btOK As Telerik.WinControls.UI.RadButton
    Friend WithEvents btCancel As Telerik.WinControls.UI.RadButton
End Class
