''' <summary>
''' The navigator window as File > New Connection opens it.
''' </summary>
Public Class NavigatorTests

    ''' <summary>
    ''' Puts the text in the search combo and raises the combo's private KeyDown handler with Enter,
    ''' the key that starts the search.
    ''' </summary>
    Private Shared Sub SearchFor(ByVal navigator As frmNavigator, ByVal text As String)
        navigator.SearchPanel.cmbSearchText.Text = text
        Raise(navigator.SearchPanel, "cmbSearchText_KeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Selects a child node by name under one top-level section. By the order asserted in the first
    ''' test, section 0 is Tables and section 1 is Procedures. The method returns the node the tree
    ''' reports as selected.
    ''' </summary>
    Private Shared Function SelectNode(ByVal navigator As frmNavigator, ByVal section As Integer, ByVal name As String) As TreeNode
        navigator.ObjectExplorer.SelectedNode = navigator.ObjectExplorer.Nodes(section).Nodes(name)
        Return navigator.ObjectExplorer.SelectedNode
    End Function

    <Fact>
    Public Sub SearchFillsTheTreeAndRemembersTheText()
        ClearRegistry()
        Using main As New mdiMain
            Dim navigator As frmNavigator = NewNavigator(main)
            ' The navigator's caption shows the server and catalog from the connection string.
            Assert.Equal(" [ 127.0.0.1 ] . [ SampleShop ] ", navigator.Text)
            SearchFor(navigator, "product")

            ' Four sections in this fixed order, which is what makes the section indexes passed to
            ' SelectNode meaningful.
            Assert.Equal("Tables,Procedures,Functions,Views", String.Join(",", navigator.ObjectExplorer.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
            Assert.Equal("Orders,Products", NodeNames(navigator.ObjectExplorer.Nodes(0).Nodes))
            ' The search text is remembered under the RecentList key named after the combo, and it
            ' is stored once.
            Dim recent As Microsoft.Win32.RegistryKey = RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.RecentList, "cmbSearchText")
            Assert.Equal({"product"}, recent.GetValueNames().Select(Function(n) recent.GetValue(n)))
            ' The child windows are disposed while main still exists, before the Using block
            ' disposes main.
            DisposeChildren(main)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlTOpensTheTablesFirstRowsInAQueryPage()
        ClearRegistry()
        Using main As New mdiMain
            Dim navigator As frmNavigator = NewNavigator(main)
            SearchFor(navigator, "customer")
            SelectNode(navigator, 0, "Customers")
            ' Ctrl+T on a selected table node opens a new query page and runs it.
            Raise(navigator, "frmNavigator_KeyDown", New KeyEventArgs(Keys.Control Or Keys.T))

            Dim page As SqlTabPage = Assert.IsType(Of SqlTabPage)(navigator.tcPages.SelectedTab)
            ' The generated query fetches at most 100 rows.
            Assert.Equal("SELECT TOP 100 * FROM Customers", page.ContentText.Trim)
            Dim container As QueryContainer = CType(page.Controls(0), QueryContainer)
            ' The status text counts result sets, then rows per set; Customers has three rows.
            Assert.Equal("Table Count = 1 ; Table(00) Rows = 3", container.lsslRecordCount.Text)
            DisposeChildren(main)
        End Using
    End Sub

    <Fact>
    Public Sub ContextMenuOpensScriptAndCodePages()
        ClearRegistry()
        Using main As New mdiMain
            Dim navigator As frmNavigator = NewNavigator(main)
            SearchFor(navigator, "customer")

            SelectNode(navigator, 1, "usp_CustomerOrderCount")
            ' Modify on a procedure node opens the procedure's script in a new page and selects
            ' that page.
            navigator.mnuModify.PerformClick()
            Dim script As SqlTabPage = Assert.IsType(Of SqlTabPage)(navigator.tcPages.SelectedTab)
            Assert.Contains("DROP PROCEDURE usp_CustomerOrderCount", script.ContentText)
            Assert.Contains("SELECT COUNT(*) INTO OrderCount", script.ContentText)

            SelectNode(navigator, 0, "Orders")
            ' DataSet Code on a table node opens a second kind of page, a rich text page set to
            ' VB.NET syntax.
            navigator.mnuDataSetCode.PerformClick()
            Dim code As RichTextTabPage = Assert.IsType(Of RichTextTabPage)(navigator.tcPages.SelectedTab)
            Assert.Equal(RichTextTabPage.Syntaxes.VBNET, code.Syntax)
            Assert.Contains("dc = New DataColumn(""Comment"") : dc.DataType = GetType(String)", code.ContentText)
            ' One page for each command run on this navigator.
            Assert.Equal(2, navigator.tcPages.TabCount)
            DisposeChildren(main)
        End Using
    End Sub

    <Fact>
    Public Sub MatchingRowsOfADataMarkedTableShowInAGridWindow()
        ClearRegistry()
        Using main As New mdiMain
            Dim navigator As frmNavigator = NewNavigator(main)
            ' The data box is ticked before the search, so table values are searched as well as
            ' names.
            navigator.SearchPanel.chkData.Checked = True
            ' A quote is searched as typed.
            SearchFor(navigator, "O'Brien")
            SelectNode(navigator, 0, "Orders")
            navigator.mnuMatchingRows.PerformClick()

            ' The matching rows open in a separate MDI child. Single checks that exactly one grid
            ' exists across all the children.
            Dim grid As DataGridView = main.MdiChildren.SelectMany(Function(f) f.Controls.OfType(Of DataGridView)()).Single()
            Dim rows As DataTable = CType(grid.DataSource, DataTable)
            ' Only the row whose Comment contains the quoted text comes back, so the quote was
            ' matched as a literal character.
            Assert.Equal("For Mr O'Brien", String.Join(",", rows.Rows.Cast(Of DataRow).Select(Function(r) r("Comment"))))
            DisposeChildren(main)
        End Using
    End Sub

End Class
