#Region "NameSpace"

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports System.Reflection

#End Region


Namespace DataAccessLayer
	''' <summary>
	''' Maps b_ContraActivityMapping objects to and from the b_ContraActivityMapping table through
	''' Enterprise Library Database objects, using only shared methods for insert, update, delete
	''' and select. Each public overload hands off to one worker per operation. The worker picks the
	''' named connection string, or the configured default when none is given, and builds
	''' parameterised SQL text. It then runs that text on its own connection or inside a
	''' DbTransaction that the caller supplies. Update and Delete target one row by
	''' ContraActivityMappingId unless a raw SQL criteria string replaces the where clause. Reads go
	''' through BuildList, which fills one object per reader row by column name, while
	''' ToListOfObjects and ToDataTable use reflection over the model's public properties to convert
	''' between lists and DataTables.
	''' </summary>
	Public Class b_ContraActivityMappingDalc
	
	#Region "InsertMethods"
	

		''' <summary>
		''' The worker still writes the new identity into a local variable, but this overload does
		''' not pass it back, so the caller cannot learn the key of the inserted row.
		''' </summary>
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping)
			Dim ContraActivityMappingId as Integer  = 0
			Insert(b_contraactivitymapping, Nothing, String.Empty, ContraActivityMappingId)	
		End Sub	

		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal connectionStringName As String)
			Dim ContraActivityMappingId as Integer  = 0
			Insert(b_contraactivitymapping, Nothing, connectionStringName, ContraActivityMappingId)	
		End Sub	

		''' <summary>
		''' ContraActivityMappingId is passed ByRef down to the worker, which overwrites it with the
		''' identity value read back after the insert; any value the caller puts in is ignored.
		''' </summary>
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByRef ContraActivityMappingId As Integer)
			Insert(b_contraactivitymapping, Nothing, String.Empty, ContraActivityMappingId)		
		End Sub	

		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal connectionStringName As String, ByRef ContraActivityMappingId As Integer)
			Insert(b_contraactivitymapping, Nothing, connectionStringName, ContraActivityMappingId)		
		End Sub	

		''' <summary>
		''' An empty connection string name makes the worker use the default connection, but the
		''' command still runs on the given transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction, ByRef ContraActivityMappingId As Integer)
			Insert(b_contraactivitymapping, transaction, String.Empty, ContraActivityMappingId)
		End Sub	
		
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ContraActivityMappingId as Integer = 0
			Insert(b_contraactivitymapping, transaction, connectionStringName, ContraActivityMappingId)			
		End Sub			
		
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction)
			Dim ContraActivityMappingId as Integer = 0
			Insert(b_contraactivitymapping, transaction, String.Empty, ContraActivityMappingId)
		End Sub	

		''' <summary>
		''' All Insert overloads end here. Nothing for transaction means the command runs on its own
		''' connection. An empty or Nothing connectionStringName selects
		''' ConfigManager.ConnectionStringName. The generated identity is returned through the ByRef
		''' argument.
		''' </summary>
		Public Shared Sub Insert(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ContraActivityMappingId As Integer)		
			Dim db As Database
			' String.IsNullOrEmpty treats Nothing and "" the same way, so both fall back to the
			' configured default connection string name.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()
			Dim obj As Object
					' The column list and the parameter list that follows must stay in the same
					' order and have the same count, because the values are matched to the columns
					' by position.
					sqlQuery.Append("insert into b_ContraActivityMapping(")
		sqlQuery.Append("[AccountHeadId], [ContraAccountHeadId], [ProfitLossAccountHeadId], [Description], [Param1], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ContraAccountHeadId"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ProfitLossAccountHeadId"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Description"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Param1"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		
		sqlQuery.Append(")")
                ' The insert and the select run as one batch, so scope_identity() returns the
                ' identity created by this insert and ExecuteScalar hands it back as the scalar
                ' result.
                sqlQuery.Append(" select scope_identity()")
					
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			
		' A nullable value with no value is sent as DBNull.Value, which stores NULL. Unlike
		' Update, Insert gives Integer.MinValue no special meaning and stores it as the number.
		If b_contraactivitymapping.AccountHeadId.HasValue Then
		     obj = b_contraactivitymapping.AccountHeadId
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, obj)
		
		If b_contraactivitymapping.ContraAccountHeadId.HasValue Then
		     obj = b_contraactivitymapping.ContraAccountHeadId
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, obj)
		
		If b_contraactivitymapping.ProfitLossAccountHeadId.HasValue Then
		     obj = b_contraactivitymapping.ProfitLossAccountHeadId
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("ProfitLossAccountHeadId"), DbType.Int32, obj)
		
		' String properties only check for Nothing: Nothing stores NULL, while an empty string is
		' stored as an empty string.
		If b_contraactivitymapping.Description isNot  Nothing Then                  
		     obj = b_contraactivitymapping.Description
                    
		Else            
		     obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, obj)
		
		If b_contraactivitymapping.Param1 isNot  Nothing Then                  
		     obj = b_contraactivitymapping.Param1
                    
		Else            
		     obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, obj)
		
		If b_contraactivitymapping.CreatedBy.HasValue Then
		     obj = b_contraactivitymapping.CreatedBy
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
		
		' Dates follow the same rule as the integers: a CreatedOn with no value becomes NULL, and
		' DateTime.MinValue is passed through unchanged.
		If b_contraactivitymapping.CreatedOn.HasValue Then
		     obj = b_contraactivitymapping.CreatedOn
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
		
		If b_contraactivitymapping.LastModifiedBy.HasValue Then
		     obj = b_contraactivitymapping.LastModifiedBy
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
		
		If b_contraactivitymapping.LastModifiedOn.HasValue Then
		     obj = b_contraactivitymapping.LastModifiedOn
		Else            
		      obj = DBNull.Value
		End if		
		
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)
								Try
				' With no transaction, the Database object supplies the connection. With a
				' transaction, the command runs on the transaction's connection, so it takes part
				' in the caller's commit or rollback.
				If transaction Is Nothing Then
					ContraActivityMappingId = CInt(db.ExecuteScalar(dbCommand))
				Else
					ContraActivityMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given, because a
				' transaction's connection belongs to the caller and must stay open until that
				' caller commits or rolls back.
				If transaction Is Nothing Then
			    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
			        dbCommand.Connection.Close()
			    End If
			End If	
			End Try	
		End Sub
		#End Region 
		
		#Region "UpdateMethods"

		''' <summary>
		''' Passing Nothing as criteria makes the worker match the row by the object's
		''' ContraActivityMappingId.
		''' </summary>
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, Nothing, Nothing, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, Nothing, transaction, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, Nothing, transaction, connectionStringName)
			Return rowsAffected
		End Function
		
		''' <summary>
		''' A non-empty criteria string replaces the key match, so one call can update every row
		''' that the predicate selects, setting them all to the same values.
		''' </summary>
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal criteria As String) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, criteria, Nothing, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, criteria, Nothing, connectionStringName)
			Return rowsAffected
		End Function

		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim rowsAffected As Int32 = Update(b_contraactivitymapping, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function

		''' <summary>
		''' Builds a partial update. Only properties that are not Nothing become SET clauses. The
		''' worker returns 0 without touching the database when none are set; otherwise it returns
		''' the count that ExecuteNonQuery reports.
		''' </summary>
		Public Shared Function Update(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32	
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
		
			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()
					     
					' On a nullable property, isNot Nothing means HasValue. The comma is added
					' only when the builder already holds a clause, so the first clause has no
					' leading separator. Example: AccountHeadId = 5 and Description = "x" with
					' everything else unset gives "AccountHeadId = @AccountHeadId, Description =
					' @Description" on SQL Server, where parameter names take an @ prefix.
					If b_contraactivitymapping.AccountHeadId isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
					End If
					
					If b_contraactivitymapping.ContraAccountHeadId isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("ContraAccountHeadId = {0}", db.BuildParameterName("ContraAccountHeadId"))
					End If
					
					If b_contraactivitymapping.ProfitLossAccountHeadId isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("ProfitLossAccountHeadId = {0}", db.BuildParameterName("ProfitLossAccountHeadId"))
					End If
					
					If b_contraactivitymapping.Description IsNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
					End If
					
					If b_contraactivitymapping.Param1 IsNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("Param1 = {0}", db.BuildParameterName("Param1"))
					End If
					
					If b_contraactivitymapping.CreatedBy isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
					End If
					
					If b_contraactivitymapping.CreatedOn isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
					End If
					
					If b_contraactivitymapping.LastModifiedBy isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
					End If
					
					If b_contraactivitymapping.LastModifiedOn isNot Nothing Then
						If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
								sqlQuery.Append(", ")
						End If
						sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
					End If
					
		' Reaching this point with an empty builder means no property was set. The method returns
		' before any where text is added, so it never sends an UPDATE with an empty SET list.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' criteria is appended as raw SQL text after "where", so it must be a complete predicate
		' written in the table's column names. No parameters are created for it.
		if string.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  ContraActivityMappingId = {0}", db.BuildParameterName("ContraActivityMappingId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If			
			
		' The "update ... set" prefix is inserted at position 0 only now, because the comma and
		' emptiness checks above depend on the builder holding nothing but the SET list.
		sqlQuery.Insert(0, "update b_ContraActivityMapping set ")
		
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		
		' Parameters are added under the same conditions that created the SET clauses, so every
		' placeholder in the text has a matching parameter. Integer.MinValue is a marker that
		' writes NULL; for example, ContraAccountHeadId = Integer.MinValue sets the column to
		' NULL.
		If b_contraactivitymapping.AccountHeadId isNot Nothing Then 
			If b_contraactivitymapping.AccountHeadId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_contraactivitymapping.AccountHeadId)
			End If
		End If
		
		If b_contraactivitymapping.ContraAccountHeadId isNot Nothing Then 
			If b_contraactivitymapping.ContraAccountHeadId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, b_contraactivitymapping.ContraAccountHeadId)
			End If
		End If
		
		If b_contraactivitymapping.ProfitLossAccountHeadId isNot Nothing Then 
			If b_contraactivitymapping.ProfitLossAccountHeadId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ProfitLossAccountHeadId"), DbType.Int32, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("ProfitLossAccountHeadId"), DbType.Int32, b_contraactivitymapping.ProfitLossAccountHeadId)
			End If
		End If
		
		' Strings have no NULL marker: Nothing leaves the column unchanged, so Update cannot clear
		' Description or Param1 to NULL.
		If b_contraactivitymapping.Description isNot Nothing Then                  
			db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, b_contraactivitymapping.Description)
		End If
		
		If b_contraactivitymapping.Param1 isNot Nothing Then                  
			db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, b_contraactivitymapping.Param1)
		End If
		
		If b_contraactivitymapping.CreatedBy isNot Nothing Then 
			If b_contraactivitymapping.CreatedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_contraactivitymapping.CreatedBy)
			End If
		End If
		
		' DateTime.MinValue is the date marker that writes NULL, in the same way Integer.MinValue
		' does for the integer columns.
		If b_contraactivitymapping.CreatedOn isNot Nothing Then
			If b_contraactivitymapping.CreatedOn = Datetime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_contraactivitymapping.CreatedOn)
			End If
		End If
		
		If b_contraactivitymapping.LastModifiedBy isNot Nothing Then 
			If b_contraactivitymapping.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_contraactivitymapping.LastModifiedBy)
			End If
		End If
		
		If b_contraactivitymapping.LastModifiedOn isNot Nothing Then
			If b_contraactivitymapping.LastModifiedOn = Datetime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else				
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_contraactivitymapping.LastModifiedOn)
			End If
		End If
		
		' The key parameter is added only when the key clause was generated. With custom criteria
		' the object's ContraActivityMappingId is not used at all.
		If string.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ContraActivityMappingId"), DbType.Int32, b_contraactivitymapping.ContraActivityMappingId)
		End If			
				
			Dim rowAffected As Integer
			' ExecuteNonQuery returns the number of rows changed; the caller can check it, because
			' zero means no row matched the key or the criteria.
			Try
				If transaction Is Nothing Then
					rowAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when the call did not run on a
				' caller's transaction.
				If transaction Is Nothing Then
			    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
			        dbCommand.Connection.Close()
			    End If
			End If	
			End Try	
			Return rowAffected
		End Function
		
		#End Region 
		
		#Region "DeleteMethods"
		
		''' <summary>
		''' Deletes the single row whose ContraActivityMappingId matches the object; no other
		''' property of the object is used.
		''' </summary>
		Public Shared Function Delete(ByVal b_contraactivitymapping As b_ContraActivityMapping) As Int32
			Dim rowsAffected As Integer = Delete(b_contraactivitymapping, Nothing, Nothing, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Delete(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction) As Int32
			Dim rowsAffected As Integer = Delete(b_contraactivitymapping, Nothing, transaction, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Delete(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim rowsAffected As Integer = Delete(b_contraactivitymapping, Nothing, transaction, connectionStringName)
			Return rowsAffected
		End Function
		
		''' <summary>
		''' These overloads pass Nothing as the object, which works because the worker reads the
		''' object only when criteria is empty.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return rowsAffected
		End Function
		
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return rowsAffected
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function

		''' <summary>
		''' Deletes by key when criteria is empty, otherwise by the raw predicate. The object is
		''' read only for its ContraActivityMappingId, and only in the key case.
		''' </summary>
		Public Shared Function Delete(ByVal b_contraactivitymapping As b_ContraActivityMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()
			sqlQuery.AppendFormat("delete from b_ContraActivityMapping")
			
			' The same IsNullOrEmpty test chooses both the where text here and the parameter
			' below, so the placeholder and its value are always created together.
			if string.IsNullOrEmpty(criteria) then
			sqlQuery.AppendFormat(" where ContraActivityMappingId =  {0}",db.BuildParameterName("ContraActivityMappingId"))
			else 
	            sqlQuery.AppendFormat(" where {0}",criteria)
			End if
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			if string.IsNullOrEmpty(criteria) then
				db.AddInParameter(dbCommand, db.BuildParameterName("ContraActivityMappingId"), DbType.Int32, b_contraactivitymapping.ContraActivityMappingId)
			End If
				
			Dim rowsAffected As Integer

			' The returned count comes from ExecuteNonQuery; with a broad criteria it can be any
			' number of rows.
			Try
				if transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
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
			Return rowsAffected
		End Function
		
		#End Region 
		
		#Region "SelectMethods"
		
		''' <summary>
		''' Runs "select *" with an optional raw where predicate and turns every returned row into
		''' an object through BuildList. When no row matches, the result is an empty list, not
		''' Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ContraActivityMapping)
			Dim sqlQuery As String = "select * from b_ContraActivityMapping"

			' criteria is concatenated as SQL text; an empty or Nothing value leaves out the where
			' clause and returns the whole table.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If
			
			Dim db As Database		
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			' db.ExecuteReader returns datareader object which needs to manually Closed

             Dim dataReader As DbDataReader = Nothing

            Try
                ' BuildList reads the whole reader before the method returns, so the reader can be
                ' closed in Finally without losing data.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)

                Dim b_contraactivitymappingList As List(Of b_ContraActivityMapping) = BuildList(dataReader)
                Return b_contraactivitymappingList

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed here whether BuildList succeeds or throws, which also
                ' releases the connection it holds.
                If (dataReader IsNot Nothing) AndAlso (dataReader.IsClosed = False) Then
                    dataReader.Close()
                End If
            End Try

         
         	End Function
		
		''' <summary>
		''' Returns every row of the table, because both criteria and the connection name are empty.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_ContraActivityMapping)
            Dim b_contraactivitymappingList As List(Of b_ContraActivityMapping) = Retrieve(String.Empty, String.Empty)
			Return b_contraactivitymappingList
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ContraActivityMapping)
			Dim b_contraactivitymappingList As List(Of b_ContraActivityMapping) = Retrieve(criteria, String.Empty)
            Return b_contraactivitymappingList
		End Function

		''' <summary>
		''' Returns Nothing when no row has the key. If several rows matched, only the first, in the
		''' order the database returns them, would be used.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal contraactivitymappingid As Integer, ByVal connectionStringName As String) As b_ContraActivityMapping

            ' The integer key is formatted into the criteria text, for example 42 becomes
            ' "ContraActivityMappingId = 42", and then runs through the ordinary Retrieve path.
            Dim b_contraactivitymappingList As List(Of b_ContraActivityMapping) = Retrieve(String.Format("ContraActivityMappingId = {0}", contraactivitymappingid), connectionStringName)

			If b_contraactivitymappingList.Count = 0 Then
				Return Nothing
			End If
			
			Return b_contraactivitymappingList(0)			
			
		End Function

		Public Shared Function RetrieveByKey(ByVal contraactivitymappingid As Integer) As b_ContraActivityMapping

            Dim b_contraactivitymappingList As b_ContraActivityMapping = RetrieveByKey(contraactivitymappingid, String.Empty)
			Return b_contraactivitymappingList

		End Function

        ''' <summary>
        ''' Builds one new object for each row until Read returns False. Each of the ten named
        ''' columns must exist in the result, because they are looked up by name.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_ContraActivityMapping)
            Dim b_contraactivitymappingList As New List(Of b_ContraActivityMapping)
            Dim b_contraactivitymapping As b_ContraActivityMapping

            While dataReader.Read()

                b_contraactivitymapping = New b_ContraActivityMapping

                ' A NULL column skips the assignment, leaving the property as the newly
                ' constructed object holds it. CInt and CDate convert the values the provider
                ' returns.
                If Not IsDBNull(dataReader.Item("ContraActivityMappingId")) Then
                    b_contraactivitymapping.ContraActivityMappingId = CInt(dataReader.Item("ContraActivityMappingId"))
                End If
                If Not IsDBNull(dataReader.Item("AccountHeadId")) Then
                    b_contraactivitymapping.AccountHeadId = CInt(dataReader.Item("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader.Item("ContraAccountHeadId")) Then
                    b_contraactivitymapping.ContraAccountHeadId = CInt(dataReader.Item("ContraAccountHeadId"))
                End If
                If Not IsDBNull(dataReader.Item("ProfitLossAccountHeadId")) Then
                    b_contraactivitymapping.ProfitLossAccountHeadId = CInt(dataReader.Item("ProfitLossAccountHeadId"))
                End If
                If Not IsDBNull(dataReader.Item("Description")) Then
                    b_contraactivitymapping.Description = CStr(dataReader.Item("Description"))
                End If
                If Not IsDBNull(dataReader.Item("Param1")) Then
                    b_contraactivitymapping.Param1 = CStr(dataReader.Item("Param1"))
                End If
                If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                    b_contraactivitymapping.CreatedBy = CInt(dataReader.Item("CreatedBy"))
                End If
                If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                    b_contraactivitymapping.CreatedOn = CDate(dataReader.Item("CreatedOn"))
                End If
                If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                    b_contraactivitymapping.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                    b_contraactivitymapping.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
                End If



                ' Objects are added in reader order, so the list keeps whatever order the SQL
                ' produced.
                b_contraactivitymappingList.Add(b_contraactivitymapping)
       
            End While

            Return b_contraactivitymappingList

        End Function


        ''' <summary>
        ''' Converts a DataTable to objects by matching each public property of
        ''' b_ContraActivityMapping to a column of the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ContraActivityMapping)
    	    ' An empty table yields Nothing rather than an empty list, unlike Retrieve, so callers
    	    ' must check for Nothing.
    	    If dt.Rows.Count = 0 Then Return Nothing
    	    Dim b_contraactivitymappingList As List(Of b_ContraActivityMapping)
    	    Dim b_contraactivitymapping As b_ContraActivityMapping
	        b_contraactivitymapping = New b_ContraActivityMapping
            ' The property list is read once from a new instance and reused for every row, because
            ' all rows map to the same type.
            Dim props As PropertyInfo() = b_contraactivitymapping.[GetType]().GetProperties()
	        Dim row As DataRow
            b_contraactivitymappingList = New List(Of b_ContraActivityMapping)()
            For i As Integer = 0 To dt.Rows.Count - 1

                row = dt.Rows(i)
                b_contraactivitymapping = New b_ContraActivityMapping

                ' Every public property needs a same-named column in the table. DBNull becomes
                ' Nothing, and other values are assigned as they are, so each column's value type
                ' must fit its property.
                For Each [property] As PropertyInfo In props
                    ' for nullable properties
                    If row([property].Name) Is DBNull.Value Then
                    [property].SetValue(b_contraactivitymapping, Nothing, Nothing)
                    Else
                    [property].SetValue(b_contraactivitymapping, row([property].Name), Nothing)
                    End If
                Next
                b_contraactivitymappingList.Add(b_contraactivitymapping)
            Next

                b_contraactivitymapping = Nothing
	                props = Nothing
		    Return b_contraactivitymappingList			
        End Function
        
		#End Region 
		
		#Region "ToDataTable Method"
		''' <summary>
		''' Builds a DataTable with one column per public property of the first list item and one
		''' row per object. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal b_contraactivitymappingList As List(Of b_ContraActivityMapping)) As DataTable
			If b_contraactivitymappingList.Count = 0 Then Return Nothing
		    
		    ' Column definitions come only from the first item's runtime type, and every later
		    ' object is read with those same PropertyInfo objects.
		    Dim props As PropertyInfo() =b_contraactivitymappingList(0).[GetType]().GetProperties()
		    Dim dt As DataTable = New DataTable()
		    For i As Integer = 0 To props.Length - 1
		        Dim [property] As PropertyInfo = props(i)
                    ' Nullable properties need special treatment
                If [property].PropertyType.IsGenericType Then
                    ' A DataColumn cannot take a Nullable type, so the inner type name is cut out
                    ' of the type's text form. For example, "System.Nullable`1[System.Int32]"
                    ' becomes "System.Int32", which Type.GetType then resolves without throwing
                    ' and ignoring case.
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
			Dim obj As b_ContraActivityMapping
            For i As Integer = 0 To b_contraactivitymappingList.Count - 1
                obj = b_contraactivitymappingList(i)
                Dim dr As DataRow = dt.NewRow()
                For Each [property] As PropertyInfo In props
                    ' A property that returns Nothing, including a nullable with no value, is
                    ' stored as DBNull.Value, because that is how a DataRow represents a missing
                    ' value.
                    If ([property].GetValue(obj, Nothing) Is Nothing) Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(obj, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
		    
                obj = Nothing
            props = Nothing
            Return dt
        End Function
		#End Region 
		
	End Class
End Namespace
