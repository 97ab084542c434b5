Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNavigator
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SearchPanel = New FieldFinder.UserControls.SearchPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ObjectExplorer = New FieldFinder.UserControls.ObjectTree.ObjectExplorer
        Me.tcPages = New System.Windows.Forms.TabControl
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslHint = New FieldFinder.UserControls.HintToolStripStatusLabel
        Me.cmsNode = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCreateTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddColumnTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModify = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveProcedure = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataSetCode = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataSetCodeWithData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClassWithParameters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClassWithDataRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMatchingRows = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.cmsNode.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchPanel
        '
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.ObjectExplorer)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tcPages)
        Me.SplitContainer1.Size = New System.Drawing.Size(760, 220)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 1
        '
        'ObjectExplorer
        '
        Me.ObjectExplorer.ContextMenuStrip = Me.cmsNode
        Me.ObjectExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObjectExplorer.HideSelection = False
        Me.ObjectExplorer.Name = "ObjectExplorer"
        Me.ObjectExplorer.TabIndex = 0
        '
        'tcPages
        '
        Me.tcPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcPages.Name = "tcPages"
        Me.tcPages.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslHint})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 2
        '
        'tsslHint
        '
        Me.tsslHint.Name = "tsslHint"
        '
        'cmsNode
        '
        Me.cmsNode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelect, Me.mnuCreateTemplate, Me.mnuAddColumnTemplate, Me.mnuModify, Me.mnuSaveProcedure, Me.mnuDataSetCode, Me.mnuDataSetCodeWithData, Me.mnuClassWithParameters, Me.mnuClassWithDataRow, Me.mnuMatchingRows})
        Me.cmsNode.Name = "cmsNode"
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Text = "Select top 100 rows"
        Me.mnuCreateTemplate.Name = "mnuCreateTemplate"
        Me.mnuCreateTemplate.Text = "Create template"
        Me.mnuAddColumnTemplate.Name = "mnuAddColumnTemplate"
        Me.mnuAddColumnTemplate.Text = "Add column template"
        Me.mnuModify.Name = "mnuModify"
        Me.mnuModify.Text = "Modify"
        Me.mnuSaveProcedure.Name = "mnuSaveProcedure"
        Me.mnuSaveProcedure.Text = "Save procedure"
        Me.mnuDataSetCode.Name = "mnuDataSetCode"
        Me.mnuDataSetCode.Text = "DataSet code"
        Me.mnuDataSetCodeWithData.Name = "mnuDataSetCodeWithData"
        Me.mnuDataSetCodeWithData.Text = "DataSet code with data"
        Me.mnuClassWithParameters.Name = "mnuClassWithParameters"
        Me.mnuClassWithParameters.Text = "Class with parameters"
        Me.mnuClassWithDataRow.Name = "mnuClassWithDataRow"
        Me.mnuClassWithDataRow.Text = "Class with a DataRow"
        Me.mnuMatchingRows.Name = "mnuMatchingRows"
        Me.mnuMatchingRows.Text = "Matching rows"
        '
        'frmNavigator
        '
        Me.ClientSize = New System.Drawing.Size(760, 330)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.SearchPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.KeyPreview = True
        Me.Name = "frmNavigator"
        Me.Text = "Navigator"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmsNode.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SearchPanel As FieldFinder.UserControls.SearchPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ObjectExplorer As FieldFinder.UserControls.ObjectTree.ObjectExplorer
    Friend WithEvents tcPages As System.Windows.Forms.TabControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslHint As FieldFinder.UserControls.HintToolStripStatusLabel
    Friend WithEvents cmsNode As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddColumnTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveProcedure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSetCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSetCodeWithData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClassWithParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClassWithDataRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMatchingRows As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
