Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNewConnection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNewEditor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewStatusBar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsClearHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsConnectionStrings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowsCascade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowsVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowsHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowsCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowsArrangeIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAboutUs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsbFileNewConnection = New System.Windows.Forms.ToolStripButton
        Me.tsbFileNewEditor = New System.Windows.Forms.ToolStripButton
        Me.tsbSep01 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbToolsClearHistory = New System.Windows.Forms.ToolStripButton
        Me.tsbToolsOptions = New System.Windows.Forms.ToolStripButton
        Me.tsbHelpIndex = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.ToolsMenu, Me.mnuWindows, Me.HelpMenu})
        Me.MenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.mnuWindows
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(900, 28)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewConnection, Me.mnuFileNewEditor, Me.mnuSep01, Me.mnuFileExit})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(44, 24)
        Me.FileMenu.Text = "&File"
        '
        'mnuFileNewConnection
        '
        Me.mnuFileNewConnection.Image = CType(resources.GetObject("mnuFileNewConnection.Image"), System.Drawing.Image)
        Me.mnuFileNewConnection.Name = "mnuFileNewConnection"
        Me.mnuFileNewConnection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNewConnection.Size = New System.Drawing.Size(245, 24)
        Me.mnuFileNewConnection.Text = "New Connection"
        '
        'mnuFileNewEditor
        '
        Me.mnuFileNewEditor.Image = CType(resources.GetObject("mnuFileNewEditor.Image"), System.Drawing.Image)
        Me.mnuFileNewEditor.Name = "mnuFileNewEditor"
        Me.mnuFileNewEditor.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNewEditor.Size = New System.Drawing.Size(245, 24)
        Me.mnuFileNewEditor.Text = "New Editor"
        '
        'mnuSep01
        '
        Me.mnuSep01.Name = "mnuSep01"
        Me.mnuSep01.Size = New System.Drawing.Size(242, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(245, 24)
        Me.mnuFileExit.Text = "E&xit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbar, Me.mnuViewStatusBar})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(53, 24)
        Me.ViewMenu.Text = "View"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.Checked = True
        Me.mnuViewToolbar.CheckOnClick = True
        Me.mnuViewToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(152, 24)
        Me.mnuViewToolbar.Text = "&Toolbar"
        '
        'mnuViewStatusBar
        '
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.CheckOnClick = True
        Me.mnuViewStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewStatusBar.Name = "mnuViewStatusBar"
        Me.mnuViewStatusBar.Size = New System.Drawing.Size(152, 24)
        Me.mnuViewStatusBar.Text = "&Status Bar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsClearHistory, Me.mnuToolsOptions, Me.mnuToolsConnectionStrings})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(57, 24)
        Me.ToolsMenu.Text = "To&ols"
        '
        'mnuToolsClearHistory
        '
        Me.mnuToolsClearHistory.Image = CType(resources.GetObject("mnuToolsClearHistory.Image"), System.Drawing.Image)
        Me.mnuToolsClearHistory.Name = "mnuToolsClearHistory"
        Me.mnuToolsClearHistory.Size = New System.Drawing.Size(226, 24)
        Me.mnuToolsClearHistory.Text = "Clear History"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Image = CType(resources.GetObject("mnuToolsOptions.Image"), System.Drawing.Image)
        Me.mnuToolsOptions.Name = "mnuToolsOptions"
        Me.mnuToolsOptions.Size = New System.Drawing.Size(226, 24)
        Me.mnuToolsOptions.Text = "Options"
        '
        'mnuToolsConnectionStrings
        '
        Me.mnuToolsConnectionStrings.Image = CType(resources.GetObject("mnuToolsConnectionStrings.Image"), System.Drawing.Image)
        Me.mnuToolsConnectionStrings.Name = "mnuToolsConnectionStrings"
        Me.mnuToolsConnectionStrings.Size = New System.Drawing.Size(226, 24)
        Me.mnuToolsConnectionStrings.Text = "Connection Strings"
        '
        'mnuWindows
        '
        Me.mnuWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowsCascade, Me.mnuWindowsVertical, Me.mnuWindowsHorizontal, Me.mnuWindowsCloseAll, Me.mnuWindowsArrangeIcons})
        Me.mnuWindows.Name = "mnuWindows"
        Me.mnuWindows.Size = New System.Drawing.Size(82, 24)
        Me.mnuWindows.Text = "&Windows"
        '
        'mnuWindowsCascade
        '
        Me.mnuWindowsCascade.Name = "mnuWindowsCascade"
        Me.mnuWindowsCascade.Size = New System.Drawing.Size(176, 24)
        Me.mnuWindowsCascade.Text = "&Cascade"
        '
        'mnuWindowsVertical
        '
        Me.mnuWindowsVertical.Name = "mnuWindowsVertical"
        Me.mnuWindowsVertical.Size = New System.Drawing.Size(176, 24)
        Me.mnuWindowsVertical.Text = "Tile &Vertical"
        '
        'mnuWindowsHorizontal
        '
        Me.mnuWindowsHorizontal.Name = "mnuWindowsHorizontal"
        Me.mnuWindowsHorizontal.Size = New System.Drawing.Size(176, 24)
        Me.mnuWindowsHorizontal.Text = "Tile &Horizontal"
        '
        'mnuWindowsCloseAll
        '
        Me.mnuWindowsCloseAll.Name = "mnuWindowsCloseAll"
        Me.mnuWindowsCloseAll.Size = New System.Drawing.Size(176, 24)
        Me.mnuWindowsCloseAll.Text = "C&lose All"
        '
        'mnuWindowsArrangeIcons
        '
        Me.mnuWindowsArrangeIcons.Name = "mnuWindowsArrangeIcons"
        Me.mnuWindowsArrangeIcons.Size = New System.Drawing.Size(176, 24)
        Me.mnuWindowsArrangeIcons.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpIndex, Me.ToolStripSeparator3, Me.mnuHelpAboutUs})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(53, 24)
        Me.HelpMenu.Text = "Help"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Image = CType(resources.GetObject("mnuHelpIndex.Image"), System.Drawing.Image)
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(150, 24)
        Me.mnuHelpIndex.Text = "Help Index"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(147, 6)
        '
        'mnuHelpAboutUs
        '
        Me.mnuHelpAboutUs.Image = CType(resources.GetObject("mnuHelpAboutUs.Image"), System.Drawing.Image)
        Me.mnuHelpAboutUs.Name = "mnuHelpAboutUs"
        Me.mnuHelpAboutUs.Size = New System.Drawing.Size(150, 24)
        Me.mnuHelpAboutUs.Text = "&About ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFileNewConnection, Me.tsbFileNewEditor, Me.tsbSep01, Me.tsbToolsClearHistory, Me.tsbToolsOptions, Me.tsbHelpIndex})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'tsbFileNewConnection
        '
        Me.tsbFileNewConnection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFileNewConnection.Image = CType(resources.GetObject("tsbFileNewConnection.Image"), System.Drawing.Image)
        Me.tsbFileNewConnection.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbFileNewConnection.Name = "tsbFileNewConnection"
        Me.tsbFileNewConnection.Size = New System.Drawing.Size(23, 22)
        Me.tsbFileNewConnection.Text = "New Connection"
        '
        'tsbFileNewEditor
        '
        Me.tsbFileNewEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFileNewEditor.Image = CType(resources.GetObject("tsbFileNewEditor.Image"), System.Drawing.Image)
        Me.tsbFileNewEditor.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbFileNewEditor.Name = "tsbFileNewEditor"
        Me.tsbFileNewEditor.Size = New System.Drawing.Size(23, 22)
        Me.tsbFileNewEditor.Text = "New Editor"
        '
        'tsbSep01
        '
        Me.tsbSep01.Name = "tsbSep01"
        Me.tsbSep01.Size = New System.Drawing.Size(6, 25)
        '
        'tsbToolsClearHistory
        '
        Me.tsbToolsClearHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbToolsClearHistory.Image = CType(resources.GetObject("tsbToolsClearHistory.Image"), System.Drawing.Image)
        Me.tsbToolsClearHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbToolsClearHistory.Name = "tsbToolsClearHistory"
        Me.tsbToolsClearHistory.Size = New System.Drawing.Size(23, 22)
        Me.tsbToolsClearHistory.Text = "Clear history"
        '
        'tsbToolsOptions
        '
        Me.tsbToolsOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbToolsOptions.Image = CType(resources.GetObject("tsbToolsOptions.Image"), System.Drawing.Image)
        Me.tsbToolsOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbToolsOptions.Name = "tsbToolsOptions"
        Me.tsbToolsOptions.Size = New System.Drawing.Size(23, 22)
        Me.tsbToolsOptions.Text = "Options"
        '
        'tsbHelpIndex
        '
        Me.tsbHelpIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelpIndex.Image = CType(resources.GetObject("tsbHelpIndex.Image"), System.Drawing.Image)
        Me.tsbHelpIndex.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbHelpIndex.Name = "tsbHelpIndex"
        Me.tsbHelpIndex.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelpIndex.Text = "Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 443)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(900, 25)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(219, 20)
        Me.ToolStripStatusLabel.Text = "Field Finder by BravoNor.com"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(900, 468)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "mdiMain"
        Me.Text = "WELDAZO Field Finder"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuHelpAboutUs As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindowsArrangeIcons As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindowsCloseAll As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindows As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindowsCascade As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindowsVertical As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuWindowsHorizontal As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuToolsClearHistory As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents tsbHelpIndex As System.Windows.Forms.ToolStripButton
Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
Friend WithEvents tsbFileNewConnection As System.Windows.Forms.ToolStripButton
Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
Friend WithEvents tsbFileNewEditor As System.Windows.Forms.ToolStripButton
Friend WithEvents tsbSep01 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuSep01 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuViewToolbar As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuViewStatusBar As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileNewConnection As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileNewEditor As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents mnuToolsOptions As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents tsbToolsClearHistory As System.Windows.Forms.ToolStripButton
Friend WithEvents tsbToolsOptions As System.Windows.Forms.ToolStripButton
Friend WithEvents mnuToolsConnectionStrings As System.Windows.Forms.ToolStripMenuItem

End Class

End Namespace
