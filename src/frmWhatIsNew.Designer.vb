<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWhatIsNew
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtbDesc = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtbDesc
        '
        Me.rtbDesc.BackColor = System.Drawing.SystemColors.Window
        Me.rtbDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbDesc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rtbDesc.Location = New System.Drawing.Point(0, 0)
        Me.rtbDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbDesc.Name = "rtbDesc"
        Me.rtbDesc.ReadOnly = True
        Me.rtbDesc.Size = New System.Drawing.Size(556, 363)
        Me.rtbDesc.TabIndex = 5
        Me.rtbDesc.Text = ""
        '
        'frmWhatIsNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(556, 363)
        Me.Controls.Add(Me.rtbDesc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWhatIsNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Что нового в текущей версии..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbDesc As System.Windows.Forms.RichTextBox
End Class
