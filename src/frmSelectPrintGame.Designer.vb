<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPrintGame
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
        Me.GameList = New Telerik.WinControls.UI.RadListView()
        Me.btDownload = New Telerik.WinControls.UI.RadButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.GameList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GameList
        '
        Me.GameList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GameList.EnableKineticScrolling = True
        Me.GameList.Font = New System.Drawing.Font("Open Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GameList.GroupIndent = 66
        Me.GameList.GroupItemSize = New System.Drawing.Size(525, 76)
        Me.GameList.HeaderHeight = 131.0788!
        Me.GameList.ItemSize = New System.Drawing.Size(525, 76)
        Me.GameList.Location = New System.Drawing.Point(0, 0)
        Me.GameList.Margin = New System.Windows.Forms.Padding(7, 10, 7, 10)
        Me.GameList.Name = "GameList"
        Me.GameList.Size = New System.Drawing.Size(670, 188)
        Me.GameList.TabIndex = 17
        Me.GameList.Text = "RadListView2"
        Me.GameList.ThemeName = "Office2010Black"
        '
        'btDownload
        '
        Me.btDownload.Location = New System.Drawing.Point(283, 12)
        Me.btDownload.Name = "btDownload"
        Me.btDownload.Size = New System.Drawing.Size(102, 47)
        Me.btDownload.TabIndex = 18
        Me.btDownload.Text = "Select Game"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GameList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btDownload)
        Me.SplitContainer1.Size = New System.Drawing.Size(670, 261)
        Me.SplitContainer1.SplitterDistance = 188
        Me.SplitContainer1.TabIndex = 19
        '
        'frmSelectPrintGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 261)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmSelectPrintGame"
        Me.Text = "frmSelectPrintGame"
        CType(Me.GameList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GameList As Telerik.WinControls.UI.RadListView
    Friend WithEvents btDownload As Telerik.WinControls.UI.RadButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
