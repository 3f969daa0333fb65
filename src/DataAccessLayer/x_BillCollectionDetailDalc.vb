Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the x_BillCollectionDetail table. Each public overload fills
	''' in its missing arguments and calls one full overload that does the work. A null or empty
	''' connection string name always falls back to ConfigManager.ConnectionStringName, and a
	''' Nothing transaction makes the library run the command on a connection of its own.
	''' </summary>
	Public Class x_BillCollectionDetailDalc
		Public Sub New()
		End Sub 

		#Region "Insert Methods"

		''' <summary>
		''' The shorter Insert overloads pass Nothing for the transaction and an empty connection
		''' name, which selects the configured default database. Overloads without an id argument
		''' pass a local variable, so the generated key is thrown away.
		''' </summary>
		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail)
			Dim result As Integer = 0
			Insert(x_billcollectiondetail, Nothing, String.Empty, result)
		End Sub

		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal connectionStringName As String)
			Dim result As Integer = 0
			Insert(x_billcollectiondetail, Nothing, connectionStringName, result)
		End Sub

		''' <summary>
		''' BillCollectionDetailId is ByRef, so the caller's variable receives the identity value
		''' the database generated for the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByRef BillCollectionDetailId As Int32)
			Insert(x_billcollectiondetail, Nothing, String.Empty, BillCollectionDetailId)
		End Sub

		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal connectionStringName As String, ByRef BillCollectionDetailId As Int32)
			Insert(x_billcollectiondetail, Nothing, connectionStringName, BillCollectionDetailId)
		End Sub

		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction, ByRef BillCollectionDetailId As Int32)
			Insert(x_billcollectiondetail, transaction, String.Empty, BillCollectionDetailId)
		End Sub

		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim result As Integer = 0
			Insert(x_billcollectiondetail, transaction, connectionStringName, result)
		End Sub

		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction)
			Dim result As Integer = 0
			Insert(x_billcollectiondetail, transaction, String.Empty, result)
		End Sub


		''' <summary>
		''' Builds one parameterized batch that inserts seven columns and then selects
		''' scope_identity(). ExecuteScalar returns the first column of the first row, which is the
		''' new key, and CType turns it into an Integer for the ByRef argument.
		''' BillCollectionDetailId is not in the column list, so its value on the model is ignored
		''' here.
		''' </summary>
		Public Shared Sub Insert(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BillCollectionDetailId As Int32)
			Dim myDatabase As Database
			' Both null and empty names select the default connection. This is the same rule used
			' by Update, Delete and Retrieve, so the overloads that pass String.Empty all reach
			' the configured database.
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into x_BillCollectionDetail(")
			sqlCommand.Append("[BillCollectionId], [TransactionId], [LedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix (on SQL Server the
			' placeholder becomes @BillCollectionId). The same call is used again when the
			' parameter is added, so the name in the SQL text and the name in the parameter
			' collection match.
			sqlCommand.AppendFormat("{0}", myDatabase.BuildParameterName("BillCollectionId"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("TransactionId"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("LedgerId"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", myDatabase.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' Because scope_identity() runs in the same batch, it returns the identity from this
			' insert and not one created by a trigger or by another session.
			sqlCommand.Append(" select scope_identity()")

			dbCommand = myDatabase.GetSqlStringCommand(sqlCommand.ToString())

			Dim paramValue As Object

			' Each nullable property with no value is sent as DBNull, so the column is stored as
			' NULL. Parameters are added in the same order as the placeholders, one for each
			' column.
			If x_billcollectiondetail.BillCollectionId.HasValue Then
				paramValue = x_billcollectiondetail.BillCollectionId
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("BillCollectionId"), DbType.Int32, paramValue)

			If x_billcollectiondetail.TransactionId.HasValue Then
				paramValue = x_billcollectiondetail.TransactionId
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("TransactionId"), DbType.Int32, paramValue)

			If x_billcollectiondetail.LedgerId.HasValue Then
				paramValue = x_billcollectiondetail.LedgerId
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LedgerId"), DbType.Int32, paramValue)

			If x_billcollectiondetail.CreatedBy.HasValue Then
				paramValue = x_billcollectiondetail.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			' For dates, DateTime.MinValue is treated like a missing value, so CreatedOn =
			' DateTime.MinValue inserts NULL. The integer fields have no matching check here, so
			' Int32.MinValue is written as an ordinary number. Update, by contrast, turns
			' Int32.MinValue into NULL.
			If x_billcollectiondetail.CreatedOn.HasValue AndAlso x_billcollectiondetail.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_billcollectiondetail.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_billcollectiondetail.LastModifiedBy.HasValue Then
				paramValue = x_billcollectiondetail.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_billcollectiondetail.LastModifiedOn.HasValue AndAlso x_billcollectiondetail.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_billcollectiondetail.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			' When a transaction is given, the command joins that transaction's connection. When
			' none is given, the library opens and manages a connection for this single call.
			Try
				If transaction Is Nothing Then
					BillCollectionDetailId = CType(myDatabase.ExecuteScalar(dbCommand), Integer)
				Else
					BillCollectionDetailId = CType(myDatabase.ExecuteScalar(dbCommand, transaction), Integer)
				End If

			Catch e As Exception
				Throw e
			Finally
				' The connection is closed only when no transaction was passed in. A caller's
				' transaction connection must stay open so the caller can still commit or roll
				' back after this method returns.
				If transaction Is Nothing Then
					If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

		#End Region

		#Region "Update Methods"

		''' <summary>
		''' Overloads without criteria pass Nothing, which makes the full Update match the row by
		''' the model's BillCollectionDetailId.
		''' </summary>
		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail) As Integer
			Return Update(x_billcollectiondetail, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction) As Integer
			Return Update(x_billcollectiondetail, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_billcollectiondetail, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal criteria As String) As Integer
			Return Update(x_billcollectiondetail, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_billcollectiondetail, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_billcollectiondetail, criteria, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim myDatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			If x_billcollectiondetail.BillCollectionId.HasValue Then
				' A comma is written only when the builder already holds an earlier assignment.
				' This works because the builder starts empty and the "update ... set" prefix is
				' added only later.
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("BillCollectionId = {0}", myDatabase.BuildParameterName("BillCollectionId"))
			End If
			If x_billcollectiondetail.TransactionId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TransactionId = {0}", myDatabase.BuildParameterName("TransactionId"))
			End If
			If x_billcollectiondetail.LedgerId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LedgerId = {0}", myDatabase.BuildParameterName("LedgerId"))
			End If
			If x_billcollectiondetail.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", myDatabase.BuildParameterName("CreatedBy"))
			End If
			If x_billcollectiondetail.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", myDatabase.BuildParameterName("CreatedOn"))
			End If
			If x_billcollectiondetail.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", myDatabase.BuildParameterName("LastModifiedBy"))
			End If
			If x_billcollectiondetail.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", myDatabase.BuildParameterName("LastModifiedOn"))
			End If

			' If no property has a value, there is nothing to set, so the method returns 0 without
			' touching the database. A result of 0 can therefore mean either an empty update or no
			' matching row.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' A non-empty criteria string is appended word for word as the WHERE clause. In that
			' case the model's key is not used, and every row matching the criteria gets the same
			' assignments.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  BillCollectionDetailId = {0}", myDatabase.BuildParameterName("BillCollectionDetailId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The prefix is inserted at position 0 only after the emptiness check. Adding it
			' earlier would make the builder non-empty, and that check could never return 0.
			sqlCommand.Insert(0, "update x_BillCollectionDetail set ")

			dbCommand = myDatabase.GetSqlStringCommand(sqlCommand.ToString())

			' Parameters are added under the same HasValue conditions as the SET assignments, so
			' each placeholder gets exactly one parameter. Because Nothing already means "leave
			' unchanged", Int32.MinValue and DateTime.MinValue are the way to clear a column:
			' LedgerId = Int32.MinValue produces LedgerId = NULL.
			If x_billcollectiondetail.BillCollectionId.HasValue Then
				If x_billcollectiondetail.BillCollectionId.Value = Int32.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("BillCollectionId"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("BillCollectionId"), DbType.Int32, x_billcollectiondetail.BillCollectionId)
				End If
			End If
			If x_billcollectiondetail.TransactionId.HasValue Then
				If x_billcollectiondetail.TransactionId.Value = Int32.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("TransactionId"), DbType.Int32, x_billcollectiondetail.TransactionId)
				End If
			End If
			If x_billcollectiondetail.LedgerId.HasValue Then
				If x_billcollectiondetail.LedgerId.Value = Int32.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LedgerId"), DbType.Int32, x_billcollectiondetail.LedgerId)
				End If
			End If
			If x_billcollectiondetail.CreatedBy.HasValue Then
				If x_billcollectiondetail.CreatedBy.Value = Int32.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_billcollectiondetail.CreatedBy)
				End If
			End If
			If x_billcollectiondetail.CreatedOn.HasValue Then
				If x_billcollectiondetail.CreatedOn.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_billcollectiondetail.CreatedOn)
				End If
			End If
			If x_billcollectiondetail.LastModifiedBy.HasValue Then
				If x_billcollectiondetail.LastModifiedBy.Value = Int32.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_billcollectiondetail.LastModifiedBy)
				End If
			End If
			If x_billcollectiondetail.LastModifiedOn.HasValue Then
				If x_billcollectiondetail.LastModifiedOn.Value = DateTime.MinValue Then
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_billcollectiondetail.LastModifiedOn)
				End If
			End If
			' The key parameter is added only for the default WHERE clause. A criteria string uses
			' no parameters of its own.
			If String.IsNullOrEmpty(criteria) Then
				myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("BillCollectionDetailId"), DbType.Int32, x_billcollectiondetail.BillCollectionDetailId)
			End If

			' ExecuteNonQuery returns the count of rows the UPDATE changed, and that count is
			' returned to the caller.
			Dim result As Integer
			Try
				If transaction Is Nothing Then
					result = myDatabase.ExecuteNonQuery(dbCommand)
				Else
					result = myDatabase.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing Then
					If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

			Return result
		End Function

		#End Region

		#Region "Delete Methods"

		''' <summary>
		''' Overloads that take a model delete by its key. Overloads that take only criteria pass
		''' Nothing for the model, because the full Delete does not read the model when criteria is
		''' given.
		''' </summary>
		Public Shared Function Delete(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail) As Integer
			Return Delete(x_billcollectiondetail, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_billcollectiondetail, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_billcollectiondetail, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes either the row whose key equals the model's BillCollectionDetailId or, when
		''' criteria is non-empty, every row matching that raw WHERE text. With empty criteria the
		''' model must not be Nothing, because its key is read to fill the parameter. The return
		''' value is the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal x_billcollectiondetail As Bank.Model.x_BillCollectionDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim myDatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			' AppendFormat with no placeholders simply appends the text, so every DELETE starts
			' the same way before its WHERE clause.
			sqlCommand.AppendFormat("delete from x_BillCollectionDetail")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where BillCollectionDetailId =  {0}", myDatabase.BuildParameterName("BillCollectionDetailId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If


			dbCommand = myDatabase.GetSqlStringCommand(sqlCommand.ToString())
			' This uses the same test as the WHERE choice above, so the key parameter exists
			' exactly when the SQL text refers to it.
			If String.IsNullOrEmpty(criteria) Then
				myDatabase.AddInParameter(dbCommand, myDatabase.BuildParameterName("BillCollectionDetailId"), DbType.Int32, x_billcollectiondetail.BillCollectionDetailId)
			End If

			Dim result As Integer
			Try
				If transaction Is Nothing Then
					result = myDatabase.ExecuteNonQuery(dbCommand)
				Else
					result = myDatabase.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch e As Exception
				Throw e
			Finally
				' As in Insert and Update, only a connection the library opened itself is closed.
				' A caller's transaction stays usable.
				If transaction Is Nothing Then
					If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

			Return result
		End Function

		#End Region

		#Region "Retrieve Methods"

		''' <summary>
		''' Selects every column, adding " where " plus the raw criteria when it is given. The
		''' reader is turned into model objects by BuildList. This path takes no transaction, so it
		''' always runs on a connection of its own.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Bank.Model.x_BillCollectionDetail)
			Dim sqlCommand As String = "select * from x_BillCollectionDetail"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If

			Dim myDatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				myDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				myDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As Common.DbDataReader = Nothing

			Try
				dataReader = CType(myDatabase.ExecuteReader(CommandType.Text, sqlCommand), Common.DbDataReader)
				' The Return sits inside Try, so BuildList reads every row before Finally closes
				' the reader. The reader is closed whether the conversion succeeds or throws.
				Return BuildList(dataReader)
			Catch e As Exception
				Throw e
			Finally
				If dataReader IsNot Nothing Then
					If (Not dataReader.IsClosed) Then dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Retrieve all the records in the database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Bank.Model.x_BillCollectionDetail)
			' An empty criteria string means no WHERE clause, and an empty connection name means
			' the default database.
			Return Retrieve(String.Empty, String.Empty)
		End Function


		''' <summary>
		''' Retrieve the records from the database as per the criteria specified.
		''' </summary>
		''' <param name="criteria">Criteria.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Bank.Model.x_BillCollectionDetail)
			Return Retrieve(criteria, String.Empty)
		End Function


		#End Region

		#Region "Retrieve by Key Methods"

		''' <summary>
		''' Formats the integer key into criteria text, so key 42 becomes "BillCollectionDetailId =
		''' 42", and passes it to Retrieve. Returns the first row found, or Nothing when no row
		''' matches.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal billcollectiondetailid As Int32, ByVal connectionStringName As String) As Bank.Model.x_BillCollectionDetail
			Dim items As List(Of Bank.Model.x_BillCollectionDetail) = Retrieve(String.Format("BillCollectionDetailId = {0}", billcollectiondetailid), connectionStringName)
			If items.Count = 0 Then
				Return Nothing
			End If
			Return items(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal billcollectiondetailid As Int32) As Bank.Model.x_BillCollectionDetail
			Return RetrieveByKey(billcollectiondetailid, String.Empty)
		End Function

		#End Region

		#Region "Build List and Object Methods"

		''' <summary>
		''' Builds the list from the data returned from the database.
		''' </summary>
		''' <param name="dataReader">DataReader object.</param>
		''' <returns>List of x_BillCollectionDetail Objects.</returns>
		Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of Bank.Model.x_BillCollectionDetail)
			' Reads columns by name for each row. Every name used here must exist in the result
			' set, and "select *" supplies them. A DBNull column skips its assignment, so that
			' property keeps the default of a newly constructed model.
			Dim theList As New List(Of Bank.Model.x_BillCollectionDetail)
			Dim x_billcollectiondetail As Bank.Model.x_BillCollectionDetail
			' Each call to Read moves to the next row and creates a fresh model, so the list holds
			' one object per row, in the order the rows arrive.
			While dataReader.Read()
				x_billcollectiondetail = New Bank.Model.x_BillCollectionDetail()

				If (Not IsDBNull(dataReader("BillCollectionDetailId"))) Then
					x_billcollectiondetail.BillCollectionDetailId = CType(dataReader("BillCollectionDetailId"), Int32)
				End If
				If (Not IsDBNull(dataReader("BillCollectionId"))) Then
					x_billcollectiondetail.BillCollectionId = CType(dataReader("BillCollectionId"), Int32)
				End If
				If (Not IsDBNull(dataReader("TransactionId"))) Then
					x_billcollectiondetail.TransactionId = CType(dataReader("TransactionId"), Int32)
				End If
				If (Not IsDBNull(dataReader("LedgerId"))) Then
					x_billcollectiondetail.LedgerId = CType(dataReader("LedgerId"), Int32)
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					x_billcollectiondetail.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					x_billcollectiondetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					x_billcollectiondetail.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					x_billcollectiondetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				theList.Add(x_billcollectiondetail)
			End While

			Return theList

		End Function


		''' <summary>
		''' Populates a list of x_BillCollectionDetail Objects from a DataTable.
		''' </summary>
		''' <param name="dt">DataTable collection.</param>
		''' <returns>List of x_BillCollectionDetail Objects.</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Bank.Model.x_BillCollectionDetail)
			' Copies DataTable rows into models by reflection. Each public property of the model
			' is read from the column with the same name, so every property needs a matching
			' column. DBNull becomes Nothing, and other values are assigned as they are, so column
			' types must fit the property types. An empty table returns Nothing, not an empty
			' list.
			Dim thisdrow As DataRow
			Dim iCount As Integer
			Dim pinfo() As System.Reflection.PropertyInfo
			Dim foundtype As Bank.Model.x_BillCollectionDetail
			Dim foundeditems As List(Of Bank.Model.x_BillCollectionDetail)


			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				foundeditems = New List(Of Bank.Model.x_BillCollectionDetail)
				foundtype = New Bank.Model.x_BillCollectionDetail
				' The property list is read once from a temporary instance and reused for every
				' row, which avoids calling GetProperties again for each row.
				pinfo = foundtype.GetType.GetProperties

				For iCount = 0 To dt.Rows.Count - 1
					thisdrow = dt.Rows(iCount)
					foundtype = New Bank.Model.x_BillCollectionDetail
					For Each prow As System.Reflection.PropertyInfo In pinfo
						If thisdrow(prow.Name) Is DBNull.Value Then
							prow.SetValue(foundtype, Nothing, Nothing)
						Else
							prow.SetValue(foundtype, thisdrow(prow.Name), Nothing)
						End If
					Next
					foundeditems.Add(foundtype)
				Next
				foundtype = Nothing
				pinfo = Nothing

				Return foundeditems
			End If


		End Function

		''' <summary>
		''' Builds a DataTable from a list of x_BillCollectionDetail Objects.
		''' </summary>
		''' <param name="x_billcollectiondetailList">List of x_BillCollectionDetail Objects.</param>
		''' <returns>DataTable.</returns>
		Public Shared Function ToDataTable(ByVal x_billcollectiondetailList As List(Of Bank.Model.x_BillCollectionDetail)) As DataTable
			' Builds a DataTable with one column per public property of the first element, then
			' one row per item. An empty list returns Nothing.
			If x_billcollectiondetailList.Count = 0 Then
				Return Nothing
			Else
				Dim pinfo() As System.Reflection.PropertyInfo = x_billcollectiondetailList(0).GetType().GetProperties()
				Dim dt As New DataTable()
				Dim i As Integer = 0
				While i < pinfo.Length
					Dim prow As System.Reflection.PropertyInfo = pinfo(i)
					' A DataColumn cannot take Nullable(Of T), so the underlying type is taken
					' from the type name. "System.Nullable`1[System.Int32]" is cut at "[", which
					' leaves "[System.Int32]". Removing the brackets gives "System.Int32", which
					' Type.GetType resolves with throwOnError False and ignoreCase True.
					If prow.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(prow.Name, Type.GetType(prow.PropertyType.ToString().Substring(prow.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(prow.Name, prow.PropertyType))
					End If
					i += 1
				End While
				i = 0
				While i < x_billcollectiondetailList.Count
					Dim x_billcollectiondetail As Bank.Model.x_BillCollectionDetail = x_billcollectiondetailList(i)
					Dim dr As DataRow = dt.NewRow()
					For Each prow As System.Reflection.PropertyInfo In pinfo
						' A property that is Nothing becomes DBNull, the value a DataRow uses for
						' a missing entry.
						If prow.GetValue(x_billcollectiondetail, Nothing) Is Nothing Then
							dr(prow.Name) = DBNull.Value
						Else
							dr(prow.Name) = prow.GetValue(x_billcollectiondetail, Nothing)
						End If
					Next
					dt.Rows.Add(dr)
					i += 1
				End While

				Return dt
			End If


		End Function

		#End Region

	End Class

End Namespace
