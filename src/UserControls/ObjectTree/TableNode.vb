Namespace UserControls.ObjectTree
    Public Class TableNode
        Inherits Node

        Private _TableStructure As DataTable
        ''' <summary>
        ''' Defaults to False, so a node whose IsData is never set gets the "TableName" icon when
        ''' Populate runs.
        ''' </summary>
        Private _IsData As Boolean = False

        Public Property TableStructure() As DataTable
            Get
                Return _TableStructure
            End Get

            Set(ByVal value As DataTable)
                _TableStructure = value
            End Set
        End Property

        Public Property IsData() As Boolean
            Get
                Return _IsData
            End Get

            Set(ByVal value As Boolean)
                _IsData = value
            End Set
        End Property

        ''' <summary>
        ''' The icon depends on IsData, so set IsData before calling Populate.
        ''' </summary>
        Public Overrides Sub Populate()
            ' Only the display text goes through FixName; Name itself stays unchanged, and
            ' SearchData passes it as the table name.
            Me.Text = FixName(Name)
            If IsData Then
                ' The same key is used for both images, so the icon does not change when the node
                ' is selected.
                Me.ImageKey = "TableData"
                Me.SelectedImageKey = "TableData"
            Else
                Me.ImageKey = "TableName"
                Me.SelectedImageKey = "TableName"
            End If

            MakeHighlight()
        End Sub

        ''' <summary>
        ''' Queries only the columns flagged IsData. All children must be ColumnNode, or the loop
        ''' cast fails.
        ''' </summary>
        Public Function SearchData() As DataTable
            ' Column names are collected in child order; if no child is flagged, an empty array is
            ' still passed to the search.
            Dim searchColList As New List(Of String)

            For Each colNode As ColumnNode In Nodes
                If colNode.IsData Then
                    searchColList.Add(colNode.Name)
                End If
            Next

            ' The table is identified by Name, not by the displayed Text, and SearchCriteria
            ' supplies the search value.
            Return DatabaseInformation.SearchDataByTableNameColumnName(SearchCriteria, Name, searchColList.ToArray)
        End Function

    End Class
End Namespace
