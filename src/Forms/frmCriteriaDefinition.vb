' Lets the user build and edit a list of search criteria shown in a grid. On load, the condition
' combo box is filled from the SearchConditions enum, and the grid is bound to
' SearchCriteria.CriteriaCollection. If the caller set no SearchCriteria, an empty one is created.
' Clicking a row copies its values into the editors. Add, update, delete and clear-all change the
' collection, then rebind the grid.
Namespace Forms
Public Class frmCriteriaDefinition

    ''' <summary>
    ''' Set this before the form loads to edit existing criteria. If it is left Nothing,
    ''' Load_Datagrid creates an empty one, which the button handlers then use.
    ''' </summary>
    Public SearchCriteria As BusinessLogic.SearchCriteria = Nothing

    Private Sub frmCriteriaDefinition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' populates lockups like comboboxes and listboxes at beginning
        Load_Lookups()

        ' loads datagrid with the current set of search criteria
        Load_Datagrid()
    End Sub

    Private Sub Load_Lookups()
        'Add list of search conditions to the condition combobox
        cmbCondition.Items.Clear()

        ' The list position of each name is later stored as the row's Condition, and Condition is
        ' written back as SelectedIndex. So an item's index stands for that enum value.
        For Each EnumItem As String In [Enum].GetNames(GetType(BusinessLogic.SearchCriteria.CriteriaRow.SearchConditions))
            ' Underscores in enum names show as spaces, so a name like A_B appears as "A B".
            cmbCondition.Items.Add(EnumItem.Replace("_", Space(1)))
        Next
        cmbCondition.SelectedIndex = BusinessLogic.SearchCriteria.CriteriaRow.SearchConditions.Contain
    End Sub

    Private Sub Load_Datagrid()
        If SearchCriteria Is Nothing Then
            SearchCriteria = New BusinessLogic.SearchCriteria
        End If

        dgvCriteria.DataSource = SearchCriteria.CriteriaCollection
    End Sub

    Private Sub dgvCriteria_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCriteria.CellClick
        If dgvCriteria.CurrentRow Is Nothing Then Exit Sub

        ' DataBoundItem is the CriteriaRow object held in the collection, not a copy made by the
        ' grid.
        Dim criteriaRow As FieldFinder.BusinessLogic.SearchCriteria.CriteriaRow = dgvCriteria.CurrentRow.DataBoundItem

        cmbCondition.SelectedIndex = criteriaRow.Condition
        cmbPrefix.Text = criteriaRow.Prefix
        txtSearchText.Text = criteriaRow.SearchText
    End Sub

    Private Sub dgvCriteria_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCriteria.CellContentClick

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim criteriaRow As New BusinessLogic.SearchCriteria.CriteriaRow

        ' The condition box starts at Contain, so a condition is always chosen.
        criteriaRow.Condition = cmbCondition.SelectedIndex
        criteriaRow.Prefix = cmbPrefix.Text
        criteriaRow.SearchText = txtSearchText.Text

        ' first search criterion item shouldn't have prefix (and/or)
        If SearchCriteria Is Nothing OrElse SearchCriteria.CriteriaCollection.Count = 0 Then
            criteriaRow.Prefix = String.Empty
        End If

        ' An empty collection reaches this point with a blank prefix, so the first criterion never
        ' starts with and/or.
        SearchCriteria.AddCriteria(criteriaRow)

        ' force the datagrid to be reloaded
        dgvCriteria.DataSource = Nothing
        ' Setting DataSource to Nothing first makes the grid rebind. Assigning the same collection
        ' again would not show the change.
        dgvCriteria.DataSource = SearchCriteria.CriteriaCollection

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgvCriteria.CurrentRow Is Nothing Then Exit Sub

        ' The bound object is edited in place, so no call on SearchCriteria is needed before the
        ' rebind.
        Dim criteriaRow As BusinessLogic.SearchCriteria.CriteriaRow = dgvCriteria.CurrentRow.DataBoundItem

        criteriaRow.Condition = cmbCondition.SelectedIndex
        criteriaRow.Prefix = cmbPrefix.Text
        criteriaRow.SearchText = txtSearchText.Text

        ' first search criterion item shouldn't have prefix (and/or)
        If dgvCriteria.CurrentRow.Index = 0 Then
            criteriaRow.Prefix = String.Empty
        End If

        ' force the datagrid to be reloaded
        dgvCriteria.DataSource = Nothing
        dgvCriteria.DataSource = SearchCriteria.CriteriaCollection
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgvCriteria.CurrentRow Is Nothing Then Exit Sub

        ' The row's bound CriteriaRow is passed, so that object is the one removed.
        SearchCriteria.RemoveCriteria(dgvCriteria.CurrentRow.DataBoundItem)

        dgvCriteria.DataSource = Nothing
        dgvCriteria.DataSource = SearchCriteria.CriteriaCollection
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' After this the collection is empty, so the next added row gets a blank prefix.
        SearchCriteria.ClearAll()

        dgvCriteria.DataSource = Nothing
        dgvCriteria.DataSource = SearchCriteria.CriteriaCollection
    End Sub
End Class
End Namespace
