#Region "Namespace"
Imports System.Text
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the h_TransferHistory table for h_TransferHistory objects through
''' Enterprise Library's Database, building the SQL text at run time. Every public Insert, Update
''' and Delete overload fills in defaults and forwards to one full overload of the same name. That
''' overload takes the database from the given connection string name or, when the name is null or
''' empty, from ConfigManager.ConnectionStringName. When a DbTransaction is passed, the command runs
''' inside it; otherwise the method closes the command's connection itself afterwards. Retrieve
''' appends caller-supplied criteria to a select and hands the reader to BuildList, while
''' ToListOfObjects and ToDataTable map between objects and DataTables by reflection over property
''' names.
''' </summary>
Public Class h_TransferHistoryDalc
		
#Region "Insert Method"
	''' <summary>
	''' The generated key goes into a local that is then dropped, so callers who need the new
	''' TransferHistoryId must use an overload with the ByRef parameter.
	''' </summary>
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory)
		Dim TransferHistoryId As integer = 0
		Insert(h_transferhistory, Nothing, String.Empty, TransferHistoryId)
	End Sub
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, connectionStringName as string)
		Dim TransferHistoryId As integer = 0
		Insert(h_transferhistory, Nothing, connectionStringName, TransferHistoryId)
	End Sub
	''' <summary>
	''' The ByRef TransferHistoryId receives the identity value created by the insert; whatever the
	''' caller passed in is overwritten.
	''' </summary>
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, ByRef TransferHistoryId As integer) 
		Insert(h_transferhistory, Nothing, String.Empty, TransferHistoryId)
	End Sub
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, connectionStringName as string, ByRef TransferHistoryId As integer) 
		Insert(h_transferhistory, Nothing, connectionStringName, TransferHistoryId)
	End Sub
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, transaction As DbTransaction, ByRef TransferHistoryId As integer) 
		Insert(h_transferhistory, transaction, String.Empty, TransferHistoryId)
	End Sub
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, transaction As DbTransaction, connectionStringName as string)
		Dim TransferHistoryId As integer = 0
		Insert(h_transferhistory, transaction, connectionStringName, TransferHistoryId)
	End Sub
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, transaction As DbTransaction)
		Dim TransferHistoryId As integer = 0
		Insert(h_transferhistory, transaction, String.Empty, TransferHistoryId)
	End Sub
	''' <summary>
	''' Inserts all twelve non-key columns and ends the text with select scope_identity(), so a
	''' single ExecuteScalar both writes the row and returns the new key.
	''' </summary>
	Public Shared Sub Insert(h_transferhistory as h_TransferHistory, transaction As DbTransaction, connectionStringName as string, ByRef TransferHistoryId As integer) 
		Dim db As Database
		' A null or empty name falls back to the configured default connection string; Update,
		' Delete and Retrieve repeat the same rule.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' Reused for each column in turn: it holds either the property's value or DBNull before
		' that value is bound as a parameter.
		Dim objValue As object
		
		Dim strSQL As New StringBuilder
		strSQL.Append("insert into h_TransferHistory(")
		' The column list and the placeholder list that follows must match in order and count, and
		' each placeholder needs a matching AddInParameter below.
		strSQL.Append("[EmployeeId], [TransferDate], [OrgElementId], [OrgElementDepartmentId], [OrgElementIdNew], [OrgElementDepartmentIdNew], [DesignationId], [StepId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")	
		strSQL.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (on SQL Server, '@EmployeeId'),
        ' so the same name must be used in the text and in AddInParameter.
        strsql.AppendFormat("{0}", db.BuildParameterName("EmployeeId")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("TransferDate")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("OrgElementId")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("OrgElementIdNew")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentIdNew")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("DesignationId")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("StepId")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy")) 
		strsql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn")) 
       
		strSQL.Append(")")
        ' scope_identity() returns the identity created in this scope, so rows inserted by
        ' triggers elsewhere don't change the returned key; its numeric result is converted with
        ' CInt.
        strsql.Append(" select scope_identity()")                
		dbCommand = db.GetSqlStringCommand(strSQL.ToString)
		
		
		' A property without a value is sent as DBNull, so the column is stored as NULL; unlike
		' Update, Integer.MinValue gets no special handling here and is inserted as is.
		If h_transferhistory.EmployeeId.HasValue Then
			objValue = h_transferhistory.EmployeeId
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objValue)
	
		' DateTime.MinValue counts as no value, so a date left at its default of 1/1/0001 is
		' stored as NULL, which is also below the range of SQL Server's datetime type.
		If h_transferhistory.TransferDate.HasValue AndAlso h_transferhistory.TransferDate.Value <> DateTime.MinValue Then
			objValue = h_transferhistory.TransferDate
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("TransferDate"), DbType.DateTime, objValue)
	
		If h_transferhistory.OrgElementId.HasValue Then
			objValue = h_transferhistory.OrgElementId
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objValue)
	
		If h_transferhistory.OrgElementDepartmentId.HasValue Then
			objValue = h_transferhistory.OrgElementDepartmentId
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, objValue)
	
		If h_transferhistory.OrgElementIdNew.HasValue Then
			objValue = h_transferhistory.OrgElementIdNew
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, objValue)
	
		If h_transferhistory.OrgElementDepartmentIdNew.HasValue Then
			objValue = h_transferhistory.OrgElementDepartmentIdNew
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, objValue)
	
		If h_transferhistory.DesignationId.HasValue Then
			objValue = h_transferhistory.DesignationId
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, objValue)
	
		If h_transferhistory.StepId.HasValue Then
			objValue = h_transferhistory.StepId
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, objValue)
	
		If h_transferhistory.CreatedBy.HasValue Then
			objValue = h_transferhistory.CreatedBy
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
	
		' The same MinValue-as-NULL rule covers all three date columns, including the audit dates.
		If h_transferhistory.CreatedOn.HasValue AndAlso h_transferhistory.CreatedOn.Value <> DateTime.MinValue Then
			objValue = h_transferhistory.CreatedOn
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
	
		If h_transferhistory.LastModifiedBy.HasValue Then
			objValue = h_transferhistory.LastModifiedBy
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)
	
		If h_transferhistory.LastModifiedOn.HasValue AndAlso h_transferhistory.LastModifiedOn.Value <> DateTime.MinValue Then
			objValue = h_transferhistory.LastModifiedOn
		else
			objValue = DBNull.Value
		End If
		
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)
		
		' Without a transaction, ExecuteScalar gets and manages its own connection; with one, it
		' runs on the transaction's connection.
		Try
			If transaction Is Nothing Then
				TransferHistoryId = CInt(db.ExecuteScalar(dbCommand))
			else
				TransferHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' Only the path without a transaction closes the connection, because a passed
			' transaction's connection belongs to the caller, who still has to commit or roll
			' back.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
    End Sub
#End Region
	
#Region "Update Method"
	
	''' <summary>
	''' With no criteria, the row is matched by h_transferhistory.TransferHistoryId.
	''' </summary>
	Public shared Function Update( h_transferhistory as h_TransferHistory)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, nothing, nothing, String.Empty)
		Return returnValue
	End function
	
	Public shared Function Update( h_transferhistory as h_TransferHistory, transaction As DbTransaction)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, nothing, transaction, String.Empty)
		Return returnValue
	End function
	
	Public shared Function Update( h_transferhistory as h_TransferHistory, transaction As DbTransaction, connectionStringName as string)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, nothing, transaction, connectionStringName)
		Return returnValue
	End function
	
	''' <summary>
	''' A non-empty criteria replaces the key match and is appended verbatim after where, so the set
	''' values apply to every row it matches.
	''' </summary>
	Public shared Function Update( h_transferhistory as h_TransferHistory, criteria as string)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, criteria, nothing, String.Empty)
		Return returnValue
	End function
	
	Public shared Function Update( h_transferhistory as h_TransferHistory, criteria as string, connectionStringName as string)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, criteria, nothing, connectionStringName)
		Return returnValue
	End function
	
	Public shared Function Update( h_transferhistory as h_TransferHistory, criteria as string, transaction As DbTransaction)As integer
		Dim returnValue As integer
		returnValue = Update( h_transferhistory, criteria, transaction, String.Empty)
		Return returnValue
	End function
	
	''' <summary>
	''' Builds a partial update: only properties with HasValue become set clauses, so a Nothing
	''' property leaves its column untouched instead of nulling it. To write NULL, set an integer
	''' property to Integer.MinValue or a date to DateTime.MinValue; the clause is then included and
	''' bound to DBNull. Returns the row count from ExecuteNonQuery, or 0 without touching the
	''' database when no property has a value.
	''' </summary>
	Public shared Function Update( h_transferhistory as h_TransferHistory, criteria as string, transaction As DbTransaction, connectionStringName as string)As integer
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dbCommand As DbCommand
		Dim strSQL As New StringBuilder
		
		If h_transferhistory.EmployeeId.HasValue  Then 
			' A comma is added only after something has been written, so the set list never starts
			' with one; for example, with only StepId and CreatedBy set the list is 'StepId =
			' @StepId, CreatedBy = @CreatedBy'.
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId")) 
		End If
		
		
		If h_transferhistory.TransferDate.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("TransferDate = {0}", db.BuildParameterName("TransferDate")) 
		End If
		
		
		If h_transferhistory.OrgElementId.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId")) 
		End If
		
		
		If h_transferhistory.OrgElementDepartmentId.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId")) 
		End If
		
		
		If h_transferhistory.OrgElementIdNew.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("OrgElementIdNew = {0}", db.BuildParameterName("OrgElementIdNew")) 
		End If
		
		
		If h_transferhistory.OrgElementDepartmentIdNew.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("OrgElementDepartmentIdNew = {0}", db.BuildParameterName("OrgElementDepartmentIdNew")) 
		End If
		
		
		If h_transferhistory.DesignationId.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId")) 
		End If
		
		
		If h_transferhistory.StepId.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("StepId = {0}", db.BuildParameterName("StepId")) 
		End If
		
		
		If h_transferhistory.CreatedBy.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy")) 
		End If
		
		
		If h_transferhistory.CreatedOn.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn")) 
		End If
		
		
		If h_transferhistory.LastModifiedBy.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")) 
		End If
		
		
		If h_transferhistory.LastModifiedOn.HasValue  Then 
			If Not String.IsNullOrEmpty(strSQL.ToString) Then
				strSQL.Append(", ")
			End If
			strsql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")) 
		End If
		
		' Returns 0 before any command is built when there is nothing to set, so a result of 0 can
		' mean either "nothing sent" or "no row matched".
		If strsql.Length = 0 Then
			Return 0
		End If

		If string.IsNullOrEmpty(criteria) then
			' The key placeholder is bound further down only in this same empty-criteria case.
			strsql.AppendFormat("  where  TransferHistoryId = {0}", db.BuildParameterName("TransferHistoryId")) 
		else
			' criteria is spliced into the text as raw SQL; no parameters are bound for it.
			strsql.AppendFormat(" where {0}", criteria) 
		End if
		
		' The update keyword is prepended only now because the emptiness check above needs strSQL
		' to hold the set list alone.
		strSQL.Insert(0, "update h_TransferHistory set ")
		dbCommand = db.GetSqlStringCommand(strSQL.ToString)
		
		' Each parameter block tests the same HasValue condition as its set clause, so every
		' placeholder in the text has exactly one bound parameter; Integer.MinValue is the marker
		' that is bound as DBNull.
		If h_transferhistory.EmployeeId.HasValue Then
			if not h_transferhistory.EmployeeId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_transferhistory.EmployeeId)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, dbnull.value)
			End if
		End If
		
		' A TransferDate of DateTime.MinValue still produces a set clause above, and is bound here
		' as DBNull, which clears the stored date.
		If h_transferhistory.TransferDate.HasValue Then
			if not h_transferhistory.TransferDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransferDate"), DbType.DateTime, h_transferhistory.TransferDate)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransferDate"), DbType.DateTime, dbnull.value)
			End if
		End If
		
		If h_transferhistory.OrgElementId.HasValue Then
			if not h_transferhistory.OrgElementId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, h_transferhistory.OrgElementId)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.OrgElementDepartmentId.HasValue Then
			if not h_transferhistory.OrgElementDepartmentId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, h_transferhistory.OrgElementDepartmentId)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.OrgElementIdNew.HasValue Then
			if not h_transferhistory.OrgElementIdNew.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, h_transferhistory.OrgElementIdNew)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.OrgElementDepartmentIdNew.HasValue Then
			if not h_transferhistory.OrgElementDepartmentIdNew.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, h_transferhistory.OrgElementDepartmentIdNew)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.DesignationId.HasValue Then
			if not h_transferhistory.DesignationId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, h_transferhistory.DesignationId)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.StepId.HasValue Then
			if not h_transferhistory.StepId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, h_transferhistory.StepId)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.CreatedBy.HasValue Then
			if not h_transferhistory.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_transferhistory.CreatedBy)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.CreatedOn.HasValue Then
			if not h_transferhistory.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_transferhistory.CreatedOn)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbnull.value)
			End if
		End If
		
		If h_transferhistory.LastModifiedBy.HasValue Then
			if not h_transferhistory.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_transferhistory.LastModifiedBy)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbnull.value)
			End if
		End If
		
		If h_transferhistory.LastModifiedOn.HasValue Then
			if not h_transferhistory.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_transferhistory.LastModifiedOn)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbnull.value)
			End if
		End If
		
		' The key parameter is added only when the where clause refers to it; with criteria, no
		' TransferHistoryId parameter exists.
		If string.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("TransferHistoryId"), DbType.Int32,h_transferhistory.TransferHistoryId)
		End If
		
		Try
			' The result is the number of rows the update changed; 0 means no row matched the key
			' or criteria.
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			else
				Return db.ExecuteNonQuery(dbCommand, transaction)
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
	End Function
#End Region

#Region "Delete Methods"
	''' <summary>
	''' Deletes by the object's TransferHistoryId alone; its other properties are ignored.
	''' </summary>
	Public shared Function Delete( h_transferhistory as h_TransferHistory)As integer
		Dim returnValue As integer
		returnValue = Delete( h_transferhistory, Nothing, Nothing, String.Empty)
		Return returnValue
	End function
	Public shared Function Delete( h_transferhistory as h_TransferHistory, transaction As DbTransaction)As integer
		Dim returnValue As integer
		returnValue = Delete( h_transferhistory, Nothing, transaction, String.Empty)
		Return returnValue
	End function
	Public shared Function Delete( h_transferhistory as h_TransferHistory, transaction As DbTransaction, connectionStringName as string)As integer
		Dim returnValue As integer
		returnValue = Delete( h_transferhistory, Nothing, transaction, connectionStringName)
		Return returnValue
	End function
	''' <summary>
	''' The object passed on is Nothing, so criteria must be non-empty here: with an empty criteria,
	''' the full overload reads TransferHistoryId from that object.
	''' </summary>
	Public shared Function Delete(criteria as string)As integer
		Dim returnValue As integer
		returnValue = Delete(Nothing, criteria, Nothing, String.Empty)
		Return returnValue
	End function
	Public shared Function Delete(criteria as string, connectionStringName as string)As integer
		Dim returnValue As integer
		returnValue = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return returnValue
	End function
	Public shared Function Delete(criteria as string, transaction As DbTransaction)As integer
		Dim returnValue As integer
		returnValue = Delete(Nothing, criteria, transaction, String.Empty)
		Return returnValue
	End function
	''' <summary>
	''' Deletes either the one row whose TransferHistoryId equals the object's key or every row
	''' matching the criteria text after where, and returns the affected row count.
	''' </summary>
	Public shared Function Delete( h_transferhistory as h_TransferHistory, criteria as string, transaction As DbTransaction, connectionStringName as string)As integer
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim strSQL As New StringBuilder

		' The text has no placeholders, so the empty argument array leaves it unchanged.
		strSQL.AppendFormat("delete from h_TransferHistory", New Object() {})
		If string.IsNullOrEmpty(criteria) then
			strsql.AppendFormat(" where TransferHistoryId =  {0}", db.BuildParameterName("TransferHistoryId")) 
		else
			strsql.AppendFormat(" where {0}", criteria) 
		End if
		dbCommand = db.GetSqlStringCommand(strSQL.ToString)

		' Binds the key only when the where clause above uses it; the two conditions must stay
		' identical.
		If string.IsNullOrEmpty(criteria) then
			db.AddInParameter(dbCommand, db.BuildParameterName("TransferHistoryId"), DbType.Int32,h_transferhistory.TransferHistoryId)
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
            ' As in Insert and Update, a caller-supplied transaction keeps its connection open for
            ' the caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
		End Try
    End Function
