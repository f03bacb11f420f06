<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProperties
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
        Dim iGColPattern1 As TenTec.Windows.iGridLib.iGColPattern = New TenTec.Windows.iGridLib.iGColPattern()
        Dim iGColPattern2 As TenTec.Windows.iGridLib.iGColPattern = New TenTec.Windows.iGridLib.iGColPattern()
        Dim iGColPattern3 As TenTec.Windows.iGridLib.iGColPattern = New TenTec.Windows.iGridLib.iGColPattern()
        Me.iGridDirectCol0CellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.iGridDirectCol0ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.iGridDirectCol1CellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.iGridDirectCol1ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.iGridDirectCol2CellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.iGridDirectCol2ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.iGridDirect = New TenTec.Windows.iGridLib.iGrid()
        Me.bReset = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.iGridDirect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(637, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.iGridDirect)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.bReset)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(783, 339)
        Me.SplitContainer1.SplitterDistance = 290
        Me.SplitContainer1.TabIndex = 2
        '
        'iGridDirect
        '
        Me.iGridDirect.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Office2010
        iGColPattern1.CellStyle = Me.iGridDirectCol0CellStyle
        iGColPattern1.ColHdrStyle = Me.iGridDirectCol0ColHdrStyle
        iGColPattern1.IncludeInSelect = False
        iGColPattern1.Key = "Name"
        iGColPattern1.Text = "Name"
        iGColPattern1.Width = 123
        iGColPattern2.CellStyle = Me.iGridDirectCol1CellStyle
        iGColPattern2.ColHdrStyle = Me.iGridDirectCol1ColHdrStyle
        iGColPattern2.Key = "Value"
        iGColPattern2.Text = "Value"
        iGColPattern2.Width = 379
        iGColPattern3.CellStyle = Me.iGridDirectCol2CellStyle
        iGColPattern3.ColHdrStyle = Me.iGridDirectCol2ColHdrStyle
        iGColPattern3.IncludeInSelect = False
        iGColPattern3.Key = "Desc"
        iGColPattern3.Text = "Description"
        iGColPattern3.Width = 299
        Me.iGridDirect.Cols.AddRange(New TenTec.Windows.iGridLib.iGColPattern() {iGColPattern1, iGColPattern2, iGColPattern3})
        Me.iGridDirect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iGridDirect.Header.Height = 20
        Me.iGridDirect.Location = New System.Drawing.Point(0, 0)
        Me.iGridDirect.Name = "iGridDirect"
        Me.iGridDirect.Size = New System.Drawing.Size(783, 290)
        Me.iGridDirect.TabIndex = 4
        '
        'bReset
        '
        Me.bReset.Location = New System.Drawing.Point(25, 5)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(88, 35)
        Me.bReset.TabIndex = 1
        Me.bReset.Text = "Reset to Defaults"
        Me.bReset.UseVisualStyleBackColor = True
        '
        'frmProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(783, 339)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.iGridDirect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents iGridDirect As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents iGridDirectCol0CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents iGridDirectCol0ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents iGridDirectCol1CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents iGridDirectCol1ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents iGridDirectCol2CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents iGridDirectCol2ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents bReset As System.Windows.Forms.Button
End Class
