#Region "Imports"

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Configuration
Imports System.Text
Imports System.Reflection


Imports Microsoft.Practices
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
imports Pelravia.Bank.Model
imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer

	''' <summary>
	''' This class is used to perform database operations corresponding to the &quot;B_ModificationLogHO&quot; entity.
	''' </summary>
	Public Class b_modificationloghoDalc

		#Region "Insert Methods"

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO)
			' Holds the generated key for the full overload, but this overload drops it, so
			' callers who need the new identity must use an overload that takes ModificationLogId
			' ByRef.
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlogho, Nothing, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, connectionStringName as String)
			' Works like the one-argument form, except the command runs against the named
			' connection string instead of the configured default.
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlogho, Nothing, connectionStringName, ModificationLogId)
		End Sub

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, ByRef ModificationLogId As Integer)
			' The caller's variable is passed on ByRef, so after the call it holds the identity
			' value the database generated for the new row.
			Insert(b_modificationlogho, Nothing, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, connectionStringName as String, ByRef ModificationLogId As Integer)
			Insert(b_modificationlogho, Nothing, connectionStringName, ModificationLogId)
		End Sub


		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction, ByRef ModificationLogId As Integer)
			' Runs inside the caller's transaction, so the insert is committed or rolled back
			' together with the rest of the caller's work.
			Insert(b_modificationlogho, transaction, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction, connectionStringName as String)
			Dim ModificationLogId As Integer = 0
			' The transaction and connection name are passed through, and the returned key is kept
			' only in this local and then dropped.
			Insert(b_modificationlogho, transaction, connectionStringName, ModificationLogId)
		End Sub


		''' <summary>
		'''	Inserts a b_modificationlogho object into the database by calling an overloaded Insert method.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction)
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlogho, transaction, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		'''	Inserts a b_modificationlogho object into the database.
		''' </summary>
		Public Shared Sub Insert(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction, connectionStringName as String, ByRef ModificationLogId As Integer)
			' Every Insert overload ends here. The method builds a parameterized INSERT for the 13
			' non-key columns and appends a SELECT of SCOPE_IDENTITY to the same batch. It runs
			' the batch with ExecuteScalar and writes the returned key into ModificationLogId. The
			' object's own ModificationLogId is never sent, so the table must generate the key
			' itself.
			Dim db As Database

			' An empty or Nothing name falls back to the name held in
			' ConfigManager.ConnectionStringName. Every method in this class that opens a database
			' uses the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			'-------------------------------------------------
			' SqlStringCommand
			'-------------------------------------------------
			Dim dbCommand As DbCommand
			Dim sqlCommand As String = String.Empty

			Dim sqlBuilder = new StringBuilder()
			sqlBuilder.Append("insert into b_modificationlogho(")
			' The VALUES placeholders appended below must follow this column order, because the
			' INSERT pairs columns with values by position even though the parameters are bound by
			' name.
			sqlBuilder.Append("[TableName], [ColumnName], [OldValue], [NewValue], [EnteredBy], [AcceptRejectFlag], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [accountid], [passedby]")
			sqlBuilder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same names are rebuilt
			' in the AddInParameter calls below, which is what ties each placeholder to its value.
			sqlBuilder.AppendFormat("{0}", db.BuildParameterName("TableName"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ColumnName"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("OldValue"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("NewValue"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("AcceptRejectFlag"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("accountid"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("passedby"))
			sqlBuilder.Append(")")

			' SCOPE_IDENTITY returns the identity created by this INSERT in the current scope, so
			' identities produced by triggers on other tables do not reach the result.
			' ExecuteScalar reads this single value.
			sqlBuilder.Append(" select scope_identity()")

			sqlCommand = sqlBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			'-------------------------------------------------
			' Param
			'-------------------------------------------------
			Dim tmpObj as Object

			' An unset property is mapped to DBNull, so its column is written as NULL. tmpObj is
			' reused for every parameter and is reassigned before each AddInParameter call.
			if b_modificationlogho.TableName IsNot Nothing Then
				tmpObj = b_modificationlogho.TableName
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, tmpObj)

			if b_modificationlogho.ColumnName IsNot Nothing Then
				tmpObj = b_modificationlogho.ColumnName
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, tmpObj)

			if b_modificationlogho.OldValue IsNot Nothing Then
				tmpObj = b_modificationlogho.OldValue
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, tmpObj)

			if b_modificationlogho.NewValue IsNot Nothing Then
				tmpObj = b_modificationlogho.NewValue
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("NewValue"), DbType.String, tmpObj)

			' Nullable numeric properties are tested with HasValue. A missing value becomes NULL,
			' while any present value, zero included, is written as it is.
			if b_modificationlogho.EnteredBy.HasValue Then
				tmpObj = b_modificationlogho.EnteredBy
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, tmpObj)

			if b_modificationlogho.AcceptRejectFlag.HasValue Then
				tmpObj = b_modificationlogho.AcceptRejectFlag
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AcceptRejectFlag"), DbType.Boolean, tmpObj)

			' A date equal to DateTime.MinValue counts as unset and becomes NULL. That value is
			' the default of an uninitialized DateTime and lies below the earliest date a SQL
			' Server datetime column accepts.
			if b_modificationlogho.TransactionDate.HasValue AndAlso b_modificationlogho.TransactionDate.Value <> DateTime.MinValue Then
				tmpObj = b_modificationlogho.TransactionDate
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, tmpObj)

			if b_modificationlogho.CreatedBy.HasValue Then
				tmpObj = b_modificationlogho.CreatedBy
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObj)

			if b_modificationlogho.CreatedOn.HasValue AndAlso b_modificationlogho.CreatedOn.Value <> DateTime.MinValue Then
				tmpObj = b_modificationlogho.CreatedOn
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObj)

			if b_modificationlogho.LastModifiedBy.HasValue Then
				tmpObj = b_modificationlogho.LastModifiedBy
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObj)

			if b_modificationlogho.LastModifiedOn.HasValue AndAlso b_modificationlogho.LastModifiedOn.Value <> DateTime.MinValue Then
				tmpObj = b_modificationlogho.LastModifiedOn
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObj)

			if b_modificationlogho.accountid.HasValue Then
				tmpObj = b_modificationlogho.accountid
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("accountid"), DbType.Int32, tmpObj)

			if b_modificationlogho.passedby.HasValue Then
				tmpObj = b_modificationlogho.passedby
			Else
				tmpObj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("passedby"), DbType.Int32, tmpObj)

			Try
				If transaction Is Nothing Then
					' SCOPE_IDENTITY yields a numeric value, and CType narrows it to Int32 for the
					' ByRef key.
					ModificationLogId = CType(db.ExecuteScalar(dbCommand), Int32)
				Else
					ModificationLogId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller and must stay open until the caller commits or
				' rolls back.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		#End Region

		#Region "Update Methods"


		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO) As Integer
			' With no criteria, the row is matched on the object's ModificationLogId and the
			' default connection string is used.
			Return Update(b_modificationlogho, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction) As Integer
			Return Update(b_modificationlogho, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction, connectionStringName As String) as Integer
			Return Update(b_modificationlogho, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, criteria As String) as Integer
			' A non-empty criteria replaces the key match, so every row it selects receives the
			' same SET values and the object's ModificationLogId is ignored.
			Return Update(b_modificationlogho, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, criteria As String, connectionStringName As String) as Integer
			Return Update(b_modificationlogho, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, criteria As string, transaction As DbTransaction) as Integer
			Return Update(b_modificationlogho, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		'''	Updates a record in the b_modificationlogho table.
		''' </summary>
		Public Shared Function Update(b_modificationlogho As B_ModificationLogHO, criteria As string, transaction As DbTransaction, connectionStringName as String) as Integer
			' Every Update overload ends here. Only properties that are not Nothing become SET
			' clauses, so an unset property leaves its column unchanged. The method returns the
			' row count from ExecuteNonQuery, or 0 without touching the database when nothing is
			' set. Example: with only TableName and NewValue set and no criteria, SQL Server
			' receives update b_modificationlogho set TableName = @TableName, NewValue = @NewValue
			' where  ModificationLogId = @ModificationLogId.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			'-------------------------------------------------
			' SqlStringCommand
			'-------------------------------------------------
			Dim dbCommand As DbCommand

			Dim sqlBuilder = new StringBuilder()

			' A comma is added only once the builder already holds a clause, so the first SET
			' clause has no leading separator whichever properties happen to be set.
			if b_modificationlogho.TableName IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("TableName = {0}", db.BuildParameterName("TableName"))
			End If

			if b_modificationlogho.ColumnName IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("ColumnName = {0}", db.BuildParameterName("ColumnName"))
			End If

			if b_modificationlogho.OldValue IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("OldValue = {0}", db.BuildParameterName("OldValue"))
			End If

			if b_modificationlogho.NewValue IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("NewValue = {0}", db.BuildParameterName("NewValue"))
			End If

			' For Nullable properties, IsNot Nothing is true only when a value is present, so the
			' same include-if-set rule that applies to the strings applies here.
			if b_modificationlogho.EnteredBy IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If

			if b_modificationlogho.AcceptRejectFlag IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("AcceptRejectFlag = {0}", db.BuildParameterName("AcceptRejectFlag"))
			End If

			if b_modificationlogho.TransactionDate IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
			End If

			if b_modificationlogho.CreatedBy IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			if b_modificationlogho.CreatedOn IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			if b_modificationlogho.LastModifiedBy IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			if b_modificationlogho.LastModifiedOn IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			if b_modificationlogho.accountid IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("accountid = {0}", db.BuildParameterName("accountid"))
			End If

			if b_modificationlogho.passedby IsNot Nothing Then
					if not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
						sqlBuilder.Append(", ")
					End If
					sqlBuilder.AppendFormat("passedby = {0}", db.BuildParameterName("passedby"))
			End If

			' An empty SET list would produce invalid SQL, so the method reports 0 rows affected
			' and sends no command.
			If sqlBuilder.Length = 0 Then
				Return 0
			End If

			' The criteria text is placed verbatim after where, so it must be a complete SQL
			' condition on this table's columns.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat("  where  ModificationLogId = {0}", db.BuildParameterName("ModificationLogId"))
			else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			' The update prefix is inserted at position 0 only at this point, so that the length
			' check above measured the SET clauses alone.
			sqlBuilder.Insert(0, "update b_modificationlogho set ")

			dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())

			'-------------------------------------------------
			' Param
			'-------------------------------------------------

			if b_modificationlogho.TableName IsNot Nothing Then
				' Parameters are added under exactly the same conditions as the SET clauses, so
				' each placeholder gets one bound value. An empty string is not Nothing, so it is
				' written as an empty string, not NULL.
				db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, b_modificationlogho.TableName)
			End If

			if b_modificationlogho.ColumnName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, b_modificationlogho.ColumnName)
			End If

			if b_modificationlogho.OldValue IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, b_modificationlogho.OldValue)
			End If

			if b_modificationlogho.NewValue IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NewValue"), DbType.String, b_modificationlogho.NewValue)
			End If

			if b_modificationlogho.EnteredBy IsNot Nothing Then
				' Integer.MinValue works as a clearing sentinel: a property holding it is written
				' as NULL instead of being left out, while Nothing leaves the column untouched.
				' Example: EnteredBy = Integer.MinValue sets the row's EnteredBy to NULL.
				if b_modificationlogho.EnteredBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_modificationlogho.EnteredBy)
				End If
			End If

			if b_modificationlogho.AcceptRejectFlag IsNot Nothing Then
				' The flag has no clearing sentinel here, so any present True or False is written
				' as it is.
				db.AddInParameter(dbCommand, db.BuildParameterName("AcceptRejectFlag"), DbType.Boolean, b_modificationlogho.AcceptRejectFlag)
			End If

			if b_modificationlogho.TransactionDate IsNot Nothing Then
				' DateTime.MinValue plays the same clearing role for the date columns and sets
				' them to NULL.
				if b_modificationlogho.TransactionDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, b_modificationlogho.TransactionDate)
				End If
			End If

			if b_modificationlogho.CreatedBy IsNot Nothing Then
				if b_modificationlogho.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_modificationlogho.CreatedBy)
				End If
			End If

			if b_modificationlogho.CreatedOn IsNot Nothing Then
				if b_modificationlogho.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_modificationlogho.CreatedOn)
				End If
			End If

			if b_modificationlogho.LastModifiedBy IsNot Nothing Then
				if b_modificationlogho.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_modificationlogho.LastModifiedBy)
				End If
			End If

			if b_modificationlogho.LastModifiedOn IsNot Nothing Then
				if b_modificationlogho.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_modificationlogho.LastModifiedOn)
				End If
			End If

			if b_modificationlogho.accountid IsNot Nothing Then
				if b_modificationlogho.accountid.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("accountid"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("accountid"), DbType.Int32, b_modificationlogho.accountid)
				End If
			End If

			if b_modificationlogho.passedby IsNot Nothing Then
				if b_modificationlogho.passedby.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("passedby"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("passedby"), DbType.Int32, b_modificationlogho.passedby)
				End If
			End If

			' The key parameter is bound only when the key placeholder was written above. With
			' criteria there is no placeholder, so there is nothing to bind.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ModificationLogId"), DbType.Int32, b_modificationlogho.ModificationLogId)
			End If

			Try
				Dim returnValue As Integer

				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows changed, and that becomes the
					' method's result, so 0 means no row matched.
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If

				return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when the command ran outside a
				' caller's transaction.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Delete Methods"

		''' <summary>
		'''	Deletes a record from the b_modificationlogho table by its primary key.
		''' </summary>
		Public Shared Function Delete(b_modificationlogho As B_ModificationLogHO) As Integer
			' Deletes the row whose ModificationLogId matches the object, using the default
			' connection string.
			Return Delete(b_modificationlogho, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		'''	Deletes a record from the b_modificationlogho table by its primary key.
		''' </summary>
		Public Shared Function Delete(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction) As Integer
			Return Delete(b_modificationlogho, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		'''	Deletes a record from the b_modificationlogho table by its primary key.
		''' </summary>
		Public Shared Function Delete(b_modificationlogho As B_ModificationLogHO, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(b_modificationlogho, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		'''	Deletes the records from the b_modificationlogho table that match the given criteria.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			' The object is Nothing here, so criteria must be non-empty. With empty criteria, the
			' full overload would read ModificationLogId from Nothing.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		'''	Deletes the records from the b_modificationlogho table that match the given criteria.
		''' </summary>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		'''	Deletes the records from the b_modificationlogho table that match the given criteria.
		''' </summary>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		'''	Deletes records from the b_modificationlogho table by the primary key or by the given criteria.
		''' </summary>
		Public Shared Function Delete(b_modificationlogho As B_ModificationLogHO, criteria As string, transaction As DbTransaction, connectionStringName As String) As Integer
			' Every Delete overload ends here. Empty criteria deletes by the object's key through
			' a bound parameter. Otherwise the criteria text alone decides which rows are removed,
			' and the object is not read. The method returns the number of rows removed.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			end if

			'-------------------------------------------------
			' SqlStringCommand
			'-------------------------------------------------
			Dim dbCommand As DbCommand
			Dim sqlCommand As String = String.Empty

			Dim sqlBuilder = new StringBuilder()
			sqlBuilder.AppendFormat("delete from b_modificationlogho")

			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat(" where ModificationLogId =  {0}", db.BuildParameterName("ModificationLogId"))
			else
				' The criteria is used verbatim, so a condition that matches every row removes
				' every row.
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = sqlBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			'-------------------------------------------------
			' Param
			'-------------------------------------------------
			If String.IsNullOrEmpty(criteria) Then
				' This parameter is bound only in the key case, matching the placeholder written
				' above.
				db.AddInParameter(dbCommand, db.BuildParameterName("ModificationLogId"), DbType.Int32, b_modificationlogho.ModificationLogId)
			end if

			Try
				Dim returnValue As Integer

				If transaction Is Nothing Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If

				return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no caller transaction owns it.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Retrieve Methods"

		''' <summary>
		'''	Retrieves the records from the b_modificationlogho table that match the given criteria.
		''' </summary>
		Public Shared Function Retrieve(criteria as string, connectionStringName as String) As List(Of B_ModificationLogHO)
			' Every column is selected because BuildList reads each mapped column by name. A
			' non-empty criteria is appended verbatim as the WHERE condition, and an empty one
			' returns the whole table.
			Dim sqlCommand As String = "select * from b_modificationlogho"

			If not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' BuildList copies the whole result into a list before the Finally block closes
				' the reader, so the returned list does not depend on the reader staying open.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		'''	Retrieves all records from the b_modificationlogho table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of B_ModificationLogHO)
			' Empty criteria and an empty connection name return every row from the default
			' database.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		'''	Retrieves the records from the b_modificationlogho table that match the given criteria.
		''' </summary>
		Public Shared Function Retrieve(criteria as string) As List(Of B_ModificationLogHO)
			Return Retrieve (criteria, String.Empty)
		End Function


		''' <summary>
		'''	Retrieves a record from the b_modificationlogho table by its primary key.
		''' </summary>
		''' <returns>Returns a single b_modificationlogho object.</returns>
		Public Shared Function RetrieveByKey(modificationlogid As Integer, connectionStringName as String) As B_ModificationLogHO
				' The integer key is formatted straight into the criteria. For 42 the query
				' becomes select * from b_modificationlogho where ModificationLogId = 42.
				Dim resultList As List(Of B_ModificationLogHO) = b_modificationloghoDalc.Retrieve(String.Format("ModificationLogId = {0}",modificationlogid), connectionStringName)
				' No match returns Nothing rather than an empty object. If several rows matched,
				' only the first in reader order would be returned.
				If resultList.Count = 0 Then
					Return Nothing
				End If

				RetrieveByKey = resultList(0)
		End Function


		''' <summary>
		'''	Retrieves a record from the b_modificationlogho table by its primary key.
		''' </summary>
		''' <returns>Returns a single b_modificationlogho object.</returns>
		Public Shared Function RetrieveByKey(modificationlogid As Integer) As B_ModificationLogHO
				Return b_modificationloghoDalc.RetrieveByKey(modificationlogid, string.Empty)
		End Function


		''' <summary>
		'''	Builds a collection of b_modificationlogho objects.
		''' </summary>
		''' <returns>Returns a list of b_modificationlogho objects.</returns>
		Private Shared Function BuildList(dataReader As DbDataReader) As  List(Of B_ModificationLogHO)
			' Creates one model object per row, in reader order.
			Dim b_modificationlogho As B_ModificationLogHO
			Dim returnValue as New List(Of B_ModificationLogHO)
			While dataReader.Read()
				' A fresh object is made for each row so that list entries do not share state. A
				' DBNull column is skipped, so its property keeps the default of a new
				' B_ModificationLogHO.
				b_modificationlogho = new B_ModificationLogHO()
				' Each column is read by name, so a result set missing any of these columns makes
				' the reader indexer throw.
				if Not IsDBNull(dataReader("ModificationLogId")) Then b_modificationlogho.ModificationLogId = CType(dataReader("ModificationLogId"), Integer)
				if Not IsDBNull(dataReader("TableName")) Then b_modificationlogho.TableName = CType(dataReader("TableName"), String)
				if Not IsDBNull(dataReader("ColumnName")) Then b_modificationlogho.ColumnName = CType(dataReader("ColumnName"), String)
				if Not IsDBNull(dataReader("OldValue")) Then b_modificationlogho.OldValue = CType(dataReader("OldValue"), String)
				if Not IsDBNull(dataReader("NewValue")) Then b_modificationlogho.NewValue = CType(dataReader("NewValue"), String)
				if Not IsDBNull(dataReader("EnteredBy")) Then b_modificationlogho.EnteredBy = CType(dataReader("EnteredBy"), Integer)
				if Not IsDBNull(dataReader("AcceptRejectFlag")) Then b_modificationlogho.AcceptRejectFlag = CType(dataReader("AcceptRejectFlag"), Boolean)
				if Not IsDBNull(dataReader("TransactionDate")) Then b_modificationlogho.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				if Not IsDBNull(dataReader("CreatedBy")) Then b_modificationlogho.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				if Not IsDBNull(dataReader("CreatedOn")) Then b_modificationlogho.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				if Not IsDBNull(dataReader("LastModifiedBy")) Then b_modificationlogho.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				if Not IsDBNull(dataReader("LastModifiedOn")) Then b_modificationlogho.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				if Not IsDBNull(dataReader("accountid")) Then b_modificationlogho.accountid = CType(dataReader("accountid"), Integer)
				if Not IsDBNull(dataReader("passedby")) Then b_modificationlogho.passedby = CType(dataReader("passedby"), Integer)
				returnValue.Add(b_modificationlogho)
			End While

			Return returnValue
		End Function

		''' <summary>
		''' Maps DataTable rows back to model objects by reflection, setting each public property
		''' from the column with the same name. It returns Nothing, not an empty list, when the
		''' table has no rows. Every property needs a same-named column, and that column's value
		''' type must be assignable to the property, or SetValue throws.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of B_ModificationLogHO)

			if dt.Rows.Count = 0 Then Return Nothing

			Dim returnValue as New List(Of B_ModificationLogHO)
				Dim b_modificationlogho As New B_ModificationLogHO()
				' The property list is read once from a throwaway instance and reused for every
				' row.
				Dim b_modificationloghoPropertyArray() As PropertyInfo = b_modificationlogho.GetType().GetProperties()
			for rowCount as integer = 0 to dt.Rows.Count - 1
				Dim tmpdataRow as DataRow
				tmpDataRow = dt.Rows(rowCount)
				b_modificationlogho = new B_ModificationLogHO()
				for each pInfo as PropertyInfo in b_modificationloghoPropertyArray
					' DBNull becomes Nothing, which leaves a Nullable property without a value and
					' a string property as Nothing.
					If tmpDataRow(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(b_modificationlogho, Nothing, Nothing)
					Else
						pInfo.SetValue(b_modificationlogho, tmpDataRow(pInfo.Name), Nothing)
					End If
				Next
				returnValue.Add(b_modificationlogho)
			Next
				b_modificationlogho = Nothing
				b_modificationloghoPropertyArray = Nothing
			Return returnValue
		End Function


		''' <summary>
		''' Builds a DataTable with one column per public property of the first list item and one
		''' row per item, in list order. It returns Nothing for an empty list.
		''' </summary>
		Public Shared Function ToDataTable(b_modificationloghoList as List(Of B_ModificationLogHO)) As DataTable

			if b_modificationloghoList.Count = 0 Then Return Nothing

			Dim b_modificationloghoPropertyArray() As PropertyInfo = b_modificationloghoList(0).GetType().GetProperties()
			Dim dataTab As New DataTable
			Dim dRow As DataRow
			For dtCount As Integer = 0 To b_modificationloghoPropertyArray.Length - 1
				' A DataColumn cannot take Nullable(Of T) as its type, so for generic property
				' types the type argument is cut out of the type's name. For example,
				' System.Nullable`1[System.Int32] is trimmed at the first bracket to
				' [System.Int32], the brackets are removed, and Type.GetType resolves System.Int32
				' without throwing and ignoring case.
				If b_modificationloghoPropertyArray(dtCount).PropertyType.IsGenericType Then
					dataTab.Columns.Add(New DataColumn(b_modificationloghoPropertyArray(dtCount).Name, Type.GetType(b_modificationloghoPropertyArray(dtCount).PropertyType.ToString().Substring(b_modificationloghoPropertyArray(dtCount).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTab.Columns.Add(New DataColumn(b_modificationloghoPropertyArray(dtCount).Name, b_modificationloghoPropertyArray(dtCount).PropertyType))
				End If
			Next
			For tabCount As Integer = 0 To b_modificationloghoList.Count - 1
				Dim tmpModificationLogHO As B_ModificationLogHO = b_modificationloghoList(tabCount)
				dRow = dataTab.NewRow
				For Each propertyInformation As PropertyInfo In b_modificationloghoPropertyArray
					' A property holding Nothing, including a Nullable without a value, is stored
					' as DBNull so the typed column accepts it.
					If propertyInformation.GetValue(tmpModificationLogHO, Nothing) Is Nothing Then
						dRow(propertyInformation.Name) = DBNull.Value
					Else
						dRow(propertyInformation.Name) = propertyInformation.GetValue(tmpModificationLogHO, Nothing)
					End If
				Next
				' Each row is added as soon as all of its properties are copied, so the table rows
				' keep the list order.
				dataTab.Rows.Add(dRow)
			Next
			dRow = Nothing
			b_modificationloghoPropertyArray = Nothing
			Return dataTab
		End Function

		#End Region

	End Class

End Namespace
