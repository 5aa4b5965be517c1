<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class frmDelta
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.gbxMain = New System.Windows.Forms.GroupBox
        Me.lblRoom = New System.Windows.Forms.Label
        Me.txtRoom = New System.Windows.Forms.TextBox
        Me.lblT2 = New System.Windows.Forms.Label
        Me.txtT2 = New System.Windows.Forms.TextBox
        Me.lblDelta = New System.Windows.Forms.Label
        Me.lblT1 = New System.Windows.Forms.Label
        Me.txtT1 = New System.Windows.Forms.TextBox
        Me.lblWarn = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.CausesValidation = False
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(305, 171)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.CausesValidation = False
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.CausesValidation = False
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'gbxMain
        '
        Me.gbxMain.CausesValidation = False
        Me.gbxMain.Controls.Add(Me.lblRoom)
        Me.gbxMain.Controls.Add(Me.txtRoom)
        Me.gbxMain.Controls.Add(Me.lblT2)
        Me.gbxMain.Controls.Add(Me.txtT2)
        Me.gbxMain.Controls.Add(Me.lblDelta)
        Me.gbxMain.Controls.Add(Me.lblT1)
        Me.gbxMain.Controls.Add(Me.txtT1)
        Me.gbxMain.Location = New System.Drawing.Point(12, 12)
        Me.gbxMain.Name = "gbxMain"
        Me.gbxMain.Size = New System.Drawing.Size(439, 91)
        Me.gbxMain.TabIndex = 1
        Me.gbxMain.TabStop = False
        Me.gbxMain.Text = "Температура..."
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.CausesValidation = False
        Me.lblRoom.Location = New System.Drawing.Point(283, 29)
        Me.lblRoom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(96, 13)
        Me.lblRoom.TabIndex = 4
        Me.lblRoom.Text = "В помещении, ºC:"
        '
        'txtRoom
        '
        Me.txtRoom.BackColor = System.Drawing.SystemColors.Window
        Me.txtRoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoom.CausesValidation = False
        Me.txtRoom.Location = New System.Drawing.Point(383, 24)
        Me.txtRoom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRoom.MaxLength = 4
        Me.txtRoom.Name = "txtRoom"
        Me.txtRoom.Size = New System.Drawing.Size(32, 20)
        Me.txtRoom.TabIndex = 5
        Me.txtRoom.WordWrap = False
        '
        'lblT2
        '
        Me.lblT2.AutoSize = True
        Me.lblT2.CausesValidation = False
        Me.lblT2.Location = New System.Drawing.Point(145, 29)
        Me.lblT2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblT2.Name = "lblT2"
        Me.lblT2.Size = New System.Drawing.Size(81, 13)
        Me.lblT2.TabIndex = 2
        Me.lblT2.Text = "На выходе, ºC:"
        '
        'txtT2
        '
        Me.txtT2.BackColor = System.Drawing.SystemColors.Window
        Me.txtT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtT2.CausesValidation = False
        Me.txtT2.Location = New System.Drawing.Point(230, 24)
        Me.txtT2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT2.MaxLength = 4
        Me.txtT2.Name = "txtT2"
        Me.txtT2.Size = New System.Drawing.Size(32, 20)
        Me.txtT2.TabIndex = 3
        Me.txtT2.WordWrap = False
        '
        'lblDelta
        '
        Me.lblDelta.CausesValidation = False
        Me.lblDelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDelta.Location = New System.Drawing.Point(24, 61)
        Me.lblDelta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDelta.Name = "lblDelta"
        Me.lblDelta.Size = New System.Drawing.Size(391, 20)
        Me.lblDelta.TabIndex = 6
        Me.lblDelta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblT1
        '
        Me.lblT1.AutoSize = True
        Me.lblT1.CausesValidation = False
        Me.lblT1.Location = New System.Drawing.Point(21, 29)
        Me.lblT1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblT1.Name = "lblT1"
        Me.lblT1.Size = New System.Drawing.Size(73, 13)
        Me.lblT1.TabIndex = 0
        Me.lblT1.Text = "На входе, ºC:"
        '
        'txtT1
        '
        Me.txtT1.BackColor = System.Drawing.SystemColors.Window
        Me.txtT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtT1.CausesValidation = False
        Me.txtT1.Location = New System.Drawing.Point(98, 24)
        Me.txtT1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT1.MaxLength = 4
        Me.txtT1.Name = "txtT1"
        Me.txtT1.Size = New System.Drawing.Size(32, 20)
        Me.txtT1.TabIndex = 1
        Me.txtT1.WordWrap = False
        '
        'lblWarn
        '
        Me.lblWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWarn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblWarn.Location = New System.Drawing.Point(12, 110)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(439, 53)
        Me.lblWarn.TabIndex = 2
        Me.lblWarn.Text = "Ограничения по входным данным:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Температура теплоносителя до" & _
            "лжна быть положительной и не превышать 130 ºC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Температура на входе н" & _
            "е может быть ниже температуры на выходе из прибора"
        '
        'frmDelta
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(463, 212)
        Me.Controls.Add(Me.lblWarn)
        Me.Controls.Add(Me.gbxMain)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Укажите расчетные показатели температур..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxMain.ResumeLayout(False)
        Me.gbxMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbxMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblRoom As System.Windows.Forms.Label
    Friend WithEvents txtRoom As System.Windows.Forms.TextBox
    Friend WithEvents lblT2 As System.Windows.Forms.Label
    Friend WithEvents txtT2 As System.Windows.Forms.TextBox
    Friend WithEvents lblT1 As System.Windows.Forms.Label
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDelta As System.Windows.Forms.Label
    Friend WithEvents lblWarn As System.Windows.Forms.Label
End Class
