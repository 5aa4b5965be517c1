<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Me.gbxServer = New System.Windows.Forms.GroupBox
        Me.cmbOffice = New System.Windows.Forms.ComboBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblOffice = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtOtherFile = New System.Windows.Forms.TextBox
        Me.txtOtherServer = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmbUpdate = New System.Windows.Forms.ComboBox
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.gbxServer.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxServer
        '
        Me.gbxServer.Controls.Add(Me.cmbOffice)
        Me.gbxServer.Controls.Add(Me.cmdBrowse)
        Me.gbxServer.Controls.Add(Me.lblOffice)
        Me.gbxServer.Controls.Add(Me.lblServer)
        Me.gbxServer.Controls.Add(Me.lblFile)
        Me.gbxServer.Controls.Add(Me.txtOtherFile)
        Me.gbxServer.Controls.Add(Me.txtOtherServer)
        Me.gbxServer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.gbxServer.Location = New System.Drawing.Point(5, 11)
        Me.gbxServer.Margin = New System.Windows.Forms.Padding(2)
        Me.gbxServer.Name = "gbxServer"
        Me.gbxServer.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxServer.Size = New System.Drawing.Size(436, 114)
        Me.gbxServer.TabIndex = 2
        Me.gbxServer.TabStop = False
        Me.gbxServer.Text = "Настройка подключения к Lotus"
        '
        'cmbOffice
        '
        Me.cmbOffice.BackColor = System.Drawing.Color.White
        Me.cmbOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbOffice.FormattingEnabled = True
        Me.cmbOffice.Location = New System.Drawing.Point(78, 27)
        Me.cmbOffice.Name = "cmbOffice"
        Me.cmbOffice.Size = New System.Drawing.Size(343, 21)
        Me.cmbOffice.TabIndex = 1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Enabled = False
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(346, 77)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowse.TabIndex = 6
        Me.cmdBrowse.Text = "Обзор"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'lblOffice
        '
        Me.lblOffice.AutoSize = True
        Me.lblOffice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOffice.Location = New System.Drawing.Point(15, 30)
        Me.lblOffice.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffice.Name = "lblOffice"
        Me.lblOffice.Size = New System.Drawing.Size(43, 13)
        Me.lblOffice.TabIndex = 0
        Me.lblOffice.Text = "Офис:"
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblServer.Location = New System.Drawing.Point(15, 55)
        Me.lblServer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(56, 13)
        Me.lblServer.TabIndex = 2
        Me.lblServer.Text = "Сервер:"
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFile.Location = New System.Drawing.Point(15, 80)
        Me.lblFile.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(42, 13)
        Me.lblFile.TabIndex = 4
        Me.lblFile.Text = "Файл:"
        '
        'txtOtherFile
        '
        Me.txtOtherFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherFile.Enabled = False
        Me.txtOtherFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtOtherFile.Location = New System.Drawing.Point(78, 78)
        Me.txtOtherFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOtherFile.MaxLength = 255
        Me.txtOtherFile.Name = "txtOtherFile"
        Me.txtOtherFile.Size = New System.Drawing.Size(263, 21)
        Me.txtOtherFile.TabIndex = 5
        Me.txtOtherFile.WordWrap = False
        '
        'txtOtherServer
        '
        Me.txtOtherServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherServer.Enabled = False
        Me.txtOtherServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtOtherServer.Location = New System.Drawing.Point(78, 53)
        Me.txtOtherServer.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOtherServer.MaxLength = 255
        Me.txtOtherServer.Name = "txtOtherServer"
        Me.txtOtherServer.Size = New System.Drawing.Size(343, 21)
        Me.txtOtherServer.TabIndex = 3
        Me.txtOtherServer.WordWrap = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(185, 165)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(126, 26)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(315, 165)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(126, 26)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Отмена"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmbUpdate
        '
        Me.cmbUpdate.BackColor = System.Drawing.Color.White
        Me.cmbUpdate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUpdate.FormattingEnabled = True
        Me.cmbUpdate.Location = New System.Drawing.Point(185, 130)
        Me.cmbUpdate.Name = "cmbUpdate"
        Me.cmbUpdate.Size = New System.Drawing.Size(255, 21)
        Me.cmbUpdate.TabIndex = 4
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUpdate.Location = New System.Drawing.Point(20, 134)
        Me.lblUpdate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(148, 13)
        Me.lblUpdate.TabIndex = 3
        Me.lblUpdate.Text = "Проверять обновления:"
        '
        'frmSetup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(452, 200)
        Me.Controls.Add(Me.cmbUpdate)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.gbxServer)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройки программы..."
        Me.gbxServer.ResumeLayout(False)
        Me.gbxServer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxServer As System.Windows.Forms.GroupBox
    Friend WithEvents txtOtherServer As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtOtherFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmbOffice As System.Windows.Forms.ComboBox
    Friend WithEvents lblOffice As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents cmbUpdate As System.Windows.Forms.ComboBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
End Class
