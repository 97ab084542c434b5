Imports System.Data.SqlClient

Namespace BusinessLogic
''' <summary>
''' Reads the schema and the data of one database through the INFORMATION_SCHEMA views. Each call
''' opens its own connection and closes it, and every value goes in as a parameter.
''' </summary>
Public Class DBInformation

    ''' <summary>
    ''' Stays empty when the parameterless constructor is used. Every query then opens a
    ''' SqlConnection with this empty string, so the other constructor must supply the string before
    ''' any search or lookup.
    ''' </summary>
    Private _ConnectionString As String = String.Empty

    ''' <summary>
    ''' Limits the columns C to those of base tables.
    ''' </summary>
    Private Const BaseTablesJoin As String = "JOIN INFORMATION_SCHEMA.TABLES T ON T.TABLE_SCHEMA = C.TABLE_SCHEMA AND T.TABLE_NAME = C.TABLE_NAME AND T.TABLE_TYPE = 'BASE TABLE' "

    ''' <summary>
    ''' The columns of the base tables, with the primary key's name on its columns and 1 in
    ''' IS_IDENTITY for an identity column.
    ''' </summary>
    Private Const ColumnQuery As String =
        "SELECT C.TABLE_NAME AS Table_Name, C.COLUMN_NAME AS Column_Name, C.DATA_TYPE AS Data_Type, C.CHARACTER_MAXIMUM_LENGTH, C.NUMERIC_PRECISION, C.NUMERIC_SCALE, C.DATETIME_PRECISION, " &
        "CASE WHEN K.CONSTRAINT_NAME IS NULL THEN 0 ELSE 1 END AS IS_PRIMARYKEY, K.CONSTRAINT_NAME AS PK_Name, " &
        "CASE WHEN COLUMNPROPERTY(OBJECT_ID(QUOTENAME(C.TABLE_SCHEMA) + '.' + QUOTENAME(C.TABLE_NAME)), C.COLUMN_NAME, 'IsIdentity') = 1 THEN 1 ELSE 0 END AS IS_IDENTITY " &
        "FROM INFORMATION_SCHEMA.COLUMNS C " & BaseTablesJoin &
        "LEFT JOIN (SELECT KU.TABLE_SCHEMA, KU.TABLE_NAME, KU.COLUMN_NAME, KU.CONSTRAINT_NAME FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS TC " &
        "JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE KU ON KU.TABLE_SCHEMA = TC.TABLE_SCHEMA AND KU.TABLE_NAME = TC.TABLE_NAME AND KU.CONSTRAINT_NAME = TC.CONSTRAINT_NAME " &
        "WHERE TC.CONSTRAINT_TYPE = 'PRIMARY KEY') K ON K.TABLE_SCHEMA = C.TABLE_SCHEMA AND K.TABLE_NAME = C.TABLE_NAME AND K.COLUMN_NAME = C.COLUMN_NAME "

    ''' <summary>
    ''' One row per parameter of each routine, or one row of NULLs for a routine without any.
    ''' </summary>
    Private Const RoutineQuery As String =
        "SELECT R.ROUTINE_NAME AS Name, P.PARAMETER_NAME AS Param_Name, P.DATA_TYPE AS Param_Type, COALESCE(P.CHARACTER_MAXIMUM_LENGTH, P.NUMERIC_PRECISION) AS Param_Prec, P.NUMERIC_SCALE AS Param_Scale " &
        "FROM INFORMATION_SCHEMA.ROUTINES R LEFT JOIN INFORMATION_SCHEMA.PARAMETERS P ON P.SPECIFIC_SCHEMA = R.ROUTINE_SCHEMA AND P.SPECIFIC_NAME = R.SPECIFIC_NAME "

    ''' <summary>
    ''' {1} is the alias of the table or view whose column names count.
    ''' </summary>
    Private Const ColumnNameMatch As String = "EXISTS (SELECT 1 FROM INFORMATION_SCHEMA.COLUMNS N WHERE N.TABLE_SCHEMA = {1}.TABLE_SCHEMA AND N.TABLE_NAME = {1}.TABLE_NAME AND N.COLUMN_NAME LIKE {0})"

    Public Sub New()
    End Sub

    Public Sub New(ByVal connectionString As String)
        _ConnectionString = connectionString
    End Sub

