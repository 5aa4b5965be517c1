<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUH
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
        Me.pbxTABClima = New System.Windows.Forms.PictureBox
        Me.pbxTABUnit = New System.Windows.Forms.PictureBox
        Me.pbxTABDB = New System.Windows.Forms.PictureBox
        Me.pbxTABParts = New System.Windows.Forms.PictureBox
        Me.pbxTABTop = New System.Windows.Forms.PictureBox
        Me.pbxTABDesign = New System.Windows.Forms.PictureBox
        Me.pbxTABLow = New System.Windows.Forms.PictureBox
        Me.cmbIsol = New System.Windows.Forms.ComboBox
        Me.lblL = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.lblW = New System.Windows.Forms.Label
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.lblH = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.lblTemp = New System.Windows.Forms.Label
        Me.txtTempReq = New System.Windows.Forms.TextBox
        Me.lblTempOut = New System.Windows.Forms.Label
        Me.txtTempEnv = New System.Windows.Forms.TextBox
        Me.lblIsol = New System.Windows.Forms.Label
        Me.cmbRecycle = New System.Windows.Forms.ComboBox
        Me.lblRec = New System.Windows.Forms.Label
        Me.lblTIn = New System.Windows.Forms.Label
        Me.txtTepIn = New System.Windows.Forms.TextBox
        Me.lblTOut = New System.Windows.Forms.Label
        Me.txtTepOut = New System.Windows.Forms.TextBox
        Me.gbxWater = New System.Windows.Forms.GroupBox
        Me.gbxUnit = New System.Windows.Forms.GroupBox
        Me.cmbSpeed = New System.Windows.Forms.ComboBox
        Me.cmbVoltage = New System.Windows.Forms.ComboBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblVoltage = New System.Windows.Forms.Label
        Me.cmdCalc = New System.Windows.Forms.Button
        Me.txtResults = New System.Windows.Forms.TextBox
        Me.lstModels = New System.Windows.Forms.ListBox
        Me.txtParams = New System.Windows.Forms.TextBox
        Me.lblResults = New System.Windows.Forms.Label
        Me.lblModels = New System.Windows.Forms.Label
        Me.lblParams = New System.Windows.Forms.Label
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxWater.SuspendLayout()
        Me.gbxUnit.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxTABClima
        '
        Me.pbxTABClima.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABClima.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_Clima___00
        Me.pbxTABClima.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABClima.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABClima.InitialImage = Nothing
        Me.pbxTABClima.Location = New System.Drawing.Point(634, 0)
        Me.pbxTABClima.Name = "pbxTABClima"
        Me.pbxTABClima.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABClima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABClima.TabIndex = 70
        Me.pbxTABClima.TabStop = False
        '
        'pbxTABUnit
        '
        Me.pbxTABUnit.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABUnit.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_Unit___02
        Me.pbxTABUnit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABUnit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABUnit.InitialImage = Nothing
        Me.pbxTABUnit.Location = New System.Drawing.Point(542, 0)
        Me.pbxTABUnit.Name = "pbxTABUnit"
        Me.pbxTABUnit.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABUnit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABUnit.TabIndex = 71
        Me.pbxTABUnit.TabStop = False
        '
        'pbxTABDB
        '
        Me.pbxTABDB.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABDB.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_DB___00
        Me.pbxTABDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABDB.InitialImage = Nothing
        Me.pbxTABDB.Location = New System.Drawing.Point(450, 0)
        Me.pbxTABDB.Name = "pbxTABDB"
        Me.pbxTABDB.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABDB.TabIndex = 72
        Me.pbxTABDB.TabStop = False
        '
        'pbxTABParts
        '
        Me.pbxTABParts.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABParts.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_Parts___00
        Me.pbxTABParts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABParts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABParts.InitialImage = Nothing
        Me.pbxTABParts.Location = New System.Drawing.Point(358, 0)
        Me.pbxTABParts.Name = "pbxTABParts"
        Me.pbxTABParts.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABParts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABParts.TabIndex = 69
        Me.pbxTABParts.TabStop = False
        '
        'pbxTABTop
        '
        Me.pbxTABTop.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABTop.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_Top___00
        Me.pbxTABTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABTop.InitialImage = Nothing
        Me.pbxTABTop.Location = New System.Drawing.Point(266, 0)
        Me.pbxTABTop.Name = "pbxTABTop"
        Me.pbxTABTop.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABTop.TabIndex = 66
        Me.pbxTABTop.TabStop = False
        '
        'pbxTABDesign
        '
        Me.pbxTABDesign.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABDesign.BackgroundImage = Global.CalleTix.My.Resources.Resources.TAB_Design___00
        Me.pbxTABDesign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABDesign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABDesign.InitialImage = Nothing
        Me.pbxTABDesign.Location = New System.Drawing.Point(174, 0)
        Me.pbxTABDesign.Name = "pbxTABDesign"
        Me.pbxTABDesign.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABDesign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABDesign.TabIndex = 67
        Me.pbxTABDesign.TabStop = False
        '
        'pbxTABLow
        '
        Me.pbxTABLow.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABLow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTABLow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTABLow.Image = Global.CalleTix.My.Resources.Resources.TAB_Low___00
        Me.pbxTABLow.InitialImage = Nothing
        Me.pbxTABLow.Location = New System.Drawing.Point(82, 0)
        Me.pbxTABLow.Name = "pbxTABLow"
        Me.pbxTABLow.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABLow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABLow.TabIndex = 68
        Me.pbxTABLow.TabStop = False
        '
        'cmbIsol
        '
        Me.cmbIsol.DropDownHeight = 512
        Me.cmbIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIsol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbIsol.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbIsol.FormattingEnabled = True
        Me.cmbIsol.IntegralHeight = False
        Me.cmbIsol.Items.AddRange(New Object() {"Отсутствует (К = 4.5, бетон 12 см)", "Очень слабая (К = 3.5, бетон 25 см)", "Слабая (К = 3.0, керамзитобетон 17 см)", "Легкая (К = 2, кладка в 1 кирпич)", "Средняя (К = 1.5, кладка в 1.5 кирпича)", "Хорошая (К = 1, минвата 5 см)", "Очень хорошая (К = 0.5, пенополиуретан 10 см)"})
        Me.cmbIsol.Location = New System.Drawing.Point(385, 110)
        Me.cmbIsol.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbIsol.Name = "cmbIsol"
        Me.cmbIsol.Size = New System.Drawing.Size(356, 21)
        Me.cmbIsol.TabIndex = 11
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblL.Location = New System.Drawing.Point(72, 52)
        Me.lblL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(133, 13)
        Me.lblL.TabIndex = 0
        Me.lblL.Text = "Длина помещения, м:"
        '
        'txtLength
        '
        Me.txtLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLength.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLength.Location = New System.Drawing.Point(223, 48)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(44, 21)
        Me.txtLength.TabIndex = 1
        Me.txtLength.Text = "15"
        Me.txtLength.WordWrap = False
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.BackColor = System.Drawing.Color.Transparent
        Me.lblW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblW.Location = New System.Drawing.Point(72, 82)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(143, 13)
        Me.lblW.TabIndex = 2
        Me.lblW.Text = "Ширина помещения, м:"
        '
        'txtWidth
        '
        Me.txtWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWidth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtWidth.Location = New System.Drawing.Point(223, 78)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(44, 21)
        Me.txtWidth.TabIndex = 3
        Me.txtWidth.Text = "15"
        Me.txtWidth.WordWrap = False
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblH.Location = New System.Drawing.Point(72, 114)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(139, 13)
        Me.lblH.TabIndex = 4
        Me.lblH.Text = "Высота помещения, м:"
        '
        'txtHeight
        '
        Me.txtHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeight.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(223, 110)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(44, 21)
        Me.txtHeight.TabIndex = 5
        Me.txtHeight.Text = "3"
        Me.txtHeight.WordWrap = False
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.BackColor = System.Drawing.Color.Transparent
        Me.lblTemp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTemp.Location = New System.Drawing.Point(293, 52)
        Me.lblTemp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(314, 13)
        Me.lblTemp.TabIndex = 6
        Me.lblTemp.Text = "Желаемая внутренняя температура помещения, °С:"
        '
        'txtTempReq
        '
        Me.txtTempReq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTempReq.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtTempReq.Location = New System.Drawing.Point(697, 48)
        Me.txtTempReq.Name = "txtTempReq"
        Me.txtTempReq.Size = New System.Drawing.Size(44, 21)
        Me.txtTempReq.TabIndex = 7
        Me.txtTempReq.Text = "15"
        Me.txtTempReq.WordWrap = False
        '
        'lblTempOut
        '
        Me.lblTempOut.AutoSize = True
        Me.lblTempOut.BackColor = System.Drawing.Color.Transparent
        Me.lblTempOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTempOut.Location = New System.Drawing.Point(293, 82)
        Me.lblTempOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTempOut.Name = "lblTempOut"
        Me.lblTempOut.Size = New System.Drawing.Size(351, 13)
        Me.lblTempOut.TabIndex = 8
        Me.lblTempOut.Text = "Расчетная наружняя температура по СНиП 23-01-99*, °С:"
        '
        'txtTempEnv
        '
        Me.txtTempEnv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTempEnv.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtTempEnv.Location = New System.Drawing.Point(697, 78)
        Me.txtTempEnv.Name = "txtTempEnv"
        Me.txtTempEnv.Size = New System.Drawing.Size(44, 21)
        Me.txtTempEnv.TabIndex = 9
        Me.txtTempEnv.Text = "-28"
        Me.txtTempEnv.WordWrap = False
        '
        'lblIsol
        '
        Me.lblIsol.AutoSize = True
        Me.lblIsol.BackColor = System.Drawing.Color.Transparent
        Me.lblIsol.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblIsol.Location = New System.Drawing.Point(293, 114)
        Me.lblIsol.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIsol.Name = "lblIsol"
        Me.lblIsol.Size = New System.Drawing.Size(69, 13)
        Me.lblIsol.TabIndex = 10
        Me.lblIsol.Text = "Изоляция:"
        '
        'cmbRecycle
        '
        Me.cmbRecycle.DropDownHeight = 512
        Me.cmbRecycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecycle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRecycle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbRecycle.FormattingEnabled = True
        Me.cmbRecycle.IntegralHeight = False
        Me.cmbRecycle.Location = New System.Drawing.Point(293, 140)
        Me.cmbRecycle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbRecycle.Name = "cmbRecycle"
        Me.cmbRecycle.Size = New System.Drawing.Size(448, 21)
        Me.cmbRecycle.TabIndex = 13
        '
        'lblRec
        '
        Me.lblRec.AutoSize = True
        Me.lblRec.BackColor = System.Drawing.Color.Transparent
        Me.lblRec.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRec.Location = New System.Drawing.Point(72, 144)
        Me.lblRec.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRec.Name = "lblRec"
        Me.lblRec.Size = New System.Drawing.Size(205, 13)
        Me.lblRec.TabIndex = 12
        Me.lblRec.Text = "Уровень рециркуляции воздуха:"
        '
        'lblTIn
        '
        Me.lblTIn.AutoSize = True
        Me.lblTIn.BackColor = System.Drawing.Color.Transparent
        Me.lblTIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTIn.Location = New System.Drawing.Point(11, 25)
        Me.lblTIn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTIn.Name = "lblTIn"
        Me.lblTIn.Size = New System.Drawing.Size(168, 13)
        Me.lblTIn.TabIndex = 0
        Me.lblTIn.Text = "Температура на входе, °С:"
        '
        'txtTepIn
        '
        Me.txtTepIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTepIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtTepIn.Location = New System.Drawing.Point(193, 21)
        Me.txtTepIn.Name = "txtTepIn"
        Me.txtTepIn.Size = New System.Drawing.Size(44, 21)
        Me.txtTepIn.TabIndex = 1
        Me.txtTepIn.Text = "90"
        Me.txtTepIn.WordWrap = False
        '
        'lblTOut
        '
        Me.lblTOut.AutoSize = True
        Me.lblTOut.BackColor = System.Drawing.Color.Transparent
        Me.lblTOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTOut.Location = New System.Drawing.Point(11, 52)
        Me.lblTOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTOut.Name = "lblTOut"
        Me.lblTOut.Size = New System.Drawing.Size(177, 13)
        Me.lblTOut.TabIndex = 2
        Me.lblTOut.Text = "Температура на выходе, °С:"
        '
        'txtTepOut
        '
        Me.txtTepOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTepOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtTepOut.Location = New System.Drawing.Point(193, 48)
        Me.txtTepOut.Name = "txtTepOut"
        Me.txtTepOut.Size = New System.Drawing.Size(44, 21)
        Me.txtTepOut.TabIndex = 3
        Me.txtTepOut.Text = "70"
        Me.txtTepOut.WordWrap = False
        '
        'gbxWater
        '
        Me.gbxWater.BackColor = System.Drawing.Color.Transparent
        Me.gbxWater.Controls.Add(Me.lblTOut)
        Me.gbxWater.Controls.Add(Me.txtTepOut)
        Me.gbxWater.Controls.Add(Me.lblTIn)
        Me.gbxWater.Controls.Add(Me.txtTepIn)
        Me.gbxWater.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxWater.Location = New System.Drawing.Point(27, 173)
        Me.gbxWater.Name = "gbxWater"
        Me.gbxWater.Size = New System.Drawing.Size(250, 78)
        Me.gbxWater.TabIndex = 14
        Me.gbxWater.TabStop = False
        Me.gbxWater.Text = "Параметры теплоносителя"
        '
        'gbxUnit
        '
        Me.gbxUnit.BackColor = System.Drawing.Color.Transparent
        Me.gbxUnit.Controls.Add(Me.cmbSpeed)
        Me.gbxUnit.Controls.Add(Me.cmbVoltage)
        Me.gbxUnit.Controls.Add(Me.lblSpeed)
        Me.gbxUnit.Controls.Add(Me.lblVoltage)
        Me.gbxUnit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxUnit.Location = New System.Drawing.Point(293, 173)
        Me.gbxUnit.Name = "gbxUnit"
        Me.gbxUnit.Size = New System.Drawing.Size(333, 78)
        Me.gbxUnit.TabIndex = 15
        Me.gbxUnit.TabStop = False
        Me.gbxUnit.Text = "Параметры тепловентилятора"
        '
        'cmbSpeed
        '
        Me.cmbSpeed.DropDownHeight = 512
        Me.cmbSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbSpeed.FormattingEnabled = True
        Me.cmbSpeed.IntegralHeight = False
        Me.cmbSpeed.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbSpeed.Location = New System.Drawing.Point(235, 47)
        Me.cmbSpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSpeed.Name = "cmbSpeed"
        Me.cmbSpeed.Size = New System.Drawing.Size(81, 21)
        Me.cmbSpeed.TabIndex = 3
        '
        'cmbVoltage
        '
        Me.cmbVoltage.DropDownHeight = 512
        Me.cmbVoltage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVoltage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVoltage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbVoltage.FormattingEnabled = True
        Me.cmbVoltage.IntegralHeight = False
        Me.cmbVoltage.Items.AddRange(New Object() {"Любое", "220/230", "400"})
        Me.cmbVoltage.Location = New System.Drawing.Point(235, 17)
        Me.cmbVoltage.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbVoltage.Name = "cmbVoltage"
        Me.cmbVoltage.Size = New System.Drawing.Size(81, 21)
        Me.cmbVoltage.TabIndex = 1
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(11, 52)
        Me.lblSpeed.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(207, 13)
        Me.lblSpeed.TabIndex = 2
        Me.lblSpeed.Text = "Скорость вращения вентилятора:"
        '
        'lblVoltage
        '
        Me.lblVoltage.AutoSize = True
        Me.lblVoltage.BackColor = System.Drawing.Color.Transparent
        Me.lblVoltage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblVoltage.Location = New System.Drawing.Point(11, 25)
        Me.lblVoltage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVoltage.Name = "lblVoltage"
        Me.lblVoltage.Size = New System.Drawing.Size(101, 13)
        Me.lblVoltage.TabIndex = 0
        Me.lblVoltage.Text = "Напряжение, В:"
        '
        'cmdCalc
        '
        Me.cmdCalc.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCalc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCalc.Location = New System.Drawing.Point(634, 182)
        Me.cmdCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(107, 67)
        Me.cmdCalc.TabIndex = 16
        Me.cmdCalc.Text = "РАССЧИТАТЬ"
        Me.cmdCalc.UseVisualStyleBackColor = False
        '
        'txtResults
        '
        Me.txtResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResults.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtResults.Location = New System.Drawing.Point(27, 282)
        Me.txtResults.Multiline = True
        Me.txtResults.Name = "txtResults"
        Me.txtResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResults.Size = New System.Drawing.Size(484, 147)
        Me.txtResults.TabIndex = 18
        '
        'lstModels
        '
        Me.lstModels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstModels.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstModels.FormattingEnabled = True
        Me.lstModels.Location = New System.Drawing.Point(528, 282)
        Me.lstModels.Name = "lstModels"
        Me.lstModels.ScrollAlwaysVisible = True
        Me.lstModels.Size = New System.Drawing.Size(213, 145)
        Me.lstModels.TabIndex = 20
        '
        'txtParams
        '
        Me.txtParams.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtParams.Location = New System.Drawing.Point(27, 452)
        Me.txtParams.Multiline = True
        Me.txtParams.Name = "txtParams"
        Me.txtParams.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtParams.Size = New System.Drawing.Size(714, 128)
        Me.txtParams.TabIndex = 22
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.BackColor = System.Drawing.Color.Transparent
        Me.lblResults.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblResults.Location = New System.Drawing.Point(24, 266)
        Me.lblResults.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(141, 13)
        Me.lblResults.TabIndex = 17
        Me.lblResults.Text = "Расчетные параметры:"
        '
        'lblModels
        '
        Me.lblModels.AutoSize = True
        Me.lblModels.BackColor = System.Drawing.Color.Transparent
        Me.lblModels.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblModels.Location = New System.Drawing.Point(528, 266)
        Me.lblModels.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblModels.Name = "lblModels"
        Me.lblModels.Size = New System.Drawing.Size(135, 13)
        Me.lblModels.TabIndex = 19
        Me.lblModels.Text = "Подходящие модели:"
        '
        'lblParams
        '
        Me.lblParams.AutoSize = True
        Me.lblParams.BackColor = System.Drawing.Color.Transparent
        Me.lblParams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblParams.Location = New System.Drawing.Point(24, 436)
        Me.lblParams.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblParams.Name = "lblParams"
        Me.lblParams.Size = New System.Drawing.Size(183, 13)
        Me.lblParams.TabIndex = 21
        Me.lblParams.Text = "Характеристики прибора(ов):"
        '
        'frmUH
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = Global.CalleTix.My.Resources.Resources.Design_2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(752, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstModels)
        Me.Controls.Add(Me.txtParams)
        Me.Controls.Add(Me.lblParams)
        Me.Controls.Add(Me.lblModels)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.txtResults)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.gbxUnit)
        Me.Controls.Add(Me.gbxWater)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.pbxTABClima)
        Me.Controls.Add(Me.lblH)
        Me.Controls.Add(Me.pbxTABUnit)
        Me.Controls.Add(Me.txtTempEnv)
        Me.Controls.Add(Me.txtTempReq)
        Me.Controls.Add(Me.pbxTABDB)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.pbxTABParts)
        Me.Controls.Add(Me.lblRec)
        Me.Controls.Add(Me.lblIsol)
        Me.Controls.Add(Me.pbxTABTop)
        Me.Controls.Add(Me.lblTempOut)
        Me.Controls.Add(Me.pbxTABDesign)
        Me.Controls.Add(Me.lblW)
        Me.Controls.Add(Me.pbxTABLow)
        Me.Controls.Add(Me.lblTemp)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.cmbRecycle)
        Me.Controls.Add(Me.cmbIsol)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmUH"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Unit Heater"
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxWater.ResumeLayout(False)
        Me.gbxWater.PerformLayout()
        Me.gbxUnit.ResumeLayout(False)
        Me.gbxUnit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbxTABClima As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABUnit As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABDB As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABParts As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABTop As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABDesign As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTABLow As System.Windows.Forms.PictureBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents cmbIsol As System.Windows.Forms.ComboBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents txtTempReq As System.Windows.Forms.TextBox
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents txtTempEnv As System.Windows.Forms.TextBox
    Friend WithEvents lblTempOut As System.Windows.Forms.Label
    Friend WithEvents lblIsol As System.Windows.Forms.Label
    Friend WithEvents cmbRecycle As System.Windows.Forms.ComboBox
    Friend WithEvents lblRec As System.Windows.Forms.Label
    Friend WithEvents lblTIn As System.Windows.Forms.Label
    Friend WithEvents txtTepIn As System.Windows.Forms.TextBox
    Friend WithEvents lblTOut As System.Windows.Forms.Label
    Friend WithEvents txtTepOut As System.Windows.Forms.TextBox
    Friend WithEvents gbxWater As System.Windows.Forms.GroupBox
    Friend WithEvents gbxUnit As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblVoltage As System.Windows.Forms.Label
    Friend WithEvents cmbSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVoltage As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents txtResults As System.Windows.Forms.TextBox
    Friend WithEvents lstModels As System.Windows.Forms.ListBox
    Friend WithEvents txtParams As System.Windows.Forms.TextBox
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents lblModels As System.Windows.Forms.Label
    Friend WithEvents lblParams As System.Windows.Forms.Label
End Class
