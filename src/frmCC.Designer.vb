<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCC))
        Me.pbxTABClima = New System.Windows.Forms.PictureBox()
        Me.pbxTABUnit = New System.Windows.Forms.PictureBox()
        Me.pbxTABDB = New System.Windows.Forms.PictureBox()
        Me.pbxTABParts = New System.Windows.Forms.PictureBox()
        Me.pbxTABTop = New System.Windows.Forms.PictureBox()
        Me.pbxTABDesign = New System.Windows.Forms.PictureBox()
        Me.pbxTABLow = New System.Windows.Forms.PictureBox()
        Me.txtHRoom = New System.Windows.Forms.TextBox()
        Me.lblHIn = New System.Windows.Forms.Label()
        Me.txtHIn = New System.Windows.Forms.TextBox()
        Me.lblHOut = New System.Windows.Forms.Label()
        Me.txtHOut = New System.Windows.Forms.TextBox()
        Me.gbxH = New System.Windows.Forms.GroupBox()
        Me.cbxH = New System.Windows.Forms.CheckBox()
        Me.pbxSun = New System.Windows.Forms.PictureBox()
        Me.lblHPower = New System.Windows.Forms.Label()
        Me.lblHRoom = New System.Windows.Forms.Label()
        Me.txtHPower = New System.Windows.Forms.TextBox()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.lstModels = New System.Windows.Forms.ListBox()
        Me.txtParams = New System.Windows.Forms.TextBox()
        Me.lblModels = New System.Windows.Forms.Label()
        Me.lblParams = New System.Windows.Forms.Label()
        Me.gbxC = New System.Windows.Forms.GroupBox()
        Me.cbxC = New System.Windows.Forms.CheckBox()
        Me.pbxSnow = New System.Windows.Forms.PictureBox()
        Me.lblCPower = New System.Windows.Forms.Label()
        Me.lblCRoom = New System.Windows.Forms.Label()
        Me.lblCOut = New System.Windows.Forms.Label()
        Me.txtCOut = New System.Windows.Forms.TextBox()
        Me.lblCIn = New System.Windows.Forms.Label()
        Me.txtCPower = New System.Windows.Forms.TextBox()
        Me.txtCIn = New System.Windows.Forms.TextBox()
        Me.txtCRoom = New System.Windows.Forms.TextBox()
        Me.gbxNoise = New System.Windows.Forms.GroupBox()
        Me.cbxNoise = New System.Windows.Forms.CheckBox()
        Me.lblNoise = New System.Windows.Forms.Label()
        Me.txtNoise = New System.Windows.Forms.TextBox()
        Me.cmbISpeed = New System.Windows.Forms.ComboBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.gbxSpeed = New System.Windows.Forms.GroupBox()
        Me.cbxSpeed = New System.Windows.Forms.CheckBox()
        CType(Me.pbxTABClima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTABLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxH.SuspendLayout()
        CType(Me.pbxSun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxC.SuspendLayout()
        CType(Me.pbxSnow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxNoise.SuspendLayout()
        Me.gbxSpeed.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxTABClima
        '
        Me.pbxTABClima.BackColor = System.Drawing.Color.Transparent
        Me.pbxTABClima.BackgroundImage = My.Resources.TAB_Clima___02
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
        Me.pbxTABUnit.BackgroundImage = My.Resources.TAB_Unit___00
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
        Me.pbxTABDB.BackgroundImage = My.Resources.TAB_DB___00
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
        Me.pbxTABParts.BackgroundImage = My.Resources.TAB_Parts___00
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
        Me.pbxTABTop.BackgroundImage = My.Resources.TAB_Top___00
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
        Me.pbxTABDesign.BackgroundImage = My.Resources.TAB_Design___00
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
        Me.pbxTABLow.Image = My.Resources.TAB_Low___00
        Me.pbxTABLow.InitialImage = Nothing
        Me.pbxTABLow.Location = New System.Drawing.Point(82, 0)
        Me.pbxTABLow.Name = "pbxTABLow"
        Me.pbxTABLow.Size = New System.Drawing.Size(93, 37)
        Me.pbxTABLow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTABLow.TabIndex = 68
        Me.pbxTABLow.TabStop = False
        '
        'txtHRoom
        '
        Me.txtHRoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHRoom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtHRoom.Location = New System.Drawing.Point(273, 103)
        Me.txtHRoom.MaxLength = 4
        Me.txtHRoom.Name = "txtHRoom"
        Me.txtHRoom.Size = New System.Drawing.Size(44, 21)
        Me.txtHRoom.TabIndex = 6
        Me.txtHRoom.Text = "20"
        Me.txtHRoom.WordWrap = False
        '
        'lblHIn
        '
        Me.lblHIn.AutoSize = True
        Me.lblHIn.BackColor = System.Drawing.Color.Transparent
        Me.lblHIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHIn.Location = New System.Drawing.Point(86, 51)
        Me.lblHIn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHIn.Name = "lblHIn"
        Me.lblHIn.Size = New System.Drawing.Size(168, 13)
        Me.lblHIn.TabIndex = 1
        Me.lblHIn.Text = "Температура на входе, °С:"
        '
        'txtHIn
        '
        Me.txtHIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtHIn.Location = New System.Drawing.Point(273, 47)
        Me.txtHIn.MaxLength = 4
        Me.txtHIn.Name = "txtHIn"
        Me.txtHIn.Size = New System.Drawing.Size(44, 21)
        Me.txtHIn.TabIndex = 2
        Me.txtHIn.Text = "75"
        Me.txtHIn.WordWrap = False
        '
        'lblHOut
        '
        Me.lblHOut.AutoSize = True
        Me.lblHOut.BackColor = System.Drawing.Color.Transparent
        Me.lblHOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHOut.Location = New System.Drawing.Point(86, 79)
        Me.lblHOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHOut.Name = "lblHOut"
        Me.lblHOut.Size = New System.Drawing.Size(177, 13)
        Me.lblHOut.TabIndex = 3
        Me.lblHOut.Text = "Температура на выходе, °С:"
        '
        'txtHOut
        '
        Me.txtHOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtHOut.Location = New System.Drawing.Point(273, 75)
        Me.txtHOut.MaxLength = 4
        Me.txtHOut.Name = "txtHOut"
        Me.txtHOut.Size = New System.Drawing.Size(44, 21)
        Me.txtHOut.TabIndex = 4
        Me.txtHOut.Text = "65"
        Me.txtHOut.WordWrap = False
        '
        'gbxH
        '
        Me.gbxH.BackColor = System.Drawing.Color.Transparent
        Me.gbxH.Controls.Add(Me.cbxH)
        Me.gbxH.Controls.Add(Me.pbxSun)
        Me.gbxH.Controls.Add(Me.lblHPower)
        Me.gbxH.Controls.Add(Me.lblHRoom)
        Me.gbxH.Controls.Add(Me.lblHOut)
        Me.gbxH.Controls.Add(Me.txtHOut)
        Me.gbxH.Controls.Add(Me.lblHIn)
        Me.gbxH.Controls.Add(Me.txtHPower)
        Me.gbxH.Controls.Add(Me.txtHIn)
        Me.gbxH.Controls.Add(Me.txtHRoom)
        Me.gbxH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxH.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxH.Location = New System.Drawing.Point(73, 52)
        Me.gbxH.Name = "gbxH"
        Me.gbxH.Size = New System.Drawing.Size(324, 158)
        Me.gbxH.TabIndex = 1
        Me.gbxH.TabStop = False
        Me.gbxH.Text = "Параметры отопления"
        '
        'cbxH
        '
        Me.cbxH.AutoSize = True
        Me.cbxH.Checked = True
        Me.cbxH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxH.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbxH.Location = New System.Drawing.Point(7, 25)
        Me.cbxH.Name = "cbxH"
        Me.cbxH.Size = New System.Drawing.Size(186, 17)
        Me.cbxH.TabIndex = 0
        Me.cbxH.Text = "Учитывать при расчетах"
        Me.cbxH.UseVisualStyleBackColor = True
        '
        'pbxSun
        '
        Me.pbxSun.BackColor = System.Drawing.Color.Transparent
        Me.pbxSun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxSun.Image = My.Resources.Sun
        Me.pbxSun.Location = New System.Drawing.Point(8, 61)
        Me.pbxSun.Name = "pbxSun"
        Me.pbxSun.Size = New System.Drawing.Size(74, 74)
        Me.pbxSun.TabIndex = 73
        Me.pbxSun.TabStop = False
        '
        'lblHPower
        '
        Me.lblHPower.AutoSize = True
        Me.lblHPower.BackColor = System.Drawing.Color.Transparent
        Me.lblHPower.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHPower.Location = New System.Drawing.Point(86, 135)
        Me.lblHPower.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHPower.Name = "lblHPower"
        Me.lblHPower.Size = New System.Drawing.Size(172, 13)
        Me.lblHPower.TabIndex = 7
        Me.lblHPower.Text = "Необходимая мощность, Вт:"
        '
        'lblHRoom
        '
        Me.lblHRoom.AutoSize = True
        Me.lblHRoom.BackColor = System.Drawing.Color.Transparent
        Me.lblHRoom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHRoom.Location = New System.Drawing.Point(86, 107)
        Me.lblHRoom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHRoom.Name = "lblHRoom"
        Me.lblHRoom.Size = New System.Drawing.Size(180, 13)
        Me.lblHRoom.TabIndex = 5
        Me.lblHRoom.Text = "Температура помещения, °С:"
        '
        'txtHPower
        '
        Me.txtHPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHPower.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtHPower.Location = New System.Drawing.Point(273, 131)
        Me.txtHPower.MaxLength = 10
        Me.txtHPower.Name = "txtHPower"
        Me.txtHPower.Size = New System.Drawing.Size(44, 21)
        Me.txtHPower.TabIndex = 8
        Me.txtHPower.Text = "1500"
        Me.txtHPower.WordWrap = False
        '
        'cmdCalc
        '
        Me.cmdCalc.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCalc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCalc.Location = New System.Drawing.Point(27, 320)
        Me.cmdCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(714, 25)
        Me.cmdCalc.TabIndex = 6
        Me.cmdCalc.Text = "РАССЧИТАТЬ"
        Me.cmdCalc.UseVisualStyleBackColor = False
        '
        'lstModels
        '
        Me.lstModels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstModels.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lstModels.FormattingEnabled = True
        Me.lstModels.Location = New System.Drawing.Point(27, 368)
        Me.lstModels.Name = "lstModels"
        Me.lstModels.ScrollAlwaysVisible = True
        Me.lstModels.Size = New System.Drawing.Size(228, 210)
        Me.lstModels.TabIndex = 8
        '
        'txtParams
        '
        Me.txtParams.BackColor = System.Drawing.SystemColors.Window
        Me.txtParams.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtParams.Location = New System.Drawing.Point(266, 368)
        Me.txtParams.Multiline = True
        Me.txtParams.Name = "txtParams"
        Me.txtParams.ReadOnly = True
        Me.txtParams.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtParams.Size = New System.Drawing.Size(475, 210)
        Me.txtParams.TabIndex = 1
        '
        'lblModels
        '
        Me.lblModels.AutoSize = True
        Me.lblModels.BackColor = System.Drawing.Color.Transparent
        Me.lblModels.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblModels.Location = New System.Drawing.Point(27, 352)
        Me.lblModels.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblModels.Name = "lblModels"
        Me.lblModels.Size = New System.Drawing.Size(135, 13)
        Me.lblModels.TabIndex = 7
        Me.lblModels.Text = "Подходящие модели:"
        '
        'lblParams
        '
        Me.lblParams.AutoSize = True
        Me.lblParams.BackColor = System.Drawing.Color.Transparent
        Me.lblParams.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblParams.Location = New System.Drawing.Point(263, 352)
        Me.lblParams.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblParams.Name = "lblParams"
        Me.lblParams.Size = New System.Drawing.Size(183, 13)
        Me.lblParams.TabIndex = 0
        Me.lblParams.Text = "Характеристики прибора(ов):"
        '
        'gbxC
        '
        Me.gbxC.BackColor = System.Drawing.Color.Transparent
        Me.gbxC.Controls.Add(Me.cbxC)
        Me.gbxC.Controls.Add(Me.pbxSnow)
        Me.gbxC.Controls.Add(Me.lblCPower)
        Me.gbxC.Controls.Add(Me.lblCRoom)
        Me.gbxC.Controls.Add(Me.lblCOut)
        Me.gbxC.Controls.Add(Me.txtCOut)
        Me.gbxC.Controls.Add(Me.lblCIn)
        Me.gbxC.Controls.Add(Me.txtCPower)
        Me.gbxC.Controls.Add(Me.txtCIn)
        Me.gbxC.Controls.Add(Me.txtCRoom)
        Me.gbxC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxC.Location = New System.Drawing.Point(416, 52)
        Me.gbxC.Name = "gbxC"
        Me.gbxC.Size = New System.Drawing.Size(324, 158)
        Me.gbxC.TabIndex = 3
        Me.gbxC.TabStop = False
        Me.gbxC.Text = "Параметры охлаждения"
        '
        'cbxC
        '
        Me.cbxC.AutoSize = True
        Me.cbxC.Checked = True
        Me.cbxC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbxC.Location = New System.Drawing.Point(7, 25)
        Me.cbxC.Name = "cbxC"
        Me.cbxC.Size = New System.Drawing.Size(186, 17)
        Me.cbxC.TabIndex = 0
        Me.cbxC.Text = "Учитывать при расчетах"
        Me.cbxC.UseVisualStyleBackColor = True
        '
        'pbxSnow
        '
        Me.pbxSnow.BackColor = System.Drawing.Color.Transparent
        Me.pbxSnow.BackgroundImage = CType(resources.GetObject("pbxSnow.BackgroundImage"), System.Drawing.Image)
        Me.pbxSnow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxSnow.Location = New System.Drawing.Point(8, 61)
        Me.pbxSnow.Name = "pbxSnow"
        Me.pbxSnow.Size = New System.Drawing.Size(74, 74)
        Me.pbxSnow.TabIndex = 73
        Me.pbxSnow.TabStop = False
        '
        'lblCPower
        '
        Me.lblCPower.AutoSize = True
        Me.lblCPower.BackColor = System.Drawing.Color.Transparent
        Me.lblCPower.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCPower.Location = New System.Drawing.Point(86, 135)
        Me.lblCPower.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCPower.Name = "lblCPower"
        Me.lblCPower.Size = New System.Drawing.Size(172, 13)
        Me.lblCPower.TabIndex = 7
        Me.lblCPower.Text = "Необходимая мощность, Вт:"
        '
        'lblCRoom
        '
        Me.lblCRoom.AutoSize = True
        Me.lblCRoom.BackColor = System.Drawing.Color.Transparent
        Me.lblCRoom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCRoom.Location = New System.Drawing.Point(86, 107)
        Me.lblCRoom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCRoom.Name = "lblCRoom"
        Me.lblCRoom.Size = New System.Drawing.Size(180, 13)
        Me.lblCRoom.TabIndex = 5
        Me.lblCRoom.Text = "Температура помещения, °С:"
        '
        'lblCOut
        '
        Me.lblCOut.AutoSize = True
        Me.lblCOut.BackColor = System.Drawing.Color.Transparent
        Me.lblCOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCOut.Location = New System.Drawing.Point(86, 79)
        Me.lblCOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCOut.Name = "lblCOut"
        Me.lblCOut.Size = New System.Drawing.Size(177, 13)
        Me.lblCOut.TabIndex = 3
        Me.lblCOut.Text = "Температура на выходе, °С:"
        '
        'txtCOut
        '
        Me.txtCOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtCOut.Location = New System.Drawing.Point(273, 75)
        Me.txtCOut.MaxLength = 4
        Me.txtCOut.Name = "txtCOut"
        Me.txtCOut.Size = New System.Drawing.Size(44, 21)
        Me.txtCOut.TabIndex = 4
        Me.txtCOut.Text = "12"
        Me.txtCOut.WordWrap = False
        '
        'lblCIn
        '
        Me.lblCIn.AutoSize = True
        Me.lblCIn.BackColor = System.Drawing.Color.Transparent
        Me.lblCIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCIn.Location = New System.Drawing.Point(86, 51)
        Me.lblCIn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCIn.Name = "lblCIn"
        Me.lblCIn.Size = New System.Drawing.Size(168, 13)
        Me.lblCIn.TabIndex = 1
        Me.lblCIn.Text = "Температура на входе, °С:"
        '
        'txtCPower
        '
        Me.txtCPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPower.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtCPower.Location = New System.Drawing.Point(273, 131)
        Me.txtCPower.MaxLength = 10
        Me.txtCPower.Name = "txtCPower"
        Me.txtCPower.Size = New System.Drawing.Size(44, 21)
        Me.txtCPower.TabIndex = 8
        Me.txtCPower.Text = "1500"
        Me.txtCPower.WordWrap = False
        '
        'txtCIn
        '
        Me.txtCIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCIn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtCIn.Location = New System.Drawing.Point(273, 47)
        Me.txtCIn.MaxLength = 4
        Me.txtCIn.Name = "txtCIn"
        Me.txtCIn.Size = New System.Drawing.Size(44, 21)
        Me.txtCIn.TabIndex = 2
        Me.txtCIn.Text = "7"
        Me.txtCIn.WordWrap = False
        '
        'txtCRoom
        '
        Me.txtCRoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRoom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtCRoom.Location = New System.Drawing.Point(273, 103)
        Me.txtCRoom.MaxLength = 4
        Me.txtCRoom.Name = "txtCRoom"
        Me.txtCRoom.Size = New System.Drawing.Size(44, 21)
        Me.txtCRoom.TabIndex = 6
        Me.txtCRoom.Text = "25"
        Me.txtCRoom.WordWrap = False
        '
        'gbxNoise
        '
        Me.gbxNoise.BackColor = System.Drawing.Color.Transparent
        Me.gbxNoise.Controls.Add(Me.cbxNoise)
        Me.gbxNoise.Controls.Add(Me.lblNoise)
        Me.gbxNoise.Controls.Add(Me.txtNoise)
        Me.gbxNoise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxNoise.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxNoise.Location = New System.Drawing.Point(27, 223)
        Me.gbxNoise.Name = "gbxNoise"
        Me.gbxNoise.Size = New System.Drawing.Size(370, 76)
        Me.gbxNoise.TabIndex = 4
        Me.gbxNoise.TabStop = False
        Me.gbxNoise.Text = "Параметры шума"
        '
        'cbxNoise
        '
        Me.cbxNoise.AutoSize = True
        Me.cbxNoise.Checked = True
        Me.cbxNoise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxNoise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxNoise.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbxNoise.Location = New System.Drawing.Point(10, 25)
        Me.cbxNoise.Name = "cbxNoise"
        Me.cbxNoise.Size = New System.Drawing.Size(186, 17)
        Me.cbxNoise.TabIndex = 0
        Me.cbxNoise.Text = "Учитывать при расчетах"
        Me.cbxNoise.UseVisualStyleBackColor = True
        '
        'lblNoise
        '
        Me.lblNoise.AutoSize = True
        Me.lblNoise.BackColor = System.Drawing.Color.Transparent
        Me.lblNoise.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblNoise.Location = New System.Drawing.Point(10, 54)
        Me.lblNoise.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNoise.Name = "lblNoise"
        Me.lblNoise.Size = New System.Drawing.Size(288, 13)
        Me.lblNoise.TabIndex = 1
        Me.lblNoise.Text = "Макс. уровень шума для одного прибора, дБА:"
        '
        'txtNoise
        '
        Me.txtNoise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoise.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtNoise.Location = New System.Drawing.Point(319, 49)
        Me.txtNoise.MaxLength = 4
        Me.txtNoise.Name = "txtNoise"
        Me.txtNoise.Size = New System.Drawing.Size(44, 21)
        Me.txtNoise.TabIndex = 2
        Me.txtNoise.Text = "40"
        Me.txtNoise.WordWrap = False
        '
        'cmbISpeed
        '
        Me.cmbISpeed.DropDownHeight = 512
        Me.cmbISpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbISpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbISpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbISpeed.FormattingEnabled = True
        Me.cmbISpeed.IntegralHeight = False
        Me.cmbISpeed.Items.AddRange(New Object() {"35", "40", "50", "60", "70", "80", "90", "100"})
        Me.cmbISpeed.Location = New System.Drawing.Point(273, 48)
        Me.cmbISpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbISpeed.Name = "cmbISpeed"
        Me.cmbISpeed.Size = New System.Drawing.Size(44, 21)
        Me.cmbISpeed.TabIndex = 2
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(10, 54)
        Me.lblSpeed.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(209, 13)
        Me.lblSpeed.TabIndex = 1
        Me.lblSpeed.Text = "Расчетная мощность не более, %:"
        '
        'gbxSpeed
        '
        Me.gbxSpeed.BackColor = System.Drawing.Color.Transparent
        Me.gbxSpeed.Controls.Add(Me.cbxSpeed)
        Me.gbxSpeed.Controls.Add(Me.cmbISpeed)
        Me.gbxSpeed.Controls.Add(Me.lblSpeed)
        Me.gbxSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxSpeed.Location = New System.Drawing.Point(416, 223)
        Me.gbxSpeed.Name = "gbxSpeed"
        Me.gbxSpeed.Size = New System.Drawing.Size(324, 76)
        Me.gbxSpeed.TabIndex = 5
        Me.gbxSpeed.TabStop = False
        Me.gbxSpeed.Text = "Относительная мощность"
        '
        'cbxSpeed
        '
        Me.cbxSpeed.AutoSize = True
        Me.cbxSpeed.Checked = True
        Me.cbxSpeed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSpeed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbxSpeed.Location = New System.Drawing.Point(10, 25)
        Me.cbxSpeed.Name = "cbxSpeed"
        Me.cbxSpeed.Size = New System.Drawing.Size(186, 17)
        Me.cbxSpeed.TabIndex = 0
        Me.cbxSpeed.Text = "Учитывать при расчетах"
        Me.cbxSpeed.UseVisualStyleBackColor = True
        '
        'frmCC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Design_2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(752, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxSpeed)
        Me.Controls.Add(Me.lstModels)
        Me.Controls.Add(Me.txtParams)
        Me.Controls.Add(Me.lblParams)
        Me.Controls.Add(Me.lblModels)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.gbxNoise)
        Me.Controls.Add(Me.gbxC)
        Me.Controls.Add(Me.gbxH)
        Me.Controls.Add(Me.pbxTABClima)
        Me.Controls.Add(Me.pbxTABUnit)
        Me.Controls.Add(Me.pbxTABDB)
        Me.Controls.Add(Me.pbxTABParts)
        Me.Controls.Add(Me.pbxTABTop)
        Me.Controls.Add(Me.pbxTABDesign)
        Me.Controls.Add(Me.pbxTABLow)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmCC"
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
        Me.gbxH.ResumeLayout(False)
        Me.gbxH.PerformLayout()
        CType(Me.pbxSun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxC.ResumeLayout(False)
        Me.gbxC.PerformLayout()
        CType(Me.pbxSnow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxNoise.ResumeLayout(False)
        Me.gbxNoise.PerformLayout()
        Me.gbxSpeed.ResumeLayout(False)
        Me.gbxSpeed.PerformLayout()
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
    Friend WithEvents txtHRoom As System.Windows.Forms.TextBox
    Friend WithEvents lblHIn As System.Windows.Forms.Label
    Friend WithEvents txtHIn As System.Windows.Forms.TextBox
    Friend WithEvents lblHOut As System.Windows.Forms.Label
    Friend WithEvents txtHOut As System.Windows.Forms.TextBox
    Friend WithEvents gbxH As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents lstModels As System.Windows.Forms.ListBox
    Friend WithEvents txtParams As System.Windows.Forms.TextBox
    Friend WithEvents lblModels As System.Windows.Forms.Label
    Friend WithEvents lblParams As System.Windows.Forms.Label
    Friend WithEvents lblHRoom As System.Windows.Forms.Label
    Friend WithEvents lblHPower As System.Windows.Forms.Label
    Friend WithEvents txtHPower As System.Windows.Forms.TextBox
    Friend WithEvents gbxC As System.Windows.Forms.GroupBox
    Friend WithEvents lblCPower As System.Windows.Forms.Label
    Friend WithEvents lblCRoom As System.Windows.Forms.Label
    Friend WithEvents lblCOut As System.Windows.Forms.Label
    Friend WithEvents txtCOut As System.Windows.Forms.TextBox
    Friend WithEvents lblCIn As System.Windows.Forms.Label
    Friend WithEvents txtCPower As System.Windows.Forms.TextBox
    Friend WithEvents txtCIn As System.Windows.Forms.TextBox
    Friend WithEvents txtCRoom As System.Windows.Forms.TextBox
    Friend WithEvents gbxNoise As System.Windows.Forms.GroupBox
    Friend WithEvents lblNoise As System.Windows.Forms.Label
    Friend WithEvents txtNoise As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents cmbISpeed As System.Windows.Forms.ComboBox
    Friend WithEvents pbxSun As System.Windows.Forms.PictureBox
    Friend WithEvents pbxSnow As System.Windows.Forms.PictureBox
    Friend WithEvents cbxH As System.Windows.Forms.CheckBox
    Friend WithEvents cbxC As System.Windows.Forms.CheckBox
    Friend WithEvents cbxNoise As System.Windows.Forms.CheckBox
    Friend WithEvents gbxSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents cbxSpeed As System.Windows.Forms.CheckBox
End Class
