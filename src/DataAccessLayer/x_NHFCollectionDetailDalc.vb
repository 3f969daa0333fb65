' Reads and writes rows of the x_NHFCollectionDetail table for the x_NHFCollectionDetail model
' through the Enterprise Library Database class, using only Shared methods and no shared state.
' Each operation has thin overloads that fill in defaults and forward to one full overload. An
' empty connection string name falls back to ConfigManager.ConnectionStringName, and a Nothing
' transaction means the command runs on its own connection, which is closed afterwards if it is
' still open. Insert, Update and Delete send parameterized SQL built from the model's nullable
' properties, while a non-empty criteria string is pasted into the where clause as SQL text.
' Retrieve turns a data reader into a list of models, and two reflection helpers convert between
' such lists and DataTables by matching property names to column names.
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Has no instance members; every method is Shared, so callers use it without creating an
	''' object.
	''' </summary>
	Public Class x_NHFCollectionDetailDalc
	
		#Region "Insert Method"
		
		''' <summary>
		''' The Insert overloads up to the full one differ only in which of transaction, connection
		''' string name and output key the caller supplies. Missing ones become Nothing,
		''' String.Empty or a throwaway local, in which case the generated key is discarded.
		''' </summary>
		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail)
			Dim NHFCollectionDetailId As Integer = 0
			Insert(x_nhfcollectiondetail, Nothing, String.Empty, NHFCollectionDetailId)
		End Sub

		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, connectionStringName As String)
			Dim NHFCollectionDetailId As Integer = 0
			Insert(x_nhfcollectiondetail, Nothing, connectionStringName, NHFCollectionDetailId)
		End Sub

		''' <summary>
		''' The caller's variable is passed ByRef so that the identity of the new row is written
		''' back into it.
		''' </summary>
		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, ByRef NHFCollectionDetailId As Integer)
			Insert(x_nhfcollectiondetail, Nothing, String.Empty, NHFCollectionDetailId)
		End Sub

		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, connectionStringName As String, ByRef NHFCollectionDetailId As Integer)
			Insert(x_nhfcollectiondetail, Nothing, connectionStringName, NHFCollectionDetailId)
		End Sub

		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction, ByRef NHFCollectionDetailId As Integer)
			Insert(x_nhfcollectiondetail, transaction, String.Empty, NHFCollectionDetailId)
		End Sub

		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction, connectionStringName As String)
			Dim NHFCollectionDetailId As Integer = 0
			Insert(x_nhfcollectiondetail, transaction, connectionStringName, NHFCollectionDetailId)
		End Sub

		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction)
			Dim NHFCollectionDetailId As Integer = 0
			Insert(x_nhfcollectiondetail, transaction, String.Empty, NHFCollectionDetailId)
		End Sub

		''' <summary>
		''' Builds one batch that inserts every column except NHFCollectionDetailId and then selects
		''' scope_identity(). A single ExecuteScalar call therefore both inserts the row and returns
		''' the key generated for it. The key is written to the NHFCollectionDetailId argument only,
		''' not to the model object.
		''' </summary>
		Public Shared Sub Insert(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction, connectionStringName As String, ByRef NHFCollectionDetailId As Integer)
		
			Dim db As Database
			' An empty or Nothing name falls back to the configured default connection string;
			' Update, Delete and Retrieve use the same rule.
			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As DbCommand = Nothing
			Dim sqlCommandBuilder As New StringBuilder
			
			sqlCommandBuilder.Append("insert into x_NHFCollectionDetail(")
		
			sqlCommandBuilder.Append("[NHFCollectionId], [AccountId], [Amount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		
			sqlCommandBuilder.Append(") values( ")
			' Parameter names come from BuildParameterName so the prefix matches the provider; on
			' SQL Server, for example, NHFCollectionId becomes @NHFCollectionId. The same calls
			' are repeated when the parameters are added, and the two must stay identical or the
			' command fails on an undeclared parameter.
			sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("NHFCollectionId"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("AccountId"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("Amount"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))   
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))   
			sqlCommandBuilder.Append(")")
			
			' This is appended to the same command text, so the insert and the identity query run
			' as one batch and scope_identity() sees the row just inserted.
			sqlCommandBuilder.Append(" select scope_identity()")
			
			dbCommand = db.GetSqlStringCommand(sqlCommandBuilder.ToString())
				
			Dim tempValue As Object
		
			' Unlike Update, Insert treats only a missing value and DateTime.MinValue as NULL. Any
			' other MinValue is stored as it is.
			If x_nhfcollectiondetail.NHFCollectionId.HasValue Then
			  tempValue = x_nhfcollectiondetail.NHFCollectionId
			Else
				tempValue = DBNull.Value
			End If
			' Every parameter is added even when its value is NULL, because the insert text always
			' names all seven placeholders.
			db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, tempValue)
			
			If x_nhfcollectiondetail.AccountId.HasValue Then
			  tempValue = x_nhfcollectiondetail.AccountId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, tempValue)
			
			If x_nhfcollectiondetail.Amount.HasValue Then
			  tempValue = x_nhfcollectiondetail.Amount
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, tempValue)
			
			If x_nhfcollectiondetail.CreatedBy.HasValue Then
			  tempValue = x_nhfcollectiondetail.CreatedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempValue)
			
			If x_nhfcollectiondetail.CreatedOn.HasValue AndAlso x_nhfcollectiondetail.CreatedOn.Value <> DateTime.MinValue Then
			  tempValue = x_nhfcollectiondetail.CreatedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempValue)
			
			If x_nhfcollectiondetail.LastModifiedBy.HasValue Then
			  tempValue = x_nhfcollectiondetail.LastModifiedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempValue)
			
			If x_nhfcollectiondetail.LastModifiedOn.HasValue AndAlso x_nhfcollectiondetail.LastModifiedOn.Value <> DateTime.MinValue Then
			  tempValue = x_nhfcollectiondetail.LastModifiedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempValue)
			
			
			' CInt converts the decimal that scope_identity() returns, so the generated key must
			' fit in an Int32.
			Try
				If transaction Is Nothing Then
					NHFCollectionDetailId = CInt(db.ExecuteScalar(dbCommand))    
				Else
					NHFCollectionDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only a command run without a transaction owns its connection, so only then is it
				' closed here. A caller's transaction keeps its connection open for the commands
				' that follow.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If 
				End If
			End Try
	
		End Sub	
		#End Region
		
		
		#Region "Update Method"
		''' <summary>
		''' Update overloads without a criteria argument pass Nothing, which makes the full overload
		''' match the row on the model's NHFCollectionDetailId.
		''' </summary>
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail) As Integer
			
			Return Update(x_nhfcollectiondetail,Nothing,Nothing,String.Empty)
			
		End Function
		
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction) As Integer
			
			Return Update(x_nhfcollectiondetail,Nothing ,transaction,String.Empty)
			
		End Function
		
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Return Update(x_nhfcollectiondetail,Nothing, transaction, connectionStringName)
			
		End Function
		
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, criteria As String) As Integer
			
			Return Update(x_nhfcollectiondetail, criteria,Nothing,String.Empty)
			
		End Function
		
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, criteria As String, connectionStringName As String) As Integer
			
			Return Update(x_nhfcollectiondetail, criteria, Nothing, connectionStringName)
			
		End Function
		
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, criteria As String, transaction As DbTransaction) As Integer
			
			Return Update(x_nhfcollectiondetail, criteria, transaction, String.Empty)
			
		End Function
		
		''' <summary>
		''' Builds the set list first, then the where clause, then puts the update keyword in front,
		''' and returns the number of rows the database reports as changed. With no criteria the row
		''' is chosen by the model's NHFCollectionDetailId. With criteria, that text replaces the
		''' key match and may change many rows at once.
		''' </summary>
		Public Shared Function Update(x_nhfcollectiondetail As x_NHFCollectionDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If 	
			
			Dim sqlCommandBuilder As New StringBuilder
	
			Dim dbCommand As DbCommand = Nothing

			' Only properties that have a value enter the set list, so a property left as Nothing
			' keeps its column unchanged. If no property has a value, no statement is sent and
			' 0 is returned.
			If x_nhfcollectiondetail.NHFCollectionId.HasValue Then
				' The builder is empty only before the first assignment, so the comma goes between
				' assignments and never before the first one.
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("NHFCollectionId = {0}", db.BuildParameterName("NHFCollectionId"))
			End If
			If x_nhfcollectiondetail.AccountId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If x_nhfcollectiondetail.Amount.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If
			If x_nhfcollectiondetail.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_nhfcollectiondetail.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_nhfcollectiondetail.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_nhfcollectiondetail.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If
				sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If sqlCommandBuilder.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) = True Then
				' Example: with only Amount set and no criteria, the text becomes "update
				' x_NHFCollectionDetail set Amount = @Amount  where  NHFCollectionDetailId =
				' @NHFCollectionDetailId" on SQL Server.
				sqlCommandBuilder.AppendFormat("  where  NHFCollectionDetailId = {0}", db.BuildParameterName("NHFCollectionDetailId"))
			Else			
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If 
			
			' The keyword is inserted at position 0 only after the set list is complete, because
			' the emptiness checks above rely on the builder holding assignments alone.
			sqlCommandBuilder.Insert(0, "update x_NHFCollectionDetail set ")
			
			dbCommand = db.GetSqlStringCommand(sqlCommandBuilder.ToString())
			
			' Each parameter is added under exactly the same HasValue test used for the set list,
			' so every placeholder in the text has one parameter. A value equal to its type's
			' MinValue is sent as NULL. That is the only way to clear a column here, since Nothing
			' leaves it unchanged. For example, AccountId = Integer.MinValue produces "AccountId =
			' @AccountId" bound to DBNull.
			If x_nhfcollectiondetail.NHFCollectionId.HasValue Then
			If x_nhfcollectiondetail.NHFCollectionId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, x_nhfcollectiondetail.NHFCollectionId)
			End If
			End If
			If x_nhfcollectiondetail.AccountId.HasValue Then
			If x_nhfcollectiondetail.AccountId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_nhfcollectiondetail.AccountId)
			End If
			End If
			If x_nhfcollectiondetail.Amount.HasValue Then
			If x_nhfcollectiondetail.Amount.Value = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_nhfcollectiondetail.Amount)
			End If
			End If
			If x_nhfcollectiondetail.CreatedBy.HasValue Then
			If x_nhfcollectiondetail.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_nhfcollectiondetail.CreatedBy)
			End If
			End If
			If x_nhfcollectiondetail.CreatedOn.HasValue Then
			If x_nhfcollectiondetail.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_nhfcollectiondetail.CreatedOn)
			End If
			End If
			If x_nhfcollectiondetail.LastModifiedBy.HasValue Then
			If x_nhfcollectiondetail.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_nhfcollectiondetail.LastModifiedBy)
			End If
			End If
			If x_nhfcollectiondetail.LastModifiedOn.HasValue Then
			If x_nhfcollectiondetail.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_nhfcollectiondetail.LastModifiedOn)
			End If
			End If
			' The key parameter is added only when the key placeholder was written into the where
			' clause.
			If String.IsNullOrEmpty(criteria) = True Then
			db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionDetailId"), DbType.Int32, x_nhfcollectiondetail.NHFCollectionDetailId)
		End If 
			
			Dim count As Integer
			
			Try
	
				If transaction Is Nothing Then
					count = db.ExecuteNonQuery(dbCommand)
				Else
					count = db.ExecuteNonQuery(dbCommand, transaction)
				End If
	
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If 
				End If
			End Try
			   
			Return count
			
		End Function
		#End Region
		
		#Region "Delete Methods"
		''' <summary>
		''' Delete overloads that take a model pass Nothing as criteria and so delete by the model's
		''' key. Those that take only criteria pass Nothing as the model.
		''' </summary>
		Public Shared Function Delete(x_nhfcollectiondetail As x_NHFCollectionDetail) As Integer
			
			Return Delete(x_nhfcollectiondetail, Nothing, Nothing, String.Empty)
			
		End Function
			
		Public Shared Function Delete(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction) As Integer
			
			Return Delete(x_nhfcollectiondetail, Nothing, transaction, String.Empty)
			
		End Function
		
		Public Shared Function Delete(x_nhfcollectiondetail As x_NHFCollectionDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Return Delete(x_nhfcollectiondetail, Nothing, transaction, connectionStringName)
			
		End Function
			
		Public Shared Function Delete(criteria As String) As Integer
			
			Return Delete(Nothing, criteria, Nothing, String.Empty)
			
		End Function
		
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
			
		End Function
				
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			
			Return Delete(Nothing, criteria, transaction, String.Empty)
			
		End Function
		
		''' <summary>
		''' Returns the number of rows deleted. When criteria is empty, the model must not be
		''' Nothing, because its NHFCollectionDetailId is read for the key parameter. When criteria
		''' is given, the model is not read at all, and the criteria text can match any number of
		''' rows.
		''' </summary>
		Public Shared Function Delete(x_nhfcollectiondetail As x_NHFCollectionDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) = True Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing
			Dim sqlCommandBuilder As  New StringBuilder
			
			sqlCommandBuilder.AppendFormat("delete from x_NHFCollectionDetail")
	
			If  String.IsNullOrEmpty(criteria) = True Then
				sqlCommandBuilder.AppendFormat(" where NHFCollectionDetailId =  {0}", db.BuildParameterName("NHFCollectionDetailId"))
			Else
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If
			
			dbCommand = db.GetSqlStringCommand(sqlCommandBuilder.ToString())
			If  String.IsNullOrEmpty(criteria) = True Then
			db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionDetailId"), DbType.Int32, x_nhfcollectiondetail.NHFCollectionDetailId)
		End If 
			Dim count As Integer
			
			Try
				
				If transaction Is Nothing Then
					count = db.ExecuteNonQuery(dbCommand)	
				Else
					count = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If 
				End If
			End Try
			
			Return count
			
		End Function
		#End Region
		
		#Region "Retrieve Methods"
		''' <summary>
		''' Selects all columns and pastes the criteria after where when it is given, so empty
		''' criteria returns every row of the table. BuildList reads every row before Return
		''' completes, and the Finally block then closes the reader.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_NHFCollectionDetail)
		
			Dim sqlCommand As String = "select * from x_NHFCollectionDetail"
			
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) = True Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

			Dim reader As IDataReader = Nothing
			
			Try
				reader = db.ExecuteReader(CommandType.Text, sqlCommand)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				If reader IsNot Nothing AndAlso reader.IsClosed = False Then
					reader.Close()
				End If
			End Try
		   
		End Function
		
		Public Shared Function Retrieve() As List(Of x_NHFCollectionDetail)
		
			Return Retrieve(String.Empty, String.Empty)
		
		End Function
		
		Public Shared Function Retrieve(criteria As String) As List(Of x_NHFCollectionDetail)
		
			Return Retrieve(criteria, String.Empty)
		
		End Function
		
		''' <summary>
		''' Example: key 42 becomes the criteria "NHFCollectionDetailId = 42". The first row of the
		''' result is returned, or Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey(nhfcollectiondetailid As Integer, connectionStringName	As String) As x_NHFCollectionDetail
					
			Dim nhfcollectiondetailList As List(Of x_NHFCollectionDetail) = Retrieve(String.Format("NHFCollectionDetailId = {0}", nhfcollectiondetailid), connectionStringName)
			
			If nhfcollectiondetailList.Count = 0 Then
				Return Nothing
			End If
			
			Return nhfcollectiondetailList(0)
		
		End Function
		
		Public Shared Function RetrieveByKey(nhfcollectiondetailid As Integer) As x_NHFCollectionDetail
			
			Return RetrieveByKey(nhfcollectiondetailid, String.Empty)
		
		End Function

		''' <summary>
		''' Reads columns by name, so the query must return columns named NHFCollectionDetailId,
		''' NHFCollectionId, AccountId, Amount, CreatedBy, CreatedOn, LastModifiedBy and
		''' LastModifiedOn. A NULL column leaves the property at whatever a new model holds by
		''' default.
		''' </summary>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_NHFCollectionDetail)
		
			Dim nhfcollectiondetailList As List(Of x_NHFCollectionDetail) = New List(Of x_NHFCollectionDetail)    
				
			While (dataReader.Read())
			
				Dim x_nhfcollectiondetail As x_NHFCollectionDetail = New x_NHFCollectionDetail()

				If Not IsDBNull(dataReader("NHFCollectionDetailId")) Then
					x_nhfcollectiondetail.NHFCollectionDetailId = CInt(dataReader("NHFCollectionDetailId"))
				End If
				If Not IsDBNull(dataReader("NHFCollectionId")) Then
					x_nhfcollectiondetail.NHFCollectionId = CInt(dataReader("NHFCollectionId"))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					x_nhfcollectiondetail.AccountId = CInt(dataReader("AccountId"))
				End If
				If Not IsDBNull(dataReader("Amount")) Then
					x_nhfcollectiondetail.Amount = CDec(dataReader("Amount"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_nhfcollectiondetail.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_nhfcollectiondetail.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_nhfcollectiondetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_nhfcollectiondetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				nhfcollectiondetailList.Add(x_nhfcollectiondetail)
			End While	
			
			Return nhfcollectiondetailList
		
		End Function
		
		''' <summary>
		''' Maps each DataRow to a new model by setting every public property from the column of the
		''' same name, with DBNull becoming Nothing. Each property needs a matching column, since
		''' the DataRow indexer throws for an unknown name, and each column value must be assignable
		''' to its property's type. An empty table returns Nothing rather than an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_NHFCollectionDetail)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim nhfcollectiondetailList As New List(Of x_NHFCollectionDetail)
        Dim nhfcollectiondetail As New x_NHFCollectionDetail
        ' Property metadata is read once from a throwaway instance and reused for every row.
        Dim PropertiesInfo() As System.Reflection.PropertyInfo = nhfcollectiondetail.GetType().GetProperties()
        For cntRows As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(cntRows)
            nhfcollectiondetail = New x_NHFCollectionDetail
            For Each x_nhfcollectiondetailPropertyInfo As System.Reflection.PropertyInfo In PropertiesInfo
                If row(x_nhfcollectiondetailPropertyInfo.Name) Is DBNull.Value Then
                    x_nhfcollectiondetailPropertyInfo.SetValue(nhfcollectiondetail, Nothing, Nothing)
                Else
                    x_nhfcollectiondetailPropertyInfo.SetValue(nhfcollectiondetail, row(x_nhfcollectiondetailPropertyInfo.Name), Nothing)
                End If
            Next
            nhfcollectiondetailList.Add(nhfcollectiondetail)
        Next
        nhfcollectiondetail = Nothing
        PropertiesInfo = Nothing
        Return nhfcollectiondetailList
    End Function

	''' <summary>
	''' Builds a table with one column per public property of the first item's type and one row per
	''' item, writing Nothing values as DBNull. An empty list returns Nothing, and the list itself
	''' must not be Nothing.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_nhfcollectiondetailList As List(Of x_NHFCollectionDetail)) As DataTable
        If x_nhfcollectiondetailList.Count = 0 Then
            Return Nothing
        End If
        Dim PropertiesInfo() As System.Reflection.PropertyInfo = x_nhfcollectiondetailList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim cnt As Integer
        Dim row As DataRow
        For cnt = 0 To PropertiesInfo.Length - 1
            Dim ColPropertyInfo As System.Reflection.PropertyInfo = PropertiesInfo(cnt)
            ' Generic property types are taken to be Nullable(Of T), because a DataColumn cannot
            ' hold a Nullable type. The type's text, for example System.Nullable`1[System.Int32],
            ' is cut from the first bracket and stripped of brackets to give System.Int32.
            ' Type.GetType then resolves that name without throwing and ignoring case.
            If ColPropertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(ColPropertyInfo.Name, Type.GetType(ColPropertyInfo.PropertyType.ToString().Substring(ColPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(ColPropertyInfo.Name, ColPropertyInfo.PropertyType))
            End If
        Next
        cnt = 0
        ' Every row is filled from the same property array, so all items are read with the first
        ' item's property layout.
        While cnt < x_nhfcollectiondetailList.Count
            Dim x_nhfcollectiondetail As x_NHFCollectionDetail = x_nhfcollectiondetailList(cnt)
            row = dt.NewRow
            For cnt2 As Integer = 0 To PropertiesInfo.Length - 1
                Dim PropertyInfo As System.Reflection.PropertyInfo = PropertiesInfo(cnt2)
                If PropertyInfo.GetValue(x_nhfcollectiondetail, Nothing) Is Nothing Then
                    row(PropertyInfo.Name) = DBNull.Value
                Else
                    row(PropertyInfo.Name) = PropertyInfo.GetValue(x_nhfcollectiondetail, Nothing)
                End If
            Next
            dt.Rows.Add(row)
            cnt += 1
        End While
        row = Nothing
        PropertiesInfo = Nothing
        Return dt
    End Function

		#End Region
		
	End Class
End Namespace
