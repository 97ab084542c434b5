Imports Microsoft.Win32

''' <summary>
''' The sample database behind the SQL Server stand-in (stubs/SqlServer/start.sh), and the helpers
''' that the tests share.
''' </summary>
Public Module TestDatabase

    Public Const ConnectionString As String = "Data Source=127.0.0.1;Initial Catalog=SampleShop;User ID=sa;Password=FieldFinder1"

    Public Sub ClearRegistry()
        Registry.CurrentUser.DeleteSubKeyTree("Software\FieldFinder", False)
    End Sub

    ''' <summary>
    ''' A String search with one rule over the tables.
    ''' </summary>
    Public Function Criteria(ByVal text As String, Optional ByVal condition As SearchCriteria.CriteriaRow.SearchConditions = SearchCriteria.CriteriaRow.SearchConditions.Contain) As SearchCriteria
        Dim retval As New SearchCriteria
        retval.SearchTables = True
        Return AddRule(retval, String.Empty, text, condition)
    End Function

    Public Function AddRule(ByVal criteria As SearchCriteria, ByVal prefix As String, ByVal text As String, Optional ByVal condition As SearchCriteria.CriteriaRow.SearchConditions = SearchCriteria.CriteriaRow.SearchConditions.Contain) As SearchCriteria
        Dim row As New SearchCriteria.CriteriaRow
        row.Condition = condition
        row.Prefix = prefix
        row.SearchText = text
        criteria.AddCriteria(row)
        Return criteria
    End Function

    Public Function NodeNames(ByVal nodes As TreeNodeCollection) As String
        Return String.Join(",", nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
    End Function

    ''' <summary>
    ''' Calls a form's or control's own event handler, as the key or click would.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        CallPrivate(target, handler, target, e)
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>
    ''' One of a form's private controls.
    ''' </summary>
    Public Function Control(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(target.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(target), T)
    End Function

    ''' <summary>
    ''' File > New Connection in a new main window, with the sample connection. The hints are left
    ''' out: they are typed on a timer of their own.
    ''' </summary>
    Public Function NewNavigator(ByVal main As mdiMain) As frmNavigator
        main.Show()
        main.mnuFileNewConnection.PerformClick()
        Dim navigator As frmNavigator = main.MdiChildren.OfType(Of frmNavigator)().Last()
        navigator.tsslHint.HintCollection = Nothing
        navigator.ConnectionString = ConnectionString
        Return navigator
    End Function

    ''' <summary>
    ''' Mono finalizes an undisposed query page's tool strips on a thread of its own, where they
    ''' fail: the tests dispose the windows they open.
    ''' </summary>
    Public Sub DisposeChildren(ByVal main As Form)
        For Each child As Form In main.MdiChildren
            child.Dispose()
        Next
    End Sub

End Module
