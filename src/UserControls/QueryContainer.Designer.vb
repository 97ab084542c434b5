Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryContainer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim cmpntrsrcmngr As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryContainer))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lsslRecordCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tsSearch = New System.Windows.Forms.ToolStrip
        Me.tsbCloseSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripLabel
        Me.tssSearchText = New System.Windows.Forms.ToolStripTextBox
        Me.tsbSearchNext = New System.Windows.Forms.ToolStripButton
        Me.tsbSearchPrevious = New System.Windows.Forms.ToolStripButton
        Me.tsbHighlightAll = New System.Windows.Forms.ToolStripButton
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbCloseQuery = New System.Windows.Forms.ToolStripButton
        Me.tsbSaveFile = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbRunQuery = New System.Windows.Forms.ToolStripButton
        Me.tcResult = New System.Windows.Forms.TabControl
        Me.myContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiRunQuery = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem
        Me.txtQuery = New UserControls.SQLRichTextBox
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tsSearch.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.myContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lsslRecordCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 285)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(704, 25)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lsslRecordCount
        '
        Me.lsslRecordCount.Name = "lsslRecordCount"
        Me.lsslRecordCount.Size = New System.Drawing.Size(13, 20)
        Me.lsslRecordCount.Text = " "
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tcResult)
        Me.SplitContainer1.Size = New System.Drawing.Size(704, 285)
        Me.SplitContainer1.SplitterDistance = 177
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtQuery)
        Me.Panel1.Controls.Add(Me.tsSearch)
        Me.Panel1.Controls.Add(Me.tsMain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(704, 177)
        Me.Panel1.TabIndex = 12
        '
        'tsSearch
        '
        Me.tsSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCloseSearch, Me.ToolStripSeparator6, Me.tssSearchText, Me.tsbSearchNext, Me.tsbSearchPrevious, Me.tsbHighlightAll})
        Me.tsSearch.Location = New System.Drawing.Point(0, 150)
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Size = New System.Drawing.Size(704, 27)
        Me.tsSearch.TabIndex = 14
        Me.tsSearch.Text = "ToolStrip2"
        '
        'tsbCloseSearch
        '
        Me.tsbCloseSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCloseSearch.Image = CType(cmpntrsrcmngr.GetObject("tsbCloseSearch.Image"), System.Drawing.Image)
        Me.tsbCloseSearch.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbCloseSearch.Name = "tsbCloseSearch"
        Me.tsbCloseSearch.Size = New System.Drawing.Size(23, 24)
        Me.tsbCloseSearch.Text = "Save"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(44, 24)
        Me.ToolStripSeparator6.Text = "Find :"
        '
        'tssSearchText
        '
        Me.tssSearchText.AutoSize = False
        Me.tssSearchText.Name = "tssSearchText"
        Me.tssSearchText.Size = New System.Drawing.Size(212, 27)
        '
        'tsbSearchNext
        '
        Me.tsbSearchNext.Image = CType(cmpntrsrcmngr.GetObject("tsbSearchNext.Image"), System.Drawing.Image)
        Me.tsbSearchNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchNext.Name = "tsbSearchNext"
        Me.tsbSearchNext.Size = New System.Drawing.Size(60, 24)
        Me.tsbSearchNext.Text = "&Next"
        '
        'tsbSearchPrevious
        '
        Me.tsbSearchPrevious.Image = CType(cmpntrsrcmngr.GetObject("tsbSearchPrevious.Image"), System.Drawing.Image)
        Me.tsbSearchPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchPrevious.Name = "tsbSearchPrevious"
        Me.tsbSearchPrevious.Size = New System.Drawing.Size(84, 24)
        Me.tsbSearchPrevious.Text = "&Previous"
        '
        'tsbHighlightAll
        '
        Me.tsbHighlightAll.Image = CType(cmpntrsrcmngr.GetObject("tsbHighlightAll.Image"), System.Drawing.Image)
        Me.tsbHighlightAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHighlightAll.Name = "tsbHighlightAll"
        Me.tsbHighlightAll.Size = New System.Drawing.Size(113, 24)
        Me.tsbHighlightAll.Text = "Highlight &All"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCloseQuery, Me.tsbSaveFile, Me.ToolStripButton2, Me.tsbSearch, Me.ToolStripSeparator4, Me.tsbRunQuery})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(704, 25)
        Me.tsMain.TabIndex = 12
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbCloseQuery
        '
        Me.tsbCloseQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCloseQuery.Image = CType(cmpntrsrcmngr.GetObject("tsbCloseQuery.Image"), System.Drawing.Image)
        Me.tsbCloseQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseQuery.Name = "tsbCloseQuery"
        Me.tsbCloseQuery.Size = New System.Drawing.Size(23, 22)
        Me.tsbCloseQuery.Text = "Close"
        '
        'tsbSaveFile
        '
        Me.tsbSaveFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveFile.Image = CType(cmpntrsrcmngr.GetObject("tsbSaveFile.Image"), System.Drawing.Image)
        Me.tsbSaveFile.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbSaveFile.Name = "tsbSaveFile"
        Me.tsbSaveFile.Size = New System.Drawing.Size(23, 22)
        Me.tsbSaveFile.Text = "Save"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbSearch
        '
        Me.tsbSearch.CheckOnClick = True
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(cmpntrsrcmngr.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(23, 22)
        Me.tsbSearch.Text = "Search (Ctrl+F)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbRunQuery
        '
        Me.tsbRunQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRunQuery.Image = CType(cmpntrsrcmngr.GetObject("tsbRunQuery.Image"), System.Drawing.Image)
        Me.tsbRunQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRunQuery.Name = "tsbRunQuery"
        Me.tsbRunQuery.Size = New System.Drawing.Size(23, 22)
        Me.tsbRunQuery.Text = "Run Selected Query (F5)"
        '
        'tcResult
        '
        Me.tcResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcResult.Location = New System.Drawing.Point(0, 0)
        Me.tcResult.Margin = New System.Windows.Forms.Padding(4)
        Me.tcResult.Name = "tcResult"
        Me.tcResult.SelectedIndex = 0
        Me.tcResult.Size = New System.Drawing.Size(704, 103)
        Me.tcResult.TabIndex = 0
        '
        'myContextMenuStrip
        '
        Me.myContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuDelete, Me.ToolStripSeparator5, Me.tsmiRunQuery, Me.ToolStripSeparator2, Me.tsmiSearch, Me.ToolStripSeparator3, Me.tsmiSave, Me.tsmiSaveAs, Me.ToolStripSeparator1, Me.tsmiClose})
        Me.myContextMenuStrip.Name = "ContextMenuStrip1"
        Me.myContextMenuStrip.Size = New System.Drawing.Size(221, 244)
        '
        'mnuCut
        '
        Me.mnuCut.Image = CType(cmpntrsrcmngr.GetObject("mnuCut.Image"), System.Drawing.Image)
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.Size = New System.Drawing.Size(220, 24)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = CType(cmpntrsrcmngr.GetObject("mnuCopy.Image"), System.Drawing.Image)
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(220, 24)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Image = CType(cmpntrsrcmngr.GetObject("mnuPaste.Image"), System.Drawing.Image)
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Size = New System.Drawing.Size(220, 24)
        Me.mnuPaste.Text = "Paste"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(220, 24)
        Me.mnuDelete.Text = "Delete"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(217, 6)
        '
        'tsmiRunQuery
        '
        Me.tsmiRunQuery.Image = CType(cmpntrsrcmngr.GetObject("tsmiRunQuery.Image"), System.Drawing.Image)
        Me.tsmiRunQuery.Name = "tsmiRunQuery"
        Me.tsmiRunQuery.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmiRunQuery.Size = New System.Drawing.Size(220, 24)
        Me.tsmiRunQuery.Text = "Run Selected Text"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(217, 6)
        '
        'tsmiSearch
        '
        Me.tsmiSearch.CheckOnClick = True
        Me.tsmiSearch.Image = CType(cmpntrsrcmngr.GetObject("tsmiSearch.Image"), System.Drawing.Image)
        Me.tsmiSearch.Name = "tsmiSearch"
        Me.tsmiSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiSearch.Size = New System.Drawing.Size(220, 24)
        Me.tsmiSearch.Text = "Search"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(217, 6)
        '
        'tsmiSave
        '
        Me.tsmiSave.Image = CType(cmpntrsrcmngr.GetObject("tsmiSave.Image"), System.Drawing.Image)
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.Size = New System.Drawing.Size(220, 24)
        Me.tsmiSave.Text = "Save"
        '
        'tsmiSaveAs
        '
        Me.tsmiSaveAs.Name = "tsmiSaveAs"
        Me.tsmiSaveAs.Size = New System.Drawing.Size(220, 24)
        Me.tsmiSaveAs.Text = "Save As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(217, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.tsmiClose.Size = New System.Drawing.Size(220, 24)
        Me.tsmiClose.Text = "Close"
        '
        'txtQuery
        '
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQuery.IsReadOnly = False
        Me.txtQuery.Location = New System.Drawing.Point(0, 25)
        Me.txtQuery.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(704, 125)
        Me.txtQuery.TabIndex = 15
        '
        'QueryContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.myContextMenuStrip
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "QueryContainer"
        Me.Size = New System.Drawing.Size(704, 310)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tsSearch.ResumeLayout(False)
        Me.tsSearch.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.myContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lsslRecordCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents myContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiRunQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcResult As System.Windows.Forms.TabControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRunQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtQuery As UserControls.SQLRichTextBox
    Friend WithEvents tsSearch As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCloseSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tssSearchText As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbSearchNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSearchPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHighlightAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCloseQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
