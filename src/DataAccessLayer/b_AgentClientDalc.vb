Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
	''' <summary>
	''' Reads and writes rows of the b_AgentClient table through Enterprise Library's Database
	''' abstraction, and converts between b_AgentClient lists and DataTables. Each operation has
	''' many convenience overloads that all forward to one full overload. The full overload picks
	''' the database from the given connection string name, or from
	''' ConfigManager.ConnectionStringName when none is given, builds parameterized SQL text, and
	''' runs it either alone or inside the caller's DbTransaction. Nullable properties on the entity
	''' decide which columns get NULL on insert and which columns are written at all on update. All
	''' members are Shared and keep no state between calls.
	''' </summary>
	Public Class b_AgentClientDalc

		#Region "Insert Method"
''' <summary>
''' Inserts using the default connection and no transaction; the generated key is read into a local
''' and discarded.
''' </summary>
Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient)
			Dim newId As Int32 = 0
			' newId only receives the generated identity, because the full overload needs a ByRef
			' target; nothing reads it afterwards.
			Insert(b_agentclient, Nothing, String.Empty, newId)
		End Sub

		''' <summary>
		''' Inserts through the named connection string outside any transaction, discarding the
		''' generated key.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal connectionStringName As String)
			Dim newId As Int32 = 0
			Insert(b_agentclient, Nothing, connectionStringName, newId)
		End Sub

		''' <summary>
		''' Inserts on the default connection and hands the database-generated key back through
		''' AgentClientId.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByRef AgentClientId As Int32)
			Insert(b_agentclient, Nothing, String.Empty, AgentClientId)
		End Sub

		''' <summary>
		''' Same as the previous overload but against the named connection string; AgentClientId
		''' receives the new identity value.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal connectionStringName As String, ByRef AgentClientId As Int32)
			Insert(b_agentclient, Nothing, connectionStringName, AgentClientId)
		End Sub

		''' <summary>
		''' Inserts inside the caller's transaction on the default connection and returns the new
		''' key; the caller must commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction, ByRef AgentClientId As Int32)
			Insert(b_agentclient, transaction, String.Empty, AgentClientId)
		End Sub

		''' <summary>
		''' Transactional insert against a named connection string, with the generated key
		''' discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim newId As Int32 = 0
			Insert(b_agentclient, transaction, connectionStringName, newId)
		End Sub

		''' <summary>
		''' Transactional insert on the default connection, with the generated key discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction)
			Dim newId As Int32 = 0
			Insert(b_agentclient, transaction, String.Empty, newId)
		End Sub


		''' <summary>
		''' Builds one INSERT for the 25 data columns, leaving AgentClientId out so the database
		''' generates it. It then appends a query that returns that identity and reads it back with
		''' ExecuteScalar into the ByRef AgentClientId. Every column is always sent: properties that
		''' are Nothing become NULL. DateTime values equal to DateTime.MinValue also become NULL.
		''' Integer.MinValue and Decimal.MinValue are stored as ordinary numbers, unlike in Update.
		''' </summary>
		Public Shared Sub Insert(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentClientId As Int32)

			Dim database As Database

			' The wrapper overloads pass String.Empty here, so they always fall back to the
			' configured default connection string name; any non-empty name must exist in
			' configuration for CreateDatabase to resolve it.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlBuilder As StringBuilder = New StringBuilder()
			' Reused for every column to hold either the property value or DBNull.Value, so each
			' AddInParameter call below receives one or the other.
			Dim information As Object

			sqlBuilder.Append("insert into b_AgentClient(")

			' The column order here must match the placeholder order appended below. Values are
			' bound by parameter name, but the INSERT pairs columns with placeholders by position.
			sqlBuilder.Append("[AgentId], [TitleId], [Name1], [Name2], [Name3], [AddressId], [InstallmentAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [InterestRate], [DepositDate], [DepositPeriod], [DepositUnit], [MaturityDate], [MaturityAmount], [LotNumber], [AccountStatusCode], [OpeningBalance], [Balance], [AccountClientNumber], [OccupationCode], [LastInterestChargedOn], [ClientCategoryId]")
			sqlBuilder.Append(") values( ")

			' BuildParameterName adds the provider's parameter prefix; on a SQL Server database
			' "AgentId" becomes "@AgentId". The same call is used when adding parameters, so the
			' names in the text and the parameter collection line up.
			sqlBuilder.AppendFormat("{0}", database.BuildParameterName("AgentId"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("TitleId"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("Name1"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("Name2"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("Name3"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("AddressId"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("InstallmentAmount"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("InterestRate"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("DepositDate"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("DepositPeriod"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("DepositUnit"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("MaturityDate"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("MaturityAmount"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("LotNumber"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("AccountStatusCode"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("OpeningBalance"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("Balance"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("AccountClientNumber"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("OccupationCode"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("LastInterestChargedOn"))
			sqlBuilder.AppendFormat(",{0}", database.BuildParameterName("ClientCategoryId"))
			sqlBuilder.Append(")")

			' The leading space separates the second statement in the batch. scope_identity()
			' returns the identity created by this INSERT in the same scope, which lets
			' ExecuteScalar hand back the new key without a second round trip.
			sqlBuilder.Append(" select scope_identity()")
			sqlCommand = database.GetSqlStringCommand(sqlBuilder.ToString())

			' Passing Nothing straight to AddInParameter would not send a SQL NULL, so each absent
			' value is replaced by DBNull.Value. Every insert therefore sends all 25 parameters.
			If b_agentclient.AgentId IsNot Nothing Then
				information = b_agentclient.AgentId
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("AgentId"), DbType.Int32, information)
			If b_agentclient.TitleId IsNot Nothing Then
				information = b_agentclient.TitleId
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("TitleId"), DbType.Int32, information)
			If b_agentclient.Name1 IsNot Nothing Then
				information = b_agentclient.Name1
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("Name1"), DbType.String, information)
			If b_agentclient.Name2 IsNot Nothing Then
				information = b_agentclient.Name2
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("Name2"), DbType.String, information)
			If b_agentclient.Name3 IsNot Nothing Then
				information = b_agentclient.Name3
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("Name3"), DbType.String, information)
			If b_agentclient.AddressId IsNot Nothing Then
				information = b_agentclient.AddressId
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("AddressId"), DbType.Int32, information)
			If b_agentclient.InstallmentAmount IsNot Nothing Then
				information = b_agentclient.InstallmentAmount
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("InstallmentAmount"), DbType.Decimal, information)
			If b_agentclient.CreatedBy IsNot Nothing Then
				information = b_agentclient.CreatedBy
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, information)
			' Date columns also treat DateTime.MinValue as unset. A CreatedOn left at that default
			' is stored as NULL instead of a date far outside the usual range of SQL Server
			' datetime.
			If b_agentclient.CreatedOn IsNot Nothing AndAlso b_agentclient.CreatedOn.Value <> DateTime.MinValue Then
				information = b_agentclient.CreatedOn
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, information)
			If b_agentclient.LastModifiedBy IsNot Nothing Then
				information = b_agentclient.LastModifiedBy
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, information)
			If b_agentclient.LastModifiedOn IsNot Nothing AndAlso b_agentclient.LastModifiedOn.Value <> DateTime.MinValue Then
				information = b_agentclient.LastModifiedOn
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, information)
			If b_agentclient.InterestRate IsNot Nothing Then
				information = b_agentclient.InterestRate
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("InterestRate"), DbType.Decimal, information)
			If b_agentclient.DepositDate IsNot Nothing AndAlso b_agentclient.DepositDate.Value <> DateTime.MinValue Then
				information = b_agentclient.DepositDate
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("DepositDate"), DbType.DateTime, information)
			If b_agentclient.DepositPeriod IsNot Nothing Then
				information = b_agentclient.DepositPeriod
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("DepositPeriod"), DbType.Int32, information)
			If b_agentclient.DepositUnit IsNot Nothing Then
				information = b_agentclient.DepositUnit
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("DepositUnit"), DbType.Int32, information)
			If b_agentclient.MaturityDate IsNot Nothing AndAlso b_agentclient.MaturityDate.Value <> DateTime.MinValue Then
				information = b_agentclient.MaturityDate
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityDate"), DbType.DateTime, information)
			If b_agentclient.MaturityAmount IsNot Nothing Then
				information = b_agentclient.MaturityAmount
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityAmount"), DbType.Decimal, information)
			If b_agentclient.LotNumber IsNot Nothing Then
				information = b_agentclient.LotNumber
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("LotNumber"), DbType.Int32, information)
			If b_agentclient.AccountStatusCode IsNot Nothing Then
				information = b_agentclient.AccountStatusCode
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("AccountStatusCode"), DbType.Int32, information)
			If b_agentclient.OpeningBalance IsNot Nothing Then
				information = b_agentclient.OpeningBalance
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("OpeningBalance"), DbType.Decimal, information)
			If b_agentclient.Balance IsNot Nothing Then
				information = b_agentclient.Balance
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("Balance"), DbType.Decimal, information)
			If b_agentclient.AccountClientNumber IsNot Nothing Then
				information = b_agentclient.AccountClientNumber
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("AccountClientNumber"), DbType.Int32, information)
			If b_agentclient.OccupationCode IsNot Nothing Then
				information = b_agentclient.OccupationCode
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("OccupationCode"), DbType.Int32, information)
			' The same MinValue-to-NULL rule as the other three date columns; numeric and string
			' columns have no such sentinel in this method.
			If b_agentclient.LastInterestChargedOn IsNot Nothing AndAlso b_agentclient.LastInterestChargedOn.Value <> DateTime.MinValue Then
				information = b_agentclient.LastInterestChargedOn
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, information)
			If b_agentclient.ClientCategoryId IsNot Nothing Then
				information = b_agentclient.ClientCategoryId
			Else
				information = DBNull.Value
			End If
			database.AddInParameter(sqlCommand, database.BuildParameterName("ClientCategoryId"), DbType.Int32, information)
			' Without a transaction, the library opens and manages its own connection for the
			' call. With one, the command runs on the transaction's connection so the insert
			' commits or rolls back with the caller's other work.
			Try
				If transaction Is Nothing Then
					' The scalar comes back from scope_identity() as a numeric object, and CInt
					' narrows it. For example, a returned 57D sets AgentClientId to 57.
					AgentClientId = CInt(database.ExecuteScalar(sqlCommand))
				Else
					AgentClientId = CInt(database.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only connections this method did not receive through a transaction are closed.
				' Closing a transaction's connection here would break the caller's later commands
				' and its commit.
				If transaction Is Nothing Then
					If sqlCommand.Connection IsNot Nothing Then
						If sqlCommand.Connection.State = ConnectionState.Open Then
							sqlCommand.Connection.Close()
						End If
					End If
				End If
			End Try

		End Sub
		#End Region


		#Region "Update Methods"
''' <summary>
''' Updates the row whose AgentClientId matches the entity, using the default connection and no
''' transaction; returns the number of rows affected.
''' </summary>
Public Shared Function Update(ByVal b_agentclient As b_AgentClient) As Int32
			Return Update(b_agentclient, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction on the default connection.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction) As Int32
			Return Update(b_agentclient, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction against the named connection string.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(b_agentclient, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Updates every row matching criteria instead of the entity's key. The criteria string is
		''' placed after "where" exactly as given.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal criteria As String) As Int32
			Return Update(b_agentclient, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Criteria-based update on the named connection string, outside any transaction.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(b_agentclient, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Criteria-based update inside the caller's transaction on the default connection.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(b_agentclient, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a sparse UPDATE in which only properties that are not Nothing appear in the SET
		''' list, so unset properties leave their columns untouched. A numeric or date property
		''' holding its type's MinValue sets the column to NULL. String properties can only be
		''' written as values, never set to NULL. The return value is ExecuteNonQuery's affected-row
		''' count. It is 0 without contacting the database when no property is set.
		''' </summary>
		Public Shared Function Update(ByVal b_agentclient As b_AgentClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim database As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlBuilder As StringBuilder = New StringBuilder()
			' Every assignment is preceded by ", " once the builder holds something. With only
			' AgentId and Name1 set, the list becomes "AgentId = @AgentId, Name1 = @Name1". This
			' check relies on the builder holding nothing but assignments until the prefix is
			' inserted later.
			If (Not b_agentclient.AgentId Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("AgentId = {0}", database.BuildParameterName("AgentId"))
			End If
			If (Not b_agentclient.TitleId Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("TitleId = {0}", database.BuildParameterName("TitleId"))
			End If
			If (Not b_agentclient.Name1 Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("Name1 = {0}", database.BuildParameterName("Name1"))
			End If
			If (Not b_agentclient.Name2 Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("Name2 = {0}", database.BuildParameterName("Name2"))
			End If
			If (Not b_agentclient.Name3 Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("Name3 = {0}", database.BuildParameterName("Name3"))
			End If
			If (Not b_agentclient.AddressId Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("AddressId = {0}", database.BuildParameterName("AddressId"))
			End If
			If (Not b_agentclient.InstallmentAmount Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("InstallmentAmount = {0}", database.BuildParameterName("InstallmentAmount"))
			End If
			If (Not b_agentclient.CreatedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			' Unlike Insert, a CreatedOn of DateTime.MinValue still puts the column in the SET
			' list; the parameter step below turns that sentinel into NULL.
			If (Not b_agentclient.CreatedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If (Not b_agentclient.LastModifiedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If (Not b_agentclient.LastModifiedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If
			If (Not b_agentclient.InterestRate Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("InterestRate = {0}", database.BuildParameterName("InterestRate"))
			End If
			If (Not b_agentclient.DepositDate Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("DepositDate = {0}", database.BuildParameterName("DepositDate"))
			End If
			If (Not b_agentclient.DepositPeriod Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("DepositPeriod = {0}", database.BuildParameterName("DepositPeriod"))
			End If
			If (Not b_agentclient.DepositUnit Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("DepositUnit = {0}", database.BuildParameterName("DepositUnit"))
			End If
			If (Not b_agentclient.MaturityDate Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("MaturityDate = {0}", database.BuildParameterName("MaturityDate"))
			End If
			If (Not b_agentclient.MaturityAmount Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("MaturityAmount = {0}", database.BuildParameterName("MaturityAmount"))
			End If
			If (Not b_agentclient.LotNumber Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("LotNumber = {0}", database.BuildParameterName("LotNumber"))
			End If
			If (Not b_agentclient.AccountStatusCode Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("AccountStatusCode = {0}", database.BuildParameterName("AccountStatusCode"))
			End If
			If (Not b_agentclient.OpeningBalance Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("OpeningBalance = {0}", database.BuildParameterName("OpeningBalance"))
			End If
			If (Not b_agentclient.Balance Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("Balance = {0}", database.BuildParameterName("Balance"))
			End If
			If (Not b_agentclient.AccountClientNumber Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("AccountClientNumber = {0}", database.BuildParameterName("AccountClientNumber"))
			End If
			If (Not b_agentclient.OccupationCode Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("OccupationCode = {0}", database.BuildParameterName("OccupationCode"))
			End If
			If (Not b_agentclient.LastInterestChargedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("LastInterestChargedOn = {0}", database.BuildParameterName("LastInterestChargedOn"))
			End If
			If (Not b_agentclient.ClientCategoryId Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				   sqlBuilder.Append(", ")
				End If

				sqlBuilder.AppendFormat("ClientCategoryId = {0}", database.BuildParameterName("ClientCategoryId"))
			End If

			' An entity with every property Nothing yields an empty SET list, which would be
			' invalid SQL. The method returns 0 instead of running anything.
			If sqlBuilder.Length = 0 Then
				Return 0
			End If

			' With no criteria the row is matched on the entity's AgentClientId. Otherwise the
			' caller's text becomes the whole WHERE clause and the entity's key is ignored.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat("  where  AgentClientId = {0}", database.BuildParameterName("AgentClientId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is added only now, at position 0. Added earlier, it
			' would make the builder non-empty and the first assignment would get a stray leading
			' comma.
			sqlBuilder.Insert(0, "update b_AgentClient set ")

			sqlCommand = database.GetSqlStringCommand(sqlBuilder.ToString())
			' Parameters are added under exactly the same Nothing checks as the SET list, so every
			' placeholder has one matching parameter. For example, AgentId = Integer.MinValue
			' keeps "AgentId = @AgentId" in the text and binds DBNull.Value, clearing the column.
			If (Not b_agentclient.AgentId Is Nothing) Then
			  If b_agentclient.AgentId.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AgentId"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AgentId"), DbType.Int32, b_agentclient.AgentId)
			  End If
			End If
			If (Not b_agentclient.TitleId Is Nothing) Then
			  If b_agentclient.TitleId.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("TitleId"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("TitleId"), DbType.Int32, b_agentclient.TitleId)
			  End If
			End If
			' Strings have no sentinel: an empty string is written as an empty string. Because
			' Nothing skips the column entirely, this method cannot null out Name1, Name2 or
			' Name3.
			If (Not b_agentclient.Name1 Is Nothing) Then
				database.AddInParameter(sqlCommand, database.BuildParameterName("Name1"), DbType.String, b_agentclient.Name1)
			End If
			If (Not b_agentclient.Name2 Is Nothing) Then
				database.AddInParameter(sqlCommand, database.BuildParameterName("Name2"), DbType.String, b_agentclient.Name2)
			End If
			If (Not b_agentclient.Name3 Is Nothing) Then
				database.AddInParameter(sqlCommand, database.BuildParameterName("Name3"), DbType.String, b_agentclient.Name3)
			End If
			If (Not b_agentclient.AddressId Is Nothing) Then
			  If b_agentclient.AddressId.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AddressId"), DbType.Int32, b_agentclient.AddressId)
			  End If
			End If
			If (Not b_agentclient.InstallmentAmount Is Nothing) Then
			  ' Decimal.MinValue is the NULL sentinel for the money and rate columns, matching the
			  ' Integer.MinValue rule used for the integer columns.
			  If b_agentclient.InstallmentAmount.Value = Decimal.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("InstallmentAmount"), DbType.Decimal, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("InstallmentAmount"), DbType.Decimal, b_agentclient.InstallmentAmount)
			  End If
			End If
			If (Not b_agentclient.CreatedBy Is Nothing) Then
			  If b_agentclient.CreatedBy.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, b_agentclient.CreatedBy)
			  End If
			End If
			If (Not b_agentclient.CreatedOn Is Nothing) Then
			  ' DateTime.MinValue is the NULL sentinel for date columns here. Insert applies the
			  ' same rule to dates.
			  If b_agentclient.CreatedOn.Value = DateTime.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_agentclient.CreatedOn)
			  End If
			End If
			If (Not b_agentclient.LastModifiedBy Is Nothing) Then
			  If b_agentclient.LastModifiedBy.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_agentclient.LastModifiedBy)
			  End If
			End If
			If (Not b_agentclient.LastModifiedOn Is Nothing) Then
			  If b_agentclient.LastModifiedOn.Value = DateTime.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_agentclient.LastModifiedOn)
			  End If
			End If
			If (Not b_agentclient.InterestRate Is Nothing) Then
			  If b_agentclient.InterestRate.Value = Decimal.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("InterestRate"), DbType.Decimal, b_agentclient.InterestRate)
			  End If
			End If
			If (Not b_agentclient.DepositDate Is Nothing) Then
			  If b_agentclient.DepositDate.Value = DateTime.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositDate"), DbType.DateTime, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositDate"), DbType.DateTime, b_agentclient.DepositDate)
			  End If
			End If
			If (Not b_agentclient.DepositPeriod Is Nothing) Then
			  If b_agentclient.DepositPeriod.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositPeriod"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositPeriod"), DbType.Int32, b_agentclient.DepositPeriod)
			  End If
			End If
			If (Not b_agentclient.DepositUnit Is Nothing) Then
			  If b_agentclient.DepositUnit.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositUnit"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("DepositUnit"), DbType.Int32, b_agentclient.DepositUnit)
			  End If
			End If
			If (Not b_agentclient.MaturityDate Is Nothing) Then
			  If b_agentclient.MaturityDate.Value = DateTime.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityDate"), DbType.DateTime, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityDate"), DbType.DateTime, b_agentclient.MaturityDate)
			  End If
			End If
			If (Not b_agentclient.MaturityAmount Is Nothing) Then
			  If b_agentclient.MaturityAmount.Value = Decimal.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityAmount"), DbType.Decimal, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("MaturityAmount"), DbType.Decimal, b_agentclient.MaturityAmount)
			  End If
			End If
			If (Not b_agentclient.LotNumber Is Nothing) Then
			  If b_agentclient.LotNumber.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LotNumber"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LotNumber"), DbType.Int32, b_agentclient.LotNumber)
			  End If
			End If
			If (Not b_agentclient.AccountStatusCode Is Nothing) Then
			  If b_agentclient.AccountStatusCode.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AccountStatusCode"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AccountStatusCode"), DbType.Int32, b_agentclient.AccountStatusCode)
			  End If
			End If
			If (Not b_agentclient.OpeningBalance Is Nothing) Then
			  If b_agentclient.OpeningBalance.Value = Decimal.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("OpeningBalance"), DbType.Decimal, b_agentclient.OpeningBalance)
			  End If
			End If
			If (Not b_agentclient.Balance Is Nothing) Then
			  If b_agentclient.Balance.Value = Decimal.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("Balance"), DbType.Decimal, b_agentclient.Balance)
			  End If
			End If
			If (Not b_agentclient.AccountClientNumber Is Nothing) Then
			  If b_agentclient.AccountClientNumber.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AccountClientNumber"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("AccountClientNumber"), DbType.Int32, b_agentclient.AccountClientNumber)
			  End If
			End If
			If (Not b_agentclient.OccupationCode Is Nothing) Then
			  If b_agentclient.OccupationCode.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("OccupationCode"), DbType.Int32, b_agentclient.OccupationCode)
			  End If
			End If
			If (Not b_agentclient.LastInterestChargedOn Is Nothing) Then
			  If b_agentclient.LastInterestChargedOn.Value = DateTime.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, b_agentclient.LastInterestChargedOn)
			  End If
			End If
			If (Not b_agentclient.ClientCategoryId Is Nothing) Then
			  If b_agentclient.ClientCategoryId.Value = Integer.MinValue Then
			      database.AddInParameter(sqlCommand, database.BuildParameterName("ClientCategoryId"), DbType.Int32, DBNull.Value)
			  Else
			      database.AddInParameter(sqlCommand, database.BuildParameterName("ClientCategoryId"), DbType.Int32, b_agentclient.ClientCategoryId)
			  End If
			End If
			' The key parameter is bound only when the WHERE clause built above refers to it. With
			' caller criteria, the text contains no placeholder for it.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(sqlCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, b_agentclient.AgentClientId)
			End If
            ' Runs the statement on its own connection, or on the transaction's connection when
            ' one is supplied, and returns the affected-row count.
            Try
		If transaction Is Nothing Then
		  Return database.ExecuteNonQuery(sqlCommand)
		Else
		  Return database.ExecuteNonQuery(sqlCommand, transaction)
		End If
            Catch ex As Exception
               Throw ex
            Finally
                ' Closes only a connection that no caller transaction owns, as in Insert.
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
		End Function
		#End Region
		
		#Region "Delete Methods"
''' <summary>
''' Deletes the row whose AgentClientId matches the entity, on the default connection without a
''' transaction; returns the number of rows removed.
''' </summary>
Public Shared Function Delete(ByVal b_agentclient As b_AgentClient) As Int32
			Return Delete(b_agentclient, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Key-based delete inside the caller's transaction on the default connection.
		''' </summary>
		Public Shared Function Delete(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction) As Int32
			Return Delete(b_agentclient, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Key-based delete inside the caller's transaction against the named connection string.
		''' </summary>
		Public Shared Function Delete(ByVal b_agentclient As b_AgentClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(b_agentclient, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Deletes every row matching criteria. No entity is passed, so criteria must be non-empty;
		''' an empty one sends the full overload down the key path, which reads AgentClientId from
		''' Nothing.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Criteria-based delete on the named connection string; the same non-empty criteria
		''' requirement applies.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Criteria-based delete inside the caller's transaction; the same non-empty criteria
		''' requirement applies.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a single DELETE whose WHERE clause is either the entity's key or the caller's
		''' criteria text. It runs the DELETE alone or within the given transaction and returns the
		''' number of rows removed. The entity is read only on the key path.
		''' </summary>
		Public Shared Function Delete(ByVal b_agentclient As b_AgentClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim database As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlBuilder As StringBuilder = New StringBuilder()

			sqlBuilder.AppendFormat("delete from b_AgentClient")
			' Empty criteria selects the key path, for example "delete from b_AgentClient where
			' AgentClientId = @AgentClientId". Non-empty criteria is appended as raw SQL and can
			' match any number of rows.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat(" where AgentClientId =  {0}", database.BuildParameterName("AgentClientId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = database.GetSqlStringCommand(sqlBuilder.ToString())
			' The key parameter is bound only when the key placeholder was written into the text,
			' mirroring the branch above.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(sqlCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, b_agentclient.AgentClientId)
			End If
         Try
			 If transaction Is Nothing Then
				 Return database.ExecuteNonQuery(sqlCommand)
			 Else
				 Return database.ExecuteNonQuery(sqlCommand, transaction)
			 End If
        Catch ex As Exception
            Throw ex
		Finally
            ' Closes only a connection that no caller transaction owns, as in Insert and Update.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
		End Function
		#End Region
		
		#Region "Retrieve Methods"
		''' <summary>
		''' Selects all columns, optionally filtered by criteria used as raw WHERE text, and maps
		''' every row through BuildList. It never uses a transaction. An empty or missing criteria
		''' returns the whole table. No matches give an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_AgentClient)


			Dim sql As String = "select * from b_AgentClient"
			If Not String.IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If

			Dim database As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Declared outside the Try and set to Nothing so the Finally block can tell whether
			' ExecuteReader succeeded before closing it.
			Dim dataReader As IDataReader = Nothing
            Try
			' BuildList consumes the reader completely before the method returns; the list holds
			' plain objects, so nothing depends on the reader after it is closed.
			dataReader = database.ExecuteReader(CommandType.Text, sql)
			Return BuildList(dataReader)
            Catch ex As Exception
				Throw ex
			Finally
				' Closes the reader even when BuildList throws partway through the rows, so the
				' underlying command resources are released on both paths.
				If Not dataReader Is Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try

		End Function

		''' <summary>
		''' Returns every row of the table using the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_AgentClient)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Returns the rows matching criteria using the default connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_AgentClient)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Looks up one row by key. The Int32 argument is formatted into the criteria, so 17
		''' produces "select * from b_AgentClient where AgentClientId = 17". Returns Nothing when no
		''' row matches; with more than one match only the first is returned.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal agentclientid As Int32, ByVal connectionStringName As String) As b_AgentClient

			Dim b_agentclientList As List(Of b_AgentClient) = Retrieve(String.Format("AgentClientId = {0}", agentclientid), connectionStringName)
			If b_agentclientList.Count = 0 Then
				Return Nothing
			Else
				Return b_agentclientList(0)
			End If

		End Function

		''' <summary>
		''' Key lookup on the default connection.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal agentclientid As Int32) As b_AgentClient
			Return RetrieveByKey(agentclientid, String.Empty)
		End Function
		#End Region

		#Region "ObjectTable Conversion"
		''' <summary>
		''' Creates one new entity per row, reading columns by name. A column holding DBNull is
		''' skipped, leaving that property at whatever the new entity starts with. Every named
		''' column must exist in the result, which the "select *" in Retrieve supplies. Rows keep
		''' the order in which the reader returns them.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_AgentClient)
			Dim b_agentclientList As List(Of b_AgentClient) = New List(Of b_AgentClient)()
			Dim b_agentclient As b_AgentClient
			While dataReader.Read()

				b_agentclient = New b_AgentClient()

				' CType requires each database value to convert to the target type. An integer key
				' column converts directly; an incompatible column type raises
				' InvalidCastException and aborts the whole list.
				If Not IsDBNull(dataReader("AgentClientId")) Then b_agentclient.AgentClientId = CType(dataReader("AgentClientId"), Integer)
				If Not IsDBNull(dataReader("AgentId")) Then b_agentclient.AgentId = CType(dataReader("AgentId"), Integer)
				If Not IsDBNull(dataReader("TitleId")) Then b_agentclient.TitleId = CType(dataReader("TitleId"), Integer)
				If Not IsDBNull(dataReader("Name1")) Then b_agentclient.Name1 = CType(dataReader("Name1"), String)
				If Not IsDBNull(dataReader("Name2")) Then b_agentclient.Name2 = CType(dataReader("Name2"), String)
				If Not IsDBNull(dataReader("Name3")) Then b_agentclient.Name3 = CType(dataReader("Name3"), String)
				If Not IsDBNull(dataReader("AddressId")) Then b_agentclient.AddressId = CType(dataReader("AddressId"), Integer)
				If Not IsDBNull(dataReader("InstallmentAmount")) Then b_agentclient.InstallmentAmount = CType(dataReader("InstallmentAmount"), Decimal)
				If Not IsDBNull(dataReader("CreatedBy")) Then b_agentclient.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedOn")) Then b_agentclient.CreatedOn = CType(dataReader("CreatedOn"), Date)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then b_agentclient.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then b_agentclient.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
				If Not IsDBNull(dataReader("InterestRate")) Then b_agentclient.InterestRate = CType(dataReader("InterestRate"), Decimal)
				If Not IsDBNull(dataReader("DepositDate")) Then b_agentclient.DepositDate = CType(dataReader("DepositDate"), Date)
				If Not IsDBNull(dataReader("DepositPeriod")) Then b_agentclient.DepositPeriod = CType(dataReader("DepositPeriod"), Integer)
				If Not IsDBNull(dataReader("DepositUnit")) Then b_agentclient.DepositUnit = CType(dataReader("DepositUnit"), Integer)
				If Not IsDBNull(dataReader("MaturityDate")) Then b_agentclient.MaturityDate = CType(dataReader("MaturityDate"), Date)
				If Not IsDBNull(dataReader("MaturityAmount")) Then b_agentclient.MaturityAmount = CType(dataReader("MaturityAmount"), Decimal)
				If Not IsDBNull(dataReader("LotNumber")) Then b_agentclient.LotNumber = CType(dataReader("LotNumber"), Integer)
				If Not IsDBNull(dataReader("AccountStatusCode")) Then b_agentclient.AccountStatusCode = CType(dataReader("AccountStatusCode"), Integer)
				If Not IsDBNull(dataReader("OpeningBalance")) Then b_agentclient.OpeningBalance = CType(dataReader("OpeningBalance"), Decimal)
				If Not IsDBNull(dataReader("Balance")) Then b_agentclient.Balance = CType(dataReader("Balance"), Decimal)
				If Not IsDBNull(dataReader("AccountClientNumber")) Then b_agentclient.AccountClientNumber = CType(dataReader("AccountClientNumber"), Integer)
				If Not IsDBNull(dataReader("OccupationCode")) Then b_agentclient.OccupationCode = CType(dataReader("OccupationCode"), Integer)
				If Not IsDBNull(dataReader("LastInterestChargedOn")) Then b_agentclient.LastInterestChargedOn = CType(dataReader("LastInterestChargedOn"), Date)
				If Not IsDBNull(dataReader("ClientCategoryId")) Then b_agentclient.ClientCategoryId = CType(dataReader("ClientCategoryId"), Integer)
				b_agentclientList.Add(b_agentclient)
			End While
			Return b_agentclientList
		End Function

		''' <summary>
		''' Converts a DataTable back into entities by copying each public property from the column
		''' with the same name. Every property must have a matching column in the table. A table
		''' with no rows returns Nothing rather than an empty list, unlike BuildList.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As Data.DataTable) As List(Of b_AgentClient)

			If dt.Rows.Count = 0 Then Return Nothing
			Dim b_agentclientList As List(Of b_AgentClient)
			Dim b_agentclient As b_AgentClient

			b_agentclientList = New List(Of b_AgentClient)
			b_agentclient = New b_AgentClient

			' The property list is taken once from a throwaway instance and reused for every row,
			' since all rows map onto the same type.
			Dim fields() As Reflection.PropertyInfo = b_agentclient.GetType().GetProperties()

			For dtr As Integer = 0 To dt.Rows.Count - 1
				Dim datarow As Data.DataRow = dt.Rows(dtr)
				b_agentclient = New b_AgentClient

				For Each info As Reflection.PropertyInfo In fields
					' DBNull must become Nothing before SetValue, because DBNull.Value cannot be
					' assigned to a nullable or string property.
					If datarow(info.Name) Is DBNull.Value Then
						info.SetValue(b_agentclient, Nothing, Nothing)
					Else
						' The cell value is assigned as is. Its runtime type must be assignable to
						' the property, such as a boxed Integer into a Nullable(Of Integer)
						' property, or SetValue throws.
						info.SetValue(b_agentclient, datarow(info.Name), Nothing)
					End If
				Next
				b_agentclientList.Add(b_agentclient)
			Next

			' Clearing these locals just before returning has no effect on the returned list.
			b_agentclient = Nothing
			fields = Nothing

			Return b_agentclientList

		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property of the first item's type, then
		''' one row per item. An empty list returns Nothing, so callers must check for that before
		''' using the table.
		''' </summary>
		Public Shared Function ToDataTable(ByVal b_agentclientList As List(Of b_AgentClient)) As Data.DataTable

			If b_agentclientList.Count = 0 Then Return Nothing
			Dim b_agentclient As b_AgentClient
			Dim datarow As Data.DataRow

			Dim fields() As Reflection.PropertyInfo = b_agentclientList(0).GetType().GetProperties()
			Dim b_agentclientTable As Data.DataTable = New Data.DataTable()
			Dim index As Integer = 0

			While index < fields.Length

				Dim info As Reflection.PropertyInfo = fields(index)
				' DataColumn cannot take a Nullable type, so generic property types are reduced to
				' their type argument by string handling. "System.Nullable`1[System.Int32]" is cut
				' at "[" and stripped of brackets to "System.Int32". The resolved type is looked
				' up without throwing and ignoring case.
				If info.PropertyType.IsGenericType Then

					b_agentclientTable.Columns.Add(New Data.DataColumn(info.Name, System.Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", String.Empty).Replace("]", String.Empty), False, True)))

				Else

					' Non-generic property types, such as String, are used for the column as they
					' are.
					b_agentclientTable.Columns.Add(New Data.DataColumn(info.Name, info.PropertyType))

				End If

				index += 1

			End While

			index = 0

			' Each item becomes one row in list order; a property that is Nothing is stored as
			' DBNull.Value, which is how the nullable columns above represent a missing value.
			While index < b_agentclientList.Count
				b_agentclient = b_agentclientList(index)
				datarow = b_agentclientTable.NewRow()

				For Each info As Reflection.PropertyInfo In fields
					If info.GetValue(b_agentclient, Nothing) Is Nothing Then
						datarow(info.Name) = DBNull.Value
					Else
						datarow(info.Name) = info.GetValue(b_agentclient, Nothing)
					End If
				Next

				b_agentclientTable.Rows.Add(datarow)
				index += 1

			End While

			' Clearing these locals before returning does not affect the table handed back to the
			' caller.
			datarow = Nothing
			fields = Nothing
			Return b_agentclientTable

		End Function
		#End Region

	End Class
	End Namespace
