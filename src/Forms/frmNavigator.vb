Imports FieldFinder.BusinessLogic
Imports FieldFinder.UserControls
Imports FieldFinder.UserControls.ObjectTree

Namespace Forms
''' <summary>
''' The search window: the search panel on top, the object tree and its pages below. The tree's
''' context menu opens TemplateCollection's scripts and code for the selected node.
''' </summary>
Public Class frmNavigator

    ''' <summary>
    ''' Stays empty until a connection is chosen; Search asks for one while it is empty.
    ''' </summary>
    Private _ConnectionString As String = String.Empty

    ''' <summary>
    ''' Shown as the caption; a saved connection's colour becomes the search panel's back colour.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            ' The value is stored before the empty check, so it can be cleared without touching
            ' the caption or the colour.
            _ConnectionString = value
            If String.IsNullOrEmpty(value) Then Exit Property
            Me.Text = ConnectionStringCollection.ConnectionStringTitle(value)
            ' When several saved definitions share the string, the last one's colour wins. With no
            ' match, the back colour is left unchanged.
            For Each definition As ConnectionStringCollection.ConnectionStringDefinition In ConnectionStringCollection.GetAllConnectionStrings()
                If definition.ConnectionString = value Then SearchPanel.BackColor = Color.FromArgb(definition.Color)
            Next
        End Set
    End Property

    Private ReadOnly Property InitialCatalog() As String
        Get
            ' Recomputed on every read from the current connection string, then handed to each
            ' template call below.
            Return ConnectionStringCollection.GetCatalogByConnectionString(_ConnectionString)
        End Get
    End Property

#Region "Form Events"

    Private Sub frmNavigator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        tsslHint.HintCollection = CommonFunctions.GetHints()
    End Sub

    Private Sub frmNavigator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter toggles maximized and normal, Alt+T focuses the search text, Ctrl+T opens the
        ' top rows, F4 chooses a connection, and Ctrl+N opens another navigator.
        Select Case e.KeyCode
            Case Keys.Enter
                If e.Control Then
                    ' A minimized window counts as not maximized, so it becomes maximized.
                    Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
                    e.Handled = True
                End If
            Case Keys.T
                If e.Alt Then
                    SearchPanel.cmbSearchText.Focus()
                    e.Handled = True
                ElseIf e.Control Then
                    OpenTopRows()
                    e.Handled = True
                End If
            Case Keys.F4
                ' Modifiers are not checked here, so F4 with any modifier opens the connection
                ' choice.
                SelectConnection()
                e.Handled = True
            Case Keys.N
                If e.Control Then
                    ' The new window gets the same MDI parent but no connection string, so its
                    ' first search asks for one.
                    Dim oForm As New frmNavigator
                    oForm.MdiParent = Me.MdiParent
                    oForm.Show()
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub SearchPanel_SearchRequest(ByVal sender As Object) Handles SearchPanel.SearchRequest
        Search()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' frmConnectionStringMaintenance in select mode; True when a connection was chosen.
    ''' </summary>
    Private Function SelectConnection() As Boolean
        Dim oForm As New frmConnectionStringMaintenance
        oForm.SelectMode = True
        If oForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso oForm.ConnectionStringDefinition IsNot Nothing Then
            ' Setting the property rather than the field also updates the caption and the back
            ' colour. Cancel, or OK without a definition, leaves the current connection as it was
            ' and returns False.
            ConnectionString = oForm.ConnectionStringDefinition.ConnectionString
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' A String search needs its text; a search with no connection asks for one first.
    ''' </summary>
    Private Sub Search()
        ' SelectedIndex is compared with the enum's value, so the combo's items must be in
        ' SearchTypes order. A Criteria search may run with empty text.
        If SearchPanel.cmbSearchType.SelectedIndex = SearchCriteria.SearchTypes.String AndAlso SearchPanel.cmbSearchText.Text.Trim.Length = 0 Then
            MsgBox(My.Resources.rsMessages.MSG_EmptySearchText, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' When no connection is set and the user cancels the choice, nothing is searched.
        If _ConnectionString = String.Empty AndAlso Not SelectConnection() Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            ObjectExplorer.ConnectionString = _ConnectionString
            ObjectExplorer.Search(SearchPanel.GetSearchCriteria())
            ' Settings are saved only after a search that did not throw. Finally restores the
            ' cursor either way, while any exception still propagates.
            SearchPanel.SaveSettings()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The first 100 rows of the selected table or view, run at once.
    ''' </summary>
    Private Sub OpenTopRows()
        ' Any other kind of node does nothing. The node's Name serves as the table or view name.
        If TypeOf ObjectExplorer.SelectedNode Is TableNode Then
            CommonFunctions.AddQueryPage(TemplateCollection.Tables.Select(ObjectExplorer.SelectedNode.Name), tcPages, _ConnectionString, True)
        ElseIf TypeOf ObjectExplorer.SelectedNode Is ViewNode Then
            CommonFunctions.AddQueryPage(TemplateCollection.Views.Select(ObjectExplorer.SelectedNode.Name), tcPages, _ConnectionString, True)
        End If
    End Sub

    ''' <summary>
    ''' Generated VB code for the selected node, in a page named after it.
    ''' </summary>
    Private Sub AddCodePage(ByVal code As String)
        Dim oPage As New RichTextTabPage
        ' Expects a selected node; the menu handlers that call this run only after cmsNode_Opening
        ' has set one.
        oPage.Text = ObjectExplorer.SelectedNode.Name & ".vb"
        oPage.ContentText = code
        oPage.Syntax = RichTextTabPage.Syntaxes.VBNET
        tcPages.TabPages.Add(oPage)
        tcPages.SelectedTab = oPage
    End Sub

#End Region

#Region "Context Menu"

    ''' <summary>
    ''' Only the items that TemplateCollection holds for the selected kind of node are shown.
    ''' </summary>
    Private Sub cmsNode_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsNode.Opening
        ' A right click selects the node whose menu opens.
        Dim oNode As TreeNode = ObjectExplorer.GetNodeAt(ObjectExplorer.PointToClient(Control.MousePosition))
        ' When the click is not on a node, e.g. when the menu is opened from the keyboard, the
        ' current selection stays.
        If oNode IsNot Nothing Then ObjectExplorer.SelectedNode = oNode
        oNode = ObjectExplorer.SelectedNode
        Dim isTable As Boolean = TypeOf oNode Is TableNode
        Dim isProcedure As Boolean = TypeOf oNode Is ProcedureNode
        Dim isFunction As Boolean = TypeOf oNode Is FunctionNode
        Dim isView As Boolean = TypeOf oNode Is ViewNode
        Dim isColumn As Boolean = TypeOf oNode Is ColumnNode

        mnuSelect.Visible = isTable OrElse isView OrElse isColumn
        mnuCreateTemplate.Visible = isTable OrElse isProcedure OrElse isFunction OrElse isView
        mnuAddColumnTemplate.Visible = isColumn
        mnuModify.Visible = isProcedure OrElse isFunction
        mnuSaveProcedure.Visible = isTable
        mnuDataSetCode.Visible = isTable
        mnuDataSetCodeWithData.Visible = isTable
        mnuClassWithParameters.Visible = isProcedure
        mnuClassWithDataRow.Visible = isProcedure
        ' AndAlso skips the cast for nodes that are not tables, where CType would throw.
        mnuMatchingRows.Visible = isTable AndAlso CType(oNode, TableNode).IsData
        ' The menu does not open for other nodes, or for Nothing, where every TypeOf test is
        ' False.
        e.Cancel = Not (isTable OrElse isProcedure OrElse isFunction OrElse isView OrElse isColumn)
    End Sub

    Private Sub mnuSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelect.Click
        If TypeOf ObjectExplorer.SelectedNode Is ColumnNode Then
            Dim oNode As TreeNode = ObjectExplorer.SelectedNode
            ' The parent node's Name is taken as the table, and the query covers this one column.
            CommonFunctions.AddQueryPage(TemplateCollection.Columns.Select(oNode.Parent.Name, New String() {oNode.Name}), tcPages, _ConnectionString, True)
        Else
            OpenTopRows()
        End If
    End Sub

    Private Sub mnuCreateTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreateTemplate.Click
        Dim query As String = String.Empty
        ' Select Case True runs the first matching case. Any other node leaves query empty, and an
        ' empty page is still added.
        Select Case True
            Case TypeOf ObjectExplorer.SelectedNode Is TableNode : query = TemplateCollection.Tables.Create(InitialCatalog)
            Case TypeOf ObjectExplorer.SelectedNode Is ProcedureNode : query = TemplateCollection.Procedures.Create(InitialCatalog)
            Case TypeOf ObjectExplorer.SelectedNode Is FunctionNode : query = TemplateCollection.Functions.Create(InitialCatalog)
            Case TypeOf ObjectExplorer.SelectedNode Is ViewNode : query = TemplateCollection.Views.Create(InitialCatalog)
        End Select
        CommonFunctions.AddQueryPage(query, tcPages, _ConnectionString)
    End Sub

    Private Sub mnuAddColumnTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddColumnTemplate.Click
        ' Like the Create templates, this uses only the catalog, not the selected column's name.
        CommonFunctions.AddQueryPage(TemplateCollection.Columns.Create(InitialCatalog), tcPages, _ConnectionString)
    End Sub

    Private Sub mnuModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuModify.Click
        Dim name As String = ObjectExplorer.SelectedNode.Name
        ' The Else branch serves FunctionNode, since mnuModify is shown only for procedures and
        ' functions.
        If TypeOf ObjectExplorer.SelectedNode Is ProcedureNode Then
            CommonFunctions.AddQueryPage(TemplateCollection.Procedures.Modify(InitialCatalog, name, _ConnectionString), tcPages, _ConnectionString)
        Else
            CommonFunctions.AddQueryPage(TemplateCollection.Functions.Modify(InitialCatalog, name, _ConnectionString), tcPages, _ConnectionString)
        End If
    End Sub

    Private Sub mnuSaveProcedure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveProcedure.Click
        ' Reached only from table nodes, where the menu is visible. The table's name goes to
        ' Procedures.Save.
        CommonFunctions.AddQueryPage(TemplateCollection.Procedures.Save(InitialCatalog, ObjectExplorer.SelectedNode.Name, _ConnectionString), tcPages, _ConnectionString)
    End Sub

    Private Sub mnuDataSetCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataSetCode.Click
        ' The connection string lets the generator read the table; the result opens in a new .vb
        ' page.
        AddCodePage(TemplateCollection.Tables.GenerateDatasetForTable(InitialCatalog, ObjectExplorer.SelectedNode.Name, _ConnectionString))
    End Sub

    Private Sub mnuDataSetCodeWithData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataSetCodeWithData.Click
        AddCodePage(TemplateCollection.Tables.GenerateDatasetForTableData(InitialCatalog, ObjectExplorer.SelectedNode.Name, _ConnectionString))
    End Sub

    Private Sub mnuClassWithParameters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClassWithParameters.Click
        ' Like the class below, this is generated from the selected procedure and shown through
        ' AddCodePage.
        AddCodePage(TemplateCollection.Procedures.GenerateClassWithParameters(InitialCatalog, ObjectExplorer.SelectedNode.Name, _ConnectionString))
    End Sub

    Private Sub mnuClassWithDataRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClassWithDataRow.Click
        AddCodePage(TemplateCollection.Procedures.GenerateClassWithDataRow(InitialCatalog, ObjectExplorer.SelectedNode.Name, _ConnectionString))
    End Sub

    ''' <summary>
    ''' The rows of a data-marked table that match the search, in a grid window beside this one.
    ''' </summary>
    Private Sub mnuMatchingRows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMatchingRows.Click
        ' This cast holds because mnuMatchingRows is shown only for TableNode entries marked
        ' IsData.
        Dim oNode As TableNode = CType(ObjectExplorer.SelectedNode, TableNode)
        Dim oForm As New Form
        Dim grid As New DataGridView
        grid.Dock = DockStyle.Fill
        ' The grid is read-only, so the matching rows can be viewed but not edited.
        grid.ReadOnly = True
        grid.DataSource = oNode.SearchData()
        oForm.Controls.Add(grid)
        ' The caption joins the node's name with the connection's title.
        oForm.Text = oNode.Name & ConnectionStringCollection.ConnectionStringTitle(_ConnectionString)
        ' Sharing this window's MDI parent opens the grid as a sibling of the navigator.
        oForm.MdiParent = Me.MdiParent
        oForm.Show()
    End Sub

#End Region

End Class
End Namespace
