' Maps the k_LockerType table to k_LockerType model objects through the Enterprise Library
' Database class, covering insert, update, delete, select, and reflection-based conversion between
' lists and DataTables. Each operation's public overloads forward to one full method. That method
' takes the entity, an optional SQL criteria string, an optional DbTransaction and an optional
' connection string name, and an empty name selects ConfigManager.ConnectionStringName. Statements
' are built as text with provider-specific parameter names from BuildParameterName, while criteria
' strings are spliced in as raw SQL after WHERE. Without a transaction, each call closes its
' command's connection in Finally; with one, the caller keeps the connection.
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer

Namespace DataAccessLayer
	''' <summary>
	''' Holds no fields and exposes only Shared members, so separate calls share nothing but the
	''' configured database.
	''' </summary>
	Public Class k_LockerTypeDalc
	#Region "Methods"

	''' <summary>
	''' Insert overloads without a ByRef LockerTypeId pass a local variable, so the new identity is
	''' still fetched but discarded. Overloads without a connection name pass String.Empty to fall
	''' back to the configured default.
	''' </summary>
	Public Shared Sub Insert (k_lockertype as  Pelravia.Bank.Model.k_LockerType) 
	Dim LockerTypeId as Int32 = Nothing
		Insert(k_lockertype, Nothing, string.Empty,  LockerTypeId)
	End Sub
	
	
	''' <summary>
	''' The name is handed to DatabaseFactory.CreateDatabase, so it must match a configured
	''' connection string.
	''' </summary>
	Public Shared Sub Insert (k_lockertype as  Pelravia.Bank.Model.k_LockerType, connectionStringName as String) 
	Dim LockerTypeId as Int32 = Nothing
		Insert(k_lockertype, Nothing, connectionStringName ,  LockerTypeId)
	End Sub
	
	
	''' <summary>
	''' The caller's variable receives the identity of the new row once the insert succeeds.
	''' </summary>
	Public Shared Sub Insert (k_lockertype as  Pelravia.Bank.Model.k_LockerType, ByRef LockerTypeId as Int32) 
		Insert(k_lockertype, Nothing, string.Empty,  LockerTypeId)
	End Sub
	
	
	
	Public Shared Sub Insert (k_lockertype as  Pelravia.Bank.Model.k_LockerType, connectionStringName as String, ByRef LockerTypeId as Int32) 
		Insert(k_lockertype, Nothing, connectionStringName,  LockerTypeId)
	End Sub	
	''' <summary>
	''' The insert runs inside the given transaction, so it only becomes permanent when the caller
	''' commits it.
	''' </summary>
	Public Shared Sub Insert (k_lockertype as  Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction, ByRef LockerTypeId as Int32) 		
		Insert(k_lockertype, transaction, string.Empty,  LockerTypeId)
	End Sub	
	Public Shared Sub Insert (k_lockertype As Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction, connectionStringName as String) 
	Dim LockerTypeId as Int32 = Nothing

		Insert(k_lockertype, transaction, connectionStringName ,  LockerTypeId)			
	End Sub
	Public Shared Sub Insert (k_lockertype As Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction) 
	Dim LockerTypeId as Int32 = Nothing

		Insert(k_lockertype, transaction, string.Empty,  LockerTypeId)			
	End Sub
	''' <summary>
	''' Every other Insert overload ends here. Six columns are written, and LockerTypeId is left out
	''' of the column list because the database generates it. The new key comes back through the
	''' select appended after the insert.
	''' </summary>
	Public Shared Sub Insert (k_lockertype As Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction, connectionStringName as String, ByRef LockerTypeId as Int32) 
    
		Dim db As Database
		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName.
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCmd As DbCommand
		Dim strSql as StringBuilder = New StringBuilder
        Dim outValue as Object
		strSql.Append ( "insert into k_LockerType(")
		
	' The column order here must match the order of the placeholders appended below. A new column
	' needs a matching placeholder and AddInParameter call in the same position.
	strSql.Append("[LockerTypeName], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [LockerRent]")
		strsql.Append(") values( ")			
		' BuildParameterName adds the provider's parameter prefix, for example @LockerTypeName on
		' SQL Server. The same call is used for the placeholder and for AddInParameter, so the
		' names always agree.
		strSql.AppendFormat("{0}" , db.BuildParameterName("LockerTypeName"))

		strSql.AppendFormat(", {0}" , db.BuildParameterName("CreatedBy"))

		strSql.AppendFormat(", {0}" , db.BuildParameterName("CreatedOn"))

		strSql.AppendFormat(", {0}" , db.BuildParameterName("LastModifyBy"))

		strSql.AppendFormat(", {0}" , db.BuildParameterName("LastModifiedOn"))

		strSql.AppendFormat(", {0}" , db.BuildParameterName("LockerRent"))
		
		strsql.Append(")")
		' Batching SELECT SCOPE_IDENTITY() after the insert makes ExecuteScalar return the
		' identity created in this scope as a decimal, which CInt narrows to Int32.
		strsql.Append(" select scope_identity()")
		'Get the identity value of the new row
		sqlCmd = db.GetSqlStringCommand(strsql.ToString())
		
		' Properties left as Nothing are sent as DBNull, so the column is written as NULL.
		If k_lockertype.LockerTypeName is Nothing Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.LockerTypeName
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("LockerTypeName"), DbType.String , outValue ) 
		
		If k_lockertype.CreatedBy is Nothing Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.CreatedBy
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32 , outValue ) 
		
		' DateTime.MinValue is treated like Nothing here, so a default-initialised date is stored
		' as NULL instead of that date.
		If k_lockertype.CreatedOn is Nothing OrElse k_lockertype.CreatedOn.Value = DateTime.MinValue Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.CreatedOn
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime , outValue ) 
		
		If k_lockertype.LastModifyBy is Nothing Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.LastModifyBy
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32 , outValue ) 
		
		If k_lockertype.LastModifiedOn is Nothing OrElse k_lockertype.LastModifiedOn.Value = DateTime.MinValue Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.LastModifiedOn
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime , outValue ) 
		
		If k_lockertype.LockerRent is Nothing Then
			outValue = DBNull.value 
		Else
			outValue = k_lockertype.LockerRent
		End IF
		db.AddInParameter(sqlCmd, db.BuildParameterName("LockerRent"), DbType.Decimal , outValue ) 		
		
		Try			
			' With no transaction, the Database object supplies its own connection. With one, the
			' statement runs on the transaction's connection and is visible to other sessions only
			' after commit.
			If transaction Is Nothing Then
				LockerTypeId = CInt(db.ExecuteScalar(sqlCmd))
			Else
				LockerTypeId = CInt(db.ExecuteScalar(sqlCmd,transaction))
			End If
			
		Catch ex As Exception
			Throw ex
		Finally
			' Only connections the method obtained for itself are closed. A transaction's
			' connection must stay open for the caller's later statements and its commit or
			' rollback.
			If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
				sqlCmd.Connection.Close()
			End If
		End Try
	End Sub



	'Updates a record in the k_LockerType table.
	Public Shared Function Update(k_lockertype as  Pelravia.Bank.Model.k_LockerType) As Integer
		' Passing Nothing as criteria makes the full Update match on the entity's LockerTypeId, so
		' that property must hold the key of the row to change.
		Return Update(k_lockertype, Nothing,  Nothing, string.Empty)
	End Function	
    
	'Updates a record in the k_LockerType table.
	Public Shared Function Update(k_lockertype as  Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(k_lockertype, Nothing,  transaction, string.Empty)
	End Function	
    
	'Updates a record in the k_LockerType table.
	Public Shared Function Update(k_lockertype as  Pelravia.Bank.Model.k_LockerType, transaction As System.Data.Common.DbTransaction, connectionStringName as String) As Integer
       Return Update(k_lockertype, Nothing,  transaction, connectionStringName)
    End Function   

	'Updates a record in the k_LockerType table.
	Public Shared Function Update(k_lockertype as  Pelravia.Bank.Model.k_LockerType, criteria As String) As Integer
        ' A non-empty criteria replaces the key match and is placed after WHERE as written. It can
        ' therefore give many rows the same values, and LockerTypeId is then ignored.
        Return Update(k_lockertype, criteria, Nothing, String.Empty)
    End Function  
    ''' <summary>
    ''' Same criteria rules as above, run against the named connection instead of the default one.
    ''' </summary>
    Public Shared Function Update(k_lockertype As Pelravia.Bank.Model.k_LockerType, criteria As String, connectionStringName As String) As Integer
        Return Update(k_lockertype, criteria, Nothing, connectionStringName)
    End Function
    
	'Updates a record in the k_LockerType table.
	Public Shared Function Update(k_lockertype as  Pelravia.Bank.Model.k_LockerType, criteria As String, transaction As DbTransaction) As Integer
        Return Update(k_lockertype, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Every other Update overload ends here. The SET list is built first so an empty list can
    ''' return before any command is created, and the update prefix is inserted at position 0
    ''' afterwards. Returns the row count reported by ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(k_lockertype As Pelravia.Bank.Model.k_LockerType, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim sqlQuery As New StringBuilder()

        ' Only properties that are not Nothing become assignments, so Nothing means "leave the
        ' column as it is". If no property is set, no statement is sent and 0 is returned.
        If k_lockertype.LockerTypeName IsNot Nothing Then
            ' A comma is added only after an earlier assignment, so the list stays well formed for
            ' any subset of set properties.
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LockerTypeName = {0}", db.BuildParameterName("LockerTypeName"))
        End If
        If k_lockertype.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If k_lockertype.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If k_lockertype.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If k_lockertype.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If k_lockertype.LockerRent IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LockerRent = {0}", db.BuildParameterName("LockerRent"))
        End If


        If sqlQuery.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            ' Example: with only LockerRent set and empty criteria, the text becomes "update
            ' k_LockerType set LockerRent = @LockerRent  where  LockerTypeId = @LockerTypeId" on
            ' SQL Server.
            sqlQuery.AppendFormat("  where  LockerTypeId = {0}", db.BuildParameterName("LockerTypeId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlQuery.Insert(0, "update k_LockerType set ")

        sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())
        
		' Parameters are added under the same Nothing tests that produced the placeholders, giving
		' each placeholder one matching parameter, so both sets of tests must change together.
		' LockerTypeName has no NULL marker: any non-Nothing string, including an empty one, is
		' written as is.
		If k_lockertype.LockerTypeName IsNot Nothing Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LockerTypeName"), DbType.String, k_lockertype.LockerTypeName)
        End If
		If k_lockertype.CreatedBy IsNot Nothing Then
            ' Int32.MinValue acts as an explicit "set to NULL" marker, unlike Nothing, which
            ' leaves the column untouched.
            If k_lockertype.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, k_lockertype.CreatedBy)
            End If
        End If
		If k_lockertype.CreatedOn IsNot Nothing Then
            ' Likewise, DateTime.MinValue clears the date column to NULL.
            If k_lockertype.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockertype.CreatedOn)
            End If
        End If
		If k_lockertype.LastModifyBy IsNot Nothing Then
            If k_lockertype.LastModifyBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockertype.LastModifyBy)
            End If
        End If
		If k_lockertype.LastModifiedOn IsNot Nothing Then
            If k_lockertype.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockertype.LastModifiedOn)
            End If
        End If
		If k_lockertype.LockerRent IsNot Nothing Then
            ' Decimal.MinValue clears LockerRent to NULL in the same way.
            If k_lockertype.LockerRent.Value = Decimal.MinValue Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LockerRent"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCmd, db.BuildParameterName("LockerRent"), DbType.Decimal, k_lockertype.LockerRent)
            End If
        End If

        ' The key parameter is added only when the key placeholder was emitted, mirroring the
        ' WHERE branch above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCmd, db.BuildParameterName("LockerTypeId"), DbType.Int32, k_lockertype.LockerTypeId)
        End If

        Try
            Dim affectedRows As Integer
            If transaction Is Nothing Then
                ' affectedRows is 0 when no row matches the key or criteria, and that case raises
                ' no exception.
                affectedRows = db.ExecuteNonQuery(sqlCmd)
            Else
                affectedRows = db.ExecuteNonQuery(sqlCmd, transaction)
            End If
            Return affectedRows
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                sqlCmd.Connection.Close()
            End If
        End Try
    End Function
    

    'Deletes a record from the k_LockerType table by its primary key.
	Public Shared Function Delete(k_lockertype as  Pelravia.Bank.Model.k_LockerType) As Integer
           ' Deletes by the entity's LockerTypeId, which is the only property of the entity that
           ' is read.
           Return Delete(k_lockertype, Nothing,  Nothing, string.Empty)
		
	End Function	

	'Deletes a record from the k_LockerType table by its primary key.
	Public Shared Function Delete(k_lockertype as  Pelravia.Bank.Model.k_LockerType, transaction as DbTransaction) As Integer
           Return Delete(k_lockertype, Nothing,  transaction, string.Empty)
		
	End Function	

	'Deletes a record from the k_LockerType table by its primary key.
	Public Shared Function Delete(k_lockertype as  Pelravia.Bank.Model.k_LockerType, transaction as DbTransaction, connectionStringName as String) As Integer
           Return Delete(k_lockertype, Nothing,  transaction, connectionStringName)
		
	End Function	
   
	'Deletes the records of the k_LockerType table that match the criteria.
    Public Shared Function Delete(criteria as String) As Integer
		' The criteria must be non-empty on these overloads. An empty one makes the full Delete
		' read LockerTypeId from the Nothing entity it receives.
		Return Delete(nothing, criteria, nothing, string.Empty)
	End Function
    Public Shared Function Delete(criteria as String, connectionStringName as String) As Integer
        Return Delete(nothing, criteria, nothing, connectionStringName)
    End Function

   
	'Deletes the records of the k_LockerType table that match the criteria. Overloaded
    Public Shared Function Delete(criteria as String, transaction as DbTransaction) As Integer
		Return Delete(nothing, criteria, transaction, String.Empty)
	End Function

    'Deletes a record from the k_LockerType table by its primary key, or the records that match the criteria. Overloaded
    Public Shared Function Delete(k_lockertype As  Pelravia.Bank.Model.k_LockerType, criteria as String, transaction as DbTransaction, connectionStringName as String) As Integer
        ' Every Delete overload ends here. When criteria is present, it is appended after WHERE as
        ' written and may remove any number of rows. Otherwise a parameter targets the single row
        ' with the entity's LockerTypeId, so the entity must not be Nothing.
        Dim db As Database
		if string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim sqlCmd As DbCommand
		Dim strSql as StringBuilder = New StringBuilder
				
		strSql.AppendFormat( "delete from k_LockerType")
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where LockerTypeId =  {0}", db.BuildParameterName("LockerTypeId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
		End If	
	   sqlCmd = db.GetSqlStringCommand(strsql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("LockerTypeId"), DbType.Int32, k_lockertype.LockerTypeId)	
		End If
		Try
            Dim affectedRows As Integer
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(sqlCmd)
            Else
                affectedRows = db.ExecuteNonQuery(sqlCmd, transaction)
            End If
            ' The returned count lets callers tell a matched delete (1 for the key path) from a
            ' missing row (0).
            Return affectedRows
		Catch ex as Exception
			 Throw ex
		Finally
            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                sqlCmd.Connection.Close()
            End If
        End Try
    End Function


    
    
        ''' <summary>
        ''' Runs select * with optional raw WHERE criteria and converts the rows through BuildList.
        ''' No match yields an empty list rather than Nothing. There is no transaction parameter, so
        ''' reads run outside any caller transaction.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String,connectionStringName as String) As List(Of Pelravia.Bank.Model.k_LockerType)
        Dim db As Database
		Dim dbCommand As DbDataReader
		
       Dim sqlQuery As String = "select * from k_LockerType"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
        End If

		if string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        dbCommand = Nothing

		Try 
		   ' The cast is needed because ExecuteReader returns an IDataReader while BuildList takes
		   ' a DbDataReader.
		   dbCommand = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
		 
           Return BuildList(dbCommand)
        Catch ex As Exception				
            Throw ex
	    Finally
			' The reader is closed even when BuildList throws partway through the rows.
			If (dbCommand IsNot Nothing) AndAlso (Not dbCommand.IsClosed) Then
				dbCommand.Close()
			End If
        End Try
    End Function
    
    ''' <summary>
    ''' With no criteria, returns every row of the table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.k_LockerType)
        Return Retrieve(string.Empty,string.Empty)
    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.k_LockerType)
        Return Retrieve(criteria,string.Empty)
	End Function

	''' <summary>
	''' Example: lockertypeid 7 gives the criteria "LockerTypeId = 7"; an Int32 formats to plain
	''' digits, so no quoting is needed. Returns the first row, or Nothing when none matches.
	''' </summary>
	Public Shared Function RetrieveByKey(lockertypeid as int32,connectionStringName as String) As Pelravia.Bank.Model.k_LockerType
		Dim k_lockertypeList As List(Of Pelravia.Bank.Model.k_LockerType) = Retrieve(String.Format("LockerTypeId = {0}",lockertypeid),connectionStringName)
		
		If k_lockertypeList.Count = 0 Then
			Return Nothing
		End If
		
		Return k_lockertypeList(0)
	End Function
	Public Shared Function RetrieveByKey(lockertypeid as int32) As Pelravia.Bank.Model.k_LockerType
        Return RetrieveByKey(lockertypeid,String.Empty)
    End Function

    ''' <summary>
    ''' Reads the reader forward once, building one object per row. Every listed column must exist
    ''' by name in the result set or the indexer throws, which is why Retrieve selects all columns.
    ''' A NULL column leaves that property at the value a new k_LockerType has.
    ''' </summary>
    Private Shared Function BuildList(dataReader As  DbDataReader) As List(Of Pelravia.Bank.Model.k_LockerType)
        Dim k_lockertypeList As New List(Of Pelravia.Bank.Model.k_LockerType)

        While dataReader.Read()
        Dim k_lockertype As New Pelravia.Bank.Model.k_LockerType()
   	    If Not IsDBNull(dataReader("LockerTypeId")) then 
				k_lockertype.LockerTypeId= CType(dataReader("LockerTypeId"), int32)
		End If
	    If Not IsDBNull(dataReader("LockerTypeName")) then 
				k_lockertype.LockerTypeName= CType(dataReader("LockerTypeName"), string)
		End If
	    If Not IsDBNull(dataReader("CreatedBy")) then 
				k_lockertype.CreatedBy= CType(dataReader("CreatedBy"), int32)
		End If
	    If Not IsDBNull(dataReader("CreatedOn")) then 
				k_lockertype.CreatedOn= CType(dataReader("CreatedOn"), DateTime)
		End If
	    If Not IsDBNull(dataReader("LastModifyBy")) then 
				k_lockertype.LastModifyBy= CType(dataReader("LastModifyBy"), int32)
		End If
	    If Not IsDBNull(dataReader("LastModifiedOn")) then 
				k_lockertype.LastModifiedOn= CType(dataReader("LastModifiedOn"), DateTime)
		End If
	    If Not IsDBNull(dataReader("LockerRent")) then 
				k_lockertype.LockerRent= CType(dataReader("LockerRent"), decimal)
		End If

        k_lockertypeList.Add(k_lockertype)
            End While

        Return k_lockertypeList

    End Function

    ''' <summary>
    ''' Matches each public property of k_LockerType to a DataTable column of the same name, so
    ''' every property needs such a column. Each non-NULL value is assigned as is, so its type must
    ''' fit the property. An empty table returns Nothing instead of an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.k_LockerType)
         Dim k_lockertypeList As List(Of Pelravia.Bank.Model.k_LockerType)  = New List(Of Pelravia.Bank.Model.k_LockerType)
         Dim k_lockertype As Pelravia.Bank.Model.k_LockerType = New Pelravia.Bank.Model.k_LockerType ()
        ' The property list is read once from a sample instance and reused for every row.
        Dim propArray() As PropertyInfo = k_lockertype.GetType().GetProperties()
         Dim dr As DataRow 
        If dt.Rows.Count = 0 Then
            Return Nothing
		End If
         ' Rows are converted in order, so list index i corresponds to DataTable row i.
         For introw As Integer = 0 To dt.Rows.Count - 1 Step 1
              dr = dt.Rows(introw)
              k_lockertype = New Pelravia.Bank.Model.k_LockerType()
             For Each prop As PropertyInfo In propArray
                  If dr(prop.Name) Is DBNull.Value Then
                      ' A NULL cell sets the property to Nothing, which for a Nullable property
                      ' means it has no value.
                      prop.SetValue(k_lockertype, Nothing, Nothing)
                  Else
                      prop.SetValue(k_lockertype, dr(prop.Name), Nothing)
				  End If
			 Next
             k_lockertypeList.Add(k_lockertype)
		Next 
		k_lockertype = Nothing
		propArray = Nothing
		Return k_lockertypeList
	End function

    ''' <summary>
    ''' Builds one column per public property of the first item's type, then one row per item in
    ''' list order. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(k_lockertypeList as List(of Pelravia.Bank.Model.k_LockerType)) As DataTable 
        Dim k_lockertype As Pelravia.Bank.Model.k_LockerType 
        Dim dr As DataRow
          If k_lockertypeList.Count = 0 Then
                            Return Nothing
              End If
        Dim propArray() As PropertyInfo = k_lockertypeList(0).GetType().GetProperties()
        Dim dt As New DataTable()
         Dim introw As Integer = 0
         
        While introw < propArray.Length
                Dim prop As PropertyInfo = propArray(introw)
                ' A generic property type such as Nullable(Of Int32) becomes a column of its type
                ' argument. The name "System.Nullable`1[System.Int32]" is cut from its first "["
                ' and stripped of brackets to "System.Int32". That name is then resolved
                ' case-insensitively without throwing.
                If prop.PropertyType.IsGenericType Then
dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[","").Replace("]",""), False, True)))
            Else
                    dt.Columns.Add(New DataColumn(prop.Name,prop.PropertyType))
                          End If
                introw = introw + 1
            End While
         introw = 0
        While introw < k_lockertypeList.Count
                     k_lockertype = k_lockertypeList(introw)
            dr = dt.NewRow()
            
           For Each prop As PropertyInfo In propArray
                ' Nothing property values are stored as DBNull, because the typed columns hold the
                ' underlying type rather than a Nullable.
                If prop.GetValue(k_lockertype,Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(k_lockertype,Nothing)
            End If
            Next
            dt.Rows.Add(dr)
            introw = introw + 1
        End While
     
         dr = Nothing
        propArray = Nothing
         Return dt
    End Function
#End Region
	End Class

End Namespace
