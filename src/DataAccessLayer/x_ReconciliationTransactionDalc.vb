Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the x_ReconciliationTransaction table to and from x_ReconciliationTransaction
	''' objects through shared methods. Each method opens a Database from the Enterprise Library
	''' DatabaseFactory, builds a SQL string with named parameters and runs it. Every Insert, Update
	''' and Delete overload forwards to one full overload that takes the entity, an optional
	''' criteria string, an optional DbTransaction and an optional connection string name; an empty
	''' name falls back to ConfigManager.ConnectionStringName. Reads go through Retrieve, which runs
	''' a select and hands the open reader to BuildList to build objects column by column.
	''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over the
	''' model's public properties and matching them to columns by name. No state is kept between
	''' calls, and a caller who passes a transaction keeps its connection open and commits or rolls
	''' it back itself.
	''' </summary>
	Public Class x_ReconciliationTransactionDalc
''' <summary>
''' <para>Table: x_ReconciliationTransaction</para>
''' <para>PK: ReconciliationTransactionId</para>
''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction)
			' The local receives the new key and is then discarded, so this overload gives the
			' caller no way to learn the generated ReconciliationTransactionId; the overloads that
			' take it ByRef return it.
			Dim ReconciliationTransactionId As Integer = 0
			Insert(x_reconciliationtransaction, Nothing, String.Empty, ReconciliationTransactionId)
		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal connectionStringName As String)
			Dim ReconciliationTransactionId As Integer = 0
			Insert(x_reconciliationtransaction, Nothing, connectionStringName, ReconciliationTransactionId)
		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByRef ReconciliationTransactionId As Integer)
			Insert(x_reconciliationtransaction, Nothing, String.Empty, ReconciliationTransactionId)
		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal connectionStringName As String, ByRef ReconciliationTransactionId As Integer)
			Insert(x_reconciliationtransaction, Nothing, connectionStringName, ReconciliationTransactionId)
		End Sub

		''' <summary>
		''' An empty connection name here opens the default database, so the transaction passed in
		''' should belong to a connection on that same database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction, ByRef ReconciliationTransactionId As Integer)
			Insert(x_reconciliationtransaction, transaction, String.Empty, ReconciliationTransactionId)
		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ReconciliationTransactionId As Integer = 0
			Insert(x_reconciliationtransaction, transaction, connectionStringName, ReconciliationTransactionId)
		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction)
			Dim ReconciliationTransactionId As Integer = 0
			Insert(x_reconciliationtransaction, transaction, String.Empty, ReconciliationTransactionId)
		End Sub

		''' <summary>
		''' Every overload above reaches this core insert. All ten data columns are always written,
		''' and a missing nullable value is sent as NULL rather than left out, so a column default
		''' in the table never applies through this path. ReconciliationTransactionId is not in the
		''' column list: the database generates it and the value comes back through scope_identity.
		''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReconciliationTransactionId As Integer)
			Dim db As Database

			' A null or empty name both select the configured default connection; any other name
			' must exist in configuration for CreateDatabase to succeed.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand
			Dim paramValue As Object

			Dim builder As New StringBuilder()
			builder.Append("insert into x_ReconciliationTransaction(")
			' The values list is positional, so the column order here must match the order of the
			' parameter placeholders appended below.
			builder.Append("[LedgerId], [ReconciliationFlag], [VerificationFlag], [ReconciliationDate], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			builder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, and the parameter added
			' later must use the same built name for the placeholder to bind.
			builder.AppendFormat("{0}", db.BuildParameterName("LedgerId"))
			builder.AppendFormat(", {0}", db.BuildParameterName("ReconciliationFlag"))
			builder.AppendFormat(", {0}", db.BuildParameterName("VerificationFlag"))
			builder.AppendFormat(", {0}", db.BuildParameterName("ReconciliationDate"))
			builder.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
			builder.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
			builder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			builder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			builder.Append(")")
			' The appended select makes the batch return the identity generated in this scope.
			' ExecuteScalar reads it as the first column of the first row, and CType converts it
			' to Integer.
			builder.Append(" select scope_identity()")


			dbCommand = db.GetSqlStringCommand(builder.ToString())

			' Unlike Update, this method translates no sentinel values: a LedgerId of
			' Integer.MinValue is stored as that number, and only a missing value becomes NULL.
			' The same pattern repeats for each column below.
			If x_reconciliationtransaction.LedgerId.HasValue Then
				paramValue = x_reconciliationtransaction.LedgerId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, paramValue)

			If x_reconciliationtransaction.ReconciliationFlag.HasValue Then
				paramValue = x_reconciliationtransaction.ReconciliationFlag
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationFlag"), DbType.Boolean, paramValue)

			If x_reconciliationtransaction.VerificationFlag.HasValue Then
				paramValue = x_reconciliationtransaction.VerificationFlag
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("VerificationFlag"), DbType.Boolean, paramValue)

			If x_reconciliationtransaction.ReconciliationDate.HasValue Then
				paramValue = x_reconciliationtransaction.ReconciliationDate
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationDate"), DbType.DateTime, paramValue)

			If x_reconciliationtransaction.EnteredBy.HasValue Then
				paramValue = x_reconciliationtransaction.EnteredBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

			If x_reconciliationtransaction.PassedBy.HasValue Then
				paramValue = x_reconciliationtransaction.PassedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

			If x_reconciliationtransaction.CreatedBy.HasValue Then
				paramValue = x_reconciliationtransaction.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If x_reconciliationtransaction.CreatedOn.HasValue Then
				paramValue = x_reconciliationtransaction.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_reconciliationtransaction.LastModifiedBy.HasValue Then
				paramValue = x_reconciliationtransaction.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_reconciliationtransaction.LastModifiedOn.HasValue Then
				paramValue = x_reconciliationtransaction.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			' Without a transaction, the library runs the command on its own connection. With one,
			' the command joins the caller's connection and transaction, so the insert persists
			' only when the caller commits.
			Try
				If transaction Is Nothing Then
					ReconciliationTransactionId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					ReconciliationTransactionId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it. A caller's transaction
				' connection stays open so later commands in the same transaction can use it.
				If transaction Is Nothing Then
					If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

		''' <summary>
		''' Null criteria and transaction make the update target the row whose key equals the
		''' entity's ReconciliationTransactionId.
		''' </summary>
		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction) As Integer
			Update = Update(x_reconciliationtransaction, Nothing, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction) As Integer
			Update = Update(x_reconciliationtransaction, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Update = Update(x_reconciliationtransaction, Nothing, transaction, connectionStringName)

		End Function

		''' <summary>
		''' A non-empty criteria string replaces the key filter entirely, so the same values are
		''' written to every row it matches and the entity's key is ignored.
		''' </summary>
		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal criteria As String) As Integer
			Update = Update(x_reconciliationtransaction, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Update = Update(x_reconciliationtransaction, criteria, Nothing, connectionStringName)

		End Function

		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Update = Update(x_reconciliationtransaction, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' The core update builds a SET list only from fields that have a value, so a field left
		''' empty on the entity keeps its stored value instead of being cleared. To clear a column,
		''' the caller sets Integer.MinValue on an integer field or the default Date on a date
		''' field; those sentinels are sent as NULL. Boolean fields have no sentinel. Returns the
		''' number of rows affected.
		''' </summary>
		Public Shared Function Update(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand

			Dim builder As New StringBuilder()
			If x_reconciliationtransaction.LedgerId.HasValue Then
				' A separator is added only once something is already in the builder. Example:
				' with just LedgerId and PassedBy set, the text becomes "LedgerId = <LedgerId
				' param>, PassedBy = <PassedBy param>" with no leading comma.
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
			End If
			If x_reconciliationtransaction.ReconciliationFlag.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("ReconciliationFlag = {0}", db.BuildParameterName("ReconciliationFlag"))
			End If
			If x_reconciliationtransaction.VerificationFlag.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("VerificationFlag = {0}", db.BuildParameterName("VerificationFlag"))
			End If
			If x_reconciliationtransaction.ReconciliationDate.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("ReconciliationDate = {0}", db.BuildParameterName("ReconciliationDate"))
			End If
			If x_reconciliationtransaction.EnteredBy.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If
			If x_reconciliationtransaction.PassedBy.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If
			If x_reconciliationtransaction.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_reconciliationtransaction.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_reconciliationtransaction.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_reconciliationtransaction.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(builder.ToString()) Then
					builder.Append(", ")
				End If

				builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' With no fields set there is nothing to write, so no command is built or sent and the
			' method returns 0, the same result as an update that matched no rows.
			If builder.Length = 0 Then
				Return 0
			End If

			' The key placeholder is added only in this branch, matching the parameter check
			' before execution below. With criteria, the text is used verbatim after "where".
			If String.IsNullOrEmpty(criteria) Then
				builder.AppendFormat("  where  ReconciliationTransactionId = {0}", db.BuildParameterName("ReconciliationTransactionId"))
			Else
				builder.AppendFormat(" where {0}", criteria)
			End If

			' The statement head is prepended last because the SET list had to be built first to
			' know whether any update was needed.
			builder.Insert(0, "update x_ReconciliationTransaction set ")
			dbCommand = db.GetSqlStringCommand(builder.ToString())
			' Parameters are added under the same HasValue tests as the SET list, so each
			' placeholder in the text gets exactly one parameter. Example: LedgerId =
			' Integer.MinValue binds "LedgerId =" to DBNull and clears the column.
			If x_reconciliationtransaction.LedgerId.HasValue Then
				If x_reconciliationtransaction.LedgerId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, x_reconciliationtransaction.LedgerId)
				End If
			End If
			' Flags are written as given; False is a stored value here, not a request to clear.
			If x_reconciliationtransaction.ReconciliationFlag.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationFlag"), DbType.Boolean, x_reconciliationtransaction.ReconciliationFlag)
			End If
			If x_reconciliationtransaction.VerificationFlag.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("VerificationFlag"), DbType.Boolean, x_reconciliationtransaction.VerificationFlag)
			End If
			If x_reconciliationtransaction.ReconciliationDate.HasValue Then
				' Comparing with Nothing tests for the default Date value 01/01/0001 00:00:00,
				' which is sent as NULL; any other date is written as given.
				If x_reconciliationtransaction.ReconciliationDate.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationDate"), DbType.DateTime, x_reconciliationtransaction.ReconciliationDate)
				End If
			End If
			If x_reconciliationtransaction.EnteredBy.HasValue Then
				If x_reconciliationtransaction.EnteredBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_reconciliationtransaction.EnteredBy)
				End If
			End If
			If x_reconciliationtransaction.PassedBy.HasValue Then
				If x_reconciliationtransaction.PassedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_reconciliationtransaction.PassedBy)
				End If
			End If
			If x_reconciliationtransaction.CreatedBy.HasValue Then
				If x_reconciliationtransaction.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_reconciliationtransaction.CreatedBy)
				End If
			End If
			If x_reconciliationtransaction.CreatedOn.HasValue Then
				If x_reconciliationtransaction.CreatedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_reconciliationtransaction.CreatedOn)
				End If
			End If
			If x_reconciliationtransaction.LastModifiedBy.HasValue Then
				If x_reconciliationtransaction.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_reconciliationtransaction.LastModifiedBy)
				End If
			End If
			If x_reconciliationtransaction.LastModifiedOn.HasValue Then
				If x_reconciliationtransaction.LastModifiedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_reconciliationtransaction.LastModifiedOn)
				End If
			End If
			' This path requires a non-null entity whose ReconciliationTransactionId identifies
			' the row. If no row has that key, the result is 0.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationTransactionId"), DbType.Int32, x_reconciliationtransaction.ReconciliationTransactionId)
			End If

			' ExecuteNonQuery returns the affected row count, which is passed straight back to the
			' caller.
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
					If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function
		''' <summary>
		''' Deletes by the entity's key; ReconciliationTransactionId is the only value read from the
		''' entity.
		''' </summary>
		Public Shared Function Delete(ByVal x_reconciliationtransaction As x_ReconciliationTransaction) As Integer
			Delete = Delete(x_reconciliationtransaction, Nothing, Nothing, String.Empty)

		End Function

		Public Shared Function Delete(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction) As Integer
			Delete = Delete(x_reconciliationtransaction, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Delete(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Delete = Delete(x_reconciliationtransaction, Nothing, transaction, connectionStringName)

		End Function


		''' <summary>
		''' The criteria-only overloads pass Nothing for the entity. The core method reads the
		''' entity only when criteria is empty, so these overloads need a non-empty criteria string.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Delete = Delete(Nothing, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' The core delete removes the row whose key matches the entity when criteria is empty,
		''' otherwise every row matching the criteria text. Returns the number of rows removed, or 0
		''' when nothing matched.
		''' </summary>
		Public Shared Function Delete(ByVal x_reconciliationtransaction As x_ReconciliationTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand

			Dim builder As New StringBuilder()
			builder.AppendFormat("delete from x_ReconciliationTransaction")
			' One of the two inputs must be supplied: an empty criteria together with a Nothing
			' entity makes the key lookup below fail.
			If String.IsNullOrEmpty(criteria) Then
				builder.AppendFormat(" where ReconciliationTransactionId =  {0}", db.BuildParameterName("ReconciliationTransactionId"))
			Else
				builder.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(builder.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReconciliationTransactionId"), DbType.Int32, x_reconciliationtransaction.ReconciliationTransactionId)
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
					If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

		''' <summary>
		''' Empty criteria selects the whole table; otherwise the text is appended after "where" as
		''' written. All rows are read into memory before the method returns.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ReconciliationTransaction)

			Dim sql As String = "select * from x_ReconciliationTransaction"
			If Not String.IsNullOrEmpty(criteria) Then
				sql = sql + " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sql)

				' BuildList consumes the whole reader before the Finally block closes it, so the
				' returned list does not depend on the reader afterwards.
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex
			Finally
				' The check covers an exception thrown before the reader was assigned, and a
				' reader that is already closed.
				If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try

		End Function
		Public Shared Function Retrieve() As List(Of x_ReconciliationTransaction)
			Retrieve = Retrieve(String.Empty, String.Empty)

		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ReconciliationTransaction)
			Retrieve = Retrieve(criteria, String.Empty)

		End Function

		''' <summary>
		''' Builds the criteria "ReconciliationTransactionId = 42" for key 42 and returns the first
		''' match, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal reconciliationtransactionid As Integer, ByVal connectionStringName As String) As x_ReconciliationTransaction
			Dim x_reconciliationtransactionList As List(Of x_ReconciliationTransaction) = Retrieve(String.Format("ReconciliationTransactionId = {0}", reconciliationtransactionid), connectionStringName)

			If x_reconciliationtransactionList.Count = 0 Then
				Return Nothing
			Else
				Return x_reconciliationtransactionList(0)
			End If

		End Function

		Public Shared Function RetrieveByKey(ByVal reconciliationtransactionid As Integer) As x_ReconciliationTransaction
			Return RetrieveByKey(reconciliationtransactionid, String.Empty)
		End Function

		''' <summary>
		''' Creates one object per row. Columns are read by name, so each of the eleven names must
		''' be present in the result set or Item throws. A NULL column leaves the matching property
		''' unset.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ReconciliationTransaction)

			Dim x_reconciliationtransactionList As List(Of x_ReconciliationTransaction) = New List(Of x_ReconciliationTransaction)
			Dim x_reconciliationtransaction As x_ReconciliationTransaction

			While dataReader.Read()
				x_reconciliationtransaction = New x_ReconciliationTransaction
				' CType converts the boxed column value; a column whose type cannot convert to
				' Integer raises InvalidCastException.
				If (Not IsDBNull(dataReader.Item("ReconciliationTransactionId"))) Then
					x_reconciliationtransaction.ReconciliationTransactionId = CType(dataReader.Item("ReconciliationTransactionId"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("LedgerId"))) Then
					x_reconciliationtransaction.LedgerId = CType(dataReader.Item("LedgerId"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("ReconciliationFlag"))) Then
					x_reconciliationtransaction.ReconciliationFlag = CType(dataReader.Item("ReconciliationFlag"), Boolean)
				End If
				If (Not IsDBNull(dataReader.Item("VerificationFlag"))) Then
					x_reconciliationtransaction.VerificationFlag = CType(dataReader.Item("VerificationFlag"), Boolean)
				End If
				If (Not IsDBNull(dataReader.Item("ReconciliationDate"))) Then
					x_reconciliationtransaction.ReconciliationDate = CType(dataReader.Item("ReconciliationDate"), Date)
				End If
				If (Not IsDBNull(dataReader.Item("EnteredBy"))) Then
					x_reconciliationtransaction.EnteredBy = CType(dataReader.Item("EnteredBy"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("PassedBy"))) Then
					x_reconciliationtransaction.PassedBy = CType(dataReader.Item("PassedBy"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("CreatedBy"))) Then
					x_reconciliationtransaction.CreatedBy = CType(dataReader.Item("CreatedBy"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("CreatedOn"))) Then
					x_reconciliationtransaction.CreatedOn = CType(dataReader.Item("CreatedOn"), Date)
				End If
				If (Not IsDBNull(dataReader.Item("LastModifiedBy"))) Then
					x_reconciliationtransaction.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), Integer)
				End If
				If (Not IsDBNull(dataReader.Item("LastModifiedOn"))) Then
					x_reconciliationtransaction.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), Date)
				End If
				x_reconciliationtransactionList.Add(x_reconciliationtransaction)
			End While

			Return x_reconciliationtransactionList

		End Function
