<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRAL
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.pbRAL = New System.Windows.Forms.PictureBox()
        Me.pbxLeft = New System.Windows.Forms.PictureBox()
        Me.pbxRight = New System.Windows.Forms.PictureBox()
        Me.txtRAL = New System.Windows.Forms.TextBox()
        Me.lblRAL = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbRAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(278, 424)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.ForeColor = System.Drawing.Color.White
        Me.cmdOK.Location = New System.Drawing.Point(3, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(67, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Отмена"
        '
        'pbRAL
        '
        Me.pbRAL.BackColor = System.Drawing.Color.Black
        Me.pbRAL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbRAL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRAL.Location = New System.Drawing.Point(12, 12)
        Me.pbRAL.Name = "pbRAL"
        Me.pbRAL.Size = New System.Drawing.Size(680, 350)
        Me.pbRAL.TabIndex = 1
        Me.pbRAL.TabStop = False
        '
        'pbxLeft
        '
        Me.pbxLeft.BackColor = System.Drawing.Color.Transparent
        Me.pbxLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxLeft.Location = New System.Drawing.Point(12, 384)
        Me.pbxLeft.Name = "pbxLeft"
        Me.pbxLeft.Size = New System.Drawing.Size(35, 35)
        Me.pbxLeft.TabIndex = 62
        Me.pbxLeft.TabStop = False
        '
        'pbxRight
        '
        Me.pbxRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxRight.BackColor = System.Drawing.Color.Transparent
        Me.pbxRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxRight.Location = New System.Drawing.Point(657, 384)
        Me.pbxRight.Name = "pbxRight"
        Me.pbxRight.Size = New System.Drawing.Size(35, 35)
        Me.pbxRight.TabIndex = 63
        Me.pbxRight.TabStop = False
        '
        'txtRAL
        '
        Me.txtRAL.BackColor = System.Drawing.Color.Black
        Me.txtRAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRAL.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtRAL.ForeColor = System.Drawing.Color.White
        Me.txtRAL.Location = New System.Drawing.Point(191, 384)
        Me.txtRAL.MaxLength = 10
        Me.txtRAL.Name = "txtRAL"
        Me.txtRAL.Size = New System.Drawing.Size(320, 31)
        Me.txtRAL.TabIndex = 64
        Me.txtRAL.Text = "RAL1000"
        Me.txtRAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRAL.WordWrap = False
        '
        'lblRAL
        '
        Me.lblRAL.AutoSize = True
        Me.lblRAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRAL.ForeColor = System.Drawing.Color.White
        Me.lblRAL.Location = New System.Drawing.Point(190, 368)
        Me.lblRAL.Name = "lblRAL"
        Me.lblRAL.Size = New System.Drawing.Size(323, 13)
        Me.lblRAL.TabIndex = 65
        Me.lblRAL.Text = "Выберите из представленных или укажите свой RAL:"
        Me.lblRAL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRAL
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(702, 465)
        Me.Controls.Add(Me.lblRAL)
        Me.Controls.Add(Me.txtRAL)
        Me.Controls.Add(Me.pbxLeft)
        Me.Controls.Add(Me.pbxRight)
        Me.Controls.Add(Me.pbRAL)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRAL"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Таблицы подбора цветов RAL..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pbRAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pbRAL As System.Windows.Forms.PictureBox
    Friend WithEvents pbxLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbxRight As System.Windows.Forms.PictureBox
    Friend WithEvents txtRAL As System.Windows.Forms.TextBox
    Friend WithEvents lblRAL As System.Windows.Forms.Label

End Class
