#Region "Namespace Reference"

Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient


#End Region


Namespace DataAccessLayer
''' <summary>
''' This class is created to perfom database related operations in database table c_OtherReceivable 
''' </summary>
Public Class c_OtherReceivableDalc

    #Region "Insert Methods"
    
		''' <summary>
		''' Saves a new row with the default connection and no transaction; the generated key lands
		''' in a local variable and is discarded, so callers who need it use an overload that takes
		''' OtherReceivableId ByRef.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable)
		    Dim OtherReceivableId As Integer = 0
		    Insert(c_otherreceivable, Nothing, String.Empty, OtherReceivableId)
		End Sub
	
		''' <summary>
		''' Same as the default-connection insert but against the named connection string; the new
		''' key is discarded.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal connectionStringName as string)
		    Dim OtherReceivableId As Integer = 0
		    Insert(c_otherreceivable, Nothing, connectionStringName, OtherReceivableId)
		End Sub
		
		''' <summary>
		''' Writes the new row's key into OtherReceivableId, using the connection named by
		''' ConfigManager.ConnectionStringName.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByRef OtherReceivableId as integer)
			Insert(c_otherreceivable, Nothing, String.Empty, OtherReceivableId)
		End Sub
	
		''' <summary>
		''' Uses the named connection string and hands the generated key back through
		''' OtherReceivableId.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal connectionStringName as string, ByRef OtherReceivableId as integer)
			Insert(c_otherreceivable, Nothing, connectionStringName,OtherReceivableId)
		End Sub
	
		''' <summary>
		''' Runs the insert inside the caller's transaction, leaves that transaction's connection
		''' open and returns the new key ByRef.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction, ByRef OtherReceivableId as integer)
			Insert(c_otherreceivable, Transaction, String.Empty, OtherReceivableId)
		End Sub
	
		''' <summary>
		''' Inserts within the given transaction against the named connection string, discarding the
		''' new key.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction , ByVal connectionStringName as string)
		    Dim OtherReceivableId As Integer = 0
		    Insert(c_otherreceivable, transaction, connectionStringName, OtherReceivableId)
		End Sub
		
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction )
		    Dim OtherReceivableId As Integer = 0
		    Insert(c_otherreceivable, transaction, String.Empty, OtherReceivableId)
		End Sub
	
		''' <summary>
		''' Core insert that every other Insert overload calls. It builds a parameterized INSERT
		''' over the eight data columns and leaves OtherReceivableId out so the database assigns it.
		''' The assigned key is read back in the same batch and returned ByRef. An empty or null
		''' connectionStringName selects ConfigManager.ConnectionStringName.
		''' </summary>
		Public Shared Sub Insert(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction, ByVal connectionStringName as string, ByRef OtherReceivableId as integer)
			Dim context As Database 
				If String.IsNullOrEmpty(connectionStringName) Then
					context = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					context = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

			Dim sqlCommand As DbCommand
			Dim value As Object
			
			Dim sql As New StringBuilder()
		
			' The column list here and the placeholder list below pair up by position, so adding a
			' column means adding its placeholder at the same place in the VALUES list.
			sql.Append("insert into c_OtherReceivable(")
			
			sql.Append("[Description], [MappedAccountHeadIdCr], [MappedAccountHeadIdDr], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ReceivableCategory]")
			sql.Append(") values( ")
			
			' BuildParameterName adds the provider's parameter prefix, e.g. "Description" becomes
			' "@Description" on SQL Server. The same call is repeated when the value is bound so
			' the names match.
			sql.Append(String.Format("{0}", context.BuildParameterName("Description")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("MappedAccountHeadIdCr")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("MappedAccountHeadIdDr")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("CreatedBy")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("CreatedOn")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("LastModifiedBy")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("LastModifiedOn")))
			sql.Append(String.Format(", {0}", context.BuildParameterName("ReceivableCategory")))
			sql.Append(")")
			
			' Appended to the same command text so the single ExecuteScalar call returns the
			' identity generated by this insert in this scope. SQL Server returns it as a decimal,
			' which CInt converts to the Integer key.
			sql.Append(" select scope_identity()")
				
			sqlCommand = context.GetSqlStringCommand(sql.ToString())
			
			' Every column is bound even when empty: a Nothing string or a nullable without a
			' value goes in as DBNull, so the column is stored as NULL rather than left out of the
			' statement.
			If Not c_otherreceivable.Description Is Nothing Then 
				value = c_otherreceivable.Description
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("Description"), DbType.String, value)
        
			If  c_otherreceivable.MappedAccountHeadIdCr.HasValue Then 
				value = c_otherreceivable.MappedAccountHeadIdCr
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdCr"), DbType.Int32, value)
        
			If  c_otherreceivable.MappedAccountHeadIdDr.HasValue Then 
				value = c_otherreceivable.MappedAccountHeadIdDr
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdDr"), DbType.Int32, value)
        
			If  c_otherreceivable.CreatedBy.HasValue Then 
				value = c_otherreceivable.CreatedBy
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedBy"), DbType.Int32, value)
        
			' Dates also treat DateTime.MinValue as no date: a CreatedOn equal to MinValue is sent
			' as NULL, the same as an unset CreatedOn.
			If  c_otherreceivable.CreatedOn.HasValue AndAlso c_otherreceivable.CreatedOn.Value <> DateTime.MinValue Then 
				value = c_otherreceivable.CreatedOn
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedOn"), DbType.DateTime, value)
        
			If  c_otherreceivable.LastModifiedBy.HasValue Then 
				value = c_otherreceivable.LastModifiedBy
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
        
			If  c_otherreceivable.LastModifiedOn.HasValue AndAlso c_otherreceivable.LastModifiedOn.Value <> DateTime.MinValue Then 
				value = c_otherreceivable.LastModifiedOn
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
        
			If  c_otherreceivable.ReceivableCategory.HasValue Then 
				value = c_otherreceivable.ReceivableCategory
			Else
				value = DBNull.Value
			End If
			 context.AddInParameter(sqlCommand, context.BuildParameterName("ReceivableCategory"), DbType.Int32, value)
        
		  
			try
				' Without a transaction the command runs on a connection the library supplies;
				' with one, the command joins the caller's connection and transaction.
				if transaction Is Nothing then 
			    OtherReceivableId = Cint(context.ExecuteScalar(sqlCommand))
				else
				OtherReceivableId = Cint(context.ExecuteScalar(sqlCommand, transaction))		
				End If		
				Return 
			
			Catch ex As Exception
    			Throw ex
			Finally
			    ' The connection is closed only when there is no transaction, because a
			    ' transaction's connection belongs to the caller and must stay open until it
			    ' commits or rolls back.
			    If Transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
			End try
			
		End Sub 

	#End Region	
	
	#Region "Update Method"

		''' <summary>
		''' Updates the row whose OtherReceivableId matches the object, using the default connection
		''' and no transaction; returns the affected row count.
		''' </summary>
		Public Shared Function Update(c_otherreceivable as c_OtherReceivable) As Integer
			Return Update(c_otherreceivable  , Nothing, nothing, String.Empty)
		End Function
	
		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction) As Integer 
			Return Update(c_otherreceivable, Nothing, transaction, String.Empty)
		End Function 

		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction, ByVal connectionStringName as String) As Integer 
			Return Update(c_otherreceivable  , Nothing, transaction, connectionStringName)
		End Function 

		''' <summary>
		''' Applies the object's set fields to every row matching criteria instead of the row with
		''' the object's key; criteria is raw SQL text placed after WHERE.
		''' </summary>
		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal criteria as String) As Integer
    		Return Update(c_otherreceivable, criteria, Nothing, String.Empty)
		End Function 
	
		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal criteria as String, ByVal connectionStringName As String) As Integer
    		Return Update(c_otherreceivable, criteria, Nothing, connectionStringName)
		End Function 

		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal criteria as String, ByVal transaction as DbTransaction) As Integer
    		Return Update(c_otherreceivable, criteria, transaction, String.Empty)
		End Function 
	
		''' <summary>
		''' Core update that all Update overloads call. Only properties holding a value enter the
		''' SET list, so an unset property leaves its column unchanged. To store NULL, a caller sets
		''' an integer property to Int32.MinValue or a date to DateTime.MinValue. Returns the rows
		''' affected, or 0 without touching the database when no property is set.
		''' </summary>
		Public Shared Function Update(c_otherreceivable as c_OtherReceivable, ByVal criteria as String, ByVal transaction as DbTransaction,  ByVal connectionStringName As String) As Integer
			Dim context As Database 
				If String.IsNullOrEmpty(connectionStringName) Then
					context = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					context = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
			Dim sqlCommand As DbCommand
			
			Dim sql As New StringBuilder()
			
			If Not c_otherreceivable.Description Is Nothing Then
					' A comma goes before a clause only when the builder already holds one, which
					' gives a list with no leading or trailing comma whichever properties are set.
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("Description = {0}", context.BuildParameterName("Description")))
			End If
			    
			If c_otherreceivable.MappedAccountHeadIdCr.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("MappedAccountHeadIdCr = {0}", context.BuildParameterName("MappedAccountHeadIdCr")))
			End If
			    
			If c_otherreceivable.MappedAccountHeadIdDr.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("MappedAccountHeadIdDr = {0}", context.BuildParameterName("MappedAccountHeadIdDr")))
			End If
			    
			If c_otherreceivable.CreatedBy.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("CreatedBy = {0}", context.BuildParameterName("CreatedBy")))
			End If
			    
			' Unlike Insert, a CreatedOn of DateTime.MinValue is still included here; the binding
			' step below turns it into NULL.
			If c_otherreceivable.CreatedOn.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("CreatedOn = {0}", context.BuildParameterName("CreatedOn")))
			End If
			    
			If c_otherreceivable.LastModifiedBy.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("LastModifiedBy = {0}", context.BuildParameterName("LastModifiedBy")))
			End If
			    
			If c_otherreceivable.LastModifiedOn.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("LastModifiedOn = {0}", context.BuildParameterName("LastModifiedOn")))
			End If
			    
			If c_otherreceivable.ReceivableCategory.HasValue Then
					If Not String.IsNullOrEmpty(sql.ToString()) Then
						sql.Append(", ")
					End If
					sql.Append(String.Format("ReceivableCategory = {0}", context.BuildParameterName("ReceivableCategory")))
			End If
			    
					  
		    ' With nothing to set there would be no valid statement, so the method reports zero
		    ' rows instead of executing.
		    If sql.Length = 0 Then
		    	Return 0
		    End If

		    ' Example: with only Description and ReceivableCategory set and no criteria, the text
		    ' becomes "update c_OtherReceivable set Description = @Description, ReceivableCategory
		    ' = @ReceivableCategory  where OtherReceivableId = @OtherReceivableId" on SQL Server.
		    If String.IsNullOrEmpty(criteria) Then
				sql.Append(String.Format("  where  OtherReceivableId = {0}", context.BuildParameterName("OtherReceivableId")))
				
			Else
      			sql.Append(String.Format(" where {0}", criteria))
			End If
       
			' The statement prefix is inserted last because the SET list had to be built first to
			' know whether any statement is needed.
			sql.Insert(0, "update c_OtherReceivable set ")
			
			sqlCommand = context.GetSqlStringCommand(sql.ToString())
			
			' Parameters are added under exactly the same conditions that put their placeholders
			' into the SET list, so each placeholder has one matching parameter; changing one
			' condition means changing both.
			If Not c_otherreceivable.Description Is Nothing Then
				context.AddInParameter(sqlCommand, context.BuildParameterName("Description"), DbType.String, c_otherreceivable.Description)
			End If
			If c_otherreceivable.MappedAccountHeadIdCr.HasValue Then
				' Int32.MinValue marks an integer column to be set to NULL, e.g.
				' MappedAccountHeadIdCr = Int32.MinValue leaves that column NULL in the row.
				If c_otherreceivable.MappedAccountHeadIdCr.Value = Int32.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdCr"), DbType.Int32, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdCr"), DbType.Int32, c_otherreceivable.MappedAccountHeadIdCr)
				end if 
			End If
			If c_otherreceivable.MappedAccountHeadIdDr.HasValue Then
				If c_otherreceivable.MappedAccountHeadIdDr.Value = Int32.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdDr"), DbType.Int32, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("MappedAccountHeadIdDr"), DbType.Int32, c_otherreceivable.MappedAccountHeadIdDr)
				end if 
			End If
			If c_otherreceivable.CreatedBy.HasValue Then
				If c_otherreceivable.CreatedBy.Value = Int32.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedBy"), DbType.Int32, c_otherreceivable.CreatedBy)
				end if 
			End If
			' A date equal to DateTime.MinValue likewise marks the date column to be set to NULL.
			If c_otherreceivable.CreatedOn.HasValue Then
				If c_otherreceivable.CreatedOn.Value = DateTime.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("CreatedOn"), DbType.DateTime, c_otherreceivable.CreatedOn)
				end if 
			End If
			If c_otherreceivable.LastModifiedBy.HasValue Then
				If c_otherreceivable.LastModifiedBy.Value = Int32.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedBy"), DbType.Int32, c_otherreceivable.LastModifiedBy)
				end if 
			End If
			If c_otherreceivable.LastModifiedOn.HasValue Then
				If c_otherreceivable.LastModifiedOn.Value = DateTime.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_otherreceivable.LastModifiedOn)
				end if 
			End If
			If c_otherreceivable.ReceivableCategory.HasValue Then
				If c_otherreceivable.ReceivableCategory.Value = Int32.MinValue Then
					context.AddInParameter(sqlCommand, context.BuildParameterName("ReceivableCategory"), DbType.Int32, DBNull.Value)
				else
				context.AddInParameter(sqlCommand, context.BuildParameterName("ReceivableCategory"), DbType.Int32, c_otherreceivable.ReceivableCategory)
				end if 
			End If
			' The key parameter is bound only in the key-based form; with criteria the WHERE text
			' has no OtherReceivableId placeholder.
			If String.IsNullOrEmpty(criteria) Then
				context.AddInParameter(sqlCommand, context.BuildParameterName("OtherReceivableId"), DbType.Int32, c_otherreceivable.OtherReceivableId)
			
			End If
			
			
			 try
                If transaction Is Nothing Then
                    Return context.ExecuteNonQuery(sqlCommand) 
                Else
                    Return context.ExecuteNonQuery(sqlCommand, transaction) 
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when this call owns it, never when
                ' it runs inside the caller's transaction.
                If Transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
		End Function
		
	#End Region 

	#Region "Delete Methods"

		''' <summary>
		''' Deletes the row whose OtherReceivableId equals the object's key, using the default
		''' connection; returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(c_otherreceivable as c_OtherReceivable ) As Integer
			Return Delete(c_otherreceivable, Nothing, nothing, String.Empty)
		End Function

		Public Shared Function Delete(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction) As Integer
			Return Delete(c_otherreceivable, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(c_otherreceivable as c_OtherReceivable, ByVal transaction as DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_otherreceivable, Nothing, transaction, connectionStringName)
		End Function	

		''' <summary>
		''' Deletes every row matching the raw SQL criteria. Criteria should be non-empty here,
		''' since the key-based path reads the key from the object, which this overload passes as
		''' Nothing.
		''' </summary>
		Public Shared Function Delete(criteria as String) As Integer
			Return Delete(Nothing, criteria, nothing, String.Empty)
		End Function

		Public Shared Function Delete(criteria as String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, nothing, connectionStringName)
		End Function

		Public Shared Function Delete(criteria as String ,  ByVal transaction as DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Core delete that all Delete overloads call. An empty criteria deletes by the object's
		''' OtherReceivableId, which requires a non-null object. A non-empty criteria is appended
		''' after WHERE as given and the object is not read, so it may be Nothing. Returns the
		''' number of rows removed.
		''' </summary>
		Public Shared Function Delete(c_otherreceivable as c_OtherReceivable, criteria as String , ByVal transaction as DbTransaction, ByVal connectionStringName As String) As Integer
			Dim context As Database 
				If String.IsNullOrEmpty(connectionStringName) Then
					context = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					context = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
			Dim sqlCommand As DbCommand 
			
			Dim sql As New StringBuilder()
			
			sql.AppendFormat("delete from c_OtherReceivable")
		
			 ' Example: criteria "ReceivableCategory = 2" yields "delete from c_OtherReceivable
			 ' where ReceivableCategory = 2", removing all rows in that category.
			 If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where OtherReceivableId =  {0}", context.BuildParameterName("OtherReceivableId"))
			 Else
                sql.AppendFormat(" where {0}", criteria)
            End If
			
			sqlCommand = context.GetSqlStringCommand(sql.ToString())
			' The key parameter is added under the same condition that added its placeholder, so
			' the two stay in step.
			If String.IsNullOrEmpty(criteria) Then
				context.AddInParameter(sqlCommand, context.BuildParameterName("OtherReceivableId"), DbType.Int32, c_otherreceivable.OtherReceivableId)
			
			End If
			
			try
				 If transaction Is Nothing Then 
                    Return context.ExecuteNonQuery(sqlCommand) 
                Else
                    Return context.ExecuteNonQuery(sqlCommand, transaction)
               End If 
            Catch ex As Exception
                Throw ex
			Finally
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
			End try
		End Function

	#End Region 

	#Region "Retrieve Method fro c_OtherReceivable"

		''' <summary> 
		''' This method retrieves the c_OtherReceivable object from database
		''' </summary> 
		''' <param name=" criteria" >The retrieval criteria for the c_OtherReceivable object</param>
		Public Shared Function Retrieve(criteria as String, ByVal connectionStringName As String) As List(Of c_OtherReceivable)
		
			' Reads every column, and BuildList looks columns up by name, so the table must keep
			' the names used there; an empty criteria returns the whole table.
			Dim sql As String = "select * from c_OtherReceivable"
			If Not String.IsNullOrEmpty(criteria)  Then
				sql &= " where " & criteria
			End If
			Dim context As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					context = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					context = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
				                   
                Dim dataReader As DbDataReader = Nothing
			
			Try
				
						dataReader = context.ExecuteReader(CommandType.Text, sql)
			
						' BuildList runs to completion before the Finally block closes the reader,
						' since the return value is computed first; the list is therefore complete
						' when the reader closes.
						Return BuildList(dataReader)
					
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is still Nothing if ExecuteReader threw, hence the check before
				' closing it.
				If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try
			
		End Function
		''' <summary>
		''' Returns all rows from the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(of c_OtherReceivable)
			Return Retrieve(String.Empty, String.Empty)
		End Function	
		Public Shared Function Retrieve(criteria as String) As List(of c_OtherReceivable)
			Return Retrieve(criteria, String.Empty)
		End Function
		 ''' <summary>
		 ''' Looks up one row by formatting the key into criteria, e.g. 42 gives "OtherReceivableId
		 ''' = 42". Returns the first match, or Nothing when no row has that key.
		 ''' </summary>
		 Public Shared Function RetrieveByKey(otherreceivableid As Integer, ByVal connectionStringName As String) As c_OtherReceivable
          Dim c_otherreceivableList as List(of c_OtherReceivable) = Retrieve(String.Format("OtherReceivableId = {0}", otherreceivableid), connectionStringName)
            If c_otherreceivableList.Count = 0 Then
                Return Nothing
            End If
            Return c_otherreceivableList(0)
		  End Function
        Public Shared Function RetrieveByKey(otherreceivableid As Integer) As c_OtherReceivable
            Return RetrieveByKey(otherreceivableid, String.Empty)
          End Function
	
    #End Region 

    #Region "BuildList and BuildObject Method for c_OtherReceivable"

        ''' <summary>
        ''' Turns each reader row into a new object until Read returns False. A NULL column leaves
        ''' the property at the new object's default, so nullable properties stay without a value.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_OtherReceivable)
			
			Dim c_otherreceivablelist As List(Of c_OtherReceivable) = New List(Of c_OtherReceivable)()
			
			While dataReader.Read()
	
				Dim c_otherreceivable As c_OtherReceivable = New c_OtherReceivable()
		
                ' Columns are looked up by name, so a missing column raises an error rather than
                ' being skipped, and CType expects each column's value to convert directly, e.g.
                ' an int column into Integer.
                If Not IsDBNull(dataReader("OtherReceivableId")) Then
                    c_otherreceivable.OtherReceivableId =  CType(dataReader("OtherReceivableId"), Integer)
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    c_otherreceivable.Description =  CType(dataReader("Description"), String)
                End If
                If Not IsDBNull(dataReader("MappedAccountHeadIdCr")) Then
                    c_otherreceivable.MappedAccountHeadIdCr =  CType(dataReader("MappedAccountHeadIdCr"), Integer)
                End If
                If Not IsDBNull(dataReader("MappedAccountHeadIdDr")) Then
                    c_otherreceivable.MappedAccountHeadIdDr =  CType(dataReader("MappedAccountHeadIdDr"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    c_otherreceivable.CreatedBy =  CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    c_otherreceivable.CreatedOn =  CType(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    c_otherreceivable.LastModifiedBy =  CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    c_otherreceivable.LastModifiedOn =  CType(dataReader("LastModifiedOn"), Date)
                End If
                If Not IsDBNull(dataReader("ReceivableCategory")) Then
                    c_otherreceivable.ReceivableCategory =  CType(dataReader("ReceivableCategory"), Integer)
                End If
                
				c_otherreceivablelist.Add(c_otherreceivable)
				
			End While
      
		   Return c_otherreceivablelist
			
        End Function

    #End Region
	
	#Region "Transformation Method ToList and ToDataTable for c_OtherReceivable"

        ''' <summary>
        ''' Maps DataTable rows back to objects by reflection. Every public property of the type is
        ''' read from the column with the same name, so the table needs a column for each property,
        ''' and a missing one raises an error from the row lookup. An empty table returns Nothing,
        ''' not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_OtherReceivable)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim c_otherreceivablelist As New List(Of c_OtherReceivable)()
            Dim c_otherreceivable As New c_OtherReceivable()
            ' Properties are read once from a throwaway instance and reused for every row.
            Dim properties() As PropertyInfo = c_otherreceivable.[GetType]().GetProperties()
            For Each row As DataRow In dt.Rows
                c_otherreceivable = New c_OtherReceivable()
                For Each [property] As PropertyInfo In properties
                    ' DBNull becomes Nothing, which leaves nullable properties without a value;
                    ' other values are assigned as stored, so each column's value must be
                    ' assignable to its property's type.
                    If row([property].Name) Is DBNull.Value Then
                        [property].SetValue(c_otherreceivable, Nothing, Nothing)
                    Else
                        [property].SetValue(c_otherreceivable, row([property].Name), Nothing)
                    End If
                Next
                c_otherreceivablelist.Add(c_otherreceivable)
            Next
            c_otherreceivable = Nothing
            properties = Nothing
            Return c_otherreceivablelist
        End Function
        
         ''' <summary>
         ''' Inverse of ToListOfObjects: builds a table with one column per public property, typed
         ''' from that property, and one row per object. An empty list returns Nothing. Property
         ''' types come from the first element and are reused for every element.
         ''' </summary>
         Public Shared Function ToDataTable(c_otherreceivableList As List(Of c_OtherReceivable)) As DataTable
            If c_otherreceivableList.Count = 0 Then
                Return Nothing
            End If
            Dim properties() As PropertyInfo = c_otherreceivableList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For Each [property] As PropertyInfo In properties
                ' Nullable properties get their underlying type as the column type, because a
                ' DataColumn cannot be typed as Nullable. Example: a Nullable(Of Integer)
                ' property's type prints as "System.Nullable`1[System.Int32]". The text from "["
                ' on is "[System.Int32]", and removing the brackets leaves "System.Int32".
                ' Type.GetType then resolves that name with errors suppressed and case ignored.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            Dim dr As DataRow
            For Each c_otherreceivable As c_OtherReceivable In c_otherreceivableList
                dr = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    ' A property holding Nothing is written as DBNull, since DataRow cells
                    ' represent missing values that way.
                    If [property].GetValue(c_otherreceivable, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(c_otherreceivable, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

    #End Region
End Class
End Namespace
