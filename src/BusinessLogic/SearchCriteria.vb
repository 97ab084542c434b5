Namespace BusinessLogic
''' <summary>
''' The rules of a search, in order, and which kinds of object it looks at.
''' </summary>
Public Class SearchCriteria

    Public Enum SearchTypes
        [String]
        Criteria
    End Enum

    ''' <summary>
    ''' One rule. Prefix is "AND" or "OR", and empty for the first rule.
    ''' </summary>
    Public Class CriteriaRow

        Public Enum SearchConditions
            Contain
            Not_contain
        End Enum

        Private _Condition As SearchConditions = SearchConditions.Contain
        Private _Prefix As String = String.Empty
        Private _SearchText As String = String.Empty

        Public Property Condition() As SearchConditions
            Get
                Return _Condition
            End Get
            Set(ByVal value As SearchConditions)
                _Condition = value
            End Set
        End Property

        Public Property Prefix() As String
            Get
                Return _Prefix
            End Get
            Set(ByVal value As String)
                _Prefix = value
            End Set
        End Property

        Public Property SearchText() As String
            Get
                Return _SearchText
            End Get
            Set(ByVal value As String)
                _SearchText = value
            End Set
        End Property
    End Class

    Private ReadOnly _CriteriaCollection As New List(Of CriteriaRow)

    Public Property SearchTables As Boolean
    Public Property SearchProcedures As Boolean
    Public Property SearchFunctions As Boolean
    Public Property SearchViews As Boolean
    Public Property SearchData As Boolean

    ''' <summary>
    ''' A new list of the same rows on each get: rules change only through AddCriteria,
    ''' RemoveCriteria and ClearAll. A grid bound to it again after a change then starts afresh,
    ''' where Mono's cached CurrencyManager would keep a position past the end of the same list.
    ''' </summary>
    Public ReadOnly Property CriteriaCollection() As List(Of CriteriaRow)
        Get
            Return New List(Of CriteriaRow)(_CriteriaCollection)
        End Get
    End Property

    Public Sub AddCriteria(ByVal row As CriteriaRow)
        _CriteriaCollection.Add(row)
    End Sub

    Public Sub RemoveCriteria(ByVal row As CriteriaRow)
        _CriteriaCollection.Remove(row)
    End Sub

    Public Sub ClearAll()
        _CriteriaCollection.Clear()
    End Sub

    ''' <summary>
    ''' The rules as one line, e.g. "Contain 'cust' AND Not contain 'tmp'".
    ''' </summary>
    Public Function CriteriaQuery() As String
        Dim builder As New Text.StringBuilder
        For Each row As CriteriaRow In _CriteriaCollection
            If builder.Length > 0 Then builder.Append(" " & row.Prefix & " ")
            builder.Append(row.Condition.ToString.Replace("_", Space(1)) & " '" & row.SearchText & "'")
        Next
        Return builder.ToString
    End Function

End Class
End Namespace
