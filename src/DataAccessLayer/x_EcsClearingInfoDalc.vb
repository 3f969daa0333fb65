#Region "Namespace Import"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Static data-access class for the x_EcsClearingInfo table. Each Insert, Update, Delete and
	''' Retrieve overload only fills in defaults (no transaction, empty criteria, empty connection
	''' name) and forwards to one full implementation. Every full implementation opens a Database
	''' through DatabaseFactory, builds parameterised SQL text, and runs it either alone or inside a
	''' transaction the caller supplies. BuildList, ToListOfObjects and ToDataTable convert between
	''' rows and x_EcsClearingInfo objects. Nothing is cached between calls.
	''' </summary>
	Public Class x_EcsClearingInfoDalc

#Region "Insert Overloads Method"

		''' <summary>
		''' The local id only receives the new identity to satisfy the ByRef parameter of the full
		''' Insert, and is then discarded. Callers that need the key should use an overload that
		''' takes EcsClearingInfoId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo)
			Dim id As Integer = 0
			Insert(x_ecsclearinginfo, Nothing, String.Empty, id)
		End Sub

		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal connectionStringName As String)
			Dim id As Integer = 0
			Insert(x_ecsclearinginfo, Nothing, connectionStringName, id)
		End Sub

		''' <summary>
		''' On return, EcsClearingInfoId holds the identity value the database generated for the new
		''' row, and any value it held before is overwritten.
		''' </summary>
		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByRef EcsClearingInfoId As Integer)
			Insert(x_ecsclearinginfo, Nothing, String.Empty, EcsClearingInfoId)
		End Sub

		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal connectionStringName As String, ByRef EcsClearingInfoId As Integer)
			Insert(x_ecsclearinginfo, Nothing, connectionStringName, EcsClearingInfoId)
		End Sub

		''' <summary>
		''' An empty connection name sends the full Insert to the default connection. When a
		''' transaction is supplied, the command runs on that transaction's connection.
		''' </summary>
		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction, ByRef EcsClearingInfoId As Integer)
			Insert(x_ecsclearinginfo, transaction, String.Empty, EcsClearingInfoId)
		End Sub

		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim id As Integer = 0
			Insert(x_ecsclearinginfo, transaction, connectionStringName, id)
		End Sub

		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction)
			Dim id As Integer = 0
			Insert(x_ecsclearinginfo, transaction, String.Empty, id)
		End Sub

