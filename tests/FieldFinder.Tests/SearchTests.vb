Imports System.Data.SqlClient

''' <summary>
''' ObjectExplorer.Search and TemplateCollection on the sample database, through the stand-in.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Every call builds a new tree on the shared connection string. Search has filled the tree by
    ''' the time it returns, so the result can be inspected at once.
    ''' </summary>
    Private Shared Function Search(ByVal criteria As SearchCriteria) As ObjectExplorer
        Dim tree As New ObjectExplorer
        tree.ConnectionString = ConnectionString
        tree.Search(criteria)
        Return tree
    End Function

    ''' <summary>
    ''' Finds a section by its title rather than its index, because which sections exist depends on
    ''' the kinds the criteria search. Single fails if the section is missing.
    ''' </summary>
    Private Shared Function Section(ByVal tree As ObjectExplorer, ByVal title As String) As TreeNode
        Return tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = title)
    End Function

    <Fact>
    Public Sub StringSearchFillsASectionPerKindAndHighlightsMatchingNames()
        ' Tables are searched without being switched on here; the other three kinds are enabled
        ' explicitly.
        Dim criteria As SearchCriteria = TestDatabase.Criteria("customer")
        criteria.SearchProcedures = True
        criteria.SearchFunctions = True
        criteria.SearchViews = True
        Dim tree As ObjectExplorer = Search(criteria)

        Dim tables As TreeNode = Section(tree, "Tables")
        ' Customers matches by its own name, and Orders matches through its CustomerId column.
        Assert.Equal("Customers,Orders", NodeNames(tables.Nodes))
        ' Yellow marks a node whose own name matches. Orders stays white because only one of its
        ' columns matches.
        Assert.Equal(Color.Yellow, tables.Nodes(0).BackColor)
        Assert.Equal(Color.White, tables.Nodes(1).BackColor)
        Dim orderColumns As TreeNodeCollection = tables.Nodes(1).Nodes
        Assert.Equal(Color.Yellow, orderColumns("CustomerId").BackColor)
        ' IsKey is set only on the key column.
        Assert.True(CType(orderColumns("OrderId"), ColumnNode).IsKey)
        Assert.False(CType(orderColumns("CustomerId"), ColumnNode).IsKey)
        ' A column's text is its name, then its type and its length, each in parentheses.
        Assert.Equal("Comment (varchar)(200)", orderColumns("Comment").Text)

        Dim procedure As TreeNode = Section(tree, "Procedures").Nodes(0)
        Assert.Equal("usp_CustomerOrderCount", procedure.Text)
        ' Parameter nodes read "name type", in declaration order.
        Assert.Equal("CustomerId int,OrderCount int", String.Join(",", procedure.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
        Dim func As TreeNode = Section(tree, "Functions").Nodes(0)
        Assert.Equal("fn_CustomerCity", func.Text)
        ' The return node's text is checked exactly, including the three spaces after RETURNS.
        Assert.Equal("RETURNS   varchar(40)", func.Nodes(0).Text)
        Assert.Equal("vCustomerOrders", Section(tree, "Views").Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub RulesDecideWhichObjectsComeBack()
        ' Not_contain keeps only the tables that do not match, which leaves Products.
        Dim notContain As ObjectExplorer = Search(TestDatabase.Criteria("customer", SearchCriteria.CriteriaRow.SearchConditions.Not_contain))
        Assert.Equal("Products", NodeNames(notContain.Nodes(0).Nodes))

        ' With AND both terms must match, and only Orders is left.
        Dim both As ObjectExplorer = Search(AddRule(TestDatabase.Criteria("customer"), "AND", "line"))
        Assert.Equal("Orders", NodeNames(both.Nodes(0).Nodes))

        ' With OR either term is enough, so tables matching only one of the two terms both appear.
        Dim either As ObjectExplorer = Search(AddRule(TestDatabase.Criteria("price"), "OR", "city"))
        Assert.Equal("Customers,Products", NodeNames(either.Nodes(0).Nodes))

        Dim view As SearchCriteria = TestDatabase.Criteria("join")
        view.SearchTables = False
        view.SearchViews = True
        ' With tables off and views on, the first section is Views, so Nodes(0) holds the view.
        Assert.Equal("vCustomerOrders", NodeNames(Search(view).Nodes(0).Nodes))
    End Sub

    <Fact>
    Public Sub DataSearchMarksTheTablesAndColumnsWhoseValuesMatch()
        ' SearchData adds column values to the search, on top of object names.
        Dim criteria As SearchCriteria = TestDatabase.Criteria("teapot")
        criteria.SearchData = True
        Dim tree As ObjectExplorer = Search(criteria)

        ' Only tables are searched, so the tree has one section.
        Assert.Single(tree.Nodes)
        Dim products As TableNode = CType(tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Name = "Products"), TableNode)
        Assert.True(products.IsData)
        ' The table and the columns whose values match get the "Data" image keys, while a column
        ' without a match keeps "ColumnName".
        Assert.Equal("TableData", products.ImageKey)
        ' Blue Teapot's name and Tea Towel's notes: two columns of one table.
        Assert.Equal("ColumnData", products.Nodes("ProductName").ImageKey)
        Assert.Equal("ColumnData", products.Nodes("Notes").ImageKey)
        Assert.Equal("ColumnName", products.Nodes("Price").ImageKey)
        ' SearchData on the table node returns just the rows whose values matched.
        Assert.Equal("Blue Teapot,Tea Towel", String.Join(",", products.SearchData().Rows.Cast(Of DataRow).Select(Function(r) r("ProductName"))))
    End Sub

    <Fact>
    Public Sub TemplatesAreBuiltFromTheLiveDatabase()
        ' The save template puts one parameter per line, each after a leading comma, and checks
        ' for the key column in IF EXISTS.
        Dim save As String = TemplateCollection.Procedures.Save("SampleShop", "Customers", ConnectionString)
        Assert.Contains(" @CustomerId int" & Environment.NewLine & ", @CustomerName varchar(50)", save)
        Assert.Contains(", @CreditLimit decimal(10,2)", save)
        Assert.Contains("IF EXISTS(SELECT 1 FROM Customers WHERE " & Environment.NewLine & "CustomerId=@CustomerId", save)
        ' CustomerId is an identity column: the server gives its value on insert.
        Assert.Contains(" INSERT INTO [Customers]" & Environment.NewLine & " ( " & Environment.NewLine & "[CustomerName]" & Environment.NewLine, save)
        Assert.Contains("VALUES" & Environment.NewLine & " ( " & Environment.NewLine & "@CustomerName" & Environment.NewLine, save)

        ' The dataset code declares one DataColumn per column with its VB type, then assigns each
        ' row's values. A null value is written as DBNULL.Value.
        Dim dataset As String = TemplateCollection.Tables.GenerateDatasetForTableData("SampleShop", "Customers", ConnectionString)
        Assert.Contains("dc = New DataColumn(""CreditLimit"") : dc.DataType = GetType(Decimal) : dt.Columns.Add(dc)", dataset)
        Assert.Contains("dr(""CustomerName"") = ""Chen Wei"" : dr(""City"") = ""Shanghai"" : dr(""CreditLimit"") = DBNULL.Value", dataset)
        ' A quote and a line break in a value.
        Assert.Contains("dr(""Notes"") = ""Holds 350 ml,"" & vbLf & """"""dishwasher safe"""""" : ", TemplateCollection.Tables.GenerateDatasetForTableData("SampleShop", "Products", ConnectionString))

        ' Modify returns the procedure's stored definition, with lines separated by vbLf.
        Assert.Contains("CREATE PROCEDURE usp_CustomerOrderCount(IN CustomerId INT, OUT OrderCount INT)" & vbLf & "BEGIN" & vbLf & "  SELECT COUNT(*) INTO OrderCount FROM Orders", TemplateCollection.Procedures.Modify("SampleShop", "usp_CustomerOrderCount", ConnectionString))
        Dim withParameters As String = TemplateCollection.Procedures.GenerateClassWithParameters("SampleShop", "usp_CustomerOrderCount", ConnectionString)
        ' The IN parameter becomes ByVal, the OUT parameter becomes ByRef, and INT maps to
        ' Integer.
        Assert.StartsWith("Public Shared Sub usp_CustomerOrderCount(ByVal CustomerId AS Integer,ByRef OrderCount AS Integer)", withParameters)
        Assert.Contains("SqlHelper.ExecuteNonQuery(Activate_UI_Properties.DbConnectionString, CommandType.StoredProcedure, ""[usp_CustomerOrderCount]"", objSQLParms)", withParameters)
        ' The DataRow variant builds a parameter array, with OrderCount at index 1. It executes on
        ' a transaction instead of a connection string.
        Dim withRow As String = TemplateCollection.Procedures.GenerateClassWithDataRow("SampleShop", "usp_CustomerOrderCount", ConnectionString)
        Assert.Contains("objSQLParms(1) = New SqlParameter(""OrderCount"",SqlDbType.Int)", withRow)
        Assert.Contains("SqlHelper.ExecuteNonQuery(trn, CommandType.StoredProcedure, ""[usp_CustomerOrderCount]"", objSQLParms)", withRow)
        Assert.Contains("CREATE FUNCTION fn_CustomerCity(Id INT) RETURNS varchar(40)" & vbLf & "BEGIN" & vbLf & "  RETURN (SELECT City FROM Customers WHERE CustomerId = Id)", TemplateCollection.Functions.Modify("SampleShop", "fn_CustomerCity", ConnectionString))
    End Sub

    <Fact>
    Public Sub SearchOnAConnectionThatCannotOpenFailsWithItsOwnError()
        Dim tree As New ObjectExplorer
        ' Changing this part of the connection string makes the login fail, so the connection
        ' cannot open.
        tree.ConnectionString = ConnectionString.Replace("FieldFinder1", "wrong")
        ' Search passes the SqlException up unchanged, so its message is the server's own login
        ' error.
        Dim ex As SqlException = Assert.Throws(Of SqlException)(Function() tree.Search(TestDatabase.Criteria("customer")))
        Assert.StartsWith("Login failed for user 'sa'.", ex.Message)
    End Sub

End Class
