' Hosts a SQL editor with a result area below it: the editor text can be loaded from and saved to
' a file, run against a SQL Server connection, and searched with coloured markers. ExecuteQuery
' fills a DataSet through SqlDataAdapter and shows either the first table in a grid or the
' exception message, each on its own tab page that is added to tcResult on first use. The search
' buttons, the highlight-all button and HighlightText share GetIndex, which matches
' case-insensitively and wraps around the text. Each marker they add goes into markList so that
' ClearSearchResult can remove it before the next search. _FileSaved and _FileName together decide
' whether Save writes and whether it asks for a path.
Imports UIControls.TextEditor
Imports UIControls.TextEditor.Document
Imports System.IO

Namespace UserControls
Public Class QueryContainer
    Inherits UserControl

#Region "Member"
    ''' <summary>
    ''' An empty value means no database has been chosen yet, which makes ExecuteQuery ask for one
    ''' before running.
    ''' </summary>
    Dim _ConnectionString As String = ""
    Private Enum SearchTypes
        HighlightAll
        [Next]
        Previous
    End Enum
    Public Event CloseRequest()
    ''' <summary>
    ''' The grid, error box and both tab pages are built in code rather than placed on the form; the
    ''' Prepare methods called from Load attach them to their parents.
    ''' </summary>
    Private WithEvents grdResult As New DataGridView
    Private WithEvents txtError As New RichTextBox
    Private WithEvents tpError As New TabPage("Error")
    Private WithEvents tpResult As New TabPage("Result")
    Private _FileName As String = ""
    Private _FileSaved As Boolean = False
    ''' <summary>
    ''' Holds only the markers this control added, so ClearSearchResult can remove exactly those
    ''' from the editor's document.
    ''' </summary>
    Private markList As New List(Of TextMarker)

#End Region ' Member

#Region "Properties"

    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get

        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the editor's text, not a caption; setting it fires the editor's TextChanged
    ''' handler, which marks the content as unsaved.
    ''' </summary>
    Public Property Text() As String
        Get
            Return txtQuery.Text
        End Get
        Set(ByVal value As String)
            txtQuery.Text = value
        End Set
    End Property

#End Region

