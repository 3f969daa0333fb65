Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Maps g_HOGL model objects to and from rows of the g_HOGL table, using Enterprise Library
	''' Database objects and parameterized SQL text. Each Insert, Update and Delete overload
	''' forwards to one full overload. That overload picks the database by connection string name,
	''' or by ConfigManager.ConnectionStringName when the name is null or empty. It then runs the
	''' command either on its own connection or inside the caller's transaction. Retrieve builds a
	''' select statement with an optional criteria string and turns the reader into a list through
	''' BuildList, and RetrieveByKey is built on top of Retrieve. ToListOfObjects and ToDataTable
	''' convert between DataTables and lists by reflection over the model's public properties.
	''' </summary>
	Public Class g_HOGLDalc
	#Region "Insert Methods"
		''' <summary>
		''' Uses the default connection and no transaction; the generated key is returned into a
		''' temporary ByRef argument and then discarded.
		''' </summary>
		Public Shared Sub Insert(g_hogl As g_HOGL)
			Insert( g_hogl, DirectCast(Nothing,DbTransaction), String.Empty, Nothing) 
		End Sub

		Public Shared Sub Insert(g_hogl As g_HOGL, connectionStringName As String)
			Insert( g_hogl, DirectCast(Nothing,DbTransaction), connectionStringName, Nothing) 
		End Sub

		''' <summary>
		''' HOGLId receives the identity value that the database generated for the new row.
		''' </summary>
		Public Shared Sub Insert(g_hogl As g_HOGL, ByRef HOGLId As Integer)
			Insert( g_hogl, DirectCast(Nothing,DbTransaction), String.Empty, HOGLId) 
		End Sub

		Public Shared Sub Insert(g_hogl As g_HOGL, connectionStringName As String, ByRef HOGLId As Integer)
			Insert( g_hogl, DirectCast(Nothing,DbTransaction), connectionStringName, HOGLId) 
		End Sub
 		
		Public Shared Sub Insert(g_hogl As g_HOGL, transaction As DbTransaction, ByRef HOGLId As Integer)
			Insert( g_hogl, transaction, String.Empty, HOGLId) 
		End Sub

		Public Shared Sub Insert(g_hogl As g_HOGL, transaction As DbTransaction, connectionStringName As String)
			Insert( g_hogl, transaction, connectionStringName, Nothing) 
		End Sub

		Public Shared Sub Insert(g_hogl As g_HOGL, transaction As DbTransaction)
			Insert( g_hogl, transaction, String.Empty, Nothing) 
		End Sub
    
		''' <summary>
		''' Inserts all eight data columns but never HOGLId, which the database assigns. Each value
		''' is bound as a parameter, or as DBNull when it is not set. The statement ends with select
		''' scope_identity(), so one ExecuteScalar call both inserts the row and returns the new key
		''' to the caller through HOGLId.
		''' </summary>
		Public Shared Sub Insert(g_hogl As g_HOGL, transaction As DbTransaction, connectionStringName As String, ByRef HOGLId As Integer)
			Dim db As Database
      		' A null or empty name falls back to the configured default, so callers can pass
      		' String.Empty to mean "default database".
      		If String.IsNullOrEmpty(connectionStringName) Then
			    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
			    db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If 		
		    Dim sqlCommand As DbCommand
			Dim insertParameterValue As Object

			Dim sqlInsertCommand As New StringBuilder()
			sqlInsertCommand.Append("insert into g_HOGL(")
			sqlInsertCommand.Append("[OrgElementId], [AccountHeadId], [AsOnDate], [Balance], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlInsertCommand.Append(") values( ")

            ' Placeholder names come from BuildParameterName, so they carry the provider's prefix
            ' (for example "@OrgElementId" on SQL Server). The same call is used in AddInParameter
            ' below, which keeps each placeholder matched to its parameter.
            sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("AsOnDate"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Balance"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

			sqlInsertCommand.Append(")")
			' scope_identity returns the identity created by this insert in the current scope as a
			' numeric value, which CInt then narrows to Integer.
			sqlInsertCommand.Append(" select scope_identity()")
			sqlCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())

			' A nullable with no value is stored as SQL NULL; otherwise the boxed value is bound
			' as it stands.
			If g_hogl.OrgElementId.HasValue Then
				insertParameterValue = g_hogl.OrgElementId
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, insertParameterValue)

			If g_hogl.AccountHeadId.HasValue Then
				insertParameterValue = g_hogl.AccountHeadId
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, insertParameterValue)

			' Dates also become NULL when they equal DateTime.MinValue. Insert applies this check
			' only to the three date columns; integer and decimal values are sent as they are.
			If g_hogl.AsOnDate.HasValue AndAlso g_hogl.AsOnDate.Value <> DateTime.MinValue Then
				insertParameterValue = g_hogl.AsOnDate
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, insertParameterValue)

			If g_hogl.Balance.HasValue Then
				insertParameterValue = g_hogl.Balance
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, insertParameterValue)

			If g_hogl.CreatedBy.HasValue Then
				insertParameterValue = g_hogl.CreatedBy
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, insertParameterValue)

			If g_hogl.CreatedOn.HasValue AndAlso g_hogl.CreatedOn.Value <> DateTime.MinValue Then
				insertParameterValue = g_hogl.CreatedOn
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, insertParameterValue)

			If g_hogl.LastModifiedBy.HasValue Then
				insertParameterValue = g_hogl.LastModifiedBy
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, insertParameterValue)

			If g_hogl.LastModifiedOn.HasValue AndAlso g_hogl.LastModifiedOn.Value <> DateTime.MinValue Then
				insertParameterValue = g_hogl.LastModifiedOn
			Else
				insertParameterValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, insertParameterValue)

			' Without a transaction, the Database object runs the command on a connection it
			' manages itself. With a transaction, the command runs on that transaction's
			' connection, so the insert commits or rolls back with the caller's other work.
			Try
				If transaction Is Nothing Then
					HOGLId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					HOGLId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception

			  Throw ex
						
			Finally
				' The connection is closed only when this method owns it; the connection behind a
				' caller's transaction must stay open for the commit and for later commands.
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
		End Sub
		
		#End Region

		#Region "Update Methods"
		''' <summary>
		''' Passing Nothing as criteria means the row is chosen by g_hogl.HOGLId.
		''' </summary>
		Public Shared Function Update(g_hogl As g_HOGL) As Integer
			Return Update(g_hogl, Nothing, DirectCast(Nothing,DbTransaction), String.Empty) 
		End Function

		Public Shared Function Update(g_hogl As g_HOGL, transaction As DbTransaction) As Integer
			Return Update(g_hogl, Nothing, transaction, String.Empty) 
		End Function

		Public Shared Function Update(g_hogl As g_HOGL, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(g_hogl, Nothing, transaction, connectionStringName) 
		End Function

		Public Shared Function Update(g_hogl As g_HOGL, criteria As String) As Integer
			Return Update(g_hogl, criteria, DirectCast(Nothing,DbTransaction), String.Empty) 
		End Function

		Public Shared Function Update(g_hogl As g_HOGL, criteria As String, connectionStringName As String) As Integer
			Return Update(g_hogl, criteria, DirectCast(Nothing,DbTransaction), connectionStringName) 
		End Function

		Public Shared Function Update(g_hogl As g_HOGL, criteria As String, transaction As DbTransaction) As Integer
			Return Update(g_hogl, criteria, transaction, String.Empty) 
		End Function

		''' <summary>
		''' Builds a SET list only from properties that HasValue, so properties left unset keep
		''' their stored values. A property set to its type's MinValue is written as NULL. Returns
		''' the affected row count reported by ExecuteNonQuery, or 0, without contacting the
		''' database, when no property is set.
		''' </summary>
		Public Shared Function Update(g_hogl As g_HOGL, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If 
			Dim sqlCommand As DbCommand
			Dim sqlUpdateCommand As New StringBuilder()
			Dim rval As Integer

			If g_hogl.OrgElementId.HasValue Then
			    ' A comma is added only before the second and later assignments. For example, with
			    ' only AccountHeadId and Balance set, the list becomes "AccountHeadId =
			    ' @AccountHeadId, Balance = @Balance".
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

			If g_hogl.AccountHeadId.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

			If g_hogl.AsOnDate.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("AsOnDate = {0}", db.BuildParameterName("AsOnDate"))
            End If

			If g_hogl.Balance.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If

			If g_hogl.CreatedBy.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

			If g_hogl.CreatedOn.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

			If g_hogl.LastModifiedBy.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

			If g_hogl.LastModifiedOn.HasValue Then
			    If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
				    sqlUpdateCommand.Append(", ")				
                End If
			sqlUpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' An empty SET list would give invalid SQL, so the method returns before any command
            ' is created.
            If sqlUpdateCommand.Length = 0 Then
                Return 0
            End If

            ' With empty criteria, only the row whose HOGLId matches the object is targeted.
            ' Otherwise the criteria text is appended exactly as written, and it may match many
            ' rows or none.
            If String.IsNullOrEmpty(criteria) Then

			    sqlUpdateCommand.AppendFormat("  where  HOGLId = {0}", db.BuildParameterName("HOGLId"))
            Else
			    sqlUpdateCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is added only now, because the comma checks above rely
            ' on the builder holding nothing but assignments.
            sqlUpdateCommand.Insert(0, "update g_HOGL set ")
	 	 	                    
			sqlCommand = db.GetSqlStringCommand(sqlUpdateCommand.ToString())

			' Parameters are added under the same HasValue conditions as the SET clauses, so every
			' placeholder in the text has exactly one bound parameter.
			If g_hogl.OrgElementId.HasValue Then
				' Int32.MinValue works as a "clear this column" marker and is bound as DBNull,
				' which lets a caller set a column to NULL even though HasValue alone cannot
				' express that.
				If g_hogl.OrgElementId.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_hogl.OrgElementId)
				End If
			End If

			If g_hogl.AccountHeadId.HasValue Then
				If g_hogl.AccountHeadId.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_hogl.AccountHeadId)
				End If
			End If

			If g_hogl.AsOnDate.HasValue Then
				If g_hogl.AsOnDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, g_hogl.AsOnDate)
				End If
			End If

			If g_hogl.Balance.HasValue Then
				' Decimal.MinValue plays the same NULL-marker role for Balance.
				If g_hogl.Balance.Value = Decimal.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("Balance"), DbType.Decimal, g_hogl.Balance)
				End If
			End If

			If g_hogl.CreatedBy.HasValue Then
				If g_hogl.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_hogl.CreatedBy)
				End If
			End If

			If g_hogl.CreatedOn.HasValue Then
				If g_hogl.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_hogl.CreatedOn)
				End If
			End If

			If g_hogl.LastModifiedBy.HasValue Then
				If g_hogl.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_hogl.LastModifiedBy)
				End If
			End If

			If g_hogl.LastModifiedOn.HasValue Then
				If g_hogl.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_hogl.LastModifiedOn)
				End If
			End If

      		' The key parameter is bound only when the WHERE clause built above refers to it; with
      		' custom criteria the text contains no such placeholder.
      		If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("HOGLId"), DbType.Int32, g_hogl.HOGLId)
            End If

			Try
				If transaction Is Nothing Then
					rval = db.ExecuteNonQuery(sqlCommand)
				Else
					rval = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception

				Throw ex
						
			Finally
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try

  	 	 	' The returned count is the number of rows matched by the WHERE clause, which can be
  	 	 	' more than one when criteria are supplied.
  	 	 	Return rval                     
		End Function


		#End Region

		#Region "Delete Methods"
		''' <summary>
		''' Deletes the single row whose HOGLId matches the object.
		''' </summary>
		Public Shared Function Delete(g_hogl As g_HOGL) As Integer
			Return Delete(g_hogl, Nothing, DirectCast(Nothing,DbTransaction), String.Empty)
		End Function

		Public Shared Function Delete(g_hogl As g_HOGL, transaction As DbTransaction) As Integer
			Return Delete(g_hogl, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(g_hogl As g_HOGL, transaction As DbTransaction, connectionStringName As String) As Integer
 			Return Delete(g_hogl, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The entity is Nothing here, so criteria must be non-empty; the key path reads
		''' g_hogl.HOGLId.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer 	
			Return Delete(DirectCast(Nothing,g_HOGL), criteria, DirectCast(Nothing,DbTransaction), String.Empty)
		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer 	
			Return Delete(DirectCast(Nothing,g_HOGL), criteria, DirectCast(Nothing,DbTransaction), connectionStringName)
		End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer 	
			Return Delete(DirectCast(Nothing,g_HOGL), criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes either by the object's key or by the caller's criteria text, and returns the
		''' number of rows removed. Connection and transaction handling are the same as in Insert
		''' and Update.
		''' </summary>
		Public Shared Function Delete(g_hogl As g_HOGL, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If 
			Dim rval As Integer 
			Dim sqlCommand As DbCommand
			Dim sqlDeleteCommand As New StringBuilder()
			sqlDeleteCommand.AppendFormat("delete from g_HOGL")
		
            ' Empty criteria builds a key-based WHERE clause. Otherwise the caller's criteria are
            ' appended as the whole condition.
            If String.IsNullOrEmpty(criteria) Then
                sqlDeleteCommand.AppendFormat(" where HOGLId =  {0}", db.BuildParameterName("HOGLId"))
            Else
                sqlDeleteCommand.AppendFormat(" where {0}", criteria)
            End If

			sqlCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString())

            ' The key is bound only for the key-based WHERE clause, and only then is g_hogl read.
            If String.IsNullOrEmpty(criteria) Then
			    db.AddInParameter(sqlCommand, db.BuildParameterName("HOGLId"), DbType.Int32, g_hogl.HOGLId)
            End If

			Try
				If transaction Is Nothing Then
					rval = db.ExecuteNonQuery(sqlCommand)
				Else
					rval = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' A caller-supplied transaction keeps its connection open; only a connection
				' opened for this call is closed.
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try

			Return rval
		End Function


		#End Region

		#Region "Retrieve Methods: Retrieve, RetrieveAll and RetrieveDataTable"
		''' <summary>
		''' Runs "select * from g_HOGL", with the criteria appended after " where " when present,
		''' and returns every matching row as a model object. When no rows match, the result is an
		''' empty list rather than Nothing.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_HOGL)
			Dim db As Database
			Dim sqlCommand As String = "select * from g_HOGL"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand = sqlCommand + " where " + criteria		
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If 

			Dim g_hoglList As List(Of g_HOGL) = Nothing
			Dim dataReader As DbDataReader = Nothing

			Try
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand),DbDataReader)
				g_hoglList = BuildList(dataReader)
			Catch ex As Exception
				Throw ex
	
			Finally
				' The reader is closed even if BuildList throws partway through, so it is not left
				' open after a failure.
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then dataReader.Close()
			End Try
			Return g_hoglList
		End Function
		
		Public Shared Function Retrieve() As List(Of g_HOGL)
			Return Retrieve(String.Empty, String.Empty) 
		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of g_HOGL)
			Return Retrieve(criteria, String.Empty)

		End Function
		
		''' <summary>
		''' The key is formatted into criteria text; for example, hoglid 42 gives "HOGLId = 42". The
		''' first row found is returned, or Nothing when the list is empty.
		''' </summary>
		Public Shared Function RetrieveByKey(hoglid As Integer, connectionStringName As String) As g_HOGL
			Dim list As List(Of g_HOGL) = Retrieve(String.Format("HOGLId = {0}", hoglid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			Else
				Return list(0)
			End If 
		End Function

		Public Shared Function RetrieveByKey(hoglid As Integer) As g_HOGL
			Return RetrieveByKey( hoglid, String.Empty) 
		End Function

		''' <summary>
		''' Reads the reader row by row into new g_HOGL objects, looking up each column by name. A
		''' NULL column leaves that property at its default, which for the nullable fields means no
		''' value. The reader must therefore include all nine named columns.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of g_HOGL)
			Dim g_hoglList As List(Of g_HOGL) = New List(Of g_HOGL)()

			While dataReader.Read()
				Dim hogl As New g_HOGL()

				If Not Convert.IsDBNull(dataReader("HOGLId")) Then
					hogl.HOGLId = Convert.ToInt32(dataReader("HOGLId"))
				End If

				If Not Convert.IsDBNull(dataReader("OrgElementId")) Then
					hogl.OrgElementId = Convert.ToInt32(dataReader("OrgElementId"))
				End If

				If Not Convert.IsDBNull(dataReader("AccountHeadId")) Then
					hogl.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
				End If

				If Not Convert.IsDBNull(dataReader("AsOnDate")) Then
					hogl.AsOnDate = Convert.ToDateTime(dataReader("AsOnDate"))
				End If

				If Not Convert.IsDBNull(dataReader("Balance")) Then
					hogl.Balance = Convert.ToDecimal(dataReader("Balance"))
				End If

				If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
					hogl.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
				End If

				If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
					hogl.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
				End If

				If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
					hogl.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
				End If

				If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
					hogl.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
				End If

				g_hoglList.Add(hogl)
			End While

			Return g_hoglList
		End Function
		
		''' <summary>
		''' Returns Nothing, not an empty list, for a table with no rows. Every public property of
		''' g_HOGL needs a column of the same name in dt, and each cell value is assigned directly,
		''' so the column types must fit the property types. DBNull cells become Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_HOGL)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim g_hoglList As List(Of g_HOGL) = New List(Of g_HOGL)()			
			Dim hogl As g_HOGL = New g_HOGL()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim obj As PropertyInfo() = hogl.[GetType]().GetProperties()			
			Dim objDR As DataRow
			For i As Integer = 0 To dt.Rows.Count - 1
				objDR = dt.Rows(i)
				hogl = New g_HOGL()
				For Each [property] As PropertyInfo In obj
					If objDR([property].Name) Is DBNull.Value Then
						[property].SetValue(hogl, Nothing, Nothing)
					Else
						[property].SetValue(hogl, objDR([property].Name), Nothing)
					End If
				Next
				g_hoglList.Add(hogl)
			Next
			hogl = Nothing
			obj = Nothing
			Return g_hoglList
		End Function

		''' <summary>
		''' Creates one column per public property of the first item's type and one row per item. An
		''' empty list returns Nothing, because there is no item to take the type from.
		''' </summary>
		Public Shared Function ToDataTable(g_hoglList As List(Of g_HOGL)) As DataTable
			If g_hoglList.Count = 0 Then
				Return Nothing 
			End If
			Dim obj As PropertyInfo() = g_hoglList(0).[GetType]().GetProperties()
            Dim dataTable As DataTable = New DataTable()
            Dim i As Integer = 0
			While i < obj.Length
                Dim [property] As PropertyInfo = obj(i)
				' DataColumn cannot take a Nullable type, so the type argument is pulled out of
				' the type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
				' stripped of brackets to give "System.Int32". That name is then resolved with
				' Type.GetType, with throwOnError False and ignoreCase True.
				If [property].PropertyType.IsGenericType Then
					dataTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			    i += 1
			End While
            Dim hogl As g_HOGL = Nothing
            Dim dataRow As DataRow = Nothing
            i = 0
            While i < g_hoglList.Count
                hogl = g_hoglList(i)
				dataRow = dataTable.NewRow()
                Dim j As Integer = 0
				While j < obj.Length
                    Dim [property] As PropertyInfo = obj(j)
					' A property that is Nothing, including a nullable with no value, is stored as
					' DBNull.Value, which the DataRow accepts for any column type.
					If [property].GetValue(hogl, Nothing) Is Nothing Then
						dataRow([property].Name) = DBNull.Value
					Else
						dataRow([property].Name) = [property].GetValue(hogl, Nothing)
					End If
				    j += 1
				End While
				' Rows are added in list order, so the table's row index matches the list index.
				dataTable.Rows.Add(dataRow)
			    i += 1
			End While

			dataRow = Nothing
			obj = Nothing
			hogl = Nothing
			Return dataTable			
		End Function    

		#End Region

	End Class

	
End Namespace
