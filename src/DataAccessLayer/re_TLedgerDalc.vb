Imports System
Imports System.Data
Imports System.Text
Imports System.reflection
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
	
	''' <summary>
	''' TLedgerDalc
	''' </summary>
	Public Class re_TLedgerDalc
		''' <summary>
		''' The Insert overloads all forward to the four-argument Insert. Overloads without a ByRef
		''' id pass a local that is dropped afterwards, so their callers never see the new key. An
		''' empty connection name selects the configured default.
		''' </summary>
		Public Shared Sub Insert(ByVal re_tledger As re_TLedger)
			Dim TLedgerId As Integer = 0
			Insert(re_tledger, Nothing, String.Empty, TLedgerId)
		End Sub
		Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal connectionStringName As String)
			Dim TLedgerId As Integer = 0
			Insert(re_tledger, Nothing, connectionStringName, TLedgerId)
		End Sub
    ''' <summary>
    ''' Use a ByRef overload when the caller needs the key the database generated for the new row;
    ''' it is written into TLedgerId once the insert succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByRef TLedgerId As Integer)
      Insert(re_tledger, Nothing, String.Empty, TLedgerId)
    End Sub
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal connectionStringName As String, ByRef TLedgerId As Integer)
      Insert(re_tledger, Nothing, connectionStringName, TLedgerId)
    End Sub
    ''' <summary>
    ''' Passing a transaction runs the insert inside the caller's unit of work, and the caller keeps
    ''' control of commit and rollback.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction, ByRef TLedgerId As Integer)
      Insert(re_tledger, transaction, String.Empty, TLedgerId)
    End Sub
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
      Dim TLedgerId As Integer = 0
      Insert(re_tledger, transaction, connectionStringName, TLedgerId)
    End Sub
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction)
      Dim TLedgerId As Integer = 0
      Insert(re_tledger, transaction, String.Empty, TLedgerId)
    End Sub
    ''' <summary>
    ''' Builds one parameterized insert for the fourteen data columns and runs it as a batch that
    ''' ends with a select of the new identity. ExecuteScalar reads that single value, and CInt
    ''' stores it in the ByRef TLedgerId. TLedgerId is never inserted; it only flows back from the
    ''' database.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TLedgerId As Integer)

			Dim database As Database
			' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so the
			' short overloads and explicit String.Empty callers reach the same database.
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As String = String.Empty
			Dim dbCommand As DbCommand

			Dim sql As New StringBuilder
			sql.Append("insert into re_TLedger(")
			' The column list and the placeholder list below must stay in the same order and
			' count, because SQL pairs them by position. Adding a column means touching both lists
			' and adding a matching AddInParameter call.
			sql.Append("[TransactionDate], [AccountId], [TransactionModeId], [TransactionTypeId], [InstrumentNumber], [InstrumentDate], [Narration], [TransactionAmount], [IsReconciled], [OLedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, for example
			' "@TransactionDate" on SQL Server. The same call is repeated for AddInParameter, so
			' placeholder and parameter names always agree.
			sql.AppendFormat("{0}", database.BuildParameterName("TransactionDate"))
			sql.AppendFormat(", {0}", database.BuildParameterName("AccountId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionModeId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionTypeId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("InstrumentNumber"))
			sql.AppendFormat(", {0}", database.BuildParameterName("InstrumentDate"))
			sql.AppendFormat(", {0}", database.BuildParameterName("Narration"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionAmount"))
			sql.AppendFormat(", {0}", database.BuildParameterName("IsReconciled"))
			sql.AppendFormat(", {0}", database.BuildParameterName("OLedgerId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sql.Append(")")

			' scope_identity returns the identity value created by this insert in the same batch
			' scope, so it is not affected by inserts made on other connections.
			sql.Append(" select scope_identity()")
			sqlCommand = sql.ToString()

			dbCommand = database.GetSqlStringCommand(sqlCommand)
			Dim dbParamValue As Object
			' Date fields treat both Nothing and DateTime.MinValue as "no value" and store NULL.
			' For example, an object whose CreatedOn was left at DateTime.MinValue inserts NULL
			' rather than year 1.
			If re_tledger.TransactionDate IsNot Nothing AndAlso re_tledger.TransactionDate.Value <> DateTime.MinValue Then
				dbParamValue = re_tledger.TransactionDate
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, dbParamValue)
			' Non-date fields are only checked for Nothing. Unlike in Update, an Int32.MinValue id
			' is sent as that number and not turned into NULL.
			If re_tledger.AccountId IsNot Nothing Then
				dbParamValue = re_tledger.AccountId
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, dbParamValue)
			If re_tledger.TransactionModeId IsNot Nothing Then
				dbParamValue = re_tledger.TransactionModeId
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionModeId"), DbType.Int32, dbParamValue)
			If re_tledger.TransactionTypeId IsNot Nothing Then
				dbParamValue = re_tledger.TransactionTypeId
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionTypeId"), DbType.Int32, dbParamValue)
			' For strings, only Nothing becomes NULL; an empty string is stored as an empty
			' string.
			If re_tledger.InstrumentNumber IsNot Nothing Then
				dbParamValue = re_tledger.InstrumentNumber
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentNumber"), DbType.String, dbParamValue)
			If re_tledger.InstrumentDate IsNot Nothing AndAlso re_tledger.InstrumentDate.Value <> DateTime.MinValue Then
				dbParamValue = re_tledger.InstrumentDate
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentDate"), DbType.DateTime, dbParamValue)
			If re_tledger.Narration IsNot Nothing Then
				dbParamValue = re_tledger.Narration
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Narration"), DbType.String, dbParamValue)
			If re_tledger.TransactionAmount IsNot Nothing Then
				dbParamValue = re_tledger.TransactionAmount
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, dbParamValue)
			If re_tledger.IsReconciled IsNot Nothing Then
				dbParamValue = re_tledger.IsReconciled
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("IsReconciled"), DbType.[Boolean], dbParamValue)
			If re_tledger.OLedgerId IsNot Nothing Then
				dbParamValue = re_tledger.OLedgerId
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("OLedgerId"), DbType.Int32, dbParamValue)
			If re_tledger.CreatedBy IsNot Nothing Then
				dbParamValue = re_tledger.CreatedBy
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, dbParamValue)
			If re_tledger.CreatedOn IsNot Nothing AndAlso re_tledger.CreatedOn.Value <> DateTime.MinValue Then
				dbParamValue = re_tledger.CreatedOn
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamValue)
			If re_tledger.LastModifiedBy IsNot Nothing Then
				dbParamValue = re_tledger.LastModifiedBy
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParamValue)
			If re_tledger.LastModifiedOn IsNot Nothing AndAlso re_tledger.LastModifiedOn.Value <> DateTime.MinValue Then
				dbParamValue = re_tledger.LastModifiedOn
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamValue)
			' Without a transaction, the Database object runs the command on a connection it
			' supplies itself. With a transaction, the command runs on the transaction's own
			' connection.
			Try
				If transaction Is Nothing Then
					TLedgerId = CInt(database.ExecuteScalar(dbCommand))
				Else
					TLedgerId = CInt(database.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection must stay open until the caller commits or rolls back.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
 
		End Sub

		''' <summary>
		''' Overloads that take no criteria pass Nothing, so the update targets the row whose
		''' TLedgerId matches the object's key.
		''' </summary>
		Public Shared Function Update(ByVal re_tledger As re_TLedger) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, Nothing, Nothing, String.Empty)
			Return rowsAffected
		End Function
		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, Nothing, transaction, String.Empty)
			Return rowsAffected
		End Function
		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, Nothing, transaction, connectionStringName)
			Return rowsAffected
		End Function
		''' <summary>
		''' Criteria overloads put the given text straight after "where". The update then applies to
		''' every matching row, and the object's TLedgerId is ignored.
		''' </summary>
		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal criteria As String) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, criteria, Nothing, String.Empty)
			Return rowsAffected
		End Function
		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, criteria, Nothing, connectionStringName)
			Return rowsAffected
		End Function

		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Update(re_tledger, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function

		''' <summary>
		''' Only properties that are not Nothing get a SET clause, so Nothing means "leave this
		''' column unchanged". A MinValue sentinel (DateTime, Int32 or Decimal) means "set this
		''' column to NULL". The clauses and their parameters are built by two passes that use
		''' identical conditions.
		''' </summary>
		Public Shared Function Update(ByVal re_tledger As re_TLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
 
			Dim rowsAffected As Integer = 0
			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As String = String.Empty
			Dim dbCommand As DbCommand
			Dim sql As New StringBuilder
			' A separator goes in front of every clause except the first. For example, with only
			' AccountId and Narration set, the buffer becomes "AccountId = @AccountId, Narration =
			' @Narration".
			If re_tledger.TransactionDate IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("TransactionDate = {0}", database.BuildParameterName("TransactionDate"))
			End If
			If re_tledger.AccountId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
			End If
			If re_tledger.TransactionModeId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("TransactionModeId = {0}", database.BuildParameterName("TransactionModeId"))
			End If
			If re_tledger.TransactionTypeId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("TransactionTypeId = {0}", database.BuildParameterName("TransactionTypeId"))
			End If
			If re_tledger.InstrumentNumber IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("InstrumentNumber = {0}", database.BuildParameterName("InstrumentNumber"))
			End If
			If re_tledger.InstrumentDate IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("InstrumentDate = {0}", database.BuildParameterName("InstrumentDate"))
			End If
			If re_tledger.Narration IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("Narration = {0}", database.BuildParameterName("Narration"))
			End If
			If re_tledger.TransactionAmount IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("TransactionAmount = {0}", database.BuildParameterName("TransactionAmount"))
			End If
			If re_tledger.IsReconciled IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("IsReconciled = {0}", database.BuildParameterName("IsReconciled"))
			End If
			If re_tledger.OLedgerId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("OLedgerId = {0}", database.BuildParameterName("OLedgerId"))
			End If
			If re_tledger.CreatedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If re_tledger.CreatedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If re_tledger.LastModifiedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If re_tledger.LastModifiedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			' If no property is set, there is nothing to update. The method returns 0 without
			' creating a command or touching the database.
			If sql.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is chosen by the TLedgerId placeholder, which gets its
			' parameter further down under the same test. With criteria, no key parameter is
			' added, so the text must stand on its own.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  TLedgerId = {0}", database.BuildParameterName("TLedgerId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is added only now, because the empty-buffer checks above
			' depend on the buffer holding nothing but SET clauses.
			sql.Insert(0, "update re_TLedger set ")
			sqlCommand = sql.ToString()

			dbCommand = database.GetSqlStringCommand(sqlCommand)
			' Each parameter is added under the same Nothing test as its SET clause, so every
			' placeholder gets exactly one parameter. DateTime.MinValue is sent as DBNull, so a
			' date can be cleared to NULL.
			If re_tledger.TransactionDate IsNot Nothing Then
				If re_tledger.TransactionDate.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, re_tledger.TransactionDate)
				End If
			End If
			' An AccountId of Int32.MinValue produces "AccountId = @AccountId" bound to DBNull,
			' which clears the column. Any other value, including 0, is written as given.
			If re_tledger.AccountId IsNot Nothing Then
				If re_tledger.AccountId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, re_tledger.AccountId)
				End If
			End If
			If re_tledger.TransactionModeId IsNot Nothing Then
				If re_tledger.TransactionModeId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionModeId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionModeId"), DbType.Int32, re_tledger.TransactionModeId)
				End If
			End If
			If re_tledger.TransactionTypeId IsNot Nothing Then
				If re_tledger.TransactionTypeId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionTypeId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionTypeId"), DbType.Int32, re_tledger.TransactionTypeId)
				End If
			End If
			' InstrumentNumber, Narration and IsReconciled have no sentinel. Any value that is not
			' Nothing is written, an empty string included, so these columns cannot be set to NULL
			' through Update.
			If re_tledger.InstrumentNumber IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentNumber"), DbType.String, re_tledger.InstrumentNumber)
			End If
			If re_tledger.InstrumentDate IsNot Nothing Then
				If re_tledger.InstrumentDate.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("InstrumentDate"), DbType.DateTime, re_tledger.InstrumentDate)
				End If
			End If
			If re_tledger.Narration IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Narration"), DbType.String, re_tledger.Narration)
			End If
			If re_tledger.TransactionAmount IsNot Nothing Then
				' Decimal.MinValue is the sentinel that sets TransactionAmount to NULL; a zero
				' amount is written as zero.
				If re_tledger.TransactionAmount.Value = Decimal.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionAmount"), DbType.Decimal, re_tledger.TransactionAmount)
				End If
			End If
			If re_tledger.IsReconciled IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("IsReconciled"), DbType.[Boolean], re_tledger.IsReconciled)
			End If
			If re_tledger.OLedgerId IsNot Nothing Then
				If re_tledger.OLedgerId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("OLedgerId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("OLedgerId"), DbType.Int32, re_tledger.OLedgerId)
				End If
			End If
			If re_tledger.CreatedBy IsNot Nothing Then
				If re_tledger.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, re_tledger.CreatedBy)
				End If
			End If
			If re_tledger.CreatedOn IsNot Nothing Then
				If re_tledger.CreatedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, re_tledger.CreatedOn)
				End If
			End If
			If re_tledger.LastModifiedBy IsNot Nothing Then
				If re_tledger.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, re_tledger.LastModifiedBy)
				End If
			End If
			If re_tledger.LastModifiedOn IsNot Nothing Then
				If re_tledger.LastModifiedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, re_tledger.LastModifiedOn)
				End If
			End If

			' The key parameter exists only in the key-based form, which matches the where clause
			' built earlier.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TLedgerId"), DbType.Int32, re_tledger.TLedgerId)
			End If

			' rowsAffected is whatever ExecuteNonQuery reports. It is 0 when the key or criteria
			' match no row, so callers can detect a missing record.
			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return rowsAffected
 
		End Function

		''' <summary>
		''' Delete overloads that take a record delete by its TLedgerId. Overloads that take
		''' criteria pass Nothing for the record and delete every row matching the text.
		''' </summary>
		Public Shared Function Delete(ByVal re_tledger As re_TLedger) As Integer
			Dim rowsAffected As Integer = Delete(re_tledger, Nothing, Nothing, String.Empty)
			Return rowsAffected
		End Function
		Public Shared Function Delete(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Delete(re_tledger, Nothing, transaction, String.Empty)
			Return rowsAffected
		End Function

		Public Shared Function Delete(ByVal re_tledger As re_TLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer = Delete(re_tledger, Nothing, transaction, connectionStringName)
			Return rowsAffected
		End Function
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return rowsAffected
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return rowsAffected
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function
 
		''' <summary>
		''' With empty criteria, the row is chosen by re_tledger.TLedgerId, so a record must be
		''' supplied in that case. With criteria, the record is not read at all. The connection and
		''' transaction handling follow Insert and Update.
		''' </summary>
		Public Shared Function Delete(ByVal re_tledger As re_TLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer = 0
			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As String = String.Empty
			Dim dbCommand As DbCommand
			Dim sql As New StringBuilder
			' The statement starts without a where clause, and exactly one of the two branches
			' below always adds it.
			sql.AppendFormat("delete from re_TLedger")


			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where TLedgerId =  {0}", database.BuildParameterName("TLedgerId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand = sql.ToString()

			dbCommand = database.GetSqlStringCommand(sqlCommand)

			' As in Update, the key parameter is bound only when the where clause holds its
			' placeholder.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TLedgerId"), DbType.Int32, re_tledger.TLedgerId)
			End If

			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return rowsAffected
		End Function

		''' <summary>
		''' Reads every column of re_TLedger, adding the criteria as a where clause when given, and
		''' hands the open reader to BuildList to turn into objects. Empty criteria returns all
		''' rows. There is no transaction overload, so reads use their own connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_TLedger)
			Dim fromClause As String = "select * from re_TLedger"
			If Not String.IsNullOrEmpty(criteria) Then
				fromClause += " where " + criteria
			End If
			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' The reader from ExecuteReader is cast to DbDataReader because BuildList takes
				' that type.
				dataReader = CType(database.ExecuteReader(CommandType.Text, fromClause), DbDataReader)
				Dim re_tledgerList As List(Of re_TLedger) = BuildList(dataReader)
				Return re_tledgerList
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether BuildList finishes or throws. The check on IsClosed
				' avoids closing it twice.
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' With no criteria and the default connection, this returns the whole table as a list,
		''' which is empty when the table has no rows.
		''' </summary>
		Public Shared Function Retrieve() As List(Of re_TLedger)
			Dim re_tledgerList As List(Of re_TLedger) = Retrieve(String.Empty, String.Empty)
			Return re_tledgerList
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of re_TLedger)
			Dim re_tledgerList As List(Of re_TLedger) = Retrieve(criteria, String.Empty)
			Return re_tledgerList
		End Function
		''' <summary>
		''' The integer key is put into the criteria text, so RetrieveByKey(42, name) runs "select *
		''' from re_TLedger where TLedgerId = 42". The result is Nothing when no row matches,
		''' otherwise the first row.
		''' </summary>
		Public Shared Function RetrieveByKey(tledgerid As Integer, connectionStringName As String) As re_TLedger
			Dim re_tledgerList As List(Of re_TLedger) = Retrieve(String.Format("TLedgerId = {0}", tledgerid), connectionStringName)
			If re_tledgerList.Count = 0 Then
				Return Nothing
			End If
			Return re_tledgerList(0)
		End Function
    ''' <summary>
    ''' Same lookup on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(tledgerid As Integer) As re_TLedger
      Dim re_tledgerResult As re_TLedger = RetrieveByKey(tledgerid, String.Empty)
      Return re_tledgerResult
    End Function

    ''' <summary>
    ''' Steps forward through the reader and makes one new object per row. Columns are read by name,
    ''' so each listed column must appear in the result set, or the name lookup throws. A DBNull
    ''' column is skipped and keeps the value a new re_TLedger starts with.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of re_TLedger)
			Dim re_tledgerList As List(Of re_TLedger) = New List(Of re_TLedger)()
			While dataReader.Read()
				Dim re_tledger As re_TLedger = New re_TLedger()
				If Not IsDBNull(dataReader("TLedgerId")) Then
					re_tledger.TLedgerId = CType(dataReader("TLedgerId"), Int32)
				End If
				If Not IsDBNull(dataReader("TransactionDate")) Then
					re_tledger.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					re_tledger.AccountId = CType(dataReader("AccountId"), Int32)
				End If
				If Not IsDBNull(dataReader("TransactionModeId")) Then
					re_tledger.TransactionModeId = CType(dataReader("TransactionModeId"), Int32)
				End If
				If Not IsDBNull(dataReader("TransactionTypeId")) Then
					re_tledger.TransactionTypeId = CType(dataReader("TransactionTypeId"), Int32)
				End If
				If Not IsDBNull(dataReader("InstrumentNumber")) Then
					re_tledger.InstrumentNumber = CType(dataReader("InstrumentNumber"), String)
				End If
				If Not IsDBNull(dataReader("InstrumentDate")) Then
					re_tledger.InstrumentDate = CType(dataReader("InstrumentDate"), DateTime)
				End If
				If Not IsDBNull(dataReader("Narration")) Then
					re_tledger.Narration = CType(dataReader("Narration"), String)
				End If
				If Not IsDBNull(dataReader("TransactionAmount")) Then
					' The CType casts expect the database types to match, for example a decimal
					' column for TransactionAmount and a bit-compatible column for IsReconciled.
					re_tledger.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
				End If
				If Not IsDBNull(dataReader("IsReconciled")) Then
					re_tledger.IsReconciled = CType(dataReader("IsReconciled"), [Boolean])
				End If
				If Not IsDBNull(dataReader("OLedgerId")) Then
					re_tledger.OLedgerId = CType(dataReader("OLedgerId"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					re_tledger.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					re_tledger.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					re_tledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					re_tledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				re_tledgerList.Add(re_tledger)
			End While
			Return re_tledgerList
		End Function
		''' <summary>
		''' Maps each DataRow to a new re_TLedger by matching column names to public property names
		''' through reflection. An empty table returns Nothing rather than an empty list. Every
		''' property needs a column of the same name, and cell values are assigned as they are, so
		''' column types must fit the property types.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of re_TLedger)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim re_tledgerList As List(Of re_TLedger) = New List(Of re_TLedger)
			' This first instance is used only to read the property list once; each row below gets
			' its own new instance.
			Dim re_tledger As re_TLedger = New re_TLedger()
			Dim propertyInfo() As PropertyInfo = re_tledger.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                re_tledger = New re_TLedger()

                For Each info As PropertyInfo In propertyInfo

                    ' DBNull cells become Nothing, which for the object's nullable properties
                    ' means "no value".
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(re_tledger, Nothing, Nothing)
                    Else
                        info.SetValue(re_tledger, dr(info.Name), Nothing)
                    End If
                Next
                re_tledgerList.Add(re_tledger)
            Next

            re_tledger = Nothing
			propertyInfo = Nothing
			Return re_tledgerList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property, taken from the first item's
		''' type, and copies each item into a row. An empty list returns Nothing rather than an
		''' empty table.
		''' </summary>
		Public Shared Function ToDataTable(ByVal re_tledgerList As List(Of re_TLedger)) As DataTable
			If re_tledgerList.Count = 0 Then
				Return Nothing
			End If
			Dim propertyInfo() As PropertyInfo = re_tledgerList(0).[GetType]().GetProperties()
			Dim dataTable As DataTable = New DataTable()

            For i As Integer = 0 To propertyInfo.Length - 1
                ' DataColumn cannot use Nullable(Of T), so the inner type name is cut out of the
                ' type's text. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
                ' stripped of brackets to give "System.Int32". Type.GetType is then called without
                ' throwing and ignoring case.
                If propertyInfo(i).PropertyType.IsGenericType Then
                    dataTable.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.GetType(propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
            Next

            Dim dataRow As DataRow
            ' Each item becomes one row, in list order, read through the same property array used
            ' to build the columns.
            For Each item As re_TLedger In re_tledgerList
                dataRow = dataTable.NewRow()

                For Each info As PropertyInfo In propertyInfo

                    ' Nothing values are stored as DBNull.Value, the DataTable way of marking a
                    ' missing value, so ToListOfObjects turns them back into Nothing.
                    If info.GetValue(item, Nothing) Is Nothing Then
                        dataRow(info.Name) = DBNull.Value
                    Else
                        dataRow(info.Name) = info.GetValue(item, Nothing)
                    End If
                Next

                dataTable.Rows.Add(dataRow)
            Next
            
			dataRow = Nothing
			propertyInfo = Nothing
			Return dataTable
		End Function
	End Class
End Namespace
