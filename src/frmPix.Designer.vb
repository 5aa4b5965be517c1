<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPix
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
        Me.pbxLeft = New System.Windows.Forms.PictureBox()
        Me.pbxRight = New System.Windows.Forms.PictureBox()
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxLeft
        '
        Me.pbxLeft.BackColor = System.Drawing.Color.Transparent
        Me.pbxLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxLeft.Location = New System.Drawing.Point(12, 120)
        Me.pbxLeft.Name = "pbxLeft"
        Me.pbxLeft.Size = New System.Drawing.Size(35, 35)
        Me.pbxLeft.TabIndex = 60
        Me.pbxLeft.TabStop = False
        '
        'pbxRight
        '
        Me.pbxRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxRight.BackColor = System.Drawing.Color.Transparent
        Me.pbxRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxRight.Location = New System.Drawing.Point(547, 120)
        Me.pbxRight.Name = "pbxRight"
        Me.pbxRight.Size = New System.Drawing.Size(35, 35)
        Me.pbxRight.TabIndex = 61
        Me.pbxRight.TabStop = False
        '
        'frmPix
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(594, 275)
        Me.Controls.Add(Me.pbxLeft)
        Me.Controls.Add(Me.pbxRight)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPix"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pbxLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbxRight As System.Windows.Forms.PictureBox
End Class