''' <summary>
''' Converts each DataTable row to an object by setting every public property from the column with
''' the same name. Returns Nothing rather than an empty list when the table has no rows, so callers
''' must test for Nothing.
''' </summary>
Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ReconciliationTransaction)
			If dt.Rows.Count = 0 Then
			Return Nothing
			End If
			Dim x_reconciliationtransactionList As List(Of x_ReconciliationTransaction) = New List(Of x_ReconciliationTransaction)
			Dim x_reconciliationtransaction As x_ReconciliationTransaction
			Dim dr As DataRow
			x_reconciliationtransaction = New x_ReconciliationTransaction
			' Properties are read once from a throwaway instance and reused for every row.
			Dim dataPropList As Reflection.PropertyInfo() = x_reconciliationtransaction.GetType.GetProperties()
			Dim i As Integer = 0
			While (i < dt.Rows.Count)
				dr = dt.Rows(i)
				x_reconciliationtransaction = New x_ReconciliationTransaction
				For Each _PropInfo As Reflection.PropertyInfo In dataPropList
					' Every public property needs a column with the same name, or DataRow.Item
					' throws, and the column value must be assignable to the property type. DBNull
					' becomes Nothing, which leaves a nullable property without a value.
					If (dr.Item(_PropInfo.Name) Is DBNull.Value) Then
						_PropInfo.SetValue(x_reconciliationtransaction, Nothing, Nothing)
					Else
						_PropInfo.SetValue(x_reconciliationtransaction, dr.Item(_PropInfo.Name), Nothing)
					End If
				Next

				x_reconciliationtransactionList.Add(x_reconciliationtransaction)

				i = (i + 1)
			End While
			x_reconciliationtransaction = Nothing
			dataPropList = Nothing
			Return x_reconciliationtransactionList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property of the first item and one row per
		''' item. Returns Nothing for an empty list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_reconciliationtransactionList As List(Of x_ReconciliationTransaction)) As DataTable
			If x_reconciliationtransactionList.Count = 0 Then
			Return Nothing
			End If
			' The schema comes from the first element's runtime type, so all items are expected to
			' share it.
			Dim dataPropList As Reflection.PropertyInfo() = (x_reconciliationtransactionList(0)).GetType.GetProperties()
			Dim dt As DataTable = New DataTable
			Dim i As Integer = 0
			Do While (i < dataPropList.Length)
				Dim dataProp As Reflection.PropertyInfo = dataPropList(i)
				  If dataProp.PropertyType.IsGenericType Then
					' For a generic property type, the element type name is cut out of its text
					' form. Example: "System.Nullable`1[System.Int32]" yields "System.Int32", so a
					' Nullable(Of Integer) property becomes an Int32 column. GetType is called
					' with throwOnError False and ignoreCase True.
					dt.Columns.Add(New DataColumn(dataProp.Name, System.Type.GetType(dataProp.PropertyType.ToString().Substring(dataProp.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				  Else
					dt.Columns.Add(New DataColumn(dataProp.Name, dataProp.PropertyType))
				  End If
				i = (i + 1)
			Loop
			i = 0
			Dim dr As DataRow
			Do While (i < x_reconciliationtransactionList.Count)
				Dim x_reconciliationtransaction As x_ReconciliationTransaction = x_reconciliationtransactionList.Item(i)
				dr = dt.NewRow

				For Each _PropInfo As Reflection.PropertyInfo In dataPropList
					' Nothing, including a nullable with no value once boxed, is stored as DBNull
					' so the typed column accepts it.
					If _PropInfo.GetValue(x_reconciliationtransaction, Nothing) Is Nothing Then
						dr.Item(_PropInfo.Name) = DBNull.Value
					Else
						dr.Item(_PropInfo.Name) = _PropInfo.GetValue(x_reconciliationtransaction, Nothing)
					End If

				Next
				' Each row is attached to the table only after all its properties are set.
				dt.Rows.Add(dr)

				i = (i + 1)
			Loop
			dr = Nothing
			dataPropList = Nothing
			Return dt
		End Function
	End Class
End Namespace
