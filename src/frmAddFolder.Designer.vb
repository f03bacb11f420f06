<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddFolder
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddFolder))
        Me.pnlBody = New Infragistics.Win.Misc.UltraPanel()
        Me.btOK = New Telerik.WinControls.UI.RadButton()
        Me.btCancel = New Telerik.WinControls.UI.RadButton()
        Me.lblNewMusic = New System.Windows.Forms.Label()
        Me.btPathBrowse = New Telerik.WinControls.UI.RadButton()
        Me.txtNewMusicPath = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.pnlBody.ClientArea.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btPathBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBody
        '
        Appearance1.BackColor = System.Drawing.Color.Gainsboro
        Appearance1.BackColor2 = System.Drawing.Color.DarkGray
        Appearance1.BackGradientStyle = CType(5, Infragistics.Win.GradientStyle)
        Me.pnlBody.Appearance = Appearance1
        '
        'pnlBody.ClientArea
        '
        Me.pnlBody.ClientArea.Controls.Add(Me.btOK)
        Me.pnlBody.ClientArea.Controls.Add(Me.btCancel)
        Me.pnlBody.ClientArea.Controls.Add(Me.lblNewMusic)
        Me.pnlBody.ClientArea.Controls.Add(Me.btPathBrowse)
        Me.pnlBody.ClientArea.Controls.Add(Me.txtNewMusicPath)
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBody.Location = New System.Drawing.Point(0, 0)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Size = New System.Drawing.Size(634, 266)
        Me.pnlBody.TabIndex = 0
        '
        'btOK
        '
        Me.btOK.Font = New System.Drawing.Font("Open Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Location = New System.Drawing.Point(259, 202)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(177, 47)
        Me.btOK.TabIndex = 30
        Me.btOK.Text = "OK"
        Me.btOK.ThemeName = "Office2007Silver"
        '
        'btCancel
        '
        Me.btCancel.Font = New System.Drawing.Font("Open Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancel.Location = New System.Drawing.Point(444, 202)
        Me.btCancel.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(177, 47)
        Me.btCancel.TabIndex = 27
        Me.btCancel.Text = "Cancel"
        Me.btCancel.ThemeName = "Office2007Silver"
        '
        'lblNewMusic
        '
        Me.lblNewMusic.AutoSize = True
        Me.lblNewMusic.BackColor = System.Drawing.Color.Transparent
        Me.lblNewMusic.Location = New System.Drawing.Point(12, 40)
        Me.lblNewMusic.Name = "lblNewMusic"
        Me.lblNewMusic.Size = New System.Drawing.Size(248, 20)
        Me.lblNewMusic.TabIndex = 29
        Me.lblNewMusic.Text = "Path to top level new music folder:"
        '
        'btPathBrowse
        '
        Me.btPathBrowse.Font = New System.Drawing.Font("Open Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPathBrowse.Location = New System.Drawing.Point(16, 107)
        Me.btPathBrowse.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.btPathBrowse.Name = "btPathBrowse"
        Me.btPathBrowse.Size = New System.Drawing.Size(177, 47)
        Me.btPathBrowse.TabIndex = 28
        Me.btPathBrowse.Text = "Browse"
        Me.btPathBrowse.ThemeName = "Office2007Silver"
        '
        'txtNewMusicPath
        '
        Me.txtNewMusicPath.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtNewMusicPath.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.txtNewMusicPath.Font = New System.Drawing.Font("Open Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewMusicPath.Location = New System.Drawing.Point(12, 63)
        Me.txtNewMusicPath.Name = "txtNewMusicPath"
        Me.txtNewMusicPath.Size = New System.Drawing.Size(611, 33)
        Me.txtNewMusicPath.TabIndex = 26
        '
        'frmAddFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 266)
        Me.Controls.Add(Me.pnlBody)
        Me.Font = New System.Drawing.Font("Open Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddFolder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Music Folder"
        Me.pnlBody.ClientArea.ResumeLayout(False)
        Me.pnlBody.ClientArea.PerformLayout()
        Me.pnlBody.ResumeLayout(False)
        CType(Me.btOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btPathBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBody As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents btOK As Telerik.WinControls.UI.RadButton
    Friend WithEvents btCancel As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblNewMusic As System.Windows.Forms.Label
    Friend WithEvents btPathBrowse As Telerik.WinControls.UI.RadButton
    Friend WithEvents txtNewMusicPath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
