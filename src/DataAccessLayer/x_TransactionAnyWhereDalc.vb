#Region " NameSpace "

Imports System.Collections.Generic

Imports System.Data
Imports System.Data.Common

Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Imports Pelravia.Bank.DataAccessLayer

Namespace DataAccessLayer

#End Region

#Region " x_TransactionAnyWhere Dalc "

''' <summary>
''' Maps x_TransactionAnyWhere objects to rows of the x_TransactionAnyWhere table through shared
''' methods that build SQL text at run time and run it through an Enterprise Library Database. Each
''' overload of Insert, Update, Delete, Retrieve and RetrieveByKey only fills in defaults and
''' forwards to one full worker of its group. That worker picks the database from the given
''' connection string name or from ConfigManager, adds one typed parameter per column and runs the
''' command either on its own connection or inside a caller-supplied DbTransaction. Inserts hand
''' back the new identity through a ByRef argument, updates write only the properties that carry a
''' value, and reads turn each result row into an object through BuildList. ToListOfObjects and
''' ToDataTable convert between lists and DataTables by reflecting over the model's public
''' properties and matching them to columns by name, and since the class keeps no fields, its calls
''' share no state and need no particular order.
''' </summary>
Public Class x_TransactionAnyWhereDalc


#Region " Insert Method "


	''' <summary>
	''' Inserts on the configured default database with no transaction; the literal 0 passed into
	''' the ByRef id position means the generated key is not returned to the caller.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere)
		Insert(x_transactionanywhere, DirectCast(Nothing, DbTransaction), [String].Empty, 0)
	End Sub

	''' <summary>
	''' Same as the simplest overload but on the named connection; the generated key is again
	''' dropped because a literal 0 is passed where the worker expects a ByRef variable.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal connectionStringName As String)
		Insert(x_transactionanywhere, DirectCast(Nothing, DbTransaction), connectionStringName, 0)
	End Sub

	''' <summary>
	''' Forwards the caller's own ByRef variable, so after the call TransactionAnyWhereId holds the
	''' identity that the database generated for the new row.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByRef TransactionAnyWhereId As Integer)
		Insert(x_transactionanywhere, DirectCast(Nothing, DbTransaction), [String].Empty, TransactionAnyWhereId)
	End Sub

	''' <summary>
	''' Named connection plus returned key: the caller's variable is passed on by reference and
	''' receives the new identity.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal connectionStringName As String, ByRef TransactionAnyWhereId As Integer)
		Insert(x_transactionanywhere, DirectCast(Nothing, DbTransaction), connectionStringName, TransactionAnyWhereId)
	End Sub


	''' <summary>
	''' Runs inside the caller's transaction and returns the key; the empty connection name makes
	''' the worker build its Database from ConfigManager, which still formats the parameter names
	''' while the command runs on the transaction's connection.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction, ByRef TransactionAnyWhereId As Integer)
		Insert(x_transactionanywhere, transaction, [String].Empty, TransactionAnyWhereId)
	End Sub

	''' <summary>
	''' Transaction plus named connection; the key is discarded through the literal 0.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(x_transactionanywhere, transaction, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Transaction on the default database; the key is discarded through the literal 0.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction)
		Insert(x_transactionanywhere, transaction, [String].Empty, 0)
	End Sub


	''' <summary>
	''' Worker for every Insert overload. The object is only read, never written: its
	''' TransactionAnyWhereId property is neither sent nor updated, and the identity the database
	''' assigns comes back only through the ByRef TransactionAnyWhereId argument, so a caller who
	''' needs it on the object must copy it there.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TransactionAnyWhereId As Integer)
		' Create the Database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim dbCommand As DbCommand

		' sql command 
		Dim sqlCommand__1 As New StringBuilder()
		' The key column is left out of the column list, so the table itself assigns it and
		' scope_identity can report it afterwards.
		sqlCommand__1.Append("insert into x_TransactionAnyWhere(")


		' Values are matched to these columns by position, not by name, so adding, removing or
		' moving a column means editing this list, the placeholder list below and the parameter
		' blocks together in the same order.
		sqlCommand__1.Append("[OrgElementId], [AccountHeadId], [AccountId], [TransactionDate], [TransactionType], [TransactionAmount], [TransactionDescriptionId], [InstrumentTypeId], [InstrumentDate], [InstrumentNo], [Remarks], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TokenNo], [AccNoForDisplay], [CustName], [TransactionMode], [CrOrgElementId], [CrAccountHeadId], [CrAccountId], [CrTransDescId], [CrRemarks], [CrAccNoForDisplay], [CrCustName], [TranIdDrAc], [TranIdDrIbt], [TranIdCrAc], [TranIdCrIbt], [ReconsHeadId]")
		sqlCommand__1.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, for example @OrgElementId on
		' SQL Server; the same call is used again when the parameter is added, which keeps
		' placeholder and parameter names identical.
		sqlCommand__1.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
		' Every placeholder after the first is preceded by a comma inside its format string, which
		' is why the first one is formatted without one.
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TransactionDescriptionId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("InstrumentTypeId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("InstrumentDate"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("InstrumentNo"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TokenNo"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("AccNoForDisplay"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CustName"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TransactionMode"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrOrgElementId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrAccountHeadId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrAccountId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrTransDescId"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrRemarks"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrAccNoForDisplay"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("CrCustName"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TranIdDrAc"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TranIdDrIbt"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TranIdCrAc"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("TranIdCrIbt"))
		sqlCommand__1.AppendFormat(",{0}", db.BuildParameterName("ReconsHeadId"))
		' Closes the values list; 33 columns above and 33 placeholders here must stay equal in
		' number.
		sqlCommand__1.Append(")")
		' Appending select scope_identity() to the same batch makes the command return the
		' identity created by this insert in the current scope, which ExecuteScalar then reads as
		' the first column of the first row.
		sqlCommand__1.Append(" select scope_identity()")


		' The statement is fixed text apart from parameter placeholders, so property values reach
		' the database only as parameters and never as part of the SQL string.
		dbCommand = db.GetSqlStringCommand(sqlCommand__1.ToString())

		' Reused for every column; each If/Else below assigns it before AddInParameter reads it,
		' so no value carries over from the previous column.
		Dim paramValue As Object
		'OrgElementId is a Nullable 
		If x_transactionanywhere.OrgElementId.HasValue Then
			' A Nullable that has a value boxes to its plain Integer; an unset one becomes DBNull
			' so the column is stored as NULL.
			paramValue = x_transactionanywhere.OrgElementId
		Else
			paramValue = DBNull.Value
		End If
		' Parameters are added one per placeholder, unconditionally and in the same order, so the
		' insert always sends all 33 values even when most are NULL.
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)

		'AccountHeadId is a Nullable 
		If x_transactionanywhere.AccountHeadId.HasValue Then
			paramValue = x_transactionanywhere.AccountHeadId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

		'AccountId is a Nullable 
		If x_transactionanywhere.AccountId.HasValue Then
			paramValue = x_transactionanywhere.AccountId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

		'TransactionDate is a Nullable 
		If x_transactionanywhere.TransactionDate.HasValue AndAlso x_transactionanywhere.TransactionDate.Value <> DateTime.MinValue Then
			' DateTime.MinValue counts as unset here as well as Nothing, so a date left at its
			' default New DateTime() value is inserted as NULL rather than as a year-one date.
			paramValue = x_transactionanywhere.TransactionDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)

		'TransactionType is a Nullable 
		If x_transactionanywhere.TransactionType.HasValue Then
			paramValue = x_transactionanywhere.TransactionType
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, paramValue)

		'TransactionAmount is a Nullable 
		If x_transactionanywhere.TransactionAmount.HasValue Then
			' TransactionAmount has no sentinel check: any Decimal, including zero or a negative
			' amount, is written as given, and only Nothing becomes NULL.
			paramValue = x_transactionanywhere.TransactionAmount
		Else
			paramValue = DBNull.Value
		End If
		' Sent as DbType.Decimal, so the provider chooses precision and scale from the value
		' itself.
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], paramValue)

		'TransactionDescriptionId is a Nullable 
		If x_transactionanywhere.TransactionDescriptionId.HasValue Then
			paramValue = x_transactionanywhere.TransactionDescriptionId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, paramValue)

		'InstrumentTypeId is a Nullable 
		If x_transactionanywhere.InstrumentTypeId.HasValue Then
			paramValue = x_transactionanywhere.InstrumentTypeId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, paramValue)

		'InstrumentDate is a Nullable 
		If x_transactionanywhere.InstrumentDate.HasValue AndAlso x_transactionanywhere.InstrumentDate.Value <> DateTime.MinValue Then
			paramValue = x_transactionanywhere.InstrumentDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, paramValue)

		' String
		If Not (x_transactionanywhere.InstrumentNo Is Nothing) Then
			' Strings use a Nothing check only: an empty string is stored as an empty string, and
			' only Nothing becomes NULL.
			paramValue = x_transactionanywhere.InstrumentNo
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNo"), DbType.[String], paramValue)
		' String
		If Not (x_transactionanywhere.Remarks Is Nothing) Then
			paramValue = x_transactionanywhere.Remarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.[String], paramValue)

		'EnteredBy is a Nullable 
		If x_transactionanywhere.EnteredBy.HasValue Then
			' For integer columns on insert only HasValue decides; Int32.MinValue is written as a
			' number here, whereas Update treats it as a request for NULL.
			paramValue = x_transactionanywhere.EnteredBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

		'PassedBy is a Nullable 
		If x_transactionanywhere.PassedBy.HasValue Then
			paramValue = x_transactionanywhere.PassedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

		'CreatedBy is a Nullable 
		If x_transactionanywhere.CreatedBy.HasValue Then
			paramValue = x_transactionanywhere.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		'CreatedOn is a Nullable 
		If x_transactionanywhere.CreatedOn.HasValue AndAlso x_transactionanywhere.CreatedOn.Value <> DateTime.MinValue Then
			' CreatedOn is taken from the object as given; this method does not stamp the current
			' time, so the caller sets it before inserting.
			paramValue = x_transactionanywhere.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		'LastModifiedBy is a Nullable 
		If x_transactionanywhere.LastModifiedBy.HasValue Then
			paramValue = x_transactionanywhere.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		'LastModifiedOn is a Nullable 
		If x_transactionanywhere.LastModifiedOn.HasValue AndAlso x_transactionanywhere.LastModifiedOn.Value <> DateTime.MinValue Then
			' LastModifiedOn follows the same MinValue-or-Nothing rule as the other dates and is
			' likewise never filled in by this method.
			paramValue = x_transactionanywhere.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

		' String
		If Not (x_transactionanywhere.TokenNo Is Nothing) Then
			paramValue = x_transactionanywhere.TokenNo
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TokenNo"), DbType.[String], paramValue)
		' String
		If Not (x_transactionanywhere.AccNoForDisplay Is Nothing) Then
			paramValue = x_transactionanywhere.AccNoForDisplay
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccNoForDisplay"), DbType.[String], paramValue)
		' String
		If Not (x_transactionanywhere.CustName Is Nothing) Then
			paramValue = x_transactionanywhere.CustName
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CustName"), DbType.[String], paramValue)

		'TransactionMode is a Nullable 
		If x_transactionanywhere.TransactionMode.HasValue Then
			paramValue = x_transactionanywhere.TransactionMode
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionMode"), DbType.Int32, paramValue)

		'CrOrgElementId is a Nullable 
		If x_transactionanywhere.CrOrgElementId.HasValue Then
			' The Cr-prefixed columns follow exactly the same Nothing-to-NULL rules as their
			' unprefixed counterparts.
			paramValue = x_transactionanywhere.CrOrgElementId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrOrgElementId"), DbType.Int32, paramValue)

		'CrAccountHeadId is a Nullable 
		If x_transactionanywhere.CrAccountHeadId.HasValue Then
			paramValue = x_transactionanywhere.CrAccountHeadId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountHeadId"), DbType.Int32, paramValue)

		'CrAccountId is a Nullable 
		If x_transactionanywhere.CrAccountId.HasValue Then
			paramValue = x_transactionanywhere.CrAccountId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountId"), DbType.Int32, paramValue)

		'CrTransDescId is a Nullable 
		If x_transactionanywhere.CrTransDescId.HasValue Then
			paramValue = x_transactionanywhere.CrTransDescId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrTransDescId"), DbType.Int32, paramValue)

		' String
		If Not (x_transactionanywhere.CrRemarks Is Nothing) Then
			paramValue = x_transactionanywhere.CrRemarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrRemarks"), DbType.[String], paramValue)
		' String
		If Not (x_transactionanywhere.CrAccNoForDisplay Is Nothing) Then
			paramValue = x_transactionanywhere.CrAccNoForDisplay
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrAccNoForDisplay"), DbType.[String], paramValue)
		' String
		If Not (x_transactionanywhere.CrCustName Is Nothing) Then
			paramValue = x_transactionanywhere.CrCustName
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CrCustName"), DbType.[String], paramValue)

		'TranIdDrAc is a Nullable 
		If x_transactionanywhere.TranIdDrAc.HasValue Then
			paramValue = x_transactionanywhere.TranIdDrAc
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrAc"), DbType.Int32, paramValue)

		'TranIdDrIbt is a Nullable 
		If x_transactionanywhere.TranIdDrIbt.HasValue Then
			paramValue = x_transactionanywhere.TranIdDrIbt
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrIbt"), DbType.Int32, paramValue)

		'TranIdCrAc is a Nullable 
		If x_transactionanywhere.TranIdCrAc.HasValue Then
			paramValue = x_transactionanywhere.TranIdCrAc
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrAc"), DbType.Int32, paramValue)

		'TranIdCrIbt is a Nullable 
		If x_transactionanywhere.TranIdCrIbt.HasValue Then
			paramValue = x_transactionanywhere.TranIdCrIbt
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrIbt"), DbType.Int32, paramValue)

		'ReconsHeadId is a Nullable 
		If x_transactionanywhere.ReconsHeadId.HasValue Then
			paramValue = x_transactionanywhere.ReconsHeadId
		Else
			paramValue = DBNull.Value
		End If
		' ReconsHeadId is the last parameter, matching the last placeholder before the closing
		' parenthesis.
		db.AddInParameter(dbCommand, db.BuildParameterName("ReconsHeadId"), DbType.Int32, paramValue)

		' Without a transaction the Database supplies its own connection for this one command;
		' with one, the command runs on that transaction's connection, so the insert commits or
		' rolls back with the caller's other work.
		Try
			If transaction Is Nothing Then
				' CInt converts the numeric value returned by scope_identity into an Integer
				' before it is written to the ByRef argument.
				TransactionAnyWhereId = CInt(db.ExecuteScalar(dbCommand))
			Else
				TransactionAnyWhereId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception

			' The exception still reaches the caller, and the Finally block below runs on the way
			' out.
			Throw ex
		Finally
			' Only a connection this method owned is closed; with a caller-supplied transaction
			' the connection is left open because the caller still has to commit or roll back on
			' it.
			If transaction Is Nothing Then
				' Guards against a command that never received a connection before the exception
				' or completion.
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Sub

