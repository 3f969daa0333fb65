Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to connect to database and do counter related table operations
	''' </summary>
	Public Class b_ExtCounterDalc
		#Region "Insert"
		''' <summary>
		''' Insert an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter)
			' The new key is read into this local and dropped; use an overload with a ByRef
			' ExtCounterId to receive it.
			Dim ExtCounterId As Integer
			Insert(b_extcounter, Nothing, String.Empty, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, connectionStringName As String)
			Dim ExtCounterId As Integer
			Insert(b_extcounter, Nothing, connectionStringName, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, ByRef ExtCounterId As Integer)
			Insert(b_extcounter, Nothing, String.Empty, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, connectionStringName As String, ByRef ExtCounterId As Integer)
			Insert(b_extcounter, Nothing, connectionStringName, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, transaction As DbTransaction, ByRef ExtCounterId As Integer)
			Insert(b_extcounter, transaction, String.Empty, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, transaction As DbTransaction, connectionStringName As String)
			Dim ExtCounterId As Integer
			Insert(b_extcounter, transaction, connectionStringName, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, transaction As DbTransaction)
			Dim ExtCounterId As Integer
			Insert(b_extcounter, transaction, String.Empty, ExtCounterId)
		End Sub

		''' <summary>
		''' Insert an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be inserted</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(b_extcounter As b_ExtCounter, transaction As DbTransaction, connectionStringName As String, ByRef ExtCounterId As Integer)
			Dim db As Database
			' Nothing and an empty name both fall back to the connection string named in
			' ConfigManager.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sbInsertSQL As StringBuilder = New StringBuilder()

			sbInsertSQL.Append("insert into b_ExtCounter(")
			' ExtCounterId is left out because the database assigns it; the new value is read back
			' through scope_identity. The column order here must match the parameter order in the
			' values list below.
			sbInsertSQL.Append("[ExtCounterName], [ExtCounterAddress], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [OrgElementId]")
			sbInsertSQL.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so for SQL Server this
			' gives "@ExtCounterName". The same call is used when the parameters are added, so the
			' names match.
			sbInsertSQL.AppendFormat("{0}", db.BuildParameterName("ExtCounterName"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("ExtCounterAddress"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sbInsertSQL.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
			sbInsertSQL.Append(")")

			'For Microsoft SQL server, retrieve the identity after insert.
			sbInsertSQL.Append(" select scope_identity()")

			sqlCommand = sbInsertSQL.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Insert writes every column, and Nothing or a nullable without a value becomes NULL.
			' DateTime.MinValue is sent as NULL too. Integer.MinValue is sent as it stands here;
			' only Update turns it into NULL.
			Dim ExtCounterName_val As Object
			If (b_extcounter.ExtCounterName IsNot Nothing) Then
				ExtCounterName_val = b_extcounter.ExtCounterName
			Else
				ExtCounterName_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterName"), DbType.[String], ExtCounterName_val)

			Dim ExtCounterAddress_val As Object
			If (b_extcounter.ExtCounterAddress IsNot Nothing) Then
				ExtCounterAddress_val = b_extcounter.ExtCounterAddress
			Else
				ExtCounterAddress_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterAddress"), DbType.[String], ExtCounterAddress_val)

			Dim CreatedBy_val As Object
			If (b_extcounter.CreatedBy.HasValue) Then
				' Boxing a nullable that has a value stores the underlying Integer, not the
				' Nullable wrapper.
				CreatedBy_val = b_extcounter.CreatedBy
			Else
				CreatedBy_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], CreatedBy_val)

			Dim CreatedOn_val As Object
			If (b_extcounter.CreatedOn.HasValue) Then
				CreatedOn_val = b_extcounter.CreatedOn
			Else
				CreatedOn_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], CreatedOn_val)

			Dim LastModifiedBy_val As Object
			If (b_extcounter.LastModifiedBy.HasValue) Then
				LastModifiedBy_val = b_extcounter.LastModifiedBy
			Else
				LastModifiedBy_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], LastModifiedBy_val)

			Dim LastModifiedOn_val As Object
			If (b_extcounter.LastModifiedOn.HasValue) Then
				LastModifiedOn_val = b_extcounter.LastModifiedOn
			Else
				LastModifiedOn_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], LastModifiedOn_val)

			Dim OrgElementId_val As Object
			If (b_extcounter.OrgElementId.HasValue) Then
				OrgElementId_val = b_extcounter.OrgElementId
			Else
				OrgElementId_val = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.[Int32], OrgElementId_val)
			Try
				If transaction Is Nothing Then
					' ExecuteScalar returns the first column of the first result set. The insert
					' yields none, so this is the scope_identity value of the new row. CInt throws
					' OverflowException if it is outside the Int32 range.
					ExtCounterId = CInt(db.ExecuteScalar(dbCommand))
				Else
					ExtCounterId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' With a transaction, the connection belongs to whoever opened the transaction and
				' must stay open for the rest of its commands. It is closed here only when this
				' method ran without one.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		#End Region

		#Region "Update"
		''' <summary>
		''' Update an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter) As Integer
			Return Update(b_extcounter, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Update an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, transaction As DbTransaction) As Integer
			Return Update(b_extcounter, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Update an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(b_extcounter, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Update an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, criteria As String) As Integer
			Return Update(b_extcounter, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Update an entity in database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, criteria As String, connectionStringName As String) As Integer
			Return Update(b_extcounter, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Update an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, criteria As String, transaction As DbTransaction) As Integer
			Return Update(b_extcounter, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Update an entity in database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be updated</param>
		''' <remarks></remarks>
		Public Shared Function Update(b_extcounter As b_ExtCounter, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sbUpdateSQL As StringBuilder = New StringBuilder()

			' Update is partial. A property that is Nothing, or a nullable without a value, leaves
			' its column unchanged instead of writing NULL, unlike Insert. A string column
			' therefore cannot be cleared to NULL here; an empty string is written as an empty
			' string.
			If (b_extcounter.ExtCounterName IsNot Nothing) Then
				' The builder stays empty until the first column is added, so this puts a comma
				' before every column except the first. For example, only name and address set
				' gives "ExtCounterName = @ExtCounterName, ExtCounterAddress =
				' @ExtCounterAddress".
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("ExtCounterName = {0}", db.BuildParameterName("ExtCounterName"))
			End If

			If (b_extcounter.ExtCounterAddress IsNot Nothing) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("ExtCounterAddress = {0}", db.BuildParameterName("ExtCounterAddress"))
			End If

			If (b_extcounter.CreatedBy.HasValue) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (b_extcounter.CreatedOn.HasValue) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (b_extcounter.LastModifiedBy.HasValue) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (b_extcounter.LastModifiedOn.HasValue) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If (b_extcounter.OrgElementId.HasValue) Then
				If Not (String.IsNullOrEmpty(sbUpdateSQL.ToString())) Then
					sbUpdateSQL.Append(", ")
				End If
				sbUpdateSQL.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
			End If

			If sbUpdateSQL.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is matched by the model's ExtCounterId, and the key
			' parameter is added further down under the same test. Given criteria is appended as
			' it stands, and no ExtCounterId parameter exists then. ExtCounterId is never in the
			' set list, so Update never changes the key.
			If String.IsNullOrEmpty(criteria) Then
				sbUpdateSQL.AppendFormat("  where  ExtCounterId = {0}", db.BuildParameterName("ExtCounterId"))
			Else
				sbUpdateSQL.AppendFormat(" where {0}", criteria)
			End If

			' The update prefix is inserted at the front only after the set list is built, because
			' each column's comma check tests whether the builder is still empty. Prepending it
			' first would give every column, the first included, a leading comma.
			sbUpdateSQL.Insert(0, "update b_ExtCounter set ")

			Dim sqlCommand As String = sbUpdateSQL.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			If (b_extcounter.ExtCounterName IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterName"), DbType.[String], b_extcounter.ExtCounterName)
			End If

			If (b_extcounter.ExtCounterAddress IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterAddress"), DbType.[String], b_extcounter.ExtCounterAddress)
			End If

			If (b_extcounter.CreatedBy.HasValue) Then
				' Integer.MinValue is the marker for "set this column to NULL", since a nullable
				' without a value means "leave unchanged". This and the set-list check above must
				' test the same condition, or the SQL names a parameter that is never added.
				If b_extcounter.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.[Int32], b_extcounter.CreatedBy)
				End If
			End If

			If (b_extcounter.CreatedOn.HasValue) Then
				' DateTime.MinValue is the marker for "set this column to NULL" on date columns,
				' the same rule as Integer.MinValue on integer columns.
				If b_extcounter.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.[DateTime], b_extcounter.CreatedOn)
				End If
			End If

			If (b_extcounter.LastModifiedBy.HasValue) Then
				If b_extcounter.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], b_extcounter.LastModifiedBy)
				End If
			End If

			If (b_extcounter.LastModifiedOn.HasValue) Then
				If b_extcounter.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], b_extcounter.LastModifiedOn)
				End If
			End If

			If (b_extcounter.OrgElementId.HasValue) Then
				If b_extcounter.OrgElementId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.[Int32], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.[Int32], b_extcounter.OrgElementId)
				End If
			End If

			' This test must match the one that built the where clause, so the key parameter
			' exists exactly when the SQL refers to it.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterId"), DbType.[Int32], b_extcounter.ExtCounterId)
			End If

			Try
				If transaction Is Nothing Then
					' The result is the number of rows affected; 0 means nothing matched the key
					' or criteria.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		#End Region

		#Region "Delete"
		''' <summary>
		''' Delete an entity from database without transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be deleted</param>
		''' <remarks></remarks>
		Public Shared Function Delete(b_extcounter As b_ExtCounter) As Integer
			Return Delete(b_extcounter, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete an entity from database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be deleted</param>
		''' <remarks></remarks>
		Public Shared Function Delete(b_extcounter As b_ExtCounter, transaction As DbTransaction) As Integer
			Return Delete(b_extcounter, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Delete an entity from database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be deleted</param>
		''' <remarks></remarks>
		Public Shared Function Delete(b_extcounter As b_ExtCounter, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(b_extcounter, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Delete entities from database without transaction
		''' </summary>
		''' <param name="criteria">Where clause selecting the records to delete</param>
		''' <remarks></remarks>
		Public Shared Function Delete(criteria As String) As Integer
			' Criteria is appended after " where " as it stands, so it must be a complete
			' condition written in the table's column names.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete entities from database without transaction
		''' </summary>
		''' <param name="criteria">Where clause selecting the records to delete</param>
		''' <remarks></remarks>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Delete entities from database using supplied transaction
		''' </summary>
		''' <param name="criteria">Where clause selecting the records to delete</param>
		''' <remarks></remarks>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Delete an entity from database using supplied transaction
		''' </summary>
		''' <param name="b_extcounter">Model of type b_ExtCounter that need to be deleted when no criteria is given</param>
		''' <param name="criteria">Where clause selecting the records to delete</param>
		''' <remarks></remarks>
		Public Shared Function Delete(b_extcounter As b_ExtCounter, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sbDeleteSQL As StringBuilder = New StringBuilder()
			sbDeleteSQL.AppendFormat("delete from b_ExtCounter")

			' With no criteria the row is deleted by the model's key, so b_extcounter must not be
			' Nothing then. The criteria overloads pass Nothing and rely on this branch not being
			' taken.
			If String.IsNullOrEmpty(criteria) Then
				sbDeleteSQL.AppendFormat(" where ExtCounterId =  {0}", db.BuildParameterName("ExtCounterId"))
			Else
				sbDeleteSQL.AppendFormat(" where {0}", criteria)
			End If

			Dim sqlCommand As String = sbDeleteSQL.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' This must match the test above so the key parameter exists only when the where
			' clause refers to it.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterId"), DbType.Int32, b_extcounter.ExtCounterId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		#End Region

		#Region "Retrieve"
		''' <summary>
		''' Retrieve entities from database
		''' </summary>
		''' <returns>A collection of model b_ExtCounter objects</returns>
		''' <remarks></remarks>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_ExtCounter)
			' Criteria is appended as it stands after " where ". BuildList reads columns by name,
			' so column order does not matter, but all eight columns it reads must be present.
			Dim selectSQL As [String] = "select * from b_ExtCounter"

			If Not (String.IsNullOrEmpty(criteria)) Then
				selectSQL &= " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dr As IDataReader = Nothing
			Try
				dr = db.ExecuteReader(CommandType.Text, selectSQL)
				Return BuildList(dr)
			Catch ex As Exception
				Throw ex
			Finally
				' BuildList has read the reader to the end before this point, so closing here only
				' releases it, including when BuildList throws part way through.
				If dr IsNot Nothing AndAlso Not dr.IsClosed Then
					dr.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieve entities from database
		''' </summary>
		''' <returns>A collection of model b_ExtCounter objects</returns>
		''' <remarks></remarks>
		Public Shared Function Retrieve() As List(Of b_ExtCounter)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieve entities from database
		''' </summary>
		''' <returns>A collection of model b_ExtCounter objects</returns>
		''' <remarks></remarks>
		Public Shared Function Retrieve(criteria As String) As List(Of b_ExtCounter)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieve an entity from database by its key
		''' </summary>
		''' <returns>A model b_ExtCounter object, or Nothing if not found</returns>
		''' <remarks></remarks>
		Public Shared Function RetrieveByKey(extcounterid As Integer, connectionStringName As String) As b_ExtCounter
			' The key is an Integer, so the text is always a plain number, e.g. 42 gives
			' "ExtCounterId = 42". Only the first matching row is returned.
			Dim sqlCriteria As String = (Convert.ToString("ExtCounterId = ") & extcounterid)
			Dim b_extcounterList As List(Of b_ExtCounter) = Retrieve(sqlCriteria, connectionStringName)
			If b_extcounterList.Count = 0 Then
				Return Nothing
			End If
			Return b_extcounterList(0)
		End Function

		''' <summary>
		''' Retrieve an entity from database by its key
		''' </summary>
		''' <returns>A model b_ExtCounter object, or Nothing if not found</returns>
		''' <remarks></remarks>
		Public Shared Function RetrieveByKey(extcounterid As Integer) As b_ExtCounter
			Return RetrieveByKey(extcounterid, String.Empty)
		End Function

		Private Shared Function BuildList(dataReader As IDataReader) As List(Of b_ExtCounter)
			Dim b_extcounterList As New List(Of b_ExtCounter)()
			While dataReader.Read()
				Dim b_extcounter As New b_ExtCounter()
				' A NULL column leaves the property at its default, Nothing for strings and
				' nullables.
				If Not Convert.IsDBNull(dataReader("ExtCounterId")) Then
					b_extcounter.ExtCounterId = CType(dataReader("ExtCounterId"), Integer)
				End If
				If Not Convert.IsDBNull(dataReader("ExtCounterName")) Then
					b_extcounter.ExtCounterName = CType(dataReader("ExtCounterName"), [String])
				End If
				If Not Convert.IsDBNull(dataReader("ExtCounterAddress")) Then
					b_extcounter.ExtCounterAddress = CType(dataReader("ExtCounterAddress"), [String])
				End If
				If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
					b_extcounter.CreatedBy = CType(dataReader("CreatedBy"), [Int32])
				End If
				If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
					b_extcounter.CreatedOn = CType(dataReader("CreatedOn"), [DateTime])
				End If
				If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
					b_extcounter.LastModifiedBy = CType(dataReader("LastModifiedBy"), [Int32])
				End If
				If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
					b_extcounter.LastModifiedOn = CType(dataReader("LastModifiedOn"), [DateTime])
				End If
				If Not Convert.IsDBNull(dataReader("OrgElementId")) Then
					b_extcounter.OrgElementId = CType(dataReader("OrgElementId"), [Int32])
				End If
				b_extcounterList.Add(b_extcounter)
			End While
			Return b_extcounterList
		End Function
		#End Region

		#Region "ToObjectList"
		''' <summary>
		''' Convert DataTable into List of Model objects.
		''' </summary>
		''' <param name="dt">Contains records from b_ExtCounter table</param>
		''' <returns>List of Model Objects B_ExtCounter.</returns>
		''' <remarks></remarks>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_ExtCounter)
			' An empty table returns Nothing, not an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim b_extcounterList As List(Of b_ExtCounter) = New List(Of b_ExtCounter)()
			Dim b_extcounter As b_ExtCounter = New b_ExtCounter()
			' Properties are read once and reused for every row. Every public property of
			' b_ExtCounter needs a column of the same name in dt, or the lookup by name throws.
			Dim b_extcounterPropertyArr() As System.Reflection.PropertyInfo = b_extcounter.GetType().GetProperties()
			For introw As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(introw)
				b_extcounter = New b_ExtCounter()
				For Each pi As System.Reflection.PropertyInfo In b_extcounterPropertyArr
					If dr(pi.Name) Is DBNull.Value Then
						' DBNull becomes Nothing, which clears a nullable property and sets a
						' string property to Nothing.
						pi.SetValue(b_extcounter, Nothing, Nothing)
					Else
						' Values are assigned without conversion, so each column's type must be
						' assignable to its property. For example, an Int32 column fits an
						' Integer? property.
						pi.SetValue(b_extcounter, dr(pi.Name), Nothing)
					End If
				Next

				b_extcounterList.Add(b_extcounter)
			Next
			b_extcounter = Nothing

			b_extcounterPropertyArr = Nothing

			Return b_extcounterList
		End Function
		#End Region

		#Region "ToDataTable"
		''' <summary>
		''' Convert List(Of T) of objects to datatable object.
		''' </summary>
		''' <param name="b_extcounterList">List of Model Objects B_ExtCounter.</param>
		''' <returns>Datatable object created from b_ExtCounterList</returns>
		''' <remarks></remarks>
		Public Shared Function ToDataTable(b_extcounterList As List(Of b_ExtCounter)) As DataTable
			' An empty list returns Nothing, not an empty table, so callers must check for
			' Nothing.
			If b_extcounterList.Count = 0 Then
				Return Nothing
			End If
			Dim dr As DataRow = Nothing
			Dim b_extcounter As b_ExtCounter = Nothing
			' Columns are taken from the runtime type of the first item, and every item is read
			' with the same property list.
			Dim pdc As System.Reflection.PropertyInfo() = b_extcounterList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim intforCol As Integer = 0
			'Create Columns for physical table.
			While intforCol < pdc.Length
				If pdc(intforCol).PropertyType.IsGenericType Then
					' DataColumn cannot hold a Nullable type, so the inner type name is cut out of
					' the type's text and resolved. For example, "System.Nullable`1[System.Int32]"
					' becomes "System.Int32". The lookup ignores case and returns Nothing instead
					' of throwing if no type is found.
					dt.Columns.Add(New DataColumn(pdc(intforCol).Name, Type.[GetType](pdc(intforCol).PropertyType.ToString().Substring(pdc(intforCol).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pdc(intforCol).Name, (pdc(intforCol).PropertyType)))
				End If
				intforCol += 1
			End While
			intforCol = 0
			'Populate Records in DataTable from Model List.
			While intforCol < b_extcounterList.Count
				b_extcounter = DirectCast(b_extcounterList(intforCol), b_ExtCounter)
				dr = dt.NewRow()
				Dim iCount As Integer = 0
				While iCount < pdc.Length
					' Nothing is stored as DBNull.Value, the null marker DataTable uses, so a
					' round trip through ToListOfObjects gives Nothing back.
					If pdc(iCount).GetValue(b_extcounter, Nothing) Is Nothing Then
						dr(pdc(iCount).Name) = DBNull.Value
					Else
						dr(pdc(iCount).Name) = pdc(iCount).GetValue(b_extcounter, Nothing)
					End If
					iCount += 1
				End While
				dt.Rows.Add(dr)
				intforCol += 1
			End While
			dr = Nothing
			pdc = Nothing
			Return dt
		End Function
		#End Region
	End Class
End Namespace
