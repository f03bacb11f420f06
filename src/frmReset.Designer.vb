<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReset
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
        Me.lMessage = New System.Windows.Forms.Label()
        Me.btOK = New Telerik.WinControls.UI.RadButton()
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lMessage.Location = New System.Drawing.Point(20, 20)
        Me.lMessage.Name = "lMessage"
        Me.lMessage.Size = New System.Drawing.Size(360, 80)
        Me.lMessage.Text = "This installation's machine ID no longer matches this computer." & vbCrLf & vbCrLf & "Please contact support to have it reset. The program will now close."
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(285, 110)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(95, 30)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        Me.AcceptButton = Me.btOK
        Me.ClientSize = New System.Drawing.Size(400, 155)
        Me.Controls.Add(Me.lMessage)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Machine ID"
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents btOK As Telerik.WinControls.UI.RadButton
End Class
