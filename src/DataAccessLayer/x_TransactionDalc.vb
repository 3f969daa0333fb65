Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' The DAL Connector  For TypeName:x_Transaction in Schema : [dbo]
	''' </summary>
	Public Class x_TransactionDalc
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction)
			' Passes the literal 0 as the ByRef key, so the identity the four-argument overload
			' assigns goes into a temporary and the caller never sees it. Use an overload that
			' takes TransactionId when the new key is needed.
			Insert(x_transaction, Nothing, String.Empty, 0)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal connectionStringName As String)
			' Same as the single-argument form, but the Database is created from the named
			' connection string entry. Nothing or an empty name falls back to the configured
			' default, and the new key is again discarded.
			Insert(x_transaction, Nothing, connectionStringName, 0)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		''' <param name="x_transaction">The x_transaction model to insert.</param>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByRef TransactionId As Integer)
			' TransactionId is passed ByRef straight through. After the call, the caller's
			' variable holds the identity value that the database produced for the inserted row.
			' Whatever it held before is overwritten.
			Insert(x_transaction, Nothing, String.Empty, TransactionId)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal connectionStringName As String, ByRef TransactionId As Integer)
			' Combines a named connection string with a ByRef key. After a successful insert the
			' caller's variable holds the new identity, read from that named database.
			Insert(x_transaction, Nothing, connectionStringName, TransactionId)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction, ByRef TransactionId As Integer)
			' Runs the insert inside the caller's open transaction and returns the new key through
			' TransactionId. The empty connection string name makes the full overload create a
			' Database from the configured default name. The command itself is executed on the
			' transaction's own connection.
			Insert(x_transaction, transaction, String.Empty, TransactionId)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			' Takes both a transaction and a connection string name, but the key is passed as the
			' literal 0, so the generated identity is not returned to the caller.
			Insert(x_transaction, transaction, connectionStringName, 0)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction)
			' Transactional insert that discards the new key. The connection is not closed
			' afterward because it belongs to the caller's transaction.
			Insert(x_transaction, transaction, String.Empty, 0)
		End Sub
		''' <summary>
		''' Inserts a x_Transaction into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TransactionId As Integer)
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			' All Insert overloads end up here. The Database created above comes from the named
			' entry when connectionStringName has text, and from the configured default name when
			' it is Nothing or empty. The command is built as parameterized SQL text rather than a
			' stored procedure call.
			Dim dbCommand As DbCommand = Nothing
			' keyValue is reused for every column. It holds either the property's value or
			' DBNull.Value, so the provider receives NULL, not a .NET Nothing, for absent data.
			Dim keyValue As Object
			Dim sqlCommand As New StringBuilder()
			' TransactionId does not appear in the column list. Its value comes back from
			' scope_identity instead. The column list and the placeholder list appended below must
			' stay in the same order, because SQL matches them by position.
			sqlCommand.Append("insert into x_Transaction(")
			' The bracketed names are the table's column names. The parameter placeholders below
			' are built from the same names, except that the GUID property maps to the column and
			' parameter both spelled Guid.
			sqlCommand.Append("[AccountId], [TokenNumber], [SlipNumber], [BatchNumber], [TransactionDate], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [EnteredBy], [PassFlag], [ContraTransactionNumber], [ChequeNumber], [ChequeDate], [ChequePaidTo], [OrgElementId], [AccountHeadId], [CashierId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [baseAccountHeadId], [Source], [InstrumentTypeId], [InstrumentId], [OtherReceivableId], [AgentClientId], [Guid], [CurrencyCode], [ConversionFactor]")
			sqlCommand.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix; with SQL Server this turns
			' AccountId into @AccountId. The same call is used again when the parameters are
			' added, so the placeholder and the parameter name always match.
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("AccountId"))
			' Each later placeholder starts with a comma, while the first one above has none. This
			' keeps the VALUES list well formed without trimming a trailing separator.
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("TokenNumber"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("SlipNumber"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("BatchNumber"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("TransactionDate"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("TransactionType"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("TransactionAmount"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ModeOfTransactionCode"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("TransactionDescriptionId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Remarks"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("EnteredBy"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("PassFlag"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ContraTransactionNumber"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ChequeNumber"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ChequeDate"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ChequePaidTo"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("OrgElementId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CashierId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("baseAccountHeadId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Source"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("InstrumentTypeId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("InstrumentId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("OtherReceivableId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("AgentClientId"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Guid"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CurrencyCode"))
			sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ConversionFactor"))
			' Closes the VALUES list. An example statement starts with: insert into
			' x_Transaction([AccountId], ...) values( @AccountId,@TokenNumber,...).
			sqlCommand.Append(")")
			' Appending a second statement to the same batch makes ExecuteScalar return the
			' identity generated by this insert in the current scope. Identities produced by
			' triggers on other tables in the same session are not returned.
			sqlCommand.Append(" select scope_identity()")
			' The SQL text is complete before any parameter is added. GetSqlStringCommand creates
			' a text command, and the parameters are attached to it by name afterwards.
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' Nullable value properties follow one pattern: a value is sent as is, and a missing
			' value becomes DBNull. Because every listed column is always written, an absent
			' property stores an explicit NULL rather than any column default.
			If x_transaction.AccountId.HasValue Then
				' Assigning a Nullable that has a value to an Object boxes the underlying Integer,
				' so the provider receives a plain Int32 for DbType.Int32.
				keyValue = x_transaction.AccountId
			Else
				keyValue = System.DBNull.Value
			End If
			' Parameters are added in the same order as the placeholders. SqlClient binds by name,
			' so the order only matters for providers that bind by position.
			database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, keyValue)
			' Reference-type string properties are tested with IsNot Nothing instead of HasValue.
			' An empty string is not Nothing, so it is stored as an empty string, not as NULL.
			If x_transaction.TokenNumber IsNot Nothing Then
				keyValue = x_transaction.TokenNumber
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TokenNumber"), DbType.String, keyValue)
			If x_transaction.SlipNumber IsNot Nothing Then
				keyValue = x_transaction.SlipNumber
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("SlipNumber"), DbType.String, keyValue)
			If x_transaction.BatchNumber.HasValue Then
				keyValue = x_transaction.BatchNumber
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("BatchNumber"), DbType.Int32, keyValue)
			' Dates are sent as stored in the model. Unlike Update, Insert makes no special case
			' for DateTime's default value, so an unset non-null date would be written as that
			' value.
			If x_transaction.TransactionDate.HasValue Then
				keyValue = x_transaction.TransactionDate
			Else
				keyValue = System.DBNull.Value
			End If
			' DbType.DateTime is used for every date column. The stored precision and range are
			' therefore those of the provider's DateTime mapping.
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, keyValue)
			If x_transaction.TransactionType.HasValue Then
				keyValue = x_transaction.TransactionType
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionType"), DbType.Int32, keyValue)
			' Amounts use DbType.Decimal. The scale actually stored depends on the column
			' definition in the table, not on this code.
			If x_transaction.TransactionAmount.HasValue Then
				keyValue = x_transaction.TransactionAmount
			Else
				keyValue = System.DBNull.Value
			End If
			' Unlike Update, Insert gives Decimal.MinValue no special meaning. A model holding it
			' would be written as that number.
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, keyValue)
			If x_transaction.ModeOfTransactionCode.HasValue Then
				keyValue = x_transaction.ModeOfTransactionCode
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, keyValue)
			If x_transaction.TransactionDescriptionId.HasValue Then
				keyValue = x_transaction.TransactionDescriptionId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, keyValue)
			If x_transaction.Remarks IsNot Nothing Then
				keyValue = x_transaction.Remarks
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, keyValue)
			' The integer columns from here down repeat the AccountId pattern. Only the property,
			' parameter name and DbType change from block to block.
			If x_transaction.EnteredBy.HasValue Then
				keyValue = x_transaction.EnteredBy
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, keyValue)
			If x_transaction.PassFlag.HasValue Then
				keyValue = x_transaction.PassFlag
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("PassFlag"), DbType.Int32, keyValue)
			If x_transaction.ContraTransactionNumber.HasValue Then
				keyValue = x_transaction.ContraTransactionNumber
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ContraTransactionNumber"), DbType.Int32, keyValue)
			If x_transaction.ChequeNumber.HasValue Then
				keyValue = x_transaction.ChequeNumber
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ChequeNumber"), DbType.Int32, keyValue)
			If x_transaction.ChequeDate.HasValue Then
				keyValue = x_transaction.ChequeDate
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ChequeDate"), DbType.DateTime, keyValue)
			' ChequePaidTo is a string like TokenNumber. Only Nothing produces NULL; an empty
			' string is written as an empty string.
			If x_transaction.ChequePaidTo IsNot Nothing Then
				keyValue = x_transaction.ChequePaidTo
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ChequePaidTo"), DbType.String, keyValue)
			If x_transaction.OrgElementId.HasValue Then
				keyValue = x_transaction.OrgElementId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, keyValue)
			If x_transaction.AccountHeadId.HasValue Then
				keyValue = x_transaction.AccountHeadId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, keyValue)
			If x_transaction.CashierId.HasValue Then
				keyValue = x_transaction.CashierId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CashierId"), DbType.Int32, keyValue)
			If x_transaction.CreatedBy.HasValue Then
				keyValue = x_transaction.CreatedBy
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, keyValue)
			If x_transaction.CreatedOn.HasValue Then
				keyValue = x_transaction.CreatedOn
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, keyValue)
			If x_transaction.LastModifiedBy.HasValue Then
				keyValue = x_transaction.LastModifiedBy
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, keyValue)
			If x_transaction.LastModifiedOn.HasValue Then
				keyValue = x_transaction.LastModifiedOn
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, keyValue)
			' The property and column keep the lower-case spelling baseAccountHeadId. The name
			' passed to BuildParameterName must match the placeholder appended earlier.
			If x_transaction.baseAccountHeadId.HasValue Then
				keyValue = x_transaction.baseAccountHeadId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("baseAccountHeadId"), DbType.Int32, keyValue)
			If x_transaction.Source.HasValue Then
				keyValue = x_transaction.Source
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Source"), DbType.Int32, keyValue)
			If x_transaction.InstrumentTypeId.HasValue Then
				keyValue = x_transaction.InstrumentTypeId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, keyValue)
			If x_transaction.InstrumentId.HasValue Then
				keyValue = x_transaction.InstrumentId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentId"), DbType.Int32, keyValue)
			If x_transaction.OtherReceivableId.HasValue Then
				keyValue = x_transaction.OtherReceivableId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("OtherReceivableId"), DbType.Int32, keyValue)
			If x_transaction.AgentClientId.HasValue Then
				keyValue = x_transaction.AgentClientId
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, keyValue)
			' The model property is named GUID while the column and parameter are named Guid. This
			' pairing must be kept if either name changes.
			If x_transaction.GUID.HasValue Then
				keyValue = x_transaction.GUID
			Else
				keyValue = System.DBNull.Value
			End If
			' DbType.Guid sends the value as a uniqueidentifier. Guid.Empty is not treated as NULL
			' here, although Update does treat it that way.
			database.AddInParameter(dbCommand, database.BuildParameterName("Guid"), DbType.Guid, keyValue)
			If x_transaction.CurrencyCode IsNot Nothing Then
				keyValue = x_transaction.CurrencyCode
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CurrencyCode"), DbType.String, keyValue)
			' ConversionFactor is the second decimal column. Like TransactionAmount, it becomes
			' NULL only when the Nullable has no value.
			If x_transaction.ConversionFactor.HasValue Then
				keyValue = x_transaction.ConversionFactor
			Else
				keyValue = System.DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ConversionFactor"), DbType.Decimal, keyValue)
			' Execution picks a path by whether the caller supplied a transaction. Building the
			' command above does not open any connection.
			Try
				If transaction Is Nothing Then
					' ExecuteScalar returns the first column of the first row the batch produces,
					' which is the scope_identity value. CInt converts that numeric result to
					' Integer and stores it in the ByRef argument.
					TransactionId = CInt(database.ExecuteScalar(dbCommand))
				Else
					' With a transaction, Enterprise Library runs the command on the transaction's
					' connection. The insert is therefore committed or rolled back together with
					' the caller's other work.
					TransactionId = CInt(database.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no caller transaction was given. A
				' transaction's connection is owned by the caller, who still has to commit or roll
				' back on it, so closing it here would break that later step.
				If transaction Is Nothing Then
					' The null check covers the case where execution failed before a connection
					' was assigned to the command.
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		''' <summary>
		''' Updates a x_Transaction into the database.
		''' </summary>
		''' <param name="x_transaction">The x_Transaction model to Update.</param>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction) As Integer
			' Updates by primary key: criteria Nothing makes the full overload append a
			' TransactionId filter. The default connection string is used and no transaction is
			' passed.
			Return Update(x_transaction, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a x_Transaction into the database.
		''' </summary>
		''' <param name="x_transaction">The x_Transaction model to Update.</param>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction) As Integer
			' Key-based update inside the caller's transaction. The connection stays open for the
			' caller afterward.
			Return Update(x_transaction, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Updates a x_Transaction into the database.
		''' </summary>
		''' <param name="x_transaction">The x_Transaction model to Update. </param>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Key-based update with both a transaction and a named connection string. The Database
			' is created from the name, but the command runs on the transaction's connection.
			Return Update(x_transaction, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Updates a list of x_Transaction into the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal criteria As String) As Integer
			' The criteria text becomes the WHERE clause word for word. The model's TransactionId
			' is then ignored, and the same column values are written to every matching row.
			Return Update(x_transaction, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a list of x_Transaction into the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			' Criteria-based update against a named connection string. It returns the number of
			' rows the criteria matched and changed.
			Return Update(x_transaction, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' Updates a x_Transaction into the database.
		''' </summary>
		''' <param name="x_transaction">The x_Transaction model to Update.</param>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			' Criteria-based update inside the caller's transaction.
			Return Update(x_transaction, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		'''Updates a x_Transaction into the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>	
		Public Shared Function Update(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			' Update writes only columns whose property has a value. A property left as Nothing
			' keeps the stored value unchanged, while sentinel values explained below store NULL.
			Dim dbCommand As DbCommand = Nothing
			' The SET list is built without its "update ... set" prefix at first. That is why a
			' non-empty builder can be used to tell whether a comma is needed.
			Dim sqlCommand As New StringBuilder()
			' Each included column adds "Column = @Column", preceded by ", " when something is
			' already in the builder. For example, with only AccountId=5 and Remarks="x" set, the
			' builder holds "AccountId = @AccountId, Remarks = @Remarks".
			If x_transaction.AccountId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
			End If
			' String columns are included whenever the property is not Nothing, so an empty string
			' overwrites the stored value. There is no string sentinel, so this method cannot set
			' a string column back to NULL.
			If x_transaction.TokenNumber IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TokenNumber = {0}", database.BuildParameterName("TokenNumber"))
			End If
			If x_transaction.SlipNumber IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("SlipNumber = {0}", database.BuildParameterName("SlipNumber"))
			End If
			If x_transaction.BatchNumber.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("BatchNumber = {0}", database.BuildParameterName("BatchNumber"))
			End If
			' Date properties are included when HasValue is True. A value equal to DateTime's
			' default is still included here, and the parameter step below turns it into NULL.
			If x_transaction.TransactionDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TransactionDate = {0}", database.BuildParameterName("TransactionDate"))
			End If
			If x_transaction.TransactionType.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TransactionType = {0}", database.BuildParameterName("TransactionType"))
			End If
			If x_transaction.TransactionAmount.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TransactionAmount = {0}", database.BuildParameterName("TransactionAmount"))
			End If
			If x_transaction.ModeOfTransactionCode.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ModeOfTransactionCode = {0}", database.BuildParameterName("ModeOfTransactionCode"))
			End If
			If x_transaction.TransactionDescriptionId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TransactionDescriptionId = {0}", database.BuildParameterName("TransactionDescriptionId"))
			End If
			If x_transaction.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If x_transaction.EnteredBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("EnteredBy = {0}", database.BuildParameterName("EnteredBy"))
			End If
			If x_transaction.PassFlag.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("PassFlag = {0}", database.BuildParameterName("PassFlag"))
			End If
			If x_transaction.ContraTransactionNumber.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ContraTransactionNumber = {0}", database.BuildParameterName("ContraTransactionNumber"))
			End If
			If x_transaction.ChequeNumber.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ChequeNumber = {0}", database.BuildParameterName("ChequeNumber"))
			End If
			If x_transaction.ChequeDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ChequeDate = {0}", database.BuildParameterName("ChequeDate"))
			End If
			If x_transaction.ChequePaidTo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ChequePaidTo = {0}", database.BuildParameterName("ChequePaidTo"))
			End If
			If x_transaction.OrgElementId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
			End If
			If x_transaction.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
			End If
			If x_transaction.CashierId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CashierId = {0}", database.BuildParameterName("CashierId"))
			End If
			If x_transaction.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If x_transaction.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If x_transaction.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If x_transaction.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If
			If x_transaction.baseAccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("baseAccountHeadId = {0}", database.BuildParameterName("baseAccountHeadId"))
			End If
			If x_transaction.Source.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Source = {0}", database.BuildParameterName("Source"))
			End If
			If x_transaction.InstrumentTypeId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InstrumentTypeId = {0}", database.BuildParameterName("InstrumentTypeId"))
			End If
			If x_transaction.InstrumentId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InstrumentId = {0}", database.BuildParameterName("InstrumentId"))
			End If
			If x_transaction.OtherReceivableId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("OtherReceivableId = {0}", database.BuildParameterName("OtherReceivableId"))
			End If
			If x_transaction.AgentClientId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AgentClientId = {0}", database.BuildParameterName("AgentClientId"))
			End If
			' The Guid column is included when the GUID property has a value. As with dates,
			' Guid.Empty is included here and is later sent as NULL.
			If x_transaction.GUID.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Guid = {0}", database.BuildParameterName("Guid"))
			End If
			If x_transaction.CurrencyCode IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CurrencyCode = {0}", database.BuildParameterName("CurrencyCode"))
			End If
			If x_transaction.ConversionFactor.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ConversionFactor = {0}", database.BuildParameterName("ConversionFactor"))
			End If

			' If no property was set, the builder is empty. The method then returns 0 rows
			' affected without creating a command or touching the database.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is found by its key, and the TransactionId parameter is
			' added near the end of the method. Note the two spaces before "where"; they are
			' harmless in SQL.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  TransactionId = {0}", database.BuildParameterName("TransactionId"))
			Else
				' The criteria string is inserted as raw SQL, so it must be a complete, valid
				' condition written in terms of the table's column names.
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			' The prefix is inserted at position 0 only now. Adding it first would make the comma
			' test above see a non-empty builder before the first column and emit a leading comma.
			' Result: "update x_Transaction set AccountId = @AccountId, Remarks = @Remarks  where
			' TransactionId = @TransactionId".
			sqlCommand.Insert(0, "update x_Transaction set ")
			' The parameter blocks below must use exactly the same conditions as the SET blocks
			' above. A placeholder without a matching parameter, or a parameter without a
			' placeholder, would make the statement fail or bind wrongly.
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' Nullable integer columns use Int32.MinValue as a sentinel meaning "store NULL". For
			' example, AccountId = Int32.MinValue writes NULL, AccountId = 7 writes 7, and
			' AccountId Nothing leaves the column untouched.
			If x_transaction.AccountId.HasValue Then
				If x_transaction.AccountId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, x_transaction.AccountId)
				End If
			End If
			' Strings are sent as they are. The SET block already skipped Nothing, so no DBNull
			' branch is needed here.
			If x_transaction.TokenNumber IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TokenNumber"), DbType.String, x_transaction.TokenNumber)
			End If
			If x_transaction.SlipNumber IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("SlipNumber"), DbType.String, x_transaction.SlipNumber)
			End If
			If x_transaction.BatchNumber.HasValue Then
				If x_transaction.BatchNumber.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("BatchNumber"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("BatchNumber"), DbType.Int32, x_transaction.BatchNumber)
				End If
			End If
			' This is where the date columns differ from the integer ones.
			If x_transaction.TransactionDate.HasValue Then
				' For a Date, comparing with Nothing compares with DateTime's default value, so an
				' unset date inside a Nullable that has a value becomes NULL. Any other date is
				' written as given.
				If x_transaction.TransactionDate.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, x_transaction.TransactionDate)
				End If
			End If
			If x_transaction.TransactionType.HasValue Then
				If x_transaction.TransactionType.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionType"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionType"), DbType.Int32, x_transaction.TransactionType)
				End If
			End If
			' Decimal columns use Decimal.MinValue as their NULL sentinel, in the same way the
			' integer columns use Int32.MinValue.
			If x_transaction.TransactionAmount.HasValue Then
				' For example, TransactionAmount = Decimal.MinValue stores NULL, while 0D stores
				' zero. Zero is an ordinary amount, not a request for NULL.
				If x_transaction.TransactionAmount.Value = Decimal.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, x_transaction.TransactionAmount)
				End If
			End If
			If x_transaction.ModeOfTransactionCode.HasValue Then
				If x_transaction.ModeOfTransactionCode.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_transaction.ModeOfTransactionCode)
				End If
			End If
			If x_transaction.TransactionDescriptionId.HasValue Then
				If x_transaction.TransactionDescriptionId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_transaction.TransactionDescriptionId)
				End If
			End If
			' Remarks has no NULL sentinel. Any non-Nothing string, including an empty one,
			' overwrites the stored text.
			If x_transaction.Remarks IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, x_transaction.Remarks)
			End If
			If x_transaction.EnteredBy.HasValue Then
				If x_transaction.EnteredBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, x_transaction.EnteredBy)
				End If
			End If
			If x_transaction.PassFlag.HasValue Then
				If x_transaction.PassFlag.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("PassFlag"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("PassFlag"), DbType.Int32, x_transaction.PassFlag)
				End If
			End If
			If x_transaction.ContraTransactionNumber.HasValue Then
				If x_transaction.ContraTransactionNumber.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ContraTransactionNumber"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ContraTransactionNumber"), DbType.Int32, x_transaction.ContraTransactionNumber)
				End If
			End If
			If x_transaction.ChequeNumber.HasValue Then
				If x_transaction.ChequeNumber.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ChequeNumber"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ChequeNumber"), DbType.Int32, x_transaction.ChequeNumber)
				End If
			End If
			' ChequeDate uses the same default-date-to-NULL rule as TransactionDate.
			If x_transaction.ChequeDate.HasValue Then
				If x_transaction.ChequeDate.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ChequeDate"), DbType.DateTime, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ChequeDate"), DbType.DateTime, x_transaction.ChequeDate)
				End If
			End If
			If x_transaction.ChequePaidTo IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("ChequePaidTo"), DbType.String, x_transaction.ChequePaidTo)
			End If
			If x_transaction.OrgElementId.HasValue Then
				If x_transaction.OrgElementId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, x_transaction.OrgElementId)
				End If
			End If
			If x_transaction.AccountHeadId.HasValue Then
				If x_transaction.AccountHeadId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, x_transaction.AccountHeadId)
				End If
			End If
			If x_transaction.CashierId.HasValue Then
				If x_transaction.CashierId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CashierId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CashierId"), DbType.Int32, x_transaction.CashierId)
				End If
			End If
			If x_transaction.CreatedBy.HasValue Then
				If x_transaction.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, x_transaction.CreatedBy)
				End If
			End If
			If x_transaction.CreatedOn.HasValue Then
				If x_transaction.CreatedOn.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_transaction.CreatedOn)
				End If
			End If
			If x_transaction.LastModifiedBy.HasValue Then
				If x_transaction.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_transaction.LastModifiedBy)
				End If
			End If
			If x_transaction.LastModifiedOn.HasValue Then
				If x_transaction.LastModifiedOn.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_transaction.LastModifiedOn)
				End If
			End If
			If x_transaction.baseAccountHeadId.HasValue Then
				If x_transaction.baseAccountHeadId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("baseAccountHeadId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("baseAccountHeadId"), DbType.Int32, x_transaction.baseAccountHeadId)
				End If
			End If
			If x_transaction.Source.HasValue Then
				If x_transaction.Source.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Source"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("Source"), DbType.Int32, x_transaction.Source)
				End If
			End If
			If x_transaction.InstrumentTypeId.HasValue Then
				If x_transaction.InstrumentTypeId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_transaction.InstrumentTypeId)
				End If
			End If
			If x_transaction.InstrumentId.HasValue Then
				If x_transaction.InstrumentId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentId"), DbType.Int32, x_transaction.InstrumentId)
				End If
			End If
			If x_transaction.OtherReceivableId.HasValue Then
				If x_transaction.OtherReceivableId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("OtherReceivableId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("OtherReceivableId"), DbType.Int32, x_transaction.OtherReceivableId)
				End If
			End If
			If x_transaction.AgentClientId.HasValue Then
				If x_transaction.AgentClientId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, x_transaction.AgentClientId)
				End If
			End If
			' GUID follows the same sentinel idea as the other columns.
			If x_transaction.GUID.HasValue Then
				' Guid.Empty is the all-zero value. Here it stands for "store NULL", so it can
				' never be written as a real value through Update.
				If x_transaction.GUID.Value = Guid.Empty Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Guid"), DbType.Guid, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("Guid"), DbType.Guid, x_transaction.GUID)
				End If
			End If
			If x_transaction.CurrencyCode IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CurrencyCode"), DbType.String, x_transaction.CurrencyCode)
			End If
			' ConversionFactor uses the Decimal.MinValue sentinel like TransactionAmount.
			If x_transaction.ConversionFactor.HasValue Then
				If x_transaction.ConversionFactor.Value = Decimal.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ConversionFactor"), DbType.Decimal, System.DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ConversionFactor"), DbType.Decimal, x_transaction.ConversionFactor)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TransactionId"), DbType.Int32, x_transaction.TransactionId)
			End If
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE changed. That is 0
					' when no row matched and can be more than one with broad criteria.
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when this method, not a caller's
				' transaction, owns the execution.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		''' <summary>
		''' Deletes a x_Transaction from the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction) As Integer
			' Deletes by the model's TransactionId, so the model must not be Nothing. Only the key
			' is read; the other properties are ignored.
			Return Delete(x_transaction, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Deletes a x_Transaction from the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction) As Integer
			' Key-based delete inside the caller's transaction.
			Return Delete(x_transaction, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Deletes a x_Transaction from the database.
		''' </summary>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Key-based delete with a transaction and a named connection string.
			Return Delete(x_transaction, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Deletes database
		''' </summary>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			' The model argument is Nothing here. The criteria must therefore be non-empty,
			' because the key branch below reads x_transaction.TransactionId.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Deletes database
		''' </summary>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			' Criteria-based delete against a named connection string. The criteria text is again
			' used as the raw WHERE condition.
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' Deletes database
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			' Criteria-based delete within the caller's transaction.
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' Deletes database
		''' </summary>
		Public Shared Function Delete(ByVal x_transaction As Pelravia.Bank.Model.x_Transaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
			' All Delete overloads end here. Either the model's key or the criteria text decides
			' which rows are removed, never both.
			Dim dbCommand As DbCommand = Nothing
			Dim sqlCommand As New StringBuilder()
			' A WHERE clause is always appended below, so this method never issues an unfiltered
			' delete. Whole-table removal would need criteria that match every row.
			sqlCommand.AppendFormat("delete from x_Transaction")
			' An empty or Nothing criteria selects key mode, for example "delete from
			' x_Transaction where TransactionId =  @TransactionId".
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where TransactionId =  {0}", database.BuildParameterName("TransactionId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			' Uses the same test as the SQL building above, so the key parameter exists exactly
			' when its placeholder does.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TransactionId"), DbType.Int32, x_transaction.TransactionId)
			End If
			Try
				If transaction Is Nothing Then
					' Returns the number of deleted rows: 1 for an existing key, 0 for a missing
					' one.
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is left open while a caller's transaction still
				' needs it.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		''' <summary>
		''' Retrieves a list of x_Transaction from the database.
		''' </summary>
		''' <returns>A list of x_Transaction</returns>	
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As Generic.List(Of Pelravia.Bank.Model.x_Transaction)
			' Selects every column, because BuildList reads columns by name. Any column it reads
			' must exist in the table.
			Dim sqlCommand As String = "select * from x_Transaction"
			' Without criteria, every row of the table is returned. Otherwise the text is appended
			' after " where " as raw SQL.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If
			Dim database As Database
			' Nothing and the empty string both select the configured default connection string
			' name.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As IDataReader = Nothing
			Try
				' ExecuteReader runs the text directly, without a transaction, and the reader is
				' consumed completely by BuildList before it returns.
				dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), IDataReader)
				' The list is fully built before the Finally block closes the reader, so the
				' returned objects do not depend on an open connection.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether BuildList succeeded or threw. The null check covers
				' a failure inside ExecuteReader.
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function
		''' <summary>
		''' Retrieves all x_Transaction from the database.
		''' </summary>
		''' <returns>A list of x_Transaction</returns>	
		Public Shared Function Retrieve() As Generic.List(Of Pelravia.Bank.Model.x_Transaction)
			' Returns every row of the table using the default connection string.
			Return Retrieve(String.Empty, String.Empty)
		End Function
		''' <summary>
		''' Retrieves a list of x_Transaction from the database.
		''' </summary>
		''' <param name="criteria">The criteria by which the   x_Transaction object is queried from the database.</param>
		''' <returns>A list of x_Transaction</returns>	
		Public Shared Function Retrieve(ByVal criteria As String) As Generic.List(Of Pelravia.Bank.Model.x_Transaction)
			' Filters by the raw criteria against the default connection string. An empty criteria
			' returns all rows.
			Return Retrieve(criteria, String.Empty)
		End Function
		''' <summary>
		''' Retrieves a single  x_Transaction object from the database.
		''' </summary>
		''' <returns> x_Transaction</returns>	
		Public Shared Function RetrieveByKey(ByVal transactionid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_Transaction
			' The integer key is formatted into the criteria, giving for example "TransactionId =
			' 42". Because it is an Integer, the text can only ever hold digits and an optional
			' minus sign.
			Dim list As Generic.List(Of Pelravia.Bank.Model.x_Transaction) = Retrieve(String.Format("TransactionId = {0}", transactionid), connectionStringName)
			' A missing key returns Nothing rather than throwing. Callers must check the result
			' for Nothing.
			If list.Count = 0 Then
				Return Nothing
			End If
			' TransactionId is used as the identity key, so at most one row is expected. If more
			' matched, only the first one read would be returned.
			Return list(0)
		End Function
		''' <summary>
		''' Retrieves a single  x_Transaction object from the database.
		''' </summary>
		''' <returns> x_Transaction</returns>	
		Public Shared Function RetrieveByKey(ByVal transactionid As Integer) As Pelravia.Bank.Model.x_Transaction
			' Looks up by key using the default connection string.
			Return RetrieveByKey(transactionid, String.Empty)
		End Function
		''' <summary>
		''' Builds the list.
		''' </summary>
		''' <param name="dataReader">The data reader.</param>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As Generic.List(Of Pelravia.Bank.Model.x_Transaction)
			' An empty reader produces an empty list, never Nothing. This differs from
			' ToListOfObjects, which returns Nothing for an empty table.
			Dim list As New Generic.List(Of Pelravia.Bank.Model.x_Transaction)()
			Dim obj As Pelravia.Bank.Model.x_Transaction
			While dataReader.Read()
				' A new model is created for each row, so no values carry over between rows. A
				' column that reads as DBNull leaves the property at the model's default.
				obj = New Pelravia.Bank.Model.x_Transaction()
				' Item looks columns up by name. Each name read in this loop must exist in the
				' result set, or the reader throws.
				If Not IsDBNull(dataReader.Item("TransactionId")) Then
					' CInt converts the boxed numeric value. It would also accept other numeric
					' column types, as long as the value fits in an Integer.
					obj.TransactionId = CInt((dataReader.Item("TransactionId")))
				End If
				If Not IsDBNull(dataReader.Item("AccountId")) Then
					obj.AccountId = CInt((dataReader.Item("AccountId")))
				End If
				If Not IsDBNull(dataReader.Item("TokenNumber")) Then
					obj.TokenNumber = CStr((dataReader.Item("TokenNumber")))
				End If
				If Not IsDBNull(dataReader.Item("SlipNumber")) Then
					obj.SlipNumber = CStr((dataReader.Item("SlipNumber")))
				End If
				If Not IsDBNull(dataReader.Item("BatchNumber")) Then
					obj.BatchNumber = CInt((dataReader.Item("BatchNumber")))
				End If
				If Not IsDBNull(dataReader.Item("TransactionDate")) Then
					' Convert.ToDateTime takes the provider's date value. Dates that come back as
					' NULL were already skipped by the IsDBNull check.
					obj.TransactionDate = Convert.ToDateTime(dataReader.Item("TransactionDate"))
				End If
				If Not IsDBNull(dataReader.Item("TransactionType")) Then
					obj.TransactionType = CInt((dataReader.Item("TransactionType")))
				End If
				If Not IsDBNull(dataReader.Item("TransactionAmount")) Then
					' CDec unboxes the column value as Decimal, which keeps the scale the database
					' returned.
					obj.TransactionAmount = CDec((dataReader.Item("TransactionAmount")))
				End If
				If Not IsDBNull(dataReader.Item("ModeOfTransactionCode")) Then
					obj.ModeOfTransactionCode = CInt((dataReader.Item("ModeOfTransactionCode")))
				End If
				If Not IsDBNull(dataReader.Item("TransactionDescriptionId")) Then
					obj.TransactionDescriptionId = CInt((dataReader.Item("TransactionDescriptionId")))
				End If
				If Not IsDBNull(dataReader.Item("Remarks")) Then
					obj.Remarks = CStr((dataReader.Item("Remarks")))
				End If
				If Not IsDBNull(dataReader.Item("EnteredBy")) Then
					obj.EnteredBy = CInt((dataReader.Item("EnteredBy")))
				End If
				If Not IsDBNull(dataReader.Item("PassFlag")) Then
					obj.PassFlag = CInt((dataReader.Item("PassFlag")))
				End If
				If Not IsDBNull(dataReader.Item("ContraTransactionNumber")) Then
					obj.ContraTransactionNumber = CInt((dataReader.Item("ContraTransactionNumber")))
				End If
				If Not IsDBNull(dataReader.Item("ChequeNumber")) Then
					obj.ChequeNumber = CInt((dataReader.Item("ChequeNumber")))
				End If
				If Not IsDBNull(dataReader.Item("ChequeDate")) Then
					obj.ChequeDate = Convert.ToDateTime(dataReader.Item("ChequeDate"))
				End If
				If Not IsDBNull(dataReader.Item("ChequePaidTo")) Then
					obj.ChequePaidTo = CStr((dataReader.Item("ChequePaidTo")))
				End If
				If Not IsDBNull(dataReader.Item("OrgElementId")) Then
					obj.OrgElementId = CInt((dataReader.Item("OrgElementId")))
				End If
				If Not IsDBNull(dataReader.Item("AccountHeadId")) Then
					obj.AccountHeadId = CInt((dataReader.Item("AccountHeadId")))
				End If
				If Not IsDBNull(dataReader.Item("CashierId")) Then
					obj.CashierId = CInt((dataReader.Item("CashierId")))
				End If
				If Not IsDBNull(dataReader.Item("CreatedBy")) Then
					obj.CreatedBy = CInt((dataReader.Item("CreatedBy")))
				End If
				If Not IsDBNull(dataReader.Item("CreatedOn")) Then
					obj.CreatedOn = Convert.ToDateTime(dataReader.Item("CreatedOn"))
				End If
				If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
					obj.LastModifiedBy = CInt((dataReader.Item("LastModifiedBy")))
				End If
				If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
					obj.LastModifiedOn = Convert.ToDateTime(dataReader.Item("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader.Item("baseAccountHeadId")) Then
					obj.baseAccountHeadId = CInt((dataReader.Item("baseAccountHeadId")))
				End If
				If Not IsDBNull(dataReader.Item("Source")) Then
					obj.Source = CInt((dataReader.Item("Source")))
				End If
				If Not IsDBNull(dataReader.Item("InstrumentTypeId")) Then
					obj.InstrumentTypeId = CInt((dataReader.Item("InstrumentTypeId")))
				End If
				If Not IsDBNull(dataReader.Item("InstrumentId")) Then
					obj.InstrumentId = CInt((dataReader.Item("InstrumentId")))
				End If
				If Not IsDBNull(dataReader.Item("OtherReceivableId")) Then
					obj.OtherReceivableId = CInt((dataReader.Item("OtherReceivableId")))
				End If
				If Not IsDBNull(dataReader.Item("AgentClientId")) Then
					obj.AgentClientId = CInt((dataReader.Item("AgentClientId")))
				End If
				If Not IsDBNull(dataReader.Item("Guid")) Then
					' The Guid column is unboxed with CType, so the provider must return a
					' System.Guid for it, as it does for uniqueidentifier columns.
					obj.GUID = CType(dataReader.Item("Guid"), Guid)
				End If
				If Not IsDBNull(dataReader.Item("CurrencyCode")) Then
					obj.CurrencyCode = CStr((dataReader.Item("CurrencyCode")))
				End If
				If Not IsDBNull(dataReader.Item("ConversionFactor")) Then
					obj.ConversionFactor = CDec((dataReader.Item("ConversionFactor")))
				End If
				' Rows are added in the order the reader returns them. "select *" with no ORDER BY
				' does not guarantee any particular order.
				list.Add(obj)
			End While
			Return list
		End Function
		''' <summary>
		''' Maps DataTable rows onto new models by matching each public property name to a column
		''' name with reflection. Returns Nothing for a table with no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_Transaction)
			' Zero rows give Nothing instead of an empty list, so callers must check for Nothing
			' before iterating.
			If dt.Rows.Count = 0 Then Return Nothing
			Dim Objects As New System.Collections.Generic.List(Of Pelravia.Bank.Model.x_Transaction)()
			' This first instance exists only to get the property list. The list is read once and
			' reused for every row.
			Dim obj As New Pelravia.Bank.Model.x_Transaction()
			' GetProperties returns the public instance properties. Each of them must have a
			' column of the same name in the table, because dr(pinfo.Name) throws for a name the
			' table doesn't have.
			Dim myPropertyInfo As System.Reflection.PropertyInfo() = obj.[GetType]().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)

				' A fresh instance is created for each row, so Objects never holds the same
				' reference twice.
				obj = New Pelravia.Bank.Model.x_Transaction()

				For Each pinfo As System.Reflection.PropertyInfo In myPropertyInfo

					' A DBNull cell sets the property to Nothing, which for a Nullable property
					' means "no value".
					If dr(pinfo.Name) Is DBNull.Value Then
						pinfo.SetValue(obj, Nothing, Nothing)
					Else
						' The cell's object is assigned without conversion. Reflection accepts a
						' boxed Int32 for an Integer or Nullable(Of Integer) property, but the
						' cell and property types must otherwise be compatible, or SetValue
						' throws.
						pinfo.SetValue(obj, dr(pinfo.Name), Nothing)

					End If

				Next
				Objects.Add(obj)
			Next

			' Only local references are cleared here; the returned list still holds its objects.
			obj = Nothing
			myPropertyInfo = Nothing

			Return Objects
		End Function
		''' <summary>
		''' Does the reverse of ToListOfObjects: one typed column per public property of the first
		''' item's runtime type, and one row per list item. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_transactionList As Generic.List(Of Pelravia.Bank.Model.x_Transaction)) As System.Data.DataTable
			' An empty list returns Nothing rather than a table with columns and no rows.
			If x_transactionList.Count = 0 Then
				Return Nothing
			End If

			' The properties come from the first element, so every item in the list must have the
			' same runtime type for GetValue to succeed on it.
			Dim listMemberArray = x_transactionList(0).[GetType]().GetProperties()
			Dim dt As New System.Data.DataTable()
			Dim dr As System.Data.DataRow

			For j As Integer = 0 To listMemberArray.Length - 1
				Dim infoPropertyInfo As System.Reflection.PropertyInfo = listMemberArray(j)

				' Generic property types such as Nullable(Of Integer) are reduced to their type
				' argument, so the column holds plain values and DBNull rather than Nullable
				' values.
				If infoPropertyInfo.PropertyType.IsGenericType Then
					' For Nullable(Of Integer), ToString gives "System.Nullable`1[System.Int32]".
					' The substring from "[" is "[System.Int32]", and removing the brackets leaves
					' "System.Int32". Type.GetType is called with throwOnError False and
					' ignoreCase True.
					dt.Columns.Add(New System.Data.DataColumn(infoPropertyInfo.Name, System.Type.[GetType](infoPropertyInfo.PropertyType.ToString().Substring(infoPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic types, such as String, are used directly as the column type.
					dt.Columns.Add(New System.Data.DataColumn(infoPropertyInfo.Name, infoPropertyInfo.PropertyType))
				End If
			Next

			For i As Integer = 0 To x_transactionList.Count - 1
				Dim x_transactionInfo As Pelravia.Bank.Model.x_Transaction = x_transactionList(i)
				dr = dt.NewRow()
				For j As Integer = 0 To listMemberArray.Length - 1
					Dim infoPropertyInfo As System.Reflection.PropertyInfo = listMemberArray(j)
					' A property that returns Nothing is written as DBNull. This includes a
					' Nullable with no value, which boxes to Nothing.
					If infoPropertyInfo.GetValue(x_transactionInfo, Nothing) Is Nothing Then
						dr(infoPropertyInfo.Name) = DBNull.Value
					Else
						' GetValue is called again for non-null values. A Nullable that has a
						' value boxes to its underlying type, which matches the column type chosen
						' above.
						dr(infoPropertyInfo.Name) = infoPropertyInfo.GetValue(x_transactionInfo, Nothing)
					End If
				Next
				' The row is added only after all of its cells are set, so every column is filled
				' or DBNull when it enters the table.
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			' Clearing the locals does not affect the returned table.
			listMemberArray = Nothing

			Return dt
		End Function
	End Class
End Namespace
