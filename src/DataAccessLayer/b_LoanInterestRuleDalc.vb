Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports System.Text
Imports System.Reflection

Namespace DataAccessLayer
''' <summary>
''' Every method is Shared and the class holds no fields, so calls share no state; each group of
''' overloads fills in defaults and hands off to one core method that picks the database, builds the
''' SQL text and its parameters, and runs it.
''' </summary>
Public Class b_LoanInterestRuleDalc
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule)
		' Receives the identity the core Insert writes back through its ByRef argument; this
		' overload does not return it, so the value is dropped once the call ends.
		Dim loaninterestruleid As Int32 = 0
		' Passing String.Empty makes the core Insert fall back to
		' ConfigManager.ConnectionStringName, and Nothing for the transaction makes it run on its
		' own connection.
		Insert(b_loaninterestrule, Nothing, String.Empty, loaninterestruleid)
	End Sub


	''' <summary>
	''' Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal connectionStringName As String)
		Dim loaninterestruleid As Int32 = 0
		Insert(b_loaninterestrule, Nothing, connectionStringName, loaninterestruleid)
	End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database and gets the identity value.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	''' <param name="LoanInterestRuleId">gets the inserted identity value into LoanInterestRuleId</param>
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByRef LoanInterestRuleId As Int32)
		Insert(b_loaninterestrule, Nothing, String.Empty, LoanInterestRuleId)
	End Sub


	''' <summary>
	''' Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database and gets the identity value.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>
	''' <param name="LoanInterestRuleId">gets the inserted identity value into LoanInterestRuleId</param>
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal connectionStringName As String, ByRef LoanInterestRuleId As Int32)
		Insert(b_loaninterestrule, Nothing, connectionStringName, LoanInterestRuleId)
	End Sub

	''' <summary>Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database, using the specified System.Data.Common.DbTransaction.</summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the insert runs in.</param>
	''' <param name="LoanInterestRuleId">gets the inserted identity value into LoanInterestRuleId</param>
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction, ByRef LoanInterestRuleId As Int32)
		' The database is still created from the default connection name, but the command is
		' executed with the supplied transaction, so the insert commits or rolls back with it.
		Insert(b_loaninterestrule, transaction, String.Empty, LoanInterestRuleId)
	End Sub

	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
		Dim loaninterestruleid As Int32 = 0
		Insert(b_loaninterestrule, transaction, connectionStringName, loaninterestruleid)
	End Sub

	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction)
		Dim loaninterestruleid As Int32 = 0
		Insert(b_loaninterestrule, transaction, String.Empty, loaninterestruleid)
	End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.b_LoanInterestRule object in the database.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be created.</param>
	''' <param name="LoanInterestRuleId">gets the inserted identity value into LoanInterestRuleId</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the insert runs in.</param>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>   
	Public Shared Sub Insert(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef LoanInterestRuleId As Int32)
		Dim db As Database

		' Both Nothing and "" count as no name here, so every overload that passes String.Empty
		' uses the configured default connection.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand

		Dim sqlQuery As New StringBuilder()

		sqlQuery.Append("insert into b_LoanInterestRule(")
		sqlQuery.Append("[AccountHeadId], [IsConsiderUnApplied], [IsConsiderReceivable], [ReceivablePrinciple], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, for example @AccountHeadId on
		' SQL Server, and the same call is used when adding parameters so the placeholder and the
		' parameter names match.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsConsiderUnApplied"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsConsiderReceivable"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ReceivablePrinciple"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' The identity query runs in the same batch as the insert, so scope_identity() returns the
		' key created by this statement, and ExecuteScalar reads it from the first column of the
		' first row.
		sqlQuery.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sqlQuery.ToString())


		Dim paramValue As Object

		' A nullable field with no value is sent as DBNull, so the column gets SQL NULL; every
		' parameter is always added, because the INSERT text lists all eight placeholders.
		If b_loaninterestrule.AccountHeadId.HasValue Then
			paramValue = b_loaninterestrule.AccountHeadId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

		If b_loaninterestrule.IsConsiderUnApplied.HasValue Then
			paramValue = b_loaninterestrule.IsConsiderUnApplied
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsConsiderUnApplied"), DbType.Boolean, paramValue)

		If b_loaninterestrule.IsConsiderReceivable.HasValue Then
			paramValue = b_loaninterestrule.IsConsiderReceivable
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsConsiderReceivable"), DbType.Boolean, paramValue)

		If b_loaninterestrule.ReceivablePrinciple.HasValue Then
			paramValue = b_loaninterestrule.ReceivablePrinciple
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ReceivablePrinciple"), DbType.Int32, paramValue)

		If b_loaninterestrule.CreatedBy.HasValue Then
			paramValue = b_loaninterestrule.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		' DateTime.MinValue is treated like no value, so a CreatedOn of 0001-01-01 is stored as
		' NULL instead of being sent to the database.
		If b_loaninterestrule.CreatedOn.HasValue AndAlso b_loaninterestrule.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = b_loaninterestrule.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		If b_loaninterestrule.LastModifiedBy.HasValue Then
			paramValue = b_loaninterestrule.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		If b_loaninterestrule.LastModifiedOn.HasValue AndAlso b_loaninterestrule.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = b_loaninterestrule.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

		Try
			' With no transaction the command runs on a connection the database object opens
			' itself; with a transaction it runs on the transaction's connection.
			If transaction Is Nothing Then
				' scope_identity() returns a numeric value, and CInt converts it to the Int32
				' written back to the caller's ByRef LoanInterestRuleId.
				LoanInterestRuleId = CInt(db.ExecuteScalar(cmd))
			Else
				LoanInterestRuleId = CInt(db.ExecuteScalar(cmd, transaction))
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was given; a transaction's
			' connection belongs to the caller and must stay open until it commits or rolls back.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the b_LoanInterestRule table.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule) As Integer
		' Nothing for criteria makes the core Update match the row by the object's
		' LoanInterestRuleId.
		Dim returnValue As Integer = Update(b_loaninterestrule, Nothing, Nothing, String.Empty)
		Return returnValue
	End Function

	''' <summary>
	''' Updates a record in the b_LoanInterestRule table.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the update runs in.</param>
	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim returnValue As Integer = Update(b_loaninterestrule, Nothing, transaction, String.Empty)
		Return returnValue
	End Function

	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Update(b_loaninterestrule, Nothing, transaction, connectionStringName)
		Return returnValue
	End Function
	''' <summary>
	''' Updates a record in the b_LoanInterestRule table.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	''' <param name="criteria">Criteria expression used to update records to update.</param>
	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal criteria As String) As Integer
		Dim returnValue As Integer = Update(b_loaninterestrule, criteria, Nothing, String.Empty)
		Return returnValue
	End Function

	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Update(b_loaninterestrule, criteria, Nothing, connectionStringName)
		Return returnValue
	End Function
	''' <summary>
	''' Updates records in b_LoanInterestRule table.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	''' <param name="criteria">Criteria expression used to update records to update.</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the update runs in.</param>
	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim returnValue As Integer = Update(b_loaninterestrule, criteria, transaction, String.Empty)
		Return returnValue
	End Function

	''' <summary>
	''' Updates only the columns whose nullable fields have a value, so a field left as Nothing
	''' keeps its current value in the database; it returns the number of rows affected, or 0 when
	''' there is nothing to set.
	''' </summary>
	Public Shared Function Update(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlQuery As New System.Text.StringBuilder()

		' Each block adds one "column = placeholder" pair, with a comma only when the builder
		' already holds a pair; for example, only AccountHeadId and IsConsiderReceivable set gives
		' "AccountHeadId = @AccountHeadId, IsConsiderReceivable = @IsConsiderReceivable".
		If b_loaninterestrule.AccountHeadId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If

		If b_loaninterestrule.IsConsiderUnApplied.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("IsConsiderUnApplied = {0}", db.BuildParameterName("IsConsiderUnApplied"))
		End If

		If b_loaninterestrule.IsConsiderReceivable.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("IsConsiderReceivable = {0}", db.BuildParameterName("IsConsiderReceivable"))
		End If

		If b_loaninterestrule.ReceivablePrinciple.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("ReceivablePrinciple = {0}", db.BuildParameterName("ReceivablePrinciple"))
		End If

		If b_loaninterestrule.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		' Only HasValue is checked here; a DateTime.MinValue value still gets a SET pair and is
		' turned into NULL when its parameter is added.
		If b_loaninterestrule.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If b_loaninterestrule.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If b_loaninterestrule.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' When no field has a value, the method returns 0 before any command is built or executed.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' The default WHERE matches the one row with the object's key; a criteria string is
		' appended verbatim as SQL, so it must be a valid condition on this table and cannot use
		' parameter placeholders, since none are added for it.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  LoanInterestRuleId = {0}", db.BuildParameterName("LoanInterestRuleId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If


		' The "update ... set" prefix is added last because the comma checks above rely on the
		' builder starting empty; adding it first would put a comma before the first pair.
		sqlQuery.Insert(0, "update b_LoanInterestRule set ")

		cmd = db.GetSqlStringCommand(sqlQuery.ToString())

		' Parameters are added under the same HasValue conditions as the SET pairs, so each
		' placeholder in the text has exactly one matching parameter.
		If b_loaninterestrule.AccountHeadId.HasValue Then
			' Int32.MinValue works as a marker for "set to NULL", because a Nothing field is
			' skipped rather than cleared; for example AccountHeadId = Int32.MinValue writes NULL
			' into that column.
			If b_loaninterestrule.AccountHeadId.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_loaninterestrule.AccountHeadId)
			End If
		End If

		' The Boolean fields have no such marker, so a value of True or False is always written,
		' and Update cannot set these columns to NULL.
		If b_loaninterestrule.IsConsiderUnApplied.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsConsiderUnApplied"), DbType.Boolean, b_loaninterestrule.IsConsiderUnApplied)
		End If

		If b_loaninterestrule.IsConsiderReceivable.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsConsiderReceivable"), DbType.Boolean, b_loaninterestrule.IsConsiderReceivable)
		End If

		If b_loaninterestrule.ReceivablePrinciple.HasValue Then
			If b_loaninterestrule.ReceivablePrinciple.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("ReceivablePrinciple"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ReceivablePrinciple"), DbType.Int32, b_loaninterestrule.ReceivablePrinciple)
			End If
		End If

		If b_loaninterestrule.CreatedBy.HasValue Then
			If b_loaninterestrule.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_loaninterestrule.CreatedBy)
			End If
		End If

		If b_loaninterestrule.CreatedOn.HasValue Then
			If b_loaninterestrule.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_loaninterestrule.CreatedOn)
			End If
		End If

		If b_loaninterestrule.LastModifiedBy.HasValue Then
			If b_loaninterestrule.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_loaninterestrule.LastModifiedBy)
			End If
		End If

		If b_loaninterestrule.LastModifiedOn.HasValue Then
			If b_loaninterestrule.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_loaninterestrule.LastModifiedOn)
			End If
		End If

		' The key parameter is added only when the default WHERE clause that refers to it was
		' used; LoanInterestRuleId itself is never in the SET list.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("LoanInterestRuleId"), DbType.Int32, b_loaninterestrule.LoanInterestRuleId)
		End If

		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the affected row count: 1 for a key match, 0 when no row
				' has that key, and possibly more with criteria.
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	''' <summary>
	''' Deletes a record from the b_LoanInterestRule table by a composite primary key.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	Public Shared Function Delete(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule) As Integer
		' Nothing for criteria makes the core Delete remove the row whose LoanInterestRuleId
		' matches the object's.
		Dim returnValue As Integer = Delete(b_loaninterestrule, Nothing, Nothing, String.Empty)
		Return returnValue
	End Function

	''' <summary>
	''' Deletes a record from the b_LoanInterestRule table by a composite primary key.
	''' </summary>
	''' <param name="b_loaninterestrule">The Pelravia.Bank.Model.b_LoanInterestRule object to be updated.</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the update runs in.</param>
	Public Shared Function Delete(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim returnValue As Integer = Delete(b_loaninterestrule, Nothing, transaction, String.Empty)
		Return returnValue
	End Function

	Public Shared Function Delete(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Delete(b_loaninterestrule, Nothing, transaction, connectionStringName)
		Return returnValue
	End Function
	''' <summary>
	''' Deletes records from the b_LoanInterestRule table.
	''' </summary>
	''' <param name="criteria">Criteria expression used to delete records to delete.</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		' These criteria overloads pass Nothing for the object, so the criteria must not be empty;
		' with an empty string the core Delete reads the key from the Nothing object.
		Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return returnValue
	End Function

	''' <summary>
	''' Deletes records from the b_LoanInterestRule table.
	''' </summary>
	''' <param name="criteria">Criteria expression used to delete records to be deleted.</param>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return returnValue
	End Function

	''' <summary>
	''' Deletes records from the b_LoanInterestRule table.
	''' </summary>
	''' <param name="criteria">Criteria expression used to delete records to be deleted.</param>
	''' <param name="transaction">The System.Data.Common.DbTransaction that the update runs in.</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return returnValue
	End Function

	''' <summary>
	''' Removes either the single row matching the object's key or every row matching the criteria,
	''' and returns how many rows were removed.
	''' </summary>
	Public Shared Function Delete(ByVal b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlQuery As New System.Text.StringBuilder()
		sqlQuery.AppendFormat("delete from b_LoanInterestRule")

		' As in Update, the criteria text is appended verbatim after " where "; for example
		' "AccountHeadId = 7" deletes every rule for that account head.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where LoanInterestRuleId =  {0}", db.BuildParameterName("LoanInterestRuleId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sqlQuery.ToString())

		' The object is used only on this branch, so it may be Nothing only when criteria is
		' non-empty.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("LoanInterestRuleId"), DbType.Int32, b_loaninterestrule.LoanInterestRuleId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves records from the b_LoanInterestRule table by a variety of criteria.
	''' </summary>
	''' <param name="criteria">retrieve records on the basis of condition specified in criteria.</param>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		' Without criteria the query returns every row in the table; with criteria, the text is
		' appended as-is after " where ".
		Dim query As String = "select * from b_LoanInterestRule"
		If Not String.IsNullOrEmpty(criteria) Then
			query += " where " + criteria
		End If
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim rdr As IDataReader = Nothing
		Try
			' No transaction is used here, so reads cannot see uncommitted changes from a caller's
			' open transaction on another connection.
			rdr = db.ExecuteReader(CommandType.Text, query)
			' BuildList reads the whole result before the Finally block runs, so closing the
			' reader afterwards does not cut the list short.
			Return BuildList(rdr)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed on both success and failure, which also releases the connection
			' the reader was holding.
			If rdr IsNot Nothing AndAlso rdr.IsClosed = False Then
				rdr.Close()
			End If

		End Try
	End Function


	''' <summary>
	''' Gets a collection of all Pelravia.Bank.Model.b_LoanInterestRule object.
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		' Two empty strings mean no WHERE clause and the default connection, so this returns the
		' whole table.
		Dim b_loaninterestruleCollection As List(Of Pelravia.Bank.Model.b_LoanInterestRule) = Retrieve(String.Empty, String.Empty)

		Return b_loaninterestruleCollection
	End Function

	''' <summary>
	''' Retrieves records from table by a variety of criteria.
	''' </summary>
	''' <param name="criteria">retrieve records on the basis of condition specified in criteria.</param>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		Dim b_loaninterestruleCollection As List(Of Pelravia.Bank.Model.b_LoanInterestRule) = Retrieve(criteria, String.Empty)
		Return b_loaninterestruleCollection
	End Function

	''' <summary>
	''' Retrieves a b_LoanInterestRule object by a composite primary key.
	''' </summary>
	''' <param name="connectionStringName">The name of the databaseconnection string from configuration file</param>
	Public Shared Function RetrieveByKey(ByVal loaninterestruleid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_LoanInterestRule
		' The integer key is formatted into the criteria text; for example 42 gives
		' "LoanInterestRuleId = 42", and an integer formats to only digits and an optional minus
		' sign.
		Dim b_loaninterestruleCollection As List(Of Pelravia.Bank.Model.b_LoanInterestRule) = Retrieve(String.Format("LoanInterestRuleId = {0}", loaninterestruleid), connectionStringName)

		' A missing key gives Nothing rather than an exception; if more than one row matched, only
		' the first would be returned.
		If b_loaninterestruleCollection.Count = 0 Then
			Return Nothing
		End If

		Return b_loaninterestruleCollection(0)
	End Function

	''' <summary>
	''' Retrieves a b_LoanInterestRule object by a composite primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal loaninterestruleid As Int32) As Pelravia.Bank.Model.b_LoanInterestRule
		' Despite its name, the local holds one object or Nothing, not a collection.
		Dim b_loaninterestruleCollection As Pelravia.Bank.Model.b_LoanInterestRule = RetrieveByKey(loaninterestruleid, String.Empty)
		Return b_loaninterestruleCollection
	End Function


	''' <summary>
	''' Builds a collection of Pelravia.Bank.Model.b_LoanInterestRule objects.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		' Maps each row of the reader to a new model object by column name, so the query must
		' return a column for each name read here; the reader is left open for the caller to
		' close.
		Dim pResult As New List(Of Pelravia.Bank.Model.b_LoanInterestRule)

		While dataReader.Read()
			Dim m_b_LoanInterestRule As New Pelravia.Bank.Model.b_LoanInterestRule()
			' A DBNull column is skipped, so the matching property keeps the default it has on a
			' new object.
			If Not IsDBNull(dataReader("LoanInterestRuleId")) Then
				m_b_LoanInterestRule.LoanInterestRuleId = CType(dataReader("LoanInterestRuleId"), Int32)
			End If
			If Not IsDBNull(dataReader("AccountHeadId")) Then
				m_b_LoanInterestRule.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
			End If
			If Not IsDBNull(dataReader("IsConsiderUnApplied")) Then
				m_b_LoanInterestRule.IsConsiderUnApplied = CType(dataReader("IsConsiderUnApplied"), Boolean)
			End If
			If Not IsDBNull(dataReader("IsConsiderReceivable")) Then
				m_b_LoanInterestRule.IsConsiderReceivable = CType(dataReader("IsConsiderReceivable"), Boolean)
			End If
			If Not IsDBNull(dataReader("ReceivablePrinciple")) Then
				m_b_LoanInterestRule.ReceivablePrinciple = CType(dataReader("ReceivablePrinciple"), Int32)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				m_b_LoanInterestRule.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				m_b_LoanInterestRule.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				m_b_LoanInterestRule.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				m_b_LoanInterestRule.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If
			' The list keeps the reader's row order; an empty result gives an empty list, not
			' Nothing.
			pResult.Add(m_b_LoanInterestRule)
		End While

		Return pResult

	End Function


	''' <summary>
	''' Copies each DataTable row into a model object through reflection, matching each public
	''' property to the column with the same name; unlike Retrieve, a table with no rows gives
	''' Nothing, not an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim b_loaninterestruleList As New List(Of Pelravia.Bank.Model.b_LoanInterestRule)
		' This first instance is used only to read the property list once; a new object is created
		' for each row below.
		Dim b_loaninterestrule As New Pelravia.Bank.Model.b_LoanInterestRule()
		Dim myPropertyInfo() As PropertyInfo

		myPropertyInfo = b_loaninterestrule.GetType().GetProperties()
		Dim dr As DataRow
		Dim i As Integer
		For i = 0 To dt.Rows.Count - 1 Step 1
			dr = dt.Rows(i)
			b_loaninterestrule = New Pelravia.Bank.Model.b_LoanInterestRule()
			For Each pi As PropertyInfo In myPropertyInfo
				' Every public property must have a same-named column in the table; a DBNull cell
				' sets the property to Nothing, which leaves a nullable property with no value.
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(b_loaninterestrule, Nothing, Nothing)
				Else
					' The cell value is assigned without conversion, so each column's type must be
					' assignable to its property's type, for example an Int32 cell for a
					' Nullable(Of Int32) property.
					pi.SetValue(b_loaninterestrule, dr(pi.Name), Nothing)
				End If
			Next
			b_loaninterestruleList.Add(b_loaninterestrule)
		Next i
		b_loaninterestrule = Nothing
		myPropertyInfo = Nothing
		Return b_loaninterestruleList
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the model and one row per object,
	''' the reverse of ToListOfObjects; an empty list gives Nothing, not an empty table.
	''' </summary>
	Public Shared Function ToDataTable(ByVal b_loaninterestruleList As List(Of Pelravia.Bank.Model.b_LoanInterestRule)) As DataTable
		If b_loaninterestruleList.Count = 0 Then
			Return Nothing
		End If

		' Columns come from the first object's type; every item must be that same type, because
		' the same PropertyInfo array reads each of them.
		Dim myPropertyInfo() As PropertyInfo = b_loaninterestruleList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		Dim col As Integer = 0
		While col < myPropertyInfo.Length
			Dim pi As PropertyInfo = myPropertyInfo(col)
			If pi.PropertyType.IsGenericType Then
				' A DataColumn cannot have a Nullable type, so the underlying type is taken from
				' the type name: "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after
				' the Substring and "System.Int32" once the brackets are removed, and it is
				' resolved case-insensitively without throwing.
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If

			col = col + 1
		End While
		Dim b_loaninterestrule As Pelravia.Bank.Model.b_LoanInterestRule
		Dim dr As DataRow
		Dim recCount As Int32 = 0
		While recCount < b_loaninterestruleList.Count
			b_loaninterestrule = b_loaninterestruleList(recCount)
			dr = dt.NewRow()
			For Each pi As PropertyInfo In myPropertyInfo
				' A property with no value gives DBNull in its cell, because a DataRow cell cannot
				' hold Nothing; any other value is copied as it is.
				If pi.GetValue(b_loaninterestrule, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(b_loaninterestrule, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			recCount = recCount + 1
		End While
		dr = Nothing
		myPropertyInfo = Nothing
		Return dt
	End Function

End Class
End Namespace
