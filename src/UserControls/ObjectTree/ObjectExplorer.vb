' A tree view that searches a database's schema and shows each requested kind of object as a
' top-level section. Setting ConnectionString builds the DBInformation that every section node
' queries, so it must be set before Search. Search clears the tree, then adds and populates one
' section for each flag set in the criteria, in a fixed order, and ORs their AnyResult values into
' its return value. The data search runs last because it reuses the Tables section when the same
' call has built one.
Imports FieldFinder.BusinessLogic

Namespace UserControls.ObjectTree
    Public Class ObjectExplorer
        Inherits TreeView

        Private _DBInformation As BusinessLogic.DBInformation
        Private _ConnectionString As String
        Private _Highlight As Boolean = True

        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get

            Set(ByVal value As String)
                _ConnectionString = value
                ' A new DBInformation replaces the old one on every set, so sections created
                ' afterwards query the new connection; sections already in the tree keep the
                ' instance they were given.
                _DBInformation = New BusinessLogic.DBInformation(_ConnectionString)
            End Set
        End Property

        Public Property Highlight() As Boolean
            Get
                Return _Highlight
            End Get

            Set(ByVal value As Boolean)
                _Highlight = value
            End Set
        End Property

        Public Function Search(ByVal searchCriteria As SearchCriteria) As Boolean
            ' Clearing first means each search starts from an empty tree, and the data step below
            ' can only find a Tables section built by this same call.
            Me.Nodes.Clear()
            Dim anyResult As Boolean = False

            If searchCriteria.SearchTables Then
                Dim tablesNode = New SectionNode(SectionNode.SectionTypes.Table)
                tablesNode.DatabaseInformation = _DBInformation
                tablesNode.SearchCriteria = searchCriteria
                Me.Nodes.Add(tablesNode)
                tablesNode.Populate()
                ' AnyResult is true when the section's query returned a table, even one with no
                ' rows, so the result shows that a search ran rather than that it matched.
                anyResult = anyResult Or tablesNode.AnyResult
            End If

            If searchCriteria.SearchProcedures Then
                Dim sprocNode = New SectionNode(SectionNode.SectionTypes.Procedure)
                sprocNode.DatabaseInformation = _DBInformation
                sprocNode.SearchCriteria = searchCriteria
                Me.Nodes.Add(sprocNode)
                sprocNode.Populate()
                anyResult = anyResult Or sprocNode.AnyResult
            End If

            If searchCriteria.SearchFunctions Then
                Dim funcNode = New SectionNode(SectionNode.SectionTypes.Function)
                funcNode.DatabaseInformation = _DBInformation
                funcNode.SearchCriteria = searchCriteria
                Me.Nodes.Add(funcNode)
                funcNode.Populate()
                anyResult = anyResult Or funcNode.AnyResult
            End If

            If searchCriteria.SearchViews Then
                Dim viewsNode = New SectionNode(SectionNode.SectionTypes.View)
                viewsNode.DatabaseInformation = _DBInformation
                viewsNode.SearchCriteria = searchCriteria
                Me.Nodes.Add(viewsNode)
                viewsNode.Populate()
                anyResult = anyResult Or viewsNode.AnyResult
            End If

            ' Data matches are merged into the Tables section when the table search ran, so its
            ' table nodes are flagged rather than duplicated.
            If searchCriteria.SearchData Then
                Dim tablesNode As SectionNode = Nothing
                For Each sectNode As SectionNode In Me.Nodes
                    If sectNode.SectionType = SectionNode.SectionTypes.Table Then
                        tablesNode = sectNode
                        Exit For
                    End If
                Next

                If tablesNode Is Nothing Then
                    tablesNode = New SectionNode(SectionNode.SectionTypes.Data)
                End If

                tablesNode.DatabaseInformation = _DBInformation
                tablesNode.SearchCriteria = searchCriteria
                ' Switching the type routes Populate to CreateData; a reused node keeps the table
                ' nodes it already holds, and CreateData looks them up by name.
                tablesNode.SectionType = SectionNode.SectionTypes.Data

                ' A reused Tables node is already in the tree and must not be added a second time.
                If Not Me.Nodes.Contains(tablesNode) Then
                    Me.Nodes.Add(tablesNode)
                End If

                tablesNode.Populate()
                anyResult = anyResult Or tablesNode.AnyResult
            End If

            Return anyResult
        End Function
    End Class
End Namespace
