#Region "Namespaces"
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Collections.Generic
#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps c_SecurityBookDebt objects to rows of the c_SecurityBookDebt table and back, through
''' Enterprise Library Database objects and SQL text built at run time. Each group of overloads
''' (Insert, Update, Delete, Retrieve) fills in defaults and forwards to one full method that picks
''' the connection, builds the command, binds parameters and runs it. When no connection string name
''' is given, each full method uses ConfigManager.ConnectionStringName. When a transaction is
''' passed, the command runs inside it and the connection is left open; otherwise any open command
''' connection is closed afterwards. BuildList turns reader rows into objects, and ToListOfObjects
''' and ToDataTable convert between lists and DataTables by matching public property names to column
''' names.
''' </summary>
Public Class c_SecurityBookDebtDalc


#Region "Insert Method"
''' <summary>
''' Insert overloads forward to the four-argument Insert; those with no id parameter pass the
''' literal 0 by reference, so the generated key is computed but thrown away.
''' </summary>
Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt)

	Insert(C_SecurityBookdebt,CType(Nothing,DbTransaction),string.Empty, 0)
	
End Sub

Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal connectionStringName As String)

	Insert(C_SecurityBookdebt,CType(Nothing,DbTransaction),connectionStringName, 0)
	
End Sub



''' <summary>
''' Because SecurityBookDebtId is ByRef here and in the full method, the key created by the database
''' is written back into the caller's variable.
''' </summary>
Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt, byref SecurityBookDebtId As Int32)

	Insert(c_securitybookdebt,CType(Nothing,DbTransaction),string.Empty,SecurityBookDebtId)
	
End Sub    

Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal connectionStringName As String, byref SecurityBookDebtId As Int32)

	Insert(c_securitybookdebt,CType(Nothing,DbTransaction),connectionStringName,SecurityBookDebtId)
	
End Sub    

Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt, transaction As DbTransaction, byref SecurityBookDebtId As Int32)

	Insert(c_securitybookdebt,transaction,string.Empty,SecurityBookDebtId)

END SUB

Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt,ByVal transaction As DbTransaction, connectionStringName As String)

	Insert(c_securitybookdebt,transaction,connectionStringName,0)

END SUB

Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt,ByVal transaction As DbTransaction)

	Insert(c_securitybookdebt,transaction,string.Empty,0)

END SUB
''' <summary>
''' Builds one batch that inserts every column except SecurityBookDebtId and then selects the key
''' the database generated, returning it through SecurityBookDebtId.
''' </summary>
Public Shared Sub Insert (ByVal c_securitybookdebt As c_SecurityBookDebt,ByVal transaction As DbTransaction,ByVal connectionStringName As String, byref SecurityBookDebtId As Int32)

    Dim db As Database
    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If string.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand
    Dim commandText As String
	Dim sqlParam As Object
    Dim builder As New StringBuilder
    ' The column list and the parameter list below must stay in the same order, because VALUES
    ' matches them by position.
    builder.Append("insert into c_SecurityBookDebt(")
    builder.Append("[AccountId], [AsOnDate], [Debtor], [Creditor], [Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Value], [Remarks]")
    builder.Append(") values( ")
    ' BuildParameterName adds the provider's parameter prefix, so the same names are used both in
    ' the SQL text and in AddInParameter.
    builder.AppendFormat("{0}", db.BuildParameterName("AccountId"))
    builder.AppendFormat(",{0}", db.BuildParameterName("AsOnDate"))
    builder.AppendFormat(",{0}", db.BuildParameterName("Debtor"))
    builder.AppendFormat(",{0}", db.BuildParameterName("Creditor"))
    builder.AppendFormat(",{0}", db.BuildParameterName("Description"))
    builder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
    builder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
    builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
    builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
    builder.AppendFormat(",{0}", db.BuildParameterName("Value"))
    builder.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
    builder.Append(")")
	' scope_identity() runs in the same batch and scope as the insert, so ExecuteScalar reads back
	' the identity of this row and not one created by a trigger or another session.
	builder.Append(" select scope_identity()")
    commandText = builder.ToString()
    command = db.GetSqlStringCommand(commandText)
    
      ' Each nullable field without a value is bound as DBNull, so the column is stored as NULL
      ' rather than skipped; Insert always sends all eleven parameters.
      If c_securitybookdebt.AccountId.HasValue Then
        sqlParam = c_securitybookdebt.AccountId
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32,sqlParam)

    ' For date fields, DateTime.MinValue is treated like no value, so an AsOnDate of 01/01/0001 is
    ' stored as NULL; integer and decimal MinValue are not special in Insert and are sent as they
    ' are.
    If c_securitybookdebt.AsOnDate.HasValue AndAlso c_securitybookdebt.AsOnDate.Value <> DateTime.MinValue Then
        sqlParam = c_securitybookdebt.AsOnDate
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("AsOnDate"), DbType.DateTime,sqlParam)

    If c_securitybookdebt.Debtor.HasValue Then
        sqlParam = c_securitybookdebt.Debtor
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("Debtor"), DbType.Decimal,sqlParam)

    If c_securitybookdebt.Creditor.HasValue Then
        sqlParam = c_securitybookdebt.Creditor
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("Creditor"), DbType.Decimal,sqlParam)

    ' Strings only check for Nothing, so an empty Description is stored as an empty string, not
    ' NULL.
    If c_securitybookdebt.Description isnot nothing Then
        sqlParam = c_securitybookdebt.Description
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String,sqlParam)

    If c_securitybookdebt.CreatedBy.HasValue Then
        sqlParam = c_securitybookdebt.CreatedBy
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32,sqlParam)

    If c_securitybookdebt.CreatedOn.HasValue AndAlso c_securitybookdebt.CreatedOn.Value <> DateTime.MinValue Then
        sqlParam = c_securitybookdebt.CreatedOn
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime,sqlParam)

    If c_securitybookdebt.LastModifiedBy.HasValue Then
        sqlParam = c_securitybookdebt.LastModifiedBy
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32,sqlParam)

    If c_securitybookdebt.LastModifiedOn.HasValue AndAlso c_securitybookdebt.LastModifiedOn.Value <> DateTime.MinValue Then
        sqlParam = c_securitybookdebt.LastModifiedOn
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,sqlParam)

    If c_securitybookdebt.Value.HasValue Then
        sqlParam = c_securitybookdebt.Value
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("Value"), DbType.Decimal,sqlParam)

    If c_securitybookdebt.Remarks  isnot nothing Then
        sqlParam = c_securitybookdebt.Remarks
    Else
        sqlParam = DBNull.Value
    End If
    db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String,sqlParam)

    Try
        if transaction is nothing
            
                ' scope_identity() returns a decimal, so CInt converts it; for example 42D becomes
                ' 42. If the insert fails, the exception propagates and SecurityBookDebtId keeps
                ' its old value.
                SecurityBookDebtId=CInt(db.ExecuteScalar(command))
            
        else
            
                ' Inside a caller's transaction the command joins that transaction, so the new row
                ' only persists if the caller commits.
                SecurityBookDebtId=cInt( db.ExecuteScalar(command, transaction))
            
        end if
    Catch ex As Exception
        Throw ex
    Finally
        ' The connection is closed only for calls without a transaction, because a transaction's
        ' connection must stay open for the caller's later commands and the commit.
        If transaction is nothing Then
            If command.Connection isnot Nothing Andalso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
End Sub
#End Region

#Region "Update Methods"

''' <summary>
''' Update overloads without criteria pass Nothing, so the full method matches the row by the
''' object's SecurityBookDebtId.
''' </summary>
Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt ) As Integer
	Return Update(c_securitybookdebt,nothing,CType(Nothing,DbTransaction),string.Empty)
End Function

Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal transaction As DbTransaction) As Integer
	Return Update(c_securitybookdebt,nothing,transaction,string.Empty)
End Function 

Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Update(c_securitybookdebt,nothing,transaction,connectionStringName)
End Function

	
Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, criteria As String) As Integer
	Return Update(c_securitybookdebt,criteria,CType(Nothing,DbTransaction),string.Empty)
End Function
    
Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, criteria As String, ByVal connectionStringName As String) As Integer
	Return Update(c_securitybookdebt,criteria,CType(Nothing,DbTransaction),connectionStringName)
End Function
    
Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, criteria As String, ByVal transaction As DbTransaction) As Integer
	Return Update(c_securitybookdebt,criteria,transaction,string.Empty)
End Function

''' <summary>
''' Performs a partial update: only fields that hold a value appear in the SET list, so fields left
''' as Nothing keep their current database values. Returns the number of rows changed.
''' </summary>
Public Shared Function Update (ByVal c_securitybookdebt As c_SecurityBookDebt, criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

    Dim db As Database
    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If string.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand
    Dim commandText As String
    Dim builder As New StringBuilder
   
    If c_securitybookdebt.AccountId.HasValue Then
        ' The comma goes in only when the builder already holds an assignment, which is why the
        ' "update ... set" prefix is inserted only after the SET list is complete.
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
    End If
    If c_securitybookdebt.AsOnDate.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("AsOnDate = {0}", db.BuildParameterName("AsOnDate"))
    End If
    If c_securitybookdebt.Debtor.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("Debtor = {0}", db.BuildParameterName("Debtor"))
    End If
    If c_securitybookdebt.Creditor.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("Creditor = {0}", db.BuildParameterName("Creditor"))
    End If
    If c_securitybookdebt.Description isnot nothing Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
    End If
    If c_securitybookdebt.CreatedBy.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If
    If c_securitybookdebt.CreatedOn.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If
    If c_securitybookdebt.LastModifiedBy.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
    End If
    If c_securitybookdebt.LastModifiedOn.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If
    If c_securitybookdebt.Value.HasValue Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
    End If
    If c_securitybookdebt.Remarks isnot nothing Then
        If builder.ToString() <> String.Empty Then builder.Append(", ")
        builder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
    End If

    ' With no field set there is nothing to update, so 0 is returned without opening a connection
    ' or running SQL.
    If builder.Length = 0 Then
        Return 0
    End If

    ' Without criteria the row is matched by key; otherwise criteria is added after WHERE exactly
    ' as given, and no parameters are bound for it, so it must be complete SQL.
    if String.IsNullOrEmpty(criteria) then
		builder.AppendFormat("  where  SecurityBookDebtId = {0}", db.BuildParameterName("SecurityBookDebtId"))
	else
		builder.AppendFormat(" where {0}" , criteria)
		
	end if		
    ' Inserted at position 0 so the prefix sits before the SET list and the WHERE clause built
    ' above.
    builder.Insert(0, "update c_SecurityBookDebt set ")
    commandText = builder.ToString()
    command = db.GetSqlStringCommand(commandText)
	
   ' MinValue serves as the way to clear a column: a field set to Integer.MinValue is written as
   ' NULL, while Nothing leaves the column unchanged. For example, AccountId = Integer.MinValue
   ' gives "AccountId = NULL".
   If c_securitybookdebt.AccountId.HasValue Then
       If c_securitybookdebt.AccountId.Value = Integer.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, c_securitybookdebt.AccountId)
       End If
    End If
    ' Dates use DateTime.MinValue and decimals use Decimal.MinValue in the same way, to send NULL.
    If c_securitybookdebt.AsOnDate.HasValue Then
       If c_securitybookdebt.AsOnDate.Value = DateTime.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("AsOnDate"), DbType.DateTime, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("AsOnDate"), DbType.DateTime, c_securitybookdebt.AsOnDate)
       End If
    End If
    If c_securitybookdebt.Debtor.HasValue Then
       If c_securitybookdebt.Debtor.Value = Decimal.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("Debtor"), DbType.Decimal, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("Debtor"), DbType.Decimal, c_securitybookdebt.Debtor)
       End If
    End If
    If c_securitybookdebt.Creditor.HasValue Then
       If c_securitybookdebt.Creditor.Value = Decimal.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("Creditor"), DbType.Decimal, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("Creditor"), DbType.Decimal, c_securitybookdebt.Creditor)
       End If
    End If
    ' Strings have no sentinel, so Update can't set Description or Remarks to NULL; an empty
    ' string is written as an empty string.
    If c_securitybookdebt.Description isnot nothing Then
        db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, c_securitybookdebt.Description)
    End If
    If c_securitybookdebt.CreatedBy.HasValue Then
       If c_securitybookdebt.CreatedBy.Value = Integer.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, c_securitybookdebt.CreatedBy)
       End If
    End If
    If c_securitybookdebt.CreatedOn.HasValue Then
       If c_securitybookdebt.CreatedOn.Value = DateTime.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_securitybookdebt.CreatedOn)
       End If
    End If
    If c_securitybookdebt.LastModifiedBy.HasValue Then
       If c_securitybookdebt.LastModifiedBy.Value = Integer.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securitybookdebt.LastModifiedBy)
       End If
    End If
    If c_securitybookdebt.LastModifiedOn.HasValue Then
       If c_securitybookdebt.LastModifiedOn.Value = DateTime.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securitybookdebt.LastModifiedOn)
       End If
    End If
    If c_securitybookdebt.Value.HasValue Then
       If c_securitybookdebt.Value.Value = Decimal.MinValue Then
            	db.AddInParameter(command, db.BuildParameterName("Value"), DbType.Decimal, DBNull.Value)	
	   Else
    		db.AddInParameter(command, db.BuildParameterName("Value"), DbType.Decimal, c_securitybookdebt.Value)
       End If
    End If
    If c_securitybookdebt.Remarks isnot nothing Then
        db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, c_securitybookdebt.Remarks)
    End If
    ' The key parameter is bound only when the default WHERE clause refers to it; with criteria,
    ' the object's SecurityBookDebtId is ignored.
    if String.IsNullOrEmpty(criteria) then
		db.AddInParameter(command, db.BuildParameterName("SecurityBookDebtId"), DbType.Int32, c_securitybookdebt.SecurityBookDebtId)
	end if
    	Dim returnValue As Integer
	 
    Try
        'rowsAffected
        if transaction is nothing
            ' ExecuteNonQuery returns the rows affected, for example 0 when no row has the key, or
            ' more than one when the criteria match several rows.
            returnValue = db.ExecuteNonQuery(command)
        else
            returnValue = db.ExecuteNonQuery(command, transaction)
        end if
    Catch ex As Exception
        Throw ex
    Finally
        ' As in Insert, the connection is closed only when the command did not run inside the
        ' caller's transaction.
        If transaction Is Nothing Then
            If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
	
    Return returnValue        
End Function
    
#End Region

#Region "Delete Methods"
''' <summary>
''' Delete overloads that take an object remove the row with its SecurityBookDebtId.
''' </summary>
Public Shared Function Delete(ByVal c_securitybookdebt As c_SecurityBookDebt) As Integer
    Return Delete(c_securitybookdebt,Nothing, CType(Nothing,DbTransaction),string.Empty)
