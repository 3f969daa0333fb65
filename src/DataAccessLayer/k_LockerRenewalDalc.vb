Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

	''' <summary>
	''' The Data Access Logic Component for the k_LockerRenewal Business Entity.
	''' </summary>
	Public Class k_LockerRenewalDalc

#Region "Insert Method"
		''' <summary>
		''' Inserts, updates, deletes and reads k_LockerRenewal rows as SQL text run through
		''' Enterprise Library Database objects. Every public overload forwards to one full method
		''' per operation, which takes the entity, an optional criteria string, an optional
		''' DbTransaction and an optional connection string name. Parameter names come from
		''' BuildParameterName, so the same name builds both the SQL placeholder and the parameter
		''' bound to it. When no transaction is supplied, the full methods close any connection
		''' still open on the command. With a transaction, the connection is left open for the
		''' transaction's owner. Rows are mapped to entities by BuildList, and ToListOfObjects and
		''' ToDataTable convert between entity lists and DataTables by reflection over the entity's
		''' public properties.
		''' </summary>
		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal)
			' The generated identity lands in this local and is dropped; callers that need the new
			' key must use an overload with a ByRef LockerRenewalId.
			Dim LockerRenewalId As Integer = 0
			Insert(k_lockerrenewal, Nothing, String.Empty, LockerRenewalId)
		End Sub
		
		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, connectionStringName As String)
			Dim LockerRenewalId As Integer = 0
			Insert(k_lockerrenewal, Nothing, connectionStringName, LockerRenewalId)
		End Sub

		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, ByRef LockerRenewalId As Integer)
			Insert(k_lockerrenewal, Nothing, String.Empty, LockerRenewalId)			
		End Sub
		
		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, connectionStringName As String, ByRef LockerRenewalId As Integer)
			Insert(k_lockerrenewal, Nothing, connectionStringName, LockerRenewalId)
		End Sub
		
		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction, ByRef LockerRenewalId As Integer)
			Insert(k_lockerrenewal, transaction, String.Empty, LockerRenewalId)			
		End Sub
		
		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction, connectionStringName As String)
			Dim LockerRenewalId As Integer = 0
			Insert(k_lockerrenewal, transaction, connectionStringName, LockerRenewalId)
		End Sub

		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction)
			Dim LockerRenewalId As Integer = 0
			Insert(k_lockerrenewal, transaction, String.Empty, LockerRenewalId)
		End Sub

		Public Shared Sub Insert(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction, connectionStringName As String, ByRef LockerRenewalId As Integer)
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database
			' Nothing or an empty name falls back to the connection string named by
			' ConfigManager.ConnectionStringName; the same rule is repeated in Update, Delete and
			' Retrieve.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim parameterValue As Object
				
			' Create the SqlCommand object and the SQL statement to execute.
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into k_LockerRenewal(")
			sqlCommand.Append("[LockerIssueId], [RenewalDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			' Each placeholder is built by the same BuildParameterName call used when its
			' parameter is added below, so the text and the parameter collection match by name.
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("LockerIssueId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("RenewalDate"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' The identity query runs in the same batch as the insert, so ExecuteScalar returns
			' the key generated by this insert. The insert yields no result set of its own, so
			' that key is the first value returned.
			sqlCommand.Append(" select scope_identity()")
				
			' Create the DbCommand object and set the 
			' command type to text
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' Create the input parameters and set the parameter
			' values from the values of the business entity object.
			If k_lockerrenewal.LockerIssueId.HasValue Then
				parameterValue = k_lockerrenewal.LockerIssueId
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LockerIssueId"), DbType.Int32, parameterValue)
			' Dates also become NULL when they equal DateTime.MinValue, so an unset date that
			' defaulted to MinValue is not written as that date.
			If k_lockerrenewal.RenewalDate.HasValue AndAlso k_lockerrenewal.RenewalDate.Value <> DateTime.MinValue Then
				parameterValue = k_lockerrenewal.RenewalDate
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("RenewalDate"), DbType.DateTime, parameterValue)
			If k_lockerrenewal.CreatedBy.HasValue Then
				parameterValue = k_lockerrenewal.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
			If k_lockerrenewal.CreatedOn.HasValue AndAlso k_lockerrenewal.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = k_lockerrenewal.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
			If k_lockerrenewal.LastModifyBy.HasValue Then
				parameterValue = k_lockerrenewal.LastModifyBy
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, parameterValue)
			If k_lockerrenewal.LastModifiedOn.HasValue AndAlso k_lockerrenewal.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = k_lockerrenewal.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)			
			' Execute the query inside a try/catch block and throw
			' if there is any error.
			Try
				If transaction Is Nothing Then
					' ExecuteScalar returns an Object, and CType converts it to Integer for the
					' ByRef result.
					LockerRenewalId = CType(database.ExecuteScalar(dbCommand), Integer)
				Else
					LockerRenewalId = CType(database.ExecuteScalar(dbCommand, transaction), Integer)
				End If
			Catch ex As Exception
				' Rethrowing with Throw ex resets the exception's stack trace to this line.
				Throw ex
			Finally
				' The connection is closed only outside a transaction. A transaction's connection
				' must stay open until its owner commits or rolls back.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If	
			End Try
		End Sub
		
#End Region
		

#Region "Update Method"
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal) As Integer
			' Nothing criteria selects the key-based path, so the row is matched on
			' k_lockerrenewal.LockerRenewalId.
			Return Update(k_lockerrenewal, Nothing, Nothing, String.Empty)			
		End Function
		
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction) As Integer
			Return Update(k_lockerrenewal, Nothing, transaction, String.Empty)			
		End Function
		
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(k_lockerrenewal, Nothing, transaction, connectionStringName)			
		End Function
		
		''' <summary>
		''' The criteria text is pasted verbatim after "where" and replaces the key match. It can
		''' therefore touch any number of rows, and it must be valid SQL against this table's
		''' columns.
		''' </summary>
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, criteria As String) As Integer
			Return Update(k_lockerrenewal, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, criteria As String, connectionStringName As String) As Integer
			Return Update(k_lockerrenewal, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, criteria As String, transaction As DbTransaction) As Integer
			Return Update(k_lockerrenewal, criteria, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(k_lockerrenewal As k_LockerRenewal, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim rowsAffected As Integer
				
			' Create the SqlCommand object and the SQL statement to execute.
			Dim sqlCommand As New StringBuilder()
			' Only properties that have a value go into the SET list, so columns left as Nothing
			' keep their stored values. A comma is added only when the builder already holds an
			' assignment. For example, if only RenewalDate and LastModifyBy are set, the list
			' becomes "RenewalDate = @RenewalDate, LastModifyBy = @LastModifyBy" with SQL Server's
			' prefix.
			If k_lockerrenewal.LockerIssueId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LockerIssueId = {0}", database.BuildParameterName("LockerIssueId"))
			End If
			If k_lockerrenewal.RenewalDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("RenewalDate = {0}", database.BuildParameterName("RenewalDate"))
			End If
			If k_lockerrenewal.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If k_lockerrenewal.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If k_lockerrenewal.LastModifyBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))
			End If
			If k_lockerrenewal.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If
			' With no property set there is nothing to assign, so the method returns 0 without
			' opening a connection. This check must run before the WHERE clause and the "update"
			' prefix are added, or the length would never be zero.
			If sqlCommand.Length = 0 Then
				Return 0
			End If
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  LockerRenewalId = {0}", database.BuildParameterName("LockerRenewalId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The statement head is inserted at position 0 only after the SET list and WHERE
			' clause are complete.
			sqlCommand.Insert(0, "update k_LockerRenewal set ")

			' Create the DbCommand object and set the 
			' command type to text
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' Create the input parameters and set the parameter
			' values from the values of the business entity object.
			If k_lockerrenewal.LockerIssueId.HasValue Then
				' Int32.MinValue acts as a marker meaning "set this column to NULL". Nothing
				' cannot serve that purpose here, because Nothing means the column is left out
				' entirely.
				If k_lockerrenewal.LockerIssueId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LockerIssueId"), DbType.Int32, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("LockerIssueId"), DbType.Int32, k_lockerrenewal.LockerIssueId)
				End If
			End If
			' Likewise, a date equal to DateTime.MinValue writes NULL instead of that date.
			If k_lockerrenewal.RenewalDate.HasValue Then
				If k_lockerrenewal.RenewalDate = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("RenewalDate"), DbType.DateTime, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("RenewalDate"), DbType.DateTime, k_lockerrenewal.RenewalDate)
				End If
			End If
			If k_lockerrenewal.CreatedBy.HasValue Then
				If k_lockerrenewal.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, k_lockerrenewal.CreatedBy)
				End If
			End If
			If k_lockerrenewal.CreatedOn.HasValue Then
				If k_lockerrenewal.CreatedOn = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockerrenewal.CreatedOn)
				End If
			End If
			If k_lockerrenewal.LastModifyBy.HasValue Then
				If k_lockerrenewal.LastModifyBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockerrenewal.LastModifyBy)
				End If
			End If
			If k_lockerrenewal.LastModifiedOn.HasValue Then
				If k_lockerrenewal.LastModifiedOn = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else	
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockerrenewal.LastModifiedOn)
				End If
			End If
			' The key parameter is added only when the WHERE clause contains its placeholder. When
			' custom criteria are used, no LockerRenewalId parameter is bound.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LockerRenewalId"), DbType.Int32, k_lockerrenewal.LockerRenewalId)
			End If
			' Execute the query inside a try/catch block and throw
			' if there is any error.
			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If	
			End Try
			' The result is the driver's affected-row count. It is 0 when the key or criteria
			' matched nothing.
			Return rowsAffected
		End Function
		
