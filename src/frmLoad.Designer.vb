<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoad
    Inherits System.Windows.Forms.Form

    'Form override dispose to clean up the component list.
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
        Me.pbxParts = New System.Windows.Forms.PictureBox()
        Me.pbxTop = New System.Windows.Forms.PictureBox()
        Me.pbxDesign = New System.Windows.Forms.PictureBox()
        Me.pbxLow = New System.Windows.Forms.PictureBox()
        Me.pbxUnit = New System.Windows.Forms.PictureBox()
        Me.pbxClima = New System.Windows.Forms.PictureBox()
        Me.pbxDB = New System.Windows.Forms.PictureBox()
        Me.pbxOptions = New System.Windows.Forms.PictureBox()
        CType(Me.pbxParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxClima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'pbxParts
        Me.pbxParts.BackColor = System.Drawing.Color.Transparent
        Me.pbxParts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxParts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxParts.Location = New System.Drawing.Point(537, 13)
        Me.pbxParts.Name = "pbxParts"
        Me.pbxParts.Size = New System.Drawing.Size(199, 197)
        Me.pbxParts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxParts.TabIndex = 2
        Me.pbxParts.TabStop = False
        'pbxTop
        Me.pbxTop.BackColor = System.Drawing.Color.Transparent
        Me.pbxTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxTop.Location = New System.Drawing.Point(318, 21)
        Me.pbxTop.Name = "pbxTop"
        Me.pbxTop.Size = New System.Drawing.Size(199, 197)
        Me.pbxTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxTop.TabIndex = 2
        Me.pbxTop.TabStop = False
        'pbxDesign
        Me.pbxDesign.BackColor = System.Drawing.Color.Transparent
        Me.pbxDesign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxDesign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxDesign.Location = New System.Drawing.Point(36, 49)
        Me.pbxDesign.Name = "pbxDesign"
        Me.pbxDesign.Size = New System.Drawing.Size(199, 197)
        Me.pbxDesign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxDesign.TabIndex = 2
        Me.pbxDesign.TabStop = False
        'pbxLow
        Me.pbxLow.BackColor = System.Drawing.Color.Transparent
        Me.pbxLow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxLow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxLow.Location = New System.Drawing.Point(16, 280)
        Me.pbxLow.Name = "pbxLow"
        Me.pbxLow.Size = New System.Drawing.Size(199, 197)
        Me.pbxLow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxLow.TabIndex = 2
        Me.pbxLow.TabStop = False
        'pbxUnit
        Me.pbxUnit.BackColor = System.Drawing.Color.Transparent
        Me.pbxUnit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxUnit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxUnit.Location = New System.Drawing.Point(239, 210)
        Me.pbxUnit.Name = "pbxUnit"
        Me.pbxUnit.Size = New System.Drawing.Size(199, 197)
        Me.pbxUnit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxUnit.TabIndex = 2
        Me.pbxUnit.TabStop = False
        'pbxClima
        Me.pbxClima.BackColor = System.Drawing.Color.Transparent
        Me.pbxClima.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxClima.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxClima.Location = New System.Drawing.Point(537, 228)
        Me.pbxClima.Name = "pbxClima"
        Me.pbxClima.Size = New System.Drawing.Size(199, 197)
        Me.pbxClima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxClima.TabIndex = 2
        Me.pbxClima.TabStop = False
        'pbxDB
        Me.pbxDB.BackColor = System.Drawing.Color.Transparent
        Me.pbxDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxDB.Location = New System.Drawing.Point(350, 395)
        Me.pbxDB.Name = "pbxDB"
        Me.pbxDB.Size = New System.Drawing.Size(199, 197)
        Me.pbxDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxDB.TabIndex = 2
        Me.pbxDB.TabStop = False
        'pbxOptions
        Me.pbxOptions.BackColor = System.Drawing.Color.Transparent
        Me.pbxOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbxOptions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxOptions.Location = New System.Drawing.Point(659, 498)
        Me.pbxOptions.Name = "pbxOptions"
        Me.pbxOptions.Size = New System.Drawing.Size(83, 81)
        Me.pbxOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxOptions.TabIndex = 2
        Me.pbxOptions.TabStop = False
        'frmLoad
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = My.Resources.Resources.Design_1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(752, 604)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbxDB)
        Me.Controls.Add(Me.pbxLow)
        Me.Controls.Add(Me.pbxDesign)
        Me.Controls.Add(Me.pbxUnit)
        Me.Controls.Add(Me.pbxTop)
        Me.Controls.Add(Me.pbxOptions)
        Me.Controls.Add(Me.pbxClima)
        Me.Controls.Add(Me.pbxParts)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmLoad"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Main Menu"
        CType(Me.pbxParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxClima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbxParts As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTop As System.Windows.Forms.PictureBox
    Friend WithEvents pbxDesign As System.Windows.Forms.PictureBox
    Friend WithEvents pbxLow As System.Windows.Forms.PictureBox
    Friend WithEvents pbxUnit As System.Windows.Forms.PictureBox
    Friend WithEvents pbxClima As System.Windows.Forms.PictureBox
    Friend WithEvents pbxDB As System.Windows.Forms.PictureBox
    Friend WithEvents pbxOptions As System.Windows.Forms.PictureBox

End Class
