Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label
        Me.cmbHeight = New System.Windows.Forms.ComboBox
        Me.cmbColor = New System.Windows.Forms.ComboBox
        Me.cmbGrilleColor = New System.Windows.Forms.ComboBox
        Me.lblColor = New System.Windows.Forms.Label
        Me.lblFeetColor = New System.Windows.Forms.Label
        Me.cmdSaveToLotus = New System.Windows.Forms.Button
        Me.webMain = New System.Windows.Forms.WebBrowser
        Me.lblFrame = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.cmbFrame = New System.Windows.Forms.ComboBox
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.lblFeet = New System.Windows.Forms.Label
        Me.cbxNS = New System.Windows.Forms.CheckBox
        Me.cmdDelta = New System.Windows.Forms.Button
        Me.cmdMakeCard = New System.Windows.Forms.Button
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblGrille = New System.Windows.Forms.Label
        Me.cmbModel = New System.Windows.Forms.ComboBox
        Me.lblCorner = New System.Windows.Forms.Label
        Me.cmbFeet = New System.Windows.Forms.ComboBox
        Me.cmbLength = New System.Windows.Forms.ComboBox
        Me.lblConnection = New System.Windows.Forms.Label
        Me.cmbGrille = New System.Windows.Forms.ComboBox
        Me.cmbFrameColor = New System.Windows.Forms.ComboBox
        Me.lblGrilleColor = New System.Windows.Forms.Label
        Me.cmbVersion = New System.Windows.Forms.ComboBox
        Me.lblLenght = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.lstCodes = New System.Windows.Forms.ListBox
        Me.cmbFeetColor = New System.Windows.Forms.ComboBox
        Me.lblFrameColor = New System.Windows.Forms.Label
        Me.cmbConnection = New System.Windows.Forms.ComboBox
        Me.cmbCorner = New System.Windows.Forms.ComboBox
        Me.cmdFind = New System.Windows.Forms.Button
        Me.pbxTABLow = New System.Windows.Forms.PictureBox
        Me.pbxTABDesign = New System.Windows.Forms.PictureBox
        Me.pbxTABTop = New System.Windows.Forms.PictureBox
        Me.pbxTABParts = New System.Windows.Forms.PictureBox
        Me.pbxTABDB = New System.Windows.Forms.PictureBox
        Me.pbxTABUnit = New System.Windows.Forms.PictureBox
        Me.pbxTABClima = New System.Windows.Forms.PictureBox
        Me.pbxLeft = New System.Windows.Forms.PictureBox
        Me.pbxRight = New System.Windows.Forms.PictureBox
        Me.pbxPhoto = New System.Windows.Forms.PictureBox
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuActions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInfoPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInfoPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInfoSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListXML = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListLotus = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAudit = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(28, 138)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(82, 13)
        Me.lblVersion.TabIndex = 45
        Me.lblVersion.Text = "Исполнение:"
        '
        'cmbHeight
        '
        Me.cmbHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHeight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbHeight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbHeight.FormattingEnabled = True
        Me.cmbHeight.Location = New System.Drawing.Point(102, 108)
        Me.cmbHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbHeight.Name = "cmbHeight"
        Me.cmbHeight.Size = New System.Drawing.Size(66, 21)
        Me.cmbHeight.TabIndex = 5
        '
        'cmbColor
        '
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(250, 108)
        Me.cmbColor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(93, 21)
        Me.cmbColor.TabIndex = 7
        '
        'cmbGrilleColor
        '
        Me.cmbGrilleColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrilleColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGrilleColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbGrilleColor.FormattingEnabled = True
        Me.cmbGrilleColor.Location = New System.Drawing.Point(421, 153)
        Me.cmbGrilleColor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGrilleColor.Name = "cmbGrilleColor"
        Me.cmbGrilleColor.Size = New System.Drawing.Size(75, 21)
        Me.cmbGrilleColor.TabIndex = 9
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.BackColor = System.Drawing.Color.Transparent
        Me.lblColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblColor.Location = New System.Drawing.Point(250, 94)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(40, 13)
        Me.lblColor.TabIndex = 49
        Me.lblColor.Text = "Цвет:"
        '
        'lblFeetColor
        '
        Me.lblFeetColor.AutoSize = True
        Me.lblFeetColor.BackColor = System.Drawing.Color.Transparent
        Me.lblFeetColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFeetColor.Location = New System.Drawing.Point(250, 183)
        Me.lblFeetColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFeetColor.Name = "lblFeetColor"
        Me.lblFeetColor.Size = New System.Drawing.Size(40, 13)
        Me.lblFeetColor.TabIndex = 52
        Me.lblFeetColor.Text = "Цвет:"
        '
        'cmdSaveToLotus
        '
        Me.cmdSaveToLotus.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdSaveToLotus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveToLotus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdSaveToLotus.Location = New System.Drawing.Point(569, 549)
        Me.cmdSaveToLotus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSaveToLotus.Name = "cmdSaveToLotus"
        Me.cmdSaveToLotus.Size = New System.Drawing.Size(171, 27)
        Me.cmdSaveToLotus.TabIndex = 23
        Me.cmdSaveToLotus.Text = "Сохранить"
        Me.cmdSaveToLotus.UseVisualStyleBackColor = False
        '
        'webMain
        '
        Me.webMain.CausesValidation = False
        Me.webMain.IsWebBrowserContextMenuEnabled = False
        Me.webMain.Location = New System.Drawing.Point(24, 287)
        Me.webMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webMain.Name = "webMain"
        Me.webMain.ScriptErrorsSuppressed = True
        Me.webMain.Size = New System.Drawing.Size(539, 288)
        Me.webMain.TabIndex = 0
        Me.webMain.WebBrowserShortcutsEnabled = False
        '
        'lblFrame
        '
        Me.lblFrame.AutoSize = True
        Me.lblFrame.BackColor = System.Drawing.Color.Transparent
        Me.lblFrame.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFrame.Location = New System.Drawing.Point(349, 93)
        Me.lblFrame.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFrame.Name = "lblFrame"
        Me.lblFrame.Size = New System.Drawing.Size(47, 13)
        Me.lblFrame.TabIndex = 47
        Me.lblFrame.Text = "Рамка:"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblType.Location = New System.Drawing.Point(28, 94)
        Me.lblType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(33, 13)
        Me.lblType.TabIndex = 51
        Me.lblType.Text = "Тип:"
        '
        'cmbFrame
        '
        Me.cmbFrame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrame.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFrame.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbFrame.FormattingEnabled = True
        Me.cmbFrame.Location = New System.Drawing.Point(349, 108)
        Me.cmbFrame.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFrame.Name = "cmbFrame"
        Me.cmbFrame.Size = New System.Drawing.Size(66, 21)
        Me.cmbFrame.TabIndex = 2
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(28, 108)
        Me.cmbType.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(66, 21)
        Me.cmbType.TabIndex = 4
        '
        'lblFeet
        '
        Me.lblFeet.AutoSize = True
        Me.lblFeet.BackColor = System.Drawing.Color.Transparent
        Me.lblFeet.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFeet.Location = New System.Drawing.Point(176, 183)
        Me.lblFeet.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFeet.Name = "lblFeet"
        Me.lblFeet.Size = New System.Drawing.Size(50, 13)
        Me.lblFeet.TabIndex = 53
        Me.lblFeet.Text = "Ножки:"
        '
        'cbxNS
        '
        Me.cbxNS.AutoSize = True
        Me.cbxNS.BackColor = System.Drawing.Color.Transparent
        Me.cbxNS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxNS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxNS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbxNS.Location = New System.Drawing.Point(352, 200)
        Me.cbxNS.Name = "cbxNS"
        Me.cbxNS.Size = New System.Drawing.Size(144, 17)
        Me.cbxNS.TabIndex = 15
        Me.cbxNS.Text = "Проходной т/о (/NS)"
        Me.cbxNS.UseVisualStyleBackColor = False
        '
        'cmdDelta
        '
        Me.cmdDelta.BackColor = System.Drawing.Color.White
        Me.cmdDelta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdDelta.Location = New System.Drawing.Point(569, 255)
        Me.cmdDelta.Name = "cmdDelta"
        Me.cmdDelta.Size = New System.Drawing.Size(171, 27)
        Me.cmdDelta.TabIndex = 20
        Me.cmdDelta.UseVisualStyleBackColor = False
        '
        'cmdMakeCard
        '
        Me.cmdMakeCard.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdMakeCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMakeCard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdMakeCard.Location = New System.Drawing.Point(569, 287)
        Me.cmdMakeCard.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMakeCard.Name = "cmdMakeCard"
        Me.cmdMakeCard.Size = New System.Drawing.Size(171, 27)
        Me.cmdMakeCard.TabIndex = 21
        Me.cmdMakeCard.Text = "Добавить в список"
        Me.cmdMakeCard.UseVisualStyleBackColor = False
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.BackColor = System.Drawing.Color.Transparent
        Me.lblHeight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(102, 94)
        Me.lblHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(54, 13)
        Me.lblHeight.TabIndex = 40
        Me.lblHeight.Text = "Высота:"
        '
        'lblGrille
        '
        Me.lblGrille.AutoSize = True
        Me.lblGrille.BackColor = System.Drawing.Color.Transparent
        Me.lblGrille.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGrille.Location = New System.Drawing.Point(349, 139)
        Me.lblGrille.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGrille.Name = "lblGrille"
        Me.lblGrille.Size = New System.Drawing.Size(61, 13)
        Me.lblGrille.TabIndex = 43
        Me.lblGrille.Text = "Решетка:"
        '
        'cmbModel
        '
        Me.cmbModel.DropDownHeight = 512
        Me.cmbModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbModel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbModel.FormattingEnabled = True
        Me.cmbModel.IntegralHeight = False
        Me.cmbModel.Location = New System.Drawing.Point(103, 63)
        Me.cmbModel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbModel.Name = "cmbModel"
        Me.cmbModel.Size = New System.Drawing.Size(393, 21)
        Me.cmbModel.TabIndex = 1
        '
        'lblCorner
        '
        Me.lblCorner.AutoSize = True
        Me.lblCorner.BackColor = System.Drawing.Color.Transparent
        Me.lblCorner.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCorner.Location = New System.Drawing.Point(28, 183)
        Me.lblCorner.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCorner.Name = "lblCorner"
        Me.lblCorner.Size = New System.Drawing.Size(133, 13)
        Me.lblCorner.TabIndex = 42
        Me.lblCorner.Text = "Угловое исполнение:"
        '
        'cmbFeet
        '
        Me.cmbFeet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFeet.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFeet.FormattingEnabled = True
        Me.cmbFeet.Location = New System.Drawing.Point(176, 198)
        Me.cmbFeet.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFeet.Name = "cmbFeet"
        Me.cmbFeet.Size = New System.Drawing.Size(66, 21)
        Me.cmbFeet.TabIndex = 12
        '
        'cmbLength
        '
        Me.cmbLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLength.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLength.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbLength.Location = New System.Drawing.Point(176, 108)
        Me.cmbLength.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLength.MaxLength = 4
        Me.cmbLength.Name = "cmbLength"
        Me.cmbLength.Size = New System.Drawing.Size(66, 21)
        Me.cmbLength.TabIndex = 6
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblConnection.Location = New System.Drawing.Point(176, 138)
        Me.lblConnection.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(94, 13)
        Me.lblConnection.TabIndex = 44
        Me.lblConnection.Text = "Подключение:"
        '
        'cmbGrille
        '
        Me.cmbGrille.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrille.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGrille.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbGrille.FormattingEnabled = True
        Me.cmbGrille.Location = New System.Drawing.Point(349, 153)
        Me.cmbGrille.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGrille.Name = "cmbGrille"
        Me.cmbGrille.Size = New System.Drawing.Size(66, 21)
        Me.cmbGrille.TabIndex = 8
        '
        'cmbFrameColor
        '
        Me.cmbFrameColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrameColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFrameColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbFrameColor.FormattingEnabled = True
        Me.cmbFrameColor.Location = New System.Drawing.Point(421, 108)
        Me.cmbFrameColor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFrameColor.Name = "cmbFrameColor"
        Me.cmbFrameColor.Size = New System.Drawing.Size(75, 21)
        Me.cmbFrameColor.TabIndex = 3
        '
        'lblGrilleColor
        '
        Me.lblGrilleColor.AutoSize = True
        Me.lblGrilleColor.BackColor = System.Drawing.Color.Transparent
        Me.lblGrilleColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGrilleColor.Location = New System.Drawing.Point(421, 139)
        Me.lblGrilleColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGrilleColor.Name = "lblGrilleColor"
        Me.lblGrilleColor.Size = New System.Drawing.Size(40, 13)
        Me.lblGrilleColor.TabIndex = 48
        Me.lblGrilleColor.Text = "Цвет:"
        '
        'cmbVersion
        '
        Me.cmbVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVersion.FormattingEnabled = True
        Me.cmbVersion.Location = New System.Drawing.Point(28, 153)
        Me.cmbVersion.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbVersion.Name = "cmbVersion"
        Me.cmbVersion.Size = New System.Drawing.Size(141, 21)
        Me.cmbVersion.TabIndex = 10
        '
        'lblLenght
        '
        Me.lblLenght.AutoSize = True
        Me.lblLenght.BackColor = System.Drawing.Color.Transparent
        Me.lblLenght.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblLenght.Location = New System.Drawing.Point(176, 94)
        Me.lblLenght.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLenght.Name = "lblLenght"
        Me.lblLenght.Size = New System.Drawing.Size(48, 13)
        Me.lblLenght.TabIndex = 41
        Me.lblLenght.Text = "Длина:"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.BackColor = System.Drawing.Color.Transparent
        Me.lblModel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblModel.Location = New System.Drawing.Point(102, 48)
        Me.lblModel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(110, 13)
        Me.lblModel.TabIndex = 39
        Me.lblModel.Text = "Модель прибора:"
        '
        'lstCodes
        '
        Me.lstCodes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCodes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstCodes.HorizontalScrollbar = True
        Me.lstCodes.Location = New System.Drawing.Point(569, 322)
        Me.lstCodes.Margin = New System.Windows.Forms.Padding(2)
        Me.lstCodes.Name = "lstCodes"
        Me.lstCodes.ScrollAlwaysVisible = True
        Me.lstCodes.Size = New System.Drawing.Size(171, 223)
        Me.lstCodes.TabIndex = 22
        '
        'cmbFeetColor
        '
        Me.cmbFeetColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeetColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFeetColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFeetColor.FormattingEnabled = True
        Me.cmbFeetColor.Location = New System.Drawing.Point(250, 198)
        Me.cmbFeetColor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFeetColor.Name = "cmbFeetColor"
        Me.cmbFeetColor.Size = New System.Drawing.Size(93, 21)
        Me.cmbFeetColor.TabIndex = 13
        '
        'lblFrameColor
        '
        Me.lblFrameColor.AutoSize = True
        Me.lblFrameColor.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameColor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFrameColor.Location = New System.Drawing.Point(421, 93)
        Me.lblFrameColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFrameColor.Name = "lblFrameColor"
        Me.lblFrameColor.Size = New System.Drawing.Size(40, 13)
        Me.lblFrameColor.TabIndex = 46
        Me.lblFrameColor.Text = "Цвет:"
        '
        'cmbConnection
        '
        Me.cmbConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbConnection.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConnection.FormattingEnabled = True
        Me.cmbConnection.Location = New System.Drawing.Point(176, 153)
        Me.cmbConnection.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbConnection.Name = "cmbConnection"
        Me.cmbConnection.Size = New System.Drawing.Size(167, 21)
        Me.cmbConnection.TabIndex = 11
        '
        'cmbCorner
        '
        Me.cmbCorner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCorner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCorner.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbCorner.FormattingEnabled = True
        Me.cmbCorner.Location = New System.Drawing.Point(28, 198)
        Me.cmbCorner.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbCorner.Name = "cmbCorner"
        Me.cmbCorner.Size = New System.Drawing.Size(141, 21)
        Me.cmbCorner.TabIndex = 14
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFind.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdFind.Location = New System.Drawing.Point(24, 255)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(539, 27)
        Me.cmdFind.TabIndex = 17
        Me.cmdFind.Text = "ПОИСК"
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'pbxTABLow
        '
        Me.pbxTABLow.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABLow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABLow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABLow.Image = My.Resources.Resources.TAB_Low___00
        Me.pbxTABLow.InitialImage = Nothing
        Me.pbxTABLow.Location = New System.Drawing.Point(82, 0)
        Me.pbxTABLow.Name = "pbxTABLow"
        Me.pbxTABLow.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABLow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABLow.TabIndex = 58
        Me.pbxTABLow.TabStop = False
        '
        'pbxTABDesign
        '
        Me.pbxTABDesign.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABDesign.BackgroundImage = My.Resources.Resources.TAB_Design___00
        Me.pbxTABDesign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABDesign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABDesign.InitialImage = Nothing
        Me.pbxTABDesign.Location = New System.Drawing.Point(174, 0)
        Me.pbxTABDesign.Name = "pbxTABDesign"
        Me.pbxTABDesign.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABDesign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABDesign.TabIndex = 58
        Me.pbxTABDesign.TabStop = False
        '
        'pbxTABTop
        '
        Me.pbxTABTop.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABTop.BackgroundImage = My.Resources.Resources.TAB_Top___00
        Me.pbxTABTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABTop.InitialImage = Nothing
        Me.pbxTABTop.Location = New System.Drawing.Point(266, 0)
        Me.pbxTABTop.Name = "pbxTABTop"
        Me.pbxTABTop.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABTop.TabIndex = 58
        Me.pbxTABTop.TabStop = False
        '
        'pbxTABParts
        '
        Me.pbxTABParts.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABParts.BackgroundImage = My.Resources.Resources.TAB_Parts___00
        Me.pbxTABParts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABParts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABParts.InitialImage = Nothing
        Me.pbxTABParts.Location = New System.Drawing.Point(358, 0)
        Me.pbxTABParts.Name = "pbxTABParts"
        Me.pbxTABParts.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABParts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABParts.TabIndex = 58
        Me.pbxTABParts.TabStop = False
        '
        'pbxTABDB
        '
        Me.pbxTABDB.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABDB.BackgroundImage = My.Resources.Resources.TAB_DB___00
        Me.pbxTABDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABDB.InitialImage = Nothing
        Me.pbxTABDB.Location = New System.Drawing.Point(450, 0)
        Me.pbxTABDB.Name = "pbxTABDB"
        Me.pbxTABDB.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABDB.TabIndex = 58
        Me.pbxTABDB.TabStop = False
        '
        'pbxTABUnit
        '
        Me.pbxTABUnit.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABUnit.BackgroundImage = My.Resources.Resources.TAB_Unit___00
        Me.pbxTABUnit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABUnit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABUnit.InitialImage = Nothing
        Me.pbxTABUnit.Location = New System.Drawing.Point(542, 0)
        Me.pbxTABUnit.Name = "pbxTABUnit"
        Me.pbxTABUnit.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABUnit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABUnit.TabIndex = 58
        Me.pbxTABUnit.TabStop = False
        '
        'pbxTABClima
        '
        Me.pbxTABClima.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABClima.BackgroundImage = My.Resources.Resources.TAB_Clima___00
        Me.pbxTABClima.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABClima.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABClima.InitialImage = Nothing
        Me.pbxTABClima.Location = New System.Drawing.Point(634, 0)
        Me.pbxTABClima.Name = "pbxTABClima"
        Me.pbxTABClima.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABClima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABClima.TabIndex = 58
        Me.pbxTABClima.TabStop = False
        '
        'pbxLeft
        '
        Me.pbxLeft.BackColor = System.Drawing.Color.Transparent
        Me.pbxLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxLeft.Location = New System.Drawing.Point(585, 184)
        Me.pbxLeft.Name = "pbxLeft"
        Me.pbxLeft.Size = New System.Drawing.Size(35, 35)
        Me.pbxLeft.TabIndex = 59
        Me.pbxLeft.TabStop = False
        '
        'pbxRight
        '
        Me.pbxRight.BackColor = System.Drawing.Color.Transparent
        Me.pbxRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxRight.Location = New System.Drawing.Point(627, 184)
        Me.pbxRight.Name = "pbxRight"
        Me.pbxRight.Size = New System.Drawing.Size(35, 35)
        Me.pbxRight.TabIndex = 59
        Me.pbxRight.TabStop = False
        '
        'pbxPhoto
        '
        Me.pbxPhoto.BackColor = System.Drawing.Color.Transparent
        Me.pbxPhoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPhoto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxPhoto.ImageLocation = ""
        Me.pbxPhoto.Location = New System.Drawing.Point(508, 48)
        Me.pbxPhoto.Name = "pbxPhoto"
        Me.pbxPhoto.Size = New System.Drawing.Size(231, 126)
        Me.pbxPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxPhoto.TabIndex = 56
        Me.pbxPhoto.TabStop = False
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuActions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.MdiWindowListItem = Me.mnuActions
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(752, 24)
        Me.mnuMain.TabIndex = 60
        Me.mnuMain.Visible = False
        '
        'mnuActions
        '
        Me.mnuActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInfo, Me.mnuList, Me.mnuAudit})
        Me.mnuActions.Name = "mnuActions"
        Me.mnuActions.Size = New System.Drawing.Size(70, 20)
        Me.mnuActions.Text = "&Действие"
        '
        'mnuInfo
        '
        Me.mnuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInfoPreview, Me.mnuInfoPrint, Me.mnuInfoSave})
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(173, 22)
        Me.mnuInfo.Text = "&Область расчетов"
        '
        'mnuInfoPreview
        '
        Me.mnuInfoPreview.Name = "mnuInfoPreview"
        Me.mnuInfoPreview.Size = New System.Drawing.Size(233, 22)
        Me.mnuInfoPreview.Text = "Предварительный просмотр"
        '
        'mnuInfoPrint
        '
        Me.mnuInfoPrint.Name = "mnuInfoPrint"
        Me.mnuInfoPrint.Size = New System.Drawing.Size(233, 22)
        Me.mnuInfoPrint.Text = "Печать"
        '
        'mnuInfoSave
        '
        Me.mnuInfoSave.Name = "mnuInfoSave"
        Me.mnuInfoSave.Size = New System.Drawing.Size(233, 22)
        Me.mnuInfoSave.Text = "Сохранить как HTML..."
        '
        'mnuList
        '
        Me.mnuList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuListXML, Me.mnuListLotus})
        Me.mnuList.Name = "mnuList"
        Me.mnuList.Size = New System.Drawing.Size(173, 22)
        Me.mnuList.Text = "Список"
        '
        'mnuListXML
        '
        Me.mnuListXML.Name = "mnuListXML"
        Me.mnuListXML.Size = New System.Drawing.Size(248, 22)
        Me.mnuListXML.Text = "Сохранить как XML (для Excel)..."
        '
        'mnuListLotus
        '
        Me.mnuListLotus.Name = "mnuListLotus"
        Me.mnuListLotus.Size = New System.Drawing.Size(248, 22)
        Me.mnuListLotus.Text = "Сохранить в Lotus"
        '
        'mnuAudit
        '
        Me.mnuAudit.Name = "mnuAudit"
        Me.mnuAudit.Size = New System.Drawing.Size(173, 22)
        Me.mnuAudit.Text = "Аудит"
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImage = My.Resources.Resources.Design_2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(752, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbxRight)
        Me.Controls.Add(Me.pbxLeft)
        Me.Controls.Add(Me.pbxTABClima)
        Me.Controls.Add(Me.pbxTABUnit)
        Me.Controls.Add(Me.pbxTABDB)
        Me.Controls.Add(Me.pbxTABParts)
        Me.Controls.Add(Me.pbxTABTop)
        Me.Controls.Add(Me.pbxTABDesign)
        Me.Controls.Add(Me.pbxTABLow)
        Me.Controls.Add(Me.lstCodes)
        Me.Controls.Add(Me.cmdSaveToLotus)
        Me.Controls.Add(Me.webMain)
        Me.Controls.Add(Me.pbxPhoto)
        Me.Controls.Add(Me.cmdDelta)
        Me.Controls.Add(Me.cbxNS)
        Me.Controls.Add(Me.cmbHeight)
        Me.Controls.Add(Me.cmbModel)
        Me.Controls.Add(Me.cmbCorner)
        Me.Controls.Add(Me.cmbLength)
        Me.Controls.Add(Me.cmbGrille)
        Me.Controls.Add(Me.lblFrame)
        Me.Controls.Add(Me.lblGrilleColor)
        Me.Controls.Add(Me.lblFrameColor)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.cmbFeet)
        Me.Controls.Add(Me.cmbFrame)
        Me.Controls.Add(Me.cmbFeetColor)
        Me.Controls.Add(Me.cmbGrilleColor)
        Me.Controls.Add(Me.cmbFrameColor)
        Me.Controls.Add(Me.cmbColor)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cmbConnection)
        Me.Controls.Add(Me.cmbVersion)
        Me.Controls.Add(Me.lblLenght)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.lblFeetColor)
        Me.Controls.Add(Me.lblFeet)
        Me.Controls.Add(Me.lblGrille)
        Me.Controls.Add(Me.lblCorner)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblConnection)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.cmdMakeCard)
        Me.Controls.Add(Me.mnuMain)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.mnuMain
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Models"
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
