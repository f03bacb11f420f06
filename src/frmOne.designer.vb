<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOne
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOne))
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.layoutGameSelect = New System.Windows.Forms.TableLayoutPanel()
        Me.GameGrid = New Telerik.WinControls.UI.RadListView()
        Me.lblGameSelect = New System.Windows.Forms.Label()
        Me.pnlGameDetails = New System.Windows.Forms.Panel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btG5 = New Telerik.WinControls.UI.RadButton()
        Me.lblOccasion = New System.Windows.Forms.Label()
        Me.lblCardGroup = New System.Windows.Forms.Label()
        Me.btG4 = New Telerik.WinControls.UI.RadButton()
        Me.lblGameId = New System.Windows.Forms.Label()
        Me.lblVenue = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblGameHeader = New System.Windows.Forms.Label()
        Me.btG3 = New Telerik.WinControls.UI.RadButton()
        Me.btG2 = New Telerik.WinControls.UI.RadButton()
        Me.btG1 = New Telerik.WinControls.UI.RadButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.pnlGameControls = New Infragistics.Win.Misc.UltraPanel()
        Me.layoutTopNav = New System.Windows.Forms.TableLayoutPanel()
        Me.bOptions = New Telerik.WinControls.UI.RadSplitButton()
        Me.CloudLogon = New Telerik.WinControls.UI.RadMenuItem()
        Me.Account = New Telerik.WinControls.UI.RadMenuItem()
        Me.BuyGames = New Telerik.WinControls.UI.RadMenuItem()
        Me.Contact = New Telerik.WinControls.UI.RadMenuItem()
        Me.GameScreenSelect = New Telerik.WinControls.UI.RadMenuItem()
        Me.Settings = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem2 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.About = New Telerik.WinControls.UI.RadMenuItem()
        Me.PrintCards = New Telerik.WinControls.UI.RadMenuItem()
        Me.ManageMusic = New Telerik.WinControls.UI.RadMenuItem()
        Me.bt2 = New Telerik.WinControls.UI.RadButton()
        Me.bt3 = New Telerik.WinControls.UI.RadButton()
        Me.bt5 = New Telerik.WinControls.UI.RadButton()
        Me.Office2010BlackTheme = New Telerik.WinControls.Themes.Office2010BlackTheme()
        Me.layoutGameSelect.SuspendLayout()
        CType(Me.GameGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGameDetails.SuspendLayout()
        CType(Me.btG5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btG4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btG3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btG2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGameControls.ClientArea.SuspendLayout()
        Me.pnlGameControls.SuspendLayout()
        Me.layoutTopNav.SuspendLayout()
        CType(Me.bOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutGameSelect
        '
        Me.layoutGameSelect.ColumnCount = 4
        Me.layoutGameSelect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.layoutGameSelect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutGameSelect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutGameSelect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.layoutGameSelect.Controls.Add(Me.GameGrid, 1, 1)
        Me.layoutGameSelect.Controls.Add(Me.lblGameSelect, 1, 0)
        Me.layoutGameSelect.Controls.Add(Me.pnlGameDetails, 2, 1)
        Me.layoutGameSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutGameSelect.Location = New System.Drawing.Point(0, 187)
        Me.layoutGameSelect.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.layoutGameSelect.Name = "layoutGameSelect"
        Me.layoutGameSelect.RowCount = 3
        Me.layoutGameSelect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.layoutGameSelect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutGameSelect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.layoutGameSelect.Size = New System.Drawing.Size(784, 321)
        Me.layoutGameSelect.TabIndex = 0
        '
        'GameGrid
        '
        Me.GameGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GameGrid.EnableKineticScrolling = True
        Me.GameGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GameGrid.GroupIndent = 57
        Me.GameGrid.GroupItemSize = New System.Drawing.Size(450, 58)
        Me.GameGrid.HeaderHeight = 100.2367!
        Me.GameGrid.ItemSize = New System.Drawing.Size(450, 58)
        Me.GameGrid.Location = New System.Drawing.Point(51, 38)
        Me.GameGrid.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.GameGrid.Name = "GameGrid"
        Me.GameGrid.Size = New System.Drawing.Size(335, 267)
        Me.GameGrid.TabIndex = 10
        Me.GameGrid.Text = "RadListView2"
        Me.GameGrid.ThemeName = "Office2010Black"
        '
        'lblGameSelect
        '
        Me.lblGameSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGameSelect.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblGameSelect.Location = New System.Drawing.Point(48, 0)
        Me.lblGameSelect.Name = "lblGameSelect"
        Me.lblGameSelect.Size = New System.Drawing.Size(341, 30)
        Me.lblGameSelect.TabIndex = 4
        Me.lblGameSelect.Text = "Select a game"
        Me.lblGameSelect.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlGameDetails
        '
        Me.pnlGameDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGameDetails.Controls.Add(Me.lblName)
        Me.pnlGameDetails.Controls.Add(Me.Label3)
        Me.pnlGameDetails.Controls.Add(Me.Label2)
        Me.pnlGameDetails.Controls.Add(Me.Label1)
        Me.pnlGameDetails.Controls.Add(Me.btG5)
        Me.pnlGameDetails.Controls.Add(Me.lblOccasion)
        Me.pnlGameDetails.Controls.Add(Me.lblCardGroup)
        Me.pnlGameDetails.Controls.Add(Me.btG4)
        Me.pnlGameDetails.Controls.Add(Me.lblGameId)
        Me.pnlGameDetails.Controls.Add(Me.lblVenue)
        Me.pnlGameDetails.Controls.Add(Me.lblDate)
        Me.pnlGameDetails.Controls.Add(Me.lblGameHeader)
        Me.pnlGameDetails.Controls.Add(Me.btG3)
        Me.pnlGameDetails.Controls.Add(Me.btG2)
        Me.pnlGameDetails.Controls.Add(Me.btG1)
        Me.pnlGameDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGameDetails.Location = New System.Drawing.Point(399, 37)
        Me.pnlGameDetails.Margin = New System.Windows.Forms.Padding(7)
        Me.pnlGameDetails.Name = "pnlGameDetails"
        Me.pnlGameDetails.Size = New System.Drawing.Size(333, 269)
        Me.pnlGameDetails.TabIndex = 5
        Me.pnlGameDetails.Visible = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblName.Location = New System.Drawing.Point(129, 187)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(57, 22)
        Me.lblName.TabIndex = 24
        Me.lblName.Text = "Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(129, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Scheduled"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(129, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Card Batch"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(129, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "ID"
        '
        'btG5
        '
        Me.btG5.Location = New System.Drawing.Point(5, 152)
        Me.btG5.Name = "btG5"
        Me.btG5.Size = New System.Drawing.Size(102, 47)
        Me.btG5.TabIndex = 14
        Me.btG5.Text = "Preview Game"
        '
        'lblOccasion
        '
        Me.lblOccasion.AutoSize = True
        Me.lblOccasion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccasion.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblOccasion.Location = New System.Drawing.Point(129, 165)
        Me.lblOccasion.Name = "lblOccasion"
        Me.lblOccasion.Size = New System.Drawing.Size(85, 22)
        Me.lblOccasion.TabIndex = 20
        Me.lblOccasion.Text = "Occasion"
        '
        'lblCardGroup
        '
        Me.lblCardGroup.AutoSize = True
        Me.lblCardGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardGroup.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCardGroup.Location = New System.Drawing.Point(203, 106)
        Me.lblCardGroup.Name = "lblCardGroup"
        Me.lblCardGroup.Size = New System.Drawing.Size(106, 20)
        Me.lblCardGroup.TabIndex = 17
        Me.lblCardGroup.Text = "Card Group"
        '
        'btG4
        '
        Me.btG4.Location = New System.Drawing.Point(5, 201)
        Me.btG4.Name = "btG4"
        Me.btG4.Size = New System.Drawing.Size(102, 47)
        Me.btG4.TabIndex = 15
        Me.btG4.Text = "Play Game"
        '
        'lblGameId
        '
        Me.lblGameId.AutoSize = True
        Me.lblGameId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGameId.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblGameId.Location = New System.Drawing.Point(203, 90)
        Me.lblGameId.Name = "lblGameId"
        Me.lblGameId.Size = New System.Drawing.Size(72, 22)
        Me.lblGameId.TabIndex = 15
        Me.lblGameId.Text = "ID ####"
        '
        'lblVenue
        '
        Me.lblVenue.AutoSize = True
        Me.lblVenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVenue.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblVenue.Location = New System.Drawing.Point(129, 144)
        Me.lblVenue.Name = "lblVenue"
        Me.lblVenue.Size = New System.Drawing.Size(62, 22)
        Me.lblVenue.TabIndex = 13
        Me.lblVenue.Text = "Venue"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDate.Location = New System.Drawing.Point(203, 124)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(48, 22)
        Me.lblDate.TabIndex = 11
        Me.lblDate.Text = "Date"
        '
        'lblGameHeader
        '
        Me.lblGameHeader.AutoSize = True
        Me.lblGameHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGameHeader.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblGameHeader.Location = New System.Drawing.Point(129, 72)
        Me.lblGameHeader.Name = "lblGameHeader"
        Me.lblGameHeader.Size = New System.Drawing.Size(124, 20)
        Me.lblGameHeader.TabIndex = 10
        Me.lblGameHeader.Text = "Game Details"
        '
        'btG3
        '
        Me.btG3.Location = New System.Drawing.Point(5, 103)
        Me.btG3.Name = "btG3"
        Me.btG3.Size = New System.Drawing.Size(102, 47)
        Me.btG3.TabIndex = 13
        Me.btG3.Text = "Verify Music"
        '
        'btG2
        '
        Me.btG2.Location = New System.Drawing.Point(5, 54)
        Me.btG2.Name = "btG2"
        Me.btG2.Size = New System.Drawing.Size(102, 47)
        Me.btG2.TabIndex = 12
        Me.btG2.Text = "Soft Cards"
        '
        'btG1
        '
        Me.btG1.Location = New System.Drawing.Point(5, 5)
        Me.btG1.Name = "btG1"
        Me.btG1.Size = New System.Drawing.Size(102, 47)
        Me.btG1.TabIndex = 11
        Me.btG1.Text = "Print Cards"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 74)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(784, 113)
        Me.pnlTop.TabIndex = 2
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.InitialImage = Nothing
        Me.picLogo.Location = New System.Drawing.Point(314, 1)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(157, 109)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pnlFooter
        '
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 508)
        Me.pnlFooter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(784, 32)
        Me.pnlFooter.TabIndex = 4
        '
        'pnlGameControls
        '
        Appearance18.BackColor = System.Drawing.Color.Black
        Appearance18.BackColor2 = System.Drawing.Color.LightGray
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.pnlGameControls.Appearance = Appearance18
        '
        'pnlGameControls.ClientArea
        '
        Me.pnlGameControls.ClientArea.Controls.Add(Me.layoutTopNav)
        Me.pnlGameControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGameControls.Location = New System.Drawing.Point(0, 0)
        Me.pnlGameControls.Name = "pnlGameControls"
        Me.pnlGameControls.Size = New System.Drawing.Size(784, 74)
        Me.pnlGameControls.TabIndex = 6
        '
        'layoutTopNav
        '
        Me.layoutTopNav.BackColor = System.Drawing.Color.Transparent
        Me.layoutTopNav.ColumnCount = 5
        Me.layoutTopNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.layoutTopNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutTopNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutTopNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutTopNav.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.layoutTopNav.Controls.Add(Me.bOptions, 3, 1)
        Me.layoutTopNav.Controls.Add(Me.bt2, 1, 1)
        Me.layoutTopNav.Controls.Add(Me.bt3, 2, 1)
        Me.layoutTopNav.Controls.Add(Me.bt5, 4, 1)
        Me.layoutTopNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutTopNav.Location = New System.Drawing.Point(0, 0)
        Me.layoutTopNav.Name = "layoutTopNav"
        Me.layoutTopNav.RowCount = 3
        Me.layoutTopNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutTopNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutTopNav.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.layoutTopNav.Size = New System.Drawing.Size(784, 74)
        Me.layoutTopNav.TabIndex = 6
        '
        'bOptions
        '
        Me.bOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.CloudLogon, Me.Account, Me.BuyGames, Me.Contact, Me.GameScreenSelect, Me.Settings, Me.RadMenuSeparatorItem2, Me.About, Me.PrintCards, Me.ManageMusic})
        Me.bOptions.Location = New System.Drawing.Point(415, 13)
        Me.bOptions.Name = "bOptions"
        Me.bOptions.Size = New System.Drawing.Size(102, 48)
        Me.bOptions.TabIndex = 0
        Me.bOptions.Text = "Options"
        '
        'CloudLogon
        '
        Me.CloudLogon.Name = "CloudLogon"
        Me.CloudLogon.Text = "Cloud Login"
        '
        'Account
        '
        Me.Account.Name = "Account"
        Me.Account.Text = "Account"
        Me.Account.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'BuyGames
        '
        Me.BuyGames.Name = "BuyGames"
        Me.BuyGames.Text = "Buy Game Package"
        '
        'Contact
        '
        Me.Contact.Name = "Contact"
        Me.Contact.Text = "Contact Information"
        Me.Contact.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'GameScreenSelect
        '
        Me.GameScreenSelect.Name = "GameScreenSelect"
        Me.GameScreenSelect.Text = "GameScreen Select"
        '
        'Settings
        '
        Me.Settings.Name = "Settings"
        Me.Settings.Text = "Settings"
        Me.Settings.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadMenuSeparatorItem2
        '
        Me.RadMenuSeparatorItem2.Name = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.Text = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'About
        '
        Me.About.Name = "About"
        Me.About.Text = "About"
        '
        'PrintCards
        '
        Me.PrintCards.Name = "PrintCards"
        Me.PrintCards.Text = "Print Cards"
        Me.PrintCards.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'ManageMusic
        '
        Me.ManageMusic.Name = "ManageMusic"
        Me.ManageMusic.Text = "Manage Music"
        '
        'bt2
        '
        Me.bt2.Location = New System.Drawing.Point(43, 13)
        Me.bt2.Name = "bt2"
        Me.bt2.Size = New System.Drawing.Size(102, 47)
        Me.bt2.TabIndex = 3
        Me.bt2.Text = "Download a new bingo game"
        Me.bt2.TextWrap = True
        '
        'bt3
        '
        Me.bt3.Location = New System.Drawing.Point(229, 13)
        Me.bt3.Name = "bt3"
        Me.bt3.Size = New System.Drawing.Size(102, 47)
        Me.bt3.TabIndex = 4
        Me.bt3.Text = "Sound Check"
        '
        'bt5
        '
        Me.bt5.Location = New System.Drawing.Point(601, 13)
        Me.bt5.Name = "bt5"
        Me.bt5.Size = New System.Drawing.Size(102, 47)
        Me.bt5.TabIndex = 6
        Me.bt5.Text = "Exit"
        '
        'frmOne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.layoutGameSelect)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlGameControls)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmOne"
        Me.Text = "DJ Bingo by DJ Trivia"
        Me.layoutGameSelect.ResumeLayout(False)
        CType(Me.GameGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGameDetails.ResumeLayout(False)
        Me.pnlGameDetails.PerformLayout()
        CType(Me.btG5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btG4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btG3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btG2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGameControls.ClientArea.ResumeLayout(False)
        Me.pnlGameControls.ResumeLayout(False)
        Me.layoutTopNav.ResumeLayout(False)
        CType(Me.bOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents layoutGameSelect As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents GameGrid As Telerik.WinControls.UI.RadListView
    Friend WithEvents lblGameSelect As System.Windows.Forms.Label
    Friend WithEvents pnlGameControls As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents layoutTopNav As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents bt3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents bt2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGameDetails As System.Windows.Forms.Panel
    Friend WithEvents btG3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btG2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btG1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblGameHeader As System.Windows.Forms.Label
    Friend WithEvents lblVenue As System.Windows.Forms.Label
    Friend WithEvents btG4 As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblGameId As System.Windows.Forms.Label
    Friend WithEvents lblCardGroup As System.Windows.Forms.Label
    Friend WithEvents lblOccasion As System.Windows.Forms.Label
    Friend WithEvents Office2010BlackTheme As Telerik.WinControls.Themes.Office2010BlackTheme
    Friend WithEvents bt5 As Telerik.WinControls.UI.RadButton
    Friend WithEvents bOptions As Telerik.WinControls.UI.RadSplitButton
    Friend WithEvents Account As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Contact As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Settings As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents About As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CloudLogon As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents BuyGames As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents btG5 As Telerik.WinControls.UI.RadButton
    Friend WithEvents GameScreenSelect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadMenuSeparatorItem2 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents PrintCards As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ManageMusic As Telerik.WinControls.UI.RadMenuItem

End Class
