Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Stores rows of the x_MiscChargesDetail table and converts them to and from model objects and
	''' DataTables. Each overload group funnels into one full overload that picks a Database from a
	''' named connection string, builds parameterised SQL text and runs it either on its own or
	''' inside a caller's DbTransaction. When the connection string name is empty, the name in
	''' ConfigManager.ConnectionStringName is used. Insert reads back the new identity, Update
	''' writes only fields that hold values, and Delete and Retrieve target either the key or a
	''' caller-supplied where clause. BuildList turns a reader into objects, while the ToList region
	''' maps lists and DataTables by reflection over the model's public properties.
	''' </summary>
	Public Class x_MiscChargesDetailDalc

#Region "Insert Overloads"

		''' <summary>
		''' The generated key is written to a local variable and dropped. Callers that need the new
		''' MiscChargesDetailId must use an overload that takes it ByRef.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail])
			Dim MiscChargesDetailId As Integer = 0
			Insert(x_miscchargesdetail, Nothing, String.Empty, MiscChargesDetailId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal connectionStringName As String)
			Dim MiscChargesDetailId As Integer = 0
			Insert(x_miscchargesdetail, Nothing, connectionStringName, MiscChargesDetailId)
		End Sub

		''' <summary>
		''' Fills MiscChargesDetailId with the new identity, using the default connection string and
		''' no transaction.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByRef MiscChargesDetailId As Integer)
			Insert(x_miscchargesdetail, Nothing, String.Empty, MiscChargesDetailId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal connectionStringName As String, ByRef MiscChargesDetailId As Integer)
			Insert(x_miscchargesdetail, Nothing, connectionStringName, MiscChargesDetailId)
		End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection string. The new key is
        ''' returned through MiscChargesDetailId.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction, ByRef MiscChargesDetailId As Integer)
			Insert(x_miscchargesdetail, transaction, String.Empty, MiscChargesDetailId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim MiscChargesDetailId As Integer = 0
			Insert(x_miscchargesdetail, transaction, connectionStringName, MiscChargesDetailId)
		End Sub

		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction)
			Dim MiscChargesDetailId As Integer = 0
			Insert(x_miscchargesdetail, transaction, String.Empty, MiscChargesDetailId)
		End Sub

		''' <summary>
		''' Full insert that every other Insert overload delegates to. It writes all eleven data
		''' columns, sending unset values as NULL, and assigns the key generated by the database to
		''' MiscChargesDetailId.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MiscChargesDetailId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to the configured default, so every overload
			' passing String.Empty reaches the default database.
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sql As StringBuilder = New StringBuilder
			sql.Append("insert into x_MiscChargesDetail(")
            ' MiscChargesDetailId is left out of the column list because the database generates
            ' it, and the trailing scope_identity call reads it back.
            sql.Append("[MiscChargesId], [AccountId], [CreditAmount], [DebitAmount], [Amount], [DoPostCharge], [PostedFlag], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
            ' The placeholders must follow the same order as the column list above. Each name
            ' comes from BuildParameterName, so it matches the parameter added later under the
            ' same call; on SQL Server this gives names such as @MiscChargesId.
            sql.AppendFormat("{0}", db.BuildParameterName("MiscChargesId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreditAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DebitAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DoPostCharge"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PostedFlag"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.Append(")")
			' Runs in the same batch as the insert, so the scalar result is the identity created
			' by this statement's scope and not by other sessions or triggers.
			sql.Append(" select scope_identity()")

			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
			Dim param As Object
			' A nullable field with no value is sent as DBNull.Value, which stores NULL instead of
			' failing the parameter binding.
			If (x_miscchargesdetail.MiscChargesId.HasValue) Then
				param = x_miscchargesdetail.MiscChargesId
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesId"), DbType.Int32, param)

			If (x_miscchargesdetail.AccountId.HasValue) Then
				param = x_miscchargesdetail.AccountId
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, param)

			If (x_miscchargesdetail.CreditAmount.HasValue) Then
				param = x_miscchargesdetail.CreditAmount
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreditAmount"), DbType.[Decimal], param)

			If (x_miscchargesdetail.DebitAmount.HasValue) Then
				param = x_miscchargesdetail.DebitAmount
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DebitAmount"), DbType.[Decimal], param)

			If (x_miscchargesdetail.Amount.HasValue) Then
				param = x_miscchargesdetail.Amount
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.[Decimal], param)

			If (x_miscchargesdetail.DoPostCharge.HasValue) Then
				param = x_miscchargesdetail.DoPostCharge
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DoPostCharge"), DbType.Boolean, param)

			If (x_miscchargesdetail.PostedFlag.HasValue) Then
				param = x_miscchargesdetail.PostedFlag
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, param)

			If (x_miscchargesdetail.CreatedBy.HasValue) Then
				param = x_miscchargesdetail.CreatedBy
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

			' A CreatedOn equal to DateTime.MinValue is treated like an unset value and stored as
			' NULL, so a default date never reaches the column.
			If (x_miscchargesdetail.CreatedOn.HasValue AndAlso x_miscchargesdetail.CreatedOn.Value <> DateTime.MinValue) Then
				param = x_miscchargesdetail.CreatedOn
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If (x_miscchargesdetail.LastModifiedBy.HasValue) Then
				param = x_miscchargesdetail.LastModifiedBy
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

			' LastModifiedOn follows the same rule as CreatedOn: either no value or
			' DateTime.MinValue becomes NULL.
			If (x_miscchargesdetail.LastModifiedOn.HasValue AndAlso x_miscchargesdetail.LastModifiedOn.Value <> DateTime.MinValue) Then
				param = x_miscchargesdetail.LastModifiedOn
			Else
				param = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)


			Try
				If (transaction Is Nothing) Then
					' ExecuteScalar returns the scope_identity value as an object, and CInt
					' narrows it to the Integer written back to the ByRef key.
					MiscChargesDetailId = CInt(db.ExecuteScalar(dbCommand))
				Else
					MiscChargesDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				' Rethrows every failure to the caller. The Finally block still runs first, so the
				' connection cleanup happens even when the insert fails.
				Throw ex
			Finally
				' A connection is closed only when no transaction was passed. With a transaction,
				' the connection belongs to the caller and must stay open until it commits or
				' rolls back.
				If (transaction Is Nothing) Then
					If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Overloads"

		''' <summary>
		''' Updates the row whose key is in MiscChargesDetailId, on the default connection and
		''' outside a transaction. It returns the number of rows affected.
		''' </summary>
		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail]) As Integer
			Return Update(x_miscchargesdetail, Nothing, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction) As Integer
			Return Update(x_miscchargesdetail, Nothing, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_miscchargesdetail, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With a non-empty criteria, the where clause is the caller's text instead of the key. One
		''' call can therefore change many rows, and the object's MiscChargesDetailId is ignored.
		''' </summary>
		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal criteria As String) As Integer
			Return Update(x_miscchargesdetail, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_miscchargesdetail, criteria, Nothing, connectionStringName)
		End Function

		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_miscchargesdetail, criteria, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sql As StringBuilder = New StringBuilder()

			' A comma is added before each assignment except the first, which is detected by the
			' builder still being empty.
			If (x_miscchargesdetail.MiscChargesId.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("MiscChargesId = {0}", db.BuildParameterName("MiscChargesId"))
			End If
			If (x_miscchargesdetail.AccountId.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If (x_miscchargesdetail.CreditAmount.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreditAmount = {0}", db.BuildParameterName("CreditAmount"))
			End If
			If (x_miscchargesdetail.DebitAmount.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("DebitAmount = {0}", db.BuildParameterName("DebitAmount"))
			End If
			If (x_miscchargesdetail.Amount.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If
			If (x_miscchargesdetail.DoPostCharge.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("DoPostCharge = {0}", db.BuildParameterName("DoPostCharge"))
			End If
			If (x_miscchargesdetail.PostedFlag.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("PostedFlag = {0}", db.BuildParameterName("PostedFlag"))
			End If
			If (x_miscchargesdetail.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If (x_miscchargesdetail.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If (x_miscchargesdetail.LastModifiedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If (x_miscchargesdetail.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sql.ToString())) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When no field has a value there is nothing to set. The method returns 0 without
			' opening a connection or running any SQL.
			If sql.Length = 0 Then
				Return 0
			End If

			' An empty criteria targets the single row identified by the object's key. Otherwise
			' the caller's where clause text is appended as given.
			If (String.IsNullOrEmpty(criteria)) Then
				sql.AppendFormat("  where  MiscChargesDetailId = {0}", db.BuildParameterName("MiscChargesDetailId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If


			' The update prefix is inserted at position 0 only now, because the empty-builder
			' checks above rely on the builder starting out empty.
			sql.Insert(0, "update x_MiscChargesDetail set ")

			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
			' A parameter is added only for a field that was put into the SET list. A value of
			' Integer.MinValue acts as a marker for writing NULL: MiscChargesId = Integer.MinValue
			' sets the column to NULL, while a field with no value is left unchanged.
			If (x_miscchargesdetail.MiscChargesId.HasValue) Then
				If (x_miscchargesdetail.MiscChargesId.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesId"), DbType.Int32, x_miscchargesdetail.MiscChargesId)
				End If
			End If

			If (x_miscchargesdetail.AccountId.HasValue) Then
				If (x_miscchargesdetail.AccountId.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_miscchargesdetail.AccountId)
				End If
			End If

			' Decimal amounts use Decimal.MinValue as their NULL marker, in the same way the
			' integer fields use Integer.MinValue.
			If (x_miscchargesdetail.CreditAmount.HasValue) Then
				If (x_miscchargesdetail.CreditAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreditAmount"), DbType.[Decimal], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreditAmount"), DbType.[Decimal], x_miscchargesdetail.CreditAmount)
				End If
			End If

			If (x_miscchargesdetail.DebitAmount.HasValue) Then
				If (x_miscchargesdetail.DebitAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DebitAmount"), DbType.[Decimal], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DebitAmount"), DbType.[Decimal], x_miscchargesdetail.DebitAmount)
				End If
			End If

			If (x_miscchargesdetail.Amount.HasValue) Then
				If (x_miscchargesdetail.Amount.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.[Decimal], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.[Decimal], x_miscchargesdetail.Amount)
				End If
			End If

			' The boolean flags have no marker value, so when present they are always written as
			' True or False and can never be set to NULL here.
			If (x_miscchargesdetail.DoPostCharge.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DoPostCharge"), DbType.Boolean, x_miscchargesdetail.DoPostCharge)
			End If

			If (x_miscchargesdetail.PostedFlag.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, x_miscchargesdetail.PostedFlag)
			End If

			If (x_miscchargesdetail.CreatedBy.HasValue) Then
				If (x_miscchargesdetail.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_miscchargesdetail.CreatedBy)
				End If
			End If

			' In Update, DateTime.MinValue turns a present date into NULL, while a date with no
			' value leaves the column unchanged.
			If (x_miscchargesdetail.CreatedOn.HasValue) Then
				If (x_miscchargesdetail.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_miscchargesdetail.CreatedOn)
				End If
			End If

			If (x_miscchargesdetail.LastModifiedBy.HasValue) Then
				If (x_miscchargesdetail.LastModifiedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_miscchargesdetail.LastModifiedBy)
				End If
			End If

			If (x_miscchargesdetail.LastModifiedOn.HasValue) Then
				If (x_miscchargesdetail.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_miscchargesdetail.LastModifiedOn)
				End If
			End If


			' The key parameter is added only when the SQL uses the key-based where clause. Adding
			' it under caller criteria would leave an unused parameter.
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesDetailId"), DbType.Int32, x_miscchargesdetail.MiscChargesDetailId)
			End If

			Try
				If (transaction Is Nothing) Then
					' ExecuteNonQuery returns the count of affected rows. A result of 0 with
					' key-based targeting means no row had that MiscChargesDetailId.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region "Delete Overloads"

		''' <summary>
		''' Deletes the row whose key matches the object's MiscChargesDetailId, using the default
		''' connection.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal x_miscchargesdetail As [x_MiscChargesDetail]) As Integer
			Return Delete(x_miscchargesdetail, Nothing, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction) As Integer
			Return Delete(x_miscchargesdetail, Nothing, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_miscchargesdetail, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes every row matching the caller's where clause text. The object is passed as
		''' Nothing, so a criteria must be supplied.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' With an empty criteria the row is chosen by x_miscchargesdetail.MiscChargesDetailId, so
		''' the object must not be Nothing. With a criteria, the object is not read at all.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal x_miscchargesdetail As [x_MiscChargesDetail], ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sql As StringBuilder = New StringBuilder()

			sql.AppendFormat("delete from x_MiscChargesDetail")
			If (String.IsNullOrEmpty(criteria)) Then
				sql.AppendFormat(" where MiscChargesDetailId =  {0}", db.BuildParameterName("MiscChargesDetailId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
			' The key parameter is added only for the key-based where clause, so a criteria-only
			' call never touches the Nothing object.
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesDetailId"), DbType.Int32, x_miscchargesdetail.MiscChargesDetailId)
			End If

			Try
				If (transaction Is Nothing) Then
					' Returns the number of deleted rows, which can exceed one when a criteria
					' matches several rows.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region "Retrieve Overloads"

		''' <summary>
		''' Selects every column of the table. A non-empty criteria is appended after " where " as
		''' given, and an empty one returns all rows.
		''' </summary>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of [x_MiscChargesDetail])

			Dim sql As String = "select * from x_MiscChargesDetail"
			If (Not String.IsNullOrEmpty(criteria)) Then
				sql = sql + " where " + criteria
			End If

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbDataReader As DbDataReader = Nothing
			Try
				' The reader is built from plain command text with no parameters, so the criteria
				' must already be a complete, valid SQL condition.
				dbDataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

				' The list is built while the reader is still open. The Finally block closes the
				' reader only after BuildList has consumed every row.
				Return BuildList(dbDataReader)

			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed even when ExecuteReader or BuildList throws, as long as a
				' reader was obtained.
				If (dbDataReader IsNot Nothing) Then
					If (Not dbDataReader.IsClosed) Then
						dbDataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Overloads Shared Function Retrieve() As List(Of [x_MiscChargesDetail])
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of [x_MiscChargesDetail])
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the integer key into a where clause and returns the first matching object. It
		''' returns Nothing when no row has that key.
		''' </summary>
		Public Overloads Shared Function RetrieveByKey(ByVal miscchargesdetailid As Integer, ByVal connectionStringName As String) As [x_MiscChargesDetail]
			' For example, an id of 15 produces the criteria "MiscChargesDetailId = 15", which
			' Retrieve appends after " where ".
			Dim x_miscchargesdetailList As List(Of [x_MiscChargesDetail]) = Retrieve(String.Format("MiscChargesDetailId = {0}", miscchargesdetailid), connectionStringName)

			If (x_miscchargesdetailList.Count = 0) Then
				Return Nothing
			End If

			Return x_miscchargesdetailList(0)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal miscchargesdetailid As Integer) As [x_MiscChargesDetail]
			Return RetrieveByKey(miscchargesdetailid, String.Empty)
		End Function

		''' <summary>
		''' Reads rows until the reader is exhausted and creates one new object per row. It returns
		''' an empty list, not Nothing, when there are no rows.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of [x_MiscChargesDetail])

			Dim x_miscchargesdetailList As List(Of [x_MiscChargesDetail]) = New List(Of [x_MiscChargesDetail])()
			Dim x_miscchargesdetail As [x_MiscChargesDetail] = Nothing
			While (dataReader.Read())
				x_miscchargesdetail = New [x_MiscChargesDetail]()

				' Columns are read by name, so the select must return each of these twelve
				' columns. A NULL column leaves the matching property as the new object set it.
				If (Not IsDBNull(dataReader("MiscChargesDetailId"))) Then
					x_miscchargesdetail.MiscChargesDetailId = CInt(dataReader("MiscChargesDetailId"))
				End If
				If (Not IsDBNull(dataReader("MiscChargesId"))) Then
					x_miscchargesdetail.MiscChargesId = CInt(dataReader("MiscChargesId"))
				End If
				If (Not IsDBNull(dataReader("AccountId"))) Then
					x_miscchargesdetail.AccountId = CInt(dataReader("AccountId"))
				End If
				If (Not IsDBNull(dataReader("CreditAmount"))) Then
					' Decimal columns are converted with CType, while integer and boolean columns
					' use CInt and CBool.
					x_miscchargesdetail.CreditAmount = CType(dataReader("CreditAmount"), Decimal)
				End If
				If (Not IsDBNull(dataReader("DebitAmount"))) Then
					x_miscchargesdetail.DebitAmount = CType(dataReader("DebitAmount"), Decimal)
				End If
				If (Not IsDBNull(dataReader("Amount"))) Then
					x_miscchargesdetail.Amount = CType(dataReader("Amount"), Decimal)
				End If
				If (Not IsDBNull(dataReader("DoPostCharge"))) Then
					x_miscchargesdetail.DoPostCharge = CBool(dataReader("DoPostCharge"))
				End If
				If (Not IsDBNull(dataReader("PostedFlag"))) Then
					x_miscchargesdetail.PostedFlag = CBool(dataReader("PostedFlag"))
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					x_miscchargesdetail.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					x_miscchargesdetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					x_miscchargesdetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					x_miscchargesdetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				x_miscchargesdetailList.Add(x_miscchargesdetail)
			End While

			Return x_miscchargesdetailList

		End Function

#End Region

#Region "ToList Overloads"

		''' <summary>
		''' Copies each DataTable row into a new object by matching each public property name to a
		''' column name. It returns Nothing, not an empty list, when the table has no rows.
		''' </summary>
		Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of [x_MiscChargesDetail])
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If

			Dim x_miscchargesdetailList As List(Of [x_MiscChargesDetail]) = New List(Of [x_MiscChargesDetail])()
			Dim x_miscchargesdetail As [x_MiscChargesDetail] = New [x_MiscChargesDetail]()
			Dim dr As DataRow
			Dim i As Integer
			' The property list is read once from a sample instance and reused for every row. The
			' instance itself is replaced inside the loop, so it is never added to the list.
			Dim properties As System.Reflection.PropertyInfo() = x_miscchargesdetail.GetType().GetProperties()

			For i = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				x_miscchargesdetail = New [x_MiscChargesDetail]()

				For Each [property] As System.Reflection.PropertyInfo In properties
					' Every public property must have a column of the same name, or the DataRow
					' indexer throws for the missing column. A DBNull cell sets the property to
					' Nothing.
					If (dr([property].Name) Is DBNull.Value) Then
						[property].SetValue(x_miscchargesdetail, Nothing, Nothing)
					Else
						' The cell value is assigned as is, so the column's type must be
						' assignable to the property type, or SetValue throws.
						[property].SetValue(x_miscchargesdetail, dr([property].Name), Nothing)
					End If
				Next

				x_miscchargesdetailList.Add(x_miscchargesdetail)
			Next

			x_miscchargesdetail = Nothing
			properties = Nothing

			Return x_miscchargesdetailList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property of the first item's type and one
		''' row per item. It returns Nothing for an empty list.
		''' </summary>
		Public Overloads Shared Function ToDataTable(ByVal x_miscchargesdetailList As List(Of [x_MiscChargesDetail])) As DataTable
			If (x_miscchargesdetailList.Count = 0) Then
				Return Nothing
			End If

			Dim properties As System.Reflection.PropertyInfo() = x_miscchargesdetailList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim i As Integer = 0
			While (i < properties.Length)
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				' DataColumn cannot take a Nullable type, so for a generic property the inner type
				' name is pulled out of the type's string form.
				If ([property].PropertyType.IsGenericType) Then
					' For Nullable(Of Decimal), ToString gives
					' "System.Nullable`1[System.Decimal]". The text from "[" with the brackets
					' removed leaves "System.Decimal", which Type.GetType resolves without
					' throwing and ignoring case.
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i += 1
			End While

			Dim dr As DataRow
			i = 0
			While (i < x_miscchargesdetailList.Count)
				Dim x_miscchargesdetail As [x_MiscChargesDetail] = x_miscchargesdetailList(i)
				dr = dt.NewRow()


				For Each [property] As System.Reflection.PropertyInfo In properties
					' A property holding Nothing is stored as DBNull.Value. A DataRow cell cannot
					' hold Nothing, and DBNull is what ToListOfObjects maps back to Nothing.
					If ([property].GetValue(x_miscchargesdetail, Nothing) Is Nothing) Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(x_miscchargesdetail, Nothing)
					End If
				Next

				' Each row is added after all of its cells are filled, so the row count matches
				' the list count.
				dt.Rows.Add(dr)
				i += 1
			End While

			dr = Nothing
			properties = Nothing

			Return dt
		End Function

#End Region

	End Class
End Namespace
