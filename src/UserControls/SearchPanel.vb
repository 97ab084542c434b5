' Collects search input and builds a SearchCriteria for the host. Pressing Enter in the text box
' raises SearchRequest. On load, the type and condition drop-downs are filled from enum names,
' with underscores shown as spaces. Entering or clicking the text box, or changing the search
' type, reruns EnterSearchText. For the Criteria type, EnterSearchText opens a dialog and keeps
' its result in _SearchCriteria for the next GetSearchCriteria call.
Imports FieldFinder.BusinessLogic.SearchCriteria


Namespace UserControls
Public Class SearchPanel

    Public Event SearchRequest(ByVal sender As Object)
    Private _SearchCriteria As BusinessLogic.SearchCriteria

    Public Function GetSearchCriteria() As BusinessLogic.SearchCriteria
        Dim row As CriteriaRow

        ' The String search type builds fresh criteria with a single row on every call. The
        ' Criteria type reuses _SearchCriteria, which the criteria dialog in EnterSearchText must
        ' have set first.
        If Me.cmbSearchType.SelectedIndex = SearchTypes.String Then
            _SearchCriteria = New BusinessLogic.SearchCriteria()
            row = New CriteriaRow()
            row.Condition = CType(Me.cmbSearchCondition.SelectedIndex, CriteriaRow.SearchConditions)
            row.Prefix = String.Empty
            row.SearchText = cmbSearchText.Text
            _SearchCriteria.AddCriteria(row)
        End If
        ' The object-type flags are copied on every call for either search type, so checkbox
        ' changes made after the dialog closes still take effect.
        _SearchCriteria.SearchData = Me.chkData.Checked
        _SearchCriteria.SearchFunctions = Me.chkFunctions.Checked
        _SearchCriteria.SearchProcedures = Me.chkProcedures.Checked
        _SearchCriteria.SearchTables = Me.chkTables.Checked
        _SearchCriteria.SearchViews = Me.chkViews.Checked
        Return _SearchCriteria

    End Function


    Public Sub SaveSettings()
        ' Pairs with the LoadData call in Load_Lookups, which reloads the box's entries.
        Me.cmbSearchText.SaveData(False)
    End Sub

    Private Sub Load_Lookups()
        Dim sType As String
        Dim sCondition As String

        cmbSearchText.LoadData()
        ' With -1 the box starts with no history entry selected.
        cmbSearchText.SelectedIndex = -1
        Me.cmbSearchType.Items.Clear()
        ' GetNames lists names in value order. SelectedIndex is later cast straight to the enum,
        ' so each item's position stands for its enum value.
        For Each sType In [Enum].GetNames(GetType(SearchTypes))
            Me.cmbSearchType.Items.Add(sType.Replace("_", Space(1)))
        Next sType
        Me.cmbSearchType.SelectedIndex = SearchTypes.String
        Me.cmbSearchCondition.Items.Clear()
        For Each sCondition In [Enum].GetNames(GetType(CriteriaRow.SearchConditions))
            Me.cmbSearchCondition.Items.Add(sCondition.Replace("_", Space(1)))
        Next sCondition
        Me.cmbSearchCondition.SelectedIndex = CriteriaRow.SearchConditions.Contain
    End Sub

    ''' <summary>
    ''' In String mode the box goes back to a DropDown for free text. In Criteria mode the box
    ''' becomes Simple. The dialog is then shown modally, seeded with the current criteria, and its
    ''' result is kept. The criteria's query text is shown in the box. Because this runs on Enter
    ''' and MouseClick as well, each focus or click in Criteria mode reopens the dialog.
    ''' </summary>
    Private Sub EnterSearchText()
        Select Case CType(Me.cmbSearchType.SelectedIndex, SearchTypes)
            Case (SearchTypes.String)
                Me.cmbSearchText.DropDownStyle = ComboBoxStyle.DropDown
            Case (SearchTypes.Criteria)
                Me.cmbSearchText.DropDownStyle = ComboBoxStyle.Simple
                Dim frm As New FieldFinder.Forms.frmCriteriaDefinition()
                frm.SearchCriteria = Me._SearchCriteria
                frm.ShowDialog()
                Me._SearchCriteria = frm.SearchCriteria
                Me.cmbSearchText.Text = frm.SearchCriteria.CriteriaQuery()
                frm.Dispose()
        End Select
        Me.Refresh()
    End Sub

    Private Sub SearchPanel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Load_Lookups()
    End Sub

    Private Sub SearchPanel_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' The height is pinned at 88 on every resize, so only the width follows the layout.
        Me.Height = 88
    End Sub
    Private Sub cmbSearchText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchText.Enter
        Me.EnterSearchText()
    End Sub


    Private Sub cmbSearchText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSearchText.KeyDown
        If e.KeyCode = Keys.Enter Then
            RaiseEvent SearchRequest(Me)
            ' Marking the key handled stops the combo box from doing its own processing of Enter.
            e.Handled = True
        End If
    End Sub

    Private Sub cmbSearchText_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbSearchText.MouseClick
        Me.EnterSearchText()
    End Sub

    Private Sub cmbSearchType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchType.SelectedIndexChanged
        Me.EnterSearchText()
    End Sub

    Private Sub cmbSearchText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbSearchText.MouseDown
    End Sub

End Class
End Namespace
