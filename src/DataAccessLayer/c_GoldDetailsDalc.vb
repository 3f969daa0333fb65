Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#Region "Generated Code"

Namespace DataAccessLayer
	''' <summary>
	''' Maps Pelravia.Bank.Model.c_GoldDetails objects to and from the c_GoldDetails table through
	''' the Enterprise Library Database API, and converts lists of them to and from a DataTable.
	''' Each operation has thin overloads that forward to one full method taking the entity,
	''' optional criteria, an optional DbTransaction and an optional connection string name. The
	''' class holds no state: every full method creates its own Database, falling back to
	''' ConfigManager.ConnectionStringName when no name is given. On insert a property with no value
	''' becomes NULL, while on update it means leave the column unchanged. Reads flow from a SQL
	''' string through a data reader into BuildList.
	''' </summary>
	Public Class c_GoldDetailsDalc

#Region "Insert Methods"

		' <summary>
		' Inserts a new row in the c_GoldDetails table.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails)
			' The literal 0 fills the ByRef identity slot, so the identity read back by the full
			' overload lands in a temporary and is discarded; callers who need the new key must
			' use an overload that takes a GoldDetailsId variable.
			Insert(c_golddetails, Nothing, String.Empty, 0)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal connectionStringName As String)
			' Same as the basic overload but on the named connection string; the new identity is
			' discarded here too.
			Insert(c_golddetails, Nothing, connectionStringName, 0)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table. Returns the new identity column value.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByRef GoldDetailsId As Integer)
			' The caller's variable is passed ByRef all the way down, so after the call it holds
			' the value the full overload reads from scope_identity(); uses the default connection
			' string and no transaction.
			Insert(c_golddetails, Nothing, String.Empty, GoldDetailsId)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table. Returns the new identity column value.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal connectionStringName As String, ByRef GoldDetailsId As Integer)
			' Passes the caller's ByRef variable through, so it receives the new identity from the
			' named database.
			Insert(c_golddetails, Nothing, connectionStringName, GoldDetailsId)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table within a transaction. Returns the new identity column value.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As System.Data.Common.DbTransaction, ByRef GoldDetailsId As Integer)
			' The insert runs on the transaction's connection, and the caller's variable receives
			' the new identity even before the caller commits.
			Insert(c_golddetails, transaction, String.Empty, GoldDetailsId)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table within a transaction.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			' Runs inside the caller's transaction on the named database; the new identity is
			' discarded because the literal 0 fills the ByRef slot.
			Insert(c_golddetails, transaction, connectionStringName, 0)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table within a transaction.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As System.Data.Common.DbTransaction)
			' Runs inside the caller's transaction with the default connection string; the
			' identity value is discarded.
			Insert(c_golddetails, transaction, String.Empty, 0)
		End Sub

		' <summary>
		' Inserts a new row in the c_GoldDetails table within a transaction. Returns the new identity column value.
		' </summary>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Sub Insert(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef GoldDetailsId As Integer)

			' create a Database object
			Dim db As Database
			' Nothing and an empty string both select the default name; any other name goes
			' straight to DatabaseFactory, which raises an error before any SQL is built if it
			' cannot create that database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			' create a command object
			Dim command As DbCommand
			' Reused for every column: each block below overwrites it before adding its parameter,
			' so one column's value never carries into the next.
			Dim parameterValue As Object

			' build the query
			Dim builder As New System.Text.StringBuilder
			builder.Append("insert into c_GoldDetails(")
			' VALUES is positional, so this column order must match the order of the placeholders
			' appended below. GoldDetailsId is not listed because the statement reads it back from
			' scope_identity() after the insert.
			builder.Append("[AccountId], [OrnamentDetails], [GrossWeight], [NetWeight], [Carratte], [ValueByBank], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [BagNo], [BallionType], [ValuarInfo], [Remarks]")
			builder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, and the same call is
			' repeated when each parameter is added, so the name here and the added parameter's
			' name always match.
			builder.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			builder.AppendFormat(",{0}", db.BuildParameterName("OrnamentDetails"))
			builder.AppendFormat(",{0}", db.BuildParameterName("GrossWeight"))
			builder.AppendFormat(",{0}", db.BuildParameterName("NetWeight"))
			builder.AppendFormat(",{0}", db.BuildParameterName("Carratte"))
			builder.AppendFormat(",{0}", db.BuildParameterName("ValueByBank"))
			builder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			builder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			builder.AppendFormat(",{0}", db.BuildParameterName("BagNo"))
			builder.AppendFormat(",{0}", db.BuildParameterName("BallionType"))
			builder.AppendFormat(",{0}", db.BuildParameterName("ValuarInfo"))
			builder.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
			builder.Append(")")
			' Putting the SELECT in the same batch makes ExecuteScalar return the identity created
			' by this insert. Without it the scalar result would be nothing and the CInt below
			' would fail.
			builder.Append(" select scope_identity()")

			' create the DbCommand object
			command = db.GetSqlStringCommand(builder.ToString())

			' add parameters
			If c_golddetails.AccountId IsNot Nothing Then
				parameterValue = c_golddetails.AccountId
			Else
				parameterValue = DBNull.Value
			End If
			' For the value-type properties, IsNot Nothing tests whether the nullable holds a
			' value, so an unset AccountId binds DBNull and the column gets NULL rather than 0.
			db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

			If c_golddetails.OrnamentDetails IsNot Nothing Then
				parameterValue = c_golddetails.OrnamentDetails
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("OrnamentDetails"), DbType.String, parameterValue)

			If c_golddetails.GrossWeight IsNot Nothing Then
				parameterValue = c_golddetails.GrossWeight
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("GrossWeight"), DbType.Decimal, parameterValue)

			If c_golddetails.NetWeight IsNot Nothing Then
				parameterValue = c_golddetails.NetWeight
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("NetWeight"), DbType.Decimal, parameterValue)

			If c_golddetails.Carratte IsNot Nothing Then
				parameterValue = c_golddetails.Carratte
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Carratte"), DbType.Decimal, parameterValue)

			If c_golddetails.ValueByBank IsNot Nothing Then
				parameterValue = c_golddetails.ValueByBank
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("ValueByBank"), DbType.Decimal, parameterValue)

			If c_golddetails.CreatedBy IsNot Nothing Then
				parameterValue = c_golddetails.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

			' Only the two date columns also treat DateTime.MinValue as "no value" on insert;
			' numeric properties have no such sentinel here, so Int32.MinValue or Decimal.MinValue
			' would be written as ordinary numbers.
			If c_golddetails.CreatedOn IsNot Nothing AndAlso c_golddetails.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = c_golddetails.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

			If c_golddetails.LastModifiedBy IsNot Nothing Then
				parameterValue = c_golddetails.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

			If c_golddetails.LastModifiedOn IsNot Nothing AndAlso c_golddetails.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = c_golddetails.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

			If c_golddetails.BagNo IsNot Nothing Then
				parameterValue = c_golddetails.BagNo
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("BagNo"), DbType.String, parameterValue)

			If c_golddetails.BallionType IsNot Nothing Then
				parameterValue = c_golddetails.BallionType
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("BallionType"), DbType.Int32, parameterValue)

			If c_golddetails.ValuarInfo IsNot Nothing Then
				parameterValue = c_golddetails.ValuarInfo
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("ValuarInfo"), DbType.String, parameterValue)

			If c_golddetails.Remarks IsNot Nothing Then
				parameterValue = c_golddetails.Remarks
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

			' execute the query
			Try
				' Without a transaction the Database object opens a connection for this single
				' call. With one, the command is bound to the transaction's connection so the row
				' commits or rolls back with the caller's other work. CInt narrows the numeric
				' value that scope_identity() yields to Integer.
				If transaction Is Nothing Then
					GoldDetailsId = CInt(db.ExecuteScalar(command))
				Else
					GoldDetailsId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was supplied. A transaction's
				' connection must stay open until the caller commits or rolls back, and closing it
				' here would end that transaction's work.
				If (transaction Is Nothing AndAlso (Not command.Connection Is Nothing)) Then
					If (command.Connection.State = System.Data.ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Updates the row whose key is c_golddetails.GoldDetailsId, writing only properties that
		''' hold a value; returns the number of rows affected, or 0 without touching the database if
		''' no property is set.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails) As Integer
			Return Update(c_golddetails, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction; criteria is Nothing so the WHERE
		''' clause uses GoldDetailsId.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As DbTransaction) As Integer
			Return Update(c_golddetails, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction, with the Database object built from
		''' the given connection string name.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(c_golddetails, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' A non-empty criteria replaces the key match, so every row it selects receives the same
		''' values and GoldDetailsId on the object is ignored.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal criteria As String) As Integer
			Return Update(c_golddetails, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Criteria-based update against the named database, with no transaction.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(c_golddetails, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Criteria-based update inside the caller's transaction, using the default connection
		''' string.
		''' </summary>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(c_golddetails, criteria, transaction, String.Empty)
		End Function

		' <summary>
		' Updates a row in the c_GoldDetails table.
		' </summary>
		' <remarks>If criteria is Nothing or empty, update all the contents of the class members</remarks>
		' <returns>Returns the number of records affected.</returns>
		' <param name="c_golddetails">c_GoldDetails object.</param>
		' <param name="criteria">criteria to be applied in update query of the c_GoldDetails table</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Update(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			' create a Database object
			Dim db As Database
			' An empty or Nothing name selects ConfigManager.ConnectionStringName, as in Insert.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' create a command object
			Dim command As DbCommand

			' Collects only the SET assignments at first; the "update c_GoldDetails set" prefix is
			' inserted at position 0 once the clause is known to be non-empty.
			Dim builder As New System.Text.StringBuilder

			' build the query
			If c_golddetails.AccountId IsNot Nothing Then
				' A comma goes in only after the first assignment. Example: with only AccountId
				' and Remarks set, the clause becomes "AccountId = @AccountId, Remarks = @Remarks"
				' (shown with an @ prefix).
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If c_golddetails.OrnamentDetails IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("OrnamentDetails = {0}", db.BuildParameterName("OrnamentDetails"))
			End If

			If c_golddetails.GrossWeight IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("GrossWeight = {0}", db.BuildParameterName("GrossWeight"))
			End If

			If c_golddetails.NetWeight IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("NetWeight = {0}", db.BuildParameterName("NetWeight"))
			End If

			If c_golddetails.Carratte IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("Carratte = {0}", db.BuildParameterName("Carratte"))
			End If

			If c_golddetails.ValueByBank IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("ValueByBank = {0}", db.BuildParameterName("ValueByBank"))
			End If

			If c_golddetails.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			' Unlike Insert, a CreatedOn of DateTime.MinValue is still included here. Its
			' parameter is bound to DBNull further down, which is how a caller clears the column.
			If c_golddetails.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If c_golddetails.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If c_golddetails.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If c_golddetails.BagNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("BagNo = {0}", db.BuildParameterName("BagNo"))
			End If

			If c_golddetails.BallionType IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("BallionType = {0}", db.BuildParameterName("BallionType"))
			End If

			If c_golddetails.ValuarInfo IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("ValuarInfo = {0}", db.BuildParameterName("ValuarInfo"))
			End If

			If c_golddetails.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If
				builder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If


			' With no property set there is nothing to assign, so the method returns 0 without
			' building a command or opening a connection.
			If builder.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				' Matches on the object's GoldDetailsId. The key column itself is never in the SET
				' list, so this method cannot change a row's key.
				builder.AppendFormat("  where  GoldDetailsId = {0}", db.BuildParameterName("GoldDetailsId"))
			Else
				' The criteria text is appended as given, so it must be a complete SQL condition
				' written in column names. It adds no parameters, so any values in it must be
				' written inline.
				builder.AppendFormat(" where {0}", criteria)
			End If

			' Prepending last means the earlier length check saw only the SET assignments, not
			' this fixed prefix.
			builder.Insert(0, "update c_GoldDetails set ")

			command = db.GetSqlStringCommand(builder.ToString())

			If c_golddetails.AccountId IsNot Nothing Then
				' For value-type columns, the type's MinValue is the agreed way to ask for NULL.
				' Leaving the property without a value leaves the column unchanged, while setting
				' it to Int32.MinValue writes NULL.
				If c_golddetails.AccountId.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, c_golddetails.AccountId)
				End If
			End If

			If c_golddetails.OrnamentDetails IsNot Nothing Then
				' String columns have no NULL sentinel: a Nothing string is simply left out of the
				' update, and an empty string is written as an empty string.
				db.AddInParameter(command, db.BuildParameterName("OrnamentDetails"), DbType.String, c_golddetails.OrnamentDetails)
			End If

			If c_golddetails.GrossWeight IsNot Nothing Then
				If c_golddetails.GrossWeight.Value = Decimal.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("GrossWeight"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("GrossWeight"), DbType.Decimal, c_golddetails.GrossWeight)
				End If
			End If

			If c_golddetails.NetWeight IsNot Nothing Then
				If c_golddetails.NetWeight.Value = Decimal.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("NetWeight"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("NetWeight"), DbType.Decimal, c_golddetails.NetWeight)
				End If
			End If

			If c_golddetails.Carratte IsNot Nothing Then
				If c_golddetails.Carratte.Value = Decimal.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("Carratte"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("Carratte"), DbType.Decimal, c_golddetails.Carratte)
				End If
			End If

			If c_golddetails.ValueByBank IsNot Nothing Then
				If c_golddetails.ValueByBank.Value = Decimal.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("ValueByBank"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("ValueByBank"), DbType.Decimal, c_golddetails.ValueByBank)
				End If
			End If

			If c_golddetails.CreatedBy IsNot Nothing Then
				If c_golddetails.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, c_golddetails.CreatedBy)
				End If
			End If

			If c_golddetails.CreatedOn IsNot Nothing Then
				' DateTime.MinValue clears the column; any other date is written as is.
				If c_golddetails.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_golddetails.CreatedOn)
				End If
			End If

			If c_golddetails.LastModifiedBy IsNot Nothing Then
				If c_golddetails.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_golddetails.LastModifiedBy)
				End If
			End If

			If c_golddetails.LastModifiedOn IsNot Nothing Then
				If c_golddetails.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_golddetails.LastModifiedOn)
				End If
			End If

			If c_golddetails.BagNo IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("BagNo"), DbType.String, c_golddetails.BagNo)
			End If

			If c_golddetails.BallionType IsNot Nothing Then
				If c_golddetails.BallionType.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("BallionType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("BallionType"), DbType.Int32, c_golddetails.BallionType)
				End If
			End If

			If c_golddetails.ValuarInfo IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("ValuarInfo"), DbType.String, c_golddetails.ValuarInfo)
			End If

			If c_golddetails.Remarks IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, c_golddetails.Remarks)
			End If

			If String.IsNullOrEmpty(criteria) Then
				' Added only on the key path, matching the placeholder used in that WHERE clause.
				' With criteria there is no such placeholder, and an unused parameter is not
				' added.
				db.AddInParameter(command, db.BuildParameterName("GoldDetailsId"), DbType.Int32, c_golddetails.GoldDetailsId)
			End If

			' execute the query
			Try
				' The return value is ExecuteNonQuery's affected-row count. It is 0 when the key
				' or criteria matches no row, which callers can use to detect a missing record.
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' Leaves a transaction's connection open for the caller to finish the transaction;
				' otherwise closes any connection the command still holds open.
				If (transaction Is Nothing AndAlso (Not command.Connection Is Nothing)) Then
					If (command.Connection.State = System.Data.ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region "Delete Methods"

		' <summary>
		' Deletes a row from the c_GoldDetails table.
		' </summary>
		' <param name="c_golddetails">Primary Key.</param>
		Public Shared Function Delete(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails) As Integer
			' Deletes the row whose key is c_golddetails.GoldDetailsId, using the default
			' connection and no transaction; returns the number of rows deleted.
			Return Delete(c_golddetails, Nothing, Nothing, String.Empty)
		End Function

		' <summary>
		' Deletes a row from the c_GoldDetails table.
		' </summary>
		' <param name="c_golddetails">Primary Key.</param>
		' <param name="transaction">A valid DbTransaction object.</param>
		Public Shared Function Delete(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As DbTransaction) As Integer
			' Key-based delete inside the caller's transaction, so the removal is undone if the
			' caller rolls back.
			Return Delete(c_golddetails, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Key-based delete inside the caller's transaction, on the named database.
		''' </summary>
		Public Shared Function Delete(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_golddetails, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Passes Nothing for the entity, so criteria must be non-empty. An empty criteria takes
		''' the key path, which reads GoldDetailsId from the Nothing object and fails with a null
		''' reference.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Criteria-based delete on the named database; the same non-empty criteria requirement
		''' applies.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-based delete inside the caller's transaction; criteria must be non-empty for
		''' the same reason.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_golddetails As Pelravia.Bank.Model.c_GoldDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			' create a Database object
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			' create a command object
			Dim command As DbCommand

			' build the query
			Dim builder As New System.Text.StringBuilder
			builder.AppendFormat("delete from c_GoldDetails")
			' The entity's key is used only when criteria is Nothing or empty; otherwise the
			' entity argument is ignored and may be Nothing.
			If String.IsNullOrEmpty(criteria) Then
				builder.AppendFormat(" where GoldDetailsId =  {0}", db.BuildParameterName("GoldDetailsId"))
			Else
				' Criteria is appended as given; every row it matches is deleted.
				builder.AppendFormat(" where {0}", criteria)
			End If

			' create the DbCommand object
			command = db.GetSqlStringCommand(builder.ToString())

			If String.IsNullOrEmpty(criteria) Then
				' Dereferences the entity, so on this path it must not be Nothing.
				db.AddInParameter(command, db.BuildParameterName("GoldDetailsId"), DbType.Int32, c_golddetails.GoldDetailsId)
			End If

			' execute the query
			Try
				' Without a transaction the delete takes effect at once; with one, it waits on the
				' caller's commit.
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' Same connection rule as Insert and Update: a connection tied to the caller's
				' transaction is not closed.
				If (transaction Is Nothing AndAlso (Not command.Connection Is Nothing)) Then
					If (command.Connection.State = System.Data.ConnectionState.Open) Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region " Retrieve Methods "

		' <summary>
		' Retrieves rows from the c_GoldDetails table.
		' </summary>
		' <param name="criteria">Criteria to be applied to retrieve rows. Pass empty string to retrieve all the rows.</param>
		' <returns>A List of c_GoldDetails objects.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.c_GoldDetails)

			' build the sql query to retrieve the data
			Dim sqlQuery As String = "select * from c_GoldDetails"
			' With no criteria the query returns the whole table. Otherwise the text follows
			' "where" directly, so it must be a SQL condition on c_GoldDetails columns.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += (" where " + criteria)
			End If

			' create a Database object
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' retrieve the data
			Dim dataReader As IDataReader = Nothing
			Try
				' Always runs outside any transaction on a fresh connection; it cannot see rows
				' that another connection's transaction has not yet committed.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				' BuildList reads every row before returning, so the list is complete by the time
				' the reader is closed in Finally.
				Dim c_golddetailsObjs As List(Of Pelravia.Bank.Model.c_GoldDetails) = BuildList(dataReader)
				Return c_golddetailsObjs
			Catch ex As System.Exception
				Throw ex
			Finally
				' Closing the reader in Finally releases it on both the normal path and after an
				' error. The IsClosed check avoids a second close.
				If (Not dataReader Is Nothing AndAlso (Not dataReader.IsClosed)) Then
					dataReader.Close()
				End If
			End Try
		End Function

		' <summary>
		' Retrieves all rows from the c_GoldDetails table.
		' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.c_GoldDetails)
			' Empty criteria and an empty connection name give every row from the default
			' database.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		' <summary>
		' Retrieves rows from the c_GoldDetails table.
		' </summary>
		' <param name="criteria">Criteria to be applied to retrieve rows. Pass empty string to retrieve all the rows.</param>
		' <returns>A List of c_GoldDetails objects.</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.c_GoldDetails)
			' An empty criteria returns every row, as in the two-argument overload.
			Return Retrieve(criteria, String.Empty)
		End Function

		Public Shared Function RetrieveByKey(ByVal golddetailsid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.c_GoldDetails
			' The key is formatted into the criteria text, e.g. 42 gives "select * from
			' c_GoldDetails where GoldDetailsId = 42". Being an Integer, it can only produce a
			' number.
			Dim objectList As List(Of Pelravia.Bank.Model.c_GoldDetails) = Retrieve(String.Format("GoldDetailsId = {0}", golddetailsid), connectionStringName)
			' No match gives Nothing rather than an empty object. With more than one match, only
			' the first row the reader returned is used.
			If (objectList.Count = 0) Then
				Return Nothing
			Else
				Return objectList(0)
			End If
		End Function

		''' <summary>
		''' Looks up one row by key on the default connection; returns Nothing when no row has that
		''' key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal golddetailsid As Integer) As Pelravia.Bank.Model.c_GoldDetails
			Return RetrieveByKey(golddetailsid, String.Empty)
		End Function


		' <summary>
		' Builds a List of c_GoldDetails objects.
		' </summary>
		' <param name="dataReader">IDataReader object.</param>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.c_GoldDetails)
			Dim c_golddetailsList As New List(Of Pelravia.Bank.Model.c_GoldDetails)
			' Each Read advances one row, and the loop stops when the reader has no more rows. An
			' empty result gives an empty list, never Nothing.
			While dataReader.Read()
				Dim c_golddetails As New Pelravia.Bank.Model.c_GoldDetails
				' Columns are read by name, so the result set must contain every column named
				' here; select * on this table provides them all.
				If (Not IsDBNull(dataReader("GoldDetailsId"))) Then
					c_golddetails.GoldDetailsId = CType(dataReader("GoldDetailsId"), Integer)
				End If
				If (Not IsDBNull(dataReader("AccountId"))) Then
					' A NULL column is skipped, so the property keeps the default of a new model
					' object. For nullable value types that is no value, so an update with that
					' object would leave the column unchanged.
					c_golddetails.AccountId = CType(dataReader("AccountId"), Integer)
				End If
				If (Not IsDBNull(dataReader("OrnamentDetails"))) Then
					c_golddetails.OrnamentDetails = CType(dataReader("OrnamentDetails"), String)
				End If
				If (Not IsDBNull(dataReader("GrossWeight"))) Then
					' CType requires the stored value to convert to Decimal; a column type that
					' cannot convert makes the whole Retrieve fail.
					c_golddetails.GrossWeight = CType(dataReader("GrossWeight"), Decimal)
				End If
				If (Not IsDBNull(dataReader("NetWeight"))) Then
					c_golddetails.NetWeight = CType(dataReader("NetWeight"), Decimal)
				End If
				If (Not IsDBNull(dataReader("Carratte"))) Then
					c_golddetails.Carratte = CType(dataReader("Carratte"), Decimal)
				End If
				If (Not IsDBNull(dataReader("ValueByBank"))) Then
					c_golddetails.ValueByBank = CType(dataReader("ValueByBank"), Decimal)
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					c_golddetails.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					c_golddetails.CreatedOn = CType(dataReader("CreatedOn"), Date)
				End If
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					c_golddetails.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					c_golddetails.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
				End If
				If (Not IsDBNull(dataReader("BagNo"))) Then
					c_golddetails.BagNo = CType(dataReader("BagNo"), String)
				End If
				If (Not IsDBNull(dataReader("BallionType"))) Then
					c_golddetails.BallionType = CType(dataReader("BallionType"), Integer)
				End If
				If (Not IsDBNull(dataReader("ValuarInfo"))) Then
					c_golddetails.ValuarInfo = CType(dataReader("ValuarInfo"), String)
				End If
				If (Not IsDBNull(dataReader("Remarks"))) Then
					c_golddetails.Remarks = CType(dataReader("Remarks"), String)
				End If

				' Each row yields a new object, so the list never shares instances between rows.
				c_golddetailsList.Add(c_golddetails)
			End While
			Return c_golddetailsList
		End Function

		' <summary>
		' ToListOfObjects method is used to convert DataTable to list of objects.
		' </summary>
		' <param name="dt">It contains values that will be converted to c_GoldDetails objects</param>
		' <returns>List of c_GoldDetails</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.c_GoldDetails)

			' An empty table gives Nothing rather than an empty list, so callers must check for
			' Nothing before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim c_golddetailsList As New List(Of Pelravia.Bank.Model.c_GoldDetails)
			Dim c_golddetails As New Pelravia.Bank.Model.c_GoldDetails()
			' Reads the model's public properties once and reuses them for every row. The first
			' instance serves only to get the type and is replaced inside the loop.
			Dim objectProperties As Reflection.PropertyInfo() = c_golddetails.GetType().GetProperties()
			Dim dr As DataRow

			Dim i As Integer = 0
			Do While (i < dt.Rows.Count)
				dr = dt.Rows(i)
				c_golddetails = New Pelravia.Bank.Model.c_GoldDetails

				' Every property needs a column of the same name in dt; a missing column makes
				' dr(name) raise an error. Extra columns in dt are ignored.
				For Each myPropertyInfo As System.Reflection.PropertyInfo In objectProperties
					' DBNull becomes Nothing, which leaves a nullable property without a value and
					' a string property as Nothing.
					If dr(myPropertyInfo.Name) Is DBNull.Value Then
						myPropertyInfo.SetValue(c_golddetails, Nothing, Nothing)
					Else
						' The cell value is assigned without conversion, so its type must fit the
						' property: an Int32 cell works for a nullable Integer property, but an
						' Int64 cell would make SetValue raise an error.
						myPropertyInfo.SetValue(c_golddetails, dr(myPropertyInfo.Name), Nothing)
					End If
				Next
				c_golddetailsList.Add(c_golddetails)
				i += 1
			Loop

			c_golddetails = Nothing
			objectProperties = Nothing
			Return c_golddetailsList
		End Function

		' <summary>
		' ToDataTable method is used to create the DataTable of c_GoldDetails objects.
		' </summary>
		' <param name="c_golddetailsList">List of c_GoldDetails that will be converted to DataTable</param>
		' <returns>DataTable of c_GoldDetails</returns>
		Public Shared Function ToDataTable(ByVal c_golddetailsList As List(Of Pelravia.Bank.Model.c_GoldDetails)) As DataTable

			' An empty list gives Nothing, not an empty table, because the column types come from
			' the first element's properties.
			If c_golddetailsList.Count = 0 Then
				Return Nothing
			End If

			' Columns follow the model's public properties, so the result has the shape
			' ToListOfObjects expects and the two can round-trip.
			Dim c_golddetailsProperties As Reflection.PropertyInfo() = c_golddetailsList(0).GetType().GetProperties()

			Dim dt As New DataTable()
			Dim dr As DataRow
			Dim i As Integer = 0
			Do While (i < c_golddetailsProperties.Length)
				Dim objectProperty As Reflection.PropertyInfo = c_golddetailsProperties(i)
				If (objectProperty.PropertyType.IsGenericType) Then
					' DataColumn cannot hold a Nullable type, so the underlying type is taken from
					' the type name. Example: "System.Nullable`1[System.Int32]" is cut at "[" to
					' "[System.Int32]", the brackets are stripped to "System.Int32", and
					' Type.GetType resolves it case-insensitively without throwing, giving an
					' Int32 column.
					dt.Columns.Add(New DataColumn(objectProperty.Name, Type.GetType(objectProperty.PropertyType.ToString().Substring(objectProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic properties such as String keep their own type as the column
					' type.
					dt.Columns.Add(New DataColumn(objectProperty.Name, objectProperty.PropertyType))
				End If
				i += 1
			Loop

			i = 0
			Do While (i < c_golddetailsList.Count)

				Dim c_golddetails As Pelravia.Bank.Model.c_GoldDetails = c_golddetailsList(i)

				dr = dt.NewRow()

				Dim j As Integer = 0
				Do While (j < c_golddetailsProperties.Length)
					Dim objectProperty As Reflection.PropertyInfo = c_golddetailsProperties(j)
					' A property with no value is stored as DBNull, because a DataRow cell cannot
					' hold Nothing for a typed column. ToListOfObjects turns DBNull back into
					' Nothing.
					If (objectProperty.GetValue(c_golddetails, Nothing) Is Nothing) Then
						dr(objectProperty.Name) = DBNull.Value
					Else
						dr(objectProperty.Name) = objectProperty.GetValue(c_golddetails, Nothing)
					End If
					j += 1
				Loop

				' The row is added only after all of its cells are filled, so each row in the
				' table is complete.
				dt.Rows.Add(dr)
				i += 1
			Loop

			dr = Nothing
			c_golddetailsProperties = Nothing
			Return dt
		End Function

#End Region

	End Class
End Namespace

#End Region
