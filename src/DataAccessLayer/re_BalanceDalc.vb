Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is responsible for all the database communication for the table 're_Balance'
	''' </summary>
	Public Class re_BalanceDalc

		''' <summary>
		''' Every Insert overload funnels into the four-argument Insert. Overloads without a ByRef
		''' id pass a local variable, so the generated key is discarded, while the ByRef overloads
		''' receive it. An empty connection name selects the configured default database.
		''' </summary>
		Public Shared Sub Insert(re_balance As re_Balance)
			Dim Id As Integer = 0
			Insert(re_balance, Nothing, String.Empty, Id)
		End Sub

		Public Shared Sub Insert(re_balance As re_Balance, connectionStringName As String)
			Dim Id As Integer = 0
			Insert(re_balance, Nothing, connectionStringName, Id)
		End Sub

		Public Shared Sub Insert(re_balance As re_Balance, ByRef BalanceId As Integer)
			Insert(re_balance, Nothing, [String].Empty, BalanceId)
		End Sub

		Public Shared Sub Insert(re_balance As re_Balance, connectionStringName As String, ByRef BalanceId As Integer)
			Insert(re_balance, Nothing, connectionStringName, BalanceId)
		End Sub

		''' <summary>
		''' Even with a transaction, a Database object is still created from the connection name.
		''' The statement itself runs on the transaction's connection, which the caller owns and
		''' must commit or roll back.
		''' </summary>
		Public Shared Sub Insert(re_balance As re_Balance, transaction As DbTransaction, ByRef BalanceId As Integer)
			Insert(re_balance, transaction, [String].Empty, BalanceId)
		End Sub

		Public Shared Sub Insert(re_balance As re_Balance, transaction As DbTransaction, connectionStringName As String)
			Dim Id As Integer = 0
			Insert(re_balance, transaction, connectionStringName, Id)
		End Sub

		Public Shared Sub Insert(re_balance As re_Balance, transaction As DbTransaction)
			Dim Id As Integer = 0
			Insert(re_balance, transaction, [String].Empty, Id)
		End Sub

		''' <summary>
		''' Creates the Database, builds a parameterized INSERT for nine columns and runs it as a
		''' scalar query. BalanceId is not in the column list, so the database supplies it, and it
		''' is written back through the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(re_balance As re_Balance, transaction As DbTransaction, connectionStringName As String, ByRef BalanceId As Integer)

			Dim db As Database

			' Nothing or an empty name falls back to ConfigManager.ConnectionStringName. Update,
			' Delete and Retrieve repeat this same rule.
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand

			Dim sql As New StringBuilder()
			sql.Append("insert into re_Balance(")
			' The column list and the values list below must stay in the same order, because each
			' position is matched by position. The parameters are attached by name through
			' BuildParameterName, which adds the provider's prefix, such as "@AccountId" for SQL
			' Server.
			sql.Append("[AccountId], [ReconciliationDate], [OurLedgerAmount], [TheirLedgerAmount], [IsOpening], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
			sql.Append([String].Format("{0}", db.BuildParameterName("AccountId")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("ReconciliationDate")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("OurLedgerAmount")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("TheirLedgerAmount")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("IsOpening")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("CreatedBy")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("CreatedOn")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("LastModifiedBy")))
			sql.Append([String].Format(", {0}", db.BuildParameterName("LastModifiedOn")))
			sql.Append(")")
			' scope_identity() returns the identity value created by this insert as the only
			' scalar result. For example, a new row given identity 42 comes back boxed, and CInt
			' turns it into BalanceId = 42.
			sql.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sql.ToString())

			Dim paramValue As Object

			' A property that is Nothing is written as DBNull, so the column stores NULL. Here
			' only the dates also treat their MinValue as NULL; the integers and decimals are
			' written as they are, even at MinValue.
			If re_balance.AccountId IsNot Nothing Then
				paramValue = re_balance.AccountId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, paramValue)


			' A date equal to DateTime.MinValue counts as unset and is stored as NULL, the same as
			' Nothing.
			If re_balance.ReconciliationDate IsNot Nothing AndAlso re_balance.ReconciliationDate.Value <> DateTime.MinValue Then
				paramValue = re_balance.ReconciliationDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ReconciliationDate"), System.Data.DbType.DateTime, paramValue)


			If re_balance.OurLedgerAmount IsNot Nothing Then
				paramValue = re_balance.OurLedgerAmount
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("OurLedgerAmount"), System.Data.DbType.Decimal, paramValue)


			If re_balance.TheirLedgerAmount IsNot Nothing Then
				paramValue = re_balance.TheirLedgerAmount
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("TheirLedgerAmount"), System.Data.DbType.Decimal, paramValue)


			' IsOpening has no sentinel value. Nothing becomes NULL, and any Boolean is stored as
			' given.
			If re_balance.IsOpening IsNot Nothing Then
				paramValue = re_balance.IsOpening
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("IsOpening"), System.Data.DbType.Boolean, paramValue)


			If re_balance.CreatedBy IsNot Nothing Then
				paramValue = re_balance.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, paramValue)


			If re_balance.CreatedOn IsNot Nothing AndAlso re_balance.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = re_balance.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, paramValue)


			If re_balance.LastModifiedBy IsNot Nothing Then
				paramValue = re_balance.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, paramValue)


			If re_balance.LastModifiedOn IsNot Nothing AndAlso re_balance.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = re_balance.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, paramValue)

			' Without a transaction, Enterprise Library opens and closes its own connection for
			' the call. With a transaction, the command runs on that transaction's connection.
			Try

				If transaction Is Nothing Then
					BalanceId = CInt(db.ExecuteScalar(cmd))
				Else
					BalanceId = CInt(db.ExecuteScalar(cmd, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed, so a caller's
				' transaction connection stays open for its later commands. The Nothing and State
				' checks allow for a connection that was never attached or was already closed.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' The Update overloads pass Nothing criteria unless one is given. In that case, the row is
		''' matched by re_balance.BalanceId.
		''' </summary>
		Public Shared Function Update(re_balance As re_Balance) As Integer
			Return Update(re_balance, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(re_balance As re_Balance, transaction As DbTransaction) As Integer
			Return Update(re_balance, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(re_balance As re_Balance, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(re_balance, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(re_balance As re_Balance, criteria As String) As Integer
			Return Update(re_balance, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		'''  This method updates record in the 're_Balance' table.
		''' </summary>
		''' <param name="re_balance">Model of type, re_Balance class</param>
		Public Shared Function Update(re_balance As re_Balance, criteria As String, connectionStringName As String) As Integer
			Return Update(re_balance, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(re_balance As re_Balance, criteria As String, transaction As DbTransaction) As Integer
			Return Update(re_balance, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		'''  This method updates record in the 're_Balance' table.
		''' </summary>
		''' <param name="re_balance">Model of type, re_Balance class</param>
		''' <param name="transaction">Tranasaction Object</param>
		''' <param name="connectionStringName">Name of the connection</param>
		Public Shared Function Update(re_balance As re_Balance, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			' Builds the SET list only from properties that are not Nothing, so Nothing means
			' "leave this column unchanged" rather than "set it to NULL". To store NULL, a caller
			' sets the MinValue sentinel. Returns the affected row count.
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			Dim sql As New StringBuilder()

			' A comma goes in only when the builder already holds text, so the first assigned
			' column has no separator before it. For example, with only OurLedgerAmount and
			' IsOpening set, the list is "OurLedgerAmount = @OurLedgerAmount, IsOpening =
			' @IsOpening".
			If re_balance.AccountId IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If re_balance.ReconciliationDate IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("ReconciliationDate = {0}", db.BuildParameterName("ReconciliationDate"))
			End If

			If re_balance.OurLedgerAmount IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("OurLedgerAmount = {0}", db.BuildParameterName("OurLedgerAmount"))
			End If

			If re_balance.TheirLedgerAmount IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("TheirLedgerAmount = {0}", db.BuildParameterName("TheirLedgerAmount"))
			End If

			If re_balance.IsOpening IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("IsOpening = {0}", db.BuildParameterName("IsOpening"))
			End If

			If re_balance.CreatedBy IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If re_balance.CreatedOn IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If re_balance.LastModifiedBy IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If re_balance.LastModifiedOn IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' With every property Nothing there is nothing to set. The method returns 0 without
			' touching the database, the same value as when no row matches.
			If sql.Length = 0 Then
				Return 0
			End If

			' With empty criteria, exactly the row whose BalanceId matches is targeted. Otherwise
			' the criteria text is placed verbatim after "where", must use the table's column
			' names, and may match many rows.
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  BalanceId = {0}", db.BuildParameterName("BalanceId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			' The prefix goes in last so the emptiness test above sees only the SET list. A result
			' looks like "update re_Balance set AccountId = @AccountId  where  BalanceId =
			' @BalanceId".
			sql.Insert(0, "update re_Balance set ")
			cmd = db.GetSqlStringCommand(sql.ToString())

			' Parameters are added under the same Nothing tests as the SET clause, so each
			' placeholder gets exactly one parameter. Changing one condition without the other
			' leaves a placeholder unbound or a parameter unused. An AccountId of Int32.MinValue
			' binds DBNull and sets the column to NULL.
			If re_balance.AccountId IsNot Nothing Then
				If re_balance.AccountId.Value = [Int32].MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, re_balance.AccountId)
				End If
			End If

			If re_balance.ReconciliationDate IsNot Nothing Then
				If re_balance.ReconciliationDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ReconciliationDate"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ReconciliationDate"), System.Data.DbType.DateTime, re_balance.ReconciliationDate)
				End If
			End If

			' Decimal.MinValue is the sentinel for the amounts. For example, OurLedgerAmount =
			' Decimal.MinValue writes NULL, while 0D writes zero.
			If re_balance.OurLedgerAmount IsNot Nothing Then
				If re_balance.OurLedgerAmount.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("OurLedgerAmount"), System.Data.DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("OurLedgerAmount"), System.Data.DbType.Decimal, re_balance.OurLedgerAmount)
				End If
			End If

			If re_balance.TheirLedgerAmount IsNot Nothing Then
				If re_balance.TheirLedgerAmount.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("TheirLedgerAmount"), System.Data.DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("TheirLedgerAmount"), System.Data.DbType.Decimal, re_balance.TheirLedgerAmount)
				End If
			End If

			' With no sentinel here, Update cannot set IsOpening to NULL. A value that is present
			' always writes true or false.
			If re_balance.IsOpening IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("IsOpening"), System.Data.DbType.Boolean, re_balance.IsOpening)
			End If

			If re_balance.CreatedBy IsNot Nothing Then
				If re_balance.CreatedBy.Value = [Int32].MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, re_balance.CreatedBy)
				End If
			End If

			If re_balance.CreatedOn IsNot Nothing Then
				If re_balance.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, re_balance.CreatedOn)
				End If
			End If

			If re_balance.LastModifiedBy IsNot Nothing Then
				If re_balance.LastModifiedBy.Value = [Int32].MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, re_balance.LastModifiedBy)
				End If
			End If

			If re_balance.LastModifiedOn IsNot Nothing Then
				If re_balance.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, re_balance.LastModifiedOn)
				End If
			End If

			' BalanceId is bound only when the WHERE clause refers to it. When criteria are given,
			' the model's BalanceId is ignored.
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("BalanceId"), System.Data.DbType.Int32, re_balance.BalanceId)
			End If

			Dim result As Integer
			Try
				' The connection is handled the same way as in Insert: Enterprise Library manages
				' its own connection, or the caller's transaction connection is used.
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(cmd)
				Else
					result = db.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

			Return result
		End Function


		''' <summary>
		''' The model-based Delete overloads delete the single row with the model's BalanceId. The
		''' criteria-only overloads pass Nothing for the model, so their criteria must be non-empty.
		''' </summary>
		Public Shared Function Delete(re_balance As re_Balance) As Integer
			Return Delete(re_balance, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(re_balance As re_Balance, transaction As DbTransaction) As Integer
			Return Delete(re_balance, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(re_balance As re_Balance, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(re_balance, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deleted records from the 're_Balance' table according to the specified arguments
		''' </summary>
		''' <param name="re_balance">Model of type, re_Balance class</param>
		''' <param name="transaction">Tranasaction object</param>
		''' <param name="connectionStringName">Name of the connection</param>
		Public Shared Function Delete(re_balance As re_Balance, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			' Runs a single DELETE and returns the number of rows removed, which is 0 when nothing
			' matched.
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			Dim sql As New StringBuilder()
			sql.AppendFormat("delete from re_Balance")
			' Empty criteria removes only the row with the bound BalanceId. Non-empty criteria is
			' appended verbatim and removes every row it matches.
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where BalanceId =  {0}", db.BuildParameterName("BalanceId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			cmd = db.GetSqlStringCommand(sql.ToString())

			If [String].IsNullOrEmpty(criteria) Then
				' This is the only place the model is read, so re_balance must not be Nothing when
				' criteria is empty.
				db.AddInParameter(cmd, db.BuildParameterName("BalanceId"), System.Data.DbType.Int32, re_balance.BalanceId)
			End If

			Dim result As Integer

			Try
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(cmd)
				Else
					result = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

			Return result
		End Function

		''' <summary>
		''' Runs "select * from re_Balance", adding a where clause only when criteria is non-empty,
		''' so empty criteria returns the whole table. The criteria is plain SQL text with no
		''' parameters.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of re_Balance)
			Dim sql As String = "select * from re_Balance"

			If Not [String].IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If

			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' ExecuteReader returns an IDataReader. The cast gives BuildList the DbDataReader
				' it expects.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

				' Returning inside Try still runs the Finally block after BuildList has read every
				' row. That block closes the reader even if a conversion in BuildList throws.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of re_Balance)
			Return Retrieve(String.Empty, String.Empty)

		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of re_Balance)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' The key is formatted into criteria text. For example, 42 gives "select * from re_Balance
		''' where BalanceId = 42". Returns the first row found, or Nothing when there is none.
		''' </summary>
		Public Shared Function RetrieveByKey(balanceid As Integer, connectionStringName As String) As re_Balance
			Dim re_balances As List(Of re_Balance) = Retrieve([String].Format("BalanceId = {0}", balanceid), connectionStringName)
			If re_balances.Count = 0 Then
				Return Nothing
			End If

			Return re_balances(0)
		End Function

		Public Shared Function RetrieveByKey(balanceid As Integer) As re_Balance
			Return RetrieveByKey(balanceid, String.Empty)
		End Function

		''' <summary>
		''' Builds one new re_Balance per row read. A NULL column leaves that property at its
		''' default, so nullable properties stay Nothing, which Update then reads as "unchanged".
		''' Each named column must exist in the result, and "select *" provides them.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of re_Balance)
			Dim re_balanceList As New List(Of re_Balance)()

			While dataReader.Read()
				Dim re_balance As New re_Balance()

				' Casting to Object makes IsNot a reference comparison against the single shared
				' DBNull.Value instance.
				If DirectCast(dataReader("BalanceId"), Object) IsNot DBNull.Value Then
					re_balance.BalanceId = CInt(dataReader("BalanceId"))
				End If

				If DirectCast(dataReader("AccountId"), Object) IsNot DBNull.Value Then
					re_balance.AccountId = CInt(dataReader("AccountId"))
				End If

				If DirectCast(dataReader("ReconciliationDate"), Object) IsNot DBNull.Value Then
					' CDate, CDec, CInt and CBool convert the boxed provider values into the
					' property types.
					re_balance.ReconciliationDate = CDate(dataReader("ReconciliationDate"))
				End If

				If DirectCast(dataReader("OurLedgerAmount"), Object) IsNot DBNull.Value Then
					re_balance.OurLedgerAmount = CDec(dataReader("OurLedgerAmount"))
				End If

				If DirectCast(dataReader("TheirLedgerAmount"), Object) IsNot DBNull.Value Then
					re_balance.TheirLedgerAmount = CDec(dataReader("TheirLedgerAmount"))
				End If

				If DirectCast(dataReader("IsOpening"), Object) IsNot DBNull.Value Then
					re_balance.IsOpening = CBool(dataReader("IsOpening"))
				End If

				If DirectCast(dataReader("CreatedBy"), Object) IsNot DBNull.Value Then
					re_balance.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If DirectCast(dataReader("CreatedOn"), Object) IsNot DBNull.Value Then
					re_balance.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If DirectCast(dataReader("LastModifiedBy"), Object) IsNot DBNull.Value Then
					re_balance.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If DirectCast(dataReader("LastModifiedOn"), Object) IsNot DBNull.Value Then
					re_balance.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				re_balanceList.Add(re_balance)
			End While

			Return re_balanceList
		End Function

		''' <summary>
		''' Returns Nothing, not an empty list, when the table has no rows. Every public property of
		''' re_Balance is filled from the column with the same name, so each property needs a
		''' matching column whose value type the property accepts; otherwise the indexer or SetValue
		''' throws.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of re_Balance)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim re_balanceList As New List(Of re_Balance)()
			' This first instance only supplies the property list. A fresh object is created for
			' each row.
			Dim re_balance As New re_Balance()
			Dim objectProperties As PropertyInfo() = re_balance.[GetType]().GetProperties()
			Dim dr As DataRow

			For i As Int32 = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)

				re_balance = New re_Balance()
				For Each pi As PropertyInfo In objectProperties

					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(re_balance, Nothing, Nothing)
					Else
						pi.SetValue(re_balance, dr(pi.Name), Nothing)
					End If

				Next

				re_balanceList.Add(re_balance)
			Next

			re_balance = Nothing
			objectProperties = Nothing

			Return re_balanceList
		End Function

		''' <summary>
		''' Returns Nothing for an empty list, and otherwise a table with one column per public
		''' property and one row per element, in list order. The column types come from the first
		''' element's properties.
		''' </summary>
		Public Shared Function ToDataTable(re_balanceList As List(Of re_Balance)) As DataTable

			If re_balanceList.Count = 0 Then
				Return Nothing
			End If

			Dim objectProperties As PropertyInfo() = re_balanceList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim dr As DataRow
			Dim re_balance As re_Balance
			Dim i As Int32 = 0

			While i < objectProperties.Length
				Dim column As PropertyInfo = objectProperties(i)

				' DataColumn does not accept Nullable(Of T), so the inner type is pulled from the
				' type's name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
				' stripped to "System.Int32", then resolved with Type.GetType(name, False, True),
				' which ignores case.
				If column.PropertyType.IsGenericType Then

					dt.Columns.Add(New DataColumn(column.Name, Type.GetType(column.PropertyType.ToString().Substring(column.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else

					dt.Columns.Add(New DataColumn(column.Name, column.PropertyType))
				End If
				i += 1
			End While

			For j As Int32 = 0 To re_balanceList.Count - 1
				re_balance = re_balanceList(j)

				dr = dt.NewRow()

				For Each pi As PropertyInfo In objectProperties

					' A property holding Nothing is stored as DBNull.Value, which is how a DataRow
					' represents a missing value.
					If pi.GetValue(re_balance, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(re_balance, Nothing)
					End If
				Next
				' A row is added only after every property column has been assigned, so the rows
				' keep the same order as the list.
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			objectProperties = Nothing

			Return dt
		End Function

	End Class
End Namespace
