Namespace UserControls
''' <summary>
''' to run query
''' </summary>
Public Interface ITabPage
    ''' <summary>
    ''' Contract for tab pages that hold a query text, its connection string and a way to run it.
    ''' </summary>
    Property ConnectionString() As String
    Sub ExecuteQuery()
    Property ContentText() As String
End Interface
End Namespace
