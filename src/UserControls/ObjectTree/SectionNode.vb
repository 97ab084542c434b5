' One top-level group of search results in the object tree, whose section type decides which query
' Populate runs and which child nodes it builds. Each builder asks DatabaseInformation for a
' result table, then walks its rows grouped by name: the first row of each name creates an object
' node, and each row adds a column or parameter node under it. The Data builder instead merges
' into table nodes already present from a table search, or loads full column lists for new tables,
' flagging matching nodes with IsData. DatabaseInformation and SearchCriteria must be set before
' Populate.
Namespace UserControls.ObjectTree
    Public Class SectionNode
        Inherits Node

        ''' <summary>
        ''' Set by the constructor, and changed afterwards only by ObjectExplorer when a Tables
        ''' section is reused for data results.
        ''' </summary>
        Private _SectionType As SectionTypes
        ''' <summary>
        ''' Recomputed by every Populate; it is false until the first call and false again when the
        ''' query returns no table.
        ''' </summary>
        Private _AnyResult As Boolean = False

        Public Enum SectionTypes
            Table
            Procedure
            View
            [Function]
            Data
        End Enum

        Public Property SectionType() As SectionTypes
            Get
                Return _SectionType
            End Get

            Set(ByVal value As SectionTypes)
                _SectionType = value
            End Set
        End Property

        Public Sub New(ByVal sectiontype As SectionTypes)
            MyBase.New()
            _SectionType = sectiontype
        End Sub

        Public ReadOnly Property AnyResult() As Boolean
            Get
                Return _AnyResult
            End Get
        End Property

        ''' <summary>
        ''' Populate does not clear existing children, which lets a Tables section re-populated as
        ''' Data keep and reuse its table nodes; calling it twice with the same type would add a
        ''' second set.
        ''' </summary>
        Public Overrides Sub Populate()
            _AnyResult = False
            Select Case _SectionType
                Case SectionTypes.Table
                    _AnyResult = _AnyResult Or CreateTables()
                Case SectionTypes.Procedure
                    _AnyResult = _AnyResult Or CreateProcedures()
                Case SectionTypes.Function
                    _AnyResult = _AnyResult Or CreateFunctions()
                Case SectionTypes.View
                    _AnyResult = _AnyResult Or CreateViews()
                Case SectionTypes.Data
                    _AnyResult = _AnyResult Or CreateData()
            End Select
        End Sub

        Private Function CreateTables() As Boolean
            Me.Text = "Tables"
            Me.ImageKey = "TableSection"
            Me.SelectedImageKey = "TableSection"

            ' A Nothing result leaves the section empty, and the function falls off its end,
            ' returning False.
            Dim dt = DatabaseInformation.SearchTables(SearchCriteria)
            If Not dt Is Nothing Then
                Dim row As DataRow = Nothing
                Dim tableName As String = String.Empty
                Dim tblNode As TableNode = Nothing

                ' Rows must arrive ordered by table name, because a new TableNode is made only
                ' when the name differs from the previous row's; a name that reappears later
                ' starts a second node. For example, rows A.x, A.y, B.z give table A with columns
                ' x and y, and table B with column z.
                For Each row In dt.Rows
                    If Not row("Table_Name") = tableName Then
                        tableName = row("Table_Name")

                        tblNode = New TableNode
                        With tblNode
                            .DatabaseInformation = Me.DatabaseInformation
                            .SearchCriteria = Me.SearchCriteria
                            .Name = row("Table_Name")
                            .Populate()
                        End With
                        Me.Nodes.Add(tblNode)
                    End If

                    Dim colNode As ColumnNode = New ColumnNode()
                    colNode.Name = row("column_name")
                    colNode.SearchCriteria = SearchCriteria
                    colNode.DataRow = row
                    colNode.Populate()
                    tblNode.Nodes.Add(colNode)
                Next

                Me.Expand()

                ' True whenever a table came back, even one with no rows.
                Return True
            Else
                ' Nothing to display
            End If
        End Function

        Private Function CreateProcedures() As Boolean
            Me.Text = "Procedures"
            Me.ImageKey = "SPSection"
            Me.SelectedImageKey = "SPSection"

            Dim dt = DatabaseInformation.SearchProcedures(SearchCriteria)
            If Not dt Is Nothing Then
                Dim row As DataRow = Nothing
                Dim procName As String = String.Empty
                Dim spNode As ProcedureNode = Nothing

                ' Grouped by Name as in CreateTables; every row, including the first of its group,
                ' also yields a parameter node.
                For Each row In dt.Rows
                    If Not row("Name") = procName Then
                        procName = row("Name")

                        spNode = New ProcedureNode()
                        With spNode
                            .DatabaseInformation = Me.DatabaseInformation
                            .SearchCriteria = Me.SearchCriteria
                            .Name = row("Name")
                            .Populate()
                        End With
                        Me.Nodes.Add(spNode)
                    End If

                    Dim paramNode = New ParameterNode
                    paramNode.SearchCriteria = SearchCriteria
                    paramNode.DataRow = row
                    paramNode.Populate()
                    ' Rows with both name and type null are dropped here, so a procedure can end
                    ' up with no children.
                    If paramNode.IsValid Then
                        spNode.Nodes.Add(paramNode)
                    End If
                Next

                Me.Expand()

                Return True
            Else
                ' Nothing to display
            End If
        End Function

        Private Function CreateFunctions() As Boolean
            Me.Text = "Functions"
            Me.ImageKey = "FuncSection"
            Me.SelectedImageKey = "FuncSection"

            Dim dt = DatabaseInformation.SearchFunctions(SearchCriteria)
            If Not dt Is Nothing Then
                Dim row As DataRow = Nothing
                Dim funcname As String = String.Empty
                Dim funcNode As FunctionNode = Nothing

                ' Grouped by Name as in CreateProcedures; the same ParameterNode rendering
                ' applies, so a row with an empty name shows as the function's RETURNS line.
                For Each row In dt.Rows
                    If Not row("Name") = funcname Then
                        funcname = row("Name")

                        funcNode = New FunctionNode()
                        With funcNode
                            .DatabaseInformation = Me.DatabaseInformation
                            .SearchCriteria = Me.SearchCriteria
                            .Name = row("Name")
                            .Populate()
                        End With
                        Me.Nodes.Add(funcNode)
                    End If

                    Dim paramNode = New ParameterNode
                    paramNode.SearchCriteria = SearchCriteria
                    paramNode.DataRow = row
                    paramNode.Populate()
                    If paramNode.IsValid Then
                        funcNode.Nodes.Add(paramNode)
                    End If
                Next

                Me.Expand()

                Return True
            Else
                ' Nothing to display
            End If
        End Function

        Private Function CreateViews() As Boolean
            Me.Text = "Views"
            Me.ImageKey = "ViewSection"
            Me.SelectedImageKey = "ViewSection"

            Dim dt = DatabaseInformation.SearchViews(SearchCriteria)
            If Not dt Is Nothing Then
                Dim row As DataRow = Nothing
                Dim viewname As String = String.Empty
                Dim vwNode As ViewNode = Nothing

                ' View rows are grouped by Name, and each row is rendered through ParameterNode
                ' and dropped when IsValid is false.
                For Each row In dt.Rows
                    If Not row("Name") = viewname Then
                        viewname = row("Name")

                        vwNode = New ViewNode()
                        With vwNode
                            .DatabaseInformation = Me.DatabaseInformation
                            .SearchCriteria = Me.SearchCriteria
                            .Name = row("Name")
                            .Populate()
                        End With
                        Me.Nodes.Add(vwNode)
                    End If

                    Dim paramNode = New ParameterNode
                    paramNode.SearchCriteria = SearchCriteria
                    paramNode.DataRow = row
                    paramNode.Populate()
                    If paramNode.IsValid Then
                        vwNode.Nodes.Add(paramNode)
                    End If
                Next

                Me.Expand()

                Return True
            Else
                ' Nothing to display
            End If
        End Function

        Private Function CreateData() As Boolean
            ' This section takes the Tables caption and icon, because data results are shown as
            ' tables and columns.
            Me.Text = "Tables"
            Me.ImageKey = "TableSection"
            Me.SelectedImageKey = "TableSection"

            Dim dt = DatabaseInformation.SearchData(SearchCriteria)

            If Not dt Is Nothing Then
                Dim row As DataRow = Nothing
                Dim tableName As String = String.Empty
                Dim colNode As ColumnNode = Nothing
                Dim tblNode As TableNode = Nothing

                For Each row In dt.Rows
                    ' The first row of each Table_Name group finds or builds the table's node, and
                    ' flags every column that the group's rows name.
                    If Not row("Table_Name") = tableName Then
                        tableName = row("Table_Name")

                        ' If the table is already listed from the table search, reuse its node and
                        ' flag it and its matching columns as data.
                        tblNode = GetTableNode(row("Table_Name"))
                        If tblNode Is Nothing = False Then
                            tblNode.IsData = True
                            tblNode.Populate()
                            ' Every child of a reused table node is treated as a ColumnNode, which
                            ' holds as long as the node was built by CreateTables.
                            For Each colNode In tblNode.Nodes
                                ' Compares Column_Name in the data result with Column_Name in the
                                ' row the column node was built from; the lookup scans the whole
                                ' result for each column, so its cost grows with rows times
                                ' columns.
                                If dt.Rows.Cast(Of DataRow).Any(Function(r) r("Table_Name") = tableName AndAlso r("Column_Name") = colNode.DataRow("Column_Name")) Then
                                    colNode.IsData = True
                                    colNode.Populate()
                                End If
                            Next
                        Else
                            ' If the table is not listed yet, load its full column list so that
                            ' the matching columns appear in context with the others.
                            tblNode = New TableNode
                            With tblNode
                                tblNode.IsData = True
                                .DatabaseInformation = Me.DatabaseInformation
                                .SearchCriteria = Me.SearchCriteria
                                .Name = row("Table_Name")
                                .Populate()
                            End With

                            For Each columnRow As DataRow In DatabaseInformation.GetColumnsByTableName(row("Table_Name")).Rows
                                colNode = New ColumnNode()
                                colNode.Name = columnRow("column_name")
                                colNode.SearchCriteria = SearchCriteria
                                colNode.DataRow = columnRow
                                ' Only columns named in this table's rows of the data result are
                                ' flagged; the rest are shown unflagged for context.
                                If dt.Rows.Cast(Of DataRow).Any(Function(r) r("Table_Name") = tableName AndAlso r("Column_Name") = columnRow("column_name")) Then
                                    colNode.IsData = True
                                End If
                                colNode.Populate()
                                tblNode.Nodes.Add(colNode)
                            Next

                            ' New tables are appended after any tables from the table search, in
                            ' the order their groups appear in the result.
                            Me.Nodes.Add(tblNode)
                        End If
                    End If

                Next

                Me.Expand()

                ' As in the other builders, True means the data query returned a table, not that
                ' anything matched.
                Return True
            Else
                ' Nothing to display
            End If
        End Function

        ''' <summary>
        ''' Returns the first child TableNode whose Name equals tableName, or Nothing, which
        ''' CreateData treats as a table not yet shown.
        ''' </summary>
        Private Function GetTableNode(ByVal tableName As String) As TableNode
            For Each childNode As Node In Me.Nodes
                If TypeOf childNode Is TableNode AndAlso childNode.Name = tableName Then
                    Return CType(childNode, TableNode)
                End If
            Next

            Return Nothing

        End Function

    End Class
End Namespace
