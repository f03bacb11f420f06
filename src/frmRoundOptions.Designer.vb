<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoundOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoundOptions))
        Me.groupOptions = New System.Windows.Forms.GroupBox()
        Me.option10 = New Telerik.WinControls.UI.RadRadioButton()
        Me.option20 = New Telerik.WinControls.UI.RadRadioButton()
        Me.option30 = New Telerik.WinControls.UI.RadRadioButton()
        Me.option40 = New Telerik.WinControls.UI.RadRadioButton()
        Me.option50 = New Telerik.WinControls.UI.RadRadioButton()
        Me.btClose = New Telerik.WinControls.UI.RadButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optionHook = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionRandomStart = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionStart = New Telerik.WinControls.UI.RadRadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optionFadeYes = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionFadeNo = New Telerik.WinControls.UI.RadRadioButton()
        Me.lRound = New System.Windows.Forms.Label()
        Me.btCancel = New Telerik.WinControls.UI.RadButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tbInterRound = New System.Windows.Forms.TextBox()
        Me.gWinType = New System.Windows.Forms.GroupBox()
        Me.WinOptionPlus = New Telerik.WinControls.UI.RadRadioButton()
        Me.WinOptionV = New Telerik.WinControls.UI.RadRadioButton()
        Me.WinOptionU = New Telerik.WinControls.UI.RadRadioButton()
        Me.WinOptionI = New Telerik.WinControls.UI.RadRadioButton()
        Me.WinOptionH = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinL = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinT = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinFullCover = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinPyramid = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinPictureFrame = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinTwoAcross = New Telerik.WinControls.UI.RadRadioButton()
        Me.optionWinOneAcross = New Telerik.WinControls.UI.RadRadioButton()
        Me.groupHints = New System.Windows.Forms.GroupBox()
        Me.chkColumnHint = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkArtistHint = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkTitleHint = New Telerik.WinControls.UI.RadCheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sTarget = New Telerik.WinControls.UI.RadSpinEditor()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.lTagrgt = New Telerik.WinControls.UI.RadLabel()
        Me.tbPot = New Telerik.WinControls.UI.RadTextBox()
        Me.RadCheckBox1 = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadCheckBox2 = New Telerik.WinControls.UI.RadCheckBox()
        Me.cbProgressive = New Telerik.WinControls.UI.RadCheckBox()
        Me.groupOptions.SuspendLayout()
        CType(Me.option10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.option20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.option30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.option40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.option50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.optionHook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionRandomStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.optionFadeYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionFadeNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.gWinType.SuspendLayout()
        CType(Me.WinOptionPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinOptionV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinOptionU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinOptionI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinOptionH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinFullCover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinPyramid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinPictureFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinTwoAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionWinOneAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupHints.SuspendLayout()
        CType(Me.chkColumnHint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArtistHint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTitleHint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lTagrgt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbProgressive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupOptions
        '
        Me.groupOptions.Controls.Add(Me.option10)
        Me.groupOptions.Controls.Add(Me.option20)
        Me.groupOptions.Controls.Add(Me.option30)
        Me.groupOptions.Controls.Add(Me.option40)
        Me.groupOptions.Controls.Add(Me.option50)
        Me.groupOptions.Location = New System.Drawing.Point(232, 143)
        Me.groupOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupOptions.Name = "groupOptions"
        Me.groupOptions.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupOptions.Size = New System.Drawing.Size(127, 152)
        Me.groupOptions.TabIndex = 0
        Me.groupOptions.TabStop = False
        Me.groupOptions.Text = "Clip Length"
        '
        'option10
        '
        Me.option10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option10.Location = New System.Drawing.Point(24, 124)
        Me.option10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.option10.Name = "option10"
        Me.option10.Size = New System.Drawing.Size(84, 17)
        Me.option10.TabIndex = 4
        Me.option10.TabStop = False
        Me.option10.Tag = "10"
        Me.option10.Text = "10 seconds"
        '
        'option20
        '
        Me.option20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option20.Location = New System.Drawing.Point(24, 100)
        Me.option20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.option20.Name = "option20"
        Me.option20.Size = New System.Drawing.Size(84, 17)
        Me.option20.TabIndex = 3
        Me.option20.TabStop = False
        Me.option20.Tag = "20"
        Me.option20.Text = "20 seconds"
        '
        'option30
        '
        Me.option30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option30.Location = New System.Drawing.Point(24, 76)
        Me.option30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.option30.Name = "option30"
        Me.option30.Size = New System.Drawing.Size(86, 17)
        Me.option30.TabIndex = 2
        Me.option30.TabStop = False
        Me.option30.Tag = "30"
        Me.option30.Text = "30 Seconds"
        '
        'option40
        '
        Me.option40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.option40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option40.Location = New System.Drawing.Point(24, 52)
        Me.option40.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.option40.Name = "option40"
        Me.option40.Size = New System.Drawing.Size(86, 17)
        Me.option40.TabIndex = 1
        Me.option40.Tag = "40"
        Me.option40.Text = "40 Seconds"
        Me.option40.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'option50
        '
        Me.option50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option50.Location = New System.Drawing.Point(24, 28)
        Me.option50.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.option50.Name = "option50"
        Me.option50.Size = New System.Drawing.Size(86, 17)
        Me.option50.TabIndex = 0
        Me.option50.TabStop = False
        Me.option50.Tag = "50"
        Me.option50.Text = "50 Seconds"
        '
        'btClose
        '
        Me.btClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btClose.Location = New System.Drawing.Point(584, 19)
        Me.btClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(147, 64)
        Me.btClose.TabIndex = 105
        Me.btClose.Text = "Continue"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optionHook)
        Me.GroupBox2.Controls.Add(Me.optionRandomStart)
        Me.GroupBox2.Controls.Add(Me.optionStart)
        Me.GroupBox2.Location = New System.Drawing.Point(27, 143)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(190, 126)
        Me.GroupBox2.TabIndex = 106
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Clip Play Start"
        '
        'optionHook
        '
        Me.optionHook.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optionHook.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionHook.Location = New System.Drawing.Point(18, 91)
        Me.optionHook.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionHook.Name = "optionHook"
        Me.optionHook.Size = New System.Drawing.Size(92, 17)
        Me.optionHook.TabIndex = 2
        Me.optionHook.Text = "Start at Hook"
        Me.optionHook.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'optionRandomStart
        '
        Me.optionRandomStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionRandomStart.Location = New System.Drawing.Point(18, 62)
        Me.optionRandomStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionRandomStart.Name = "optionRandomStart"
        Me.optionRandomStart.Size = New System.Drawing.Size(151, 17)
        Me.optionRandomStart.TabIndex = 1
        Me.optionRandomStart.TabStop = False
        Me.optionRandomStart.Text = "Start at random position"
        '
        'optionStart
        '
        Me.optionStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionStart.Location = New System.Drawing.Point(18, 33)
        Me.optionStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionStart.Name = "optionStart"
        Me.optionStart.Size = New System.Drawing.Size(161, 17)
        Me.optionStart.TabIndex = 0
        Me.optionStart.TabStop = False
        Me.optionStart.Text = "Start at beginning of track"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optionFadeYes)
        Me.GroupBox3.Controls.Add(Me.optionFadeNo)
        Me.GroupBox3.Location = New System.Drawing.Point(27, 275)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(190, 89)
        Me.GroupBox3.TabIndex = 107
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Clip Fade"
        '
        'optionFadeYes
        '
        Me.optionFadeYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionFadeYes.Location = New System.Drawing.Point(18, 54)
        Me.optionFadeYes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionFadeYes.Name = "optionFadeYes"
        Me.optionFadeYes.Size = New System.Drawing.Size(122, 17)
        Me.optionFadeYes.TabIndex = 1
        Me.optionFadeYes.TabStop = False
        Me.optionFadeYes.Text = "Fade-in / Fade-out"
        '
        'optionFadeNo
        '
        Me.optionFadeNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optionFadeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionFadeNo.Location = New System.Drawing.Point(18, 26)
        Me.optionFadeNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionFadeNo.Name = "optionFadeNo"
        Me.optionFadeNo.Size = New System.Drawing.Size(68, 17)
        Me.optionFadeNo.TabIndex = 0
        Me.optionFadeNo.Text = "No Fade"
        Me.optionFadeNo.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'lRound
        '
        Me.lRound.AutoSize = True
        Me.lRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lRound.Location = New System.Drawing.Point(22, 22)
        Me.lRound.Name = "lRound"
        Me.lRound.Size = New System.Drawing.Size(105, 33)
        Me.lRound.TabIndex = 108
        Me.lRound.Text = "Round"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(27, 63)
        Me.btCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(147, 64)
        Me.btCancel.TabIndex = 106
        Me.btCancel.Text = "Cancel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbInterRound)
        Me.GroupBox4.Location = New System.Drawing.Point(271, 63)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(216, 64)
        Me.GroupBox4.TabIndex = 110
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Inter-Round Time"
        '
        'tbInterRound
        '
        Me.tbInterRound.Location = New System.Drawing.Point(17, 24)
        Me.tbInterRound.Name = "tbInterRound"
        Me.tbInterRound.Size = New System.Drawing.Size(48, 28)
        Me.tbInterRound.TabIndex = 0
        Me.tbInterRound.Text = "5:00"
        Me.tbInterRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gWinType
        '
        Me.gWinType.Controls.Add(Me.WinOptionPlus)
        Me.gWinType.Controls.Add(Me.WinOptionV)
        Me.gWinType.Controls.Add(Me.WinOptionU)
        Me.gWinType.Controls.Add(Me.WinOptionI)
        Me.gWinType.Controls.Add(Me.WinOptionH)
        Me.gWinType.Controls.Add(Me.optionWinL)
        Me.gWinType.Controls.Add(Me.optionWinT)
        Me.gWinType.Controls.Add(Me.optionWinFullCover)
        Me.gWinType.Controls.Add(Me.optionWinPyramid)
        Me.gWinType.Controls.Add(Me.optionWinPictureFrame)
        Me.gWinType.Controls.Add(Me.optionWinTwoAcross)
        Me.gWinType.Controls.Add(Me.optionWinOneAcross)
        Me.gWinType.Location = New System.Drawing.Point(531, 90)
        Me.gWinType.Name = "gWinType"
        Me.gWinType.Size = New System.Drawing.Size(200, 274)
        Me.gWinType.TabIndex = 111
        Me.gWinType.TabStop = False
        Me.gWinType.Text = "Win Type"
        '
        'WinOptionPlus
        '
        Me.WinOptionPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinOptionPlus.Location = New System.Drawing.Point(32, 236)
        Me.WinOptionPlus.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WinOptionPlus.Name = "WinOptionPlus"
        Me.WinOptionPlus.Size = New System.Drawing.Size(28, 17)
        Me.WinOptionPlus.TabIndex = 117
        Me.WinOptionPlus.TabStop = False
        Me.WinOptionPlus.Tag = "Cross"
        Me.WinOptionPlus.Text = "+"
        '
        'WinOptionV
        '
        Me.WinOptionV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinOptionV.Location = New System.Drawing.Point(32, 217)
        Me.WinOptionV.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WinOptionV.Name = "WinOptionV"
        Me.WinOptionV.Size = New System.Drawing.Size(29, 17)
        Me.WinOptionV.TabIndex = 116
        Me.WinOptionV.TabStop = False
        Me.WinOptionV.Tag = "LetterV"
        Me.WinOptionV.Text = "V"
        '
        'WinOptionU
        '
        Me.WinOptionU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinOptionU.Location = New System.Drawing.Point(32, 198)
        Me.WinOptionU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WinOptionU.Name = "WinOptionU"
        Me.WinOptionU.Size = New System.Drawing.Size(29, 17)
        Me.WinOptionU.TabIndex = 115
        Me.WinOptionU.TabStop = False
        Me.WinOptionU.Tag = "LetterU"
        Me.WinOptionU.Text = "U"
        '
        'WinOptionI
        '
        Me.WinOptionI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinOptionI.Location = New System.Drawing.Point(32, 179)
        Me.WinOptionI.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WinOptionI.Name = "WinOptionI"
        Me.WinOptionI.Size = New System.Drawing.Size(24, 17)
        Me.WinOptionI.TabIndex = 114
        Me.WinOptionI.TabStop = False
        Me.WinOptionI.Tag = "LetterI"
        Me.WinOptionI.Text = "I"
        '
        'WinOptionH
        '
        Me.WinOptionH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinOptionH.Location = New System.Drawing.Point(32, 160)
        Me.WinOptionH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WinOptionH.Name = "WinOptionH"
        Me.WinOptionH.Size = New System.Drawing.Size(29, 17)
        Me.WinOptionH.TabIndex = 4
        Me.WinOptionH.TabStop = False
        Me.WinOptionH.Tag = "LetterH"
        Me.WinOptionH.Text = "H"
        '
        'optionWinL
        '
        Me.optionWinL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinL.Location = New System.Drawing.Point(32, 141)
        Me.optionWinL.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinL.Name = "optionWinL"
        Me.optionWinL.Size = New System.Drawing.Size(27, 17)
        Me.optionWinL.TabIndex = 3
        Me.optionWinL.TabStop = False
        Me.optionWinL.Tag = "Corner"
        Me.optionWinL.Text = "L"
        '
        'optionWinT
        '
        Me.optionWinT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinT.Location = New System.Drawing.Point(32, 122)
        Me.optionWinT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinT.Name = "optionWinT"
        Me.optionWinT.Size = New System.Drawing.Size(28, 17)
        Me.optionWinT.TabIndex = 3
        Me.optionWinT.TabStop = False
        Me.optionWinT.Tag = "LetterT"
        Me.optionWinT.Text = "T"
        '
        'optionWinFullCover
        '
        Me.optionWinFullCover.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinFullCover.Location = New System.Drawing.Point(32, 84)
        Me.optionWinFullCover.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinFullCover.Name = "optionWinFullCover"
        Me.optionWinFullCover.Size = New System.Drawing.Size(77, 17)
        Me.optionWinFullCover.TabIndex = 3
        Me.optionWinFullCover.TabStop = False
        Me.optionWinFullCover.Tag = "FullHouse"
        Me.optionWinFullCover.Text = "Full Cover"
        '
        'optionWinPyramid
        '
        Me.optionWinPyramid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinPyramid.Location = New System.Drawing.Point(32, 65)
        Me.optionWinPyramid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinPyramid.Name = "optionWinPyramid"
        Me.optionWinPyramid.Size = New System.Drawing.Size(66, 17)
        Me.optionWinPyramid.TabIndex = 3
        Me.optionWinPyramid.TabStop = False
        Me.optionWinPyramid.Tag = "Pyramid"
        Me.optionWinPyramid.Text = "Pyramid"
        '
        'optionWinPictureFrame
        '
        Me.optionWinPictureFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinPictureFrame.Location = New System.Drawing.Point(32, 103)
        Me.optionWinPictureFrame.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinPictureFrame.Name = "optionWinPictureFrame"
        Me.optionWinPictureFrame.Size = New System.Drawing.Size(98, 17)
        Me.optionWinPictureFrame.TabIndex = 3
        Me.optionWinPictureFrame.TabStop = False
        Me.optionWinPictureFrame.Tag = "Frame"
        Me.optionWinPictureFrame.Text = "Picture Frame"
        '
        'optionWinTwoAcross
        '
        Me.optionWinTwoAcross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinTwoAcross.Location = New System.Drawing.Point(32, 46)
        Me.optionWinTwoAcross.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinTwoAcross.Name = "optionWinTwoAcross"
        Me.optionWinTwoAcross.Size = New System.Drawing.Size(68, 17)
        Me.optionWinTwoAcross.TabIndex = 2
        Me.optionWinTwoAcross.TabStop = False
        Me.optionWinTwoAcross.Tag = "TwoLines"
        Me.optionWinTwoAcross.Text = "2 Across"
        '
        'optionWinOneAcross
        '
        Me.optionWinOneAcross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWinOneAcross.Location = New System.Drawing.Point(32, 27)
        Me.optionWinOneAcross.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.optionWinOneAcross.Name = "optionWinOneAcross"
        Me.optionWinOneAcross.Size = New System.Drawing.Size(68, 17)
        Me.optionWinOneAcross.TabIndex = 1
        Me.optionWinOneAcross.TabStop = False
        Me.optionWinOneAcross.Tag = "OneLine"
        Me.optionWinOneAcross.Text = "1 Across"
        '
        'groupHints
        '
        Me.groupHints.Controls.Add(Me.chkColumnHint)
        Me.groupHints.Controls.Add(Me.chkArtistHint)
        Me.groupHints.Controls.Add(Me.chkTitleHint)
        Me.groupHints.Location = New System.Drawing.Point(364, 143)
        Me.groupHints.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupHints.Name = "groupHints"
        Me.groupHints.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupHints.Size = New System.Drawing.Size(161, 152)
        Me.groupHints.TabIndex = 112
        Me.groupHints.TabStop = False
        Me.groupHints.Text = "Hints"
        '
        'chkColumnHint
        '
        Me.chkColumnHint.Location = New System.Drawing.Point(17, 93)
        Me.chkColumnHint.Name = "chkColumnHint"
        Me.chkColumnHint.Size = New System.Drawing.Size(90, 18)
        Me.chkColumnHint.TabIndex = 2
        Me.chkColumnHint.Text = "Show Column"
        '
        'chkArtistHint
        '
        Me.chkArtistHint.Location = New System.Drawing.Point(17, 64)
        Me.chkArtistHint.Name = "chkArtistHint"
        Me.chkArtistHint.Size = New System.Drawing.Size(77, 18)
        Me.chkArtistHint.TabIndex = 1
        Me.chkArtistHint.Text = "Show Artist"
        '
        'chkTitleHint
        '
        Me.chkTitleHint.Location = New System.Drawing.Point(17, 35)
        Me.chkTitleHint.Name = "chkTitleHint"
        Me.chkTitleHint.Size = New System.Drawing.Size(72, 18)
        Me.chkTitleHint.TabIndex = 0
        Me.chkTitleHint.Text = "Show Title"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sTarget)
        Me.GroupBox1.Controls.Add(Me.RadLabel1)
        Me.GroupBox1.Controls.Add(Me.lTagrgt)
        Me.GroupBox1.Controls.Add(Me.tbPot)
        Me.GroupBox1.Controls.Add(Me.RadCheckBox1)
        Me.GroupBox1.Controls.Add(Me.RadCheckBox2)
        Me.GroupBox1.Controls.Add(Me.cbProgressive)
        Me.GroupBox1.Location = New System.Drawing.Point(232, 303)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(293, 60)
        Me.GroupBox1.TabIndex = 113
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Progressive Round"
        '
        'sTarget
        '
        Me.sTarget.Enabled = False
        Me.sTarget.Location = New System.Drawing.Point(87, 26)
        Me.sTarget.Name = "sTarget"
        Me.sTarget.Size = New System.Drawing.Size(40, 27)
        Me.sTarget.TabIndex = 6
        Me.sTarget.TabStop = False
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(140, 27)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(23, 18)
        Me.RadLabel1.TabIndex = 5
        Me.RadLabel1.Text = "Pot"
        '
        'lTagrgt
        '
        Me.lTagrgt.Location = New System.Drawing.Point(43, 27)
        Me.lTagrgt.Name = "lTagrgt"
        Me.lTagrgt.Size = New System.Drawing.Size(38, 18)
        Me.lTagrgt.TabIndex = 4
        Me.lTagrgt.Text = "Target"
        '
        'tbPot
        '
        Me.tbPot.Enabled = False
        Me.tbPot.Location = New System.Drawing.Point(166, 26)
        Me.tbPot.Name = "tbPot"
        Me.tbPot.Size = New System.Drawing.Size(114, 27)
        Me.tbPot.TabIndex = 3
        '
        'RadCheckBox1
        '
        Me.RadCheckBox1.Location = New System.Drawing.Point(17, 93)
        Me.RadCheckBox1.Name = "RadCheckBox1"
        Me.RadCheckBox1.Size = New System.Drawing.Size(90, 18)
        Me.RadCheckBox1.TabIndex = 2
        Me.RadCheckBox1.Text = "Show Column"
        '
        'RadCheckBox2
        '
        Me.RadCheckBox2.Location = New System.Drawing.Point(17, 64)
        Me.RadCheckBox2.Name = "RadCheckBox2"
        Me.RadCheckBox2.Size = New System.Drawing.Size(77, 18)
        Me.RadCheckBox2.TabIndex = 1
        Me.RadCheckBox2.Text = "Show Artist"
        '
        'cbProgressive
        '
        Me.cbProgressive.Location = New System.Drawing.Point(17, 29)
        Me.cbProgressive.Name = "cbProgressive"
        Me.cbProgressive.Size = New System.Drawing.Size(15, 15)
        Me.cbProgressive.TabIndex = 0
        '
        'frmRoundOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 376)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.groupHints)
        Me.Controls.Add(Me.gWinType)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.lRound)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.groupOptions)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoundOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Round Options"
        Me.groupOptions.ResumeLayout(False)
        Me.groupOptions.PerformLayout()
        CType(Me.option10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.option20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.option30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.option40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.option50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.optionHook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionRandomStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.optionFadeYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionFadeNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gWinType.ResumeLayout(False)
        Me.gWinType.PerformLayout()
        CType(Me.WinOptionPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinOptionV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinOptionU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinOptionI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinOptionH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinFullCover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinPyramid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinPictureFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinTwoAcross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionWinOneAcross, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupHints.ResumeLayout(False)
        Me.groupHints.PerformLayout()
        CType(Me.chkColumnHint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArtistHint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTitleHint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sTarget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lTagrgt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbProgressive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents groupOptions As System.Windows.Forms.GroupBox
    Friend WithEvents option30 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents option40 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents option50 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents btClose As Telerik.WinControls.UI.RadButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optionRandomStart As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionStart As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optionFadeYes As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionFadeNo As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents lRound As System.Windows.Forms.Label
    Friend WithEvents optionHook As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents option20 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents btCancel As Telerik.WinControls.UI.RadButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents tbInterRound As System.Windows.Forms.TextBox
    Friend WithEvents gWinType As System.Windows.Forms.GroupBox
    Friend WithEvents optionWinL As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinT As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinFullCover As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinPyramid As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinPictureFrame As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinTwoAcross As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents optionWinOneAcross As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents option10 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents groupHints As System.Windows.Forms.GroupBox
    Friend WithEvents chkColumnHint As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkArtistHint As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkTitleHint As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lTagrgt As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents tbPot As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadCheckBox1 As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadCheckBox2 As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents cbProgressive As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents sTarget As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents WinOptionPlus As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents WinOptionV As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents WinOptionU As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents WinOptionI As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents WinOptionH As Telerik.WinControls.UI.RadRadioButton
End Class
