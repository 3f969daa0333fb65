' Moves rows of the b_GLInterestMapping table to and from b_GLInterestMapping objects through the
' Enterprise Library Database API, and converts lists of those objects to and from DataTables by
' reflection. Each group of overloads funnels into one full method that takes an optional criteria
' string, an optional DbTransaction and an optional connection string name. The full methods build
' parameterized SQL text, pick the configured default connection when no name is given, and run on
' the caller's transaction when one is passed. Retrieve reads rows through BuildList, and
' RetrieveByKey builds on Retrieve. Nothing is kept between calls, so calls may come in any order.
Imports Microsoft.VisualBasic
Imports System
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' All members are Shared and keep no state; each call creates its own Database object from the
	''' connection string name it is given.
	''' </summary>
	Public Class b_GLInterestMappingDalc

#Region "Insert Methods"

		''' <summary>
		''' The short Insert overloads all delegate to the four-argument Insert; those that take no
		''' ByRef id pass a literal 0, so the new identity goes into a temporary and the caller
		''' never sees it.
		''' </summary>
		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping)

			Insert(b_glinterestmapping, Nothing, String.Empty, 0)

		End Sub

		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal connectionStringName As String)

			Insert(b_glinterestmapping, Nothing, connectionStringName, 0)

		End Sub

		''' <summary>
		''' GLInterestMappingId is ByRef here and in the full overload, so the caller's variable
		''' receives the identity produced by the insert.
		''' </summary>
		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByRef GLInterestMappingId As Integer)

			Insert(b_glinterestmapping, Nothing, String.Empty, GLInterestMappingId)

		End Sub

		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal connectionStringName As String, ByRef GLInterestMappingId As Integer)

			Insert(b_glinterestmapping, Nothing, connectionStringName, GLInterestMappingId)

		End Sub

		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction, ByRef GLInterestMappingId As Integer)

			Insert(b_glinterestmapping, transaction, String.Empty, GLInterestMappingId)

		End Sub

		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			Insert(b_glinterestmapping, transaction, connectionStringName, 0)

		End Sub

		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction)

			Insert(b_glinterestmapping, transaction, String.Empty, 0)

		End Sub

		''' <summary>
		''' Inserts one row and writes the new identity into GLInterestMappingId. A property that is
		''' Nothing is stored as NULL. So is DateTime.MinValue. Unlike Update, Integer.MinValue is not
		''' turned into NULL here; it is written as given.
		''' </summary>
		Public Shared Sub Insert(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GLInterestMappingId As Integer)

			' An empty or Nothing connection name falls back to
			' ConfigManager.ConnectionStringName; Update, Delete and Retrieve use the same rule.
			Dim dbManager As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim paramValue As Object
			Dim sqlQuery As New StringBuilder

			' All eight non-key columns are always listed, so a property left as Nothing is
			' written as NULL rather than skipped; GLInterestMappingId is not listed because its
			' value comes back from scope_identity.
			sqlQuery.Append("insert into b_GLInterestMapping(")
			sqlQuery.Append("[AccountHeadId], [TransactionDescriptionId], [MappedAccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedby], [LastModifiedOn], [SuspenseAccountHeadId]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix; the same call is made again
			' when each parameter is added, so the names in the SQL text and in the parameter
			' collection match.
			sqlQuery.AppendFormat("{0}", dbManager.BuildParameterName("AccountHeadId"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("TransactionDescriptionId"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("MappedAccountHeadId"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedby"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedOn"))
			sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("SuspenseAccountHeadId"))
			sqlQuery.Append(")")

			' The batch runs the insert and then selects SCOPE_IDENTITY(), which SQL Server
			' returns as the identity created in the current scope; ExecuteScalar below reads that
			' single value.
			sqlQuery.Append(" select scope_identity()")

			cmd = dbManager.GetSqlStringCommand(sqlQuery.ToString())

			' Each nullable property is mapped the same way: a value is passed as it is, and
			' Nothing becomes DBNull.Value.
			If b_glinterestmapping.AccountHeadId IsNot Nothing Then
				paramValue = b_glinterestmapping.AccountHeadId
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

			If b_glinterestmapping.TransactionDescriptionId IsNot Nothing Then
				paramValue = b_glinterestmapping.TransactionDescriptionId
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("TransactionDescriptionId"), DbType.Int32, paramValue)

			If b_glinterestmapping.MappedAccountHeadId IsNot Nothing Then
				paramValue = b_glinterestmapping.MappedAccountHeadId
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("MappedAccountHeadId"), DbType.Int32, paramValue)

			If b_glinterestmapping.CreatedBy IsNot Nothing Then
				paramValue = b_glinterestmapping.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If b_glinterestmapping.CreatedOn IsNot Nothing AndAlso b_glinterestmapping.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = b_glinterestmapping.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If b_glinterestmapping.LastModifiedby IsNot Nothing Then
				paramValue = b_glinterestmapping.LastModifiedby
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedby"), DbType.Int32, paramValue)

			If b_glinterestmapping.LastModifiedOn IsNot Nothing AndAlso b_glinterestmapping.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = b_glinterestmapping.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			If b_glinterestmapping.SuspenseAccountHeadId IsNot Nothing Then
				paramValue = b_glinterestmapping.SuspenseAccountHeadId
			Else
				paramValue = DBNull.Value
			End If

			dbManager.AddInParameter(cmd, dbManager.BuildParameterName("SuspenseAccountHeadId"), DbType.Int32, paramValue)

			' Without a transaction the Database uses a connection of its own; with one, the
			' command runs on the transaction's connection so it commits or rolls back with the
			' caller's other work.
			Try
				If transaction Is Nothing Then
					' CInt converts the numeric SCOPE_IDENTITY() result to Integer before it is
					' stored in the ByRef argument.
					GLInterestMappingId = CInt(dbManager.ExecuteScalar(cmd))
				Else
					GLInterestMappingId = CInt(dbManager.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given; a caller's
				' transaction keeps its connection open so the caller can go on using it and then
				' commit it.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' This method updates a record in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping) As Integer

			' Passing Nothing as criteria makes the full overload match the single row given by
			' the object's GLInterestMappingId.
			Return Update(b_glinterestmapping, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method uses transaction object and updates a record in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction) As Integer

			Return Update(b_glinterestmapping, Nothing, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method uses transaction object and updates a record in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Update(b_glinterestmapping, Nothing, transaction, connectionStringName)

		End Function

		''' <summary>
		''' This method uses criteria and updates records that match the condition in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal criteria As String) As Integer

			Return Update(b_glinterestmapping, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method uses criteria and updates records that match the condition in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(b_glinterestmapping, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' This method uses criteria and updates records that match the condition in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(b_glinterestmapping, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method uses criteria and updates records that match the condition in the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Update(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim dbManager As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sqlQuery As New StringBuilder

			' The SET list is built only from properties that are not Nothing, so Nothing means
			' leave this column unchanged; for example, with only AccountHeadId and LastModifiedOn
			' set and no criteria, the text becomes update b_GLInterestMapping set AccountHeadId =
			' p1, LastModifiedOn = p2 where GLInterestMappingId = p3, using the provider's
			' parameter markers.
			If b_glinterestmapping.AccountHeadId IsNot Nothing Then

				' A comma is written only when an earlier clause already exists, so the list never
				' starts with a separator.
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AccountHeadId = {0}", dbManager.BuildParameterName("AccountHeadId"))

			End If

			If b_glinterestmapping.TransactionDescriptionId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("TransactionDescriptionId = {0}", dbManager.BuildParameterName("TransactionDescriptionId"))

			End If

			If b_glinterestmapping.MappedAccountHeadId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("MappedAccountHeadId = {0}", dbManager.BuildParameterName("MappedAccountHeadId"))

			End If

			If b_glinterestmapping.CreatedBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedBy = {0}", dbManager.BuildParameterName("CreatedBy"))

			End If

			If b_glinterestmapping.CreatedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedOn = {0}", dbManager.BuildParameterName("CreatedOn"))

			End If

			If b_glinterestmapping.LastModifiedby IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedby = {0}", dbManager.BuildParameterName("LastModifiedby"))

			End If

			If b_glinterestmapping.LastModifiedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedOn = {0}", dbManager.BuildParameterName("LastModifiedOn"))

			End If

			If b_glinterestmapping.SuspenseAccountHeadId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("SuspenseAccountHeadId = {0}", dbManager.BuildParameterName("SuspenseAccountHeadId"))

			End If

			' If no property is set there is nothing to update, so 0 is returned and the database
			' is never called.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' A non-empty criteria string replaces the key match and is appended to the SQL text
			' unchanged, so it can update many rows, and the object's GLInterestMappingId is then
			' not used.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  GLInterestMappingId = {0}", dbManager.BuildParameterName("GLInterestMappingId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The update prefix is inserted at position 0 only now, so the length check above saw
			' the SET list alone.
			sqlQuery.Insert(0, "update b_GLInterestMapping set ")

			cmd = dbManager.GetSqlStringCommand(sqlQuery.ToString())

			' Parameters are added under the same Nothing checks as the clauses above, so each
			' marker in the text gets exactly one parameter. Integer.MinValue means write NULL,
			' because Nothing already means skip the column.
			If b_glinterestmapping.AccountHeadId IsNot Nothing Then

				If b_glinterestmapping.AccountHeadId.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, b_glinterestmapping.AccountHeadId)
				End If

			End If

			If b_glinterestmapping.TransactionDescriptionId IsNot Nothing Then

				If b_glinterestmapping.TransactionDescriptionId.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("TransactionDescriptionId"), DbType.Int32, b_glinterestmapping.TransactionDescriptionId)
				End If

			End If

			If b_glinterestmapping.MappedAccountHeadId IsNot Nothing Then

				If b_glinterestmapping.MappedAccountHeadId.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("MappedAccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("MappedAccountHeadId"), DbType.Int32, b_glinterestmapping.MappedAccountHeadId)
				End If

			End If

			If b_glinterestmapping.CreatedBy IsNot Nothing Then

				If b_glinterestmapping.CreatedBy.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, b_glinterestmapping.CreatedBy)
				End If

			End If

			If b_glinterestmapping.CreatedOn IsNot Nothing Then

				' For the date columns DateTime.MinValue has the same role and clears the column
				' to NULL.
				If b_glinterestmapping.CreatedOn.Value = DateTime.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, b_glinterestmapping.CreatedOn)
				End If

			End If

			If b_glinterestmapping.LastModifiedby IsNot Nothing Then

				If b_glinterestmapping.LastModifiedby.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedby"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedby"), DbType.Int32, b_glinterestmapping.LastModifiedby)
				End If

			End If

			If b_glinterestmapping.LastModifiedOn IsNot Nothing Then

				If b_glinterestmapping.LastModifiedOn.Value = DateTime.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_glinterestmapping.LastModifiedOn)
				End If

			End If

			If b_glinterestmapping.SuspenseAccountHeadId IsNot Nothing Then

				If b_glinterestmapping.SuspenseAccountHeadId.Value = Integer.MinValue Then
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("SuspenseAccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbManager.AddInParameter(cmd, dbManager.BuildParameterName("SuspenseAccountHeadId"), DbType.Int32, b_glinterestmapping.SuspenseAccountHeadId)
				End If

			End If

			' The key parameter is added only when the default where clause built above refers to
			' it.
			If String.IsNullOrEmpty(criteria) Then
				dbManager.AddInParameter(cmd, dbManager.BuildParameterName("GLInterestMappingId"), DbType.Int32, b_glinterestmapping.GLInterestMappingId)
			End If

			Try

				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of affected rows, which becomes the
					' method's result; it is 0 when no row matched.
					Return dbManager.ExecuteNonQuery(cmd)
				Else
					Return dbManager.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table by its primary key.
		''' </summary>
		Public Shared Function Delete(ByVal b_glinterestmapping As b_GLInterestMapping) As Integer

			' Key-based delete: the object supplies GLInterestMappingId and criteria is Nothing.
			Return Delete(b_glinterestmapping, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table by its primary key.
		''' </summary>
		Public Shared Function Delete(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction) As Integer

			Return Delete(b_glinterestmapping, Nothing, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table by its primary key.
		''' </summary>
		Public Shared Function Delete(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Delete(b_glinterestmapping, Nothing, transaction, connectionStringName)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer

			' The criteria-only overloads pass Nothing for the object, so their criteria must not
			' be empty, because the full overload reads the key from the object whenever criteria
			' is empty.
			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method deletes a record from the b_GLInterestMapping table.
		''' </summary>
		Public Shared Function Delete(ByVal b_glinterestmapping As b_GLInterestMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim dbManager As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sqlQuery As New StringBuilder

			' With no criteria the statement targets one row by key; otherwise the criteria text
			' becomes the where clause as written, so AccountHeadId = 7 would delete every mapping
			' for that account head.
			sqlQuery.AppendFormat("delete from b_GLInterestMapping")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where GLInterestMappingId =  {0}", dbManager.BuildParameterName("GLInterestMappingId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			cmd = dbManager.GetSqlStringCommand(sqlQuery.ToString())

			If String.IsNullOrEmpty(criteria) Then
				' The object is read only here, so with criteria it may be Nothing.
				dbManager.AddInParameter(cmd, dbManager.BuildParameterName("GLInterestMappingId"), DbType.Int32, b_glinterestmapping.GLInterestMappingId)
			End If

			Try
				If transaction Is Nothing Then
					' Returns the number of rows removed, 0 when nothing matched.
					Return dbManager.ExecuteNonQuery(cmd)
				Else
					Return dbManager.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves a list of objects from b_GLInterestMapping table
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_GLInterestMapping)

			Dim dbManager As Database
			' Criteria is appended after " where " unchanged, so it must be a complete SQL
			' condition; empty criteria selects every row.
			Dim strSql As String = "select * from b_GLInterestMapping"

			If Not String.IsNullOrEmpty(criteria) Then
				strSql &= " where " & criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' The reader is handed to BuildList while still open and is closed in Finally once
				' the list is complete or an error occurs.
				dataReader = CType(dbManager.ExecuteReader(CommandType.Text, strSql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Uses the default connection and no filter, so every row is returned.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_GLInterestMapping)

			Return Retrieve(String.Empty, String.Empty)

		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_GLInterestMapping)

			Return Retrieve(criteria, String.Empty)

		End Function

		''' <summary>
		''' Retrieves an object from b_GLInterestMapping table
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal glinterestmappingid As Integer, ByVal connectionStringName As String) As b_GLInterestMapping

			' The key is formatted into a criteria string, so 42 gives GLInterestMappingId = 42;
			' because the argument is an Integer the text is always a plain number.
			Dim b_glinterestmappingList As List(Of b_GLInterestMapping) = Retrieve(String.Format("GLInterestMappingId = {0}", glinterestmappingid), connectionStringName)

			' No match gives Nothing rather than an empty object; if more than one row matched,
			' only the first is returned.
			If b_glinterestmappingList.Count = 0 Then
				Return Nothing
			End If

			Return b_glinterestmappingList(0)

		End Function

		Public Shared Function RetrieveByKey(ByVal glinterestmappingid As Integer) As b_GLInterestMapping

			Return RetrieveByKey(glinterestmappingid, String.Empty)

		End Function

#End Region

#Region "BuildList Method"

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_GLInterestMapping)

			Dim b_glinterestmappingList As New List(Of b_GLInterestMapping)
			Dim b_glinterestmapping As b_GLInterestMapping

			' Columns are read by name, so the result set must contain all nine column names used
			' below; the select * in Retrieve supplies them.
			While dataReader.Read()

				b_glinterestmapping = New b_GLInterestMapping()

				' A NULL column leaves the property as the new object was constructed instead of
				' assigning a value.
				If Not IsDBNull(dataReader("GLInterestMappingId")) Then
					b_glinterestmapping.GLInterestMappingId = CInt(dataReader("GLInterestMappingId"))
				End If

				If Not IsDBNull(dataReader("AccountHeadId")) Then
					b_glinterestmapping.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If

				If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
					b_glinterestmapping.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
				End If

				If Not IsDBNull(dataReader("MappedAccountHeadId")) Then
					b_glinterestmapping.MappedAccountHeadId = CInt(dataReader("MappedAccountHeadId"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					b_glinterestmapping.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					' CDate converts the database datetime value to a Date; the same is done for
					' LastModifiedOn.
					b_glinterestmapping.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifiedby")) Then
					b_glinterestmapping.LastModifiedby = CInt(dataReader("LastModifiedby"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					b_glinterestmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				If Not IsDBNull(dataReader("SuspenseAccountHeadId")) Then
					b_glinterestmapping.SuspenseAccountHeadId = CInt(dataReader("SuspenseAccountHeadId"))
				End If

				b_glinterestmappingList.Add(b_glinterestmapping)

			End While

			Return b_glinterestmappingList

		End Function

		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_GLInterestMapping)

			' An empty table gives Nothing, not an empty list, so callers must check for Nothing
			' before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim b_glinterestmappingList As List(Of b_GLInterestMapping) = New List(Of b_GLInterestMapping)()
			Dim obj As b_GLInterestMapping = New b_GLInterestMapping()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim properties As PropertyInfo() = obj.GetType().GetProperties()

			For Each row As DataRow In dt.Rows
				obj = New b_GLInterestMapping()
				For Each pro As PropertyInfo In properties
					' Each public property is looked up in the row by its own name, so the table
					' needs a column for every property; values are set without conversion, so
					' each column's type must match its property's type.
					If row(pro.Name) Is DBNull.Value Then
						pro.SetValue(obj, Nothing, Nothing)
					Else
						pro.SetValue(obj, row(pro.Name), Nothing)
					End If
				Next
				b_glinterestmappingList.Add(obj)
			Next

			obj = Nothing
			properties = Nothing

			Return b_glinterestmappingList

		End Function

		Public Shared Function ToDataTable(ByVal b_glinterestmappingList As List(Of b_GLInterestMapping)) As DataTable

			' An empty list gives Nothing, not an empty table; the columns come from the first
			' item's runtime type.
			If b_glinterestmappingList.Count = 0 Then
				Return Nothing
			End If

			Dim properties As PropertyInfo() = b_glinterestmappingList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim dr As DataRow
			Dim i As Integer = 0

			While i < properties.Length
				Dim [property] As PropertyInfo = properties(i)
				' DataColumn does not accept Nullable types, so a generic property type is reduced
				' to its argument type by text: System.Nullable`1[System.Int32] is cut at the
				' first bracket to [System.Int32], the brackets are removed, and Type.GetType
				' resolves System.Int32 without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i = i + 1
			End While

			i = 0
			While i < b_glinterestmappingList.Count
				Dim obj As b_GLInterestMapping = b_glinterestmappingList(i)
				dr = dt.NewRow()
				Dim j As Integer = 0

				While j < properties.Length
					Dim [property] As PropertyInfo = properties(j)
					' A property that is Nothing is stored as DBNull.Value, which typed
					' DataColumns accept for a missing value.
					If [property].GetValue(obj, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(obj, Nothing)
					End If
					j = j + 1
				End While
				dt.Rows.Add(dr)

				i = i + 1
			End While

			dr = Nothing
			properties = Nothing

			Return dt

		End Function

#End Region

	End Class
End Namespace