#Region "Searches"

    Public Function SearchTables(ByVal criteria As SearchCriteria) As DataTable
        Dim cmd As New SqlCommand
        ' Replace fills {1} with the alias C before RulesClause formats the text, so String.Format
        ' sees only {0}. A rule hits a table by its name or by any of its column names. All
        ' columns of a hit table come back, not only the matching one: with rule "cust", every
        ' column of Orders returns when Orders has a CustomerId column.
        cmd.CommandText = ColumnQuery & "WHERE " & RulesClause(criteria, cmd, "C.TABLE_NAME LIKE {0} OR " & ColumnNameMatch.Replace("{1}", "C")) & " ORDER BY C.TABLE_NAME, C.ORDINAL_POSITION"
        Return Query(cmd)
    End Function

    Public Function SearchProcedures(ByVal criteria As SearchCriteria) As DataTable
        Return SearchRoutines(criteria, "PROCEDURE")
    End Function

    Public Function SearchFunctions(ByVal criteria As SearchCriteria) As DataTable
        Return SearchRoutines(criteria, "FUNCTION")
    End Function

    Public Function SearchViews(ByVal criteria As SearchCriteria) As DataTable
        Dim cmd As New SqlCommand
        ' The aliases Name, Param_Name, Param_Type, Param_Prec and Param_Scale give view columns
        ' the same shape as RoutineQuery's rows. A rule hits a view by its name, its definition
        ' text or any column name, and every column of a hit view is returned.
        cmd.CommandText = "SELECT V.TABLE_NAME AS Name, C.COLUMN_NAME AS Param_Name, C.DATA_TYPE AS Param_Type, COALESCE(C.CHARACTER_MAXIMUM_LENGTH, C.NUMERIC_PRECISION) AS Param_Prec, C.NUMERIC_SCALE AS Param_Scale " &
            "FROM INFORMATION_SCHEMA.VIEWS V JOIN INFORMATION_SCHEMA.COLUMNS C ON C.TABLE_SCHEMA = V.TABLE_SCHEMA AND C.TABLE_NAME = V.TABLE_NAME " &
            "WHERE " & RulesClause(criteria, cmd, "V.TABLE_NAME LIKE {0} OR V.VIEW_DEFINITION LIKE {0} OR " & ColumnNameMatch.Replace("{1}", "V")) & " ORDER BY V.TABLE_NAME, C.ORDINAL_POSITION"
        Return Query(cmd)
    End Function

    ''' <summary>
    ''' Table_Name and Column_Name of each character column of a base table that holds a value
    ''' meeting the rules, one query per column.
    ''' </summary>
    Public Function SearchData(ByVal criteria As SearchCriteria) As DataTable
        ' '%char' takes char, varchar, nchar and nvarchar, and '%text' takes text and ntext.
        ' BaseTablesJoin drops the columns of views.
        Dim columns As New SqlCommand("SELECT C.TABLE_NAME AS Table_Name, C.COLUMN_NAME AS Column_Name FROM INFORMATION_SCHEMA.COLUMNS C " & BaseTablesJoin &
            "WHERE C.DATA_TYPE LIKE '%char' OR C.DATA_TYPE LIKE '%text' ORDER BY C.TABLE_NAME, C.ORDINAL_POSITION")
        Dim retval As DataTable = Query(columns)
        ' Clone copies only the Table_Name and Column_Name schema, so found receives just the rows
        ' imported below.
        Dim found As DataTable = retval.Clone()

        ' One connection serves every per-column count, where Query would open a new one for each.
        Using cnn As New SqlConnection(_ConnectionString)
            cnn.Open()
            For Each row As DataRow In retval.Rows
                ' A new command for each column restarts the parameter names at @p0, because
                ' RulesClause numbers parameters by the command's current count.
                Dim cmd As New SqlCommand("", cnn)
                ' The table name carries no schema, so SQL Server resolves it by the user's
                ' default schema.
                cmd.CommandText = "SELECT COUNT(*) FROM [" & row("Table_Name") & "] WHERE " & RulesClause(criteria, cmd, "[" & row("Column_Name") & "] LIKE {0}")
                ' One matching row is enough to list the column.
                If CInt(cmd.ExecuteScalar()) > 0 Then found.ImportRow(row)
            Next
        End Using
        Return found
    End Function

    ''' <summary>
    ''' The table's rows in which one of the columns holds a value meeting the rules.
    ''' </summary>
    Public Function SearchDataByTableNameColumnName(ByVal criteria As SearchCriteria, ByVal tableName As String, ByVal columnNames() As String) As DataTable
        Dim cmd As New SqlCommand
        ' All column conditions share one command, so parameter numbers keep rising. With two
        ' rules and two columns, the first column uses @p0 and @p1 and the second uses @p2 and
        ' @p3.
        Dim matches As New List(Of String)
        For Each columnName As String In columnNames
            matches.Add(RulesClause(criteria, cmd, "[" & columnName & "] LIKE {0}"))
        Next
        ' With no columns, "1 = 0" keeps the WHERE valid; the result holds no rows but keeps the
        ' table's schema. With columns but no rules, each condition is "1 = 1" and every row
        ' returns.
        If matches.Count = 0 Then matches.Add("1 = 0")
        ' The columns are joined by OR, so a row returns when any single column meets the whole
        ' rule set.
        cmd.CommandText = "SELECT * FROM [" & tableName & "] WHERE " & String.Join(" OR ", matches)
        Return Query(cmd)
    End Function

#End Region

#Region "Objects"

    Public Function GetColumnsByTableName(ByVal tableName As String) As DataTable
        ' Only the table name is filtered on, so same-named tables in different schemas all
        ' contribute their columns.
        Dim cmd As New SqlCommand(ColumnQuery & "WHERE C.TABLE_NAME = @TableName ORDER BY C.ORDINAL_POSITION")
        cmd.Parameters.AddWithValue("@TableName", tableName)
        Return Query(cmd)
    End Function

    Public Function GetTableData(ByVal tableName As String) As DataTable
        Return Query(New SqlCommand("SELECT * FROM [" & tableName & "]"))
    End Function

    Public Function GetProcedureContentByName(ByVal name As String) As String
        Return GetRoutineDefinition(name, "PROCEDURE")
    End Function

    Public Function GetFunctionContentByName(ByVal name As String) As String
        Return GetRoutineDefinition(name, "FUNCTION")
    End Function

    ''' <summary>
    ''' Position 0 is the return value; IN is Input, OUT Output and INOUT InputOutput.
    ''' </summary>
    Public Function GetProcedureFunctionParametersByName(ByVal name As String) As SqlParameterCollection
        Dim cmd As New SqlCommand("SELECT P.PARAMETER_NAME, P.DATA_TYPE, P.CHARACTER_MAXIMUM_LENGTH, P.PARAMETER_MODE, P.ORDINAL_POSITION FROM INFORMATION_SCHEMA.PARAMETERS P WHERE P.SPECIFIC_NAME = @Name ORDER BY P.ORDINAL_POSITION")
        cmd.Parameters.AddWithValue("@Name", name)
        ' SqlParameterCollection has no public constructor, so the collection is taken from a
        ' throwaway SqlCommand.
        Dim retval As SqlParameterCollection = New SqlCommand().Parameters

        For Each row As DataRow In Query(cmd).Rows
            Dim param As New SqlParameter
            param.ParameterName = row("PARAMETER_NAME").ToString
            Dim type As SqlDbType
            ' Case-insensitive TryParse maps "varchar" to SqlDbType.VarChar. A name with no
            ' SqlDbType member, such as "numeric", leaves the parameter's type unset.
            If [Enum].TryParse(row("DATA_TYPE").ToString, True, type) Then param.SqlDbType = type
            ' A length of -1, meaning MAX, passes through unchanged. CLng with Math.Min keeps CInt
            ' from overflowing on any length above Integer.MaxValue.
            If Not IsDBNull(row("CHARACTER_MAXIMUM_LENGTH")) Then param.Size = CInt(Math.Min(CLng(row("CHARACTER_MAXIMUM_LENGTH")), Integer.MaxValue))
            Select Case row("PARAMETER_MODE").ToString
                Case "OUT" : param.Direction = ParameterDirection.Output
                Case "INOUT" : param.Direction = ParameterDirection.InputOutput
                ' IN, and any other or empty mode, becomes Input.
                Case Else : param.Direction = ParameterDirection.Input
            End Select
            ' Position 0 overrides the mode read above.
            If CInt(row("ORDINAL_POSITION")) = 0 Then param.Direction = ParameterDirection.ReturnValue
            retval.Add(param)
        Next
        Return retval
    End Function

