<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDesign = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUH = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClimaCanal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLotus = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRendarioColors = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout
        '
        'MenuStrip
        '
        Me.MenuStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(749, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoad, Me.mnuLow, Me.mnuDesign, Me.mnuTop, Me.mnuParts, Me.mnuDB, Me.mnuUH, Me.mnuClimaCanal, Me.mnuLotus, Me.ToolStripSeparator5, Me.mnuExit})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(78, 20)
        Me.FileMenu.Text = "&Навигация"
        '
        'mnuLoad
        '
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.Size = New System.Drawing.Size(147, 22)
        Me.mnuLoad.Text = "Главная..."
        '
        'mnuLow
        '
        Me.mnuLow.Name = "mnuLow"
        Me.mnuLow.Size = New System.Drawing.Size(147, 22)
        Me.mnuLow.Text = "Low-H2O..."
        '
        'mnuDesign
        '
        Me.mnuDesign.Name = "mnuDesign"
        Me.mnuDesign.Size = New System.Drawing.Size(147, 22)
        Me.mnuDesign.Text = "Design..."
        '
        'mnuTop
        '
        Me.mnuTop.Name = "mnuTop"
        Me.mnuTop.Size = New System.Drawing.Size(147, 22)
        Me.mnuTop.Text = "Top..."
        '
        'mnuParts
        '
        Me.mnuParts.Name = "mnuParts"
        Me.mnuParts.Size = New System.Drawing.Size(147, 22)
        Me.mnuParts.Text = "Parts..."
        '
        'mnuDB
        '
        Me.mnuDB.Name = "mnuDB"
        Me.mnuDB.Size = New System.Drawing.Size(147, 22)
        Me.mnuDB.Text = "DB..."
        '
        'mnuUH
        '
        Me.mnuUH.Name = "mnuUH"
        Me.mnuUH.Size = New System.Drawing.Size(147, 22)
        Me.mnuUH.Text = "Unit Heater..."
        '
        'mnuClimaCanal
        '
        Me.mnuClimaCanal.Name = "mnuClimaCanal"
        Me.mnuClimaCanal.Size = New System.Drawing.Size(147, 22)
        Me.mnuClimaCanal.Text = "Clima Canal..."
        '
        'mnuLotus
        '
        Me.mnuLotus.Name = "mnuLotus"
        Me.mnuLotus.Size = New System.Drawing.Size(147, 22)
        Me.mnuLotus.Text = "Lotus..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(144, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(147, 22)
        Me.mnuExit.Text = "Выход"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSettings})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(59, 20)
        Me.ToolsMenu.Text = "&Сервис"
        '
        'mnuSettings
        '
        Me.mnuSettings.Image = My.Resources.Resources.Options
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(142, 22)
        Me.mnuSettings.Text = "&Настройка..."
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRendarioColors, Me.mnuHelpSep1, Me.mnuHelp, Me.mnuUpdate, Me.mnuHelpSep2, Me.mnuHistory, Me.mnuAbout})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(65, 20)
        Me.HelpMenu.Text = "С&правка"
        '
        'mnuRendarioColors
        '
        Me.mnuRendarioColors.Name = "mnuRendarioColors"
        Me.mnuRendarioColors.Size = New System.Drawing.Size(242, 22)
        Me.mnuRendarioColors.Text = "Цветовая палитра Rendario..."
        '
        'mnuHelpSep1
        '
        Me.mnuHelpSep1.Name = "mnuHelpSep1"
        Me.mnuHelpSep1.Size = New System.Drawing.Size(239, 6)
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(242, 22)
        Me.mnuHelp.Text = "Сайт программы"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Image = CType(resources.GetObject("mnuUpdate.Image"), System.Drawing.Image)
        Me.mnuUpdate.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(242, 22)
        Me.mnuUpdate.Text = "Проверить обновление"
        '
        'mnuHelpSep2
        '
        Me.mnuHelpSep2.Name = "mnuHelpSep2"
        Me.mnuHelpSep2.Size = New System.Drawing.Size(239, 6)
        '
        'mnuHistory
        '
        Me.mnuHistory.Name = "mnuHistory"
        Me.mnuHistory.Size = New System.Drawing.Size(242, 22)
        Me.mnuHistory.Text = "Что нового в текущей версии?"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(242, 22)
        Me.mnuAbout.Text = "&О программе ..."
        '
        'frmMDI
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(749, 627)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip.ResumeLayout(false)
        Me.MenuStrip.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLotus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClimaCanal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRendarioColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSep1 As System.Windows.Forms.ToolStripSeparator
End Class
