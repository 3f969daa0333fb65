Imports System
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Data.SqlTypes
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Provides static insert, update, delete and select operations for the
''' x_AgentClientAccountCloseMapping table, plus reflection-based conversion between its model
''' objects and DataTables. Each group of overloads passes default arguments to one full-signature
''' method. That method picks a Database from the given connection string name, or from
''' ConfigManager.ConnectionStringName when none is given. It then builds parameterised SQL text,
''' and runs it either on its own connection or inside the caller's DbTransaction. Criteria strings
''' are raw SQL fragments placed after "where", and they replace the key match. Rows read back go
''' through BuildList into model objects.
''' </summary>
Public Class x_AgentClientAccountCloseMappingDalc 

#Region " Insert Method(s) "
    ''' <summary>
    ''' Inserts using the default connection with no transaction; the generated key is read into a
    ''' local and then discarded, so use a ByRef overload when the new id is needed.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)

		Dim iAgentClientAccountCloseMappingId As Integer = 0
        Insert(x_agentclientaccountclosemapping, Nothing, String.Empty, iAgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Same as the plain insert, but against the named connection string; an empty name falls back
    ''' to the configured default in the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal connectionStringName As String)

		Dim iAgentClientAccountCloseMappingId as Integer = 0
        Insert(x_agentclientaccountclosemapping, Nothing, connectionStringName, iAgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Inserts on the default connection and writes the identity value generated by the database
    ''' back into the caller's variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByRef AgentClientAccountCloseMappingId as Integer)
        Insert(x_agentclientaccountclosemapping, Nothing, String.Empty, AgentClientAccountCloseMappingId)
    End Sub


    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal connectionStringName As String, ByRef AgentClientAccountCloseMappingId as Integer)

        Insert(x_agentclientaccountclosemapping, Nothing, connectionStringName, AgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Inserts inside the caller's transaction on the default connection and returns the new key
    ''' through the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction, ByRef AgentClientAccountCloseMappingId as Integer)
        Insert(x_agentclientaccountclosemapping, transaction, String.Empty, AgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Inserts inside the caller's transaction using the named connection string; the generated key
    ''' is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim iAgentClientAccountCloseMappingId as Integer = 0
        Insert(x_agentclientaccountclosemapping, transaction, connectionStringName, iAgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Inserts inside the caller's transaction on the default connection, discarding the generated
    ''' key.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction)

		Dim iAgentClientAccountCloseMappingId As Integer = 0
        Insert(x_agentclientaccountclosemapping, transaction, String.Empty, iAgentClientAccountCloseMappingId)
    End Sub


    ''' <summary>
    ''' Full insert: builds one INSERT batch covering all fifteen data columns, binds every column
    ''' (NULL where the model has no value), runs it, and returns the new identity value through the
    ''' ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentClientAccountCloseMappingId as Integer)

        Dim db As Database
        ' Nothing and an empty string are treated alike, so every overload that passes
        ' String.Empty ends up on ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim value As Object
		Dim strSql as StringBuilder = new StringBuilder()

		' The key column AgentClientAccountCloseMappingId is not listed; its value comes back from
		' scope_identity instead.
		strSql.Append("insert into x_AgentClientAccountCloseMapping(")
		' Column order here must match the placeholder order in the values list below, because the
		' two lists pair up by position.
		strSql.Append("[AgentClientId], [TransactionId], [InterestAmount], [PenaltyAmount], [AmountCash], [AmountTransfer], [AccountIdToTransfer], [AccountHeadId], [AccountId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TransactionDate], [PendingTrfAmount]")
		strSql.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, so on SQL Server this
		' placeholder reads @AgentClientId; the same call is repeated when the parameter is added,
		' so the two names always agree.
		strSql.AppendFormat("{0}", db.BuildParameterName("AgentClientId"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("TransactionId"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("InterestAmount"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("PenaltyAmount"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("AmountCash"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("AmountTransfer"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("AccountIdToTransfer"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
		strSql.AppendFormat(",{0}", db.BuildParameterName("PendingTrfAmount"))
		strSql.Append(")")

		' Appending scope_identity to the same batch makes ExecuteScalar return the identity
		' generated by this insert rather than by any other statement.
		strSql.Append(" select scope_identity()")
        sqlCommand = db.GetSqlStringCommand(strSql.ToString())

		' Unlike Update, every column is bound here, so a property without a value is written as
		' NULL rather than left out.
		If x_agentclientaccountclosemapping.AgentClientId.HasValue Then
			value = x_agentclientaccountclosemapping.AgentClientId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, value)

		If x_agentclientaccountclosemapping.TransactionId.HasValue Then
			value = x_agentclientaccountclosemapping.TransactionId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionId"), DbType.Int32, value)

		If x_agentclientaccountclosemapping.InterestAmount.HasValue Then
			value = x_agentclientaccountclosemapping.InterestAmount
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, value)

		If x_agentclientaccountclosemapping.PenaltyAmount.HasValue Then
			value = x_agentclientaccountclosemapping.PenaltyAmount
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("PenaltyAmount"), DbType.Decimal, value)

		If x_agentclientaccountclosemapping.AmountCash.HasValue Then
			value = x_agentclientaccountclosemapping.AmountCash
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AmountCash"), DbType.Decimal, value)

		If x_agentclientaccountclosemapping.AmountTransfer.HasValue Then
			value = x_agentclientaccountclosemapping.AmountTransfer
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AmountTransfer"), DbType.Decimal, value)

		If x_agentclientaccountclosemapping.AccountIdToTransfer.HasValue Then
			value = x_agentclientaccountclosemapping.AccountIdToTransfer
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AccountIdToTransfer"), DbType.Int32, value)

		If x_agentclientaccountclosemapping.AccountHeadId.HasValue Then
			value = x_agentclientaccountclosemapping.AccountHeadId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

		If x_agentclientaccountclosemapping.AccountId.HasValue Then
			value = x_agentclientaccountclosemapping.AccountId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, value)

		If x_agentclientaccountclosemapping.CreatedBy.HasValue Then
			value = x_agentclientaccountclosemapping.CreatedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

		' DateTime.MinValue is treated like no value and stored as NULL; the integer and decimal
		' columns have no such sentinel check in this method, so Int32.MinValue or
		' Decimal.MinValue would be stored as is.
		If x_agentclientaccountclosemapping.CreatedOn.HasValue AndAlso x_agentclientaccountclosemapping.CreatedOn.Value <> DateTime.MinValue Then
			value = x_agentclientaccountclosemapping.CreatedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

		If x_agentclientaccountclosemapping.LastModifiedBy.HasValue Then
			value = x_agentclientaccountclosemapping.LastModifiedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

		' Same MinValue rule as CreatedOn: a LastModifiedOn equal to DateTime.MinValue becomes
		' NULL.
		If x_agentclientaccountclosemapping.LastModifiedOn.HasValue AndAlso x_agentclientaccountclosemapping.LastModifiedOn.Value <> DateTime.MinValue Then
			value = x_agentclientaccountclosemapping.LastModifiedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

		' Same MinValue rule for TransactionDate.
		If x_agentclientaccountclosemapping.TransactionDate.HasValue AndAlso x_agentclientaccountclosemapping.TransactionDate.Value <> DateTime.MinValue Then
			value = x_agentclientaccountclosemapping.TransactionDate
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, value)

		If x_agentclientaccountclosemapping.PendingTrfAmount.HasValue Then
			value = x_agentclientaccountclosemapping.PendingTrfAmount
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("PendingTrfAmount"), DbType.Decimal, value)

        ' With no transaction the Database object opens its own connection; with one, the command
        ' runs on the transaction's connection so it commits or rolls back with the caller's other
        ' work.
        Try
            If transaction Is Nothing Then
                ' scope_identity yields a numeric value, and CInt converts it to the integer key;
                ' if the insert throws, the ByRef argument keeps whatever value it had on entry.
                AgentClientAccountCloseMappingId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                AgentClientAccountCloseMappingId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a transaction's connection
            ' must stay open until the caller commits or rolls back.
            If transaction Is Nothing Then
                If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region


#Region " Update Method(s) "

    ''' <summary>
    ''' Updates the row whose key equals the model's AgentClientAccountCloseMappingId, using the
    ''' default connection and no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping) As Integer

        Return Update(x_agentclientaccountclosemapping, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Key-based update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction) As Integer

        Return Update(x_agentclientaccountclosemapping, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Key-based update inside the caller's transaction, against the named connection string.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(x_agentclientaccountclosemapping, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates every row matched by the raw criteria fragment instead of the key; all matched rows
    ''' receive the same set of values.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal criteria As String) As Integer

        Return Update(x_agentclientaccountclosemapping, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Criteria-based update against the named connection string.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(x_agentclientaccountclosemapping, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' Criteria-based update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(x_agentclientaccountclosemapping, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Full update: builds a SET list from only the properties that have values, adds a key or
    ''' criteria WHERE clause, binds the matching parameters, and returns the number of rows
    ''' affected.
    ''' </summary>
    Public Shared Function Update(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand

        Dim strSql As StringBuilder = new StringBuilder()

		' A property that is Nothing is left out of the SET list, so its column keeps its stored
		' value; a comma goes before every item except the first. Example: with only AccountId and
		' PendingTrfAmount set, the text becomes "AccountId = @AccountId, PendingTrfAmount =
		' @PendingTrfAmount".
		if x_agentclientaccountclosemapping.AgentClientId.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
		End if
		if x_agentclientaccountclosemapping.TransactionId.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
		End if
		if x_agentclientaccountclosemapping.InterestAmount.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
		End if
		if x_agentclientaccountclosemapping.PenaltyAmount.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("PenaltyAmount = {0}", db.BuildParameterName("PenaltyAmount"))
		End if
		if x_agentclientaccountclosemapping.AmountCash.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AmountCash = {0}", db.BuildParameterName("AmountCash"))
		End if
		if x_agentclientaccountclosemapping.AmountTransfer.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AmountTransfer = {0}", db.BuildParameterName("AmountTransfer"))
		End if
		if x_agentclientaccountclosemapping.AccountIdToTransfer.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AccountIdToTransfer = {0}", db.BuildParameterName("AccountIdToTransfer"))
		End if
		if x_agentclientaccountclosemapping.AccountHeadId.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End if
		if x_agentclientaccountclosemapping.AccountId.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
		End if
		if x_agentclientaccountclosemapping.CreatedBy.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End if
		' CreatedOn enters the SET list whenever it has a value, even DateTime.MinValue; that case
		' is bound as NULL further down.
		if x_agentclientaccountclosemapping.CreatedOn.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End if
		if x_agentclientaccountclosemapping.LastModifiedBy.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End if
		if x_agentclientaccountclosemapping.LastModifiedOn.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End if
		if x_agentclientaccountclosemapping.TransactionDate.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End if
		if x_agentclientaccountclosemapping.PendingTrfAmount.HasValue	Then
			if Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
			strSql.AppendFormat("PendingTrfAmount = {0}", db.BuildParameterName("PendingTrfAmount"))
		End if

        ' When no property has a value there is nothing to set, so 0 is returned without opening a
        ' connection, just as if no row matched.
        If strSql.Length = 0 Then
            Return 0
        End If

        ' An empty criteria targets the single row with the model's key; a non-empty criteria is
        ' written verbatim after "where", and the key property is then ignored.
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat("  where  AgentClientAccountCloseMappingId = {0}", db.BuildParameterName("AgentClientAccountCloseMappingId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted only after the SET list is complete, because the emptiness
        ' check above depends on the builder holding nothing but SET items.
        strSql.Insert(0, "update x_AgentClientAccountCloseMapping set ")
        sqlCommand = db.GetSqlStringCommand(strSql.ToString())

		' Parameters are added under the same HasValue tests used for the SET list, so every
		' placeholder has exactly one parameter. The MinValue sentinel is how a caller sets a
		' column to NULL, since Nothing skips it. Example: AccountId = Int32.MinValue produces
		' "AccountId = @AccountId" bound to DBNull.
		If x_agentclientaccountclosemapping.AgentClientId.HasValue Then
			If x_agentclientaccountclosemapping.AgentClientId = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, x_agentclientaccountclosemapping.AgentClientId)
			End If
		End If

		If x_agentclientaccountclosemapping.TransactionId.HasValue Then
			If x_agentclientaccountclosemapping.TransactionId = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionId"), DbType.Int32, x_agentclientaccountclosemapping.TransactionId)
			End If
		End If

		' Decimal.MinValue is the NULL sentinel for the amount columns, following the same rule as
		' the integer ones.
		If x_agentclientaccountclosemapping.InterestAmount.HasValue Then
			If x_agentclientaccountclosemapping.InterestAmount = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_agentclientaccountclosemapping.InterestAmount)
			End If
		End If

		If x_agentclientaccountclosemapping.PenaltyAmount.HasValue Then
			If x_agentclientaccountclosemapping.PenaltyAmount = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("PenaltyAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("PenaltyAmount"), DbType.Decimal, x_agentclientaccountclosemapping.PenaltyAmount)
			End If
		End If

		If x_agentclientaccountclosemapping.AmountCash.HasValue Then
			If x_agentclientaccountclosemapping.AmountCash = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AmountCash"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AmountCash"), DbType.Decimal, x_agentclientaccountclosemapping.AmountCash)
			End If
		End If

		If x_agentclientaccountclosemapping.AmountTransfer.HasValue Then
			If x_agentclientaccountclosemapping.AmountTransfer = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AmountTransfer"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AmountTransfer"), DbType.Decimal, x_agentclientaccountclosemapping.AmountTransfer)
			End If
		End If

		If x_agentclientaccountclosemapping.AccountIdToTransfer.HasValue Then
			If x_agentclientaccountclosemapping.AccountIdToTransfer = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountIdToTransfer"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountIdToTransfer"), DbType.Int32, x_agentclientaccountclosemapping.AccountIdToTransfer)
			End If
		End If

		If x_agentclientaccountclosemapping.AccountHeadId.HasValue Then
			If x_agentclientaccountclosemapping.AccountHeadId = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_agentclientaccountclosemapping.AccountHeadId)
			End If
		End If

		If x_agentclientaccountclosemapping.AccountId.HasValue Then
			If x_agentclientaccountclosemapping.AccountId = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_agentclientaccountclosemapping.AccountId)
			End If
		End If

		If x_agentclientaccountclosemapping.CreatedBy.HasValue Then
			If x_agentclientaccountclosemapping.CreatedBy = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_agentclientaccountclosemapping.CreatedBy)
			End If
		End If

		' DateTime.MinValue is the NULL sentinel for date columns, matching how Insert stores it.
		If x_agentclientaccountclosemapping.CreatedOn.HasValue Then
			If x_agentclientaccountclosemapping.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_agentclientaccountclosemapping.CreatedOn)
			End If
		End If

		If x_agentclientaccountclosemapping.LastModifiedBy.HasValue Then
			If x_agentclientaccountclosemapping.LastModifiedBy = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_agentclientaccountclosemapping.LastModifiedBy)
			End If
		End If

		If x_agentclientaccountclosemapping.LastModifiedOn.HasValue Then
			If x_agentclientaccountclosemapping.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_agentclientaccountclosemapping.LastModifiedOn)
			End If
		End If

		If x_agentclientaccountclosemapping.TransactionDate.HasValue Then
			If x_agentclientaccountclosemapping.TransactionDate = DateTime.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_agentclientaccountclosemapping.TransactionDate)
			End If
		End If

		If x_agentclientaccountclosemapping.PendingTrfAmount.HasValue Then
			If x_agentclientaccountclosemapping.PendingTrfAmount = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("PendingTrfAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("PendingTrfAmount"), DbType.Decimal, x_agentclientaccountclosemapping.PendingTrfAmount)
			End If
		End If

        ' The key parameter is bound only when the WHERE clause uses it; with a criteria fragment
        ' the text holds no key placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AgentClientAccountCloseMappingId"), DbType.Int32, x_agentclientaccountclosemapping.AgentClientAccountCloseMappingId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed, which is 0 when no row
                ' matches the key or criteria.
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, a caller-supplied transaction keeps its connection open, so only a
            ' connection this method owns is closed.
            If transaction Is Nothing Then
                If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Deleted Method(s) "

    ''' <summary>
    ''' Deletes the row whose key equals the model's AgentClientAccountCloseMappingId, using the
    ''' default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping) As Integer

        Return Delete(x_agentclientaccountclosemapping, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction) As Integer

        Return Delete(x_agentclientaccountclosemapping, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Key-based delete inside the caller's transaction, against the named connection string.
    ''' </summary>
    Public Shared Function Delete(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(x_agentclientaccountclosemapping, Nothing, transaction, connectionStringName)

    End Function


    ''' <summary>
    ''' Deletes every row matched by the raw criteria fragment; no model is needed, so Nothing is
    ''' passed for it.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Criteria-based delete against the named connection string.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Full delete: uses either a key match taken from the model or the caller's criteria, and
    ''' returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim strSql As StringBuilder = new StringBuilder()

        strSql.AppendFormat("delete from x_AgentClientAccountCloseMapping")

        ' When criteria is empty the model must not be Nothing, because its key is read when the
        ' parameter is bound below.
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where AgentClientAccountCloseMappingId =  {0}", db.BuildParameterName("AgentClientAccountCloseMappingId") )
        Else
            ' The criteria text follows "where" verbatim and must be a complete condition, for
            ' example "AccountId = 7".
            strSql.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(strSql.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AgentClientAccountCloseMappingId"), DbType.Int32, x_agentclientaccountclosemapping.AgentClientAccountCloseMappingId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the count of deleted rows, which is 0 when nothing matched.
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Select Method(s) "

    ''' <summary>
    ''' Reads all columns of the matching rows and maps them through BuildList; an empty criteria
    ''' returns every row in the table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)

        Dim sSql As String = "select * from x_AgentClientAccountCloseMapping"

        If Not String.IsNullOrEmpty(criteria) Then
            ' Example: criteria "AccountId = 5" gives "select * from
            ' x_AgentClientAccountCloseMapping where AccountId = 5".
            sSql &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' This overload of ExecuteReader manages its own connection; closing the reader in
            ' Finally releases it even if BuildList throws part way.
            dataReader = db.ExecuteReader(CommandType.Text, sSql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Returns every row of the table on the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)
        Return Retrieve(String.Empty, String.Empty)
    End Function


    ''' <summary>
    ''' Criteria-based read on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Formats the integer key into a criteria string. Example: 42 gives
    ''' "AgentClientAccountCloseMappingId = 42". Returns the first mapped row, or Nothing when none
    ''' exists.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal agentclientaccountclosemappingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping

        Dim colX_AgentClientAccountCloseMapping As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping) = Retrieve(String.Format("AgentClientAccountCloseMappingId = {0}", agentclientaccountclosemappingid), connectionStringName)

        If colX_AgentClientAccountCloseMapping.Count = 0 Then
            Return Nothing
        Else
            Return colX_AgentClientAccountCloseMapping(0)
        End If

    End Function


    ''' <summary>
    ''' Key lookup on the default connection; returns Nothing when the key is absent.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal agentclientaccountclosemappingid As Integer) As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping
        Return RetrieveByKey(agentclientaccountclosemappingid,String.Empty)
    End Function


	''' <summary>
	''' Turns each reader row into a new model object, in reader order; an empty reader yields an
	''' empty list, not Nothing.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)

	    Dim colX_AgentClientAccountCloseMapping As New List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)
	    Dim obj As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping

	    While dataReader.Read()

            obj = New Pelravia.Bank.Model.x_AgentClientAccountCloseMapping
			' A NULL column is skipped, so the property keeps the value a new model starts with.
			' Every named column must be present in the result set, or the reader's indexer
			' throws.
			if Not IsDBNull(dataReader("AgentClientAccountCloseMappingId")) Then obj.AgentClientAccountCloseMappingId = CInt(dataReader("AgentClientAccountCloseMappingId"))
			if Not IsDBNull(dataReader("AgentClientId")) Then obj.AgentClientId = CInt(dataReader("AgentClientId"))
			if Not IsDBNull(dataReader("TransactionId")) Then obj.TransactionId = CInt(dataReader("TransactionId"))
			if Not IsDBNull(dataReader("InterestAmount")) Then obj.InterestAmount = CDec(dataReader("InterestAmount"))
			if Not IsDBNull(dataReader("PenaltyAmount")) Then obj.PenaltyAmount = CDec(dataReader("PenaltyAmount"))
			if Not IsDBNull(dataReader("AmountCash")) Then obj.AmountCash = CDec(dataReader("AmountCash"))
			if Not IsDBNull(dataReader("AmountTransfer")) Then obj.AmountTransfer = CDec(dataReader("AmountTransfer"))
			if Not IsDBNull(dataReader("AccountIdToTransfer")) Then obj.AccountIdToTransfer = CInt(dataReader("AccountIdToTransfer"))
			if Not IsDBNull(dataReader("AccountHeadId")) Then obj.AccountHeadId = CInt(dataReader("AccountHeadId"))
			if Not IsDBNull(dataReader("AccountId")) Then obj.AccountId = CInt(dataReader("AccountId"))
			if Not IsDBNull(dataReader("CreatedBy")) Then obj.CreatedBy = CInt(dataReader("CreatedBy"))
			' CDate converts the stored date; the reader does not apply the DateTime.MinValue rule
			' used when writing.
			if Not IsDBNull(dataReader("CreatedOn")) Then obj.CreatedOn = CDate(dataReader("CreatedOn"))
			if Not IsDBNull(dataReader("LastModifiedBy")) Then obj.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			if Not IsDBNull(dataReader("LastModifiedOn")) Then obj.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			if Not IsDBNull(dataReader("TransactionDate")) Then obj.TransactionDate = CDate(dataReader("TransactionDate"))
			if Not IsDBNull(dataReader("PendingTrfAmount")) Then obj.PendingTrfAmount = CDec(dataReader("PendingTrfAmount"))

            colX_AgentClientAccountCloseMapping.Add(obj)

        End While

        Return colX_AgentClientAccountCloseMapping

    End Function


#End Region

#Region " Build Methods "

    ''' <summary>
    ''' Builds model objects from a DataTable by matching each public property to the column of the
    ''' same name.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)

        ' A table with no rows returns Nothing rather than an empty list, so callers must check
        ' for Nothing.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim listX_AgentClientAccountCloseMapping As New List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)
        ' This first instance serves only to read the property list once; each row gets its own
        ' new object below.
        Dim obj As New Pelravia.Bank.Model.x_AgentClientAccountCloseMapping
        Dim objPropertyInfo As PropertyInfo() = obj.GetType().GetProperties()
        Dim dr As DataRow
        For index As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            obj = New Pelravia.Bank.Model.x_AgentClientAccountCloseMapping()
            For Each pi As PropertyInfo In objPropertyInfo
                ' Every public property of the model needs a same-named column in the table, or
                ' the row indexer throws.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(obj, Nothing, Nothing)
                Else
                    ' The cell value is assigned as is, so the column's type must be assignable to
                    ' the property's type, or SetValue throws.
                    pi.SetValue(obj, dr(pi.Name), Nothing)
                End If
            Next
            listX_AgentClientAccountCloseMapping.Add(obj)
        Next
        obj = Nothing
        objPropertyInfo = Nothing
        Return listX_AgentClientAccountCloseMapping

    End Function


    ''' <summary>
    ''' Builds a DataTable with one column per public property of the model, then adds one row per
    ''' list item in list order.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_agentclientaccountclosemappingList As List(Of Pelravia.Bank.Model.x_AgentClientAccountCloseMapping)) As DataTable

        ' An empty list returns Nothing instead of a table with columns but no rows.
        If x_agentclientaccountclosemappingList.Count = 0 Then Return Nothing
        ' Column definitions are taken from the first element's runtime type, and every later
        ' element is read with the same property list.
        Dim listPropertyInfo As PropertyInfo() =x_agentclientaccountclosemappingList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim index As Integer = 0
        While index < listPropertyInfo.Length
            Dim pi As PropertyInfo = listPropertyInfo(index)
            ' Generic property types are unwrapped to the type named inside the brackets. Example:
            ' "System.Nullable`1[System.Int32]" becomes "System.Int32", looked up
            ' case-insensitively without throwing, so a nullable Integer gets an Int32 column.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            index += 1
        End While

        index = 0
        Dim dr As DataRow
        While index < x_agentclientaccountclosemappingList.Count
            dr = dt.NewRow
            Dim x_agentclientaccountclosemapping As Pelravia.Bank.Model.x_AgentClientAccountCloseMapping =x_agentclientaccountclosemappingList(index)
            For Each pi As PropertyInfo In listPropertyInfo
                ' A Nothing property value is stored as DBNull, which is how a DataTable marks an
                ' empty cell.
                If pi.GetValue(x_agentclientaccountclosemapping, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(x_agentclientaccountclosemapping, Nothing)
                End If
            Next
            ' Each row is added only after all of its cells are filled from the current item.
            dt.Rows.Add(dr)
            index += 1
        End While
        dr = Nothing
        listPropertyInfo = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
