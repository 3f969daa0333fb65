Imports System.Collections.Generic
Imports System
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer

	''' <summary>
	''' Data access class for table(s) : b_DocumentLogDetail
	''' </summary>
	Public Class b_DocumentLogDetailDalc
	
		#Region " Insert "

		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail"></param>
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail)
			' This overload and the others that take no ByRef key pass a throwaway local, so the
			' identity the insert generates is dropped. Callers who need the new key should use an
			' overload that accepts DocumentLogDetailId ByRef.
			Dim DocumentLogDetailId As Integer = 0
			Insert(b_documentlogdetail, Nothing, String.Empty, DocumentLogDetailId)
		End Sub

		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="connectionStringName" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, connectionStringName As String)
			Dim DocumentLogDetailId As Integer = 0
			Insert(b_documentlogdetail, Nothing, connectionStringName, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="DocumentLogDetailId" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, ByRef DocumentLogDetailId as Integer)
			' The caller's variable is passed straight through ByRef, so the full overload writes
			' the new identity directly into it.
			Insert(b_documentlogdetail, Nothing, String.Empty, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="connectionStringName" />
		''' <param name="DocumentLogDetailId" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, connectionStringName As String, ByRef DocumentLogDetailId as Integer)
			Insert(b_documentlogdetail, Nothing, connectionStringName, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		''' <param name="DocumentLogDetailId" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction, ByRef DocumentLogDetailId as Integer)
			' With a transaction, the insert runs on the caller's connection and commits or rolls
			' back together with the caller's other work.
			Insert(b_documentlogdetail, transaction, String.Empty, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction, connectionStringName As String)
			Dim DocumentLogDetailId As Integer = 0
			Insert(b_documentlogdetail, transaction, connectionStringName, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction)
			Dim DocumentLogDetailId As Integer = 0
			Insert(b_documentlogdetail, transaction, String.Empty, DocumentLogDetailId)
		End Sub
		
		''' <summary>
		''' Inserts a new record into the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		''' <param name="DocumentLogDetailId" />
		Public Shared Sub Insert(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction, connectionStringName As String, ByRef DocumentLogDetailId as Integer)
			
			Dim db As Database
			' An empty or Nothing connectionStringName falls back to
			' ConfigManager.ConnectionStringName, which is why the shorter overloads pass
			' String.Empty. Update, Delete and Retrieve use the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()
            Dim tempParameter As Object
			' All seven data columns are always listed. DocumentLogDetailId is left out because
			' the database assigns it, and the statement reads it back afterwards.
			sqlQuery.Append("insert into b_DocumentLogDetail(")
			sqlQuery.Append("[DocumentLogId], [DocumentInSRId], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
				' BuildParameterName produces the provider's placeholder for each column. The same
				' call names each parameter when it is added below, so the placeholders in the
				' text and the entries in the parameter collection match by name.
				sqlQuery.AppendFormat("{0}",db.BuildParameterName("DocumentLogId"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("DocumentInSRId"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("Status"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("CreatedBy"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("CreatedOn"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("LastModifiedBy"))
				sqlQuery.AppendFormat(",{0}",db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			' Appending select scope_identity() to the same batch makes ExecuteScalar return the
			' identity created by this insert instead of a row count. The insert itself yields no
			' result set, so the first value read is that identity.
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
							' Each nullable property is sent as DBNull when it has no value.
							' tempParameter is reused for every column and is reassigned before
							' each AddInParameter call. Unlike Update, Insert sends Int32.MinValue
							' as an ordinary number, because only HasValue decides here.
							if b_documentlogdetail.DocumentLogId.HasValue then
				tempParameter = b_documentlogdetail.DocumentLogId
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("DocumentLogId"), DbType.Int32, tempParameter)
							if b_documentlogdetail.DocumentInSRId.HasValue then
				tempParameter = b_documentlogdetail.DocumentInSRId
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("DocumentInSRId"), DbType.Int32, tempParameter)
							if b_documentlogdetail.Status.HasValue then
				tempParameter = b_documentlogdetail.Status
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, tempParameter)
							if b_documentlogdetail.CreatedBy.HasValue then
				tempParameter = b_documentlogdetail.CreatedBy
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempParameter)
							' A date is also sent as NULL when it holds DateTime.MinValue, so an
							' unset default date never reaches the CreatedOn column.
							' LastModifiedOn follows the same rule below.
							if b_documentlogdetail.CreatedOn.HasValue AndAlso b_documentlogdetail.CreatedOn.Value <> DateTime.MinValue then
				tempParameter = b_documentlogdetail.CreatedOn
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempParameter)
							if b_documentlogdetail.LastModifiedBy.HasValue then
				tempParameter = b_documentlogdetail.LastModifiedBy
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempParameter)
							if b_documentlogdetail.LastModifiedOn.HasValue AndAlso b_documentlogdetail.LastModifiedOn.Value <> DateTime.MinValue then
				tempParameter = b_documentlogdetail.LastModifiedOn
			Else 
				tempParameter = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempParameter)
			Try
				If (transaction Is Nothing) Then
					' ExecuteScalar returns the first column of the first row, which is the
					' scope_identity value. SQL Server returns it as a decimal, so CInt narrows it
					' into the ByRef argument.
					DocumentLogDetailId = CInt( db.ExecuteScalar(dbCommand) )
				Else
					DocumentLogDetailId = CInt( db.ExecuteScalar(dbCommand, transaction) )
				End If
				
			
			Catch exception as Exception
				Throw exception
			
			Finally
				' The connection is closed here only when no transaction was supplied. A
				' transaction's connection belongs to the caller and must stay open until the
				' caller commits or rolls back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
			
		End Sub

		#End Region
		
		#Region " Update "

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail) As Integer
			' Nothing for criteria means the row is matched by the object's DocumentLogDetailId,
			' and String.Empty selects the default connection.
			Update = Update(b_documentlogdetail, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction) As Integer
			Update = Update(b_documentlogdetail, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			Update = Update(b_documentlogdetail, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="criteria" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, criteria As String) As Integer
			' When criteria is given, the object's key is ignored and the text becomes the whole
			' where clause, so one call can change many rows.
			Update = Update(b_documentlogdetail, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="criteria" />
		''' <param name="connectionStringName" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, criteria As String, connectionStringName As String) As Integer
			Update = Update(b_documentlogdetail, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="criteria" />
		''' <param name="transaction" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, criteria As String, transaction As DbTransaction) As Integer
			Update = Update(b_documentlogdetail, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="criteria" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		Public Shared Function Update(b_documentlogdetail As b_DocumentLogDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
		
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()

						' Only properties that have a value enter the SET list, so a partly filled
						' object leaves its other columns untouched. A comma is added only when
						' the builder already holds something, which is why the update prefix is
						' inserted afterwards instead of first.
						If b_documentlogdetail.DocumentLogId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("DocumentLogId = {0}",db.BuildParameterName("DocumentLogId"))
			End If
						If b_documentlogdetail.DocumentInSRId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("DocumentInSRId = {0}",db.BuildParameterName("DocumentInSRId"))
			End If
						If b_documentlogdetail.Status.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Status = {0}",db.BuildParameterName("Status"))
			End If
						If b_documentlogdetail.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}",db.BuildParameterName("CreatedBy"))
			End If
						' CreatedOn and LastModifiedOn enter the SET list whenever they have a
						' value, even DateTime.MinValue. The parameter step below turns that value
						' into NULL.
						If b_documentlogdetail.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}",db.BuildParameterName("CreatedOn"))
			End If
						If b_documentlogdetail.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}",db.BuildParameterName("LastModifiedBy"))
			End If
						If b_documentlogdetail.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}",db.BuildParameterName("LastModifiedOn"))
			End If

			' When no property has a value there is nothing to set. The method reports 0 rows
			' without building a command or touching the database.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Example: with only Status = 2 and LastModifiedBy = 7 set and no criteria, the text
			' becomes "update b_DocumentLogDetail set Status = @Status, LastModifiedBy =
			' @LastModifiedBy  where  DocumentLogDetailId = @DocumentLogDetailId" under SQL
			' Server's @ prefix.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  DocumentLogDetailId = {0}", db.BuildParameterName("DocumentLogDetailId") ) 
			Else
				' Criteria is appended word for word as the SQL predicate, so it must be valid for
				' this table and may match any number of rows.
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The prefix is added only now, so the emptiness test and the comma logic above saw
			' only the SET list.
			sqlQuery.Insert(0, "update b_DocumentLogDetail set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
						' Parameters are added under the same HasValue tests as the SET list, so
						' every placeholder receives exactly one value; changing one block without
						' the other breaks the statement. Int32.MinValue acts as the marker that
						' stores NULL, because a property without a value would have dropped the
						' column from the update entirely.
						If b_documentlogdetail.DocumentLogId.HasValue Then
				If (b_documentlogdetail.DocumentLogId = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DocumentLogId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DocumentLogId"), DbType.Int32,  b_documentlogdetail.DocumentLogId)
				End If
			End If
						If b_documentlogdetail.DocumentInSRId.HasValue Then
				If (b_documentlogdetail.DocumentInSRId = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DocumentInSRId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DocumentInSRId"), DbType.Int32,  b_documentlogdetail.DocumentInSRId)
				End If
			End If
						If b_documentlogdetail.Status.HasValue Then
				If (b_documentlogdetail.Status = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32,  b_documentlogdetail.Status)
				End If
			End If
						If b_documentlogdetail.CreatedBy.HasValue Then
				If (b_documentlogdetail.CreatedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,  b_documentlogdetail.CreatedBy)
				End If
			End If
						' DateTime.MinValue plays the same NULL-marker role for the two date
						' columns.
						If b_documentlogdetail.CreatedOn.HasValue Then
				If (b_documentlogdetail.CreatedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,  b_documentlogdetail.CreatedOn)
				End If
			End If
						If b_documentlogdetail.LastModifiedBy.HasValue Then
				If (b_documentlogdetail.LastModifiedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,  b_documentlogdetail.LastModifiedBy)
				End If
			End If
						If b_documentlogdetail.LastModifiedOn.HasValue Then
				If (b_documentlogdetail.LastModifiedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,  b_documentlogdetail.LastModifiedOn)
				End If
			End If
			' The key parameter is added only when the default where clause refers to it. With
			' custom criteria, the object's DocumentLogDetailId is not used at all.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DocumentLogDetailId"), DbType.Int32,  b_documentlogdetail.DocumentLogDetailId ) 
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows affected, and that number is the
					' function's result. A result of 0 means no row matched the where clause.
					Update = db.ExecuteNonQuery(dbCommand)
				Else
					Update = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				
				
			Catch exception As Exception
				Throw exception
			
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		
		End Function

		#End Region
		
		#Region " Delete "

		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table by its primary key.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		Public Shared Function Delete(b_documentlogdetail As b_DocumentLogDetail) As Integer
			' Nothing for criteria means the row is chosen by the object's DocumentLogDetailId, so
			' the object must not be Nothing.
			Delete = Delete(b_documentlogdetail, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table by its primary key.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		Public Shared Function Delete(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction) As Integer
			Delete = Delete(b_documentlogdetail, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table by its primary key.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		Public Shared Function Delete(b_documentlogdetail As b_DocumentLogDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			Delete = Delete(b_documentlogdetail, Nothing, transaction, connectionStringName)
		End Function
				
		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="criteria" />
		Public Shared Function Delete(criteria As String) As Integer
			' The criteria-only overloads pass Nothing for the object. They need a non-empty
			' criteria, because with an empty one the full overload reads the key from Nothing and
			' a NullReferenceException follows.
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table.
		''' <param name="criteria" />
		''' <param name="connectionStringName" />
		''' </summary>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="criteria" />
		''' <param name="transaction" />
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_DocumentLogDetail table.
		''' </summary>
		''' <param name="b_documentlogdetail" />
		''' <param name="criteria" />
		''' <param name="transaction" />
		''' <param name="connectionStringName" />
		Public Shared Function Delete(b_documentlogdetail As b_DocumentLogDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()

			sqlQuery.AppendFormat("delete from b_DocumentLogDetail")

			' Without criteria, only the row whose DocumentLogDetailId equals the object's key is
			' removed. With criteria, the text is appended as the where clause, and every row it
			' matches is deleted.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where DocumentLogDetailId =  {0}", db.BuildParameterName("DocumentLogDetailId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				' This parameter is added only in the key case, matching the placeholder written
				' above.
				db.AddInParameter(dbCommand, db.BuildParameterName("DocumentLogDetailId"), DbType.Int32, b_documentlogdetail.DocumentLogDetailId)
			End If

			Try
				If (transaction Is Nothing) Then
					' The result is the count of deleted rows; 0 means nothing matched.
					Delete = db.ExecuteNonQuery(dbCommand)
				Else
					Delete = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				
			Catch exception As Exception
				Throw exception
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		
		End Function

		#End Region
		
		#Region " Retrieve "

		''' <summary>
		''' Retrieves the records from the b_DocumentLogDetail table that match the criteria.
		''' </summary>
		''' <param name="criteria" />
		''' <param name="connectionStringName" />
		Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_DocumentLogDetail)

			' Set the query
			Dim sqlQuery As String = "select * from b_DocumentLogDetail"

			' Append the criteria if supplied
			If (Not String.IsNullOrEmpty(criteria)) Then
				' Criteria is joined as SQL text after "where". An empty or Nothing value leaves
				' the query unfiltered, so the whole table is returned.
				sqlQuery = sqlQuery & " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
				' BuildList reads the reader to the end before returning. The Finally block then
				' closes the reader whether building the list succeeded or failed.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			
			Catch exception As Exception
				Throw exception
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Retrieves all records from the b_DocumentLogDetail table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of b_DocumentLogDetail)
			' String.Empty for both arguments returns every row through the default connection.
			Retrieve = Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves the records from the b_DocumentLogDetail table that match the criteria.
		''' </summary>
		''' <param name="criteria" />
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of b_DocumentLogDetail)
			Retrieve = Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a row from the b_DocumentLogDetail table by its primary key.
		''' </summary>
		''' <param name="documentlogdetailid" />
		''' <param name="connectionStringName" />
		Public Overloads Shared Function RetrieveByKey(documentlogdetailid As Integer, connectionStringName As String) As b_DocumentLogDetail
			' The key is formatted into a criteria string, so 42 gives "DocumentLogDetailId = 42",
			' and Retrieve does the rest. The first row is returned, and Nothing signals that no
			' row has that key.
			Dim b_documentlogdetailList As List(Of b_DocumentLogDetail) = Retrieve(String.Format("DocumentLogDetailId = {0}", documentlogdetailid), connectionStringName)
			If (b_documentlogdetailList.Count = 0) Then
				Return Nothing
			End If
			Return b_documentlogdetailList(0)
		End Function
		
		''' <summary>
		''' Retrieves a row from the b_DocumentLogDetail table by its primary key.
		''' </summary>
		''' <param name="documentlogdetailid" />
		Public Overloads Shared Function RetrieveByKey(documentlogdetailid As Integer) As b_DocumentLogDetail
			RetrieveByKey = RetrieveByKey(documentlogdetailid, String.empty)
		End Function
	
		''' <summary>
		''' Builds a B_DocumentLogDetail collection.
		''' </summary>
		''' <param name="dataReader" />
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of b_DocumentLogDetail)

			Dim b_documentlogdetailList As List(Of b_DocumentLogDetail) = New List(Of b_DocumentLogDetail)()
			Dim b_documentlogdetail As b_DocumentLogDetail
			
			' Each row produces one new object, and the list keeps the order in which the reader
			' returned the rows.
			Do While dataReader.Read()
				b_documentlogdetail = New b_DocumentLogDetail()
				' Columns that hold NULL are skipped, leaving the property as a new
				' b_DocumentLogDetail starts. Every named column must exist in the reader, and the
				' select * in Retrieve provides all of them.
				if (Not IsDBNull(dataReader("DocumentLogDetailId"))) Then _
					b_documentlogdetail.DocumentLogDetailId = CInt(dataReader("DocumentLogDetailId"))
				if (Not IsDBNull(dataReader("DocumentLogId"))) Then _
					b_documentlogdetail.DocumentLogId = CInt(dataReader("DocumentLogId"))
				if (Not IsDBNull(dataReader("DocumentInSRId"))) Then _
					b_documentlogdetail.DocumentInSRId = CInt(dataReader("DocumentInSRId"))
				if (Not IsDBNull(dataReader("Status"))) Then _
					b_documentlogdetail.Status = CInt(dataReader("Status"))
				if (Not IsDBNull(dataReader("CreatedBy"))) Then _
					b_documentlogdetail.CreatedBy = CInt(dataReader("CreatedBy"))
				' CDate converts the stored date, and the same pattern is used for LastModifiedOn
				' below.
				if (Not IsDBNull(dataReader("CreatedOn"))) Then _
					b_documentlogdetail.CreatedOn = CDate(dataReader("CreatedOn"))
				if (Not IsDBNull(dataReader("LastModifiedBy"))) Then _
					b_documentlogdetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				if (Not IsDBNull(dataReader("LastModifiedOn"))) Then _
					b_documentlogdetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				b_documentlogdetailList.Add(b_documentlogdetail)


			Loop

			Return b_documentlogdetailList

		End Function

		#End Region
		
		#Region " ToListOfObjects "

		''' <summary>
		''' Converts DataTable to List(Of b_DocumentLogDetail).
		''' </summary>
		''' <param name="dt" />
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_DocumentLogDetail)
		    ' An empty table returns Nothing rather than an empty list, so callers must check for
		    ' Nothing before using the result.
		    If dt.Rows.Count = 0 Then Return Nothing
        
            Dim b_documentlogdetail As b_DocumentLogDetail
            Dim dr As DataRow
            Dim t As Type
            Dim pi() As PropertyInfo 
            Dim b_documentlogdetailList As List(Of b_DocumentLogDetail) = New List(Of b_DocumentLogDetail)()
            Dim index As Integer = 0
    
            b_documentlogdetail = New b_DocumentLogDetail()
            t = b_documentlogdetail.GetType()
    
            ' The property list is read once from a single instance and reused for every row.
            pi = t.GetProperties()
            For index = 0 To dt.Rows.Count - 1
                dr = dt.Rows(index)
                b_documentlogdetail = New b_DocumentLogDetail()
                For Each p As PropertyInfo In pi
                   ' Every public property needs a column of the same name, or the DataRow indexer
                   ' throws. DBNull becomes Nothing, which a nullable property takes as no value.
                   ' Other values are assigned as they are, so each column's type must match its
                   ' property's type or SetValue fails.
                   If dr(p.Name) Is DBNull.Value Then
                       p.SetValue(b_documentlogdetail, Nothing, Nothing)
                   Else
                       p.SetValue(b_documentlogdetail, dr(p.Name), Nothing)
                   End If
                Next
                b_documentlogdetailList.Add(b_documentlogdetail)
            Next
            b_documentlogdetail = Nothing
            pi = Nothing
            Return b_documentlogdetailList
        
        End Function
	

		''' <summary>
		''' Converts List(Of B_DocumentLogDetail) to DataTable.
		''' </summary>
		''' <param name="b_documentlogdetailList" />
		Public Shared Function ToDataTable(b_documentlogdetailList As List(Of b_DocumentLogDetail)) As DataTable
			' As in ToListOfObjects, an empty list returns Nothing, not an empty table.
			If b_documentlogdetailList.Count = 0 Then Return Nothing
        
			' The first item supplies the property set that defines the columns. Because the list
			' holds only b_DocumentLogDetail items, the same columns fit every row.
			Dim b_documentlogdetail As b_DocumentLogDetail = b_documentlogdetailList(0)
			Dim t As Type = b_documentlogdetail.GetType()
			Dim pi() As PropertyInfo = t.GetProperties()

			Dim dt As DataTable = New DataTable()
			For Each p As Reflection.PropertyInfo In pi
				' A DataColumn cannot hold a Nullable type, so the underlying type is recovered
				' from the type's name. For example, "System.Nullable`1[System.Int32]" is cut at
				' "[" to "[System.Int32]", the brackets are removed to give "System.Int32", and
				' Type.GetType resolves it without throwing and ignoring case.
				If p.PropertyType.IsGenericType Then
					'nullable type
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
			Next

			For index As Integer = 0 To b_documentlogdetailList.Count - 1
				b_documentlogdetail = b_documentlogdetailList(index)
				Dim dr As DataRow = dt.NewRow()
				For Each p As Reflection.PropertyInfo In pi
				  ' A property holding Nothing is stored as DBNull, which is how a DataRow marks a
				  ' missing value. Any other value is copied into the column of the same name.
				  If p.GetValue(b_documentlogdetail, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                     Else
                        dr(p.Name) = p.GetValue(b_documentlogdetail, Nothing)
                     End If
				Next
				' Each row is added only after all of its columns are filled, so the table never
				' holds a partly built row.
				dt.Rows.Add(dr)
			Next
			b_documentlogdetail = Nothing
			pi = Nothing
			Return dt
		End Function

		#End Region
		
	End Class
	
End Namespace