#End Region	

#Region "Delete Methods"
		Public Shared Function Delete(k_lockerrenewal As k_LockerRenewal) As Integer
			' Nothing criteria means the row is deleted by the entity's LockerRenewalId.
			Return Delete(k_lockerrenewal, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction) As Integer
			Return Delete(k_lockerrenewal, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(k_lockerrenewal As k_LockerRenewal, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(k_lockerrenewal, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Criteria-only overloads pass Nothing for the entity. They therefore need a non-empty
		''' criteria string, because the key path reads k_lockerrenewal.LockerRenewalId.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer		
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer			
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(k_lockerrenewal As k_LockerRenewal, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			Dim rowsAffected As Integer
			
			' Without criteria the statement removes the single row whose key is bound below. With
			' criteria, every row matching that raw SQL condition is removed.
			sqlCommand.AppendFormat("delete from k_LockerRenewal")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where LockerRenewalId =  {0}", database.BuildParameterName("LockerRenewalId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' This repeats the criteria test from the WHERE clause, so the key parameter exists
			' only when its placeholder does.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LockerRenewalId"), DbType.Int32, k_lockerrenewal.LockerRenewalId)
			End If		
			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If	
			End Try
			Return rowsAffected
		End Function
#End Region
 
#Region "Select Methods"
		''' <summary>
		''' A non-empty criteria is appended as a raw WHERE condition. An empty one returns every
		''' row of the table.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of k_LockerRenewal)
			Dim sqlCommand As String = "select * from k_LockerRenewal"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand = sqlCommand & " where " & criteria
			End If
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' BuildList reads every row before the Return completes. The Finally block then
				' closes the reader, after the list is fully built.
				dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' IsClosed is checked because the reader may already be closed, and it stays
				' Nothing if ExecuteReader threw.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function		

		Public Shared Function Retrieve() As List(Of k_LockerRenewal)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		Public Shared Function Retrieve(criteria As String) As List(Of k_LockerRenewal)
			Return Retrieve(criteria, String.Empty)
		End Function
		
		Public Shared Function RetrieveByKey(lockerrenewalid As Integer, connectionStringName As String) As k_LockerRenewal
			Dim listk_LockerRenewal As List(Of k_LockerRenewal)
			' The integer key is formatted into the criteria text. For example, key 42 produces
			' "LockerRenewalId = 42".
			listk_LockerRenewal = Retrieve(String.Format("LockerRenewalId = {0}", lockerrenewalid), connectionStringName)
			' A missing key yields Nothing rather than an exception. Only the first row is
			' returned if several match.
			If listk_LockerRenewal.Count = 0 Then
                Return Nothing
            End If
            Return listk_LockerRenewal(0)			
		End Function

		Public Shared Function RetrieveByKey(lockerrenewalid As Integer) As k_LockerRenewal
			Return RetrieveByKey(lockerrenewalid, String.Empty)			
		End Function	
		
		''' <summary>
		''' Each column is read by name, so every listed column must exist in the result set. A NULL
		''' column leaves that property at whatever a new k_LockerRenewal holds by default.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of k_LockerRenewal)
            Dim listk_LockerRenewal As New List(Of k_LockerRenewal)()
            Dim lockerRenewal As k_LockerRenewal
            While dataReader.Read()
                lockerRenewal = New k_LockerRenewal()
                ' IsDBNull is tested before CInt or CDate because converting DBNull.Value with
                ' them would throw.
                If Not IsDBNull(dataReader("LockerRenewalId")) Then
					lockerRenewal.LockerRenewalId = CInt(dataReader("LockerRenewalId"))
                End If
                If Not IsDBNull(dataReader("LockerIssueId")) Then
					lockerRenewal.LockerIssueId = CInt(dataReader("LockerIssueId"))
                End If
                If Not IsDBNull(dataReader("RenewalDate")) Then
					lockerRenewal.RenewalDate = CDate(dataReader("RenewalDate"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
					lockerRenewal.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
					lockerRenewal.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
					lockerRenewal.LastModifyBy = CInt(dataReader("LastModifyBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
					lockerRenewal.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                listk_LockerRenewal.Add(lockerRenewal)
            End While
            Return listk_LockerRenewal
        End Function

        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of k_LockerRenewal)
            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim listk_LockerRenewal As New List(Of k_LockerRenewal)()
			Dim lockerRenewal As New k_LockerRenewal()
			' The property list is read once and reused for every row. Each public property of
			' k_LockerRenewal needs a column of the same name in dt, or the DataRow indexer
			' throws.
			Dim propertyInfo As Reflection.PropertyInfo() = lockerRenewal.[GetType]().GetProperties()
			Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                lockerRenewal = New k_LockerRenewal()
				For Each info As Reflection.PropertyInfo In propertyInfo
					' DBNull becomes Nothing, which leaves a Nullable property without a value.
					' Any other column value is assigned as-is, so its runtime type must fit the
					' property type.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(lockerRenewal, Nothing, Nothing)
					Else
						info.SetValue(lockerRenewal, dr(info.Name), Nothing)
					End If
				Next
				listk_LockerRenewal.Add(lockerRenewal)
			Next
			lockerRenewal = Nothing
			propertyInfo = Nothing
            Return listk_LockerRenewal
        End Function

        Public Shared Function ToDataTable(k_lockerrenewalList As List(Of k_LockerRenewal)) As DataTable
            ' An empty list returns Nothing. Otherwise the columns are taken from the first
            ' element's runtime type.
            If k_lockerrenewalList.Count = 0 Then
                Return Nothing
            End If
            Dim propertyInfo As Reflection.PropertyInfo() = k_lockerrenewalList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To propertyInfo.Length - 1
				' A generic property type is unwrapped by its name string. For example,
				' "System.Nullable`1[System.Int32]" is cut from "[" to give "[System.Int32]", and
				' its brackets are stripped to leave "System.Int32". Type.GetType is then called
				' without throwing and ignoring case.
				If propertyInfo(i).PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.GetType(propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
				End If
            Next
            For i As Integer = 0 To k_lockerrenewalList.Count - 1
                Dim lockerRenewal As k_LockerRenewal = k_lockerrenewalList(i)
				Dim dr As DataRow = dt.NewRow()
                For Each info As Reflection.PropertyInfo In propertyInfo
                    ' GetValue is Nothing for a Nullable without a value, and such values are
                    ' stored as DBNull so the typed column accepts them.
                    If info.GetValue(lockerRenewal, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(lockerRenewal, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            propertyInfo = Nothing
            Return dt
        End Function
#End Region

	End Class

End Namespace
