' Shared helpers for a tab-based query interface. AddQueryPage builds a SqlTabPage from a query
' and connection string, adds it to the given TabControl, selects it and can run it at once.
' RemovePage detaches a page from its parent TabControl. GetHints supplies keyboard hint texts.
Imports FieldFinder.UserControls
Namespace BusinessLogic
Public Class CommonFunctions

    Public Shared Sub AddQueryPage(ByVal query As String, ByVal container As System.Windows.Forms.TabControl, ByVal connectionstring As String, Optional ByVal Run As Boolean = False)
        Dim oSqlQueryTab As New SqlTabPage

        oSqlQueryTab.ConnectionString = connectionstring
        ' The count is read before the page is added, so with two existing tabs the new one is
        ' titled "Query2.sql".
        oSqlQueryTab.Text = "Query" & container.TabCount.ToString() + ".sql"
        oSqlQueryTab.ContentText = query
        container.TabPages.Add(oSqlQueryTab)
        container.SelectedTab = oSqlQueryTab
        ' Run defaults to False, so the page is normally only opened and filled, not executed.
        If Run Then
            oSqlQueryTab.ExecuteQuery()
        End If

    End Sub
    ''' <summary>
    ''' Removes a page from its tab control. Under Mono, removing the page that holds the focus
    ''' throws in TabControl.OnEnter, so the focus moves to the tab control first.
    ''' </summary>
    Public Shared Sub RemovePage(ByVal page As TabPage)
        Dim pages As TabControl = TryCast(page.Parent, TabControl)
        ' A page without a TabControl parent is left as it is.
        If pages Is Nothing Then Exit Sub
        pages.Focus()
        pages.TabPages.Remove(page)
    End Sub
    Public Shared Sub NewQuery()

        System.Diagnostics.Debugger.Break()
    End Sub

    Public Shared Function GetHints() As List(Of System.String)
        ' A fresh list is built on each call, so callers may change it without affecting later
        ' calls.
        Dim hints As New List(Of String)

        hints.Add("CTRL+ENTER : maximize the screen. ")
        hints.Add("ALT+T : select search box. ")
        hints.Add("CTRL+T : select top 100 rows of the selected view/table. ")
        hints.Add("F4 : select your active connection. ")
        hints.Add("CTRL+N : open new navigator. ")

        Return hints

    End Function

End Class
End Namespace
