Imports System.Text

Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' Maps rows of the x_CashExchange table to and from x_CashExchange model objects through shared
''' methods built on Enterprise Library's Database class. The shorter overloads of Insert, Update,
''' Delete, Retrieve and RetrieveByKey fill in defaults and forward to a full overload. That full
''' overload picks the named connection string, or the ConfigManager default when none is given, and
''' builds parameterized SQL text. Writes run inside a caller's DbTransaction when one is passed,
''' and otherwise on their own connection. Retrieve streams rows through BuildList, while
''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over the
''' model's public properties.
''' </summary>
Public Class x_CashExchangeDalc
#Region "Generated Methods"
	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange)
        ' The generated key lands in this local and is discarded; use an overload with a ByRef
        ' CashExchangeId to receive it.
        Dim CashExchangeId As Integer = 0
		Insert(x_cashexchange, Nothing, String.Empty, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, connectionStringName As String)
		Dim CashExchangeId As Integer = 0
		Insert(x_cashexchange, Nothing, connectionStringName, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, ByRef CashExchangeId As Integer)
		' CashExchangeId receives the identity value the database assigns to the new row.
		Insert(x_cashexchange, Nothing, String.Empty, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, connectionStringName As String, ByRef CashExchangeId As Integer)
		Insert(x_cashexchange, Nothing, connectionStringName, CashExchangeId)
	End Sub


	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction, ByRef CashExchangeId As Integer)
		Insert(x_cashexchange, transaction, String.Empty, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction, connectionStringName As String)
		Dim CashExchangeId As Integer = 0
		Insert(x_cashexchange, transaction, connectionStringName, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction)
        Dim CashExchangeId As Integer = 0
		Insert(x_cashexchange, transaction, String.Empty, CashExchangeId)
	End Sub

	''' <summary>
	''' Inserts a record into the x_CashExchange table.
	''' </summary>
	Public Shared Sub Insert(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction, connectionStringName As String, ByRef CashExchangeId As Integer)
		Dim db As Database
		' An empty or Nothing name selects the default connection string named by ConfigManager,
		' which is why the shorter overloads can pass String.Empty.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand
		Dim commandText As StringBuilder = New StringBuilder()
		commandText.Append("insert into x_CashExchange(")
		' The column list and the values list built below must stay in the same order;
		' CashExchangeId is left out because its value comes back from scope_identity rather than
		' being supplied.
		commandText.Append("[CashierId], [TreasuryId], [AmountOfExchange], [ExchangeDateTime], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		commandText.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, for example @CashierId on SQL
		' Server, and the same call is used when adding each parameter so placeholder and
		' parameter names match.
		commandText.Append(String.Format("{0}", db.BuildParameterName("CashierId")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("TreasuryId")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("AmountOfExchange")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("ExchangeDateTime")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
		commandText.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
		commandText.Append(")")

		' Appended to the same batch so that ExecuteScalar returns the identity value generated by
		' this insert in this scope, rather than one produced by a trigger or another session.
		commandText.Append(" select scope_identity()")

		command = db.GetSqlStringCommand(commandText.ToString())
		' value is reused for every parameter; a nullable property without a value becomes
		' DBNull.Value so the column is written as NULL.
		Dim value As Object
		If x_cashexchange.CashierId.HasValue Then
			value = x_cashexchange.CashierId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CashierId"), DbType.Int32, value)
		If x_cashexchange.TreasuryId.HasValue Then
			value = x_cashexchange.TreasuryId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("TreasuryId"), DbType.Int32, value)
		If x_cashexchange.AmountOfExchange.HasValue Then
			value = x_cashexchange.AmountOfExchange
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("AmountOfExchange"), DbType.[Decimal], value)
		' For the date fields, both an empty nullable and DateTime.MinValue are stored as NULL;
		' the integer and decimal fields are written as given.
		If x_cashexchange.ExchangeDateTime.HasValue AndAlso x_cashexchange.ExchangeDateTime.Value <> DateTime.MinValue Then
			value = x_cashexchange.ExchangeDateTime
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("ExchangeDateTime"), DbType.DateTime, value)
		If x_cashexchange.CreatedBy.HasValue Then
			value = x_cashexchange.CreatedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
		If x_cashexchange.CreatedOn.HasValue AndAlso x_cashexchange.CreatedOn.Value <> DateTime.MinValue Then
			value = x_cashexchange.CreatedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
		If x_cashexchange.LastModifiedBy.HasValue Then
			value = x_cashexchange.LastModifiedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
		If x_cashexchange.LastModifiedOn.HasValue AndAlso x_cashexchange.LastModifiedOn.Value <> DateTime.MinValue Then
			value = x_cashexchange.LastModifiedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

		Try
			If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value and CType converts it to Integer,
                ' so a returned 42D becomes 42 in CashExchangeId.
                CashExchangeId = CType(db.ExecuteScalar(command), Integer)
			Else
                ' With a transaction the command runs on the transaction's connection, so the
                ' insert commits or rolls back together with the caller's other work.
                CashExchangeId = CType(db.ExecuteScalar(command, transaction), Integer)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed; a passed transaction's
			' connection belongs to the caller and must stay open until it commits or rolls back.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange) As Integer
		' Nothing for criteria makes the full overload fall back to the key-based WHERE clause
		' using the entity's CashExchangeId.
		Dim rowsAffected As Integer = Update(x_cashexchange, Nothing, Nothing, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(x_cashexchange, Nothing, transaction, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(x_cashexchange, Nothing, transaction, connectionStringName)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, criteria As String) As Integer
		Dim rowsAffected As Integer = Update(x_cashexchange, criteria, Nothing, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, criteria As String, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(x_cashexchange, criteria, Nothing, connectionStringName)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, criteria As String, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(x_cashexchange, criteria, transaction, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the x_CashExchange table.
	''' </summary>
	Public Shared Function Update(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand
		Dim commandText As StringBuilder = New StringBuilder()

		' Only properties that have a value become SET clauses, so a property left as Nothing
		' keeps its column unchanged; for example CashierId = 5 and AmountOfExchange = 10 with the
		' rest Nothing yields CashierId = @CashierId, AmountOfExchange = @AmountOfExchange.
		If x_cashexchange.CashierId.HasValue Then
			' A comma is added only when an earlier clause was already written, so the list never
			' starts with a comma.
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("CashierId = {0}", db.BuildParameterName("CashierId")))
		End If
		If x_cashexchange.TreasuryId.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("TreasuryId = {0}", db.BuildParameterName("TreasuryId")))
		End If
        If x_cashexchange.AmountOfExchange.HasValue Then
            If Not String.IsNullOrEmpty(commandText.ToString()) Then
                commandText.Append(", ")
            End If
            commandText.Append(String.Format("AmountOfExchange = {0}", db.BuildParameterName("AmountOfExchange")))
        End If
		If x_cashexchange.ExchangeDateTime.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("ExchangeDateTime = {0}", db.BuildParameterName("ExchangeDateTime")))
		End If
		If x_cashexchange.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
		End If
		If x_cashexchange.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
		End If
		If x_cashexchange.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
		End If
		If x_cashexchange.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(commandText.ToString()) Then
				commandText.Append(", ")
			End If
			commandText.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
		End If

		' With no property set there is nothing to update, so the method returns 0 without running
		' any SQL.
		If commandText.Length = 0 Then
			Return 0
		End If

		' Empty criteria targets the single row whose key is the entity's CashExchangeId;
		' otherwise criteria is appended verbatim as the WHERE text, the entity's key is ignored,
		' and several rows may be updated.
		If String.IsNullOrEmpty(criteria) Then
			commandText.Append(String.Format("  where  CashExchangeId = {0}", db.BuildParameterName("CashExchangeId")))
		Else
			commandText.Append(String.Format(" where {0}", criteria))
		End If

		' The UPDATE prefix is inserted last because the comma logic and the zero-length test
		' above rely on the builder holding only the SET clauses.
		commandText.Insert(0, "update x_CashExchange set ")

		command = db.GetSqlStringCommand(commandText.ToString())
		' Parameters are added under the same HasValue conditions as the SET clauses, so every
		' placeholder in the text gets a matching parameter.
		If x_cashexchange.CashierId.HasValue Then
			' Int32.MinValue is the sentinel for clearing a column: it is sent as DBNull so the
			' column becomes NULL instead of being skipped; Decimal.MinValue and DateTime.MinValue
			' play the same role for the fields below.
			If x_cashexchange.CashierId.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CashierId"), DbType.Int32, x_cashexchange.CashierId)
			End If
		End If

		If x_cashexchange.TreasuryId.HasValue Then
			If x_cashexchange.TreasuryId.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("TreasuryId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("TreasuryId"), DbType.Int32, x_cashexchange.TreasuryId)
			End If
		End If
		If x_cashexchange.AmountOfExchange.HasValue Then
			If x_cashexchange.AmountOfExchange.Value = [Decimal].MinValue Then
				db.AddInParameter(command, db.BuildParameterName("AmountOfExchange"), DbType.[Decimal], DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("AmountOfExchange"), DbType.[Decimal], x_cashexchange.AmountOfExchange)
			End If
		End If
		If x_cashexchange.ExchangeDateTime.HasValue Then
			If x_cashexchange.ExchangeDateTime.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("ExchangeDateTime"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("ExchangeDateTime"), DbType.DateTime, x_cashexchange.ExchangeDateTime)
			End If
		End If
		If x_cashexchange.CreatedBy.HasValue Then
			If x_cashexchange.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashexchange.CreatedBy)
			End If
		End If
		If x_cashexchange.CreatedOn.HasValue Then
			If x_cashexchange.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashexchange.CreatedOn)
			End If
		End If
		If x_cashexchange.LastModifiedBy.HasValue Then
			If x_cashexchange.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashexchange.LastModifiedBy)
			End If
		End If
		If x_cashexchange.LastModifiedOn.HasValue Then
			If x_cashexchange.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashexchange.LastModifiedOn)
			End If
		End If

		' The key parameter is needed only when the default WHERE clause was built; custom
		' criteria contain no placeholder for it.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(command, db.BuildParameterName("CashExchangeId"), DbType.Int32, x_cashexchange.CashExchangeId)
		End If

		Try
			If transaction Is Nothing Then
				' rowsAffected is the count reported by the database, which is 0 when the key or
				' criteria matches no row.
				rowsAffected = db.ExecuteNonQuery(command)
			Else
				rowsAffected = db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(x_cashexchange As Pelravia.Bank.Model.x_CashExchange) As Integer
		Dim rowsAffected As Integer = Delete(x_cashexchange, Nothing, Nothing, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(x_cashexchange, Nothing, transaction, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(x_cashexchange, Nothing, transaction, connectionStringName)

		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(criteria As String) As Integer
		' No entity is passed here, so criteria must be non-empty; with empty criteria the full
		' overload reads the key from the entity.
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	'''  Deletes a record from the x_CashExchange table.
	''' </summary>
	Public Shared Function Delete(x_cashexchange As Pelravia.Bank.Model.x_CashExchange, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand
		Dim commandText As StringBuilder = New StringBuilder()
		commandText.AppendFormat("delete from x_CashExchange")
		' Empty criteria deletes by the entity's CashExchangeId and so requires a non-Nothing
		' entity; otherwise criteria is used verbatim as the WHERE text and may delete many rows.
		If String.IsNullOrEmpty(criteria) Then
			commandText.AppendFormat(" where CashExchangeId =  {0}", db.BuildParameterName("CashExchangeId"))
		Else
			commandText.AppendFormat(" where {0}", criteria)
		End If

		command = db.GetSqlStringCommand(commandText.ToString())
		' This parameter pairs with the placeholder that only the empty-criteria branch writes
		' into the text.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(command, db.BuildParameterName("CashExchangeId"), DbType.Int32, x_cashexchange.CashExchangeId)
		End If

		Try
			If transaction Is Nothing Then
				rowsAffected = db.ExecuteNonQuery(command)
			Else
				rowsAffected = db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		Return rowsAffected
	End Function

	''' <summary>
	''' Retrieves records from the x_CashExchange table that match the criteria.
	''' </summary>
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_CashExchange)
		Dim x_cashexchangeList As List(Of x_CashExchange)
		' BuildList reads the select * result by column name, so the table must keep all nine
		' mapped columns.
		Dim sqlQuery As String = "select * from x_CashExchange"

		' Empty criteria returns every row; otherwise the text is appended unchanged after WHERE,
		' so "TreasuryId = 3" gives select * from x_CashExchange where TreasuryId = 3.
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += (" where " & criteria)
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			' The reader is fully consumed by BuildList before the Finally block closes it, and
			' the Finally block also closes it when mapping throws.
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			x_cashexchangeList = BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try

		Return x_cashexchangeList
	End Function

	''' <summary>
	''' Retrieves all records from the x_CashExchange table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of x_CashExchange)
		' Both empty strings mean no filter and the default connection string, returning every
		' row.
		Dim x_cashexchangeList As List(Of x_CashExchange) = Retrieve(String.Empty, String.Empty)

		Return x_cashexchangeList
	End Function

	''' <summary>
	''' Retrieves records from the x_CashExchange table that match the criteria.
	''' </summary>
	Public Shared Function Retrieve(criteria As String) As List(Of x_CashExchange)
		Dim x_cashexchangeList As List(Of x_CashExchange) = Retrieve(criteria, String.Empty)

		Return x_cashexchangeList
	End Function

	''' <summary>
	''' Retrieves a record from the x_CashExchange table by its primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(cashexchangeid As Integer, connectionStringName As String) As x_CashExchange
        ' The integer key is formatted into the criteria, so 7 gives CashExchangeId = 7; Nothing
        ' is returned when no row matches, otherwise the first row of the list.
        Dim x_cashexchangeList As List(Of x_CashExchange) = Retrieve(String.Format("CashExchangeId = {0}", cashexchangeid), connectionStringName)
		If x_cashexchangeList.Count = 0 Then
			Return Nothing
		End If
		Return x_cashexchangeList(0)
	End Function

	''' <summary>
	''' Retrieves a record from the x_CashExchange table by its primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(cashexchangeid As Integer) As x_CashExchange
		' String.Empty selects the default connection string configured through ConfigManager.
		Dim cashExchange As x_CashExchange = RetrieveByKey(cashexchangeid, String.Empty)

		Return cashExchange
	End Function
#End Region
#Region "Helper Methods"
	''' <summary>
	''' Builds a list of x_CashExchange table records from a data reader.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_CashExchange)
		Dim x_cashexchangeList As List(Of x_CashExchange) = New List(Of x_CashExchange)()

		' Each Read advances one row, and a new object is created for each row, so list entries
		' never share an instance.
		While dataReader.Read()
			Dim cashExchange As x_CashExchange = New x_CashExchange()

			' A column holding DBNull is skipped, leaving that property as the freshly constructed
			' object has it; a column missing from the result makes the reader's indexer throw.
			If Not IsDBNull(dataReader("CashExchangeId")) Then
                cashExchange.CashExchangeId = CType(dataReader("CashExchangeId"), Integer?)
			End If
			If Not IsDBNull(dataReader("CashierId")) Then
				cashExchange.CashierId = CType(dataReader("CashierId"), Integer?)
			End If
			If Not IsDBNull(dataReader("TreasuryId")) Then
				cashExchange.TreasuryId = CType(dataReader("TreasuryId"), Integer?)
			End If
			If Not IsDBNull(dataReader("AmountOfExchange")) Then
				cashExchange.AmountOfExchange = CType(dataReader("AmountOfExchange"), Decimal?)
			End If
			If Not IsDBNull(dataReader("ExchangeDateTime")) Then
				cashExchange.ExchangeDateTime = CType(dataReader("ExchangeDateTime"), DateTime?)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				cashExchange.CreatedBy = CType(dataReader("CreatedBy"), Integer?)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				cashExchange.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				cashExchange.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				cashExchange.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)
			End If

			x_cashexchangeList.Add(cashExchange)
		End While

		Return x_cashexchangeList
	End Function
	''' <summary>
	''' Builds a list of x_CashExchange table records from a DataTable .
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_CashExchange)
		' An empty table returns Nothing rather than an empty list, so callers must check for
		' Nothing before iterating.
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim x_cashexchangeList As List(Of x_CashExchange) = New List(Of x_CashExchange)()

			Dim dr As DataRow

			' This first instance only supplies the property list, fetched once for all rows; each
			' row below gets its own new object.
			Dim cashExchange As x_CashExchange = New x_CashExchange()
			Dim propertyInfos() As Reflection.PropertyInfo = cashExchange.[GetType]().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				cashExchange = New x_CashExchange()

				' Every public property of x_CashExchange needs a same-named column in dt, or
				' dr(pInfo.Name) throws; DBNull cells become Nothing, and other values are
				' assigned as stored, so column types must fit the property types.
				For Each pInfo As Reflection.PropertyInfo In propertyInfos
					If dr(pInfo.Name) Is DBNull.Value Then
                        pInfo.SetValue(cashExchange, Nothing, Nothing)
					Else
						pInfo.SetValue(cashExchange, dr(pInfo.Name), Nothing)
					End If
				Next

				x_cashexchangeList.Add(cashExchange)
			Next
			cashExchange = Nothing
			propertyInfos = Nothing
			Return x_cashexchangeList
		End If
	End Function

	''' <summary>
	''' Builds a x_CashExchange DataTable from a List of x_CashExchange.
	''' </summary>
	Public Shared Function ToDataTable(x_cashexchangeList As List(Of x_CashExchange)) As DataTable
		' An empty list returns Nothing rather than an empty table, and the column set is taken
		' from the first item's runtime type.
		If x_cashexchangeList.Count = 0 Then
			Return Nothing
		Else
			Dim dr As DataRow

			Dim propertyInfos() As Reflection.PropertyInfo = x_cashexchangeList(0).[GetType]().GetProperties()
			Dim dt As DataTable = New DataTable()

			Dim i As Integer = 0

			While i < propertyInfos.Length
				Dim pInfo As Reflection.PropertyInfo = propertyInfos(i)
				' DataColumn cannot hold Nullable types, so a generic property type is reduced to
				' its type argument: System.Nullable`1[System.Int32] becomes System.Int32 by
				' keeping the text from the first bracket and removing both brackets, then
				' resolving it without throwing and ignoring case.
				If pInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
				End If
				i += 1
			End While
			i = 0

			While i < x_cashexchangeList.Count
				Dim cashExchange As x_CashExchange = x_cashexchangeList(i)
				dr = dt.NewRow()

				For Each pInfo As Reflection.PropertyInfo In propertyInfos
					' A Nothing property value is stored as DBNull.Value, the form a DataRow uses
					' for an empty cell; any other value is stored as returned by the property.
					If pInfo.GetValue(cashExchange, Nothing) Is Nothing Then
						dr(pInfo.Name) = DBNull.Value
					Else
						dr(pInfo.Name) = pInfo.GetValue(cashExchange, Nothing)
					End If
				Next

				dt.Rows.Add(dr)
				i += 1
			End While

			dr = Nothing
			propertyInfos = Nothing
			Return dt
		End If
	End Function
#End Region
End Class

End Namespace