#End Region

#Region "Type names"

    ''' <summary>
    ''' The VB type for a SQL type name (varchar, int, ...) or a DbType name (String, Int32, ...).
    ''' </summary>
    Public Shared Function GetColumnVBType(ByVal typeName As String) As String
        ' Lower-casing lets "VarChar" and "VARCHAR" match alike. Unlisted names such as "time" or
        ' "sql_variant" become Object.
        Select Case typeName.ToLowerInvariant
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "xml", "string", "ansistring", "stringfixedlength", "ansistringfixedlength"
                Return "String"
            Case "int", "int32"
                Return "Integer"
            Case "bigint", "int64"
                Return "Long"
            Case "smallint", "int16"
                Return "Short"
            Case "tinyint", "byte"
                Return "Byte"
            Case "bit", "boolean"
                Return "Boolean"
            Case "decimal", "numeric", "money", "smallmoney", "currency"
                Return "Decimal"
            Case "float", "double"
                Return "Double"
            Case "real", "single"
                Return "Single"
            Case "datetime", "smalldatetime", "datetime2", "date"
                Return "Date"
            Case "uniqueidentifier", "guid"
                Return "Guid"
            Case "binary", "varbinary", "image"
                Return "Byte()"
            Case Else
                Return "Object"
        End Select
    End Function

    ''' <summary>
    ''' A column row as a declaration, e.g. "Name varchar(50)", "Price decimal(10,2)" or "Id int";
    ''' a length of -1 is MAX.
    ''' </summary>
    Public Shared Function GetColumnFullName(ByVal row As DataRow) As String
        ' DataRow lookup falls back to a case-insensitive match, so ColumnQuery's Column_Name and
        ' Data_Type aliases are found by these upper-case names.
        Dim retval As String = row("COLUMN_NAME") & " " & row("DATA_TYPE")
        If Not IsDBNull(row("CHARACTER_MAXIMUM_LENGTH")) Then
            ' Replace turns a length of -1 into MAX, e.g. "Notes nvarchar(MAX)"; a length of 50
            ' stays as it is.
            Return retval & "(" & row("CHARACTER_MAXIMUM_LENGTH").ToString.Replace("-1", "MAX") & ")"
        ElseIf row("DATA_TYPE") = "decimal" OrElse row("DATA_TYPE") = "numeric" Then
            Return retval & "(" & row("NUMERIC_PRECISION").ToString & "," & row("NUMERIC_SCALE").ToString & ")"
        End If
        Return retval
    End Function

#End Region

#Region "Helpers"

    Private Function SearchRoutines(ByVal criteria As SearchCriteria, ByVal routineType As String) As DataTable
        Dim cmd As New SqlCommand
        ' routineType comes only from SearchProcedures and SearchFunctions. The parentheses
        ' RulesClause puts around its result keep OR rules inside the type filter. A routine
        ' without parameters still yields one row, with NULL parameter columns.
        cmd.CommandText = RoutineQuery & "WHERE R.ROUTINE_TYPE = '" & routineType & "' AND " & RulesClause(criteria, cmd, "R.ROUTINE_NAME LIKE {0} OR R.ROUTINE_DEFINITION LIKE {0}") & " ORDER BY R.ROUTINE_NAME, P.ORDINAL_POSITION"
        Return Query(cmd)
    End Function

    Private Function GetRoutineDefinition(ByVal name As String, ByVal routineType As String) As String
        Dim cmd As New SqlCommand("SELECT R.ROUTINE_DEFINITION FROM INFORMATION_SCHEMA.ROUTINES R WHERE R.ROUTINE_NAME = @Name AND R.ROUTINE_TYPE = '" & routineType & "'")
        cmd.Parameters.AddWithValue("@Name", name)
        Dim dt As DataTable = Query(cmd)
        ' An unknown name gives an empty text. When several schemas hold the name, the first row
        ' is taken.
        If dt.Rows.Count = 0 Then Return String.Empty
        Return dt.Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' The rules as one condition, joined by their prefixes. match is the test of one rule, with {0}
    ''' for its parameter, the text as LIKE '%text%' takes it; Not contain negates the test.
    ''' </summary>
    Private Shared Function RulesClause(ByVal criteria As SearchCriteria, ByVal cmd As SqlCommand, ByVal match As String) As String
        Dim clause As New Text.StringBuilder
        For Each row As SearchCriteria.CriteriaRow In criteria.CriteriaCollection
            ' Numbering by the current parameter count lets repeated calls on one command go on
            ' without name clashes.
            Dim name As String = "@p" & cmd.Parameters.Count.ToString
            ' The text is only wrapped in %, so any % or _ it contains keeps its LIKE meaning.
            cmd.Parameters.AddWithValue(name, "%" & row.SearchText & "%")
            ' The first rule's prefix is never read, and any prefix other than "OR" acts as AND.
            ' SQL binds AND tighter, so "A OR B AND C" groups as A OR (B AND C). Example: Contain
            ' "cust" then AND Not contain "tmp", with match "C.TABLE_NAME LIKE {0}", gives
            ' "((C.TABLE_NAME LIKE @p0) AND NOT (C.TABLE_NAME LIKE @p1))" with @p0 = "%cust%" and
            ' @p1 = "%tmp%".
            If clause.Length > 0 Then clause.Append(If(row.Prefix = "OR", " OR ", " AND "))
            If row.Condition = SearchCriteria.CriteriaRow.SearchConditions.Not_contain Then clause.Append("NOT ")
            clause.Append("(" & String.Format(match, name) & ")")
        Next
        ' No rules means "1 = 1", so every object or row matches.
        If clause.Length = 0 Then Return "1 = 1"
        Return "(" & clause.ToString & ")"
    End Function

    Private Function Query(ByVal cmd As SqlCommand) As DataTable
        Dim retval As New DataTable
        Using cnn As New SqlConnection(_ConnectionString)
            cmd.Connection = cnn
            Dim adapter As New SqlDataAdapter(cmd)
            ' Fill opens the closed connection itself and closes it again. Using then disposes it,
            ' leaving cmd tied to a disposed connection.
            adapter.Fill(retval)
        End Using
        Return retval
    End Function

#End Region

End Class
End Namespace
