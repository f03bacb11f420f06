<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoftCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoftCard))
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.tbPhone = New System.Windows.Forms.TextBox()
        Me.lPhone = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.lEmail = New System.Windows.Forms.Label()
        Me.bSMS = New System.Windows.Forms.Button()
        Me.bEmail = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tbAppCardID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bLogin = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(275, 84)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 45)
        Me.Button5.TabIndex = 21
        Me.Button5.Text = "Next ID"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(272, 147)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 20
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.LinkLabel1.UseMnemonic = False
        Me.LinkLabel1.Visible = False
        '
        'tbPhone
        '
        Me.tbPhone.Location = New System.Drawing.Point(129, 271)
        Me.tbPhone.Name = "tbPhone"
        Me.tbPhone.Size = New System.Drawing.Size(89, 20)
        Me.tbPhone.TabIndex = 19
        '
        'lPhone
        '
        Me.lPhone.AutoSize = True
        Me.lPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPhone.ForeColor = System.Drawing.Color.White
        Me.lPhone.Location = New System.Drawing.Point(50, 274)
        Me.lPhone.Name = "lPhone"
        Me.lPhone.Size = New System.Drawing.Size(55, 20)
        Me.lPhone.TabIndex = 18
        Me.lPhone.Text = "Phone"
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(129, 197)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(89, 20)
        Me.tbEmail.TabIndex = 17
        '
        'lEmail
        '
        Me.lEmail.AutoSize = True
        Me.lEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lEmail.ForeColor = System.Drawing.Color.White
        Me.lEmail.Location = New System.Drawing.Point(50, 197)
        Me.lEmail.Name = "lEmail"
        Me.lEmail.Size = New System.Drawing.Size(48, 20)
        Me.lEmail.TabIndex = 16
        Me.lEmail.Text = "Email"
        '
        'bSMS
        '
        Me.bSMS.Location = New System.Drawing.Point(275, 258)
        Me.bSMS.Name = "bSMS"
        Me.bSMS.Size = New System.Drawing.Size(75, 45)
        Me.bSMS.TabIndex = 15
        Me.bSMS.Text = "Send by SMS"
        Me.bSMS.UseVisualStyleBackColor = True
        '
        'bEmail
        '
        Me.bEmail.Location = New System.Drawing.Point(275, 184)
        Me.bEmail.Name = "bEmail"
        Me.bEmail.Size = New System.Drawing.Size(75, 45)
        Me.bEmail.TabIndex = 14
        Me.bEmail.Text = "Send by Email"
        Me.bEmail.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(402, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 45)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "View Link"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tbAppCardID
        '
        Me.tbAppCardID.Location = New System.Drawing.Point(129, 97)
        Me.tbAppCardID.Name = "tbAppCardID"
        Me.tbAppCardID.Size = New System.Drawing.Size(89, 20)
        Me.tbAppCardID.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(50, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Card ID"
        '
        'bLogin
        '
        Me.bLogin.Location = New System.Drawing.Point(54, 131)
        Me.bLogin.Name = "bLogin"
        Me.bLogin.Size = New System.Drawing.Size(75, 45)
        Me.bLogin.TabIndex = 22
        Me.bLogin.Text = "Log into Cloud"
        Me.bLogin.UseVisualStyleBackColor = True
        '
        'frmSoftCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(551, 357)
        Me.Controls.Add(Me.bLogin)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.tbPhone)
        Me.Controls.Add(Me.lPhone)
        Me.Controls.Add(Me.tbEmail)
        Me.Controls.Add(Me.lEmail)
        Me.Controls.Add(Me.bSMS)
        Me.Controls.Add(Me.bEmail)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.tbAppCardID)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSoftCard"
        Me.Text = "Soft Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tbPhone As System.Windows.Forms.TextBox
    Friend WithEvents lPhone As System.Windows.Forms.Label
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents lEmail As System.Windows.Forms.Label
    Friend WithEvents bSMS As System.Windows.Forms.Button
    Friend WithEvents bEmail As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tbAppCardID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bLogin As System.Windows.Forms.Button
End Class
