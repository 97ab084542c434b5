Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchPanel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchPanel))
        Me.cmbSearchType = New System.Windows.Forms.ComboBox
        Me.cmbSearchCondition = New System.Windows.Forms.ComboBox
        Me.cmbSearchText = New MemComboBox
        Me.chkData = New System.Windows.Forms.CheckBox
        Me.chkTables = New System.Windows.Forms.CheckBox
        Me.chkFunctions = New System.Windows.Forms.CheckBox
        Me.chkViews = New System.Windows.Forms.CheckBox
        Me.chkProcedures = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmbSearchType
        '
        Me.cmbSearchType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSearchType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchType.Items.AddRange(New Object() {"Search String", "Search Criteria"})
        Me.cmbSearchType.Location = New System.Drawing.Point(7, 13)
        Me.cmbSearchType.Name = "cmbSearchType"
        Me.cmbSearchType.Size = New System.Drawing.Size(111, 21)
        Me.cmbSearchType.TabIndex = 31
        '
        'cmbSearchCondition
        '
        Me.cmbSearchCondition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearchCondition.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSearchCondition.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSearchCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchCondition.Items.AddRange(New Object() {"Contain", "Not Contain"})
        Me.cmbSearchCondition.Location = New System.Drawing.Point(680, 13)
        Me.cmbSearchCondition.Name = "cmbSearchCondition"
        Me.cmbSearchCondition.Size = New System.Drawing.Size(89, 21)
        Me.cmbSearchCondition.TabIndex = 30
        '
        'cmbSearchText
        '
        Me.cmbSearchText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearchText.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSearchText.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSearchText.DataSource = resources.GetObject("cmbSearchText.DataSource")
        Me.cmbSearchText.Location = New System.Drawing.Point(124, 13)
        Me.cmbSearchText.Name = "cmbSearchText"
        Me.cmbSearchText.Size = New System.Drawing.Size(550, 21)
        Me.cmbSearchText.TabIndex = 29
        '
        'chkData
        '
        Me.chkData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkData.AutoSize = True
        Me.chkData.ForeColor = System.Drawing.Color.Green
        Me.chkData.Location = New System.Drawing.Point(7, 56)
        Me.chkData.Name = "chkData"
        Me.chkData.Size = New System.Drawing.Size(121, 17)
        Me.chkData.TabIndex = 36
        Me.chkData.TabStop = False
        Me.chkData.Text = "Table - &Data ( slow )"
        Me.ToolTip1.SetToolTip(Me.chkData, "search data those aready exist in the database")
        Me.chkData.UseVisualStyleBackColor = True
        '
        'chkTables
        '
        Me.chkTables.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTables.AutoSize = True
        Me.chkTables.Checked = True
        Me.chkTables.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTables.Location = New System.Drawing.Point(7, 41)
        Me.chkTables.Name = "chkTables"
        Me.chkTables.Size = New System.Drawing.Size(89, 17)
        Me.chkTables.TabIndex = 32
        Me.chkTables.TabStop = False
        Me.chkTables.Text = "Table - Fields"
        Me.ToolTip1.SetToolTip(Me.chkTables, "search filed (column name) of all tables")
        Me.chkTables.UseVisualStyleBackColor = True
        '
        'chkFunctions
        '
        Me.chkFunctions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkFunctions.AutoSize = True
        Me.chkFunctions.Checked = True
        Me.chkFunctions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFunctions.Location = New System.Drawing.Point(260, 41)
        Me.chkFunctions.Name = "chkFunctions"
        Me.chkFunctions.Size = New System.Drawing.Size(72, 17)
        Me.chkFunctions.TabIndex = 34
        Me.chkFunctions.TabStop = False
        Me.chkFunctions.Text = "&Functions"
        Me.chkFunctions.UseVisualStyleBackColor = True
        '
        'chkViews
        '
        Me.chkViews.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkViews.AutoSize = True
        Me.chkViews.Checked = True
        Me.chkViews.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkViews.Location = New System.Drawing.Point(372, 41)
        Me.chkViews.Name = "chkViews"
        Me.chkViews.Size = New System.Drawing.Size(54, 17)
        Me.chkViews.TabIndex = 35
        Me.chkViews.TabStop = False
        Me.chkViews.Text = "&Views"
        Me.chkViews.UseVisualStyleBackColor = True
        '
        'chkProcedures
        '
        Me.chkProcedures.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkProcedures.AutoSize = True
        Me.chkProcedures.Checked = True
        Me.chkProcedures.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProcedures.Location = New System.Drawing.Point(140, 41)
        Me.chkProcedures.Name = "chkProcedures"
        Me.chkProcedures.Size = New System.Drawing.Size(80, 17)
        Me.chkProcedures.TabIndex = 33
        Me.chkProcedures.TabStop = False
        Me.chkProcedures.Text = "&Procedures"
        Me.chkProcedures.UseVisualStyleBackColor = True
        '
        'SearchPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbSearchText)
        Me.Controls.Add(Me.chkData)
        Me.Controls.Add(Me.chkTables)
        Me.Controls.Add(Me.chkFunctions)
        Me.Controls.Add(Me.chkViews)
        Me.Controls.Add(Me.chkProcedures)
        Me.Controls.Add(Me.cmbSearchType)
        Me.Controls.Add(Me.cmbSearchCondition)
        Me.Name = "SearchPanel"
        Me.Size = New System.Drawing.Size(772, 72)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearchCondition As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearchText As MemComboBox
    Friend WithEvents chkData As System.Windows.Forms.CheckBox
    Friend WithEvents chkTables As System.Windows.Forms.CheckBox
    Friend WithEvents chkFunctions As System.Windows.Forms.CheckBox
    Friend WithEvents chkViews As System.Windows.Forms.CheckBox
    Friend WithEvents chkProcedures As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
