#Region "Namespace"
Imports System
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
#Region "x_TransactionDescriptionLogicDalc Class"
	''' <summary>
	''' DataAccessComponent class for Transaction Description Logic object.
	''' </summary>
	Public Class x_TransactionDescriptionLogicDalc

#Region "Insert Functions"


		''' <summary>
		''' Inserts Transaction Description Logic record into database.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic)
		    Insert(x_transactiondescriptionlogic, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given connection string name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal connectionStringName As String)
		    Insert(x_transactiondescriptionlogic, Nothing, connectionStringName, 0)
		End Sub
		
		''' <summary>
		''' Inserts Transaction Description Logic record into database, also returns its unique identifier which is a auto increment field.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="TransactionDescriptionLogicId">x_TransactionDescriptionLogic identifier</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByRef TransactionDescriptionLogicId As Integer)
		    Insert(x_transactiondescriptionlogic, Nothing, String.Empty, TransactionDescriptionLogicId)
		End Sub

		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given connection stringName and also returns its unique identifier which is a auto increment field.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="connectionStringName">connection string name</param>
		''' <param name="TransactionDescriptionLogicId">x_TransactionDescriptionLogic identifier</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal connectionStringName As String, ByRef TransactionDescriptionLogicId As Integer)
		    Insert(x_transactiondescriptionlogic, Nothing, connectionStringName, TransactionDescriptionLogicId)
		End Sub

		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">db Transaction</param>
		''' <param name="TransactionDescriptionLogicId">x_TransactionDescriptionLogic identifier</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction, ByRef TransactionDescriptionLogicId As Integer)
		    Insert(x_transactiondescriptionlogic, transaction, String.Empty, TransactionDescriptionLogicId)
		End Sub

		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given transaction and connection string name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">db Transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		    Insert(x_transactiondescriptionlogic, transaction, connectionStringName, 0)
		End Sub
		
		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">db Transaction</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction)
		    Insert(x_transactiondescriptionlogic, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts Transaction Description Logic record into database using the given connection string name and transaction, also returns its unique identifier which is a auto increment field.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">Db transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		''' <param name="TransactionDescriptionLogicId">x_TransactionDescriptionLogic identifier</param>
		Public Shared Sub Insert(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TransactionDescriptionLogicId As Integer)
			Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCmd As DbCommand
			
			Dim sqlCmd As New StringBuilder
			sqlCmd.Append("insert into x_TransactionDescriptionLogic(")
			sqlCmd.Append("[TransactionDescriptionId], [DescriptionType], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
			sqlCmd.AppendFormat("{0}", db.BuildParameterName("TransactionDescriptionId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("DescriptionType"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")
			sqlCmd.Append(" select scope_identity()")
            
			dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())


			Dim paramTransactionDescriptionId as object
			If x_transactiondescriptionlogic.TransactionDescriptionId.HasValue Then
			    paramTransactionDescriptionId = x_transactiondescriptionlogic.TransactionDescriptionId
			Else
			   paramTransactionDescriptionId = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, paramTransactionDescriptionId) 

			Dim paramDescriptionType as object
			If Not (x_transactiondescriptionlogic.DescriptionType Is Nothing) Then
			    paramDescriptionType = x_transactiondescriptionlogic.DescriptionType
			Else
			   paramDescriptionType = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("DescriptionType"), DbType.String, paramDescriptionType) 

			Dim paramCreatedBy as object
			If x_transactiondescriptionlogic.CreatedBy.HasValue Then
			    paramCreatedBy = x_transactiondescriptionlogic.CreatedBy
			Else
			   paramCreatedBy = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy) 

			Dim paramCreatedOn as object
			If x_transactiondescriptionlogic.CreatedOn.HasValue AndAlso x_transactiondescriptionlogic.CreatedOn.Value <> DateTime.MinValue Then
			    paramCreatedOn = x_transactiondescriptionlogic.CreatedOn
			Else
			   paramCreatedOn = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn) 

			Dim paramLastModifiedBy as object
			If x_transactiondescriptionlogic.LastModifiedBy.HasValue Then
			    paramLastModifiedBy = x_transactiondescriptionlogic.LastModifiedBy
			Else
			   paramLastModifiedBy = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy) 

			Dim paramLastModifiedOn as object
			If x_transactiondescriptionlogic.LastModifiedOn.HasValue AndAlso x_transactiondescriptionlogic.LastModifiedOn.Value <> DateTime.MinValue Then
			    paramLastModifiedOn = x_transactiondescriptionlogic.LastModifiedOn
			Else
			   paramLastModifiedOn = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn) 

			Try
				If transaction Is Nothing Then
					TransactionDescriptionLogicId = CInt(db.ExecuteScalar(dbCmd))
				Else
					TransactionDescriptionLogicId = CInt(db.ExecuteScalar(dbCmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
				
			Finally
				If transaction Is Nothing AndAlso Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
					dbCmd.Connection.Close()
				End If 
				
			End Try
			
		End Sub

#End Region

#Region "Update Functions"


		''' <summary>
		''' Updates a record in the x_transactiondescriptionlogic table.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic) As Integer
			Return Update(x_transactiondescriptionlogic, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the x_transactiondescriptionlogic table using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">DB Transaction</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction) As Integer
			Return Update(x_transactiondescriptionlogic, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the x_transactiondescriptionlogic table using the given transaction and connection string name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">DB Transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_transactiondescriptionlogic, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Updates a record in the Transaction Description Logic table using the given where criteria.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="criteria">A criteria used for updating the Transaction Description Logic record</param>
		Public Shared Function Update(ByVal x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, criteria As String) As Integer
			Return Update(x_transactiondescriptionlogic, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the Transaction Description Logic table using the given where criteria and connectionstring name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="criteria">A criteria used for updating the Transaction Description Logic record</param>
		''' <param name="connectionStringName">ADO.NET connectionstring name.</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_transactiondescriptionlogic, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the Transaction Description Logic table using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="criteria">A criteria used for updating the Transaction Description Logic record</param>
		''' <param name="transaction">DB Transaction</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_transactiondescriptionlogic, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the Transaction Description Logic table using the given transaction and connectionstring name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="criteria">A criteria used for updating the Transaction Description Logic record</param>
		''' <param name="transaction">DB Transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Function Update(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		    Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCmd As DbCommand
			Dim sqlCmd As New StringBuilder

			If (x_transactiondescriptionlogic.TransactionDescriptionId.HasValue) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId") )
			End If
			If Not (x_transactiondescriptionlogic.DescriptionType Is Nothing) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("DescriptionType = {0}", db.BuildParameterName("DescriptionType") )
			End If
			If (x_transactiondescriptionlogic.CreatedBy.HasValue) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy") )
			End If
			If (x_transactiondescriptionlogic.CreatedOn.HasValue) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn") )
			End If
			If (x_transactiondescriptionlogic.LastModifiedBy.HasValue) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy") )
			End If
			If (x_transactiondescriptionlogic.LastModifiedOn.HasValue) Then
			    If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn") )
			End If

			If sqlCmd.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
			    sqlCmd.AppendFormat("  where  TransactionDescriptionLogicId = {0}", db.BuildParameterName("TransactionDescriptionLogicId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			
			sqlCmd.Insert(0, "update x_TransactionDescriptionLogic set ")
			dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

			If (x_transactiondescriptionlogic.TransactionDescriptionId.HasValue) Then
			    If x_transactiondescriptionlogic.TransactionDescriptionId.Value = Int32.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_transactiondescriptionlogic.TransactionDescriptionId)
				End If
			End If
			If Not (x_transactiondescriptionlogic.DescriptionType Is Nothing) Then
			    db.AddInParameter(dbCmd, db.BuildParameterName("DescriptionType"), DbType.String, x_transactiondescriptionlogic.DescriptionType)
			End If
			If (x_transactiondescriptionlogic.CreatedBy.HasValue) Then
			    If x_transactiondescriptionlogic.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_transactiondescriptionlogic.CreatedBy)
				End If
			End If
			If (x_transactiondescriptionlogic.CreatedOn.HasValue) Then
			    If x_transactiondescriptionlogic.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_transactiondescriptionlogic.CreatedOn)
				End If
			End If
			If (x_transactiondescriptionlogic.LastModifiedBy.HasValue) Then
			    If x_transactiondescriptionlogic.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_transactiondescriptionlogic.LastModifiedBy)
				End If
			End If
			If (x_transactiondescriptionlogic.LastModifiedOn.HasValue) Then
			    If x_transactiondescriptionlogic.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_transactiondescriptionlogic.LastModifiedOn)
				End If
			End If
			' Adds the "where" parameters to the dbCmd.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCmd, db.BuildParameterName("TransactionDescriptionLogicId"), DbType.Int32, x_transactiondescriptionlogic.TransactionDescriptionLogicId)
				
			End If
			
			Try
			    Dim rowsAffected As Integer
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCmd)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCmd, transaction)
				End If
				Return rowsAffected
			Catch ex As Exception
				Throw ex
				
			Finally
			    If transaction Is Nothing AndAlso Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
					dbCmd.Connection.Close()
				End If
				
			End Try
			
		End Function

#End Region

#Region "Delete Functions"

		''' <summary>
		''' Deletes a record from the x_transactiondescriptionlogic table by its primary key.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		Public Shared Function Delete(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic) As Integer
		    Return Delete (x_transactiondescriptionlogic, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the x_transactiondescriptionlogic table by its primary key using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">DB Transaction</param>
		Public Shared Function Delete(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_transactiondescriptionlogic, Nothing, transaction, String.Empty)		    
		End Function
		
		''' <summary>
		''' Deletes a record from the x_transactiondescriptionlogic table by its primary key using the given transaction and connection string name.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="transaction">DB Transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Function Delete(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_transactiondescriptionlogic, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the Transaction Description Logic table using the given criteria.
		''' </summary>
		''' <param name="criteria">Specify criteria to delete the record.</param>
		''' <remarks>This method is used when you want to delete record not by primary key but using other field(s)</remarks>
		Public Shared Function Delete(Byval criteria As String) As Integer
		    Return Delete (Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the Transaction Description Logic table using the given criteria.
		''' </summary>
		''' <param name="criteria">Specify criteria to delete the record.</param>
		''' <param name="connectionStringName">Name of connection string to connect database</param>
		''' <remarks>This method is used when you want to delete record not by primary key but using other field(s)</remarks>
		Public Shared Function Delete(Byval criteria As String, ByVal connectionStringName As String) As Integer
		    Return Delete (Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the Transaction Description Logic table using the given criteria.
		''' </summary>
		''' <param name="criteria">Specify criteria to delete the record using transaction.</param>
		''' <param name="transaction">DB Transaction</param>
		''' <remarks>This method is used when you want to delete record not by primary key but using other field(s)</remarks>
		Public Shared Function Delete(Byval criteria As String, ByVal transaction As DbTransaction) As Integer
		    Return Delete (Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes records from the Transaction Description Logic table by primary key or by the given criteria, using the given transaction.
		''' </summary>
		''' <param name="x_transactiondescriptionlogic">x_TransactionDescriptionLogic object</param>
		''' <param name="criteria">Specify criteria to delete the record using transaction.</param>
		''' <param name="transaction">DB Transaction</param>
		''' <param name="connectionStringName">connection string name</param>
		''' <remarks>This method is used when you want to delete record not by primary key but using other field(s)</remarks>

		Public Shared Function Delete(x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic, Byval criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db as Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
				
			Dim dbCmd As DbCommand
			Dim sqlCmd As New StringBuilder
			sqlCmd.AppendFormat("delete from x_TransactionDescriptionLogic")
			if String.IsNullOrEmpty(criteria) Then
			    sqlCmd.AppendFormat(" where TransactionDescriptionLogicId =  {0}", db.BuildParameterName("TransactionDescriptionLogicId") )
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)	
			End If
			
			dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCmd, db.BuildParameterName("TransactionDescriptionLogicId"), DbType.Int32, x_transactiondescriptionlogic.TransactionDescriptionLogicId)
				
			End If			
			Try
			    Dim rowsAffected As Integer
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCmd)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCmd, transaction)
				End If

				Return rowsAffected
			Catch ex As Exception
				Throw ex
				
			Finally
				 If transaction Is Nothing AndAlso Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
					dbCmd.Connection.Close()
				 End If 			
			End Try 

		End Function
		
		
#End Region

#Region "Retrieve Functions"
		
		''' <summary>
		''' Retrieves records from the Transaction Description Logic table using the given criteria.
		''' </summary>
		''' <param name="criteria">Specify criteria to retrieve the records.</param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Function Retrieve(ByVal criteria as String,ByVal connectionStringName As String) As List(Of Model.x_TransactionDescriptionLogic)
		    Dim db as Database
			Dim sqlstring As String = "select * from x_TransactionDescriptionLogic"
			If  Not String.IsNullOrEmpty(criteria) Then
				sqlstring = sqlstring & " where " & criteria
				
			End If
			
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader as DbDataReader = Nothing
			
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlstring), DbDataReader)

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
		''' Retrieves all records from the Transaction Description Logic table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Model.x_TransactionDescriptionLogic)
		    Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the Transaction Description Logic table using the given criteria.
		''' </summary>
		''' <param name="criteria">Specify criteria to retrieve the records.</param>		
		Public Shared Function Retrieve(ByVal criteria as String) As List(Of Model.x_TransactionDescriptionLogic)
		    Return Retrieve(criteria, String.Empty)
		End Function


		''' <summary>
		''' Retrieves a record from the Transaction Description Logic table by its primary key.
		''' </summary>
		''' <param name="transactiondescriptionlogicid">TransactionDescriptionLogicId: </param>
		''' <param name="connectionStringName">connection string name</param>
		Public Shared Function RetrieveByKey(ByVal transactiondescriptionlogicid As Integer, ByVal connectionStringName As String) As Model.x_TransactionDescriptionLogic		
			
		    Dim lst As List(Of Model.x_TransactionDescriptionLogic)
			lst = Retrieve(String.Format("TransactionDescriptionLogicId = {0}", transactiondescriptionlogicid), connectionStringName)
			If lst.Count = 0 Then
				Return Nothing
			End If
			Return lst(0)
		End function
		
		''' <summary>
		''' Retrieves a record from the Transaction Description Logic table by its primary key.
		''' </summary>
		''' <param name="transactiondescriptionlogicid">TransactionDescriptionLogicId: </param>
		Public Shared Function RetrieveByKey(ByVal transactiondescriptionlogicid As Integer) As Model.x_TransactionDescriptionLogic
		    Return RetrieveByKey(transactiondescriptionlogicid, String.Empty)
		End Function


#End Region

#Region "Builder"

		Private Shared Function BuildList(dataReader as DbDataReader) As List(Of Model.x_TransactionDescriptionLogic)
			Dim x_transactiondescriptionlogicList as List(Of Model.x_TransactionDescriptionLogic) = new List(Of Model.x_TransactionDescriptionLogic)()
			
			Do While dataReader.Read()
			    Dim x_transactiondescriptionlogic as new Model.x_TransactionDescriptionLogic()

				If Not IsDBNull(dataReader("TransactionDescriptionLogicId")) Then x_transactiondescriptionlogic.TransactionDescriptionLogicId = CInt(dataReader("TransactionDescriptionLogicId"))
				If Not IsDBNull(dataReader("TransactionDescriptionId")) Then x_transactiondescriptionlogic.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
				If Not IsDBNull(dataReader("DescriptionType")) Then x_transactiondescriptionlogic.DescriptionType = CStr(dataReader("DescriptionType"))
				If Not IsDBNull(dataReader("CreatedBy")) Then x_transactiondescriptionlogic.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then x_transactiondescriptionlogic.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_transactiondescriptionlogic.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_transactiondescriptionlogic.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				x_transactiondescriptionlogicList.Add(x_transactiondescriptionlogic)
			Loop
			 
			Return x_transactiondescriptionlogicList
		End Function	
#End Region		

#Region "ToDataTable/ConvertToList"

		''' <summary>
		''' Converts a datatable to List Of Transaction Description Logic objects.
		''' </summary>
		''' <param name="dt">dt object(DataTable).</param>
		Public Shared Function ToListOfObjects(byval dt as DataTable) as List(Of Model.x_TransactionDescriptionLogic)
			If dt.Rows.Count = 0 then
				Return Nothing
			End If
			
			
			Dim x_transactiondescriptionlogicData as DataRow			
			Dim x_transactiondescriptionlogicList as List(Of Model.x_TransactionDescriptionLogic) = new List(Of Model.x_TransactionDescriptionLogic)()

			Dim x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic = new Model.x_TransactionDescriptionLogic()
			dim propInfo as Reflection.PropertyInfo()
			propInfo = x_transactiondescriptionlogic.GetType().GetProperties()
			Dim i as Integer
			for i=0 to dt.Rows.Count -1
			    x_transactiondescriptionlogicData = dt.Rows(i)
				x_transactiondescriptionlogic = new Model.x_TransactionDescriptionLogic()
				for each p as Reflection.PropertyInfo in propInfo
				    If (x_transactiondescriptionlogicData(p.Name) Is DBNull.Value) Then
						p.SetValue(x_transactiondescriptionlogic, Nothing, Nothing)
					Else
						p.SetValue(x_transactiondescriptionlogic, x_transactiondescriptionlogicData(p.Name), Nothing)
					End If
				Next
				x_transactiondescriptionlogicList.Add(x_transactiondescriptionlogic)
			Next
			x_transactiondescriptionlogic = Nothing
			propInfo = Nothing
			Return x_transactiondescriptionlogicList
		End Function
		
		''' <summary>
		''' Converts list of x_TransactionDescriptionLogic object to Datatable object.
		''' </summary>
		''' <param name="x_transactiondescriptionlogicList">list of x_TransactionDescriptionLogic object</param>
		Public Shared Function ToDataTable(Byval x_transactiondescriptionlogicList as List(Of Model.x_TransactionDescriptionLogic)) As DataTable

			If x_transactiondescriptionlogicList.Count = 0 Then
				Return Nothing
			End If
			Dim propInfo as Reflection.PropertyInfo() = x_transactiondescriptionlogicList(0).GetType().GetProperties()
						
			Dim dt as new DataTable()
			Dim dataRow as DataRow
			Dim i as Integer = 0
			Do While i < propInfo.Length 
			    Dim propertyInfo as Reflection.PropertyInfo = propInfo(i)
				If propertyInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[","").Replace("]","") ,false, true)))
				Else
					dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If
				i = i + 1
			Loop
			i = 0
			'End table 'schema'
			'Load the data into the datatable
			Dim x_transactiondescriptionlogic as Model.x_TransactionDescriptionLogic
			Do While i < x_transactiondescriptionlogicList.Count
			    x_transactiondescriptionlogic = x_transactiondescriptionlogicList(i)
				dataRow = dt.NewRow()
				Dim j as Integer = 0
				Do While j < propInfo.Length 
			        Dim propertyInfo as Reflection.PropertyInfo = propInfo(j)
					If propertyInfo.GetValue(x_transactiondescriptionlogic, Nothing) Is Nothing Then
						dataRow(propertyInfo.Name) = DBNull.Value
					Else
						dataRow(propertyInfo.Name) = propertyInfo.GetValue(x_transactiondescriptionlogic, Nothing)
					End if 
					j = j + 1
				Loop
				dt.Rows.Add(dataRow)
				i = i + 1
			Loop
			
			dataRow = Nothing
			propInfo = Nothing
			Return dt
		End Function

#End Region

	End Class
#End Region
	
End Namespace