#Region "Public Method"

    ''' <summary>
    ''' Blank or whitespace-only text is ignored here without the message box ExecuteQuery would
    ''' show.
    ''' </summary>
    Public Sub Run()
        If Not txtQuery.Text.Trim() = String.Empty Then
            ExecuteQuery()
        End If
    End Sub
    Public Sub OpenFile()
        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ofd.Filter = "SQL Files (*.sql)|*.sql|All Files (*.*)|*.*"

        If ofd.ShowDialog(Me) = DialogResult.OK Then
            _FileName = ofd.FileName
            Dim readFile As StreamReader = New StreamReader(_FileName)
            Dim reader As New BinaryReader(readFile.BaseStream)
            ' A VB array bound is the upper index, so this holds Length + 1 bytes; only the count
            ' actually read is decoded below.
            Dim data(CInt(readFile.BaseStream.Length())) As Byte
            Dim count As Integer = reader.Read(data, 0, data.Length)
            reader.Close()
            readFile.Close()
            txtQuery.Text = System.Text.Encoding.UTF8.GetString(data, 0, count)
            ' Set after the text is loaded, because loading fires TextChanged, which had just
            ' cleared the flag.
            _FileSaved = True
        End If
    End Sub
    Public Sub ExecuteQuery()
        Me.Cursor = Cursors.WaitCursor
        txtError.Text = ""

        Try

            If txtQuery.Text.Trim = String.Empty Then
                MessageBox.Show("Please type in a query to execute.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning inside Try still runs Finally, so the wait cursor is reset on every
                ' early exit.
                Return
            End If
            If _ConnectionString = String.Empty Then
                If MessageBox.Show("The database hasn't been chosen, press OK to select a database.", "Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                    Dim fm As New Forms.frmConnectionStringMaintenance
                    If fm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        _ConnectionString = fm.ConnectionStringDefinition.ConnectionString
                        ' The hosting page's caption names the database; the query text stays as typed.
                        Me.Parent.Text = Me.Parent.Text & " - {" & fm.ConnectionStringDefinition.InitialCatalog.Trim & "}"
                    Else
                        ' Cancelling the connection dialog leaves the connection string empty, so
                        ' the next run asks again.
                        Return
                    End If
                Else
                    Return
                End If
            End If


            Dim result As New DataSet
            ' The adapter opens and closes its own connection during Fill; each result set the
            ' query returns becomes one table in the DataSet.
            Dim DA As New SqlClient.SqlDataAdapter(txtQuery.Text, _ConnectionString)
            DA.Fill(result)

            ' Cleared first so the grid never shows the previous run's data alongside a new
            ' binding.
            grdResult.DataSource = Nothing
            If Not result Is Nothing Then
                ' With one result set or several, the grid binds to the first table; the record
                ' count below lists every one. With none, it gets the whole DataSet.
                If result.Tables.Count >= 1 Then
                    grdResult.DataSource = result.Tables(0)
                Else
                    grdResult.DataSource = result
                End If
            End If

            'Show tab page.
            If tcResult.TabPages.IndexOf(tpResult) < 0 Then
                ' The result page is added to tcResult only on the first successful run and is
                ' then reused.
                tcResult.TabPages.Add(tpResult)
            End If
            tcResult.SelectedTab = tpResult

            'Show result panel.
            SplitContainer1.Panel2Collapsed = False

            'Record count
            lsslRecordCount.Text = "Table Count = 0"
            If Not result Is Nothing Then
                ' For two result sets with 3 and 0 rows this reads "Table Count = 2 ; Table(00)
                ' Rows = 3 ; Table(01) Rows = 0".
                lsslRecordCount.Text = "Table Count = " & result.Tables.Count.ToString
                For i As Integer = 0 To result.Tables.Count - 1
                    lsslRecordCount.Text = lsslRecordCount.Text & " ; Table(" & Format(i, "00") & ") Rows = " & result.Tables(i).Rows.Count.ToString
                Next
            End If

        Catch ex As Exception
            ' Any failure, whether it comes from connecting or from the SQL itself, lands here;
            ' the grid keeps whatever it showed before, and the error page is added once and
            ' selected.
            If tcResult.TabPages.IndexOf(tpError) < 0 Then
                tcResult.TabPages.Add(tpError)
            End If
            tcResult.SelectedTab = tpError

            'Show result panel.
            SplitContainer1.Panel2Collapsed = False

            'Show error
            txtError.Text = ex.Message

            'Record count
            lsslRecordCount.Text = "Table Count = 0"

        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Sub

#End Region

#Region "Handle"

    Private Sub tsmiClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClose.Click
        'Get parent.
        Dim ctp As TabPage = TryCast(Me.Parent, TabPage)
        ' Does nothing when the control is not hosted directly in a tab page.
        If ctp Is Nothing Then Exit Sub
        ' The query or code is closed by removing its hosting tab page (a SqlTabPage or a
        ' RichTextTabPage) from that page's parent TabControl.
        BusinessLogic.CommonFunctions.RemovePage(ctp)
    End Sub
    Private Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSave.Click
        ' Save writes only while _FileSaved is False. It is set True by OpenFile and after each
        ' save, and an edit or Save As clears it.
        If Not _FileSaved Then
            SaveText()
        End If
    End Sub
    Private Sub txtQuery_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuery.TextChanged
        ' An edit makes the next Save write the text again.
        _FileSaved = False
    End Sub
    Private Sub tsmiSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveAs.Click
        ' Clearing the name forces SaveText to show the file dialog, even for a file opened or
        ' saved before.
        _FileSaved = False
        _FileName = ""
        SaveText()
    End Sub
    Private Sub tsmiRunQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRunQuery.Click
        ExecuteQuery()
    End Sub
    Private Sub tsmiSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSearch.Click
        ' The search strip's visibility follows the menu item's checked state; the toolbar's
        ' search and close-search buttons both click this item so that state lives in one place.
        tsSearch.Visible = tsmiSearch.Checked
        If tsSearch.Visible = True Then
            tsSearch.Focus()
        End If
    End Sub
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        tsmiSearch.PerformClick()
    End Sub
    Private Sub tsbCloseSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCloseSearch.Click
        tsmiSearch.PerformClick()
    End Sub
    Private Sub tsbRunQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRunQuery.Click
        tsmiRunQuery.PerformClick()
    End Sub
    Private Sub tsbCloseQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCloseQuery.Click
        tsmiClose.PerformClick()
    End Sub
    Private Sub tsbSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveFile.Click
        tsmiSave.PerformClick()
    End Sub
    Private Sub tsbSearchPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchPrevious.Click
        ClearSearchResult()

        Dim CaretPos As TextLocation = Me.txtQuery.ActiveTextAreaControl.Caret.Position
        Dim Index As Integer = txtQuery.Document.PositionToOffset(CaretPos)
        Dim SearchString As String = tssSearchText.Text
        ' Going back searches only the text before the caret. In "select a from a" with "a" and
        ' the caret at 15, the match at 14 is marked and the caret moves to 14. The next press
        ' finds 7, and the one after that wraps back to 14.
        Index = GetIndex(SearchString, Index, False)


        ' Index is -1 when nothing matches: nothing is marked, and the caret stays where it was.
        If Index >= 0 Then
            Dim m As New TextMarker(Index, SearchString.Length, TextMarkerType.SolidBlock, Color.LightGreen)
            txtQuery.Document.MarkerStrategy.AddMarker(m)

            'Save mark to list
            markList.Add(m)

            ' The caret goes to the start of the match so the next backward search excludes it.
            Me.txtQuery.ActiveTextAreaControl.Caret.Position = txtQuery.Document.OffsetToPosition(Index)
        End If

        txtQuery.Refresh()

    End Sub
    Private Sub tsbSearchNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchNext.Click
        ClearSearchResult()

        Dim CaretPos As TextLocation = Me.txtQuery.ActiveTextAreaControl.Caret.Position
        Dim Index As Integer = txtQuery.Document.PositionToOffset(CaretPos)
        Dim SearchString As String = tssSearchText.Text
        ' Going forward searches from the caret. In "select a from a" with "a" and the caret at 0,
        ' this finds 7 and then 14; from 15 nothing is found, so the search wraps to 7.
        Index = GetIndex(SearchString, Index, True)


        If Index >= 0 Then
            Dim m As New TextMarker(Index, SearchString.Length, TextMarkerType.SolidBlock, Color.LightGreen)
            txtQuery.Document.MarkerStrategy.AddMarker(m)

            'Save mark to list
            markList.Add(m)
            ' The caret goes past the end of the match so the next forward search starts after it.
            Me.txtQuery.ActiveTextAreaControl.Caret.Position = txtQuery.Document.OffsetToPosition(Index + SearchString.Length)
        End If

        txtQuery.Refresh()

    End Sub
    Private Sub tsbHighlightAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHighlightAll.Click
        ClearSearchResult()

        Dim Index As Integer = 0
        Dim SearchString As String = tssSearchText.Text

        ' The first match anywhere in the text becomes the stop point for the wrap-around loop
        ' below.
        Index = GetIndex(SearchString, Index, True)
        Dim Starting As Integer = Index

        Do

            ' Nothing is marked when the text does not occur (Index -1).
            If Index >= 0 Then
                Dim m As New TextMarker(Index, SearchString.Length, TextMarkerType.SolidBlock, Color.LightGreen)
                txtQuery.Document.MarkerStrategy.AddMarker(m)

                'Save mark to list
                markList.Add(m)
            End If

            ' Searching from one past the match moves on; with matches at 7 and 14, the search
            ' from 15 wraps to 7, which equals Starting and ends the loop.
            Index = GetIndex(SearchString, Index + 1, True)
        Loop While Index < Me.txtQuery.Text.Length AndAlso Not Index < 0 AndAlso Not Index = Starting

        txtQuery.Refresh()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        HandleKey(e)
    End Sub
    Private Sub txtError_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtError.KeyDown
        HandleKey(e)
    End Sub
    Private Sub grdResult_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdResult.DataError
        ' Handling this event stops the grid's default error dialog for values it cannot display,
        ' and Cancel discards the failing operation.
        e.Cancel = True
    End Sub
    Private Sub grdResult_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdResult.KeyDown
        HandleKey(e)
    End Sub
    Private Sub QueryContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ContextMenuStrip = myContextMenuStrip
        ' The search strip starts hidden; the search menu item or toolbar button shows it.
        tsSearch.Visible = False
        ' Mono lays a tool strip's text box out at the box's preferred width, which is 0 whatever
        ' AutoSize and Size say: a minimum width keeps the designed one.
        tssSearchText.TextBox.MinimumSize = New Size(tssSearchText.Width, 0)
        ' Order matters only in that the result panel ends up collapsed until the first run
        ' expands it.
        PrepareTabControl()
        PrepareRichTextBox()
        PrepareResultGrid()
        PrepareSplitContainer()
        PrepareError()
    End Sub
    ''' <summary>
    ''' Serves key presses from the control itself, the error box and the grid: Ctrl+R toggles the
    ''' result panel, F5 runs the query and Escape asks the host to close this control.
    ''' </summary>
    Private Sub HandleKey(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.R
                If e.Control Then
                    SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
                End If
            Case Keys.F5
                'Execute Query
                ExecuteQuery()
            Case Keys.Escape
                'Escape Page
                RaiseEvent CloseRequest()
        End Select
    End Sub
    Private Sub PrepareTabControl()
        ' Only fills the result page; the page itself joins tcResult when a query first succeeds.
        tpResult.Controls.Add(grdResult)
    End Sub
    Private Sub PrepareRichTextBox()
        txtQuery.ContextMenuStrip = myContextMenuStrip
    End Sub
    Private Sub PrepareResultGrid()
        grdResult.Dock = DockStyle.Fill
        grdResult.ContextMenuStrip = myContextMenuStrip
        grdResult.AllowUserToResizeColumns = True
        grdResult.AllowUserToOrderColumns = True
        grdResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    Private Sub PrepareSplitContainer()
        SplitContainer1.ContextMenuStrip = myContextMenuStrip
        SplitContainer1.Panel1.ContextMenuStrip = myContextMenuStrip
        SplitContainer1.Panel2.ContextMenuStrip = myContextMenuStrip
        SplitContainer1.Panel2Collapsed = True
    End Sub
    Private Sub PrepareError()
        tpError.Controls.Add(txtError)
        txtError.Dock = DockStyle.Fill
        txtError.ContextMenuStrip = myContextMenuStrip
    End Sub
    Private Sub SaveText()
        ' With no file name yet, the user is asked for one; cancelling leaves the name empty, so
        ' nothing is written and _FileSaved stays False.
        If _FileName.Length = 0 Then
            Dim sfd As New SaveFileDialog
            sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            sfd.Filter = "SQL Files (*.sql)|*.sql|All Files (*.*)|*.*"

            If sfd.ShowDialog(Me) = DialogResult.OK Then
                _FileName = sfd.FileName
            End If
        End If
        If _FileName.Trim.Length = 0 Then Exit Sub

        ' StreamWriter writes UTF-8 by default, matching the UTF-8 decoding used by OpenFile.
        Dim sw As StreamWriter = New StreamWriter(_FileName)
        sw.Write(txtQuery.Text)
        sw.Close()
        _FileSaved = True
    End Sub
    Private Sub ClearSearchResult()
        If markList.Count > 0 Then
            ' Removing every recorded marker before a new search stops old highlights from piling
            ' up.
            For Each tm As TextMarker In markList
                txtQuery.Document.MarkerStrategy.RemoveMarker(tm)
            Next
            markList.Clear()
        End If
    End Sub
    Private Function GetIndex(ByVal searchText As String, ByVal Index As Integer, ByVal forward As Boolean) As Integer
        If forward = True Then
            'Finding forward
            Index = txtQuery.Text.IndexOf(searchText, Index, StringComparison.OrdinalIgnoreCase)
            If Index < 0 Then
                If txtQuery.Text.Trim.Length > 0 Then
                    Index = txtQuery.Text.IndexOf(searchText, 0, StringComparison.OrdinalIgnoreCase)

                End If

            End If
        Else
            'Finding backward
            Index = txtQuery.Text.Substring(0, Index).LastIndexOf(searchText, StringComparison.OrdinalIgnoreCase)
            If Index < 0 Then
                ' A miss before the caret wraps to the last match in the whole text, or gives -1
                ' when there is none.
                Index = txtQuery.Text.LastIndexOf(searchText, txtQuery.Text.Length, StringComparison.OrdinalIgnoreCase)

            End If
        End If


        Return Index
    End Function
    Public Sub HighlightText(ByVal containString As String)

        ' The old highlights are cleared once, before the loop, so the markers for every term stay
        ' visible together.
        ClearSearchResult()

        ' The input is split on ";" and each non-blank term is searched exactly as given,
        ' surrounding spaces included, for example "id; name" looks for "id" and " name".
        Dim SearchArray As String() = containString.Split(";"c)
        For Each strSearch As String In SearchArray
            If strSearch.Trim.Length = 0 Then
                Continue For
            End If
            Dim SearchString As String = strSearch
            ' The search box is left showing the last term searched, so Next and Previous then
            ' continue with that term.
            tssSearchText.Text = SearchString

            Dim Index As Integer = 0

            Index = GetIndex(SearchString, Index, True)
            Dim Starting As Integer = Index
            Do

                If Index >= 0 Then
                    Dim m As New TextMarker(Index, SearchString.Length, TextMarkerType.SolidBlock, Color.LightGreen)
                    txtQuery.Document.MarkerStrategy.AddMarker(m)

                    'Save mark to list
                    markList.Add(m)
                End If

                ' The same wrap-around stop as the highlight-all button: the loop ends once the
                ' search returns to the first match or finds none.
                Index = GetIndex(SearchString, Index + 1, True)
            Loop While Index < Me.txtQuery.Text.Length AndAlso Not Index < 0 AndAlso Not Index = Starting

            txtQuery.Refresh()
        Next
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        txtQuery.Focus()
        ' The editor is focused first because SendKeys delivers the keystroke to whichever control
        ' has focus, and DoEvents lets it be processed before the handler returns.
        SendKeys.Send("^x")
        Application.DoEvents()
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        txtQuery.Focus()
        SendKeys.Send("^c")
        Application.DoEvents()
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        txtQuery.Focus()
        SendKeys.Send("^v")
        Application.DoEvents()
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        txtQuery.Focus()
        SendKeys.Send("{DEL}")
        Application.DoEvents()
    End Sub

#End Region ' Handle

End Class
End Namespace
