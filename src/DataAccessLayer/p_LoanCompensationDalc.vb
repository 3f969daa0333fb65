#Region "Namespace"
#Region "System Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
#End Region

#Region "Pelravia Application Namespace"
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Static data-access helpers for the p_LoanCompensation table. Every public entry point is an
	''' overload that fills in defaults and forwards to one full Insert, Update, Delete or Retrieve
	''' implementation. That implementation picks the database, builds the SQL text with named
	''' parameters, and runs it either on its own or inside the caller's transaction.
	''' </summary>
	Public Class p_LoanCompensationDalc
#Region "Generated Methods"

		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity </param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation)
			' The generated key is written into this local and then dropped, because this overload
			' gives the caller no way to receive it.
			Dim LoanCompensationId As Integer = 0
			' String.Empty makes the full overload fall back to
			' ConfigManager.ConnectionStringName. A Nothing transaction makes it run the command
			' on its own and close its connection afterwards.
			Insert(p_loancompensation, CType(Nothing, DbTransaction), String.Empty, LoanCompensationId)
		End Sub


		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity </param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal connectionStringName As String)
			Dim LoanCompensationId As Integer = 0
			Insert(p_loancompensation, CType(Nothing, DbTransaction), connectionStringName, LoanCompensationId)
		End Sub

		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="LoanCompensationId">out parameter for primary key</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByRef LoanCompensationId As Integer)
			' LoanCompensationId is ByRef, so the identity assigned in the full overload flows
			' back into the caller's variable.
			Insert(p_loancompensation, CType(Nothing, DbTransaction), String.Empty, LoanCompensationId)
		End Sub


		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="LoanCompensationId">out parameter for primary key</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal connectionStringName As String, ByRef LoanCompensationId As Integer)
			Insert(p_loancompensation, CType(Nothing, DbTransaction), connectionStringName, LoanCompensationId)
		End Sub


		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="LoanCompensationId">out parameter for primary key</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction, ByRef LoanCompensationId As Integer)
			Insert(p_loancompensation, transaction, String.Empty, LoanCompensationId)
		End Sub

		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim LoanCompensationId As Integer = 0
			Insert(p_loancompensation, transaction, connectionStringName, LoanCompensationId)
		End Sub

		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction)
			Dim LoanCompensationId As Integer = 0
			Insert(p_loancompensation, transaction, String.Empty, LoanCompensationId)
		End Sub

		''' <summary>
		''' Used to insert entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB </param>
		''' <param name="LoanCompensationId">out parameter for primary key</param>
		Public Shared Sub Insert(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanCompensationId As Integer)
			' Every full overload in this class chooses the database the same way: an empty or
			' Nothing connection string name means the configured default from ConfigManager,
			' otherwise the named configuration entry is used.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim objectValue As Object
			Dim sqlCommand As DbCommand
			Dim sqlCommandText As New StringBuilder()

			' The VALUES list is positional, so this column order must match the order of the
			' placeholders appended below. LoanCompensationId is not listed, so the database
			' supplies its value.
			sqlCommandText.Append("insert into p_LoanCompensation(")
			sqlCommandText.Append("[LoanTypeId], [CompensationTypeId], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommandText.Append(") values( ")


			' The same BuildParameterName call is used again when each parameter is added, so
			' every placeholder in the text matches a parameter name in the command.
			sqlCommandText.AppendFormat("{0}", db.BuildParameterName("LoanTypeId"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("CompensationTypeId"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommandText.Append(")")
			' The select runs in the same batch and returns the identity created in this insert's
			' scope. ExecuteScalar below reads it as the new key.
			sqlCommandText.Append(" select scope_identity()")
			sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

			' A property that is Nothing is sent as DBNull.Value, so the column receives NULL
			' rather than being dropped from the statement.
			If p_loancompensation.LoanTypeId IsNot Nothing Then
				objectValue = p_loancompensation.LoanTypeId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, objectValue)

			If p_loancompensation.CompensationTypeId IsNot Nothing Then
				objectValue = p_loancompensation.CompensationTypeId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CompensationTypeId"), DbType.Int32, objectValue)

			If p_loancompensation.Remarks IsNot Nothing Then
				objectValue = p_loancompensation.Remarks
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)

			If p_loancompensation.Status IsNot Nothing Then
				objectValue = p_loancompensation.Status
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, objectValue)

			If p_loancompensation.CreatedBy IsNot Nothing Then
				objectValue = p_loancompensation.CreatedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

			' For the two date columns, DateTime.MinValue is also treated as unset. A CreatedOn
			' holding DateTime.MinValue is inserted as NULL, exactly like one that is Nothing.
			If p_loancompensation.CreatedOn IsNot Nothing AndAlso p_loancompensation.CreatedOn.Value <> DateTime.MinValue Then
				objectValue = p_loancompensation.CreatedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

			If p_loancompensation.LastModifiedBy IsNot Nothing Then
				objectValue = p_loancompensation.LastModifiedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

			If p_loancompensation.LastModifiedOn IsNot Nothing AndAlso p_loancompensation.LastModifiedOn.Value <> DateTime.MinValue Then
				objectValue = p_loancompensation.LastModifiedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)


			' finally execute query.
			Try
				If transaction Is Nothing Then
					' CInt turns the scalar from scope_identity into an Integer; a returned value
					' of 42 leaves LoanCompensationId = 42 for the caller.
					LoanCompensationId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					' With a transaction, the command runs on that transaction's connection, so
					' the insert commits or rolls back together with the caller's other work.
					LoanCompensationId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no transaction was supplied. A
				' caller-supplied transaction keeps its connection open so the caller can continue
				' and then commit or roll back.
				If transaction Is Nothing Then
					If (Not sqlCommand.Connection Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation) As Integer
			' A Nothing criteria makes the full overload match the row by the entity's own
			' LoanCompensationId.
			Dim result As Integer = Update(p_loancompensation, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
			Return result
		End Function
		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction) As Integer
			Dim result As Integer = Update(p_loancompensation, CType(Nothing, String), transaction, String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim result As Integer = Update(p_loancompensation, CType(Nothing, String), transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="criteria">update criteria</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal criteria As String) As Integer
			' With criteria, the same SET values are applied to every row the criteria text
			' matches, not only to the entity's key.
			Dim result As Integer = Update(p_loancompensation, criteria, CType(Nothing, DbTransaction), String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="criteria">update criteria</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim result As Integer = Update(p_loancompensation, criteria, CType(Nothing, DbTransaction), connectionStringName)
			Return result
		End Function

		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="criteria">update criteria</param>
		''' <param name="transaction">Database Transaction Object</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim result As Integer = Update(p_loancompensation, criteria, transaction, String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to update entity in p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="criteria">update criteria</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Update(ByVal p_loancompensation As p_LoanCompensation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim updateText As New StringBuilder()

			' Only properties that are not Nothing get a SET clause. A partly filled entity
			' therefore updates just those columns and leaves the others as stored.
			If p_loancompensation.LoanTypeId IsNot Nothing Then
				' A comma goes in front only when earlier assignments exist. With only Remarks and
				' Status set, the text becomes "Remarks = <name>, Status = <name>", each name
				' coming from BuildParameterName.
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
			End If

			If p_loancompensation.CompensationTypeId IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("CompensationTypeId = {0}", db.BuildParameterName("CompensationTypeId"))
			End If

			If p_loancompensation.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If

			If p_loancompensation.Status IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If

			If p_loancompensation.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If p_loancompensation.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If p_loancompensation.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If p_loancompensation.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateText.ToString()) Then updateText.Append(", ")
				updateText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' If no property was set there is nothing to update, so 0 is returned and no command
			' reaches the database.
			If updateText.Length = 0 Then
				Return 0
			End If

			' Empty criteria means update by primary key; that parameter is added after the value
			' parameters below. Otherwise the criteria text is appended as is after where.
			If String.IsNullOrEmpty(criteria) Then
				updateText.AppendFormat("  where  LoanCompensationId = {0}", db.BuildParameterName("LoanCompensationId"))
			Else
				updateText.AppendFormat(" where {0}", criteria)
			End If

			' The statement head is inserted at position 0 only now, so the length check above
			' sees just the assignments.
			updateText.Insert(0, "update p_LoanCompensation set ")
			sqlCommand = db.GetSqlStringCommand(updateText.ToString())

			' Parameters are added under the same conditions as the SET clauses, so each
			' placeholder gets exactly one parameter. Integer.MinValue clears a column: a
			' LoanTypeId of Integer.MinValue writes NULL, whereas Nothing would leave the column
			' out of the update.
			If p_loancompensation.LoanTypeId IsNot Nothing Then
				If p_loancompensation.LoanTypeId.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_loancompensation.LoanTypeId)
				End If
			End If

			If p_loancompensation.CompensationTypeId IsNot Nothing Then
				If p_loancompensation.CompensationTypeId.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CompensationTypeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CompensationTypeId"), DbType.Int32, p_loancompensation.CompensationTypeId)
				End If
			End If

			' Remarks has no clearing value. Any string that is not Nothing, including an empty
			' one, is written as given.
			If p_loancompensation.Remarks IsNot Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancompensation.Remarks)
			End If

			If p_loancompensation.Status IsNot Nothing Then
				If p_loancompensation.Status.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, p_loancompensation.Status)
				End If
			End If

			If p_loancompensation.CreatedBy IsNot Nothing Then
				If p_loancompensation.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancompensation.CreatedBy)
				End If
			End If

			' DateTime.MinValue clears the date columns, as Integer.MinValue does for the integer
			' columns: a CreatedOn of DateTime.MinValue sets the column to NULL.
			If p_loancompensation.CreatedOn IsNot Nothing Then
				If p_loancompensation.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancompensation.CreatedOn)
				End If
			End If

			If p_loancompensation.LastModifiedBy IsNot Nothing Then
				If p_loancompensation.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancompensation.LastModifiedBy)
				End If
			End If

			If p_loancompensation.LastModifiedOn IsNot Nothing Then
				If p_loancompensation.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancompensation.LastModifiedOn)
				End If
			End If

			' Added only in key mode, matching the where clause built above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCompensationId"), DbType.Int32, p_loancompensation.LoanCompensationId)
			End If


			Dim currentResult As Integer

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows affected, which becomes the
					' result; 0 means no row matched the key or the criteria.
					currentResult = db.ExecuteNonQuery(sqlCommand)
				Else
					currentResult = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not sqlCommand.Connection Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try

			Return currentResult
		End Function


		''' <summary>
		''' Used to delete an entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		Public Shared Function Delete(ByVal p_loancompensation As p_LoanCompensation) As Integer
			' A Nothing criteria selects deletion by the entity's LoanCompensationId.
			Dim result As Integer = Delete(p_loancompensation, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
			Return result
		End Function

		''' <summary>
		''' Used to delete an entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		Public Shared Function Delete(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction) As Integer
			Dim result As Integer = Delete(p_loancompensation, CType(Nothing, String), transaction, String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to delete an entity into p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation">p_LoanCompensation entity</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Delete(ByVal p_loancompensation As p_LoanCompensation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim result As Integer = Delete(p_loancompensation, CType(Nothing, String), transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' Used to delete entity from p_LoanCompensation
		''' </summary>
		''' <param name="criteria">delete criteria</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			' These criteria-only overloads pass a Nothing entity, so their criteria must not be
			' empty: with empty criteria, the full overload reads LoanCompensationId from that
			' entity.
			Dim result As Integer = Delete(CType(Nothing, p_LoanCompensation), criteria, CType(Nothing, DbTransaction), String.Empty)
			Return result
		End Function

		''' <summary>
		''' Used to delete entity from p_LoanCompensation
		''' </summary>
		''' <param name="criteria">delete criteria</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB </param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim result As Integer = Delete(CType(Nothing, p_LoanCompensation), criteria, CType(Nothing, DbTransaction), connectionStringName)
			Return result
		End Function

		''' <summary>
		''' Used to delete entity from p_LoanCompensation
		''' </summary>
		''' <param name="criteria">delete criteria</param>
		''' <param name="transaction">Database Transaction Object</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim result As Integer = Delete(CType(Nothing, p_LoanCompensation), criteria, transaction, String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to delete entity from p_LoanCompensation
		''' </summary>
		''' <param name="p_loancompensation"> entity</param>
		''' <param name="criteria">delete criteria</param>
		''' <param name="transaction">Database Transaction Object</param>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Delete(ByVal p_loancompensation As p_LoanCompensation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlCommandText As New StringBuilder()

			sqlCommandText.AppendFormat("delete from p_LoanCompensation")
			' Empty criteria deletes the single row whose key equals the entity's
			' LoanCompensationId. Non-empty criteria is used as is, so one call can remove many
			' rows.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandText.AppendFormat(" where LoanCompensationId =  {0}", db.BuildParameterName("LoanCompensationId"))
			Else
				sqlCommandText.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCompensationId"), DbType.Int32, p_loancompensation.LoanCompensationId)
			End If

			Dim currentResult As Integer
			Try
				If transaction Is Nothing Then
					' The returned count is the number of rows deleted.
					currentResult = db.ExecuteNonQuery(sqlCommand)
				Else
					currentResult = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If (Not sqlCommand.Connection Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try

			Return currentResult
		End Function

		''' <summary>
		''' Retrieves an entity from p_LoanCompensation
		''' </summary>
		''' <param name="connectionStringName">Connection String Name to connect to specific DB</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanCompensation)
			' The query selects all columns. Criteria, when given, is appended as is after where,
			' so empty criteria returns the whole table.
			Dim sqlQuery As String = String.Format("select * from p_LoanCompensation")
			If Not String.IsNullOrEmpty(criteria) Then sqlQuery += Convert.ToString(" where ") & criteria
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' BuildList reads every row before the Finally block closes the reader, so the
				' returned list does not depend on the reader staying open.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function


		''' <summary>
		''' Retrieves an entity from p_LoanCompensation
		''' </summary>
		Public Shared Function Retrieve() As List(Of p_LoanCompensation)
			' Empty criteria and an empty connection name return every row from the default
			' database.
			Dim result As List(Of p_LoanCompensation) = Retrieve(String.Empty, String.Empty)
			Return result
		End Function

		''' <summary>
		''' Retrieves an entity from p_LoanCompensation
		''' </summary>
		''' <param name="criteria">select criteria</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanCompensation)
			Dim result As List(Of p_LoanCompensation) = Retrieve(criteria, String.Empty)
			Return result
		End Function

		Public Shared Function RetrieveByKey(ByVal loancompensationid As Int32, ByVal connectionStringName As String) As p_LoanCompensation
			' The key is formatted into the criteria text; for loancompensationid 7, the query
			' becomes "select * from p_LoanCompensation where LoanCompensationId = 7". The first
			' row is returned, or Nothing when no row matches.
			Dim p_loancompensationList As List(Of p_LoanCompensation) = Retrieve(String.Format("LoanCompensationId = {0}", loancompensationid), connectionStringName)
			If p_loancompensationList.Count = 0 Then
				Return Nothing
			End If
			Return p_loancompensationList(0)
		End Function


		Public Shared Function RetrieveByKey(ByVal loancompensationid As Int32) As p_LoanCompensation
			Dim result As p_LoanCompensation = RetrieveByKey(loancompensationid, String.Empty)
			Return result
		End Function


		''' <summary>
		''' Used to build entity collection from the IDataReader
		''' </summary>
		''' <param name="dataReader">IDataReader</param>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanCompensation)
			' Columns are read by name, so the query must return all nine of these columns. A
			' DBNull column leaves its property at Nothing.
			Dim p_loancompensationList As New List(Of p_LoanCompensation)
			While dataReader.Read()
				Dim p_loancompensation As New p_LoanCompensation()
				If Not IsDBNull(dataReader("LoanCompensationId")) Then p_loancompensation.LoanCompensationId = CInt(dataReader("LoanCompensationId"))
				If Not IsDBNull(dataReader("LoanTypeId")) Then p_loancompensation.LoanTypeId = CInt(dataReader("LoanTypeId"))
				If Not IsDBNull(dataReader("CompensationTypeId")) Then p_loancompensation.CompensationTypeId = CInt(dataReader("CompensationTypeId"))
				If Not IsDBNull(dataReader("Remarks")) Then p_loancompensation.Remarks = CStr(dataReader("Remarks"))
				If Not IsDBNull(dataReader("Status")) Then p_loancompensation.Status = CInt(dataReader("Status"))
				If Not IsDBNull(dataReader("CreatedBy")) Then p_loancompensation.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then p_loancompensation.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then p_loancompensation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then p_loancompensation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				p_loancompensationList.Add(p_loancompensation)
			End While
			Return p_loancompensationList
		End Function


		''' <summary>
		''' Used to build collection of entity from datatable
		''' </summary>
		''' <param name="dt">dataTable</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanCompensation)
			' An empty table yields Nothing rather than an empty list, so callers must test for
			' Nothing before iterating.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim p_loancompensationList As New List(Of p_LoanCompensation)

			Dim p_loancompensation As New p_LoanCompensation()
			Dim dataRow As DataRow

			' Property metadata is read once and reused for every row. Each property name must
			' exist as a column in dt, because the row is indexed by every one of them.
			Dim properties() As Reflection.PropertyInfo = p_loancompensation.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1 Step 1
				dataRow = dt.Rows(i)
				p_loancompensation = New p_LoanCompensation()
				For Each propertyInfo As System.Reflection.PropertyInfo In properties
					If dataRow(propertyInfo.Name) Is DBNull.Value Then
						propertyInfo.SetValue(p_loancompensation, Nothing, Nothing)
					Else
						' The raw column value is assigned through reflection, so its runtime type
						' must fit the property type; an Int32 value fits a Nullable(Of Int32)
						' property.
						propertyInfo.SetValue(p_loancompensation, dataRow(propertyInfo.Name), Nothing)
					End If
				Next
				p_loancompensationList.Add(p_loancompensation)
			Next

			p_loancompensation = Nothing
			properties = Nothing

			Return p_loancompensationList
		End Function

		''' <summary>
		''' Builds a datatable from list of p_LoanCompensation
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_loancompensationList As List(Of p_LoanCompensation)) As DataTable
			' An empty list yields Nothing, not an empty table.
			If p_loancompensationList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As Reflection.PropertyInfo = p_loancompensationList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow
			Dim counter As Integer = 0
			While counter < properties.Length
				Dim propertyInfo As System.Reflection.PropertyInfo = CType(properties(counter), System.Reflection.PropertyInfo)
				' A DataColumn cannot take a Nullable type, so the underlying type name is cut out
				' of the type's text. Nullable(Of Int32) prints as
				' System.Nullable`1[System.Int32]. The part from the first bracket is
				' [System.Int32], and removing the brackets leaves System.Int32. Type.GetType then
				' resolves it, with throwOnError False and ignoreCase True.
				If propertyInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New System.Data.DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New System.Data.DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If
				counter += 1
			End While
			counter = 0
			While counter < p_loancompensationList.Count
				Dim p_loancompensation As p_LoanCompensation = p_loancompensationList(counter)
				dr = dt.NewRow()
				For Each propertyInfo As System.Reflection.PropertyInfo In properties
					' Property values that are Nothing become DBNull.Value. ToListOfObjects turns
					' DBNull back into Nothing, so such values survive a round trip.
					If propertyInfo.GetValue(p_loancompensation, Nothing) Is Nothing Then
						dr(propertyInfo.Name) = DBNull.Value
					Else
						dr(propertyInfo.Name) = propertyInfo.GetValue(p_loancompensation, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				counter += 1
			End While
			dr = Nothing
			properties = Nothing

			Return dt
		End Function

#End Region

	End Class

End Namespace
