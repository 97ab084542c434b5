''' <summary>
''' The criteria dialog keeps its grid and its SearchCriteria in step.
''' </summary>
Public Class CriteriaDefinitionTests

    ''' <summary>
    ''' Fills the three inputs in the order a user would before pressing Add or Update: the
    ''' condition by its combo index (0 shows as "Contain", 1 as "Not contain"), the prefix that
    ''' joins the rule to the one before it, and the search text.
    ''' </summary>
    Private Shared Sub Enter(ByVal frm As frmCriteriaDefinition, ByVal condition As Integer, ByVal prefix As String, ByVal text As String)
        frm.cmbCondition.SelectedIndex = condition
        frm.cmbPrefix.Text = prefix
        frm.txtSearchText.Text = text
    End Sub

    <Fact>
    Public Sub AddUpdateDeleteAndClearAll()
        Using frm As New frmCriteriaDefinition
            frm.Show()
            Enter(frm, 0, "OR", "cust")
            frm.btnAdd.PerformClick()
            Enter(frm, 1, "AND", "tmp")
            frm.btnAdd.PerformClick()
            ' The first rule's OR is not printed, because the query starts with the first rule's
            ' condition. The second rule's AND joins the two rules.
            Assert.Equal("Contain 'cust' AND Not contain 'tmp'", frm.SearchCriteria.CriteriaQuery())
            Assert.Equal(2, frm.dgvCriteria.Rows.Count)

            ' With row 1 current, Update replaces the second rule in place instead of adding a
            ' third, so the row count stays at two.
            frm.dgvCriteria.CurrentCell = frm.dgvCriteria.Rows(1).Cells(0)
            Enter(frm, 0, "OR", "order")
            frm.btnUpdate.PerformClick()
            Assert.Equal("Contain 'cust' OR Contain 'order'", frm.SearchCriteria.CriteriaQuery())

            ' The last rule, which Mono's grid once kept a position past the end for.
            frm.dgvCriteria.CurrentCell = frm.dgvCriteria.Rows(1).Cells(0)
            frm.btnDelete.PerformClick()
            Assert.Equal(1, frm.dgvCriteria.Rows.Count)
            ' Deleting the second row leaves the first rule, read back through the object the row
            ' is bound to.
            Assert.Equal("cust", CType(frm.dgvCriteria.Rows(0).DataBoundItem, SearchCriteria.CriteriaRow).SearchText)

            frm.btnClearAll.PerformClick()
            Assert.Equal(0, frm.dgvCriteria.Rows.Count)
            Assert.Empty(frm.SearchCriteria.CriteriaCollection)
        End Using
    End Sub

    <Fact>
    Public Sub AddWithoutChoosingAConditionStoresContain()
        Using frm As New frmCriteriaDefinition
            frm.Show()
            frm.txtSearchText.Text = "abc"
            ' The condition combo is left untouched, and the stored rule still prints as Contain.
            frm.btnAdd.PerformClick()
            Assert.Equal("Contain 'abc'", frm.SearchCriteria.CriteriaQuery())
        End Using
    End Sub

End Class