End Function
Public Shared Function Delete(ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal transaction As DbTransaction) As Integer
	Return Delete(c_securitybookdebt,Nothing,transaction,string.empty)
End Function

Public Shared Function Delete(ByVal c_securitybookdebt As c_SecurityBookDebt, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Delete(c_securitybookdebt,Nothing,transaction,connectionStringName)
End Function

''' <summary>
''' Criteria-only overloads pass Nothing for the object, so their criteria must not be empty; with
''' empty criteria the full method would read the key from Nothing.
''' </summary>
Public Shared Function Delete(criteria As String) As Integer
    Return Delete(Nothing,criteria, CType(Nothing,DbTransaction),string.Empty)
End Function
    
Public Shared Function Delete(criteria As String, ByVal connectionStringName As String) As Integer
    Return Delete(Nothing,criteria, CType(Nothing,DbTransaction),connectionStringName)
End Function
	
Public Shared Function Delete(criteria As String, ByVal transaction As DbTransaction) As Integer
	Return Delete(Nothing,criteria,transaction,string.Empty)
End Function

''' <summary>
''' Deletes by key when criteria is empty, otherwise deletes every row that matches criteria, and
''' returns the number of rows removed.
''' </summary>
Public Shared Function Delete(ByVal c_securitybookdebt As c_SecurityBookDebt, criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

    Dim db As Database
    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If string.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand
    Dim rowsAffected As Integer
    Dim commandText As String

    Dim builder As New StringBuilder
    builder.AppendFormat("delete from c_SecurityBookDebt")

	if String.IsNullOrEmpty(criteria) then
		builder.AppendFormat(" where SecurityBookDebtId =  {0}", db.BuildParameterName("SecurityBookDebtId"))
	Else
		' Criteria go in as raw SQL, so a condition such as "AccountId = 5" deletes all rows for
		' that account in one statement.
		builder.AppendFormat(" where {0}", criteria)
	end if
    commandText = builder.ToString()
    command = db.GetSqlStringCommand(commandText)

	if String.IsNullOrEmpty(criteria) then
	
		' Binds the key from the object; this is the only place the object is used, so it may be
		' Nothing only when criteria is given.
		db.AddInParameter(command, db.BuildParameterName("SecurityBookDebtId"), DbType.Int32, c_securitybookdebt.SecurityBookDebtId)
	
	end if

    Try
        'rowsAffected
        if transaction is nothing
            rowsAffected = db.ExecuteNonQuery(command)
        else
            ' Within a transaction the delete can still be rolled back by the caller, who keeps
            ' ownership of the connection.
            rowsAffected = db.ExecuteNonQuery(command, transaction)
        end if
    Catch ex As Exception
        Throw ex
    Finally
        If Transaction Is Nothing Then
            If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try

    Return rowsAffected
End Function

#End Region
#Region " Retrieve "

''' <summary>
''' Selects all columns, filtered by criteria when given, and materialises the rows with BuildList.
''' Always runs outside any transaction.
''' </summary>
Public Shared Function Retrieve(criteria As String, ByVal connectionStringName As String) As List(Of C_SecurityBookDebt)

    Dim db As Database
    Dim returnValue As List(Of C_SecurityBookDebt)
    Dim dataReader As IDataReader

    Dim commandText As String = "select * from c_SecurityBookDebt"
    ' Criteria are added verbatim after " where ", so "Debtor > 0" gives "select * from
    ' c_SecurityBookDebt where Debtor > 0".
    If Not String.IsNullOrEmpty(criteria) Then commandText &= " where " & criteria

    ' Create the Database object, using the default database service. The
    ' default database service is determined through configuration.
    If string.IsNullOrEmpty(connectionStringName) then 
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    end If

    'Retrieve the records from the database
    dataReader = Nothing
    Try
        ' The reader stays open while BuildList reads it and is closed in Finally, even when
        ' reading or converting a row throws.
        dataReader = TryCast(db.ExecuteReader(CommandType.Text, commandText), IDataReader)
        'Pass the IDataReader to the BuildList method
        'BuildList returns a List(Of C_SecurityBookDebt) containing populated C_SecurityBookDebt objects
        returnValue = BuildList(dataReader)
    Catch ex As Exception
        Throw ex
    Finally
        If dataReader isnot nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
    End Try

    Return returnValue
End Function

''' <summary>
''' With empty criteria and an empty connection name this returns every row through the default
''' connection.
''' </summary>
Public Shared Function Retrieve() As List(Of C_SecurityBookDebt)
    Dim returnValue As List(Of C_SecurityBookDebt) = Retrieve(String.Empty,string.empty)
    Return returnValue
End Function

Public Shared Function Retrieve(criteria As String) As List(Of C_SecurityBookDebt)
	Dim returnValue As List(Of C_SecurityBookDebt) = Retrieve(criteria, String.Empty)
	Return returnValue
End Function

''' <summary>
''' Formats the key into criteria: key 7 gives "SecurityBookDebtId = 7". Returns the first row
''' found, or Nothing when no row matches.
''' </summary>
Public Shared Function RetrieveByKey(securitybookdebtid As Int32, ByVal connectionStringName As String) As C_SecurityBookDebt
    Dim results As List(Of C_SecurityBookDebt) = Retrieve(String.Format("SecurityBookDebtId = {0}", securitybookdebtid), connectionStringName)
    	If results.Count = 0 Then Return Nothing
	Return results(0)
End Function

Public Shared Function RetrieveByKey(securitybookdebtid As Int32) As C_SecurityBookDebt
	Dim returnValue As C_SecurityBookDebt = RetrieveByKey(securitybookdebtid, String.Empty)
	Return returnValue
	
End Function


#End Region
	
#Region "BuildList Method"

''' <summary>
''' Reads each row by column name, so the result set must contain every column listed here, which
''' "select *" on this table provides. An empty reader gives an empty list, not Nothing.
''' </summary>
Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of C_SecurityBookDebt)

	Dim returnValue As List(Of C_SecurityBookDebt)
	Dim item As C_SecurityBookDebt
    returnValue = New List(Of C_SecurityBookDebt)
    While dataReader.Read()
        item = New C_SecurityBookDebt()
        
        	' DBNull columns are skipped, so the matching property keeps the default value of a
        	' new object.
        	If dataReader("SecurityBookDebtId") IsNot DBNull.Value Then item.SecurityBookDebtId = CInt(dataReader("SecurityBookDebtId"))
			
	        If dataReader("AccountId") IsNot DBNull.Value Then item.AccountId = CInt(dataReader("AccountId"))
			
	        ' CDate and CDec convert the boxed reader values; a column whose type can't be
	        ' converted raises an exception and stops the whole list.
	        If dataReader("AsOnDate") IsNot DBNull.Value Then item.AsOnDate = CDate(dataReader("AsOnDate"))
			
	        If dataReader("Debtor") IsNot DBNull.Value Then item.Debtor = CDec(dataReader("Debtor"))
			
	        If dataReader("Creditor") IsNot DBNull.Value Then item.Creditor = CDec(dataReader("Creditor"))
			
	        If dataReader("Description") IsNot DBNull.Value Then item.Description = CStr(dataReader("Description"))
			
	        If dataReader("CreatedBy") IsNot DBNull.Value Then item.CreatedBy = CInt(dataReader("CreatedBy"))
			
	        If dataReader("CreatedOn") IsNot DBNull.Value Then item.CreatedOn = CDate(dataReader("CreatedOn"))
			
	        If dataReader("LastModifiedBy") IsNot DBNull.Value Then item.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			
	        If dataReader("LastModifiedOn") IsNot DBNull.Value Then item.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			
	        If dataReader("Value") IsNot DBNull.Value Then item.Value = CDec(dataReader("Value"))
			
	        If dataReader("Remarks") IsNot DBNull.Value Then item.Remarks = CStr(dataReader("Remarks"))
			
        ' Items are added in the order the reader returns them; no ORDER BY is used, so that order
        ' is not guaranteed.
        returnValue.Add(item)
    End While
    Return returnValue
End Function
#End Region

#Region "ToList Method"
#Region "Generic BuildList for list functionality "
	''' <summary>
	''' Fills one new object per DataTable row by setting every public property from the column with
	''' the same name. Returns Nothing, not an empty list, when the table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_securitybookdebt)
		if dt.Rows.Count = 0 Then Return Nothing
		Dim returnList As New List(Of c_securitybookdebt)
		Dim obj As New c_securitybookdebt
		Dim dr As DataRow
		Dim properties() As System.Reflection.PropertyInfo
		' The property list is read once from a temporary instance and reused for every row.
		properties = obj.GetType.GetProperties
		For j As Integer = 0 To dt.Rows.Count-1
        		dr = dt.Rows(j)
        		obj = New c_securitybookdebt()
        		For Each p As System.Reflection.PropertyInfo In properties   
            		' Every public property needs a column of the same name in the table;
            		' otherwise the lookup on the row throws.
            		If dr(p.Name) Is DBNull.Value Then
            			p.SetValue(Obj, Nothing, Nothing)
            		Else
                ' The raw column value is assigned without conversion, so each column type must
                ' fit its property, for example Int32 for an Integer? property.
                p.SetValue(Obj, dr(p.Name), Nothing)
                End If
       		Next                
       		returnList.Add(Obj)
    	Next
    	obj =  Nothing
		properties =  Nothing
    	Return returnList
	End function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first item and one row per
	''' list item. Returns Nothing for an empty list; a Nothing list throws on Count.
	''' </summary>
	Public Shared Function ToDataTable(c_securitybookdebtList As List(Of c_securitybookdebt)) As DataTable
		if c_securitybookdebtList.Count = 0 Then Return Nothing
		Dim obj As c_securitybookdebt
    	' Properties come from the runtime type of the first item, so all items are expected to
    	' share that type.
    	Dim properties() As System.Reflection.PropertyInfo = c_securitybookdebtList(0).GetType().GetProperties()
	    Dim objDataTable As New DataTable()
		Dim j As Int32 = 0
		Do While j < properties.Length
			Dim prop As System.Reflection.PropertyInfo = properties(j)
			' DataColumn does not accept Nullable types, so the inner type name is taken from the
			' generic name: "System.Nullable`1[System.Int32]" becomes "System.Int32", resolved
			' without throwing and ignoring case.
			If (prop.PropertyType.IsGenericType) Then
        		objDataTable.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
    		Else
        		objDataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
    		End If
			j += 1
		Loop
		Dim objDataRow As DataRow
		j = 0
		Do While j < c_securitybookdebtList.Count
        	obj = c_securitybookdebtList(j)
        	objDataRow = objDataTable.NewRow()
        	For Each info As System.Reflection.PropertyInfo In properties
            	' Properties that are Nothing become DBNull, the value a DataTable uses for a
            	' missing field.
            	If info.GetValue(obj, Nothing) Is Nothing Then
                	objDataRow(info.Name) = DBNull.Value
            	Else
                	objDataRow(info.Name) = info.GetValue(obj, Nothing)
            	End If
        	Next
        	' Rows are added in list order, so row j of the table corresponds to item j of the
        	' list.
        	objDataTable.Rows.Add(objDataRow)
        	j += 1
   		Loop
		objDataRow = nothing
		properties = nothing
    	return objDataTable
	End function

#End Region

#End Region


End Class
End Namespace
