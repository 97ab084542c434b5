' Builds SQL Server script text and Visual Basic source text as strings, grouped by object kind
' into nested classes for columns, tables, procedures, functions and views. Every member is Shared
' and starts its own StringBuilder, so no state is kept between calls. The Create members return
' fixed templates stamped with the date and user name read from SettingManager at call time. The
' other generators read schema, parameters, data or stored source through a new DBInformation
' built from the connection string they are given. No member here runs the text it builds; the GO
' lines are batch separators for a client tool that understands them.
Imports System.Text

Namespace BusinessLogic
''' <summary>
''' Has no members of its own; it only groups the nested generator classes so callers write
''' TemplateCollection.Tables.Select and the like.
''' </summary>
Public Class TemplateCollection

	Public Class Columns

		''' <summary>
		''' The script adds an INT column only when syscolumns has no column of that name on the
		''' object found by name in sysobjects. COLNAME and TABLENAME are written as literal words,
		''' and nothing here replaces them.
		''' </summary>
		Public Shared ReadOnly Property [Create](ByVal InitialCatalog As String) As String
			Get
				Dim builder As New Text.StringBuilder
				' The GO after USE closes the batch, so every statement that follows runs against
				' InitialCatalog.
				builder.AppendLine("USE [" & InitialCatalog & "]")
				builder.AppendLine("GO")
				builder.AppendLine("")

				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("-- SCHEMA DESCRIPTION: ")
				builder.AppendLine("-- ==========================================================================================")
				' Read on each call, so two calls can stamp different dates or user names.
				builder.AppendLine("-- DATE: " + SettingManager.CurrentDate)
				builder.AppendLine("-- NAME: " + SettingManager.CurrentOptions.Username)
				builder.AppendLine("-- DESCRIPTION: ")
				builder.AppendLine("-- ==========================================================================================")
				' Because the ALTER sits inside the NOT EXISTS guard, running the script a second
				' time skips the ALTER instead of failing on a column that already exists.
				builder.AppendLine("IF NOT EXISTS(	SELECT 	* ")
				builder.AppendLine("		FROM 	SYSCOLUMNS")
				builder.AppendLine("		WHERE 	NAME = 	'COLNAME' ")
				builder.AppendLine("		AND 	ID = (	SELECT 	ID")
				builder.AppendLine("			FROM 	SYSOBJECTS ")
				builder.AppendLine("			WHERE 	NAME = 	'TABLENAME')) BEGIN")
				builder.AppendLine("	ALTER TABLE DBO.[TABLENAME] ADD [COLNAME] INT")
				builder.AppendLine("END")
				builder.AppendLine("GO")
				Return builder.ToString
			End Get
		End Property

		''' <summary>
		''' ColumnName items are joined with bare commas into a TOP 100 query; names are neither
		''' bracketed nor checked. An empty array puts nothing between TOP 100 and FROM.
		''' </summary>
		Public Shared ReadOnly Property [Select](ByVal TableName As String, ByVal ColumnName() As String) As String
			Get
				Dim builder As New Text.StringBuilder
        Dim columnList As New StringBuilder
        For Each columnItem As String In ColumnName
          ' A comma goes before an item only when the list built so far is non-empty. An empty
          ' first item therefore drops the comma, so {"", "B"} gives just "B".
          If columnList.Length > 0 Then columnList.Append(",")
          columnList.Append(columnItem)
        Next

        ' SELECT TOP 100 _SystemCom_Long,_SystemCom_Short FROM Array
        builder.AppendLine("SELECT TOP 100 " + columnList.ToString + " FROM " + TableName)
        Return builder.ToString
      End Get
		End Property
  End Class

  Public Class Tables
    ''' <summary>
    ''' TableName goes into the query exactly as passed, with no brackets, so a schema-qualified or
    ''' already bracketed name passes through unchanged.
    ''' </summary>
    Public Shared ReadOnly Property [Select](ByVal TableName As String) As String
      Get
        Dim builder As New Text.StringBuilder
        builder.AppendLine("SELECT TOP 100 * FROM " + TableName)
        Return builder.ToString
      End Get
    End Property

    ''' <summary>
    ''' The script drops the table if it exists, then recreates it with two NOT NULL INT fields.
    ''' TABLENAME, FIELD1 and FIELD2 are literal words.
    ''' </summary>
    Public Shared ReadOnly Property [Create](ByVal InitialCatalog As String) As String
      Get
        Dim builder As New Text.StringBuilder
        builder.AppendLine("USE [" & InitialCatalog & "]")
        builder.AppendLine("GO")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- SCHEMA DESCRIPTION: ")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- DATE: " + SettingManager.CurrentDate)
        builder.AppendLine("-- NAME: " + SettingManager.CurrentOptions.Username)
        builder.AppendLine("-- DESCRIPTION: CREATE TABLE TEMPLATE")
        builder.AppendLine("-- ==========================================================================================")
        ' The ISUSERTABLE test limits the DROP to user tables, so a view or another object kind
        ' with the same name is left alone.
        builder.AppendLine("IF EXISTS ")
        builder.AppendLine("		(")
        builder.AppendLine("		SELECT * FROM DBO.SYSOBJECTS ")
        builder.AppendLine("		WHERE ID = OBJECT_ID(N'[DBO].[TABLENAME]') ")
        builder.AppendLine("		AND OBJECTPROPERTY(ID, N'ISUSERTABLE') = 1 ")
        builder.AppendLine(")")
        builder.AppendLine("DROP TABLE [DBO].[TABLENAME]")
        builder.AppendLine("GO")
        builder.AppendLine("CREATE TABLE [DBO].[TABLENAME] (")
        builder.AppendLine("[FIELD1] [INT] NOT NULL ,")
        builder.AppendLine("[FIELD2] [INT] NOT NULL")
        builder.AppendLine("")
        builder.AppendLine(") ON [PRIMARY]")
        builder.AppendLine("GO")

        Return builder.ToString
      End Get
    End Property

    ''' <summary>
    ''' The result is VB source that declares ds, dt and dc, adds one DataColumn per row that
    ''' GetColumnsByTableName returns, and adds dt to ds. GenerateDatasetForTableData depends on the
    ''' names dt and ds, so they must not change.
    ''' </summary>
    Public Shared ReadOnly Property GenerateDatasetForTable(ByVal InitialCatalog As String, ByVal tableName As String, ByVal connectionstring As String) As String
      Get
        Dim DBInfo As New DBInformation(connectionstring)
        Dim builder As New Text.StringBuilder
        ' One schema read per call. The order of the returned rows sets the order in which the
        ' emitted columns are added.
        Dim dt As DataTable = DBInfo.GetColumnsByTableName(tableName)

        builder.AppendLine("Dim ds as New Dataset ")
        builder.AppendLine("Dim dt as New DataTable ")
        builder.AppendLine("Dim dc as DataColumn")

        For Each dr As DataRow In dt.Rows
          ' Each schema row becomes one output line of three statements joined by VB's ":"
          ' separator. A row with COLUMN_NAME Id yields dc = New DataColumn("Id") : dc.DataType =
          ' GetType(T) : dt.Columns.Add(dc), where T is whatever GetColumnVBType returns for its
          ' DATA_TYPE.
          builder.Append("dc = New DataColumn(""" + dr("COLUMN_NAME") + """)")
          ' Whatever GetColumnVBType returns is pasted inside GetType(...), so it must be text
          ' that is valid there.
          builder.Append(" : dc.DataType = GetType(" & DBInformation.GetColumnVBType(dr("DATA_TYPE")) & ")")
          builder.Append(" : dt.Columns.Add(dc)")
          builder.AppendLine()
        Next

        builder.AppendLine("ds.Tables.Add(dt)")
        Return builder.ToString

      End Get
    End Property

    ''' <summary>
    ''' The structure text from GenerateDatasetForTable comes first. After it come one Dim dr line
    ''' and, for each row from GetTableData, a NewRow, a line of assignments and a Rows.Add. The
    ''' appended lines assume the dt declared by that first part.
    ''' </summary>
    Public Shared ReadOnly Property GenerateDatasetForTableData(ByVal InitialCatalog As String, ByVal tableName As String, ByVal connectionstring As String) As String
      Get
        Dim DBInfo As New DBInformation(connectionstring)
        Dim builder As New Text.StringBuilder
        builder.Append(GenerateDatasetForTable(InitialCatalog, tableName, connectionstring))
        ' The assignments follow the columns of this data table, not the schema rows used for the
        ' structure. Both are read by name, so the emitted code works only if every data column
        ' also appears in the structure.
        Dim dtRows As DataTable = DBInfo.GetTableData(tableName)
        builder.AppendLine("Dim dr As DataRow")

        ' With no rows, the output ends after the Dim dr line and adds no rows.
        For Each dr As DataRow In dtRows.Rows
          builder.AppendLine("dr = dt.NewRow")

          For Each dc As DataColumn In dtRows.Columns
            ' DBNull cells become DBNULL.Value. Every other value is written as a quoted string
            ' from ToString, whatever the column's type, with its quotes doubled and its line
            ' breaks written as vbCr and vbLf, so the literal stays valid on its one line.
            If IsDBNull(dr(dc.ColumnName)) Then
              builder.Append("dr(""" & dc.ColumnName & """) = DBNULL.Value : ")
            Else
              ' Quotes are doubled before line breaks are replaced, so the quotes that the break
              ' replacements insert are not doubled again. The value a, CR, LF, b becomes "a" &
              ' vbCr & "" & vbLf & "b", and He said "hi" becomes "He said ""hi""".
              builder.Append("dr(""" & dc.ColumnName & """) = """ & dr(dc.ColumnName).ToString.Replace("""", """""").Replace(vbCr, """ & vbCr & """).Replace(vbLf, """ & vbLf & """) & """ : ")
            End If
          Next

          ' Ends the line of assignments, so that line can hold every column of one row.
          builder.AppendLine()
          builder.AppendLine("dt.Rows.Add(dr)")
        Next

        Return builder.ToString

      End Get
    End Property
  End Class

  Public Class Procedures

		''' <summary>
		''' The returned procedure template drops any type-P object named SPNAME, then creates it
		''' with NOCOUNT on and READ COMMITTED isolation, followed by commented-out example calls.
		''' SPNAME is a literal word.
		''' </summary>
		Public Shared ReadOnly Property [Create](ByVal InitialCatalog As String) As String
			Get
				Dim builder As New Text.StringBuilder
				builder.AppendLine("USE [" & InitialCatalog & "]")
				builder.AppendLine("GO")
				builder.AppendLine("")

				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("-- CREATE PROCEDURE BASIC TEMPLATE")
				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("IF EXISTS (SELECT NAME ")
				builder.AppendLine("		FROM   SYSOBJECTS ")
				builder.AppendLine("		WHERE  NAME = N'SPNAME'")
				builder.AppendLine("		AND 	  TYPE = 'P')")
				builder.AppendLine("	DROP PROCEDURE   [SPNAME]")
				' CREATE PROCEDURE must open its own batch in SQL Server, so a GO has to sit
				' between the DROP and the CREATE.
				builder.AppendLine("GO")
				builder.AppendLine("")

				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("-- USP DESCRIPTION: ")
				builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- DATE: " + SettingManager.CurrentDate)
        builder.AppendLine("-- NAME: " + SettingManager.CurrentOptions.Username)
        builder.AppendLine("-- DESCRIPTION: ")
				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("CREATE PROCEDURE [SPNAME]")
				builder.AppendLine("AS")
				builder.AppendLine("")
				' SET NOCOUNT ON keeps SQL Server from sending a rows-affected message for each
				' statement in the procedure.
				builder.AppendLine("SET NOCOUNT ON")
				builder.AppendLine("SET TRANSACTION ISOLATION LEVEL READ COMMITTED")
				builder.AppendLine("")
				builder.AppendLine("")
				builder.AppendLine("")
				builder.AppendLine("GO")
				builder.AppendLine("")

				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("-- EXAMPLE TO EXECUTE THE STORE PROCEDURE")
				builder.AppendLine("-- ==========================================================================================")
				builder.AppendLine("--EXECUTE [SPNAME]")
				builder.AppendLine("--EXECUTE [_SYSTEM.ARRAY.COM] 'SPNAME'")
				builder.AppendLine("GO")
				Return builder.ToString
			End Get
		End Property

    ''' <summary>
    ''' The output is a VB Sub named after the procedure, taking one argument per non-return
    ''' parameter that DBInformation reports. Its body fills objSQLParms, calls
    ''' SqlHelper.ExecuteNonQuery with a connection string and records any exception message in
    ''' ActivateUIProperties. The emitted text declares neither objSQLParms nor SqlHelper, so the
    ''' class it is pasted into has to supply them.
    ''' </summary>
    Public Shared Function GenerateClassWithParameters(ByVal InitialCatalog As String, ByVal ProcedureName As String, ByVal connectionstring As String) As String
      Dim DBInfo As New DBInformation(connectionstring)
      Dim builder As New Text.StringBuilder
      Dim params As System.Data.SqlClient.SqlParameterCollection = DBInfo.GetProcedureFunctionParametersByName(ProcedureName)

      Dim parmList As String = ""
      For Each proParam As SqlClient.SqlParameter In params
        If parmList.Length > 0 Then parmList += ","
        ' Output and InputOutput parameters, and any direction other than Input and ReturnValue,
        ' become ByRef; Input parameters become ByVal. An Input parameter @Id of DbType Int32
        ' becomes ByVal Id AS followed by what GetColumnVBType returns for "Int32".
        If proParam.Direction <> ParameterDirection.ReturnValue Then
          If proParam.Direction <> ParameterDirection.Input Then
            parmList += "ByRef "
          Else
            parmList += "ByVal "
          End If
          ' Replace removes every "@" in the name, not only the leading one. The DbType name, not
          ' a SQL type name, is what goes to GetColumnVBType here.
          parmList += proParam.ParameterName.Replace("@", "") & " AS " & DBInformation.GetColumnVBType(proParam.DbType.ToString)
        End If
      Next

      ' Wraps the comma-joined argument list in the Sub header, so three parameters give Public
      ' Shared Sub Name(a,b,c).
      parmList = "Public Shared Sub " & ProcedureName & "(" & parmList
      parmList += ")"

      builder.AppendLine(parmList)
      builder.AppendLine("")
      builder.AppendLine("Try")
      builder.AppendLine("")
      builder.AppendLine("        '*' Create list of sql parameters ")
      ' In VB the number in New SqlParameter(n){} is the upper bound, so the array gets
      ' params.Count slots.
      builder.AppendLine("        objSQLParms = New SqlParameter(" & (params.Count - 1).ToString & "){}")
      builder.AppendLine("")

      ' i counts only parameters that are written out. With three parameters, one of them the
      ' return value, the array has 3 slots and indices 0 and 1 are filled.
      Dim i As Integer = 0
      For Each proParam As SqlClient.SqlParameter In params
        If proParam.Direction <> ParameterDirection.ReturnValue Then
          ' The size argument is emitted only when Size is positive. @Name as NVarChar size 50
          ' gives New SqlParameter("@Name",SqlDbType.NVarChar,50), and an int with size 0 gives
          ' New SqlParameter("@X",SqlDbType.Int).
          builder.AppendLine("        objSQLParms(" & i.ToString & ") = New SqlParameter(""" & proParam.ParameterName & """,SqlDbType." & proParam.SqlDbType.ToString & (IIf(proParam.Size > 0, "," & proParam.Size.ToString, "")) & ")")
          ' The value is the Sub argument of the same name with "@" removed, which matches the
          ' argument declared in the header.
          builder.AppendLine("        objSQLParms(" & i.ToString & ").Value = " & proParam.ParameterName.Replace("@", ""))
          builder.AppendLine("")
          i += 1
        End If
      Next

      builder.AppendLine("")
      ' The procedure name is bracketed inside a quoted VB string, so the emitted call passes
      ' "[Name]" as the command text.
      builder.AppendLine("SqlHelper.ExecuteNonQuery(Activate_UI_Properties.DbConnectionString, CommandType.StoredProcedure, """ & "[" & ProcedureName & "]" & """, objSQLParms)")
      builder.AppendLine("")
      builder.AppendLine("        Catch ex As Exception")
      builder.AppendLine("")
      builder.AppendLine("            ActivateUIProperties.UIError = True")
      builder.AppendLine("            ActivateUIProperties.UIMessage = ""UI Logic: ????, Sub = " & ProcedureName & ", Error = "" & ex.Message.Trim")
      builder.AppendLine("")
      builder.AppendLine("        End Try")
      builder.AppendLine("")
      builder.AppendLine("End sub")

      Return builder.ToString
    End Function

    ''' <summary>
    ''' Builds the same parameter array as GenerateClassWithParameters, but the emitted Sub always
    ''' takes a SqlTransaction and a DataRow. Each parameter value is read from the row with
    ''' GetFieldValue, and the call passes trn to SqlHelper.ExecuteNonQuery.
    ''' </summary>
    Public Shared Function GenerateClassWithDataRow(ByVal InitialCatalog As String, ByVal ProcedureName As String, ByVal connectionstring As String) As String
      Dim DBInfo As New DBInformation(connectionstring)
      Dim builder As New Text.StringBuilder
      Dim params As System.Data.SqlClient.SqlParameterCollection = DBInfo.GetProcedureFunctionParametersByName(ProcedureName)

      Dim parmList As String = ""
      For Each proParam As SqlClient.SqlParameter In params
        If parmList.Length > 0 Then parmList += ","
        If proParam.Direction <> ParameterDirection.ReturnValue Then
          If proParam.Direction <> ParameterDirection.Input Then
            parmList += "ByRef "
          Else
            parmList += "ByVal "
          End If
          parmList += proParam.ParameterName.Replace("@", "") & " AS " & DBInformation.GetColumnVBType(proParam.DbType.ToString)
        End If
      Next

      ' The signature is fixed, so the header never depends on how many parameters the procedure
      ' has.
      parmList = "Public Shared Sub " & ProcedureName & "(ByVal trn As SqlTransaction, ByVal dr As DataRow)"

      builder.AppendLine(parmList)
      builder.AppendLine("")
      builder.AppendLine("Try")
      builder.AppendLine("")
      builder.AppendLine("        '*' Create list of sql parameters ")
      builder.AppendLine("        objSQLParms = New SqlParameter(" & (params.Count - 1).ToString & "){}")
      builder.AppendLine("")

      Dim i As Integer = 0
      For Each proParam As SqlClient.SqlParameter In params
        If proParam.Direction <> ParameterDirection.ReturnValue Then
          builder.AppendLine("        objSQLParms(" & i.ToString & ") = New SqlParameter(""" & proParam.ParameterName & """,SqlDbType." & proParam.SqlDbType.ToString & (IIf(proParam.Size > 0, "," & proParam.Size.ToString, "")) & ")")
          ' The lookup key is the parameter name with "@" removed, so @CustomerId reads the field
          ' "CustomerId" from dr.
          builder.AppendLine("        objSQLParms(" & i.ToString & ").Value = GetFieldValue(dr, """ & proParam.ParameterName.Replace("@", "") & """)")
          builder.AppendLine("")
          i += 1
        End If
      Next

      builder.AppendLine("")
      ' Passes trn where GenerateClassWithParameters passes a connection string.
      builder.AppendLine("SqlHelper.ExecuteNonQuery(trn, CommandType.StoredProcedure, """ & "[" & ProcedureName & "]" & """, objSQLParms)")
      builder.AppendLine("")
      builder.AppendLine("        Catch ex As Exception")
      builder.AppendLine("")
      builder.AppendLine("            ActivateUIProperties.UIError = True")
      builder.AppendLine("            ActivateUIProperties.UIMessage = ""UI Logic: ????, Sub = " & ProcedureName & ", Error = "" & ex.Message.Trim")
      builder.AppendLine("")
      builder.AppendLine("        End Try")
      builder.AppendLine("")
      builder.AppendLine("End sub")

      Return builder.ToString
    End Function


    ''' <summary>
    ''' The output is a script for a procedure named USP_&lt;TableName&gt;_Save. It takes one
    ''' parameter per column, updates the non-key columns when a row with the same key values exists
    ''' and otherwise inserts every non-identity column. The column metadata is fetched again
    ''' through a new DBInformation for each of the six lists. Unlike the Create templates, it
    ''' writes no USE line.
    ''' </summary>
    Public Shared ReadOnly Property Save(ByVal InitialCatalog As String, ByVal TableName As String, ByVal connectionstring As String) As String
      Get
        Dim ProcedureName As String = "USP_" + TableName + "_Save"
        Dim builder As New Text.StringBuilder
        Dim fields As New Text.StringBuilder

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- CREATE PROCEDURE " & ProcedureName)
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("IF EXISTS (SELECT NAME ")
        builder.AppendLine("FROM SYSOBJECTS ")
        builder.AppendLine("WHERE NAME = N'" & ProcedureName & "' ")
        builder.AppendLine("AND 	  TYPE = 'P')")
        ' The name is used unbracketed here but bracketed in the CREATE line below.
        builder.AppendLine("DROP PROCEDURE " + ProcedureName)
        builder.AppendLine("GO")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- Description :	Save Data Into the " + TableName + " Table")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("--	+	   Title		-	  Date		 -		Modifier	-	 Description	+")
        builder.AppendLine("--	¦-------------------+----------------+------------------+---------------------------------------------------")
        builder.AppendLine("--	¦	Creation    	¦	" + SettingManager.CurrentDate + "	 ¦" + SettingManager.CurrentOptions.Username + "¦	 Create SP      ")
        builder.AppendLine("--	¦-------------------+----------------+------------------+---------------------------------------------------")

        ' No GO follows the parameter list, so the whole rest of the output belongs to this CREATE
        ' PROCEDURE batch.
        builder.AppendLine("CREATE PROCEDURE [" & ProcedureName & "]")

        fields = New Text.StringBuilder

        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          ' The first parameter gets " @", later ones ", @", one per line. What follows the "@" is
          ' whatever GetColumnFullName returns for the schema row.
          fields.AppendLine(IIf(fields.ToString.Length > 0, ", @", " @") + DBInformation.GetColumnFullName(dr))
        Next

        builder.AppendLine(fields.ToString)

        builder.AppendLine("AS")
        builder.AppendLine("")
        builder.AppendLine("SET NOCOUNT ON")
        builder.AppendLine("SET TRANSACTION ISOLATION LEVEL READ COMMITTED")
        builder.AppendLine("")
        builder.AppendLine("IF EXISTS(SELECT 1 FROM " + TableName + " WHERE ")

        fields = New Text.StringBuilder

        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          ' Key columns are those whose PK_Name is not DBNull. Keys A and B give A=@A, then a new
          ' line, then " AND B=@B". The same text is built again below for the UPDATE's WHERE.
          If IsDBNull(dr("PK_Name")) = False Then
            fields.AppendLine(IIf(fields.ToString.Length > 0, " AND ", "") + dr("COLUMN_NAME") + "=@" + dr("COLUMN_NAME"))
          End If
        Next

        ' With no key column, nothing is written between WHERE and the closing parenthesis.
        builder.AppendLine(fields.ToString)

        builder.AppendLine(")")
        ' IF EXISTS needs no BEGIN/END here, because the UPDATE is a single statement and the ELSE
        ' binds to it.
        builder.AppendLine("UPDATE [" + TableName + "]")
        builder.AppendLine("SET ")

        fields = New Text.StringBuilder

        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          ' Only non-key columns are set, so the key values that located the row stay unchanged.
          If IsDBNull(dr("PK_Name")) Then
            fields.AppendLine(IIf(fields.ToString.Length > 0, " , ", "") + "[" + dr("COLUMN_NAME") + "]= @" + dr("COLUMN_NAME"))
          End If
        Next

        builder.AppendLine(fields.ToString)

        builder.AppendLine(" WHERE ")

        fields = New Text.StringBuilder

        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          If IsDBNull(dr("PK_Name")) = False Then
            fields.AppendLine(IIf(fields.ToString.Length > 0, " AND ", "") + dr("COLUMN_NAME") + "=@" + dr("COLUMN_NAME"))
          End If
        Next

        builder.AppendLine(fields.ToString)

        builder.AppendLine(" ELSE ")
        builder.AppendLine(" INSERT INTO [" + TableName + "]")
        builder.AppendLine(" ( ")

        fields = New Text.StringBuilder

        ' INSERT lists every column but an identity column, whose value the server gives, key
        ' columns included, in schema order. The VALUES list below must follow the same order.
        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          ' IS_IDENTITY is compared as a late-bound Object against 0. Any non-zero value leaves
          ' the column out of both INSERT lists.
          If dr("IS_IDENTITY") = 0 Then
            fields.AppendLine(IIf(fields.ToString.Length > 0, " , ", "") + "[" + dr("COLUMN_NAME") + "]")
          End If
        Next

        builder.AppendLine(fields.ToString)

        builder.AppendLine(" ) ")
        builder.AppendLine("VALUES")
        builder.AppendLine(" ( ")

        fields = New Text.StringBuilder

        For Each dr As DataRow In New DBInformation(connectionstring).GetColumnsByTableName(TableName).Rows
          If dr("IS_IDENTITY") = 0 Then
            ' Uses the same filter and the same row order as the column list, so the nth @name
            ' lines up with the nth column.
            fields.AppendLine(IIf(fields.ToString.Length > 0, " , @", "@") + dr("COLUMN_NAME"))
          End If
        Next

        builder.AppendLine(fields.ToString)
        builder.AppendLine(" ) ")

        Return builder.ToString
      End Get
    End Property

    ''' <summary>
    ''' The output drops the named procedure if a type-P object of that name exists, then appends
    ''' the stored source from GetProcedureContentByName. The banner says CREATE PROCEDURE, whatever
    ''' the source contains.
    ''' </summary>
    Public Shared ReadOnly Property [Modify](ByVal InitialCatalog As String, ByVal ProcedureName As String, ByVal connectionstring As String) As String
      Get
        Dim builder As New Text.StringBuilder

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- CREATE PROCEDURE " & ProcedureName)
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("IF EXISTS (SELECT NAME ")
        builder.AppendLine("FROM SYSOBJECTS ")
        builder.AppendLine("WHERE NAME = N'" & ProcedureName & "' ")
        builder.AppendLine("AND 	  TYPE = 'P')")
        builder.AppendLine("DROP PROCEDURE " + ProcedureName)

        ' The GO keeps the DROP and the fetched source in separate batches, since CREATE PROCEDURE
        ' must open its own batch.
        builder.AppendLine("GO")

        builder.AppendLine(New DBInformation(connectionstring).GetProcedureContentByName(ProcedureName))
        Return builder.ToString
      End Get
    End Property
  End Class

  Public Class Functions

    ''' <summary>
    ''' The returned function template drops any sysobjects entry named UFNAME, with no type filter,
    ''' and then creates it. All RETURNS choices are emitted commented out, so the template as
    ''' returned has no RETURNS clause.
    ''' </summary>
    Public Shared ReadOnly Property [Create](ByVal InitialCatalog As String) As String
      Get
        Dim builder As New Text.StringBuilder
        builder.AppendLine("USE [" + InitialCatalog + "]")
        builder.AppendLine("GO")
        builder.AppendLine("")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- CREATE FUNCTION (FN)")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("IF EXISTS (SELECT NAME ")
        builder.AppendLine("		FROM   SYSOBJECTS ")
        builder.AppendLine("		WHERE  NAME = N'UFNAME')")
        ' CREATE FUNCTION must also open its own batch, so the GO after the DROP is needed.
        builder.AppendLine("	DROP FUNCTION [UFNAME]")
        builder.AppendLine("GO")
        builder.AppendLine("")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- UFN DESCRIPTION: ")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- DATE: " + SettingManager.CurrentDate)
        builder.AppendLine("-- NAME: " + SettingManager.CurrentOptions.Username)
        builder.AppendLine("-- DESCRIPTION: ")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("CREATE FUNCTION [UFNAME]()")
        builder.AppendLine("--RETURNS INT	")
        builder.AppendLine("--RETURNS VARCHAR(256)")
        builder.AppendLine("--RETURNS DEC(20, 10)")
        builder.AppendLine("--RETURNS @MEMTABLE TABLE ()")
        builder.AppendLine("AS")
        builder.AppendLine("BEGIN")
        builder.AppendLine("")
        builder.AppendLine("--RETURN")
        builder.AppendLine("END")
        builder.AppendLine("GO")

        builder.AppendLine("")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- EXAMPLE TO EXECUTE FUNCTION")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("--SELECT * FROM DBO.[UFNAME]()")
        builder.AppendLine("--PRINT DBO.[UFNAME]()")
        builder.AppendLine("GO")

        Return builder.ToString
      End Get
    End Property

    ''' <summary>
    ''' Works like Procedures.Modify. The existence test accepts only the three function types, and
    ''' the source comes from GetFunctionContentByName.
    ''' </summary>
    Public Shared ReadOnly Property [Modify](ByVal InitialCatalog As String, ByVal FunctionName As String, ByVal connectionstring As String) As String
      Get
        Dim builder As New Text.StringBuilder

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- CREATE FUNCTION " + FunctionName)
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("IF EXISTS (SELECT name ")
        builder.AppendLine("FROM SYSOBJECTS ")
        builder.AppendLine("WHERE Name = N'" & FunctionName & "' ")
        ' Sysobjects types FN, IF and TF cover scalar, inline table and multi-statement table
        ' functions.
        builder.AppendLine("AND 	  TYPE IN ('FN', 'IF', 'TF'))")
        builder.AppendLine("DROP FUNCTION " + FunctionName)
        builder.AppendLine("GO")
        builder.AppendLine(New DBInformation(connectionstring).GetFunctionContentByName(FunctionName))
        Return builder.ToString
      End Get
    End Property
  End Class

  Public Class Views
    ''' <summary>
    ''' ViewName goes into the query as given, unbracketed, just as in Tables.Select.
    ''' </summary>
    Public Shared ReadOnly Property [Select](ByVal ViewName As String) As String
      Get
        Dim builder As New Text.StringBuilder
        builder.AppendLine("SELECT TOP 100 * FROM " + ViewName)
        Return builder.ToString
      End Get
    End Property

    ''' <summary>
    ''' The returned view template checks INFORMATION_SCHEMA.VIEWS by name rather than sysobjects,
    ''' drops VIEWNAME if found, and creates it with an empty body. WITH SCHEMABINDING trails the
    ''' name as a SQL comment.
    ''' </summary>
    Public Shared ReadOnly Property [Create](ByVal InitialCatalog As String) As String
      Get
        Dim builder As New Text.StringBuilder
        builder.AppendLine("USE [" + InitialCatalog + "]")
        builder.AppendLine("GO")
        builder.AppendLine("")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- CREATE VIEW BASIC TEMPLATE")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("IF EXISTS (SELECT TABLE_NAME ")
        builder.AppendLine("		FROM   INFORMATION_SCHEMA.VIEWS")
        builder.AppendLine("		WHERE  TABLE_NAME = N'VIEWNAME')")
        builder.AppendLine("	DROP VIEW [VIEWNAME]")
        builder.AppendLine("GO")
        builder.AppendLine("")

        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- VIEW DESCRIPTION: ")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- DATE: " + SettingManager.CurrentDate)
        builder.AppendLine("-- NAME: " + SettingManager.CurrentOptions.Username)
        builder.AppendLine("-- DESCRIPTION: ")
        builder.AppendLine("-- ==========================================================================================")
        ' The "--" makes everything after the view name a comment, so the view is created without
        ' schema binding unless that text is edited.
        builder.AppendLine("CREATE VIEW [VIEWNAME] --WITH SCHEMABINDING")
        builder.AppendLine("AS")
        builder.AppendLine("")
        builder.AppendLine("GO")

        builder.AppendLine("")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("-- EXAMPLE TO EXECUTE THE STORE PROCEDURE")
        builder.AppendLine("-- ==========================================================================================")
        builder.AppendLine("--SELECT * FROM [VIEWNAME]")
        builder.AppendLine("--GO")
        Return builder.ToString
      End Get
    End Property
  End Class
End Class
End Namespace
