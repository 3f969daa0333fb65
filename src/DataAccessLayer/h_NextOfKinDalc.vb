Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
		''' <summary>
		''' Maps rows of the h_NextOfKin table to h_NextOfKin objects and back, using Enterprise
		''' Library Database objects and SQL text built at run time. Every public overload forwards
		''' to one full Insert, Update or Delete that takes the entity, an optional criteria string,
		''' an optional DbTransaction and an optional connection string name. An empty connection
		''' name falls back to ConfigManager.ConnectionStringName. With no transaction, each call
		''' runs on its own connection and closes it at the end; with a transaction, the caller owns
		''' the connection, and it stays open. Retrieve reads rows through BuildList, while
		''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflection over
		''' every public property.
		''' </summary>
		Public Class h_NextOfKinDalc
		#Region "Insert Methods"

		''' <summary> 
		''' Insert a h_NextOfKin record. 
		''' </summary> 

		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin) 

			 	' Passes a literal 0 as the ByRef key, so the identity value produced by the
			 	' insert is dropped and never reaches the caller.
			 	Insert(h_nextofkin, Nothing, String.Empty, 0)
		End Sub

		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin , ByVal connectionStringName as String)

			Insert(h_nextofkin , Nothing, connectionStringName,0)	
		End Sub		
		

		''' <summary>
		''' Forwards the caller's ByRef variable unchanged, so the new identity value written by the
		''' full overload flows back to the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin ,ByRef NextOfKinId as Integer)

				Insert(h_nextofkin,Nothing,String.Empty,NextOfKinId)
		End Sub
		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin, byVal connectionStringName as String ,ByRef NextOfKinId as Integer)

				Insert(h_nextofkin,Nothing,connectionStringName,NextOfKinId)
		End Sub
				   

		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction ,ByRef NextOfKinId as Integer)

			Insert(h_nextofkin, transaction, String.Empty,NextOfKinId)
		End Sub
		
	
		''' <summary>
		''' Passes a literal 0 as the ByRef key, so this overload does not report the generated
		''' NextOfKinId.
		''' </summary>
		Public Shared Sub Insert(byVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction, ByVal connectionStringName as String )

			Insert(h_nextofkin, transaction,connectionStringName,0)
		End Sub
		    
		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction)

			Insert(h_nextofkin, transaction, String.Empty,0)
		End Sub
         
		''' <summary>
		''' Full insert: it builds the statement, binds all eight parameters and returns the
		''' generated key through NextOfKinId. The NextOfKinId property of the entity is neither
		''' read nor updated.
		''' </summary>
		Public Shared Sub Insert(ByVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction, ByVal connectionStringName As String , ByRef NextOfKinId as Integer)
		
			Dim database As Database
			' Nothing and the empty string both select the configured default connection name.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()
			' The column list and the placeholder list must stay in the same order, because the
			' values bind by position in the VALUES clause. BuildParameterName adds the provider's
			' parameter prefix to each name.
			sqlCommand.Append("insert into h_NextOfKin(")
			sqlCommand.Append("[EmployeeId], [Name], [RelationId], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("EmployeeId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Name"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("RelationId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("AddressId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			  
			  ' Runs in the same batch as the insert, so ExecuteScalar returns the identity value
			  ' created by this statement. The scope_identity function belongs to SQL Server.
			  sqlCommand.Append(" select scope_identity()")
			
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
						' One object is reused for every parameter; a nullable property with no
						' value becomes DBNull.Value, so the column is stored as NULL.
						Dim tempobj As Object
					If h_nextofkin.EmployeeId.HasValue Then
						tempobj = h_nextofkin.EmployeeId
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("EmployeeId"), DbType.Int32, tempobj)
					 If h_nextofkin.Name IsNot Nothing Then
							tempobj = h_nextofkin.Name
						Else
							tempobj = DBNull.Value
						End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, tempobj)
					If h_nextofkin.RelationId.HasValue Then
						tempobj = h_nextofkin.RelationId
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("RelationId"), DbType.Int32, tempobj)
					If h_nextofkin.AddressId.HasValue Then
						tempobj = h_nextofkin.AddressId
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, tempobj)
					If h_nextofkin.CreatedBy.HasValue Then
						tempobj = h_nextofkin.CreatedBy
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, tempobj)
					' DateTime.MinValue is treated like a missing value, so an object whose
					' CreatedOn was never set (Nullable with value 0001-01-01) inserts NULL rather
					' than that date.
					If h_nextofkin.CreatedOn.HasValue AndAlso h_nextofkin.CreatedOn.Value <> DateTime.MinValue Then
						tempobj = h_nextofkin.CreatedOn
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, tempobj)
					If h_nextofkin.LastModifiedBy.HasValue Then
						tempobj = h_nextofkin.LastModifiedBy
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, tempobj)
					' Same rule as CreatedOn: a HasValue that holds DateTime.MinValue is written
					' as NULL.
					If h_nextofkin.LastModifiedOn.HasValue AndAlso h_nextofkin.LastModifiedOn.Value <> DateTime.MinValue Then
						tempobj = h_nextofkin.LastModifiedOn
					Else
						tempobj = DBNull.Value
					End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempobj)
			Try
				' Without a transaction, the Database object opens its own connection. With one,
				' the command runs on the transaction's connection, so it commits or rolls back
				' with the caller's other work.
				if transaction is nothing then
				 ' scope_identity returns a decimal, and CInt converts it to the Integer key.
				 NextOfKinId = CInt(database.ExecuteScalar(dbCommand))
				else
				 NextOfKinId = CInt(database.ExecuteScalar(dbCommand,transaction))
				end if

			
			Catch exception As Exception
				Throw exception
			Finally
				' The connection is closed only when this method owns it. A transaction's
				' connection must stay open for the caller's later commands and commit.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

		End Sub
		#End Region

		#Region "Update Methods"
		''' <summary> 
		''' Updates a record in the h_NextOfKin table. 
		''' </summary> 

		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin) As Integer 
		
				' Nothing as criteria selects the primary-key path, which matches on
				' h_nextofkin.NextOfKinId.
				Return Update(h_nextofkin,Nothing,Nothing,string.empty) 
		
		End Function 

		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin,byVal transaction as DbTransaction) As Integer 
		
				Return Update(h_nextofkin,Nothing,transaction,string.empty) 
		
		End Function 
		 Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin,byVal transaction as DbTransaction, byVal connectionStringName as String) As Integer 
		
				Return Update(h_nextofkin,Nothing,transaction,connectionStringName) 
		
		End Function 
		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin, ByVal criteria As String ) As Integer 
		
				Return Update(h_nextofkin, criteria,Nothing,string.empty) 
		
		End Function 

		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin, ByVal criteria As String , byVal connectionStringName as String) As Integer 
		
				Return Update(h_nextofkin, criteria,Nothing,connectionStringName) 
		
		End Function 

		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin, ByVal criteria As String ,ByVal transaction As DbTransaction) As Integer 
		
			Return Update(h_nextofkin,criteria, transaction,string.empty)
		End Function


		''' <summary>
		''' Full update: it writes only the properties that hold a value. Either the entity's key or
		''' a caller-supplied where condition picks the rows, and the method returns the number of
		''' rows changed.
		''' </summary>
		Public Shared Function Update(ByVal h_nextofkin As h_NextOfKin, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName as String) As Integer 
		
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)	
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)	
			End If
			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()

        
            ' Each column enters the SET list only when its property has a value, so Nothing means
            ' "leave this column unchanged". A comma goes in before every assignment except the
            ' first.
            If h_nextofkin.EmployeeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EmployeeId = {0}", database.BuildParameterName("EmployeeId"))
            End If


        
            ' Name is added whenever it is not Nothing, so an empty string is written as an empty
            ' string.
            If h_nextofkin.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
            End If


        
            If h_nextofkin.RelationId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("RelationId = {0}", database.BuildParameterName("RelationId"))
            End If


        
            If h_nextofkin.AddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AddressId = {0}", database.BuildParameterName("AddressId"))
            End If


        
            If h_nextofkin.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If


        
            If h_nextofkin.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If


        
            If h_nextofkin.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If


        
            If h_nextofkin.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

			' No property has a value, so there is nothing to set. The method returns 0 without
			' touching the database, and the key and criteria are never used.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Criteria text is appended verbatim after "where", so it must be a complete SQL
			' condition. When it is given, the update can match any number of rows and ignores
			' NextOfKinId.
			If string.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  NextOfKinId = {0}", database.BuildParameterName("NextOfKinId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The prefix is inserted last so that the emptiness test above sees only assignments.
			' Example: EmployeeId=5 and Name="Ann", with all other properties Nothing and no
			' criteria, gives "update h_NextOfKin set EmployeeId = p, Name = p  where  NextOfKinId
			' = p", where each p is the prefixed parameter name.
			sqlCommand.Insert(0,"update h_NextOfKin set ")

			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())


        
            ' Parameters are added under exactly the same HasValue tests as the SET clause, so
            ' every placeholder gets a value. Integer.MinValue acts as a sentinel that writes
            ' NULL, because Nothing already means "skip".
            If h_nextofkin.EmployeeId.HasValue Then
                If h_nextofkin.EmployeeId.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("EmployeeId"), DbType.Int32, h_nextofkin.EmployeeId)
                End If
            End If


        
            ' Name has no sentinel: any non-Nothing string is bound as given.
            If h_nextofkin.Name IsNot Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, h_nextofkin.Name)
            End If


        
            If h_nextofkin.RelationId.HasValue Then
                If h_nextofkin.RelationId.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("RelationId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("RelationId"), DbType.Int32, h_nextofkin.RelationId)
                End If
            End If


        
            If h_nextofkin.AddressId.HasValue Then
                If h_nextofkin.AddressId.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, h_nextofkin.AddressId)
                End If
            End If


        
            If h_nextofkin.CreatedBy.HasValue Then
                If h_nextofkin.CreatedBy.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, h_nextofkin.CreatedBy)
                End If
            End If


        
            ' DateTime.MinValue is the sentinel that stores NULL in CreatedOn; any other date is
            ' written as is.
            If h_nextofkin.CreatedOn.HasValue Then
                If h_nextofkin.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, h_nextofkin.CreatedOn)
                End If
            End If


        
            If h_nextofkin.LastModifiedBy.HasValue Then
                If h_nextofkin.LastModifiedBy.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, h_nextofkin.LastModifiedBy)
                End If
            End If


        
            If h_nextofkin.LastModifiedOn.HasValue Then
                If h_nextofkin.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_nextofkin.LastModifiedOn)
                End If
            End If

			' The key parameter is bound only on the primary-key path, which matches the where
			' clause built above.
			If string.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("NextOfKinId"), DbType.Int32, h_nextofkin.NextOfKinId)
			End If
			Dim iRowsUpdated As Integer 
			Try
				If transaction Is Nothing Then
					iRowsUpdated = database.ExecuteNonQuery(dbCommand)
				Else
					iRowsUpdated = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch exception As Exception
				Throw exception
			Finally
				' The connection is closed only when this call opened it; a caller's transaction
				' connection is left open.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

			' ExecuteNonQuery reports the rows affected, so 0 means the key or criteria matched
			' nothing.
			Return iRowsUpdated 
		End Function
		#End Region

		#Region "Delete Methods"
		''' <summary> 
		''' Deletes records from the h_NextOfKin table by primary key or by a where condition.
		''' </summary> 

		Public Shared Function Delete(byVal h_nextofkin As h_NextOfKin) As Integer

			' Deletes by primary key, so h_nextofkin must not be Nothing.
			Return Delete(h_nextofkin,Nothing,Nothing,string.empty)

		End Function

		Public Shared Function Delete(ByVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction) As Integer

			Return Delete(h_nextofkin,Nothing,transaction,string.empty)
		End Function

		Public Shared Function Delete(ByVal h_nextofkin As h_NextOfKin, ByVal transaction As DbTransaction, byVal connectionStringName as String) As Integer

			Return Delete(h_nextofkin,Nothing,transaction,connectionStringName)
		End Function

		''' <summary>
		''' The entity is Nothing here, so criteria must be non-empty. The key path would read
		''' NextOfKinId from the missing entity.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
		
			Return Delete(Nothing,criteria,Nothing,string.empty) 
		
		End Function 

		Public Shared Function Delete(ByVal criteria As String, byVal connectionStringName as String) As Integer
		
			Return Delete(Nothing, criteria,Nothing,connectionStringName) 
		
		End Function 

		

		Public Shared Function Delete(ByVal criteria As String, byVal transaction As DbTransaction) As Integer
		
			Return Delete(Nothing, criteria ,transaction,string.empty)
		
		End Function
	
		''' <summary>
		''' Full delete: it removes the row whose key matches h_nextofkin.NextOfKinId when criteria
		''' is empty, or else every row matching criteria. It returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal h_nextofkin As h_NextOfKin, ByVal criteria As String, byVal transaction as DbTransaction ,byVal connectionStringName as String) As Integer

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)	
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)	
			End If
			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from h_NextOfKin")
			' Example: with empty criteria the text becomes "delete from h_NextOfKin where
			' NextOfKinId =  p", with p being the prefixed parameter name. With criteria
			' "EmployeeId = 3", it becomes "delete from h_NextOfKin where EmployeeId = 3".
			If string.IsNullOrEmpty(criteria) Then
					sqlCommand.AppendFormat(" where {0} =  {1}", "NextOfKinId", database.BuildParameterName("NextOfKinId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' The key parameter is bound only when the where clause above uses it.
			if string.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("NextOfKinId"), DbType.Int32, h_nextofkin.NextOfKinId)
			End If
			Dim iRowsDeleted As Integer 
			Try
				If transaction Is Nothing Then
					iRowsDeleted = database.ExecuteNonQuery(dbCommand)
				Else
					iRowsDeleted = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch exception As Exception
				Throw exception
			Finally
				' The connection is closed only when no transaction was supplied.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try

			Return iRowsDeleted
		End Function
		#End Region

		#Region "Retrieve Methods"
		'''<summary>
		''' Retrieves records from the h_NextOfKin table.
		''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_NextOfKin)
            ' An empty criteria string returns every row; any other criteria is appended verbatim
            ' as the where condition.
            Dim sqlCommand As String = "select * from h_NextOfKin"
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
                ' The reader is cast to DbDataReader because BuildList reads it by column name
                ' through that type.
                dataReader = DirectCast(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' The whole list is built before the Finally block runs, so closing the reader
                ' does not cut off any rows.
                Return BuildList(dataReader)
            Catch exception As Exception
                Throw exception
            Finally
                ' The reader is closed even if BuildList throws, because it stays Nothing only
                ' when ExecuteReader itself failed.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

		Public Shared Function Retrieve() As List(Of h_NextOfKin)

            ' Returns every row from the default connection.
            Return Retrieve(String.Empty, String.Empty)

		End Function


		Public Shared Function Retrieve(byVal criteria As String) As List(Of h_NextOfKin)

            Return Retrieve(criteria, String.Empty)

		End Function


		Public Shared Function RetrieveByKey(byVal nextofkinid As Integer,byVal connectionStringName as String) As h_NextOfKin	
			' The key goes into the criteria as an integer literal. Example: 42 gives "select *
			' from h_NextOfKin where NextOfKinId = 42".
			Dim  list As List(Of h_NextOfKin) = Retrieve(String.format("NextOfKinId = {0}", nextofkinid),connectionStringName)
			' A missing key returns Nothing rather than an empty object. If more than one row
			' matched, only the first would be returned.
			If list.count = 0 Then
				 Return Nothing
			Else
				Return list(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(byVal nextofkinid As Integer) As h_NextOfKin

			' Nothing as the connection name falls back to the configured default through the
			' IsNullOrEmpty test in Retrieve.
			Dim  list As h_NextOfKin = RetrieveByKey(nextofkinid,Nothing)
			Return list
		End Function

		''' <summary>
		''' Turns each reader row into a new h_NextOfKin. The reader must expose all nine columns by
		''' name, which "select *" provides.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_NextOfKin)

			Dim itemsList As New List(Of h_NextOfKin)()
			Dim h_nextofkin As h_NextOfKin
			While dataReader.Read()
				h_nextofkin = New h_NextOfKin()


					' A DBNull column is skipped, so the property keeps its default value from the
					' new object; the nullable ones stay Nothing.
					If Not IsDBNull(dataReader("NextOfKinId")) Then h_nextofkin.NextOfKinId = CInt(dataReader("NextOfKinId"))
					If Not IsDBNull(dataReader("EmployeeId")) Then h_nextofkin.EmployeeId = CInt(dataReader("EmployeeId"))
					If Not IsDBNull(dataReader("Name")) Then h_nextofkin.Name = CStr(dataReader("Name"))
					If Not IsDBNull(dataReader("RelationId")) Then h_nextofkin.RelationId = CInt(dataReader("RelationId"))
					If Not IsDBNull(dataReader("AddressId")) Then h_nextofkin.AddressId = CInt(dataReader("AddressId"))
					If Not IsDBNull(dataReader("CreatedBy")) Then h_nextofkin.CreatedBy = CInt(dataReader("CreatedBy"))
					' CDate converts the stored datetime for the nullable CreatedOn property.
					If Not IsDBNull(dataReader("CreatedOn")) Then h_nextofkin.CreatedOn = CDate(dataReader("CreatedOn"))
					If Not IsDBNull(dataReader("LastModifiedBy")) Then h_nextofkin.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
					If Not IsDBNull(dataReader("LastModifiedOn")) Then h_nextofkin.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				itemsList.Add(h_nextofkin)

			End While
			Return itemsList
		End Function


		''' <summary>
		''' Builds objects from a DataTable that has one column per public property of h_NextOfKin,
		''' matched by property name. A missing column makes the DataRow indexer throw.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_NextOfKin)
			' An empty table gives Nothing, not an empty list, so callers must test for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim itemsList As New List(Of h_NextOfKin)()
			Dim h_nextofkin As h_NextOfKin = New h_NextOfKin()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim propertyInfo As Reflection.PropertyInfo() = h_nextofkin.[GetType]().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				h_nextofkin = New h_NextOfKin()
				For Each info As Reflection.PropertyInfo In propertyInfo
					If dr(info.Name) Is DBNull.Value Then
						' DBNull becomes Nothing, which leaves a nullable property without a
						' value.
						info.SetValue(h_nextofkin, Nothing, Nothing)
					Else
						' The cell value is assigned without conversion, so each column's type
						' must fit its property. For example, an Int32 column fits the Integer?
						' EmployeeId.
						info.SetValue(h_nextofkin, dr(info.Name), Nothing)
					End If
				Next
				itemsList.Add(h_nextofkin)
			Next
			h_nextofkin = Nothing
			propertyInfo = Nothing
			Return itemsList
		End Function
		''' <summary>
		''' Builds a DataTable with one column per public property and one row per item. An empty
		''' list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal h_nextofkinList As List(Of h_NextOfKin)) As DataTable
			If h_nextofkinList.Count = 0 Then
				Return Nothing
			End If
			' Column types come from the first item's runtime type, so every item is expected to
			' share that type.
			Dim propertyInfo As Reflection.PropertyInfo() = h_nextofkinList(0).[GetType]().GetProperties()

			Dim table As New DataTable()
			Dim dr As DataRow
			Dim i As Integer = 0
			While i < propertyInfo.Length
				Dim info As Reflection.PropertyInfo = propertyInfo(i)

				' A DataColumn cannot hold a Nullable type, so the inner type name is cut out of
				' the generic type name. Example: "System.Nullable`1[System.Int32]" becomes
				' "[System.Int32]" at the first "[", then "System.Int32" once the brackets are
				' removed. GetType then runs case-insensitively and without throwing.
				If info.PropertyType.IsGenericType Then
					table.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
				i += 1
			End While

			For i = 0 To h_nextofkinList.Count - 1
				Dim item As h_NextOfKin = h_nextofkinList(i)
				dr = table.NewRow()
				For Each info As Reflection.PropertyInfo In propertyInfo
					' Nothing is stored as DBNull.Value, the way DataTables mark missing values.
					' Other values are copied as returned by the property getter.
					If info.GetValue(item, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(item, Nothing)
					End If
				Next


				' The row is added only after every column has been filled.
				table.Rows.Add(dr)
			Next
			dr = Nothing
			propertyInfo = Nothing
			Return table
		End Function

		#End Region
End Class
End Namespace
