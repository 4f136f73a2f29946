<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataFolderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowGridMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LevelMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tools = New System.Windows.Forms.ToolStrip
        Me.ZoomButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.Zoom50MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Zoom100MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Zoom200MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PalettePanel = New System.Windows.Forms.Panel
        Me.Palette = New System.Windows.Forms.PictureBox
        Me.EditorPanel = New System.Windows.Forms.Panel
        Me.LevelEditor = New DoulberEditor.LevelEditControl
        Me.MainMenu.SuspendLayout()
        Me.Tools.SuspendLayout()
        Me.PalettePanel.SuspendLayout()
        CType(Me.Palette, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditorPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.LevelMenu, Me.HelpMenu})
        Me.MainMenu.Name = "MainMenu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveAsMenuItem, Me.DataFolderMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = "NewMenuItem"
        Me.NewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewMenuItem.Text = "&New"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenMenuItem.Text = "&Open..."
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenuItem.Text = "&Save"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.Text = "Save &As..."
        '
        'DataFolderMenuItem
        '
        Me.DataFolderMenuItem.Name = "DataFolderMenuItem"
        Me.DataFolderMenuItem.Text = "&Data Folder..."
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowGridMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Text = "&View"
        '
        'ShowGridMenuItem
        '
        Me.ShowGridMenuItem.Checked = True
        Me.ShowGridMenuItem.CheckOnClick = True
        Me.ShowGridMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowGridMenuItem.Name = "ShowGridMenuItem"
        Me.ShowGridMenuItem.Text = "&Grid"
        '
        'LevelMenu
        '
        Me.LevelMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PropertiesMenuItem})
        Me.LevelMenu.Name = "LevelMenu"
        Me.LevelMenu.Text = "&Level"
        '
        'PropertiesMenuItem
        '
        Me.PropertiesMenuItem.Name = "PropertiesMenuItem"
        Me.PropertiesMenuItem.Text = "&Properties..."
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Text = "&About..."
        '
        'Tools
        '
        Me.Tools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomButton})
        Me.Tools.Name = "Tools"
        '
        'ZoomButton
        '
        Me.ZoomButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Zoom50MenuItem, Me.Zoom100MenuItem, Me.Zoom200MenuItem})
        Me.ZoomButton.Image = Global.DoulberEditor.My.Resources.Resources.magnifier
        Me.ZoomButton.Name = "ZoomButton"
        Me.ZoomButton.Text = "100%"
        '
        'Zoom50MenuItem
        '
        Me.Zoom50MenuItem.Name = "Zoom50MenuItem"
        Me.Zoom50MenuItem.Text = "50%"
        '
        'Zoom100MenuItem
        '
        Me.Zoom100MenuItem.Name = "Zoom100MenuItem"
        Me.Zoom100MenuItem.Text = "100%"
        '
        'Zoom200MenuItem
        '
        Me.Zoom200MenuItem.Name = "Zoom200MenuItem"
        Me.Zoom200MenuItem.Text = "200%"
        '
        'PalettePanel
        '
        Me.PalettePanel.AutoScroll = True
        Me.PalettePanel.Controls.Add(Me.Palette)
        Me.PalettePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.PalettePanel.Name = "PalettePanel"
        Me.PalettePanel.Width = 400
        '
        'Palette
        '
        Me.Palette.Location = New System.Drawing.Point(0, 0)
        Me.Palette.Name = "Palette"
        Me.Palette.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        '
        'EditorPanel
        '
        Me.EditorPanel.AutoScroll = True
        Me.EditorPanel.Controls.Add(Me.LevelEditor)
        Me.EditorPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditorPanel.Name = "EditorPanel"
        '
        'LevelEditor
        '
        Me.LevelEditor.Location = New System.Drawing.Point(0, 0)
        Me.LevelEditor.Name = "LevelEditor"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.EditorPanel)
        Me.Controls.Add(Me.PalettePanel)
        Me.Controls.Add(Me.Tools)
        Me.Controls.Add(Me.MainMenu)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainForm"
        Me.Text = "DoulberEditor"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.Tools.ResumeLayout(False)
        Me.Tools.PerformLayout()
        CType(Me.Palette, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PalettePanel.ResumeLayout(False)
        Me.PalettePanel.PerformLayout()
        Me.EditorPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LevelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools As System.Windows.Forms.ToolStrip
    Friend WithEvents ZoomButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Zoom50MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom200MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PalettePanel As System.Windows.Forms.Panel
    Friend WithEvents Palette As System.Windows.Forms.PictureBox
    Friend WithEvents EditorPanel As System.Windows.Forms.Panel
    Friend WithEvents LevelEditor As DoulberEditor.LevelEditControl

End Class