#End Region

		''' <summary>
		''' Inserts every column except EcsClearingInfoId, so the key comes from the database
		''' identity. A HasValue-false property, or a date equal to DateTime.MinValue, is written as
		''' NULL. The generated key is returned through EcsClearingInfoId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EcsClearingInfoId As Integer)
			' Create the database object
			Dim db As Database

			' Use the database factory to create the default database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. The
				' same rule is repeated in Update, Delete and Retrieve.
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder

			' The column order here must match the order of the placeholders appended below,
			' because values bind by position in the SQL text. Parameters are then looked up by
			' name.
			sqlQuery.Append("insert into x_EcsClearingInfo(")
			sqlQuery.Append("[GlobalEcsTransactionId], [Amount], [LotCreditDate], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ExecPassedBy], [Type], [AccountHeadId], [AccountId]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. Using the same call when
			' adding each parameter below keeps the placeholder and the parameter name identical.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("GlobalEcsTransactionId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Amount"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LotCreditDate"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ExecPassedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Type"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
			sqlQuery.Append(")")

			' Running the insert and scope_identity() in one batch returns the identity created by
			' this insert in the same scope. ExecuteScalar can then read it as the first column of
			' the first row.
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' paramValue is reused for every column. Each branch below assigns it before its
			' AddInParameter call, so no value from an earlier column can carry over.
			Dim paramValue As Object

			If x_ecsclearinginfo.GlobalEcsTransactionId.HasValue Then
				paramValue = x_ecsclearinginfo.GlobalEcsTransactionId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("GlobalEcsTransactionId"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.Amount.HasValue Then
				paramValue = x_ecsclearinginfo.Amount
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

			' Unlike the integer columns, the three date columns also treat DateTime.MinValue as
			' "no value". A date left at its default of 0001-01-01 is therefore stored as NULL
			' rather than sent to the database.
			If x_ecsclearinginfo.LotCreditDate.HasValue AndAlso x_ecsclearinginfo.LotCreditDate.Value <> DateTime.MinValue Then
				paramValue = x_ecsclearinginfo.LotCreditDate
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, paramValue)

			If x_ecsclearinginfo.EnteredBy.HasValue Then
				paramValue = x_ecsclearinginfo.EnteredBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.PassedBy.HasValue Then
				paramValue = x_ecsclearinginfo.PassedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.CreatedBy.HasValue Then
				paramValue = x_ecsclearinginfo.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.CreatedOn.HasValue AndAlso x_ecsclearinginfo.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_ecsclearinginfo.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_ecsclearinginfo.LastModifiedBy.HasValue Then
				paramValue = x_ecsclearinginfo.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.LastModifiedOn.HasValue AndAlso x_ecsclearinginfo.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_ecsclearinginfo.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			If x_ecsclearinginfo.ExecPassedBy.HasValue Then
				paramValue = x_ecsclearinginfo.ExecPassedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ExecPassedBy"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.Type.HasValue Then
				paramValue = x_ecsclearinginfo.Type
			Else
				paramValue = DBNull.Value
			End If

			' Type is a nullable Boolean and is sent as DbType.Boolean. Here only a missing value
			' becomes NULL; there is no sentinel check.
			db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, paramValue)

			If x_ecsclearinginfo.AccountHeadId.HasValue Then
				paramValue = x_ecsclearinginfo.AccountHeadId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

			If x_ecsclearinginfo.AccountId.HasValue Then
				paramValue = x_ecsclearinginfo.AccountId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

			Try
				If transaction Is Nothing Then
					' scope_identity() yields a numeric value, and CInt converts it to Integer. If
					' the returned value were NULL, the conversion would throw before
					' EcsClearingInfoId is assigned.
					EcsClearingInfoId = CInt(db.ExecuteScalar(dbCommand))
				Else
					' With a transaction, Enterprise Library runs the command on the transaction's
					' connection. That connection stays under the caller's control for commit or
					' rollback.
					EcsClearingInfoId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The command's connection is closed here only when this method owns it, meaning
				' no transaction was passed. Closing a transaction's connection would break any
				' later commands the caller runs in that transaction.
				If transaction Is Nothing Then
					If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		''' <summary>
		''' Passing Nothing as criteria makes the full Update match the row by
		''' x_ecsclearinginfo.EcsClearingInfoId.
		''' </summary>
		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo) As Integer
			Return Update(x_ecsclearinginfo, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction) As Integer
			Return Update(x_ecsclearinginfo, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_ecsclearinginfo, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria text replaces the key match. It becomes the whole WHERE clause, so one call
		''' can set the same values on many rows.
		''' </summary>
		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal criteria As String) As Integer
			Return Update(x_ecsclearinginfo, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_ecsclearinginfo, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_ecsclearinginfo, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a partial UPDATE: only properties with HasValue become SET assignments, so a
		''' property without a value leaves its column untouched. To write NULL, a caller sets the
		''' property to its type's MinValue sentinel instead. Returns the number of rows affected,
		''' or 0 without running anything when no property has a value.
		''' </summary>
		Public Shared Function Update(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create the database object
			Dim db As Database

			' Use the database factory to create the default database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder

			' Example: if only Amount and AccountId have values, the loop of checks produces
			' "Amount = @Amount, AccountId = @AccountId" (with the SQL Server prefix). The table
			' name and WHERE clause are added around it afterwards.
			If x_ecsclearinginfo.GlobalEcsTransactionId.HasValue Then
				' A comma is added only when an earlier assignment already exists. This keeps the
				' list free of a leading comma no matter which property is the first to have a
				' value.
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("GlobalEcsTransactionId = {0}", db.BuildParameterName("GlobalEcsTransactionId"))
			End If

			If x_ecsclearinginfo.Amount.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If

			If x_ecsclearinginfo.LotCreditDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LotCreditDate = {0}", db.BuildParameterName("LotCreditDate"))
			End If

			If x_ecsclearinginfo.EnteredBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If

			If x_ecsclearinginfo.PassedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If

			If x_ecsclearinginfo.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If x_ecsclearinginfo.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If x_ecsclearinginfo.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If x_ecsclearinginfo.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If x_ecsclearinginfo.ExecPassedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ExecPassedBy = {0}", db.BuildParameterName("ExecPassedBy"))
			End If

			If x_ecsclearinginfo.Type.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
			End If

			If x_ecsclearinginfo.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If

			If x_ecsclearinginfo.AccountId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			' Nothing to set means no valid UPDATE can be formed. The method returns 0 rows
			' affected, and no command is created or executed.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				' The default match uses the key. Its parameter is added further down, under the
				' same String.IsNullOrEmpty(criteria) test, so the placeholder and the parameter
				' always appear together.
				sqlQuery.AppendFormat("  where  EcsClearingInfoId = {0}", db.BuildParameterName("EcsClearingInfoId"))
			Else
				' The criteria string is inserted into the SQL exactly as given and has no
				' parameters of its own. x_ecsclearinginfo is still read for the SET values, so it
				' must not be Nothing.
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted last because the emptiness test above relies
			' on the builder holding only the SET assignments.
			sqlQuery.Insert(0, "update x_EcsClearingInfo set ")

			' Parameters below must be added under exactly the same HasValue conditions that
			' produced the SET text. An assignment without a parameter, or the reverse, would make
			' the command fail.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			If x_ecsclearinginfo.GlobalEcsTransactionId.HasValue Then
				' Int32.MinValue acts as an explicit "set to NULL" marker. A property with no
				' value is skipped entirely, while a property holding Int32.MinValue clears the
				' column.
				If x_ecsclearinginfo.GlobalEcsTransactionId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("GlobalEcsTransactionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("GlobalEcsTransactionId"), DbType.Int32, x_ecsclearinginfo.GlobalEcsTransactionId)
				End If
			End If

			If x_ecsclearinginfo.Amount.HasValue Then
				' Decimal.MinValue is the NULL marker for Amount, matching the Int32.MinValue
				' convention used for the integer columns.
				If x_ecsclearinginfo.Amount.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_ecsclearinginfo.Amount)
				End If
			End If

			If x_ecsclearinginfo.LotCreditDate.HasValue Then
				' Unlike Insert, where every date path already ends in NULL or a value, here
				' DateTime.MinValue is what the caller uses to clear the date column.
				If x_ecsclearinginfo.LotCreditDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, x_ecsclearinginfo.LotCreditDate)
				End If
			End If

			If x_ecsclearinginfo.EnteredBy.HasValue Then
				If x_ecsclearinginfo.EnteredBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_ecsclearinginfo.EnteredBy)
				End If
			End If

			If x_ecsclearinginfo.PassedBy.HasValue Then
				If x_ecsclearinginfo.PassedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_ecsclearinginfo.PassedBy)
				End If
			End If

			If x_ecsclearinginfo.CreatedBy.HasValue Then
				If x_ecsclearinginfo.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ecsclearinginfo.CreatedBy)
				End If
			End If

			If x_ecsclearinginfo.CreatedOn.HasValue Then
				If x_ecsclearinginfo.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ecsclearinginfo.CreatedOn)
				End If
			End If

			If x_ecsclearinginfo.LastModifiedBy.HasValue Then
				If x_ecsclearinginfo.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ecsclearinginfo.LastModifiedBy)
				End If
			End If

			If x_ecsclearinginfo.LastModifiedOn.HasValue Then
				If x_ecsclearinginfo.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ecsclearinginfo.LastModifiedOn)
				End If
			End If

			If x_ecsclearinginfo.ExecPassedBy.HasValue Then
				If x_ecsclearinginfo.ExecPassedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ExecPassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ExecPassedBy"), DbType.Int32, x_ecsclearinginfo.ExecPassedBy)
				End If
			End If

			' Type has no sentinel. Once it has a value, True or False is always written, so this
			' method cannot set the column back to NULL.
			If x_ecsclearinginfo.Type.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, x_ecsclearinginfo.Type)
			End If

			If x_ecsclearinginfo.AccountHeadId.HasValue Then
				If x_ecsclearinginfo.AccountHeadId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_ecsclearinginfo.AccountHeadId)
				End If
			End If

			If x_ecsclearinginfo.AccountId.HasValue Then
				If x_ecsclearinginfo.AccountId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_ecsclearinginfo.AccountId)
				End If
			End If

			' Only the key-based form needs this parameter. It reads EcsClearingInfoId from the
			' object, so that property must identify the row to change.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EcsClearingInfoId"), DbType.Int32, x_ecsclearinginfo.EcsClearingInfoId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE matched. A result of 0
					' means no row met the key or the criteria.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Deletes by key. x_ecsclearinginfo must not be Nothing, since its EcsClearingInfoId
		''' becomes the WHERE parameter.
		''' </summary>
		Public Shared Function Delete(ByVal x_ecsclearinginfo As x_EcsClearingInfo) As Integer
			Return Delete(x_ecsclearinginfo, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_ecsclearinginfo, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_ecsclearinginfo, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria-only overloads pass Nothing for the entity. This works because the full
		''' Delete reads the entity only when criteria is empty.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes either the row whose key matches x_ecsclearinginfo.EcsClearingInfoId or every
		''' row matching criteria, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal x_ecsclearinginfo As x_EcsClearingInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create the database object
			Dim db As Database

			' Use the database factory to create the default database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder

			sqlQuery.AppendFormat("delete from x_EcsClearingInfo")

			If String.IsNullOrEmpty(criteria) Then
				' When criteria is empty the entity supplies the key. Passing both Nothing and an
				' empty criteria would fail when the key parameter is read below.
				sqlQuery.AppendFormat(" where EcsClearingInfoId =  {0}", db.BuildParameterName("EcsClearingInfoId"))
			Else
				' The criteria text is appended verbatim as the WHERE condition. For example,
				' "AccountId = 5" deletes every row for that account in one statement.
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EcsClearingInfoId"), DbType.Int32, x_ecsclearinginfo.EcsClearingInfoId)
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
				If transaction Is Nothing Then
					' Same ownership rule as Insert and Update: close the connection only when no
					' caller transaction is involved.
					If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Returns every row of x_EcsClearingInfo, or only those matching criteria, as a new list.
		''' The list is empty, not Nothing, when no row matches.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EcsClearingInfo)
			Dim sqlQuery As String = "select * from x_EcsClearingInfo"

			If (Not String.IsNullOrEmpty(criteria)) Then
				' Criteria is joined as raw SQL after " where ", so it must be a complete boolean
				' expression in the table's column names.
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				' BuildList reads the reader to the end before Return completes. Only after that
				' does the Finally block close the reader.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of x_EcsClearingInfo)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EcsClearingInfo)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Returns the single matching row or Nothing. Example: key 42 becomes the criteria
		''' "EcsClearingInfoId = 42"; an empty result returns Nothing, otherwise the first element
		''' is returned.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ecsclearinginfoid As Integer, ByVal connectionStringName As String) As x_EcsClearingInfo
			Dim list As List(Of x_EcsClearingInfo) = Retrieve(String.Format("EcsClearingInfoId = {0}", ecsclearinginfoid), connectionStringName)
			If (list.Count = 0) Then
				Return Nothing
			End If

			Return list(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal ecsclearinginfoid As Integer) As x_EcsClearingInfo
			Return RetrieveByKey(ecsclearinginfoid, String.Empty)
		End Function

		' used internally
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_EcsClearingInfo)
			' Maps each row the reader yields to a new x_EcsClearingInfo, in reader order. The
			' reader is left positioned after its last row, and the caller closes it.
			Dim x_ecsclearinginfoList As New List(Of x_EcsClearingInfo)

			While dataReader.Read()
				Dim x_ecsclearinginfo As New x_EcsClearingInfo

				' Each column is read by name and assigned only when not DBNull. A NULL column
				' therefore leaves the property at the default it gets from a new
				' x_EcsClearingInfo.
				If Not IsDBNull(dataReader("EcsClearingInfoId")) Then x_ecsclearinginfo.EcsClearingInfoId = CInt(dataReader("EcsClearingInfoId"))
				If Not IsDBNull(dataReader("GlobalEcsTransactionId")) Then x_ecsclearinginfo.GlobalEcsTransactionId = CInt(dataReader("GlobalEcsTransactionId"))
				If Not IsDBNull(dataReader("Amount")) Then x_ecsclearinginfo.Amount = CDec(dataReader("Amount"))
				' CDate and CDec convert the provider's value to the property type. NULL dates
				' stay unset here rather than becoming DateTime.MinValue.
				If Not IsDBNull(dataReader("LotCreditDate")) Then x_ecsclearinginfo.LotCreditDate = CDate(dataReader("LotCreditDate"))
				If Not IsDBNull(dataReader("EnteredBy")) Then x_ecsclearinginfo.EnteredBy = CInt(dataReader("EnteredBy"))
				If Not IsDBNull(dataReader("PassedBy")) Then x_ecsclearinginfo.PassedBy = CInt(dataReader("PassedBy"))
				If Not IsDBNull(dataReader("CreatedBy")) Then x_ecsclearinginfo.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then x_ecsclearinginfo.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_ecsclearinginfo.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_ecsclearinginfo.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				If Not IsDBNull(dataReader("ExecPassedBy")) Then x_ecsclearinginfo.ExecPassedBy = CInt(dataReader("ExecPassedBy"))
				' The Type column is converted with CBool into the nullable Boolean property.
				If Not IsDBNull(dataReader("Type")) Then x_ecsclearinginfo.Type = CBool(dataReader("Type"))
				If Not IsDBNull(dataReader("AccountHeadId")) Then x_ecsclearinginfo.AccountHeadId = CInt(dataReader("AccountHeadId"))
				If Not IsDBNull(dataReader("AccountId")) Then x_ecsclearinginfo.AccountId = CInt(dataReader("AccountId"))

				x_ecsclearinginfoList.Add(x_ecsclearinginfo)
			End While

			Return x_ecsclearinginfoList
		End Function

		''' <summary>
		''' Builds objects from a DataTable by matching each public property to a column of the same
		''' name. The table must therefore contain a column for every public property of
		''' x_EcsClearingInfo.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EcsClearingInfo)
			' An empty table returns Nothing, not an empty list, so callers must check for Nothing
			' before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim x_ecsclearinginfoList As New List(Of x_EcsClearingInfo)
			Dim dr As DataRow

			Dim x_ecsclearinginfo As New x_EcsClearingInfo
			' The property list is read once from a sample instance and reused for every row,
			' because all rows map to the same type.
			Dim properties() As PropertyInfo = x_ecsclearinginfo.GetType().GetProperties()

			For Each dr In dt.Rows
				x_ecsclearinginfo = New x_EcsClearingInfo

				For Each pi As PropertyInfo In properties
					If (Not dr(pi.Name) Is DBNull.Value) Then
						' SetValue assigns the raw column value through reflection. The column's
						' runtime type must therefore be assignable to the property type, for
						' example an Int32 column for an Integer? property.
						pi.SetValue(x_ecsclearinginfo, dr(pi.Name), Nothing)
					Else
						' A DBNull column sets the property to Nothing, which for a nullable
						' property means HasValue is False.
						pi.SetValue(x_ecsclearinginfo, Nothing, Nothing)
					End If
				Next

				x_ecsclearinginfoList.Add(x_ecsclearinginfo)
			Next dr

			x_ecsclearinginfo = Nothing
			properties = Nothing

			Return x_ecsclearinginfoList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property and one row per object, in list
		''' order. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_ecsclearinginfoList As List(Of x_EcsClearingInfo)) As DataTable
			If (x_ecsclearinginfoList.Count = 0) Then
				Return Nothing
			End If

			' Properties are read from the first element and used for every element, so all items
			' are treated as exactly x_EcsClearingInfo.
			Dim properties() As PropertyInfo = x_ecsclearinginfoList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow
			Dim i As Integer

			i = 0
			Do While i < properties.Length
				Dim pi As PropertyInfo = properties(i)

				' DataColumn does not accept Nullable(Of T), so the underlying type is taken from
				' the type's name. Example: "System.Nullable`1[System.Int32]" is cut from "[" to
				' "[System.Int32]", the brackets are removed to leave "System.Int32", and that
				' name is resolved with Type.GetType without throwing and ignoring case.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If

				i = i + 1
			Loop

			i = 0

			Do While i < x_ecsclearinginfoList.Count
				Dim x_ecsclearinginfo As x_EcsClearingInfo = x_ecsclearinginfoList(i)
				dr = dt.NewRow()

				Dim j As Integer = 0
				Do While j < properties.Length
					Dim pi As PropertyInfo = properties(j)

					' A property that returns Nothing, such as a nullable without a value, is
					' stored as DBNull, because DataRow cells use DBNull rather than Nothing for
					' missing values.
					If pi.GetValue(x_ecsclearinginfo, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(x_ecsclearinginfo, Nothing)
					End If

					j = j + 1
				Loop

				dt.Rows.Add(dr)
				i = i + 1
			Loop

			dr = Nothing
			properties = Nothing

			Return dt
		End Function

	End Class

End Namespace
