<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.gbxParamSearch = New System.Windows.Forms.GroupBox
        Me.pgbSearch = New System.Windows.Forms.ProgressBar
        Me.cmdDelta = New System.Windows.Forms.Button
        Me.txtSPriceTo = New System.Windows.Forms.TextBox
        Me.txtTypeTo = New System.Windows.Forms.TextBox
        Me.txtLengthTo = New System.Windows.Forms.TextBox
        Me.txtHeightTo = New System.Windows.Forms.TextBox
        Me.txtTypeFrom = New System.Windows.Forms.TextBox
        Me.txtLengthFrom = New System.Windows.Forms.TextBox
        Me.txtHeightFrom = New System.Windows.Forms.TextBox
        Me.txtSPriceFrom = New System.Windows.Forms.TextBox
        Me.txtPowerTo = New System.Windows.Forms.TextBox
        Me.txtPowerFrom = New System.Windows.Forms.TextBox
        Me.cmdParamSearch = New System.Windows.Forms.Button
        Me.lblPower = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblModels = New System.Windows.Forms.Label
        Me.lblSPriceTo = New System.Windows.Forms.Label
        Me.lblDelta = New System.Windows.Forms.Label
        Me.lblPowerTo = New System.Windows.Forms.Label
        Me.lblTypeTo = New System.Windows.Forms.Label
        Me.lblLengthTo = New System.Windows.Forms.Label
        Me.lblHeightTo = New System.Windows.Forms.Label
        Me.lblSPrice = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblColor = New System.Windows.Forms.Label
        Me.lblPattern = New System.Windows.Forms.Label
        Me.lblSeries = New System.Windows.Forms.Label
        Me.cmbPower = New System.Windows.Forms.ComboBox
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.cmbLength = New System.Windows.Forms.ComboBox
        Me.cmbModels = New System.Windows.Forms.ComboBox
        Me.cmbSPrice = New System.Windows.Forms.ComboBox
        Me.cmbHeight = New System.Windows.Forms.ComboBox
        Me.cmbColor = New System.Windows.Forms.ComboBox
        Me.cmbPattern = New System.Windows.Forms.ComboBox
        Me.cmbSeries = New System.Windows.Forms.ComboBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblPrice = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblGroup = New System.Windows.Forms.Label
        Me.lblDiscount = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.txtWeight = New System.Windows.Forms.TextBox
        Me.lblCode = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.cmbDiscount = New System.Windows.Forms.ComboBox
        Me.cmbGroup = New System.Windows.Forms.ComboBox
        Me.cmdRound10 = New System.Windows.Forms.Button
        Me.cmdSaveToLotus = New System.Windows.Forms.Button
        Me.dgrSearch = New System.Windows.Forms.DataGridView
        Me.mnuStrip = New System.Windows.Forms.MenuStrip
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExportSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdFind = New System.Windows.Forms.Button
        Me.pbxTABClima = New System.Windows.Forms.PictureBox
        Me.pbxTABUnit = New System.Windows.Forms.PictureBox
        Me.pbxTABDB = New System.Windows.Forms.PictureBox
        Me.pbxTABParts = New System.Windows.Forms.PictureBox
        Me.pbxTABTop = New System.Windows.Forms.PictureBox
        Me.pbxTABDesign = New System.Windows.Forms.PictureBox
        Me.pbxTABLow = New System.Windows.Forms.PictureBox
        Me.gbxLotus = New System.Windows.Forms.GroupBox
        Me.cbxWarning = New System.Windows.Forms.CheckBox
        Me.gbxParamSearch.SuspendLayout()
        CType(Me.dgrSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuStrip.SuspendLayout()
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxLotus.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(368, 51)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSearch.MaxLength = 255
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(294, 21)
        Me.txtSearch.TabIndex = 1
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(80, 53)
        Me.lblSearch.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(259, 13)
        Me.lblSearch.TabIndex = 0
        Me.lblSearch.Text = "Ключевое слово (не менее 3-х символов):"
        '
        'gbxParamSearch
        '
        Me.gbxParamSearch.BackColor = System.Drawing.Color.Transparent
        Me.gbxParamSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbxParamSearch.CausesValidation = False
        Me.gbxParamSearch.Controls.Add(Me.pgbSearch)
        Me.gbxParamSearch.Controls.Add(Me.cmdDelta)
        Me.gbxParamSearch.Controls.Add(Me.txtSPriceTo)
        Me.gbxParamSearch.Controls.Add(Me.txtTypeTo)
        Me.gbxParamSearch.Controls.Add(Me.txtLengthTo)
        Me.gbxParamSearch.Controls.Add(Me.txtHeightTo)
        Me.gbxParamSearch.Controls.Add(Me.txtTypeFrom)
        Me.gbxParamSearch.Controls.Add(Me.txtLengthFrom)
        Me.gbxParamSearch.Controls.Add(Me.txtHeightFrom)
        Me.gbxParamSearch.Controls.Add(Me.txtSPriceFrom)
        Me.gbxParamSearch.Controls.Add(Me.txtPowerTo)
        Me.gbxParamSearch.Controls.Add(Me.txtPowerFrom)
        Me.gbxParamSearch.Controls.Add(Me.cmdParamSearch)
        Me.gbxParamSearch.Controls.Add(Me.lblPower)
        Me.gbxParamSearch.Controls.Add(Me.lblType)
        Me.gbxParamSearch.Controls.Add(Me.lblLength)
        Me.gbxParamSearch.Controls.Add(Me.lblModels)
        Me.gbxParamSearch.Controls.Add(Me.lblSPriceTo)
        Me.gbxParamSearch.Controls.Add(Me.lblDelta)
        Me.gbxParamSearch.Controls.Add(Me.lblPowerTo)
        Me.gbxParamSearch.Controls.Add(Me.lblTypeTo)
        Me.gbxParamSearch.Controls.Add(Me.lblLengthTo)
        Me.gbxParamSearch.Controls.Add(Me.lblHeightTo)
        Me.gbxParamSearch.Controls.Add(Me.lblSPrice)
        Me.gbxParamSearch.Controls.Add(Me.lblHeight)
        Me.gbxParamSearch.Controls.Add(Me.lblColor)
        Me.gbxParamSearch.Controls.Add(Me.lblPattern)
        Me.gbxParamSearch.Controls.Add(Me.lblSeries)
        Me.gbxParamSearch.Controls.Add(Me.cmbPower)
        Me.gbxParamSearch.Controls.Add(Me.cmbType)
        Me.gbxParamSearch.Controls.Add(Me.cmbLength)
        Me.gbxParamSearch.Controls.Add(Me.cmbModels)
        Me.gbxParamSearch.Controls.Add(Me.cmbSPrice)
        Me.gbxParamSearch.Controls.Add(Me.cmbHeight)
        Me.gbxParamSearch.Controls.Add(Me.cmbColor)
        Me.gbxParamSearch.Controls.Add(Me.cmbPattern)
        Me.gbxParamSearch.Controls.Add(Me.cmbSeries)
        Me.gbxParamSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxParamSearch.Location = New System.Drawing.Point(22, 92)
        Me.gbxParamSearch.Name = "gbxParamSearch"
        Me.gbxParamSearch.Size = New System.Drawing.Size(719, 200)
        Me.gbxParamSearch.TabIndex = 3
        Me.gbxParamSearch.TabStop = False
        Me.gbxParamSearch.Text = "Параметрический поиск по приборам:"
        '
        'pgbSearch
        '
        Me.pgbSearch.Location = New System.Drawing.Point(573, 151)
        Me.pgbSearch.Name = "pgbSearch"
        Me.pgbSearch.Size = New System.Drawing.Size(138, 11)
        Me.pgbSearch.Step = 1
        Me.pgbSearch.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgbSearch.TabIndex = 41
        Me.pgbSearch.Visible = False
        '
        'cmdDelta
        '
        Me.cmdDelta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelta.Location = New System.Drawing.Point(573, 167)
        Me.cmdDelta.Name = "cmdDelta"
        Me.cmdDelta.Size = New System.Drawing.Size(67, 23)
        Me.cmdDelta.TabIndex = 39
        Me.cmdDelta.UseVisualStyleBackColor = True
        '
        'txtSPriceTo
        '
        Me.txtSPriceTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSPriceTo.Location = New System.Drawing.Point(461, 143)
        Me.txtSPriceTo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSPriceTo.MaxLength = 7
        Me.txtSPriceTo.Name = "txtSPriceTo"
        Me.txtSPriceTo.Size = New System.Drawing.Size(63, 21)
        Me.txtSPriceTo.TabIndex = 31
        Me.txtSPriceTo.WordWrap = False
        '
        'txtTypeTo
        '
        Me.txtTypeTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTypeTo.Location = New System.Drawing.Point(461, 119)
        Me.txtTypeTo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTypeTo.MaxLength = 7
        Me.txtTypeTo.Name = "txtTypeTo"
        Me.txtTypeTo.Size = New System.Drawing.Size(63, 21)
        Me.txtTypeTo.TabIndex = 29
        Me.txtTypeTo.WordWrap = False
        '
        'txtLengthTo
        '
        Me.txtLengthTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLengthTo.Location = New System.Drawing.Point(461, 95)
        Me.txtLengthTo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLengthTo.MaxLength = 7
        Me.txtLengthTo.Name = "txtLengthTo"
        Me.txtLengthTo.Size = New System.Drawing.Size(63, 21)
        Me.txtLengthTo.TabIndex = 29
        Me.txtLengthTo.WordWrap = False
        '
        'txtHeightTo
        '
        Me.txtHeightTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeightTo.Location = New System.Drawing.Point(461, 71)
        Me.txtHeightTo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHeightTo.MaxLength = 7
        Me.txtHeightTo.Name = "txtHeightTo"
        Me.txtHeightTo.Size = New System.Drawing.Size(63, 21)
        Me.txtHeightTo.TabIndex = 29
        Me.txtHeightTo.WordWrap = False
        '
        'txtTypeFrom
        '
        Me.txtTypeFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTypeFrom.Location = New System.Drawing.Point(346, 119)
        Me.txtTypeFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTypeFrom.MaxLength = 7
        Me.txtTypeFrom.Name = "txtTypeFrom"
        Me.txtTypeFrom.Size = New System.Drawing.Size(63, 21)
        Me.txtTypeFrom.TabIndex = 29
        Me.txtTypeFrom.WordWrap = False
        '
        'txtLengthFrom
        '
        Me.txtLengthFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLengthFrom.Location = New System.Drawing.Point(346, 95)
        Me.txtLengthFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLengthFrom.MaxLength = 7
        Me.txtLengthFrom.Name = "txtLengthFrom"
        Me.txtLengthFrom.Size = New System.Drawing.Size(63, 21)
        Me.txtLengthFrom.TabIndex = 29
        Me.txtLengthFrom.WordWrap = False
        '
        'txtHeightFrom
        '
        Me.txtHeightFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeightFrom.Location = New System.Drawing.Point(346, 71)
        Me.txtHeightFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHeightFrom.MaxLength = 7
        Me.txtHeightFrom.Name = "txtHeightFrom"
        Me.txtHeightFrom.Size = New System.Drawing.Size(63, 21)
        Me.txtHeightFrom.TabIndex = 29
        Me.txtHeightFrom.WordWrap = False
        '
        'txtSPriceFrom
        '
        Me.txtSPriceFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSPriceFrom.Location = New System.Drawing.Point(346, 143)
        Me.txtSPriceFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSPriceFrom.MaxLength = 7
        Me.txtSPriceFrom.Name = "txtSPriceFrom"
        Me.txtSPriceFrom.Size = New System.Drawing.Size(63, 21)
        Me.txtSPriceFrom.TabIndex = 29
        Me.txtSPriceFrom.WordWrap = False
        '
        'txtPowerTo
        '
        Me.txtPowerTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPowerTo.Location = New System.Drawing.Point(461, 167)
        Me.txtPowerTo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPowerTo.MaxLength = 7
        Me.txtPowerTo.Name = "txtPowerTo"
        Me.txtPowerTo.Size = New System.Drawing.Size(63, 21)
        Me.txtPowerTo.TabIndex = 37
        Me.txtPowerTo.WordWrap = False
        '
        'txtPowerFrom
        '
        Me.txtPowerFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPowerFrom.Location = New System.Drawing.Point(346, 167)
        Me.txtPowerFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPowerFrom.MaxLength = 7
        Me.txtPowerFrom.Name = "txtPowerFrom"
        Me.txtPowerFrom.Size = New System.Drawing.Size(63, 21)
        Me.txtPowerFrom.TabIndex = 35
        Me.txtPowerFrom.WordWrap = False
        '
        'cmdParamSearch
        '
        Me.cmdParamSearch.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdParamSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdParamSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdParamSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdParamSearch.Location = New System.Drawing.Point(648, 167)
        Me.cmdParamSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdParamSearch.Name = "cmdParamSearch"
        Me.cmdParamSearch.Size = New System.Drawing.Size(63, 23)
        Me.cmdParamSearch.TabIndex = 40
        Me.cmdParamSearch.Text = "Найти"
        Me.cmdParamSearch.UseVisualStyleBackColor = False
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.Location = New System.Drawing.Point(12, 171)
        Me.lblPower.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(109, 13)
        Me.lblPower.TabIndex = 32
        Me.lblPower.Text = "Теплоотдача, Вт:"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 123)
        Me.lblType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(33, 13)
        Me.lblType.TabIndex = 20
        Me.lblType.Text = "Тип:"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(12, 99)
        Me.lblLength.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(69, 13)
        Me.lblLength.TabIndex = 14
        Me.lblLength.Text = "Длина, см:"
        '
        'lblModels
        '
        Me.lblModels.AutoSize = True
        Me.lblModels.Location = New System.Drawing.Point(344, 51)
        Me.lblModels.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblModels.Name = "lblModels"
        Me.lblModels.Size = New System.Drawing.Size(110, 13)
        Me.lblModels.TabIndex = 6
        Me.lblModels.Text = "Модель прибора:"
        '
        'lblSPriceTo
        '
        Me.lblSPriceTo.AutoSize = True
        Me.lblSPriceTo.Location = New System.Drawing.Point(422, 147)
        Me.lblSPriceTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSPriceTo.Name = "lblSPriceTo"
        Me.lblSPriceTo.Size = New System.Drawing.Size(22, 13)
        Me.lblSPriceTo.TabIndex = 30
        Me.lblSPriceTo.Text = "---"
        '
        'lblDelta
        '
        Me.lblDelta.AutoSize = True
        Me.lblDelta.Location = New System.Drawing.Point(531, 172)
        Me.lblDelta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDelta.Name = "lblDelta"
        Me.lblDelta.Size = New System.Drawing.Size(33, 13)
        Me.lblDelta.TabIndex = 38
        Me.lblDelta.Text = "при:"
        '
        'lblPowerTo
        '
        Me.lblPowerTo.AutoSize = True
        Me.lblPowerTo.Location = New System.Drawing.Point(422, 171)
        Me.lblPowerTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPowerTo.Name = "lblPowerTo"
        Me.lblPowerTo.Size = New System.Drawing.Size(22, 13)
        Me.lblPowerTo.TabIndex = 36
        Me.lblPowerTo.Text = "---"
        '
        'lblTypeTo
        '
        Me.lblTypeTo.AutoSize = True
        Me.lblTypeTo.Location = New System.Drawing.Point(422, 123)
        Me.lblTypeTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTypeTo.Name = "lblTypeTo"
        Me.lblTypeTo.Size = New System.Drawing.Size(22, 13)
        Me.lblTypeTo.TabIndex = 24
        Me.lblTypeTo.Text = "---"
        '
        'lblLengthTo
        '
        Me.lblLengthTo.AutoSize = True
        Me.lblLengthTo.Location = New System.Drawing.Point(422, 99)
        Me.lblLengthTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLengthTo.Name = "lblLengthTo"
        Me.lblLengthTo.Size = New System.Drawing.Size(22, 13)
        Me.lblLengthTo.TabIndex = 18
        Me.lblLengthTo.Text = "---"
        Me.lblLengthTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeightTo
        '
        Me.lblHeightTo.AutoSize = True
        Me.lblHeightTo.Location = New System.Drawing.Point(422, 75)
        Me.lblHeightTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeightTo.Name = "lblHeightTo"
        Me.lblHeightTo.Size = New System.Drawing.Size(22, 13)
        Me.lblHeightTo.TabIndex = 12
        Me.lblHeightTo.Text = "---"
        '
        'lblSPrice
        '
        Me.lblSPrice.AutoSize = True
        Me.lblSPrice.Location = New System.Drawing.Point(12, 147)
        Me.lblSPrice.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSPrice.Name = "lblSPrice"
        Me.lblSPrice.Size = New System.Drawing.Size(57, 13)
        Me.lblSPrice.TabIndex = 26
        Me.lblSPrice.Text = "Цена, €:"
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(12, 75)
        Me.lblHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(75, 13)
        Me.lblHeight.TabIndex = 8
        Me.lblHeight.Text = "Высота, см:"
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(12, 51)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(40, 13)
        Me.lblColor.TabIndex = 4
        Me.lblColor.Text = "Цвет:"
        '
        'lblPattern
        '
        Me.lblPattern.AutoSize = True
        Me.lblPattern.Location = New System.Drawing.Point(12, 27)
        Me.lblPattern.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPattern.Name = "lblPattern"
        Me.lblPattern.Size = New System.Drawing.Size(84, 13)
        Me.lblPattern.TabIndex = 0
        Me.lblPattern.Text = "Размещение:"
        '
        'lblSeries
        '
        Me.lblSeries.AutoSize = True
        Me.lblSeries.Location = New System.Drawing.Point(344, 27)
        Me.lblSeries.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSeries.Name = "lblSeries"
        Me.lblSeries.Size = New System.Drawing.Size(102, 13)
        Me.lblSeries.TabIndex = 2
        Me.lblSeries.Text = "Серия прибора:"
        '
        'cmbPower
        '
        Me.cmbPower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPower.FormattingEnabled = True
        Me.cmbPower.Location = New System.Drawing.Point(128, 167)
        Me.cmbPower.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbPower.MaxLength = 255
        Me.cmbPower.Name = "cmbPower"
        Me.cmbPower.Size = New System.Drawing.Size(189, 21)
        Me.cmbPower.TabIndex = 33
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(128, 119)
        Me.cmbType.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbType.MaxLength = 255
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(189, 21)
        Me.cmbType.TabIndex = 21
        '
        'cmbLength
        '
        Me.cmbLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLength.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLength.FormattingEnabled = True
        Me.cmbLength.Location = New System.Drawing.Point(128, 95)
        Me.cmbLength.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLength.MaxLength = 255
        Me.cmbLength.Name = "cmbLength"
        Me.cmbLength.Size = New System.Drawing.Size(189, 21)
        Me.cmbLength.TabIndex = 15
        '
        'cmbModels
        '
        Me.cmbModels.DropDownHeight = 300
        Me.cmbModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbModels.FormattingEnabled = True
        Me.cmbModels.IntegralHeight = False
        Me.cmbModels.Location = New System.Drawing.Point(461, 47)
        Me.cmbModels.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbModels.MaxLength = 255
        Me.cmbModels.Name = "cmbModels"
        Me.cmbModels.Size = New System.Drawing.Size(250, 21)
        Me.cmbModels.TabIndex = 7
        '
        'cmbSPrice
        '
        Me.cmbSPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSPrice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSPrice.FormattingEnabled = True
        Me.cmbSPrice.Location = New System.Drawing.Point(128, 143)
        Me.cmbSPrice.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSPrice.MaxLength = 255
        Me.cmbSPrice.Name = "cmbSPrice"
        Me.cmbSPrice.Size = New System.Drawing.Size(189, 21)
        Me.cmbSPrice.TabIndex = 27
        '
        'cmbHeight
        '
        Me.cmbHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHeight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbHeight.FormattingEnabled = True
        Me.cmbHeight.Location = New System.Drawing.Point(128, 71)
        Me.cmbHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbHeight.MaxLength = 255
        Me.cmbHeight.Name = "cmbHeight"
        Me.cmbHeight.Size = New System.Drawing.Size(189, 21)
        Me.cmbHeight.TabIndex = 9
        '
        'cmbColor
        '
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(128, 47)
        Me.cmbColor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbColor.MaxLength = 255
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(189, 21)
        Me.cmbColor.TabIndex = 5
        '
        'cmbPattern
        '
        Me.cmbPattern.DropDownHeight = 170
        Me.cmbPattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPattern.FormattingEnabled = True
        Me.cmbPattern.IntegralHeight = False
        Me.cmbPattern.Location = New System.Drawing.Point(128, 23)
        Me.cmbPattern.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbPattern.MaxLength = 255
        Me.cmbPattern.Name = "cmbPattern"
        Me.cmbPattern.Size = New System.Drawing.Size(189, 21)
        Me.cmbPattern.TabIndex = 1
        '
        'cmbSeries
        '
        Me.cmbSeries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeries.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSeries.FormattingEnabled = True
        Me.cmbSeries.Location = New System.Drawing.Point(461, 23)
        Me.cmbSeries.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeries.MaxLength = 255
        Me.cmbSeries.Name = "cmbSeries"
        Me.cmbSeries.Size = New System.Drawing.Size(250, 21)
        Me.cmbSeries.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblName.Location = New System.Drawing.Point(5, 45)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(97, 13)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Наименование:"
        '
        'lblPrice
        '
        Me.lblPrice.AutoSize = True
        Me.lblPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblPrice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblPrice.Location = New System.Drawing.Point(5, 69)
        Me.lblPrice.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(57, 13)
        Me.lblPrice.TabIndex = 8
        Me.lblPrice.Text = "Цена, €:"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName.Location = New System.Drawing.Point(104, 41)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(237, 21)
        Me.txtName.TabIndex = 5
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.BackColor = System.Drawing.Color.Transparent
        Me.lblGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblGroup.Location = New System.Drawing.Point(357, 21)
        Me.lblGroup.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(112, 13)
        Me.lblGroup.TabIndex = 2
        Me.lblGroup.Text = "Товарная группа:"
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.BackColor = System.Drawing.Color.Transparent
        Me.lblDiscount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDiscount.Location = New System.Drawing.Point(357, 45)
        Me.lblDiscount.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(99, 13)
        Me.lblDiscount.TabIndex = 6
        Me.lblDiscount.Text = "Группа скидки:"
        '
        'lblWeight
        '
        Me.lblWeight.AutoSize = True
        Me.lblWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblWeight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblWeight.Location = New System.Drawing.Point(357, 69)
        Me.lblWeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(53, 13)
        Me.lblWeight.TabIndex = 12
        Me.lblWeight.Text = "Вес, кг:"
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(104, 65)
        Me.txtPrice.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(84, 21)
        Me.txtPrice.TabIndex = 9
        '
        'txtWeight
        '
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtWeight.Location = New System.Drawing.Point(475, 65)
        Me.txtWeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWeight.MaxLength = 10
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(84, 21)
        Me.txtWeight.TabIndex = 13
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCode.Location = New System.Drawing.Point(6, 21)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(35, 13)
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Код:"
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtCode.Location = New System.Drawing.Point(104, 17)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCode.MaxLength = 255
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(237, 21)
        Me.txtCode.TabIndex = 1
        '
        'cmbDiscount
        '
        Me.cmbDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDiscount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbDiscount.FormattingEnabled = True
        Me.cmbDiscount.Location = New System.Drawing.Point(475, 41)
        Me.cmbDiscount.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDiscount.MaxLength = 255
        Me.cmbDiscount.Name = "cmbDiscount"
        Me.cmbDiscount.Size = New System.Drawing.Size(237, 21)
        Me.cmbDiscount.TabIndex = 7
        '
        'cmbGroup
        '
        Me.cmbGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(475, 17)
        Me.cmbGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGroup.MaxLength = 255
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(237, 21)
        Me.cmbGroup.TabIndex = 3
        '
        'cmdRound10
        '
        Me.cmdRound10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRound10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdRound10.Location = New System.Drawing.Point(192, 66)
        Me.cmdRound10.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRound10.Name = "cmdRound10"
        Me.cmdRound10.Size = New System.Drawing.Size(149, 20)
        Me.cmdRound10.TabIndex = 11
        Me.cmdRound10.Text = "5.99 -> 6.00"
        Me.cmdRound10.UseVisualStyleBackColor = True
        '
        'cmdSaveToLotus
        '
        Me.cmdSaveToLotus.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdSaveToLotus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveToLotus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdSaveToLotus.Location = New System.Drawing.Point(219, 96)
        Me.cmdSaveToLotus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSaveToLotus.Name = "cmdSaveToLotus"
        Me.cmdSaveToLotus.Size = New System.Drawing.Size(267, 23)
        Me.cmdSaveToLotus.TabIndex = 14
        Me.cmdSaveToLotus.Text = "Сохранить карточку в Lotus"
        Me.cmdSaveToLotus.UseVisualStyleBackColor = False
        '
        'dgrSearch
        '
        Me.dgrSearch.AllowUserToAddRows = False
        Me.dgrSearch.AllowUserToDeleteRows = False
        Me.dgrSearch.AllowUserToOrderColumns = True
        Me.dgrSearch.AllowUserToResizeRows = False
        Me.dgrSearch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgrSearch.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgrSearch.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgrSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgrSearch.GridColor = System.Drawing.SystemColors.ScrollBar
        Me.dgrSearch.Location = New System.Drawing.Point(22, 297)
        Me.dgrSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.dgrSearch.MultiSelect = False
        Me.dgrSearch.Name = "dgrSearch"
        Me.dgrSearch.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrSearch.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgrSearch.RowHeadersVisible = False
        Me.dgrSearch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgrSearch.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgrSearch.RowTemplate.Height = 24
        Me.dgrSearch.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgrSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgrSearch.Size = New System.Drawing.Size(719, 153)
        Me.dgrSearch.TabIndex = 2
        '
        'mnuStrip
        '
        Me.mnuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.mnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExport})
        Me.mnuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.mnuStrip.Location = New System.Drawing.Point(0, 0)
        Me.mnuStrip.Name = "mnuStrip"
        Me.mnuStrip.Size = New System.Drawing.Size(752, 23)
        Me.mnuStrip.TabIndex = 0
        Me.mnuStrip.Visible = False
        '
        'mnuExport
        '
        Me.mnuExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportSaveAs})
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(107, 19)
        Me.mnuExport.Text = "&Экспорт данных"
        '
        'mnuExportSaveAs
        '
        Me.mnuExportSaveAs.Name = "mnuExportSaveAs"
        Me.mnuExportSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuExportSaveAs.Size = New System.Drawing.Size(224, 22)
        Me.mnuExportSaveAs.Text = "Выгрузить данные..."
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdFind.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdFind.Location = New System.Drawing.Point(670, 50)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(63, 23)
        Me.cmdFind.TabIndex = 2
        Me.cmdFind.Text = "Найти"
        Me.cmdFind.UseVisualStyleBackColor = False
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
        Me.pbxTABClima.TabIndex = 63
        Me.pbxTABClima.TabStop = False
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
        Me.pbxTABUnit.TabIndex = 64
        Me.pbxTABUnit.TabStop = False
        '
        'pbxTABDB
        '
        Me.pbxTABDB.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABDB.BackgroundImage = My.Resources.Resources.TAB_DB___02
        Me.pbxTABDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABDB.InitialImage = Nothing
        Me.pbxTABDB.Location = New System.Drawing.Point(450, 0)
        Me.pbxTABDB.Name = "pbxTABDB"
        Me.pbxTABDB.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABDB.TabIndex = 65
        Me.pbxTABDB.TabStop = False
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
        Me.pbxTABParts.TabIndex = 62
        Me.pbxTABParts.TabStop = False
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
        Me.pbxTABTop.TabIndex = 59
        Me.pbxTABTop.TabStop = False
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
        Me.pbxTABDesign.TabIndex = 60
        Me.pbxTABDesign.TabStop = False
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
        Me.pbxTABLow.TabIndex = 61
        Me.pbxTABLow.TabStop = False
        '
        'gbxLotus
        '
        Me.gbxLotus.BackColor = System.Drawing.Color.Transparent
        Me.gbxLotus.Controls.Add(Me.cbxWarning)
        Me.gbxLotus.Controls.Add(Me.lblGroup)
        Me.gbxLotus.Controls.Add(Me.lblDiscount)
        Me.gbxLotus.Controls.Add(Me.txtName)
        Me.gbxLotus.Controls.Add(Me.lblWeight)
        Me.gbxLotus.Controls.Add(Me.lblPrice)
        Me.gbxLotus.Controls.Add(Me.txtPrice)
        Me.gbxLotus.Controls.Add(Me.lblName)
        Me.gbxLotus.Controls.Add(Me.txtWeight)
        Me.gbxLotus.Controls.Add(Me.cmdSaveToLotus)
        Me.gbxLotus.Controls.Add(Me.lblCode)
        Me.gbxLotus.Controls.Add(Me.cmdRound10)
        Me.gbxLotus.Controls.Add(Me.txtCode)
        Me.gbxLotus.Controls.Add(Me.cmbDiscount)
        Me.gbxLotus.Controls.Add(Me.cmbGroup)
        Me.gbxLotus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxLotus.Location = New System.Drawing.Point(22, 455)
        Me.gbxLotus.Name = "gbxLotus"
        Me.gbxLotus.Size = New System.Drawing.Size(719, 124)
        Me.gbxLotus.TabIndex = 66
        Me.gbxLotus.TabStop = False
        Me.gbxLotus.Text = "Создание карточек в Lotus"
        '
        'cbxWarning
        '
        Me.cbxWarning.AutoSize = True
        Me.cbxWarning.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxWarning.Location = New System.Drawing.Point(586, 67)
        Me.cbxWarning.Name = "cbxWarning"
        Me.cbxWarning.Size = New System.Drawing.Size(126, 17)
        Me.cbxWarning.TabIndex = 15
        Me.cbxWarning.Text = "Предупреждение"
        Me.cbxWarning.UseVisualStyleBackColor = True
        '
        'frmSearch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.Design_2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(752, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxLotus)
        Me.Controls.Add(Me.pbxTABClima)
        Me.Controls.Add(Me.pbxTABUnit)
        Me.Controls.Add(Me.pbxTABDB)
        Me.Controls.Add(Me.pbxTABParts)
        Me.Controls.Add(Me.pbxTABTop)
        Me.Controls.Add(Me.pbxTABDesign)
        Me.Controls.Add(Me.pbxTABLow)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.gbxParamSearch)
        Me.Controls.Add(Me.dgrSearch)
        Me.Controls.Add(Me.mnuStrip)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.mnuStrip
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DB"
        Me.gbxParamSearch.ResumeLayout(False)
        Me.gbxParamSearch.PerformLayout()
        CType(Me.dgrSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuStrip.ResumeLayout(False)
        Me.mnuStrip.PerformLayout()
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxLotus.ResumeLayout(False)
        Me.gbxLotus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents cmbDiscount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmdRound10 As System.Windows.Forms.Button
    Friend WithEvents cmdSaveToLotus As System.Windows.Forms.Button
    Friend WithEvents dgrSearch As System.Windows.Forms.DataGridView
    Friend WithEvents gbxParamSearch As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDelta As System.Windows.Forms.Button
    Friend WithEvents txtPowerTo As System.Windows.Forms.TextBox
    Friend WithEvents txtPowerFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents lblModels As System.Windows.Forms.Label
    Friend WithEvents lblDelta As System.Windows.Forms.Label
    Friend WithEvents lblPowerTo As System.Windows.Forms.Label
    Friend WithEvents lblTypeTo As System.Windows.Forms.Label
    Friend WithEvents lblLengthTo As System.Windows.Forms.Label
    Friend WithEvents lblHeightTo As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblSeries As System.Windows.Forms.Label
    Friend WithEvents cmbPower As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLength As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModels As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHeight As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSeries As System.Windows.Forms.ComboBox
    Friend WithEvents cmdParamSearch As System.Windows.Forms.Button
    Friend WithEvents pgbSearch As System.Windows.Forms.ProgressBar
    Friend WithEvents mnuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPattern As System.Windows.Forms.Label
    Friend WithEvents cmbPattern As System.Windows.Forms.ComboBox
    Friend WithEvents lblSPrice As System.Windows.Forms.Label
    Friend WithEvents cmbSPrice As System.Windows.Forms.ComboBox
    Friend WithEvents txtSPriceTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSPriceFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblSPriceTo As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents cmbColor As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents pbxTABClima As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABUnit As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABDB As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABParts As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABTop As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABDesign As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABLow As System.Windows.Forms.PictureBox
    Friend WithEvents gbxLotus As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeightTo As System.Windows.Forms.TextBox
    Friend WithEvents txtHeightFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtLengthTo As System.Windows.Forms.TextBox
    Friend WithEvents txtLengthFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtTypeTo As System.Windows.Forms.TextBox
    Friend WithEvents txtTypeFrom As System.Windows.Forms.TextBox
    Friend WithEvents cbxWarning As System.Windows.Forms.CheckBox
End Class
