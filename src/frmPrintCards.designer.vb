<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintCards
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintCards))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbNumDigits = New System.Windows.Forms.ComboBox()
        Me.bAddCards = New Telerik.WinControls.UI.RadButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtIdLowest = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtIdHighest = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.bPreview = New Telerik.WinControls.UI.RadButton()
        Me.bPrint = New Telerik.WinControls.UI.RadButton()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.txtPrintLowest = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.txtPrintHighest = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ckID = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCardHeader = New System.Windows.Forms.TextBox()
        Me.ckOccasion = New System.Windows.Forms.CheckBox()
        Me.ckVenue = New System.Windows.Forms.CheckBox()
        Me.ckName = New System.Windows.Forms.CheckBox()
        Me.ckSchedDate = New System.Windows.Forms.CheckBox()
        Me.btPrintQR = New Telerik.WinControls.UI.RadButton()
        Me.WebControl1 = New EO.WinForm.WebControl()
        Me.WebView2 = New EO.WebBrowser.WebView()
        Me.GroupBox2.SuspendLayout()
        CType(Me.bAddCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.bPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.btPrintQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.btPrintQR.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cbNumDigits)
        Me.GroupBox2.Controls.Add(Me.bAddCards)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtIdLowest)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtIdHighest)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(23, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(209, 242)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gamecard ID Range"
        '
        'cbNumDigits
        '
        Me.cbNumDigits.FormattingEnabled = True
        Me.cbNumDigits.Items.AddRange(New Object() {"2", "3", "4", "5", "6"})
        Me.cbNumDigits.Location = New System.Drawing.Point(94, 26)
        Me.cbNumDigits.Name = "cbNumDigits"
        Me.cbNumDigits.Size = New System.Drawing.Size(54, 28)
        Me.cbNumDigits.TabIndex = 14
        Me.cbNumDigits.Text = "3"
        Me.cbNumDigits.Visible = False
        '
        'bAddCards
        '
        Me.bAddCards.Location = New System.Drawing.Point(40, 130)
        Me.bAddCards.Name = "bAddCards"
        Me.bAddCards.Size = New System.Drawing.Size(129, 60)
        Me.bAddCards.TabIndex = 13
        Me.bAddCards.Text = "Add 10 cards"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "From"
        '
        'txtIdLowest
        '
        Me.txtIdLowest.Location = New System.Drawing.Point(78, 66)
        Me.txtIdLowest.Name = "txtIdLowest"
        Me.txtIdLowest.ReadOnly = True
        Me.txtIdLowest.Size = New System.Drawing.Size(70, 26)
        Me.txtIdLowest.TabIndex = 2
        Me.txtIdLowest.Text = "01001"
        Me.txtIdLowest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "To"
        '
        'txtIdHighest
        '
        Me.txtIdHighest.Location = New System.Drawing.Point(78, 92)
        Me.txtIdHighest.Name = "txtIdHighest"
        Me.txtIdHighest.ReadOnly = True
        Me.txtIdHighest.Size = New System.Drawing.Size(70, 26)
        Me.txtIdHighest.TabIndex = 3
        Me.txtIdHighest.Text = "01001"
        Me.txtIdHighest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.bPreview)
        Me.GroupBox1.Controls.Add(Me.bPrint)
        Me.GroupBox1.Controls.Add(Me.lblFrom)
        Me.GroupBox1.Controls.Add(Me.txtPrintLowest)
        Me.GroupBox1.Controls.Add(Me.lblTo)
        Me.GroupBox1.Controls.Add(Me.txtPrintHighest)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(274, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(334, 242)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Print Range"
        '
        'bPreview
        '
        Me.bPreview.Location = New System.Drawing.Point(172, 130)
        Me.bPreview.Name = "bPreview"
        Me.bPreview.Size = New System.Drawing.Size(129, 60)
        Me.bPreview.TabIndex = 13
        Me.bPreview.Text = "Preview"
        '
        'bPrint
        '
        Me.bPrint.Location = New System.Drawing.Point(172, 38)
        Me.bPrint.Name = "bPrint"
        Me.bPrint.Size = New System.Drawing.Size(129, 60)
        Me.bPrint.TabIndex = 12
        Me.bPrint.Text = "Print"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(23, 69)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(46, 20)
        Me.lblFrom.TabIndex = 5
        Me.lblFrom.Text = "From"
        '
        'txtPrintLowest
        '
        Me.txtPrintLowest.Location = New System.Drawing.Point(76, 66)
        Me.txtPrintLowest.Name = "txtPrintLowest"
        Me.txtPrintLowest.Size = New System.Drawing.Size(71, 26)
        Me.txtPrintLowest.TabIndex = 2
        Me.txtPrintLowest.Text = "01001"
        Me.txtPrintLowest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(33, 95)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(27, 20)
        Me.lblTo.TabIndex = 4
        Me.lblTo.Text = "To"
        '
        'txtPrintHighest
        '
        Me.txtPrintHighest.Location = New System.Drawing.Point(76, 92)
        Me.txtPrintHighest.Name = "txtPrintHighest"
        Me.txtPrintHighest.Size = New System.Drawing.Size(71, 26)
        Me.txtPrintHighest.TabIndex = 3
        Me.txtPrintHighest.Text = "01001"
        Me.txtPrintHighest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckID)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.tbCardHeader)
        Me.GroupBox3.Controls.Add(Me.ckOccasion)
        Me.GroupBox3.Controls.Add(Me.ckVenue)
        Me.GroupBox3.Controls.Add(Me.ckName)
        Me.GroupBox3.Controls.Add(Me.ckSchedDate)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(23, 293)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(741, 140)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Include on Card"
        '
        'ckID
        '
        Me.ckID.AutoSize = True
        Me.ckID.Checked = True
        Me.ckID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckID.Location = New System.Drawing.Point(30, 30)
        Me.ckID.Name = "ckID"
        Me.ckID.Size = New System.Drawing.Size(37, 17)
        Me.ckID.TabIndex = 6
        Me.ckID.Text = "ID"
        Me.ckID.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Card Header Text"
        '
        'tbCardHeader
        '
        Me.tbCardHeader.Location = New System.Drawing.Point(127, 94)
        Me.tbCardHeader.Name = "tbCardHeader"
        Me.tbCardHeader.ReadOnly = True
        Me.tbCardHeader.Size = New System.Drawing.Size(588, 20)
        Me.tbCardHeader.TabIndex = 4
        Me.tbCardHeader.Text = "Happy"
        '
        'ckOccasion
        '
        Me.ckOccasion.AutoSize = True
        Me.ckOccasion.Location = New System.Drawing.Point(379, 44)
        Me.ckOccasion.Name = "ckOccasion"
        Me.ckOccasion.Size = New System.Drawing.Size(71, 17)
        Me.ckOccasion.TabIndex = 3
        Me.ckOccasion.Text = "Occasion"
        Me.ckOccasion.UseVisualStyleBackColor = True
        '
        'ckVenue
        '
        Me.ckVenue.AutoSize = True
        Me.ckVenue.Checked = True
        Me.ckVenue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckVenue.Location = New System.Drawing.Point(379, 20)
        Me.ckVenue.Name = "ckVenue"
        Me.ckVenue.Size = New System.Drawing.Size(57, 17)
        Me.ckVenue.TabIndex = 2
        Me.ckVenue.Text = "Venue"
        Me.ckVenue.UseVisualStyleBackColor = True
        '
        'ckName
        '
        Me.ckName.AutoSize = True
        Me.ckName.Location = New System.Drawing.Point(30, 53)
        Me.ckName.Name = "ckName"
        Me.ckName.Size = New System.Drawing.Size(54, 17)
        Me.ckName.TabIndex = 1
        Me.ckName.Text = "Name"
        Me.ckName.UseVisualStyleBackColor = True
        '
        'ckSchedDate
        '
        Me.ckSchedDate.AutoSize = True
        Me.ckSchedDate.Location = New System.Drawing.Point(379, 67)
        Me.ckSchedDate.Name = "ckSchedDate"
        Me.ckSchedDate.Size = New System.Drawing.Size(103, 17)
        Me.ckSchedDate.TabIndex = 0
        Me.ckSchedDate.Text = "Scheduled Date"
        Me.ckSchedDate.UseVisualStyleBackColor = True
        '
        'btPrintQR
        '
        Me.btPrintQR.Controls.Add(Me.WebControl1)
        Me.btPrintQR.Location = New System.Drawing.Point(635, 61)
        Me.btPrintQR.Name = "btPrintQR"
        Me.btPrintQR.Size = New System.Drawing.Size(129, 60)
        Me.btPrintQR.TabIndex = 17
        Me.btPrintQR.Text = "Print QR Code"
        '
        'WebControl1
        '
        Me.WebControl1.BackColor = System.Drawing.Color.White
        Me.WebControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WebControl1.Location = New System.Drawing.Point(116, 47)
        Me.WebControl1.Name = "WebControl1"
        Me.WebControl1.Size = New System.Drawing.Size(10, 10)
        Me.WebControl1.TabIndex = 112
        Me.WebControl1.Text = "WebControl1"
        Me.WebControl1.WebView = Me.WebView2
        '
        'WebView2
        '
        Me.WebView2.InputMsgFilter = Nothing
        Me.WebView2.ObjectForScripting = Nothing
        Me.WebView2.Title = Nothing
        '
        'frmPrintCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(783, 445)
        Me.Controls.Add(Me.btPrintQR)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintCards"
        Me.Text = "Print Cards"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.bAddCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.bPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.btPrintQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.btPrintQR.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents bAddCards As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIdLowest As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIdHighest As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bPreview As Telerik.WinControls.UI.RadButton
    Friend WithEvents bPrint As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents txtPrintLowest As System.Windows.Forms.TextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents txtPrintHighest As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tbCardHeader As TextBox
    Friend WithEvents ckOccasion As CheckBox
    Friend WithEvents ckVenue As CheckBox
    Friend WithEvents ckName As CheckBox
    Friend WithEvents ckSchedDate As CheckBox
    Friend WithEvents cbNumDigits As ComboBox
    Friend WithEvents ckID As CheckBox
    Friend WithEvents btPrintQR As Telerik.WinControls.UI.RadButton
    Friend WithEvents WebView2 As EO.WebBrowser.WebView
    Protected WithEvents WebControl1 As EO.WinForm.WebControl
End Class
