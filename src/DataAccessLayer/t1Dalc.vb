Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Namespace DataAccessLayer
Public Class t1Dalc
	''' <summary>
	''' Insertes a record into the t1 table.
	''' </summary>

	Public Shared Sub Insert(ByVal t1 As t1)
		' Runs with no transaction and the default connection string, because an empty name makes
		' the full overload fall back to the configured default.
		Insert(t1, Nothing, String.Empty)
	End Sub

	''' <summary>
	''' Insertes a record into the t1 table.
	''' </summary>
	Public Shared Sub Insert(ByVal t1 As t1, ByVal connectionStringName As string)
		Insert(t1, Nothing, connectionStringName)
	End Sub

	''' <summary>
	''' Insertes a record into the t1 table.
	''' </summary>
	''' <param name="transaction">Pass transaction object to do dbOperation in transaction.Otherwise pass null.</param>	
	Public Shared Sub Insert(ByVal t1 As t1, ByVal transaction As System.Data.Common.DbTransaction)
		 	' Runs inside the caller's transaction on the default connection string, so the caller
		 	' commits, rolls back and closes the connection.
		 	Insert(t1, transaction, String.Empty)
	End Sub

    ''' <summary>
    ''' Insertes a record into the t1 table.
    ''' </summary>
    ''' <param name="transaction">Pass transaction object to do dbOperation in transaction.Otherwise pass null.</param>
	''' <param name="connectionStringName">Name of the connection string to use. Pass an empty string to use the default one.</param>
	Public Shared Sub Insert(ByVal t1 As t1, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As string)
		Dim db As Database
		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so every
		' overload that passes String.Empty lands on that default.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand as DbCommand 

		' The column list and the values list must stay in the same order; BuildParameterName adds
		' the provider's parameter prefix, for example "@RowId" with SQL Server.
		Dim sql As StringBuilder = New StringBuilder
		sql.Append("insert into t1(")
		sql.Append("[RowId], [GroupTitle], [ColumnName], [Amount], [ColumnOrder]")
		sql.Append(") values( ")
		sql.AppendFormat("{0}", db.BuildParameterName("RowId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("GroupTitle"))
		sql.AppendFormat(", {0}", db.BuildParameterName("ColumnName"))
		sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
		sql.AppendFormat(", {0}", db.BuildParameterName("ColumnOrder"))
		sql.Append(")")

		dbCommand = db.GetSqlStringCommand(sql.ToString())


		' One variable is reused for all five parameters; an empty nullable or a Nothing string is
		' sent as DBNull.Value, since ADO.NET writes SQL NULL only for DBNull.Value, not for
		' Nothing.
		Dim parameterValue As Object
		If t1.RowId.HasValue Then
			parameterValue = t1.RowId
		Else
			parameterValue = DBNull.Value
		End If
		' The parameter name built here must equal the one placed in the SQL text above, or the
		' command fails for a missing parameter.
		db.AddInParameter(dbCommand, db.BuildParameterName("RowId"), DbType.Int32, parameterValue)


		If Not (t1.GroupTitle Is Nothing) Then
			parameterValue = t1.GroupTitle
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("GroupTitle"), DbType.String, parameterValue)


		If Not (t1.ColumnName Is Nothing) Then
			parameterValue = t1.ColumnName
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, parameterValue)


		If t1.Amount.HasValue Then
			parameterValue = t1.Amount
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, parameterValue)


		If t1.ColumnOrder.HasValue Then
			parameterValue = t1.ColumnOrder
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ColumnOrder"), DbType.Int32, parameterValue)


		Try

			' Without a transaction the database object opens its own connection; with one, the
			' command runs on the transaction's connection, and the returned scalar is discarded.
			If transaction Is Nothing Then
				db.ExecuteScalar(dbCommand)
			Else
				db.ExecuteScalar(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed, leaving a shared
			' transaction's connection open until the caller ends it.
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Sub

	''' <summary>
	''' Retrieves records from the t1 table by a custom criteria.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As string, ByVal connectionStringName As string) As List(Of t1)
		' The criteria text is appended verbatim after " where ", so it must be a whole SQL
		' condition such as "Amount > 100"; empty or Nothing returns every row.
		Dim sql As String = "select * from t1"
		If Not String.IsNullOrEmpty(criteria) Then
			sql += " where " + criteria
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim dataReader as DbDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, sql)
			' BuildList reads to the end before the Finally block closes the reader, and closing
			' the reader releases its connection.
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			If Not (dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Retrieves all records from the t1 table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of t1)
		Return Retrieve(string.Empty, string.Empty)
	End Function

	''' <summary>
	''' Retrieves records from the t1 table by a custom criteria.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of t1)
		Return Retrieve(criteria, string.Empty)
	End Function

	''' <summary>
	''' Creates one object per remaining row and copies the five columns by name; a DBNull column
	''' leaves that property unset, and a missing column name makes the reader indexer throw.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t1)
		Dim t1List As List(Of t1) = New List(Of t1)

		While dataReader.Read()
			Dim t1 As t1 = New t1

			If Not IsDBNull(dataReader("RowId")) Then
				t1.RowId = CInt(dataReader("RowId"))
			End If


			If Not IsDBNull(dataReader("GroupTitle")) Then
				t1.GroupTitle = CStr(dataReader("GroupTitle"))
			End If


			If Not IsDBNull(dataReader("ColumnName")) Then
				t1.ColumnName = CStr(dataReader("ColumnName"))
			End If


			If Not IsDBNull(dataReader("Amount")) Then
				t1.Amount = CDec(dataReader("Amount"))
			End If


			If Not IsDBNull(dataReader("ColumnOrder")) Then
				t1.ColumnOrder = CInt(dataReader("ColumnOrder"))
			End If

			t1List.Add(t1)
		End While

		Return t1List

	End Function

	''' <summary>
	''' Fills one new object per row by matching every public property name to a column name, so the
	''' table needs a column for each property; an empty table returns Nothing, not an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t1)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim t1List As List(Of t1) = New List(Of t1)
		Dim t1 As t1 = New t1
		' The property list is read once and reused for every row.
		Dim piT1() As PropertyInfo = t1.GetType().GetProperties()
		Dim dr As DataRow
		For j As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(j)
			t1 = New t1

			For Each pi As PropertyInfo In piT1
				' DBNull becomes Nothing; any other cell value is assigned as is, so its type must
				' match the property type or SetValue throws.
				If dr(pi.Name) is DBNull.Value Then
					pi.SetValue(t1, Nothing, Nothing)
				Else
					pi.SetValue(t1, dr(pi.Name), Nothing)
				End If
			Next

			t1List.Add(t1)
		Next
		t1 = Nothing
		piT1 = Nothing

		Return t1List
	End Function

	''' <summary>
	''' Makes one column per public property of the first item's runtime type and one row per item;
	''' an empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(ByVal t1List As List(Of t1)) As DataTable
		If t1List.Count = 0 Then
			Return Nothing
		End If

		Dim piT1() As PropertyInfo = t1List(0).GetType().GetProperties()
		Dim dt As New DataTable
		Dim dr As DataRow
		Dim t1 as t1
		Dim i As Integer = 0

		While i < piT1.Length
			Dim pi As PropertyInfo = piT1(i)
			If pi.PropertyType.IsGenericType Then
				' DataColumn cannot take a Nullable type, so the inner type name is cut from the
				' type's text: "System.Nullable`1[System.Int32]" becomes "System.Int32", which
				' Type.GetType resolves case-insensitively without throwing.
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
			i += 1
		End While

		i = 0
		While i < t1List.Count
			t1 = t1List(i)
			dr = dt.NewRow()
			For j As Integer = 0 To piT1.Length - 1
				Dim pi As PropertyInfo = piT1(j)
				' A Nothing property value is stored as DBNull.Value so the row accepts it.
				If pi.GetValue(t1, Nothing) Is Nothing Then
				   	dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(t1, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			i += 1
		End While

		dr = Nothing
        piT1 = Nothing

        Return dt
    End Function

End Class
End Namespace