#End Region

#Region " Update Method "


	''' <summary>
	''' Updates by key: with no criteria the where clause uses the object's TransactionAnyWhereId,
	''' on the default database and without a transaction, and the result is the number of rows
	''' changed.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere) As Integer

		Return Update(x_transactionanywhere, DirectCast(Nothing, [String]), DirectCast(Nothing, DbTransaction), [String].Empty)

	End Function

	''' <summary>
	''' Key-based update inside the caller's transaction, on the default database.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction) As Integer

		Return Update(x_transactionanywhere, DirectCast(Nothing, [String]), transaction, [String].Empty)

	End Function

	''' <summary>
	''' Key-based update inside the caller's transaction, with the Database built from the named
	''' connection.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(x_transactionanywhere, DirectCast(Nothing, [String]), transaction, connectionStringName)

	End Function

	''' <summary>
	''' Updates every row matching criteria, a raw SQL condition placed after where; the object's
	''' own key is not used, so every matching row receives the same set values.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal criteria As String) As Integer

		Return Update(x_transactionanywhere, criteria, DirectCast(Nothing, DbTransaction), [String].Empty)

	End Function

	''' <summary>
	''' Criteria-based update on the named connection; the second String here is the connection
	''' name, not further criteria.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(x_transactionanywhere, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

	End Function

	''' <summary>
	''' Criteria-based update inside the caller's transaction, on the default database.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(x_transactionanywhere, criteria, transaction, [String].Empty)

	End Function


	''' <summary>
	''' Worker for every Update overload. Only properties that carry a value appear in the SET list,
	''' so Nothing means leave the column unchanged, while the values Int32.MinValue,
	''' Decimal.MinValue and DateTime.MinValue mean set the column to NULL. Returns the rows
	''' affected, or 0 without touching the database when nothing would be set.
	''' </summary>
	Public Overloads Shared Function Update(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		' Create the database object
		' default database service is determined through configuration.
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		' Holds only the SET assignments at first; the update prefix is inserted at the very end,
		' so an empty builder below always means no assignment has been written yet.
		Dim sqlCommand As New StringBuilder()
		' sql command (update parameters)
		If x_transactionanywhere.OrgElementId.HasValue() Then
			' The comma goes before every assignment except the first, for example with only
			' Remarks and TokenNo set the list becomes Remarks = @Remarks, TokenNo = @TokenNo.
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If

		If x_transactionanywhere.AccountHeadId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If

		If x_transactionanywhere.AccountId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
		End If

		' Dates are included whenever they have a value, even DateTime.MinValue; the parameter
		' section below turns that value into NULL.
		If x_transactionanywhere.TransactionDate.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End If

		If x_transactionanywhere.TransactionType.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
		End If

		If x_transactionanywhere.TransactionAmount.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
		End If

		If x_transactionanywhere.TransactionDescriptionId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
		End If

		If x_transactionanywhere.InstrumentTypeId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
		End If

		If x_transactionanywhere.InstrumentDate.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
		End If

		' For strings, Nothing leaves the column untouched and an empty string overwrites it with
		' an empty string; no string value makes this method write NULL.
		If Not (x_transactionanywhere.InstrumentNo Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("InstrumentNo = {0}", db.BuildParameterName("InstrumentNo"))
		End If

		If Not (x_transactionanywhere.Remarks Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If

		If x_transactionanywhere.EnteredBy.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
		End If

		If x_transactionanywhere.PassedBy.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
		End If

		If x_transactionanywhere.CreatedBy.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If x_transactionanywhere.CreatedOn.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If x_transactionanywhere.LastModifiedBy.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If x_transactionanywhere.LastModifiedOn.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If Not (x_transactionanywhere.TokenNo Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TokenNo = {0}", db.BuildParameterName("TokenNo"))
		End If

		If Not (x_transactionanywhere.AccNoForDisplay Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("AccNoForDisplay = {0}", db.BuildParameterName("AccNoForDisplay"))
		End If

		If Not (x_transactionanywhere.CustName Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CustName = {0}", db.BuildParameterName("CustName"))
		End If

		If x_transactionanywhere.TransactionMode.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TransactionMode = {0}", db.BuildParameterName("TransactionMode"))
		End If

		If x_transactionanywhere.CrOrgElementId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrOrgElementId = {0}", db.BuildParameterName("CrOrgElementId"))
		End If

		If x_transactionanywhere.CrAccountHeadId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrAccountHeadId = {0}", db.BuildParameterName("CrAccountHeadId"))
		End If

		If x_transactionanywhere.CrAccountId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrAccountId = {0}", db.BuildParameterName("CrAccountId"))
		End If

		If x_transactionanywhere.CrTransDescId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrTransDescId = {0}", db.BuildParameterName("CrTransDescId"))
		End If

		If Not (x_transactionanywhere.CrRemarks Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrRemarks = {0}", db.BuildParameterName("CrRemarks"))
		End If

		If Not (x_transactionanywhere.CrAccNoForDisplay Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrAccNoForDisplay = {0}", db.BuildParameterName("CrAccNoForDisplay"))
		End If

		If Not (x_transactionanywhere.CrCustName Is Nothing) Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CrCustName = {0}", db.BuildParameterName("CrCustName"))
		End If

		If x_transactionanywhere.TranIdDrAc.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TranIdDrAc = {0}", db.BuildParameterName("TranIdDrAc"))
		End If

		If x_transactionanywhere.TranIdDrIbt.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TranIdDrIbt = {0}", db.BuildParameterName("TranIdDrIbt"))
		End If

		If x_transactionanywhere.TranIdCrAc.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TranIdCrAc = {0}", db.BuildParameterName("TranIdCrAc"))
		End If

		If x_transactionanywhere.TranIdCrIbt.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("TranIdCrIbt = {0}", db.BuildParameterName("TranIdCrIbt"))
		End If

		If x_transactionanywhere.ReconsHeadId.HasValue() Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ReconsHeadId = {0}", db.BuildParameterName("ReconsHeadId"))
		End If

		' No assignment means nothing to update, so the method returns 0 rows affected without
		' opening a connection; this check has to come before the where clause and prefix are
		' added, or the length would never be zero.
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		' Empty criteria targets one row by key; otherwise criteria is appended verbatim as the
		' SQL condition and must be valid SQL against this table.
		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  TransactionAnyWhereId = {0}", db.BuildParameterName("TransactionAnyWhereId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If
		' Prefixing last keeps the separator and emptiness checks above simple. With only Remarks
		' set and no criteria the final text is: update x_TransactionAnyWhere set Remarks =
		' @Remarks  where  TransactionAnyWhereId = @TransactionAnyWhereId.
		sqlCommand.Insert(0, "update x_TransactionAnyWhere set ")

		' The command text is complete here; the parameters added next must cover exactly the
		' placeholders it contains.
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' Each parameter is added under exactly the same condition that put its placeholder in the
		' SET list, so every placeholder gets a value and no unused parameter is sent.
		If x_transactionanywhere.OrgElementId.HasValue Then
			' Int32.MinValue means clear this column: the column stays in the SET list but
			' receives NULL instead of the number.
			If x_transactionanywhere.OrgElementId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_transactionanywhere.OrgElementId)
			End If
		End If

		If x_transactionanywhere.AccountHeadId.HasValue Then
			If x_transactionanywhere.AccountHeadId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_transactionanywhere.AccountHeadId)
			End If
		End If

		If x_transactionanywhere.AccountId.HasValue Then
			If x_transactionanywhere.AccountId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_transactionanywhere.AccountId)
			End If
		End If

		If x_transactionanywhere.TransactionDate.HasValue Then
			' DateTime.MinValue on an update writes NULL, matching how Insert stores that value.
			If x_transactionanywhere.TransactionDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_transactionanywhere.TransactionDate)
			End If
		End If

		If x_transactionanywhere.TransactionType.HasValue Then
			If x_transactionanywhere.TransactionType.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_transactionanywhere.TransactionType)
			End If
		End If

		If x_transactionanywhere.TransactionAmount.HasValue Then
			' Decimal.MinValue plays the same clear-to-NULL role for the amount; every other
			' amount, including zero, is written as given.
			If x_transactionanywhere.TransactionAmount.Value = [Decimal].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], x_transactionanywhere.TransactionAmount)
			End If
		End If

		If x_transactionanywhere.TransactionDescriptionId.HasValue Then
			If x_transactionanywhere.TransactionDescriptionId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_transactionanywhere.TransactionDescriptionId)
			End If
		End If

		If x_transactionanywhere.InstrumentTypeId.HasValue Then
			If x_transactionanywhere.InstrumentTypeId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_transactionanywhere.InstrumentTypeId)
			End If
		End If

		If x_transactionanywhere.InstrumentDate.HasValue Then
			If x_transactionanywhere.InstrumentDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, x_transactionanywhere.InstrumentDate)
			End If
		End If

		' Strings have no clearing value; whatever non-Nothing text the object holds is written as
		' is.
		If Not (x_transactionanywhere.InstrumentNo Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNo"), DbType.[String], x_transactionanywhere.InstrumentNo)
		End If

		If Not (x_transactionanywhere.Remarks Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.[String], x_transactionanywhere.Remarks)
		End If

		If x_transactionanywhere.EnteredBy.HasValue Then
			If x_transactionanywhere.EnteredBy.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_transactionanywhere.EnteredBy)
			End If
		End If

		If x_transactionanywhere.PassedBy.HasValue Then
			If x_transactionanywhere.PassedBy.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_transactionanywhere.PassedBy)
			End If
		End If

		If x_transactionanywhere.CreatedBy.HasValue Then
			If x_transactionanywhere.CreatedBy.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_transactionanywhere.CreatedBy)
			End If
		End If

		If x_transactionanywhere.CreatedOn.HasValue Then
			If x_transactionanywhere.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_transactionanywhere.CreatedOn)
			End If
		End If

		If x_transactionanywhere.LastModifiedBy.HasValue Then
			If x_transactionanywhere.LastModifiedBy.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_transactionanywhere.LastModifiedBy)
			End If
		End If

		If x_transactionanywhere.LastModifiedOn.HasValue Then
			If x_transactionanywhere.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_transactionanywhere.LastModifiedOn)
			End If
		End If

		If Not (x_transactionanywhere.TokenNo Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("TokenNo"), DbType.[String], x_transactionanywhere.TokenNo)
		End If

		If Not (x_transactionanywhere.AccNoForDisplay Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AccNoForDisplay"), DbType.[String], x_transactionanywhere.AccNoForDisplay)
		End If

		If Not (x_transactionanywhere.CustName Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CustName"), DbType.[String], x_transactionanywhere.CustName)
		End If

		If x_transactionanywhere.TransactionMode.HasValue Then
			If x_transactionanywhere.TransactionMode.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionMode"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionMode"), DbType.Int32, x_transactionanywhere.TransactionMode)
			End If
		End If

		If x_transactionanywhere.CrOrgElementId.HasValue Then
			If x_transactionanywhere.CrOrgElementId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CrOrgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CrOrgElementId"), DbType.Int32, x_transactionanywhere.CrOrgElementId)
			End If
		End If

		If x_transactionanywhere.CrAccountHeadId.HasValue Then
			If x_transactionanywhere.CrAccountHeadId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountHeadId"), DbType.Int32, x_transactionanywhere.CrAccountHeadId)
			End If
		End If

		If x_transactionanywhere.CrAccountId.HasValue Then
			If x_transactionanywhere.CrAccountId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CrAccountId"), DbType.Int32, x_transactionanywhere.CrAccountId)
			End If
		End If

		If x_transactionanywhere.CrTransDescId.HasValue Then
			If x_transactionanywhere.CrTransDescId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CrTransDescId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CrTransDescId"), DbType.Int32, x_transactionanywhere.CrTransDescId)
			End If
		End If

		If Not (x_transactionanywhere.CrRemarks Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CrRemarks"), DbType.[String], x_transactionanywhere.CrRemarks)
		End If

		If Not (x_transactionanywhere.CrAccNoForDisplay Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CrAccNoForDisplay"), DbType.[String], x_transactionanywhere.CrAccNoForDisplay)
		End If

		If Not (x_transactionanywhere.CrCustName Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CrCustName"), DbType.[String], x_transactionanywhere.CrCustName)
		End If

		If x_transactionanywhere.TranIdDrAc.HasValue Then
			If x_transactionanywhere.TranIdDrAc.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrAc"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrAc"), DbType.Int32, x_transactionanywhere.TranIdDrAc)
			End If
		End If

		If x_transactionanywhere.TranIdDrIbt.HasValue Then
			If x_transactionanywhere.TranIdDrIbt.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrIbt"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdDrIbt"), DbType.Int32, x_transactionanywhere.TranIdDrIbt)
			End If
		End If

		If x_transactionanywhere.TranIdCrAc.HasValue Then
			If x_transactionanywhere.TranIdCrAc.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrAc"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrAc"), DbType.Int32, x_transactionanywhere.TranIdCrAc)
			End If
		End If

		If x_transactionanywhere.TranIdCrIbt.HasValue Then
			If x_transactionanywhere.TranIdCrIbt.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrIbt"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TranIdCrIbt"), DbType.Int32, x_transactionanywhere.TranIdCrIbt)
			End If
		End If

		If x_transactionanywhere.ReconsHeadId.HasValue Then
			If x_transactionanywhere.ReconsHeadId.Value = [Int32].MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReconsHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ReconsHeadId"), DbType.Int32, x_transactionanywhere.ReconsHeadId)
			End If
		End If

		' The key parameter is needed only when the where clause was built from the key; with
		' criteria the object's TransactionAnyWhereId is ignored.
		If [String].IsNullOrEmpty(criteria) Then
			' For an object whose key is 42 this updates only the row with key 42; if no such row
			' exists, ExecuteNonQuery returns 0 and no error is raised.
			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAnyWhereId"), DbType.Int32, x_transactionanywhere.TransactionAnyWhereId)
		End If

		Try
			' Same ownership rule as Insert: the Database's own connection without a transaction,
			' the transaction's connection with one.
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows the statement changed, which becomes
				' the method's result.
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception

			Throw ex
		Finally
			' Closes the connection only when no caller transaction still depends on it.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region

#Region " Delete Method "


	''' <summary>
	''' Deletes the row whose key equals the object's TransactionAnyWhereId, on the default database
	''' without a transaction, returning the number of rows removed.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal x_transactionanywhere As x_TransactionAnyWhere) As Integer

		Return Delete(x_transactionanywhere, DirectCast(Nothing, [String]), DirectCast(Nothing, DbTransaction), [String].Empty)

	End Function


	''' <summary>
	''' Key-based delete inside the caller's transaction.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction) As Integer

		Return Delete(x_transactionanywhere, DirectCast(Nothing, [String]), transaction, [String].Empty)

	End Function

	''' <summary>
	''' Key-based delete inside the caller's transaction, with the Database built from the named
	''' connection.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal transaction As DbTransaction, _
	 ByVal connectionStringName As String) As Integer

		Return Delete(x_transactionanywhere, DirectCast(Nothing, [String]), transaction, connectionStringName)

	End Function

	''' <summary>
	''' Deletes every row matching criteria; no object is passed, so criteria must be non-empty,
	''' because an empty one sends the worker down the key path, which reads the key from the
	''' Nothing object.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

		Return Delete(DirectCast(Nothing, x_TransactionAnyWhere), criteria, DirectCast(Nothing, DbTransaction), [String].Empty)

	End Function

	''' <summary>
	''' Criteria delete on the named connection; the second String is the connection name, and
	''' criteria must again be non-empty.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(DirectCast(Nothing, x_TransactionAnyWhere), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

	End Function


	''' <summary>
	''' Criteria delete inside the caller's transaction; non-empty criteria required for the same
	''' reason.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Delete(DirectCast(Nothing, x_TransactionAnyWhere), criteria, transaction, [String].Empty)

	End Function

	''' <summary>
	''' Worker for every Delete overload; the object is read only for its key and only when criteria
	''' is empty. Returns the number of rows removed, which is 0 when nothing matched.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal x_transactionanywhere As x_TransactionAnyWhere, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		' Create the database object
		' default database service is determined through configuration.
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()
		' AppendFormat with no placeholders simply appends this fixed text.
		sqlCommand.AppendFormat("delete from x_TransactionAnyWhere")
		' Empty criteria deletes by key: an object with key 7 gives delete from
		' x_TransactionAnyWhere where TransactionAnyWhereId = @TransactionAnyWhereId with the
		' parameter set to 7.
		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where TransactionAnyWhereId =  {0}", db.BuildParameterName("TransactionAnyWhereId"))
		Else
			' Non-empty criteria is inserted verbatim after where, so it can match any number of
			' rows.
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' The key parameter is added under the same test that chose the key-based where clause, so
		' placeholder and parameter always go together.
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAnyWhereId"), DbType.Int32, _
			 x_transactionanywhere.TransactionAnyWhereId)
		End If

		Try
			' Same connection ownership rule as Insert and Update.
			If transaction Is Nothing Then
				' Returns the count of deleted rows from ExecuteNonQuery.
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception

			Throw ex
		Finally
			' Leaves a caller transaction's connection open for its commit or rollback.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function

