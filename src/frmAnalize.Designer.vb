<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalize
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeReject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeRemoveTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeRemoveTrueAndPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeFillFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalizeUpdateInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxSearch = New System.Windows.Forms.GroupBox()
        Me.cmbSearchMethod = New System.Windows.Forms.ComboBox()
        Me.lblSearchMethod = New System.Windows.Forms.Label()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.gbxFields = New System.Windows.Forms.GroupBox()
        Me.cbxWarning = New System.Windows.Forms.CheckBox()
        Me.txtModified = New System.Windows.Forms.TextBox()
        Me.txtCountInBox = New System.Windows.Forms.TextBox()
        Me.txtMesure = New System.Windows.Forms.TextBox()
        Me.lblCountInBox = New System.Windows.Forms.Label()
        Me.lblMesure = New System.Windows.Forms.Label()
        Me.txtManCode = New System.Windows.Forms.TextBox()
        Me.lblManCode = New System.Windows.Forms.Label()
        Me.txtOldCode = New System.Windows.Forms.TextBox()
        Me.lblOldCode = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtSupplier = New System.Windows.Forms.TextBox()
        Me.lblModified = New System.Windows.Forms.Label()
        Me.lblSupplier = New System.Windows.Forms.Label()
        Me.txtProducer = New System.Windows.Forms.TextBox()
        Me.lblProducer = New System.Windows.Forms.Label()
        Me.txtAnalize = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.txtGroup = New System.Windows.Forms.TextBox()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pgbTime = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbMain = New System.Windows.Forms.StatusStrip()
        Me.dgrLotus = New System.Windows.Forms.DataGridView()
        Me.mnuExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain.SuspendLayout()
        Me.gbxSearch.SuspendLayout()
        Me.gbxFields.SuspendLayout()
        Me.stbMain.SuspendLayout()
        CType(Me.dgrLotus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.BackColor = System.Drawing.SystemColors.Control
        Me.mnuMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuAnalize, Me.mnuExport})
        Me.mnuMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.mnuMain.Size = New System.Drawing.Size(745, 23)
        Me.mnuMain.TabIndex = 39
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(123, 19)
        Me.mnuFile.Text = "&Активная карточка"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileSave.Text = "&Сохранить"
        '
        'mnuAnalize
        '
        Me.mnuAnalize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnalizeReject, Me.mnuAnalizeRemoveTrue, Me.mnuAnalizeRemoveTrueAndPrice, Me.mnuAnalizeFillFields, Me.mnuAnalizeUpdateInfo})
        Me.mnuAnalize.Name = "mnuAnalize"
        Me.mnuAnalize.Size = New System.Drawing.Size(102, 19)
        Me.mnuAnalize.Text = "Анали&з данных"
        '
        'mnuAnalizeReject
        '
        Me.mnuAnalizeReject.Name = "mnuAnalizeReject"
        Me.mnuAnalizeReject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuAnalizeReject.Size = New System.Drawing.Size(323, 22)
        Me.mnuAnalizeReject.Text = "Показать исходные позиции"
        '
        'mnuAnalizeRemoveTrue
        '
        Me.mnuAnalizeRemoveTrue.Name = "mnuAnalizeRemoveTrue"
        Me.mnuAnalizeRemoveTrue.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuAnalizeRemoveTrue.Size = New System.Drawing.Size(323, 22)
        Me.mnuAnalizeRemoveTrue.Text = "Показать неправильные коды и цены"
        '
        'mnuAnalizeRemoveTrueAndPrice
        '
        Me.mnuAnalizeRemoveTrueAndPrice.Name = "mnuAnalizeRemoveTrueAndPrice"
        Me.mnuAnalizeRemoveTrueAndPrice.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuAnalizeRemoveTrueAndPrice.Size = New System.Drawing.Size(323, 22)
        Me.mnuAnalizeRemoveTrueAndPrice.Text = "Показать неправильные коды"
        '
        'mnuAnalizeFillFields
        '
        Me.mnuAnalizeFillFields.Name = "mnuAnalizeFillFields"
        Me.mnuAnalizeFillFields.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuAnalizeFillFields.Size = New System.Drawing.Size(323, 22)
        Me.mnuAnalizeFillFields.Text = "Подставить данные в поля"
        '
        'mnuAnalizeUpdateInfo
        '
        Me.mnuAnalizeUpdateInfo.Name = "mnuAnalizeUpdateInfo"
        Me.mnuAnalizeUpdateInfo.Size = New System.Drawing.Size(323, 22)
        Me.mnuAnalizeUpdateInfo.Text = "Обновить данные с правильными кодами"
        '
        'mnuExport
        '
        Me.mnuExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportTo, Me.mnuExportExcel})
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(107, 19)
        Me.mnuExport.Text = "Экспорт данных"
        '
        'mnuExportTo
        '
        Me.mnuExportTo.Name = "mnuExportTo"
        Me.mnuExportTo.Size = New System.Drawing.Size(268, 22)
        Me.mnuExportTo.Text = "Выгрузить данные (XML/Unicode)..."
        '
        'gbxSearch
        '
        Me.gbxSearch.Controls.Add(Me.cmbSearchMethod)
        Me.gbxSearch.Controls.Add(Me.lblSearchMethod)
        Me.gbxSearch.Controls.Add(Me.cmdFind)
        Me.gbxSearch.Controls.Add(Me.lblSearch)
        Me.gbxSearch.Controls.Add(Me.txtSearch)
        Me.gbxSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxSearch.Location = New System.Drawing.Point(0, 23)
        Me.gbxSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.gbxSearch.Name = "gbxSearch"
        Me.gbxSearch.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxSearch.Size = New System.Drawing.Size(745, 50)
        Me.gbxSearch.TabIndex = 40
        Me.gbxSearch.TabStop = False
        '
        'cmbSearchMethod
        '
        Me.cmbSearchMethod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearchMethod.CausesValidation = False
        Me.cmbSearchMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSearchMethod.Location = New System.Drawing.Point(483, 25)
        Me.cmbSearchMethod.Margin = New System.Windows.Forms.Padding(1)
        Me.cmbSearchMethod.MaxDropDownItems = 10
        Me.cmbSearchMethod.Name = "cmbSearchMethod"
        Me.cmbSearchMethod.Size = New System.Drawing.Size(198, 21)
        Me.cmbSearchMethod.TabIndex = 5
        '
        'lblSearchMethod
        '
        Me.lblSearchMethod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchMethod.AutoSize = True
        Me.lblSearchMethod.Location = New System.Drawing.Point(482, 9)
        Me.lblSearchMethod.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSearchMethod.Name = "lblSearchMethod"
        Me.lblSearchMethod.Size = New System.Drawing.Size(97, 13)
        Me.lblSearchMethod.TabIndex = 4
        Me.lblSearchMethod.Text = "Критерий поиска:"
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdFind.Location = New System.Drawing.Point(684, 23)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(55, 22)
        Me.cmdFind.TabIndex = 2
        Me.cmdFind.Text = "Найти"
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(9, 9)
        Me.lblSearch.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(266, 13)
        Me.lblSearch.TabIndex = 0
        Me.lblSearch.Text = "Введите искомый запрос (не менее 3-х символов):"
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(9, 25)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSearch.MaxLength = 255
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(469, 20)
        Me.txtSearch.TabIndex = 1
        '
        'gbxFields
        '
        Me.gbxFields.Controls.Add(Me.cbxWarning)
        Me.gbxFields.Controls.Add(Me.txtModified)
        Me.gbxFields.Controls.Add(Me.txtCountInBox)
        Me.gbxFields.Controls.Add(Me.txtMesure)
        Me.gbxFields.Controls.Add(Me.lblCountInBox)
        Me.gbxFields.Controls.Add(Me.lblMesure)
        Me.gbxFields.Controls.Add(Me.txtManCode)
        Me.gbxFields.Controls.Add(Me.lblManCode)
        Me.gbxFields.Controls.Add(Me.txtOldCode)
        Me.gbxFields.Controls.Add(Me.lblOldCode)
        Me.gbxFields.Controls.Add(Me.txtComment)
        Me.gbxFields.Controls.Add(Me.lblComment)
        Me.gbxFields.Controls.Add(Me.txtSupplier)
        Me.gbxFields.Controls.Add(Me.lblModified)
        Me.gbxFields.Controls.Add(Me.lblSupplier)
        Me.gbxFields.Controls.Add(Me.txtProducer)
        Me.gbxFields.Controls.Add(Me.lblProducer)
        Me.gbxFields.Controls.Add(Me.txtAnalize)
        Me.gbxFields.Controls.Add(Me.txtCode)
        Me.gbxFields.Controls.Add(Me.lblCode)
        Me.gbxFields.Controls.Add(Me.txtWeight)
        Me.gbxFields.Controls.Add(Me.txtPrice)
        Me.gbxFields.Controls.Add(Me.lblWeight)
        Me.gbxFields.Controls.Add(Me.txtDiscount)
        Me.gbxFields.Controls.Add(Me.txtGroup)
        Me.gbxFields.Controls.Add(Me.lblDiscount)
        Me.gbxFields.Controls.Add(Me.lblGroup)
        Me.gbxFields.Controls.Add(Me.txtName)
        Me.gbxFields.Controls.Add(Me.lblPrice)
        Me.gbxFields.Controls.Add(Me.lblName)
        Me.gbxFields.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbxFields.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxFields.Location = New System.Drawing.Point(0, 272)
        Me.gbxFields.Margin = New System.Windows.Forms.Padding(2)
        Me.gbxFields.Name = "gbxFields"
        Me.gbxFields.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxFields.Size = New System.Drawing.Size(745, 310)
        Me.gbxFields.TabIndex = 43
        Me.gbxFields.TabStop = False
        '
        'cbxWarning
        '
        Me.cbxWarning.AutoSize = True
        Me.cbxWarning.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxWarning.Location = New System.Drawing.Point(252, 213)
        Me.cbxWarning.Name = "cbxWarning"
        Me.cbxWarning.Size = New System.Drawing.Size(110, 17)
        Me.cbxWarning.TabIndex = 37
        Me.cbxWarning.Text = "Предупреждение"
        Me.cbxWarning.UseVisualStyleBackColor = True
        '
        'txtModified
        '
        Me.txtModified.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtModified.BackColor = System.Drawing.SystemColors.Window
        Me.txtModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModified.Location = New System.Drawing.Point(380, 213)
        Me.txtModified.Margin = New System.Windows.Forms.Padding(2)
        Me.txtModified.Name = "txtModified"
        Me.txtModified.ReadOnly = True
        Me.txtModified.Size = New System.Drawing.Size(300, 20)
        Me.txtModified.TabIndex = 36
        '
        'txtCountInBox
        '
        Me.txtCountInBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtCountInBox.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountInBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountInBox.Location = New System.Drawing.Point(140, 213)
        Me.txtCountInBox.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCountInBox.Name = "txtCountInBox"
        Me.txtCountInBox.Size = New System.Drawing.Size(82, 20)
        Me.txtCountInBox.TabIndex = 7
        '
        'txtMesure
        '
        Me.txtMesure.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtMesure.BackColor = System.Drawing.SystemColors.Window
        Me.txtMesure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMesure.Location = New System.Drawing.Point(62, 213)
        Me.txtMesure.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMesure.Name = "txtMesure"
        Me.txtMesure.Size = New System.Drawing.Size(48, 20)
        Me.txtMesure.TabIndex = 6
        '
        'lblCountInBox
        '
        Me.lblCountInBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblCountInBox.AutoSize = True
        Me.lblCountInBox.Location = New System.Drawing.Point(140, 197)
        Me.lblCountInBox.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCountInBox.Name = "lblCountInBox"
        Me.lblCountInBox.Size = New System.Drawing.Size(89, 13)
        Me.lblCountInBox.TabIndex = 35
        Me.lblCountInBox.Text = "Штук в коробке:"
        '
        'lblMesure
        '
        Me.lblMesure.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblMesure.AutoSize = True
        Me.lblMesure.Location = New System.Drawing.Point(62, 197)
        Me.lblMesure.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMesure.Name = "lblMesure"
        Me.lblMesure.Size = New System.Drawing.Size(25, 13)
        Me.lblMesure.TabIndex = 34
        Me.lblMesure.Text = "ЕИ:"
        '
        'txtManCode
        '
        Me.txtManCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtManCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtManCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManCode.Location = New System.Drawing.Point(62, 64)
        Me.txtManCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtManCode.MaxLength = 255
        Me.txtManCode.Name = "txtManCode"
        Me.txtManCode.Size = New System.Drawing.Size(300, 20)
        Me.txtManCode.TabIndex = 1
        '
        'lblManCode
        '
        Me.lblManCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblManCode.AutoSize = True
        Me.lblManCode.Location = New System.Drawing.Point(62, 48)
        Me.lblManCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblManCode.Name = "lblManCode"
        Me.lblManCode.Size = New System.Drawing.Size(109, 13)
        Me.lblManCode.TabIndex = 32
        Me.lblManCode.Text = "Код производителя:"
        '
        'txtOldCode
        '
        Me.txtOldCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtOldCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtOldCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOldCode.Location = New System.Drawing.Point(62, 102)
        Me.txtOldCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOldCode.MaxLength = 255
        Me.txtOldCode.Name = "txtOldCode"
        Me.txtOldCode.Size = New System.Drawing.Size(300, 20)
        Me.txtOldCode.TabIndex = 2
        '
        'lblOldCode
        '
        Me.lblOldCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblOldCode.AutoSize = True
        Me.lblOldCode.Location = New System.Drawing.Point(62, 85)
        Me.lblOldCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOldCode.Name = "lblOldCode"
        Me.lblOldCode.Size = New System.Drawing.Size(69, 13)
        Me.lblOldCode.TabIndex = 32
        Me.lblOldCode.Text = "Старый код:"
        '
        'txtComment
        '
        Me.txtComment.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Location = New System.Drawing.Point(62, 176)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(2)
        Me.txtComment.MaxLength = 255
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ReadOnly = True
        Me.txtComment.Size = New System.Drawing.Size(300, 20)
        Me.txtComment.TabIndex = 5
        '
        'lblComment
        '
        Me.lblComment.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(62, 160)
        Me.lblComment.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(73, 13)
        Me.lblComment.TabIndex = 30
        Me.lblComment.Text = "Примечание:"
        '
        'txtSupplier
        '
        Me.txtSupplier.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupplier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSupplier.Location = New System.Drawing.Point(380, 176)
        Me.txtSupplier.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSupplier.MaxLength = 255
        Me.txtSupplier.Name = "txtSupplier"
        Me.txtSupplier.Size = New System.Drawing.Size(300, 20)
        Me.txtSupplier.TabIndex = 12
        '
        'lblModified
        '
        Me.lblModified.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblModified.AutoSize = True
        Me.lblModified.Location = New System.Drawing.Point(380, 197)
        Me.lblModified.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblModified.Name = "lblModified"
        Me.lblModified.Size = New System.Drawing.Size(44, 13)
        Me.lblModified.TabIndex = 30
        Me.lblModified.Text = "Штамп:"
        '
        'lblSupplier
        '
        Me.lblSupplier.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSupplier.AutoSize = True
        Me.lblSupplier.Location = New System.Drawing.Point(380, 159)
        Me.lblSupplier.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSupplier.Name = "lblSupplier"
        Me.lblSupplier.Size = New System.Drawing.Size(68, 13)
        Me.lblSupplier.TabIndex = 30
        Me.lblSupplier.Text = "Поставщик:"
        '
        'txtProducer
        '
        Me.txtProducer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtProducer.BackColor = System.Drawing.SystemColors.Window
        Me.txtProducer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProducer.Location = New System.Drawing.Point(380, 139)
        Me.txtProducer.Margin = New System.Windows.Forms.Padding(2)
        Me.txtProducer.MaxLength = 255
        Me.txtProducer.Name = "txtProducer"
        Me.txtProducer.Size = New System.Drawing.Size(300, 20)
        Me.txtProducer.TabIndex = 11
        '
        'lblProducer
        '
        Me.lblProducer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblProducer.AutoSize = True
        Me.lblProducer.Location = New System.Drawing.Point(380, 122)
        Me.lblProducer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProducer.Name = "lblProducer"
        Me.lblProducer.Size = New System.Drawing.Size(89, 13)
        Me.lblProducer.TabIndex = 28
        Me.lblProducer.Text = "Производитель:"
        '
        'txtAnalize
        '
        Me.txtAnalize.BackColor = System.Drawing.SystemColors.Window
        Me.txtAnalize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnalize.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtAnalize.Location = New System.Drawing.Point(2, 239)
        Me.txtAnalize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAnalize.MaxLength = 30000
        Me.txtAnalize.Multiline = True
        Me.txtAnalize.Name = "txtAnalize"
        Me.txtAnalize.ReadOnly = True
        Me.txtAnalize.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnalize.Size = New System.Drawing.Size(741, 69)
        Me.txtAnalize.TabIndex = 0
        '
        'txtCode
        '
        Me.txtCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Location = New System.Drawing.Point(62, 27)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCode.MaxLength = 255
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(300, 20)
        Me.txtCode.TabIndex = 0
        '
        'lblCode
        '
        Me.lblCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblCode.AutoSize = True
        Me.lblCode.Location = New System.Drawing.Point(62, 11)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(29, 13)
        Me.lblCode.TabIndex = 20
        Me.lblCode.Text = "Код:"
        '
        'txtWeight
        '
        Me.txtWeight.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeight.Location = New System.Drawing.Point(219, 138)
        Me.txtWeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(143, 20)
        Me.txtWeight.TabIndex = 4
        '
        'txtPrice
        '
        Me.txtPrice.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrice.Location = New System.Drawing.Point(62, 139)
        Me.txtPrice.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(143, 20)
        Me.txtPrice.TabIndex = 3
        '
        'lblWeight
        '
        Me.lblWeight.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblWeight.AutoSize = True
        Me.lblWeight.Location = New System.Drawing.Point(220, 123)
        Me.lblWeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(46, 13)
        Me.lblWeight.TabIndex = 19
        Me.lblWeight.Text = "Вес, кг:"
        '
        'txtDiscount
        '
        Me.txtDiscount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDiscount.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscount.Location = New System.Drawing.Point(380, 102)
        Me.txtDiscount.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDiscount.MaxLength = 255
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(300, 20)
        Me.txtDiscount.TabIndex = 10
        '
        'txtGroup
        '
        Me.txtGroup.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtGroup.BackColor = System.Drawing.SystemColors.Window
        Me.txtGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroup.Location = New System.Drawing.Point(380, 64)
        Me.txtGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.txtGroup.MaxLength = 255
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.Size = New System.Drawing.Size(300, 20)
        Me.txtGroup.TabIndex = 9
        '
        'lblDiscount
        '
        Me.lblDiscount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.Location = New System.Drawing.Point(380, 84)
        Me.lblDiscount.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(84, 13)
        Me.lblDiscount.TabIndex = 16
        Me.lblDiscount.Text = "Группа скидки:"
        '
        'lblGroup
        '
        Me.lblGroup.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(380, 47)
        Me.lblGroup.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(96, 13)
        Me.lblGroup.TabIndex = 15
        Me.lblGroup.Text = "Товарная группа:"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(380, 27)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 20)
        Me.txtName.TabIndex = 8
        '
        'lblPrice
        '
        Me.lblPrice.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPrice.AutoSize = True
        Me.lblPrice.Location = New System.Drawing.Point(62, 123)
        Me.lblPrice.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(48, 13)
        Me.lblPrice.TabIndex = 18
        Me.lblPrice.Text = "Цена, €:"
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(380, 11)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(86, 13)
        Me.lblName.TabIndex = 17
        Me.lblName.Text = "Наименование:"
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 17)
        Me.lblStatus.Text = "Ready"
        '
        'pgbTime
        '
        Me.pgbTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.pgbTime.Name = "pgbTime"
        Me.pgbTime.Size = New System.Drawing.Size(150, 16)
        Me.pgbTime.Visible = False
        '
        'stbMain
        '
        Me.stbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.pgbTime})
        Me.stbMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.stbMain.Location = New System.Drawing.Point(0, 582)
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.stbMain.Size = New System.Drawing.Size(745, 22)
        Me.stbMain.TabIndex = 3
        '
        'dgrLotus
        '
        Me.dgrLotus.AllowUserToAddRows = False
        Me.dgrLotus.AllowUserToDeleteRows = False
        Me.dgrLotus.AllowUserToOrderColumns = True
        Me.dgrLotus.AllowUserToResizeRows = False
        Me.dgrLotus.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgrLotus.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgrLotus.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrLotus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrLotus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrLotus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgrLotus.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgrLotus.GridColor = System.Drawing.SystemColors.ScrollBar
        Me.dgrLotus.Location = New System.Drawing.Point(0, 73)
        Me.dgrLotus.Margin = New System.Windows.Forms.Padding(2)
        Me.dgrLotus.MultiSelect = False
        Me.dgrLotus.Name = "dgrLotus"
        Me.dgrLotus.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgrLotus.RowHeadersVisible = False
        Me.dgrLotus.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgrLotus.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgrLotus.RowTemplate.Height = 24
        Me.dgrLotus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgrLotus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgrLotus.Size = New System.Drawing.Size(745, 199)
        Me.dgrLotus.TabIndex = 44
        '
        'mnuExportExcel
        '
        Me.mnuExportExcel.Name = "mnuExportExcel"
        Me.mnuExportExcel.Size = New System.Drawing.Size(268, 22)
        Me.mnuExportExcel.Text = "Выгрузить данные (Excel)..."
        '
        'frmAnalize
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(745, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgrLotus)
        Me.Controls.Add(Me.gbxFields)
        Me.Controls.Add(Me.gbxSearch)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.stbMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmAnalize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Поиск по базе данных Lotus"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.gbxSearch.ResumeLayout(False)
        Me.gbxSearch.PerformLayout()
        Me.gbxFields.ResumeLayout(False)
        Me.gbxFields.PerformLayout()
        Me.stbMain.ResumeLayout(False)
        Me.stbMain.PerformLayout()
        CType(Me.dgrLotus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents gbxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents gbxFields As System.Windows.Forms.GroupBox
    Friend WithEvents txtModified As System.Windows.Forms.TextBox
    Friend WithEvents txtCountInBox As System.Windows.Forms.TextBox
    Friend WithEvents txtMesure As System.Windows.Forms.TextBox
    Friend WithEvents lblCountInBox As System.Windows.Forms.Label
    Friend WithEvents lblMesure As System.Windows.Forms.Label
    Friend WithEvents txtManCode As System.Windows.Forms.TextBox
    Friend WithEvents lblManCode As System.Windows.Forms.Label
    Friend WithEvents txtOldCode As System.Windows.Forms.TextBox
    Friend WithEvents lblOldCode As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtSupplier As System.Windows.Forms.TextBox
    Friend WithEvents lblModified As System.Windows.Forms.Label
    Friend WithEvents lblSupplier As System.Windows.Forms.Label
    Friend WithEvents txtProducer As System.Windows.Forms.TextBox
    Friend WithEvents lblProducer As System.Windows.Forms.Label
    Friend WithEvents txtAnalize As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pgbTime As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbMain As System.Windows.Forms.StatusStrip
    Friend WithEvents dgrLotus As System.Windows.Forms.DataGridView
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalizeRemoveTrue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalizeFillFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalizeRemoveTrueAndPrice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalizeUpdateInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSearchMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lblSearchMethod As System.Windows.Forms.Label
    Friend WithEvents mnuAnalizeReject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxWarning As System.Windows.Forms.CheckBox
    Friend WithEvents mnuExportExcel As System.Windows.Forms.ToolStripMenuItem
End Class