#End Region

#Region "Select Method "
	''' <summary>
	''' Runs select * with criteria appended as a raw where clause (no where clause at all for null
	''' or empty criteria) and maps every row through BuildList. An empty connection string name
	''' uses the default connection.
	''' </summary>
	Public shared Function Retrieve(criteria as string, connectionStringName as string) As List(Of h_TransferHistory)

		Dim db as Database
		Dim dataReader as DbDataReader
        Dim strSQL As String = "select * from h_TransferHistory"
		
		If Not String.IsNullOrEmpty(criteria) Then
			strSQL += " where " + criteria
		End If

		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		dataReader = Nothing
		
		Try
			' BuildList reads the reader to its end before Return completes, so the Finally block
			' closes the reader only after all rows are mapped, or after a mapping error.
			dataReader = CType(db.ExecuteReader(CommandType.Text,strSql), DbDataReader)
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
	''' Empty criteria and an empty name: returns every row in the table through the default
	''' connection.
	''' </summary>
	public Shared Function Retrieve() As List(Of h_TransferHistory)
		Dim returnValue As List(Of h_TransferHistory)
		returnValue = Retrieve(String.Empty, String.Empty)
		Return returnValue
	End Function
	
	public Shared Function Retrieve(criteria as string) As List(Of h_TransferHistory)
		Dim returnValue As List(Of h_TransferHistory)
		returnValue = Retrieve(criteria, String.Empty)
		Return returnValue
	End Function
	
	''' <summary>
	''' Builds the criteria from the integer key, so the where text is a plain number; for example,
	''' 42 gives 'TransferHistoryId = 42'. Returns Nothing when no row matches, and otherwise the
	''' first row in the list.
	''' </summary>
	Public Shared Function RetrieveByKey(transferhistoryid as integer, connectionStringName as string) As h_TransferHistory
		Dim Results As List(Of h_TransferHistory)
		Results = Retrieve(String.Format("TransferHistoryId = {0}", transferhistoryid), connectionStringName)
		If Results.Count = 0 Then
			return nothing
		Else 
			return Results(0)
		End If
	End Function
	Public Shared Function RetrieveByKey(transferhistoryid as integer) As h_TransferHistory
		Dim returnValue As h_TransferHistory
		returnValue = RetrieveByKey(transferhistoryid, string.empty)
		Return returnValue
	End Function
#End Region

#Region "Build List Methods"	
	''' <summary>
	''' Maps each row to a new h_TransferHistory by column name. A DBNull column is skipped and its
	''' property keeps its default, which is no value for the nullable properties. The reader must
	''' expose every named column, as select * does, because the indexer throws on a missing name.
	''' </summary>
	Private shared Function BuildList(dataReader As DbDataReader) As List(Of h_TransferHistory)
		Dim results As New List(Of h_TransferHistory)
		Dim h_transferhistory As h_TransferHistory
		While dataReader.Read()
			h_transferhistory = new h_TransferHistory()
			if Not IsDbNull(dataReader("TransferHistoryId")) Then
				' CType requires the stored value to convert to Integer, or to DateTime for the
				' date columns; a column of another type throws here.
				h_transferhistory.TransferHistoryId = CType(dataReader("TransferHistoryId"),integer)
			End If
			if Not IsDbNull(dataReader("EmployeeId")) Then
				h_transferhistory.EmployeeId = CType(dataReader("EmployeeId"),integer)
			End If
			if Not IsDbNull(dataReader("TransferDate")) Then
				h_transferhistory.TransferDate = CType(dataReader("TransferDate"),DateTime)
			End If
			if Not IsDbNull(dataReader("OrgElementId")) Then
				h_transferhistory.OrgElementId = CType(dataReader("OrgElementId"),integer)
			End If
			if Not IsDbNull(dataReader("OrgElementDepartmentId")) Then
				h_transferhistory.OrgElementDepartmentId = CType(dataReader("OrgElementDepartmentId"),integer)
			End If
			if Not IsDbNull(dataReader("OrgElementIdNew")) Then
				h_transferhistory.OrgElementIdNew = CType(dataReader("OrgElementIdNew"),integer)
			End If
			if Not IsDbNull(dataReader("OrgElementDepartmentIdNew")) Then
				h_transferhistory.OrgElementDepartmentIdNew = CType(dataReader("OrgElementDepartmentIdNew"),integer)
			End If
			if Not IsDbNull(dataReader("DesignationId")) Then
				h_transferhistory.DesignationId = CType(dataReader("DesignationId"),integer)
			End If
			if Not IsDbNull(dataReader("StepId")) Then
				h_transferhistory.StepId = CType(dataReader("StepId"),integer)
			End If
			if Not IsDbNull(dataReader("CreatedBy")) Then
				h_transferhistory.CreatedBy = CType(dataReader("CreatedBy"),integer)
			End If
			if Not IsDbNull(dataReader("CreatedOn")) Then
				h_transferhistory.CreatedOn = CType(dataReader("CreatedOn"),DateTime)
			End If
			if Not IsDbNull(dataReader("LastModifiedBy")) Then
				h_transferhistory.LastModifiedBy = CType(dataReader("LastModifiedBy"),integer)
			End If
			if Not IsDbNull(dataReader("LastModifiedOn")) Then
				h_transferhistory.LastModifiedOn = CType(dataReader("LastModifiedOn"),DateTime)
			End If
			results.Add(h_transferhistory)
		End While
		Return results
	End Function
	
	''' <summary>
	''' Returns Nothing rather than an empty list when the table has no rows. For each row it sets
	''' every public property from the column of the same name and writes DBNull as Nothing. The
	''' table therefore needs a column for every property, and reflection's SetValue throws if a
	''' value doesn't fit its property's type.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_TransferHistory)
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim results As New List(Of h_TransferHistory)
			' This first instance only supplies the property list; each row gets its own new
			' object inside the loop.
			Dim h_transferhistory As New h_TransferHistory
			Dim pArray() As PropertyInfo
			pArray = h_transferhistory.GetType().GetProperties()
			Dim dr As DataRow
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				h_transferhistory = new h_TransferHistory()
				For Each p As PropertyInfo In pArray
					If dr(p.Name) Is DBNull.Value Then
						p.SetValue(h_transferhistory, Nothing, Nothing)
					Else
						p.SetValue(h_transferhistory, (dr(p.Name)), Nothing)
					End If
				Next
				results.Add(h_transferhistory)
			Next
			' Clearing these locals just before Return has no effect on the returned list.
			h_transferhistory = Nothing
			pArray = Nothing
			Return results
		End If
	End Function
	
	''' <summary>
	''' Returns Nothing for an empty list. Column names and types come from the first item's
	''' properties, and every item then becomes one row. A generic property type, such as a Nullable
	''' of Integer, is reduced to the type named inside its brackets, because a DataColumn can't
	''' hold Nullable types.
	''' </summary>
	Public Shared Function ToDataTable(h_transferhistoryList As List(Of h_TransferHistory)) As DataTable
		If h_transferhistoryList.Count = 0 Then
			Return Nothing
		Else
			Dim pArray() As PropertyInfo
			pArray = h_transferhistoryList(0).GetType().GetProperties()
			Dim dt As New DataTable
			Dim i As Integer = 0
			While i < pArray.Length
				Dim p As PropertyInfo = pArray(i)
				If p.PropertyType.IsGenericType Then
					' For example, 'System.Nullable`1[System.Int32]' is cut from '[' to give
					' '[System.Int32]', and removing the brackets leaves 'System.Int32'.
					' Type.GetType with throwOnError False and ignoreCase True then resolves that
					' name, returning Nothing instead of throwing if it can't.
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
				i += 1
			End While
			Dim dr As DataRow
			Dim h_transferhistory As h_TransferHistory
			i = 0
			While i < h_transferhistoryList.Count
				h_transferhistory = h_transferhistoryList(i)
				dr = dt.NewRow()
				For Each p As PropertyInfo In pArray
					' A property that returns Nothing is stored as DBNull, because DataRow cells
					' use DBNull for missing values.
					If p.GetValue(h_transferhistory, Nothing) Is Nothing Then
						dr(p.Name) = DBNull.Value
					Else
						dr(p.Name) = p.GetValue(h_transferhistory, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			pArray = Nothing
			Return dt
		End If
	End Function
#End Region
	
End Class
End Namespace
