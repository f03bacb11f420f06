<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadNew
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadNew))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lEventArrow = New System.Windows.Forms.Label()
        Me.lWhereArrow = New System.Windows.Forms.Label()
        Me.lWhenArrow = New System.Windows.Forms.Label()
        Me.lEvent = New System.Windows.Forms.Label()
        Me.lWhere = New System.Windows.Forms.Label()
        Me.lWhen = New System.Windows.Forms.Label()
        Me.lGame = New System.Windows.Forms.Label()
        Me.pnlDownload = New Infragistics.Win.Misc.UltraPanel()
        Me.layoutDownloadNav = New System.Windows.Forms.TableLayoutPanel()
        Me.btDownload = New Telerik.WinControls.UI.RadButton()
        Me.pnlFooter = New Infragistics.Win.Misc.UltraPanel()
        Me.layoutFooterNav = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlCredits = New System.Windows.Forms.Panel()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.lblGameCredits = New System.Windows.Forms.Label()
        Me.lblBuyLink = New System.Windows.Forms.LinkLabel()
        Me.cbGameOrder = New Telerik.WinControls.UI.RadDropDownList()
        Me.btNext = New Telerik.WinControls.UI.RadButton()
        Me.pnlGame = New System.Windows.Forms.Panel()
        Me.GameList = New Telerik.WinControls.UI.RadListView()
        Me.lblGameTop = New System.Windows.Forms.Label()
        Me.pnlWhen = New System.Windows.Forms.Panel()
        Me.btDay6 = New Telerik.WinControls.UI.RadButton()
        Me.btDay5 = New Telerik.WinControls.UI.RadButton()
        Me.btDay4 = New Telerik.WinControls.UI.RadButton()
        Me.btDay3 = New Telerik.WinControls.UI.RadButton()
        Me.btDay2 = New Telerik.WinControls.UI.RadButton()
        Me.RadDatePicker = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.lblWhenTop = New System.Windows.Forms.Label()
        Me.pnlWhere = New System.Windows.Forms.Panel()
        Me.cbSave = New System.Windows.Forms.CheckBox()
        Me.tbPhone = New Telerik.WinControls.UI.RadTextBox()
        Me.tbZip = New Telerik.WinControls.UI.RadTextBox()
        Me.tbState = New Telerik.WinControls.UI.RadTextBox()
        Me.tbCity = New Telerik.WinControls.UI.RadTextBox()
        Me.tbAddress = New Telerik.WinControls.UI.RadTextBox()
        Me.cbVenue = New Telerik.WinControls.UI.RadDropDownList()
        Me.lblWhereTop = New System.Windows.Forms.Label()
        Me.pnlEvent = New System.Windows.Forms.Panel()
        Me.cbOccasion = New Telerik.WinControls.UI.RadDropDownList()
        Me.lblEventTop = New System.Windows.Forms.Label()
        Me.pnlConfirm = New System.Windows.Forms.Panel()
        Me.lblConfirmGame = New System.Windows.Forms.Label()
        Me.lblConfirmOccasion = New System.Windows.Forms.Label()
        Me.lblConfirmVenue = New System.Windows.Forms.Label()
        Me.lblConfirmDate = New System.Windows.Forms.Label()
        Me.lblConfirmTop = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        Me.pnlDownload.ClientArea.SuspendLayout()
        Me.pnlDownload.SuspendLayout()
        Me.layoutDownloadNav.SuspendLayout()
        CType(Me.btDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.ClientArea.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.layoutFooterNav.SuspendLayout()
        Me.pnlCredits.SuspendLayout()
        CType(Me.cbGameOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btNext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGame.SuspendLayout()
        CType(Me.GameList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWhen.SuspendLayout()
        CType(Me.btDay6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btDay5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btDay4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btDay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btDay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWhere.SuspendLayout()
        CType(Me.tbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbVenue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEvent.SuspendLayout()
        CType(Me.cbOccasion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConfirm.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lEventArrow)
        Me.pnlTop.Controls.Add(Me.lWhereArrow)
        Me.pnlTop.Controls.Add(Me.lWhenArrow)
        Me.pnlTop.Controls.Add(Me.lEvent)
        Me.pnlTop.Controls.Add(Me.lWhere)
        Me.pnlTop.Controls.Add(Me.lWhen)
        Me.pnlTop.Controls.Add(Me.lGame)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(784, 50)
        Me.pnlTop.TabIndex = 0
        '
        'lEventArrow
        '
        Me.lEventArrow.AutoSize = True
        Me.lEventArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lEventArrow.Location = New System.Drawing.Point(311, 9)
        Me.lEventArrow.Name = "lEventArrow"
        Me.lEventArrow.Size = New System.Drawing.Size(36, 37)
        Me.lEventArrow.TabIndex = 6
        Me.lEventArrow.Text = ">"
        '
        'lWhereArrow
        '
        Me.lWhereArrow.AutoSize = True
        Me.lWhereArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWhereArrow.Location = New System.Drawing.Point(196, 9)
        Me.lWhereArrow.Name = "lWhereArrow"
        Me.lWhereArrow.Size = New System.Drawing.Size(36, 37)
        Me.lWhereArrow.TabIndex = 5
        Me.lWhereArrow.Text = ">"
        '
        'lWhenArrow
        '
        Me.lWhenArrow.AutoSize = True
        Me.lWhenArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWhenArrow.Location = New System.Drawing.Point(91, 9)
        Me.lWhenArrow.Name = "lWhenArrow"
        Me.lWhenArrow.Size = New System.Drawing.Size(36, 37)
        Me.lWhenArrow.TabIndex = 4
        Me.lWhenArrow.Text = ">"
        '
        'lEvent
        '
        Me.lEvent.AutoSize = True
        Me.lEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lEvent.Location = New System.Drawing.Point(343, 9)
        Me.lEvent.Name = "lEvent"
        Me.lEvent.Size = New System.Drawing.Size(97, 37)
        Me.lEvent.TabIndex = 3
        Me.lEvent.Text = "Event"
        '
        'lWhere
        '
        Me.lWhere.AutoSize = True
        Me.lWhere.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWhere.Location = New System.Drawing.Point(15, 9)
        Me.lWhere.Name = "lWhere"
        Me.lWhere.Size = New System.Drawing.Size(111, 37)
        Me.lWhere.TabIndex = 2
        Me.lWhere.Text = "Where"
        '
        'lWhen
        '
        Me.lWhen.AutoSize = True
        Me.lWhen.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWhen.Location = New System.Drawing.Point(121, 9)
        Me.lWhen.Name = "lWhen"
        Me.lWhen.Size = New System.Drawing.Size(101, 37)
        Me.lWhen.TabIndex = 1
        Me.lWhen.Text = "When"
        '
        'lGame
        '
        Me.lGame.AutoSize = True
        Me.lGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lGame.Location = New System.Drawing.Point(234, 9)
        Me.lGame.Name = "lGame"
        Me.lGame.Size = New System.Drawing.Size(104, 37)
        Me.lGame.TabIndex = 0
        Me.lGame.Text = "Game"
        '
        'pnlDownload
        '
        Appearance3.BackColor = System.Drawing.Color.Black
        Appearance3.BackColor2 = System.Drawing.Color.LightGray
        Appearance3.BackGradientStyle = CType(7, Infragistics.Win.GradientStyle)
        Me.pnlDownload.Appearance = Appearance3
        '
        'pnlDownload.ClientArea
        '
        Me.pnlDownload.ClientArea.Controls.Add(Me.layoutDownloadNav)
        Me.pnlDownload.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDownload.Location = New System.Drawing.Point(0, 487)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(784, 74)
        Me.pnlDownload.TabIndex = 7
        Me.pnlDownload.Visible = False
        '
        'layoutDownloadNav
        '
        Me.layoutDownloadNav.BackColor = System.Drawing.Color.Transparent
        Me.layoutDownloadNav.ColumnCount = 6
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutDownloadNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutDownloadNav.Controls.Add(Me.btDownload, 3, 1)
        Me.layoutDownloadNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutDownloadNav.Location = New System.Drawing.Point(0, 0)
        Me.layoutDownloadNav.Name = "layoutDownloadNav"
        Me.layoutDownloadNav.RowCount = 3
        Me.layoutDownloadNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutDownloadNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutDownloadNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutDownloadNav.Size = New System.Drawing.Size(784, 74)
        Me.layoutDownloadNav.TabIndex = 6
        '
        'btDownload
        '
        Me.btDownload.Location = New System.Drawing.Point(339, 13)
        Me.btDownload.Name = "btDownload"
        Me.btDownload.Size = New System.Drawing.Size(102, 47)
        Me.btDownload.TabIndex = 4
        Me.btDownload.Text = "Download Now"
        '
        'pnlFooter
        '
        Appearance4.BackColor = System.Drawing.Color.Black
        Appearance4.BackColor2 = System.Drawing.Color.LightGray
        Appearance4.BackGradientStyle = CType(7, Infragistics.Win.GradientStyle)
        Me.pnlFooter.Appearance = Appearance4
        '
        'pnlFooter.ClientArea
        '
        Me.pnlFooter.ClientArea.Controls.Add(Me.layoutFooterNav)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 413)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(784, 74)
        Me.pnlFooter.TabIndex = 8
        '
        'layoutFooterNav
        '
        Me.layoutFooterNav.BackColor = System.Drawing.Color.Transparent
        Me.layoutFooterNav.ColumnCount = 4
        Me.layoutFooterNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.layoutFooterNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.layoutFooterNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.layoutFooterNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.layoutFooterNav.Controls.Add(Me.pnlCredits, 1, 1)
        Me.layoutFooterNav.Controls.Add(Me.cbGameOrder, 2, 1)
        Me.layoutFooterNav.Controls.Add(Me.btNext, 3, 1)
        Me.layoutFooterNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutFooterNav.Location = New System.Drawing.Point(0, 0)
        Me.layoutFooterNav.Name = "layoutFooterNav"
        Me.layoutFooterNav.RowCount = 3
        Me.layoutFooterNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutFooterNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutFooterNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutFooterNav.Size = New System.Drawing.Size(784, 74)
        Me.layoutFooterNav.TabIndex = 6
        '
        'pnlCredits
        '
        Me.pnlCredits.BackColor = System.Drawing.Color.Transparent
        Me.pnlCredits.Controls.Add(Me.lblCredits)
        Me.pnlCredits.Controls.Add(Me.lblGameCredits)
        Me.pnlCredits.Controls.Add(Me.lblBuyLink)
        Me.pnlCredits.Location = New System.Drawing.Point(43, 13)
        Me.pnlCredits.Name = "pnlCredits"
        Me.pnlCredits.Size = New System.Drawing.Size(348, 48)
        Me.pnlCredits.TabIndex = 124
        '
        'lblCredits
        '
        Me.lblCredits.AutoSize = True
        Me.lblCredits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredits.ForeColor = System.Drawing.Color.White
        Me.lblCredits.Location = New System.Drawing.Point(0, -4)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(132, 25)
        Me.lblCredits.TabIndex = 127
        Me.lblCredits.Text = "Game Credits"
        '
        'lblGameCredits
        '
        Me.lblGameCredits.BackColor = System.Drawing.Color.Black
        Me.lblGameCredits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGameCredits.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGameCredits.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblGameCredits.Location = New System.Drawing.Point(3, 18)
        Me.lblGameCredits.Name = "lblGameCredits"
        Me.lblGameCredits.Size = New System.Drawing.Size(79, 27)
        Me.lblGameCredits.TabIndex = 126
        Me.lblGameCredits.Text = "0"
        Me.lblGameCredits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBuyLink
        '
        Me.lblBuyLink.AutoSize = True
        Me.lblBuyLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyLink.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblBuyLink.LinkColor = System.Drawing.Color.Blue
        Me.lblBuyLink.Location = New System.Drawing.Point(88, 18)
        Me.lblBuyLink.Name = "lblBuyLink"
        Me.lblBuyLink.Size = New System.Drawing.Size(211, 25)
        Me.lblBuyLink.TabIndex = 125
        Me.lblBuyLink.TabStop = True
        Me.lblBuyLink.Text = "Buy more game credits"
        '
        'cbGameOrder
        '
        Me.cbGameOrder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbGameOrder.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.cbGameOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadListDataItem1.Text = "Not Played"
        RadListDataItem2.Text = "Name"
        RadListDataItem3.Text = "Last Played"
        Me.cbGameOrder.Items.Add(RadListDataItem1)
        Me.cbGameOrder.Items.Add(RadListDataItem2)
        Me.cbGameOrder.Items.Add(RadListDataItem3)
        Me.cbGameOrder.Location = New System.Drawing.Point(397, 13)
        Me.cbGameOrder.Name = "cbGameOrder"
        Me.cbGameOrder.Size = New System.Drawing.Size(142, 33)
        Me.cbGameOrder.TabIndex = 126
        CType(Me.cbGameOrder.GetChildAt(0), Telerik.WinControls.UI.RadDropDownListElement).DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        CType(Me.cbGameOrder.GetChildAt(0), Telerik.WinControls.UI.RadDropDownListElement).CustomFont = "None"
        '
        'btNext
        '
        Me.btNext.Location = New System.Drawing.Point(633, 13)
        Me.btNext.Name = "btNext"
        Me.btNext.Size = New System.Drawing.Size(102, 47)
        Me.btNext.TabIndex = 6
        Me.btNext.Text = "Next"
        '
        'pnlGame
        '
        Me.pnlGame.BackColor = System.Drawing.Color.Black
        Me.pnlGame.Controls.Add(Me.GameList)
        Me.pnlGame.Controls.Add(Me.lblGameTop)
        Me.pnlGame.Location = New System.Drawing.Point(17, 65)
        Me.pnlGame.Name = "pnlGame"
        Me.pnlGame.Size = New System.Drawing.Size(200, 100)
        Me.pnlGame.TabIndex = 9
        Me.pnlGame.Visible = False
        '
        'GameList
        '
        Me.GameList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GameList.EnableKineticScrolling = True
        Me.GameList.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GameList.GroupIndent = 66
        Me.GameList.GroupItemSize = New System.Drawing.Size(525, 76)
        Me.GameList.HeaderHeight = 131.0788!
        Me.GameList.ItemSize = New System.Drawing.Size(525, 76)
        Me.GameList.Location = New System.Drawing.Point(0, 22)
        Me.GameList.Margin = New System.Windows.Forms.Padding(7, 10, 7, 10)
        Me.GameList.Name = "GameList"
        Me.GameList.Size = New System.Drawing.Size(200, 78)
        Me.GameList.TabIndex = 16
        Me.GameList.Text = "RadListView2"
        Me.GameList.ThemeName = "Office2010Black"
        '
        'lblGameTop
        '
        Me.lblGameTop.AutoSize = True
        Me.lblGameTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGameTop.ForeColor = System.Drawing.Color.White
        Me.lblGameTop.Location = New System.Drawing.Point(0, 0)
        Me.lblGameTop.Name = "lblGameTop"
        Me.lblGameTop.Size = New System.Drawing.Size(182, 22)
        Me.lblGameTop.TabIndex = 15
        Me.lblGameTop.Text = "Select a game to play"
        '
        'pnlWhen
        '
        Me.pnlWhen.BackColor = System.Drawing.Color.Black
        Me.pnlWhen.Controls.Add(Me.btDay6)
        Me.pnlWhen.Controls.Add(Me.btDay5)
        Me.pnlWhen.Controls.Add(Me.btDay4)
        Me.pnlWhen.Controls.Add(Me.btDay3)
        Me.pnlWhen.Controls.Add(Me.btDay2)
        Me.pnlWhen.Controls.Add(Me.RadDatePicker)
        Me.pnlWhen.Controls.Add(Me.lblWhenTop)
        Me.pnlWhen.Location = New System.Drawing.Point(223, 65)
        Me.pnlWhen.Name = "pnlWhen"
        Me.pnlWhen.Size = New System.Drawing.Size(218, 229)
        Me.pnlWhen.TabIndex = 10
        Me.pnlWhen.Visible = False
        '
        'btDay6
        '
        Me.btDay6.Location = New System.Drawing.Point(541, 146)
        Me.btDay6.Name = "btDay6"
        Me.btDay6.Size = New System.Drawing.Size(128, 60)
        Me.btDay6.TabIndex = 21
        Me.btDay6.Text = "Tomorrow +4"
        '
        'btDay5
        '
        Me.btDay5.Location = New System.Drawing.Point(407, 146)
        Me.btDay5.Name = "btDay5"
        Me.btDay5.Size = New System.Drawing.Size(128, 60)
        Me.btDay5.TabIndex = 20
        Me.btDay5.Text = "Tomorrow +3"
        '
        'btDay4
        '
        Me.btDay4.Location = New System.Drawing.Point(273, 146)
        Me.btDay4.Name = "btDay4"
        Me.btDay4.Size = New System.Drawing.Size(128, 60)
        Me.btDay4.TabIndex = 19
        Me.btDay4.Text = "Tomorrow +2"
        '
        'btDay3
        '
        Me.btDay3.Location = New System.Drawing.Point(139, 146)
        Me.btDay3.Name = "btDay3"
        Me.btDay3.Size = New System.Drawing.Size(128, 60)
        Me.btDay3.TabIndex = 18
        Me.btDay3.Text = "Tomorrow +1"
        '
        'btDay2
        '
        Me.btDay2.Location = New System.Drawing.Point(5, 146)
        Me.btDay2.Name = "btDay2"
        Me.btDay2.Size = New System.Drawing.Size(128, 60)
        Me.btDay2.TabIndex = 17
        Me.btDay2.Text = "Tomorrow"
        '
        'RadDatePicker
        '
        Me.RadDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadDatePicker.Location = New System.Drawing.Point(59, 46)
        Me.RadDatePicker.Name = "RadDatePicker"
        Me.RadDatePicker.Size = New System.Drawing.Size(457, 41)
        Me.RadDatePicker.TabIndex = 16
        Me.RadDatePicker.TabStop = False
        Me.RadDatePicker.Text = "Wednesday, September 26, 2018"
        Me.RadDatePicker.Value = New Date(2018, 9, 26, 0, 11, 45, 543)
        '
        'lblWhenTop
        '
        Me.lblWhenTop.AutoSize = True
        Me.lblWhenTop.ForeColor = System.Drawing.Color.White
        Me.lblWhenTop.Location = New System.Drawing.Point(0, 0)
        Me.lblWhenTop.Name = "lblWhenTop"
        Me.lblWhenTop.Size = New System.Drawing.Size(288, 22)
        Me.lblWhenTop.TabIndex = 15
        Me.lblWhenTop.Text = "What day will the game be played?"
        '
        'pnlWhere
        '
        Me.pnlWhere.BackColor = System.Drawing.Color.Black
        Me.pnlWhere.Controls.Add(Me.cbSave)
        Me.pnlWhere.Controls.Add(Me.tbPhone)
        Me.pnlWhere.Controls.Add(Me.tbZip)
        Me.pnlWhere.Controls.Add(Me.tbState)
        Me.pnlWhere.Controls.Add(Me.tbCity)
        Me.pnlWhere.Controls.Add(Me.tbAddress)
        Me.pnlWhere.Controls.Add(Me.cbVenue)
        Me.pnlWhere.Controls.Add(Me.lblWhereTop)
        Me.pnlWhere.Location = New System.Drawing.Point(17, 171)
        Me.pnlWhere.Name = "pnlWhere"
        Me.pnlWhere.Size = New System.Drawing.Size(575, 282)
        Me.pnlWhere.TabIndex = 11
        Me.pnlWhere.Visible = False
        '
        'cbSave
        '
        Me.cbSave.AutoSize = True
        Me.cbSave.Checked = True
        Me.cbSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSave.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.cbSave.Location = New System.Drawing.Point(320, 234)
        Me.cbSave.Name = "cbSave"
        Me.cbSave.Size = New System.Drawing.Size(180, 26)
        Me.cbSave.TabIndex = 130
        Me.cbSave.Text = "Remember Venue"
        Me.cbSave.UseVisualStyleBackColor = True
        Me.cbSave.Visible = False
        '
        'tbPhone
        '
        Me.tbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPhone.Location = New System.Drawing.Point(62, 225)
        Me.tbPhone.Name = "tbPhone"
        Me.tbPhone.NullText = "Enter Venue Phone"
        Me.tbPhone.Size = New System.Drawing.Size(197, 39)
        Me.tbPhone.TabIndex = 129
        Me.tbPhone.Visible = False
        '
        'tbZip
        '
        Me.tbZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZip.Location = New System.Drawing.Point(415, 170)
        Me.tbZip.Name = "tbZip"
        Me.tbZip.NullText = "Zip"
        Me.tbZip.Size = New System.Drawing.Size(84, 39)
        Me.tbZip.TabIndex = 129
        Me.tbZip.Visible = False
        '
        'tbState
        '
        Me.tbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbState.Location = New System.Drawing.Point(302, 170)
        Me.tbState.Name = "tbState"
        Me.tbState.NullText = "State"
        Me.tbState.Size = New System.Drawing.Size(91, 39)
        Me.tbState.TabIndex = 128
        Me.tbState.Visible = False
        '
        'tbCity
        '
        Me.tbCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCity.Location = New System.Drawing.Point(62, 170)
        Me.tbCity.Name = "tbCity"
        Me.tbCity.NullText = "Enter Venue City"
        Me.tbCity.Size = New System.Drawing.Size(226, 39)
        Me.tbCity.TabIndex = 127
        Me.tbCity.Visible = False
        '
        'tbAddress
        '
        Me.tbAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAddress.Location = New System.Drawing.Point(59, 110)
        Me.tbAddress.Name = "tbAddress"
        Me.tbAddress.NullText = "Enter Venue Address"
        Me.tbAddress.Size = New System.Drawing.Size(440, 39)
        Me.tbAddress.TabIndex = 126
        Me.tbAddress.Visible = False
        '
        'cbVenue
        '
        Me.cbVenue.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbVenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVenue.Location = New System.Drawing.Point(59, 46)
        Me.cbVenue.Name = "cbVenue"
        Me.cbVenue.Size = New System.Drawing.Size(659, 41)
        Me.cbVenue.TabIndex = 125
        Me.cbVenue.Text = "Venue"
        CType(Me.cbVenue.GetChildAt(0), Telerik.WinControls.UI.RadDropDownListElement).CustomFont = "None"
        '
        'lblWhereTop
        '
        Me.lblWhereTop.AutoSize = True
        Me.lblWhereTop.ForeColor = System.Drawing.Color.White
        Me.lblWhereTop.Location = New System.Drawing.Point(3, 4)
        Me.lblWhereTop.Name = "lblWhereTop"
        Me.lblWhereTop.Size = New System.Drawing.Size(265, 22)
        Me.lblWhereTop.TabIndex = 15
        Me.lblWhereTop.Text = "Where will the game be played?"
        '
        'pnlEvent
        '
        Me.pnlEvent.BackColor = System.Drawing.Color.Black
        Me.pnlEvent.Controls.Add(Me.cbOccasion)
        Me.pnlEvent.Controls.Add(Me.lblEventTop)
        Me.pnlEvent.Location = New System.Drawing.Point(17, 277)
        Me.pnlEvent.Name = "pnlEvent"
        Me.pnlEvent.Size = New System.Drawing.Size(152, 100)
        Me.pnlEvent.TabIndex = 12
        Me.pnlEvent.Visible = False
        '
        'cbOccasion
        '
        Me.cbOccasion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbOccasion.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOccasion.Location = New System.Drawing.Point(59, 46)
        Me.cbOccasion.Name = "cbOccasion"
        Me.cbOccasion.Size = New System.Drawing.Size(457, 41)
        Me.cbOccasion.TabIndex = 126
        Me.cbOccasion.Text = "Event"
        '
        'lblEventTop
        '
        Me.lblEventTop.AutoSize = True
        Me.lblEventTop.ForeColor = System.Drawing.Color.White
        Me.lblEventTop.Location = New System.Drawing.Point(3, 0)
        Me.lblEventTop.Name = "lblEventTop"
        Me.lblEventTop.Size = New System.Drawing.Size(285, 22)
        Me.lblEventTop.TabIndex = 15
        Me.lblEventTop.Text = "What is the name of the occasion?"
        '
        'pnlConfirm
        '
        Me.pnlConfirm.BackColor = System.Drawing.Color.Black
        Me.pnlConfirm.Controls.Add(Me.lblConfirmGame)
        Me.pnlConfirm.Controls.Add(Me.lblConfirmOccasion)
        Me.pnlConfirm.Controls.Add(Me.lblConfirmVenue)
        Me.pnlConfirm.Controls.Add(Me.lblConfirmDate)
        Me.pnlConfirm.Controls.Add(Me.lblConfirmTop)
        Me.pnlConfirm.Location = New System.Drawing.Point(461, 65)
        Me.pnlConfirm.Name = "pnlConfirm"
        Me.pnlConfirm.Size = New System.Drawing.Size(311, 312)
        Me.pnlConfirm.TabIndex = 13
        Me.pnlConfirm.Visible = False
        '
        'lblConfirmGame
        '
        Me.lblConfirmGame.AutoSize = True
        Me.lblConfirmGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmGame.ForeColor = System.Drawing.Color.White
        Me.lblConfirmGame.Location = New System.Drawing.Point(72, 209)
        Me.lblConfirmGame.Name = "lblConfirmGame"
        Me.lblConfirmGame.Size = New System.Drawing.Size(159, 29)
        Me.lblConfirmGame.TabIndex = 19
        Me.lblConfirmGame.Text = "confirm game"
        '
        'lblConfirmOccasion
        '
        Me.lblConfirmOccasion.AutoSize = True
        Me.lblConfirmOccasion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmOccasion.ForeColor = System.Drawing.Color.White
        Me.lblConfirmOccasion.Location = New System.Drawing.Point(72, 166)
        Me.lblConfirmOccasion.Name = "lblConfirmOccasion"
        Me.lblConfirmOccasion.Size = New System.Drawing.Size(206, 29)
        Me.lblConfirmOccasion.TabIndex = 18
        Me.lblConfirmOccasion.Text = "confirm occcasion"
        '
        'lblConfirmVenue
        '
        Me.lblConfirmVenue.AutoSize = True
        Me.lblConfirmVenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmVenue.ForeColor = System.Drawing.Color.White
        Me.lblConfirmVenue.Location = New System.Drawing.Point(72, 126)
        Me.lblConfirmVenue.Name = "lblConfirmVenue"
        Me.lblConfirmVenue.Size = New System.Drawing.Size(163, 29)
        Me.lblConfirmVenue.TabIndex = 17
        Me.lblConfirmVenue.Text = "confirm venue"
        '
        'lblConfirmDate
        '
        Me.lblConfirmDate.AutoSize = True
        Me.lblConfirmDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmDate.ForeColor = System.Drawing.Color.White
        Me.lblConfirmDate.Location = New System.Drawing.Point(72, 83)
        Me.lblConfirmDate.Name = "lblConfirmDate"
        Me.lblConfirmDate.Size = New System.Drawing.Size(145, 29)
        Me.lblConfirmDate.TabIndex = 16
        Me.lblConfirmDate.Text = "confirm date"
        '
        'lblConfirmTop
        '
        Me.lblConfirmTop.AutoSize = True
        Me.lblConfirmTop.ForeColor = System.Drawing.Color.White
        Me.lblConfirmTop.Location = New System.Drawing.Point(3, 0)
        Me.lblConfirmTop.Name = "lblConfirmTop"
        Me.lblConfirmTop.Size = New System.Drawing.Size(210, 22)
        Me.lblConfirmTop.TabIndex = 15
        Me.lblConfirmTop.Text = "Confirm Game Download"
        '
        'frmDownloadNew
        '
        Me.AcceptButton = Me.btNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.pnlWhere)
        Me.Controls.Add(Me.pnlConfirm)
        Me.Controls.Add(Me.pnlEvent)
        Me.Controls.Add(Me.pnlWhen)
        Me.Controls.Add(Me.pnlGame)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmDownloadNew"
        Me.Text = "Download a new bingo game"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlDownload.ClientArea.ResumeLayout(False)
        Me.pnlDownload.ResumeLayout(False)
        Me.layoutDownloadNav.ResumeLayout(False)
        CType(Me.btDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ClientArea.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.layoutFooterNav.ResumeLayout(False)
        Me.layoutFooterNav.PerformLayout()
        Me.pnlCredits.ResumeLayout(False)
        Me.pnlCredits.PerformLayout()
        CType(Me.cbGameOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btNext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGame.ResumeLayout(False)
        Me.pnlGame.PerformLayout()
        CType(Me.GameList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWhen.ResumeLayout(False)
        Me.pnlWhen.PerformLayout()
        CType(Me.btDay6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btDay5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btDay4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWhere.ResumeLayout(False)
        Me.pnlWhere.PerformLayout()
        CType(Me.tbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbVenue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEvent.ResumeLayout(False)
        Me.pnlEvent.PerformLayout()
        CType(Me.cbOccasion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConfirm.ResumeLayout(False)
        Me.pnlConfirm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As Panel
    Friend WithEvents lGame As Label
    Friend WithEvents lEventArrow As Label
    Friend WithEvents lWhereArrow As Label
    Friend WithEvents lWhenArrow As Label
    Friend WithEvents lEvent As Label
    Friend WithEvents lWhere As Label
    Friend WithEvents lWhen As Label
    Friend WithEvents pnlDownload As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents layoutDownloadNav As TableLayoutPanel
    Friend WithEvents btDownload As Telerik.WinControls.UI.RadButton
    Friend WithEvents pnlFooter As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents layoutFooterNav As TableLayoutPanel
    Friend WithEvents btNext As Telerik.WinControls.UI.RadButton
    Friend WithEvents pnlCredits As Panel
    Friend WithEvents lblCredits As Label
    Friend WithEvents lblGameCredits As Label
    Friend WithEvents lblBuyLink As LinkLabel
    Friend WithEvents pnlGame As Panel
    Friend WithEvents lblGameTop As Label
    Friend WithEvents pnlWhen As Panel
    Friend WithEvents lblWhenTop As Label
    Friend WithEvents pnlWhere As Panel
    Friend WithEvents lblWhereTop As Label
    Friend WithEvents pnlEvent As Panel
    Friend WithEvents lblEventTop As Label
    Friend WithEvents pnlConfirm As Panel
    Friend WithEvents lblConfirmTop As Label
    Friend WithEvents GameList As Telerik.WinControls.UI.RadListView
    Friend WithEvents cbVenue As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadDatePicker As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents cbOccasion As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents btDay5 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btDay4 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btDay3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btDay2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btDay6 As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblConfirmOccasion As Label
    Friend WithEvents lblConfirmVenue As Label
    Friend WithEvents lblConfirmDate As Label
    Friend WithEvents lblConfirmGame As Label
    Friend WithEvents tbPhone As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbZip As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbState As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbCity As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbAddress As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents cbGameOrder As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents cbSave As CheckBox
End Class