#End Region

#Region " Retrieval Methods "


	''' <summary>
	''' Worker for the Retrieve overloads and RetrieveByKey: selects all columns, optionally
	''' filtered, and returns one object per row. No match yields an empty list, not Nothing, and,
	''' unlike Insert, Update and Delete, it takes no transaction.
	''' </summary>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_TransactionAnyWhere)

		' Selecting every column matters because BuildList reads each column by name.
		Dim sqlStatement As String = "select * from x_TransactionAnyWhere"
		If Not [String].IsNullOrEmpty(criteria) Then
			' criteria is appended as raw SQL text after where; an empty or Nothing criteria
			' returns every row in the table.
			sqlStatement += " where " + criteria
		End If

		' Create the database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing

		Try

			' The statement runs as plain text, with no parameters, on a connection the Database
			' opens for this reader.
			dataReader = db.ExecuteReader(CommandType.Text, sqlStatement)

			' BuildList reads the whole result before the Finally block closes the reader, so the
			' returned list does not depend on the reader staying open.
			Return BuildList(dataReader)
		Catch ex As Exception
			' The exception reaches the caller after the Finally block has closed the reader.
			Throw (ex)
		Finally
			' Explicitly close the connection
			If dataReader IsNot Nothing Then
				' Checks IsClosed so a reader already closed is not closed a second time.
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Returns every row from the default database.
	''' </summary>
	Public Overloads Shared Function Retrieve() As List(Of x_TransactionAnyWhere)

		Return Retrieve([String].Empty, [String].Empty)

	End Function


	''' <summary>
	''' Filters by criteria on the default database.
	''' </summary>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_TransactionAnyWhere)

		Return Retrieve(criteria, [String].Empty)

	End Function


	''' <summary>
	''' Looks up one row by key. The integer is formatted into the criteria text, so 42 gives select
	''' * from x_TransactionAnyWhere where TransactionAnyWhereId = 42. Returns Nothing when no row
	''' matches and the first row if several do.
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(ByVal transactionanywhereid As Integer, ByVal connectionStringName As String) As x_TransactionAnyWhere

		Dim BOList As List(Of x_TransactionAnyWhere) = Retrieve([String].Format("TransactionAnyWhereId = {0}", transactionanywhereid), connectionStringName)

		' An empty list is the only case that returns Nothing; any non-empty list yields its first
		' element.
		If BOList.Count = 0 Then
			Return Nothing
		End If
		Return BOList(0)
	End Function

	''' <summary>
	''' Key lookup on the default database.
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(ByVal transactionanywhereid As Integer) As x_TransactionAnyWhere

		Return RetrieveByKey(transactionanywhereid, [String].Empty)

	End Function

#End Region

#Region " BuildList Method "

	''' <summary>
	''' This method builds a list of objects from the dataReader passed
	''' </summary>
	''' <param name="dataReader">The IDataReader to build list from.</param>
	''' <returns>List of x_TransactionAnyWhere.</returns>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_TransactionAnyWhere)
		' Starts empty, so a reader with no rows yields an empty list rather than Nothing.
		Dim BOList As New List(Of x_TransactionAnyWhere)()

		' Read advances one row per pass and returns False after the last row, which ends the
		' loop.
		Do While dataReader.Read()
			' A fresh object per row, so rows never share an instance; a column that is DBNull
			' leaves its property at the value a new object starts with.
			Dim businessObject As New x_TransactionAnyWhere()
			' Columns are read by name, so a result set lacking any of these columns makes the
			' reader throw instead of skipping it.
			If Not IsDBNull(dataReader("TransactionAnyWhereId")) Then
				' DirectCast needs the exact runtime type: the column must come back as a 32-bit
				' integer, and any other numeric type would throw InvalidCastException rather than
				' be converted.
				businessObject.TransactionAnyWhereId = DirectCast(dataReader("TransactionAnyWhereId"), Integer)
			End If
			If Not IsDBNull(dataReader("OrgElementId")) Then
				businessObject.OrgElementId = DirectCast(dataReader("OrgElementId"), Integer)
			End If
			If Not IsDBNull(dataReader("AccountHeadId")) Then
				businessObject.AccountHeadId = DirectCast(dataReader("AccountHeadId"), Integer)
			End If
			If Not IsDBNull(dataReader("AccountId")) Then
				businessObject.AccountId = DirectCast(dataReader("AccountId"), Integer)
			End If
			If Not IsDBNull(dataReader("TransactionDate")) Then
				' The date column must come back as a DateTime for this cast to succeed.
				businessObject.TransactionDate = DirectCast(dataReader("TransactionDate"), DateTime)
			End If
			If Not IsDBNull(dataReader("TransactionType")) Then
				businessObject.TransactionType = DirectCast(dataReader("TransactionType"), Integer)
			End If
			If Not IsDBNull(dataReader("TransactionAmount")) Then
				' The amount column must come back as a Decimal for this cast to succeed.
				businessObject.TransactionAmount = DirectCast(dataReader("TransactionAmount"), [Decimal])
			End If
			If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
				businessObject.TransactionDescriptionId = DirectCast(dataReader("TransactionDescriptionId"), Integer)
			End If
			If Not IsDBNull(dataReader("InstrumentTypeId")) Then
				businessObject.InstrumentTypeId = DirectCast(dataReader("InstrumentTypeId"), Integer)
			End If
			If Not IsDBNull(dataReader("InstrumentDate")) Then
				businessObject.InstrumentDate = DirectCast(dataReader("InstrumentDate"), DateTime)
			End If
			If Not IsDBNull(dataReader("InstrumentNo")) Then
				' String columns are copied as read; an empty string stays empty and only DBNull
				' leaves the property unset.
				businessObject.InstrumentNo = DirectCast(dataReader("InstrumentNo"), [String])
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				businessObject.Remarks = DirectCast(dataReader("Remarks"), [String])
			End If
			If Not IsDBNull(dataReader("EnteredBy")) Then
				businessObject.EnteredBy = DirectCast(dataReader("EnteredBy"), Integer)
			End If
			If Not IsDBNull(dataReader("PassedBy")) Then
				businessObject.PassedBy = DirectCast(dataReader("PassedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				businessObject.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				businessObject.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				businessObject.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				businessObject.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("TokenNo")) Then
				businessObject.TokenNo = DirectCast(dataReader("TokenNo"), [String])
			End If
			If Not IsDBNull(dataReader("AccNoForDisplay")) Then
				businessObject.AccNoForDisplay = DirectCast(dataReader("AccNoForDisplay"), [String])
			End If
			If Not IsDBNull(dataReader("CustName")) Then
				businessObject.CustName = DirectCast(dataReader("CustName"), [String])
			End If
			If Not IsDBNull(dataReader("TransactionMode")) Then
				businessObject.TransactionMode = DirectCast(dataReader("TransactionMode"), Integer)
			End If
			If Not IsDBNull(dataReader("CrOrgElementId")) Then
				businessObject.CrOrgElementId = DirectCast(dataReader("CrOrgElementId"), Integer)
			End If
			If Not IsDBNull(dataReader("CrAccountHeadId")) Then
				businessObject.CrAccountHeadId = DirectCast(dataReader("CrAccountHeadId"), Integer)
			End If
			If Not IsDBNull(dataReader("CrAccountId")) Then
				businessObject.CrAccountId = DirectCast(dataReader("CrAccountId"), Integer)
			End If
			If Not IsDBNull(dataReader("CrTransDescId")) Then
				businessObject.CrTransDescId = DirectCast(dataReader("CrTransDescId"), Integer)
			End If
			If Not IsDBNull(dataReader("CrRemarks")) Then
				businessObject.CrRemarks = DirectCast(dataReader("CrRemarks"), [String])
			End If
			If Not IsDBNull(dataReader("CrAccNoForDisplay")) Then
				businessObject.CrAccNoForDisplay = DirectCast(dataReader("CrAccNoForDisplay"), [String])
			End If
			If Not IsDBNull(dataReader("CrCustName")) Then
				businessObject.CrCustName = DirectCast(dataReader("CrCustName"), [String])
			End If
			If Not IsDBNull(dataReader("TranIdDrAc")) Then
				businessObject.TranIdDrAc = DirectCast(dataReader("TranIdDrAc"), Integer)
			End If
			If Not IsDBNull(dataReader("TranIdDrIbt")) Then
				businessObject.TranIdDrIbt = DirectCast(dataReader("TranIdDrIbt"), Integer)
			End If
			If Not IsDBNull(dataReader("TranIdCrAc")) Then
				businessObject.TranIdCrAc = DirectCast(dataReader("TranIdCrAc"), Integer)
			End If
			If Not IsDBNull(dataReader("TranIdCrIbt")) Then
				businessObject.TranIdCrIbt = DirectCast(dataReader("TranIdCrIbt"), Integer)
			End If
			If Not IsDBNull(dataReader("ReconsHeadId")) Then
				businessObject.ReconsHeadId = DirectCast(dataReader("ReconsHeadId"), Integer)
			End If
			' The object is added only after every column has been copied into it.
			BOList.Add(businessObject)
		Loop

		Return BOList
	End Function

#End Region

#Region " DataTable to Generic List "

	''' <summary>
	''' Converts a DataTable into objects by reflection: every public property of
	''' x_TransactionAnyWhere is looked up as a column of the same name. Returns Nothing, not an
	''' empty list, when the table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_TransactionAnyWhere)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim x_transactionanywhereList As New List(Of x_TransactionAnyWhere)()
		' This first instance only supplies the type for GetProperties; it is replaced inside the
		' loop before any row is stored.
		Dim x_transactionanywhere As New x_TransactionAnyWhere()
		' The property list is read once and reused for every row.
		Dim propertyInfo As Reflection.PropertyInfo() = x_transactionanywhere.[GetType]().GetProperties()
		Dim dr As DataRow
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)

			' A new object per row keeps list entries independent.
			x_transactionanywhere = New x_TransactionAnyWhere()

			For Each info As Reflection.PropertyInfo In propertyInfo
				' dr(info.Name) requires a column for every property; a table missing one makes
				' the DataRow indexer throw ArgumentException.
				If dr(info.Name) Is DBNull.Value Then
					' DBNull becomes Nothing, which leaves a Nullable property without a value.
					info.SetValue(x_transactionanywhere, Nothing, Nothing)
				Else
					' The cell value must be assignable to the property type: a boxed Integer fits
					' an Integer? property, but a cell of a different numeric type makes SetValue
					' throw.
					info.SetValue(x_transactionanywhere, dr(info.Name), Nothing)
				End If
			Next

			x_transactionanywhereList.Add(x_transactionanywhere)

		Next


		' Drops the local references; the returned list keeps its own references to the objects.
		x_transactionanywhere = Nothing
		propertyInfo = Nothing

		Return x_transactionanywhereList

	End Function

	''' <summary>
	''' Converts a list into a DataTable with one column per public property, named after it.
	''' Returns Nothing, not an empty table, for an empty list.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_transactionanywhereList As List(Of x_TransactionAnyWhere)) As DataTable
		If x_transactionanywhereList.Count = 0 Then
			Return Nothing
		End If

		' Columns come from the first element's runtime type, and the same property list is then
		' read from every element.
		Dim propertyInfo As Reflection.PropertyInfo() = x_transactionanywhereList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()

		Dim i As Integer = 0
		Do While i < propertyInfo.Length
			Dim info As Reflection.PropertyInfo = propertyInfo(i)
			' DataColumn does not accept a Nullable type, so for generic property types the inner
			' type is taken from the type's name instead.
			If info.PropertyType.IsGenericType Then
				' For Nullable(Of Integer) ToString gives System.Nullable`1[System.Int32]; from
				' the first [ that is [System.Int32], and stripping the brackets leaves
				' System.Int32, which Type.GetType resolves case-insensitively without throwing.
				dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				' Non-generic types such as String are used for the column directly.
				dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
			End If
			i += 1
		Loop

		Dim dr As DataRow
		Dim x_transactionanywhere As x_TransactionAnyWhere

		i = 0
		' One row per list element, in list order.
		Do While i < x_transactionanywhereList.Count
			x_transactionanywhere = x_transactionanywhereList(i)

			dr = dt.NewRow()

			For Each info As Reflection.PropertyInfo In propertyInfo
				' Nothing is written as DBNull explicitly so unset properties appear as null
				' cells; a set Nullable boxes to its inner type, matching the column type chosen
				' above.
				If info.GetValue(x_transactionanywhere, Nothing) Is Nothing Then
					dr(info.Name) = DBNull.Value
				Else
					dr(info.Name) = info.GetValue(x_transactionanywhere, Nothing)
				End If
			Next

			' The row is added only after all its cells are filled.
			dt.Rows.Add(dr)

			i += 1
		Loop
		dr = Nothing
		propertyInfo = Nothing

		' The table has no primary key or constraints; it carries only the columns and rows built
		' above.
		Return dt
	End Function

#End Region

End Class

#End Region

End Namespace
