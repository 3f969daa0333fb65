' Maps rows of the x_AgentDepositGroup table to X_AgentDepositGroup entities and back through the
' Enterprise Library Database abstraction, using only shared methods and no instance state. Each
' operation has thin overloads that fill in defaults and hand off to one full method. That method
' takes the entity, an optional raw where-clause string, an optional DbTransaction and an optional
' connection string name, and an empty name falls back to ConfigManager.ConnectionStringName.
' Insert, Update and Delete build parameterised SQL text, while the criteria paths splice the
' caller's string into the statement unchanged. Retrieve feeds a data reader to BuildList, and
' ToListOfObjects and ToDataTable convert between entity lists and DataTables by reflection over
' the entity's public properties.
#Region "Namespace Import"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region
Namespace DataAccessLayer

''' <summary>
''' Every member is Shared and each call creates its own Database object, so callers choose the
''' connection and transaction per call and nothing carries over between calls.
''' </summary>
Public Class x_AgentDepositGroupDalc
#Region "Generated Insert Method"

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup)
			' Passing Nothing for the ByRef id hands the full method a temporary, so the new
			' identity value is discarded; call an overload that takes AgentDepositGroupId to
			' receive it.
			Insert(x_agentdepositgroup, Nothing, String.Empty, Nothing)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, connectionStringName As String)
			' The named connection string replaces the default for this one call only.
			Insert(x_agentdepositgroup, Nothing, connectionStringName, Nothing)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table
		''' and returns the newly created AgentDepositGroupId.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, ByRef AgentDepositGroupId As Int32)
			' The caller's variable is written back after the insert, e.g. an id variable holding
			' 0 ends up holding the identity the database generated, such as 17.
			Insert(x_agentdepositgroup, Nothing, String.Empty, AgentDepositGroupId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table
		''' and returns the newly created AgentDepositGroupId.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, connectionStringName As String, ByRef AgentDepositGroupId As Int32)
			Insert(x_agentdepositgroup, Nothing, connectionStringName, AgentDepositGroupId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, transaction As DbTransaction, ByRef AgentDepositGroupId As Int32)
			' With a transaction the insert runs on that transaction's connection, which the full
			' method leaves open afterwards.
			Insert(x_agentdepositgroup, transaction, String.Empty, AgentDepositGroupId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table using a connection string.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, transaction As DbTransaction, connectionStringName As String)
			Insert(x_agentdepositgroup, transaction, connectionStringName, Nothing)
		End Sub


		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, transaction As DbTransaction)
			Insert(x_agentdepositgroup, transaction, String.Empty, Nothing)
		End Sub

		''' <summary>
		''' Inserts a record into the x_AgentDepositGroup table
		''' using a transaction and returns the newly created AgentDepositGroupId.
		''' </summary>
		Public Shared Sub Insert(x_agentdepositgroup As x_AgentDepositGroup, transaction As DbTransaction, connectionStringName As String, ByRef AgentDepositGroupId As Int32)
			' Full insert; every other Insert overload ends here. AgentDepositGroupId is not in
			' the column list, so the database generates it and the appended scope_identity()
			' query hands it back.
			Dim db As Database

			' An empty or Nothing name selects the default name from ConfigManager; Update, Delete
			' and Retrieve apply the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim paramValue As Object

			Dim sqlCommand As String

			Dim sqlCommandBuilder As New StringBuilder()

			sqlCommandBuilder.Append("insert into x_AgentDepositGroup(")
			' The column list and the placeholder list below are matched by position, so they must
			' keep the same order and length; a new column needs an entry in both and a parameter
			' further down.
			sqlCommandBuilder.Append("[LedgerGroupId], [TransactionNo], [TransactionDate], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TransactionFromdate], [transactionTodate], [Ledgerid], [DrLedgerId]")

			sqlCommandBuilder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, e.g. LedgerGroupId becomes
			' @LedgerGroupId on SQL Server, and the same call is repeated when the parameters are
			' added so the names agree.
			sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("LedgerGroupId"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("TransactionNo"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("TransactionFromdate"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("transactionTodate"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("Ledgerid"))
			sqlCommandBuilder.AppendFormat(",{0}", db.BuildParameterName("DrLedgerId"))
			sqlCommandBuilder.Append(")")
			' Batching scope_identity() after the insert returns the identity created by this
			' insert in this scope, and ExecuteScalar reads it as the single result value.
			sqlCommandBuilder.Append(" select scope_identity()")

			sqlCommand = sqlCommandBuilder.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Insert writes every column, and a Nothing property becomes NULL. So does
			' DateTime.MinValue. Unlike Update, Int32.MinValue is sent here as an ordinary value
			' and is not turned into NULL.
			If x_agentdepositgroup.LedgerGroupId IsNot Nothing Then
				paramValue = x_agentdepositgroup.LedgerGroupId
			Else
				paramValue = DBNull.Value
			End If

			' Each placeholder built above needs a parameter of the same name, so all 13 are added
			' whatever their values.
			db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), DbType.Int32, paramValue)

			If x_agentdepositgroup.TransactionNo IsNot Nothing Then
				paramValue = x_agentdepositgroup.TransactionNo
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNo"), DbType.Int32, paramValue)

			' AndAlso keeps .Value from being read when the property is Nothing; a date is written
			' only when it has a value other than DateTime.MinValue.
			If x_agentdepositgroup.TransactionDate IsNot Nothing AndAlso x_agentdepositgroup.TransactionDate.Value <> DateTime.MinValue Then
				paramValue = x_agentdepositgroup.TransactionDate
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)

			If x_agentdepositgroup.EnteredBy IsNot Nothing Then
				paramValue = x_agentdepositgroup.EnteredBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

			If x_agentdepositgroup.PassedBy IsNot Nothing Then
				paramValue = x_agentdepositgroup.PassedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

			If x_agentdepositgroup.CreatedBy IsNot Nothing Then
				paramValue = x_agentdepositgroup.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If x_agentdepositgroup.CreatedOn IsNot Nothing AndAlso x_agentdepositgroup.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_agentdepositgroup.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_agentdepositgroup.LastModifiedBy IsNot Nothing Then
				paramValue = x_agentdepositgroup.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_agentdepositgroup.LastModifiedOn IsNot Nothing AndAlso x_agentdepositgroup.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_agentdepositgroup.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			If x_agentdepositgroup.TransactionFromdate IsNot Nothing AndAlso x_agentdepositgroup.TransactionFromdate.Value <> DateTime.MinValue Then
				paramValue = x_agentdepositgroup.TransactionFromdate
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionFromdate"), DbType.DateTime, paramValue)

			If x_agentdepositgroup.transactionTodate IsNot Nothing AndAlso x_agentdepositgroup.transactionTodate.Value <> DateTime.MinValue Then
				paramValue = x_agentdepositgroup.transactionTodate
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("transactionTodate"), DbType.DateTime, paramValue)

			If x_agentdepositgroup.Ledgerid IsNot Nothing Then
				paramValue = x_agentdepositgroup.Ledgerid
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Ledgerid"), DbType.Int32, paramValue)

			If x_agentdepositgroup.DrLedgerId IsNot Nothing Then
				paramValue = x_agentdepositgroup.DrLedgerId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("DrLedgerId"), DbType.Int32, paramValue)

			Try
				' execute
				If transaction Is Nothing Then
					' scope_identity() comes back as a decimal, which CInt turns into an Int32; if
					' the command throws, the assignment never happens and the caller's variable
					' keeps its old value.
					AgentDepositGroupId = CInt(db.ExecuteScalar(dbCommand))
				Else
					AgentDepositGroupId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw(ex)
			Finally
				' Without a transaction the command may still hold a connection opened for this
				' call, so it is closed if still open; with a transaction the connection stays
				' open so later commands in the same transaction can still use it.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Generated Update Methods"
	
		''' <summary>
		''' Updates a record in the x_AgentDepositGroup table.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup) As Int32
			' Passing Nothing as criteria makes the full method update the single row whose
			' AgentDepositGroupId equals the entity's key.
			Return Update(x_agentdepositgroup, Nothing, Nothing, String.Empty) 
		End Function
		
		''' <summary>
		''' Updates a record in the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, transaction As DbTransaction) As Int32
			Return Update(x_agentdepositgroup, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the x_AgentDepositGroup table using a connection string name.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, transaction As DbTransaction, connectionStringName As String) As Int32
			Return Update(x_agentdepositgroup, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates records in the x_AgentDepositGroup table.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, criteria As String) As Int32
			' With criteria, the same SET values go to every row the where text matches, and the
			' entity's own key is not used.
			Return Update(x_agentdepositgroup, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates records in the x_AgentDepositGroup table using a connection string name.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, criteria As String, connectionStringName As String) As Int32
			Return Update(x_agentdepositgroup, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates records in the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, criteria As String, transaction As DbTransaction) As Int32
			Return Update(x_agentdepositgroup, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates records in the x_AgentDepositGroup table using a transaction and a connection string.
		''' </summary>
		Public Shared Function Update(x_agentdepositgroup As X_AgentDepositGroup, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
			' Full update. Only properties that are not Nothing appear in the SET list, so Nothing
			' leaves a column untouched; to write NULL, set an Int32 property to Int32.MinValue or
			' a date to DateTime.MinValue. Returns the number of rows changed.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommandBuilder As StringBuilder = New StringBuilder()

			If x_agentdepositgroup.LedgerGroupId IsNot Nothing Then
				' A comma is added only when an earlier assignment is already in the builder, so
				' the first column written never gets a leading separator.
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("LedgerGroupId = {0}", db.BuildParameterName("LedgerGroupId"))
			End If

			If x_agentdepositgroup.TransactionNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("TransactionNo = {0}", db.BuildParameterName("TransactionNo"))
			End If

			If x_agentdepositgroup.TransactionDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
			End If

			If x_agentdepositgroup.EnteredBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If

			If x_agentdepositgroup.PassedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If

			If x_agentdepositgroup.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If x_agentdepositgroup.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If x_agentdepositgroup.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If x_agentdepositgroup.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If x_agentdepositgroup.TransactionFromdate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("TransactionFromdate = {0}", db.BuildParameterName("TransactionFromdate"))
			End If

			If x_agentdepositgroup.transactionTodate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("transactionTodate = {0}", db.BuildParameterName("transactionTodate"))
			End If

			If x_agentdepositgroup.Ledgerid IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("Ledgerid = {0}", db.BuildParameterName("Ledgerid"))
			End If

			If x_agentdepositgroup.DrLedgerId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
					sqlCommandBuilder.Append(", ")
				End If

				sqlCommandBuilder.AppendFormat("DrLedgerId = {0}", db.BuildParameterName("DrLedgerId"))
			End If

			' With every property Nothing there is nothing to set, so 0 rows is reported and no
			' command is run.
			If sqlCommandBuilder.Length = 0 Then
				Return 0
			End If

			' Example: with LedgerGroupId = 5, PassedBy = Int32.MinValue and the rest Nothing, the
			' final text on SQL Server is update x_AgentDepositGroup set LedgerGroupId =
			' @LedgerGroupId, PassedBy = @PassedBy  where  AgentDepositGroupId =
			' @AgentDepositGroupId, and PassedBy is then bound to NULL.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandBuilder.AppendFormat("  where  AgentDepositGroupId = {0}", db.BuildParameterName("AgentDepositGroupId"))
			Else   
				' The criteria text goes into the SQL exactly as given, not as a parameter, and
				' may refer to any column of the table.
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If
			
			' The prefix goes in only now, after the assignments and the where clause, so the
			' comma checks above never see the keyword text. With every property Nothing, the
			' method has already returned 0 above.
			sqlCommandBuilder.Insert(0, "update x_AgentDepositGroup set ")
			
			dbCommand = db.GetSqlStringCommand(sqlCommandBuilder.ToString())

			' Parameters are added under the same IsNot Nothing tests as the SET entries above, so
			' each placeholder gets exactly one; the MinValue sentinels are turned into NULL at
			' this point.
			If x_agentdepositgroup.LedgerGroupId IsNot Nothing Then
				If x_agentdepositgroup.LedgerGroupId = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LedgerGroupId"), DbType.Int32, x_agentdepositgroup.LedgerGroupId)
				End If
			End If

			If x_agentdepositgroup.TransactionNo IsNot Nothing Then
				If x_agentdepositgroup.TransactionNo = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNo"), DbType.Int32, x_agentdepositgroup.TransactionNo)
				End If
			End If

			If x_agentdepositgroup.TransactionDate IsNot Nothing Then
				If x_agentdepositgroup.TransactionDate = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_agentdepositgroup.TransactionDate)
				End If
			End If

			If x_agentdepositgroup.EnteredBy IsNot Nothing Then
				If x_agentdepositgroup.EnteredBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_agentdepositgroup.EnteredBy)
				End If
			End If

			If x_agentdepositgroup.PassedBy IsNot Nothing Then
				If x_agentdepositgroup.PassedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_agentdepositgroup.PassedBy)
				End If
			End If

			If x_agentdepositgroup.CreatedBy IsNot Nothing Then
				If x_agentdepositgroup.CreatedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_agentdepositgroup.CreatedBy)
				End If
			End If

			If x_agentdepositgroup.CreatedOn IsNot Nothing Then
				If x_agentdepositgroup.CreatedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_agentdepositgroup.CreatedOn)
				End If
			End If

			If x_agentdepositgroup.LastModifiedBy IsNot Nothing Then
				If x_agentdepositgroup.LastModifiedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_agentdepositgroup.LastModifiedBy)
				End If
			End If

			If x_agentdepositgroup.LastModifiedOn IsNot Nothing Then
				If x_agentdepositgroup.LastModifiedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_agentdepositgroup.LastModifiedOn)
				End If
			End If

			If x_agentdepositgroup.TransactionFromdate IsNot Nothing Then
				If x_agentdepositgroup.TransactionFromdate = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionFromdate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionFromdate"), DbType.DateTime, x_agentdepositgroup.TransactionFromdate)
				End If
			End If

			If x_agentdepositgroup.transactionTodate IsNot Nothing Then
				If x_agentdepositgroup.transactionTodate = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("transactionTodate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("transactionTodate"), DbType.DateTime, x_agentdepositgroup.transactionTodate)
				End If
			End If

			If x_agentdepositgroup.Ledgerid IsNot Nothing Then
				If x_agentdepositgroup.Ledgerid = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Ledgerid"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Ledgerid"), DbType.Int32, x_agentdepositgroup.Ledgerid)
				End If
			End If

			If x_agentdepositgroup.DrLedgerId IsNot Nothing Then
				If x_agentdepositgroup.DrLedgerId = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DrLedgerId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DrLedgerId"), DbType.Int32, x_agentdepositgroup.DrLedgerId)
				End If
			End If
			
			' The key parameter is bound only for the default where clause, matching the
			' placeholder added there.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AgentDepositGroupId"), DbType.Int32, x_agentdepositgroup.AgentDepositGroupId)
			End If
   
			Try
				' execute
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the rows affected, e.g. 1 when the key matches a row
					' and 0 when no row has that key.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw(ex)
			Finally
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		
#End Region
		
#Region "Generated Delete Methods"

		''' <summary>
		''' Deletes a record from the x_AgentDepositGroup table.
		''' </summary>
		Public Shared Function Delete(x_agentdepositgroup As X_AgentDepositGroup) As Int32
			' Without criteria the delete targets the entity's key, so the entity passed here must
			' not be Nothing.
			Return Delete(x_agentdepositgroup, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Function Delete(x_agentdepositgroup As X_AgentDepositGroup, transaction As DbTransaction) As Int32
			Return Delete(x_agentdepositgroup, Nothing, transaction, String.Empty)		
		End Function

		''' <summary>
		''' Deletes a record from the x_AgentDepositGroup table using a transaction.
		''' </summary>
		Public Shared Function Delete(x_agentdepositgroup As X_AgentDepositGroup, transaction As DbTransaction, connectionStringName As String) As Int32
			Return Delete(x_agentdepositgroup, Nothing, transaction, connectionStringName)		
		End Function
		
		''' <summary>
		''' Deletes records from the x_AgentDepositGroup table that match the supplied criteria.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Int32
			' Criteria overloads pass Nothing for the entity, so criteria must be non-empty here;
			' an empty string would send the full method down the key path, which reads the key
			' from that Nothing entity.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes records from the x_AgentDepositGroup table that match the supplied criteria
		''' and thats matches the supplied connect.
		''' </summary>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' Deletes records from the x_AgentDepositGroup table that match the supplied criteria
		''' and using the specified transaction.
		''' </summary>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes records from the x_AgentDepositGroup table that match the supplied criteria
		''' using the specified transaction and connection string.
		''' </summary>
		Public Shared Function Delete(x_agentdepositgroup As X_AgentDepositGroup, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
			' Full delete. Empty criteria deletes by the entity's key; otherwise the criteria text
			' becomes the where clause unchanged and every matching row is removed. Returns the
			' number of rows deleted.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sqlCommandBuilder As StringBuilder = New StringBuilder()

			sqlCommandBuilder.AppendFormat("delete from x_AgentDepositGroup")

			If String.IsNullOrEmpty(criteria) Then
				' For key 42 and no criteria this runs delete from x_AgentDepositGroup where
				' AgentDepositGroupId = @AgentDepositGroupId on SQL Server, with the parameter set
				' to 42.
				sqlCommandBuilder.AppendFormat(" where AgentDepositGroupId =  {0}", db.BuildParameterName("AgentDepositGroupId"))
			Else
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = sqlCommandBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AgentDepositGroupId"), DbType.Int32, x_agentdepositgroup.AgentDepositGroupId)
			End If

			Try
				' execute
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw(ex)
			Finally
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
#End Region

#Region "Generated Retrieve Methods"

		''' <summary>
		''' Gets a collection of X_AgentDepositGroup objects.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of X_AgentDepositGroup)
			Dim db As Database
			' Full retrieve. Because of select *, BuildList finds columns by name, so their order
			' in the table does not matter.
			Dim sqlCommand As String = "select * from x_AgentDepositGroup"
		
			' Without criteria every row of the table is returned; otherwise the criteria string
			' follows where as raw SQL.
			If Not (String.IsNullOrEmpty(criteria)) Then
				sqlCommand += " where " & criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				' Return inside the Try still runs the Finally block, so BuildList has read every
				' row before the reader is closed, and the reader is also closed when BuildList
				' throws.
				dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
		
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw(ex)
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Gets a collection of X_AgentDepositGroup objects.
		''' </summary>
		Public Shared Function Retrieve() As List(Of X_AgentDepositGroup)
			' Empty criteria and connection name return every row from the default database.
			Return Retrieve(String.Empty, String.Empty) 	
		End Function	

		''' <summary>
		''' Gets a collection of X_AgentDepositGroup objects.
		''' </summary>
		Public Shared Function Retrieve(criteria As String) As List(Of X_AgentDepositGroup)
			Return Retrieve(criteria, String.Empty) 	
		End Function


		''' <summary>
		''' Gets an object from the database.
		''' </summary>
		Public Shared Function RetrieveByKey(agentdepositgroupid As Int32, connectionStringName As String) As X_AgentDepositGroup		
	
			' The key is formatted into the criteria text, e.g. 42 gives select * from
			' x_AgentDepositGroup where AgentDepositGroupId = 42.
			Dim objList As List(Of X_AgentDepositGroup) = Retrieve(String.Format("AgentDepositGroupId = {0}", agentdepositgroupid), connectionStringName)
			' Nothing means no row had the key; if more than one row matched, only the first one
			' read is returned.
			If objList.Count = 0 Then
				Return Nothing
			Else
				Return objList(0)	
			End If		
		End Function

		''' <summary>
		''' Gets an object from the database.
		''' </summary>
		Public Shared Function RetrieveByKey(agentdepositgroupid As Int32) As X_AgentDepositGroup		
			Return RetrieveByKey(agentdepositgroupid, String.Empty)
		End Function		

		''' <summary>
		''' Builds the collection of entities from a data reader.
		''' </summary>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of X_AgentDepositGroup)
			' Columns that are NULL are skipped, so the matching property keeps the value a new
			' X_AgentDepositGroup starts with.
			Dim objList As List(Of X_AgentDepositGroup) = New List(Of X_AgentDepositGroup)()
			Dim obj As X_AgentDepositGroup
			
			While dataReader.Read()
				obj = New X_AgentDepositGroup()

				' Each of the 14 columns is read by name, so the query must return all of them; a
				' CType failure means a column's database type does not convert to Int32 or
				' DateTime.
				If Not IsDBNull(dataReader("AgentDepositGroupId")) Then obj.AgentDepositGroupId = CType(dataReader("AgentDepositGroupId"), Int32)
				If Not IsDBNull(dataReader("LedgerGroupId")) Then obj.LedgerGroupId = CType(dataReader("LedgerGroupId"), Int32)
				If Not IsDBNull(dataReader("TransactionNo")) Then obj.TransactionNo = CType(dataReader("TransactionNo"), Int32)
				If Not IsDBNull(dataReader("TransactionDate")) Then obj.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				If Not IsDBNull(dataReader("EnteredBy")) Then obj.EnteredBy = CType(dataReader("EnteredBy"), Int32)
				If Not IsDBNull(dataReader("PassedBy")) Then obj.PassedBy = CType(dataReader("PassedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedBy")) Then obj.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedOn")) Then obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				If Not IsDBNull(dataReader("TransactionFromdate")) Then obj.TransactionFromdate = CType(dataReader("TransactionFromdate"), DateTime)
				If Not IsDBNull(dataReader("transactionTodate")) Then obj.transactionTodate = CType(dataReader("transactionTodate"), DateTime)
				If Not IsDBNull(dataReader("Ledgerid")) Then obj.Ledgerid = CType(dataReader("Ledgerid"), Int32)
				If Not IsDBNull(dataReader("DrLedgerId")) Then obj.DrLedgerId = CType(dataReader("DrLedgerId"), Int32)
				objList.Add(obj)
			End While 
			' An empty result gives an empty list rather than Nothing, which RetrieveByKey depends
			' on when it checks Count.
			Return objList
		End Function

		''' <summary>
		''' Creates a collection entities from a dataTable.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_AgentDepositGroup)
			' Unlike Retrieve, an empty table yields Nothing rather than an empty list, so callers
			' must check for Nothing before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				Dim x_agentdepositgroupList As List(Of x_AgentDepositGroup) = New List(Of x_AgentDepositGroup)()
				Dim x_agentdepositgroup As x_AgentDepositGroup
				Dim dr As DataRow
				Dim row As Integer = 0
				x_agentdepositgroup = New x_AgentDepositGroup()
				
				' The property list is read once from a throwaway instance and reused for every
				' row.
				Dim properties As PropertyInfo() = x_agentdepositgroup.GetType().GetProperties()

				For row = 0 To dt.Rows.Count - 1
					dr = dt.Rows(row)
					x_agentdepositgroup = New x_AgentDepositGroup()
					
					' Every public property of the entity needs a column of the same name in dt,
					' or dr(pi.Name) fails; values are assigned as they are, so each column's type
					' must fit its property.
					For Each pi As PropertyInfo In properties
						' DBNull becomes Nothing, the reverse of the conversion in ToDataTable.
						If (dr(pi.Name) Is System.DBNull.Value) Then
							pi.SetValue(x_agentdepositgroup, Nothing, Nothing)
						Else 
							pi.SetValue(x_agentdepositgroup, dr(pi.Name), Nothing)
						End If
					Next
					x_agentdepositgroupList.Add(x_agentdepositgroup)
				Next
				x_agentdepositgroup = Nothing
				properties = Nothing
				Return x_agentdepositgroupList
			End If
		End Function
		''' <summary>
		''' Creates a dataTable from  a collection of x_AgentDepositGroup entities.
		''' </summary>
		Public Shared Function ToDataTable(x_agentdepositgroupList As List(Of X_AgentDepositGroup)) As DataTable
			' An empty list yields Nothing, so when the Else branch runs the first item is always
			' there to supply the property list.
			If x_agentdepositgroupList.Count = 0 Then
				Return Nothing				
			Else
				Dim x_agentdepositgroup As x_AgentDepositGroup
				Dim dr As DataRow
			
				' Columns follow the first item's runtime type, so every item in the list must
				' expose the same properties.
				Dim props As PropertyInfo() = x_agentdepositgroupList(0).GetType().GetProperties()
			
				Dim dt As DataTable = New DataTable()
			
				Dim i As Integer = 0
				While i < props.Length
					' Check for properties that are nullable.
					If props(i).PropertyType.IsGenericType Then
						' DataColumn does not accept Nullable(Of T), so the inner type is taken
						' from the type's name: System.Nullable`1[System.Int32] is cut from the [
						' to give [System.Int32], the brackets are removed, and Type.GetType
						' resolves System.Int32 without throwing and ignoring case.
						dt.Columns.Add(New DataColumn(props(i).Name, Type.GetType(props(i).PropertyType.ToString().Substring(props(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						' Non-generic property types, such as a plain Int32 key, are usable as
						' column types directly.
						dt.Columns.Add(New DataColumn(props(i).Name, props(i).PropertyType))
					End If
					i += 1
				End While
				
				i = 0
				While i < x_agentdepositgroupList.Count
					x_agentdepositgroup = x_agentdepositgroupList(i)
					dr = dt.NewRow()
					
					Dim j As Integer = 0
					While j < props.Length
						' Nothing becomes DBNull because a DataRow cannot hold Nothing in a typed
						' column; the getter runs a second time when the value is copied.
						If props(j).GetValue(x_agentdepositgroup, Nothing) Is Nothing Then
							dr(props(j).Name) = DBNull.Value
						Else
							dr(props(j).Name) = props(j).GetValue(x_agentdepositgroup, Nothing)
						End If
						j += 1
					End While
					dt.Rows.Add(dr)
					i += 1
				End While
				dr = Nothing
				props = Nothing
				Return dt
			End If
		End Function
#End Region

	End Class
	
End Namespace
