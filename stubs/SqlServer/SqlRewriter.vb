' Stand-in for SQL Server: rewrites only what SQL Server takes and MariaDB doesn't, in the SQL that
' FieldFinder sends. Nothing is answered here; MariaDB runs the rewritten statement.
Module SqlRewriter

    Private ReadOnly TopPattern As New Regex("^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
    Private ReadOnly SchemaPattern As New Regex("INFORMATION_SCHEMA\.\[?(\w+)\]?(?:\s+(?:AS\s+)?(?!(?:WHERE|ON|JOIN|INNER|LEFT|RIGHT|CROSS|FULL|ORDER|GROUP|HAVING|UNION)\b)(\w+))?", RegexOptions.IgnoreCase)
    Private ReadOnly SysDatabasesPattern As New Regex("master\.\.sysdatabases", RegexOptions.IgnoreCase)
    Private ReadOnly IdentityPattern As New Regex("COLUMNPROPERTY\(OBJECT_ID\(.+?\),\s*(\w+)\.COLUMN_NAME,\s*'IsIdentity'\)", RegexOptions.IgnoreCase)

    Public Function Rewrite(ByVal sql As String) As String
        ' MariaDB's INFORMATION_SCHEMA spans every database: each view becomes the current
        ' database's rows, under the statement's alias or the view's own name.
        sql = SchemaPattern.Replace(sql, AddressOf ScopeSchemaView)

        ' GetSchema("Databases") reads master..sysdatabases: the login's databases stand in for it.
        sql = SysDatabasesPattern.Replace(sql, "(SELECT SCHEMA_NAME AS name, ROW_NUMBER() OVER (ORDER BY SCHEMA_NAME) AS dbid, CAST(NULL AS DATETIME) AS crdate FROM information_schema.SCHEMATA WHERE SCHEMA_NAME NOT IN ('mysql', 'information_schema', 'performance_schema', 'sys')) sysdatabases")

        ' COLUMNPROPERTY(OBJECT_ID(...), C.COLUMN_NAME, 'IsIdentity') reads the COLUMNS row's own mark
        ' of an identity column, which MariaDB calls auto_increment.
        sql = IdentityPattern.Replace(sql, "IF($1.EXTRA LIKE '%auto_increment%', 1, 0)")

        ' SELECT TOP n ... becomes SELECT ... LIMIT n.
        Dim top As Match = TopPattern.Match(sql)
        If top.Success Then
            sql = "SELECT " & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
        End If
        Return sql
    End Function

    Private Function ScopeSchemaView(ByVal m As Match) As String
        Dim view As String = m.Groups(1).Value.ToUpperInvariant()
        Dim aliasName As String = If(m.Groups(2).Success, m.Groups(2).Value, view)
        ' SQL Server's ROUTINE_DEFINITION is the whole CREATE statement, MariaDB's the body alone: the
        ' statement is built from the parameter list that mysql.proc records, beside the columns read.
        If view = "ROUTINES" Then Return "(SELECT R.SPECIFIC_NAME, R.ROUTINE_SCHEMA, R.ROUTINE_NAME, R.ROUTINE_TYPE, " &
            "CONCAT('CREATE ', R.ROUTINE_TYPE, ' ', R.ROUTINE_NAME, '(', CONVERT(P.param_list USING utf8mb4), ')', IF(R.ROUTINE_TYPE = 'FUNCTION', CONCAT(' RETURNS ', R.DTD_IDENTIFIER), ''), CHAR(10 USING utf8mb4), R.ROUTINE_DEFINITION) AS ROUTINE_DEFINITION " &
            "FROM information_schema.ROUTINES R JOIN mysql.proc P ON P.db = R.ROUTINE_SCHEMA AND P.name = R.SPECIFIC_NAME AND P.type = R.ROUTINE_TYPE WHERE R.ROUTINE_SCHEMA = DATABASE()) " & aliasName
        Dim schemaColumn As String = "TABLE_SCHEMA"
        If view = "PARAMETERS" Then schemaColumn = "SPECIFIC_SCHEMA"
        If view = "SCHEMATA" Then schemaColumn = "SCHEMA_NAME"
        Return "(SELECT * FROM information_schema." & view & " WHERE " & schemaColumn & " = DATABASE()) " & aliasName
    End Function

End Module
