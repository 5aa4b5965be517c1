<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesc
    Inherits System.Windows.Forms.Form

    'Overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtbDesc = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtbDesc
        '
        Me.rtbDesc.BackColor = System.Drawing.SystemColors.Window
        Me.rtbDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbDesc.Location = New System.Drawing.Point(0, 0)
        Me.rtbDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.rtbDesc.Name = "rtbDesc"
        Me.rtbDesc.ReadOnly = True
        Me.rtbDesc.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbDesc.Size = New System.Drawing.Size(628, 528)
        Me.rtbDesc.TabIndex = 5
        Me.rtbDesc.Text = ""
        '
        'frmDesc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(628, 528)
        Me.Controls.Add(Me.rtbDesc)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDesc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Полезная информация..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbDesc As System.Windows.Forms.RichTextBox
End Class
