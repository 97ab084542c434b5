Imports UIControls.TextEditor.Document

''' <summary>
''' A query page, as CommonFunctions.AddQueryPage opens it in a navigator's tab control.
''' </summary>
Public Class QueryPageTests

    ''' <summary>
    ''' A shown form whose tab control holds the new page; the test disposes the form itself.
    ''' </summary>
    Private Shared Function OpenPage(ByVal query As String, ByVal run As Boolean) As QueryContainer
        ' The tab control must belong to a shown form before the page is added.
        Dim pages As TabControl = ShownTabControl()
        ' With run True the query is executed at once; with False the text is only loaded into the
        ' page.
        CommonFunctions.AddQueryPage(query, pages, ConnectionString, run)
        ' The new page becomes the selected tab, and its first control is the query container.
        Return CType(pages.SelectedTab.Controls(0), QueryContainer)
    End Function

    ''' <summary>
    ''' The form is left shown and undisposed. Each caller disposes it through FindForm in a Using
    ''' block.
    ''' </summary>
    Private Shared Function ShownTabControl() As TabControl
        Dim frm As New Form
        Dim pages As New TabControl
        pages.Dock = DockStyle.Fill
        frm.Controls.Add(pages)
        frm.Show()
        Return pages
    End Function

    Private Shared Function Marked(ByVal container As QueryContainer) As String
        ' Lists each marker as "offset+length" in marker order, joined with commas. The result is
        ' an empty string when nothing is marked.
        Return String.Join(",", container.txtQuery.Document.MarkerStrategy.Markers.Select(Function(m) m.Offset.ToString & "+" & m.Length.ToString))
    End Function

    <Fact>
    Public Sub RunShowsTheRowsOrTheServersError()
        Dim container As QueryContainer = OpenPage("SELECT * FROM Products WHERE Price > 5", True)
        ' Disposing the found form also disposes the tab control and the page inside it.
        Using container.FindForm()
            ' The filter leaves two of the three products.
            Assert.Equal("Table Count = 1 ; Table(00) Rows = 2", container.lsslRecordCount.Text)
            ' After a successful run the first result tab is selected and the results panel is not
            ' collapsed.
            Assert.Same(container.tcResult.SelectedTab, container.tcResult.TabPages(0))
            Assert.False(container.SplitContainer1.Panel2Collapsed)

            ' A failed run selects a tab titled "Error" that shows the server's message, and the
            ' count falls back to "Table Count = 0".
            container.Text = "SELECT * FROM NoSuchTable"
            container.tsmiRunQuery.PerformClick()
            Assert.Equal("Error", container.tcResult.SelectedTab.Text)
            Assert.Contains("NoSuchTable", container.tcResult.SelectedTab.Controls(0).Text)
            Assert.Equal("Table Count = 0", container.lsslRecordCount.Text)

            ' Two result sets: the grid shows the first.
            container.Text = "SELECT * FROM Products; SELECT * FROM Customers"
            container.tsmiRunQuery.PerformClick()
            ' Each result set gets its own row count in the status text. The grid keeps only the
            ' first set, so its first row is a product.
            Assert.Equal("Table Count = 2 ; Table(00) Rows = 3 ; Table(01) Rows = 3", container.lsslRecordCount.Text)
            Assert.Equal("Blue Teapot", Control(Of DataGridView)(container, "grdResult").Rows(0).Cells("ProductName").Value)
        End Using
    End Sub

    <Fact>
    Public Sub FindNextPreviousAndHighlightMarkTheText()
        Dim container As QueryContainer = OpenPage("select a from b where a = 1 and a > 0", False)
        Using container.FindForm()
            ' The form's width is set before the search box opens; at a width of 1000 the box
            ' comes out 212 wide.
            container.FindForm().Width = 1000
            container.tsbSearch.PerformClick()
            Assert.Equal(212, container.tssSearchText.Bounds.Width)
            container.tssSearchText.Text = "a"
            container.tsbSearchNext.PerformClick()
            ' In "select a from b where a = 1 and a > 0" the letter a sits at offsets 7, 22, 28
            ' (inside "and") and 32. Next marks one match at a time, starting from 7.
            Assert.Equal("7+1", Marked(container))
            container.tsbSearchNext.PerformClick()
            Assert.Equal("22+1", Marked(container))
            ' The first Previous after two Nexts still marks 22, and only the second Previous
            ' moves back to 7.
            container.tsbSearchPrevious.PerformClick()
            Assert.Equal("22+1", Marked(container))
            container.tsbSearchPrevious.PerformClick()
            Assert.Equal("7+1", Marked(container))
            container.tsbHighlightAll.PerformClick()
            ' Highlight All marks every match at once, including the a inside "and".
            Assert.Equal("7+1,22+1,28+1,32+1", Marked(container))

            ' Text that does not occur marks nothing.
            container.tssSearchText.Text = "zzz"
            container.tsbSearchNext.PerformClick()
            Assert.Equal("", Marked(container))
            container.tsbHighlightAll.PerformClick()
            Assert.Equal("", Marked(container))

            ' The argument is split on ';' and every occurrence of each term is marked: "where" at
            ' 16 with length 5, and "1" at 26. The search box is left holding the last term.
            container.HighlightText("where;1")
            Assert.Equal("16+5,26+1", Marked(container))
            Assert.Equal("1", container.tssSearchText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheTextAgainAfterAnEdit()
        Dim container As QueryContainer = OpenPage("SELECT 1", False)
        ' GetTempFileName creates an empty file, which is deleted only after the form has been
        ' disposed.
        Dim path As String = IO.Path.GetTempFileName()
        Using container.FindForm()
            ' The file that Save As would have chosen.
            container.GetType().GetField("_FileName", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(container, path)
            ' The first Save writes the text the page opened with. The second Save, after the
            ' edit, replaces the file's content instead of adding to it.
            container.tsmiSave.PerformClick()
            Assert.Equal("SELECT 1", IO.File.ReadAllText(path))
            container.Text = "SELECT 2"
            container.tsmiSave.PerformClick()
            Assert.Equal("SELECT 2", IO.File.ReadAllText(path))
        End Using
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub EscapeClosesThePage()
        Dim container As QueryContainer = OpenPage("SELECT 1", True)
        ' The page and its tab control are taken before Escape, because Escape removes the page
        ' from the tab control.
        Dim page As Control = container.Parent
        Dim pages As TabControl = CType(page.Parent, TabControl)
        Using container.FindForm()
            ' The focus inside the page that goes.
            Control(Of DataGridView)(container, "grdResult").Focus()
            Raise(container, "grdResult_KeyDown", New KeyEventArgs(Keys.Escape))
            ' Escape on the result grid removes the whole page. The removed page is then disposed
            ' by hand, because removing a control from its parent does not dispose it.
            Assert.Equal(0, pages.TabCount)
            page.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub CloseRemovesACodePage()
        ' Built as frmNavigator.AddCodePage builds it.
        Dim pages As TabControl = ShownTabControl()
        ' The page holds a query container as its first control, and that container's Close item
        ' removes the page from its tab control.
        Dim page As New RichTextTabPage
        page.Text = "Customers.vb"
        page.ContentText = "Public Class Customers"
        page.Syntax = RichTextTabPage.Syntaxes.VBNET
        pages.TabPages.Add(page)
        Using pages.FindForm()
            CType(page.Controls(0), QueryContainer).tsmiClose.PerformClick()
            Assert.Equal(0, pages.TabCount)
            page.Dispose()
        End Using
    End Sub

End Class
