#Region "References"
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Maps x_BatchTransactionTemplate objects to rows of the x_BatchTransactionTemplate table
	''' through the Enterprise Library Database API, with insert, update, delete and select
	''' operations plus DataTable conversions. Each group of overloads funnels into one full method
	''' that takes the entity, an optional SQL criteria string, an optional DbTransaction and an
	''' optional connection string name; an empty name falls back to
	''' ConfigManager.ConnectionStringName. Commands are built as text with named parameters from
	''' BuildParameterName, and any criteria string is spliced in verbatim as the WHERE condition.
	''' When a transaction is passed, the command runs on it and its connection is left to the
	''' caller; otherwise the method closes any connection still open on the command. Retrieve reads
	''' rows through BuildList, while ToListOfObjects and ToDataTable convert by reflection,
	''' matching public property names to column names.
	''' </summary>
	Public Class x_BatchTransactionTemplateDalc

#Region "Insert"
		''' <summary>
		''' Inserts with the default connection and no transaction; the generated key goes into a
		''' local and is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate)
			Dim BatchTransactionTemplateId As Integer = 0
			Insert(x_batchtransactiontemplate, Nothing, String.Empty, BatchTransactionTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal connectionStringName As String)
			Dim BatchTransactionTemplateId As Integer = 0
			Insert(x_batchtransactiontemplate, Nothing, connectionStringName, BatchTransactionTemplateId)
		End Sub

		''' <summary>
		''' Same as the default insert, but hands the new identity back to the caller through the
		''' ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByRef BatchTransactionTemplateId As Integer)
			Insert(x_batchtransactiontemplate, Nothing, String.Empty, BatchTransactionTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal connectionStringName As String, ByRef BatchTransactionTemplateId As Integer)
			Insert(x_batchtransactiontemplate, Nothing, connectionStringName, BatchTransactionTemplateId)
		End Sub

		''' <summary>
		''' Joins the caller's transaction, using the default connection string only to build the
		''' command; the command executes on the transaction's connection and the new key is
		''' returned ByRef.
		''' </summary>
		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction, ByRef BatchTransactionTemplateId As Integer)
			Insert(x_batchtransactiontemplate, transaction, String.Empty, BatchTransactionTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim BatchTransactionTemplateId As Integer = 0
			Insert(x_batchtransactiontemplate, transaction, connectionStringName, BatchTransactionTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction)
			Dim BatchTransactionTemplateId As Integer = 0
			Insert(x_batchtransactiontemplate, transaction, String.Empty, BatchTransactionTemplateId)
		End Sub

		''' <summary>
		''' Full insert: builds one parameterised INSERT for every column except
		''' BatchTransactionTemplateId, binds each property (an unset nullable or a Nothing string
		''' becomes DBNull), runs it and returns the new key through BatchTransactionTemplateId. The
		''' entity is dereferenced without a null check, so callers must pass one.
		''' </summary>
		Public Shared Sub Insert(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BatchTransactionTemplateId As Integer)

			Dim dbInstance As Database
			' An empty or Nothing name selects the configured default connection string; any other
			' value must name an entry that DatabaseFactory can resolve.
			If String.IsNullOrEmpty(connectionStringName) Then
				dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim sqlCmd As StringBuilder
			Dim param As Object

			sqlCmd = New StringBuilder()

			sqlCmd.Append("insert into x_BatchTransactionTemplate(")
			' The column list must match the placeholders appended below one for one and in the
			' same order, so adding a column means adding it in both places and binding a
			' parameter for it.
			sqlCmd.Append("[BatchTemplateId], [AccountId], [AccountHeadId], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [isHostEntry], [Remarks]")
			sqlCmd.Append(") values( ")
			' BuildParameterName adds the provider's prefix, so for SQL Server BatchTemplateId
			' becomes @BatchTemplateId; the same call is used when binding, which keeps
			' placeholder and parameter names in step.
			sqlCmd.AppendFormat("{0}", dbInstance.BuildParameterName("BatchTemplateId"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("AccountId"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("AccountHeadId"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("TransactionType"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("TransactionAmount"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("ModeOfTransactionCode"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("TransactionDescriptionId"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("OrgElementId"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("LastModifiedBy"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("LastModifiedOn"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("isHostEntry"))
			sqlCmd.AppendFormat(",{0}", dbInstance.BuildParameterName("Remarks"))
			sqlCmd.Append(")")

			' Batched after the INSERT in the same command text so that ExecuteScalar returns the
			' identity generated in this scope, e.g. 42 when the new row received key 42.
			sqlCmd.Append(" select scope_identity()")

			cmd = dbInstance.GetSqlStringCommand(sqlCmd.ToString())

			' Nullable properties map HasValue False to DBNull, giving SQL NULL; param is reused
			' as an Object holder for every column.
			If x_batchtransactiontemplate.BatchTemplateId.HasValue Then param = x_batchtransactiontemplate.BatchTemplateId Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("BatchTemplateId"), DbType.Int32, param)

			If x_batchtransactiontemplate.AccountId.HasValue Then param = x_batchtransactiontemplate.AccountId Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountId"), DbType.Int32, param)

			If x_batchtransactiontemplate.AccountHeadId.HasValue Then param = x_batchtransactiontemplate.AccountHeadId Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, param)

			If x_batchtransactiontemplate.TransactionType.HasValue Then param = x_batchtransactiontemplate.TransactionType Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionType"), DbType.Int32, param)

			If x_batchtransactiontemplate.TransactionAmount.HasValue Then param = x_batchtransactiontemplate.TransactionAmount Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionAmount"), DbType.Decimal, param)

			If x_batchtransactiontemplate.ModeOfTransactionCode.HasValue Then param = x_batchtransactiontemplate.ModeOfTransactionCode Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, param)

			If x_batchtransactiontemplate.TransactionDescriptionId.HasValue Then param = x_batchtransactiontemplate.TransactionDescriptionId Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionDescriptionId"), DbType.Int32, param)

			If x_batchtransactiontemplate.OrgElementId.HasValue Then param = x_batchtransactiontemplate.OrgElementId Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("OrgElementId"), DbType.Int32, param)

			If x_batchtransactiontemplate.CreatedBy.HasValue Then param = x_batchtransactiontemplate.CreatedBy Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, param)

			' Dates are the only columns where Insert checks a marker value: DateTime.MinValue
			' (year 1) lies outside the range of SQL Server datetime, so it is sent as NULL just
			' like an unset date.
			If x_batchtransactiontemplate.CreatedOn.HasValue AndAlso x_batchtransactiontemplate.CreatedOn.Value <> DateTime.MinValue Then param = x_batchtransactiontemplate.CreatedOn Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If x_batchtransactiontemplate.LastModifiedBy.HasValue Then param = x_batchtransactiontemplate.LastModifiedBy Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

			If x_batchtransactiontemplate.LastModifiedOn.HasValue AndAlso x_batchtransactiontemplate.LastModifiedOn.Value <> DateTime.MinValue Then param = x_batchtransactiontemplate.LastModifiedOn Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

			If x_batchtransactiontemplate.isHostEntry.HasValue Then param = x_batchtransactiontemplate.isHostEntry Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("isHostEntry"), DbType.Boolean, param)

			' Remarks is a reference type, so only Nothing becomes NULL; an empty string is stored
			' as an empty string.
			If (Not x_batchtransactiontemplate.Remarks Is Nothing) Then param = x_batchtransactiontemplate.Remarks Else param = DBNull.Value
			dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("Remarks"), DbType.String, param)


			Try
				' Without a transaction, Enterprise Library opens a connection for the command and
				' runs it there; the early Return still passes through Finally.
				If transaction Is Nothing Then
					' scope_identity yields a numeric value, and CType converts it to the Integer
					' key handed back to the caller.
					BatchTransactionTemplateId = CType(dbInstance.ExecuteScalar(cmd), Integer)
					Return
				End If
				' With a transaction, the command runs on the transaction's connection, so the
				' insert commits or rolls back with the caller's unit of work.
				BatchTransactionTemplateId = CType(dbInstance.ExecuteScalar(cmd, transaction), Integer)
			Catch ex As Exception
				Throw ex
			Finally
				' Connections are closed here only when this method owns them; a transaction's
				' connection must stay open until the caller commits or rolls back.
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Update"
		''' <summary>
		''' Updates by primary key with the default connection and returns the affected row count.
		''' </summary>
		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, Nothing, Nothing, String.Empty)
			Return retVal
		End Function

		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, Nothing, transaction, String.Empty)
			Return retVal
		End Function

		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, Nothing, transaction, connectionStringName)
			Return retVal
		End Function

		''' <summary>
		''' Overloads that take criteria update every row the condition matches instead of the
		''' entity's own key.
		''' </summary>
		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal criteria As String) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, criteria, Nothing, String.Empty)
			Return retVal
		End Function

		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, criteria, Nothing, connectionStringName)
			Return retVal
		End Function

		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim retVal As Integer = Update(x_batchtransactiontemplate, criteria, transaction, String.Empty)
			Return retVal
		End Function


		''' <summary>
		''' Full update: builds a SET list only from properties that carry a value, so unset
		''' properties leave their columns untouched, then adds a WHERE clause from criteria or from
		''' the key. Returns the number of rows affected, or 0 without contacting the database when
		''' nothing is set.
		''' </summary>
		Public Shared Function Update(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim dbInstance As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sqlCmd As StringBuilder

			sqlCmd = New StringBuilder()
			' Each block adds a comma only when the builder already holds text, so with only
			' BatchTemplateId and Remarks set the list becomes "BatchTemplateId =
			' @BatchTemplateId, Remarks = @Remarks".
			If x_batchtransactiontemplate.BatchTemplateId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("BatchTemplateId = {0}", dbInstance.BuildParameterName("BatchTemplateId"))
			End If
			If x_batchtransactiontemplate.AccountId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("AccountId = {0}", dbInstance.BuildParameterName("AccountId"))
			End If
			If x_batchtransactiontemplate.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("AccountHeadId = {0}", dbInstance.BuildParameterName("AccountHeadId"))
			End If
			If x_batchtransactiontemplate.TransactionType.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("TransactionType = {0}", dbInstance.BuildParameterName("TransactionType"))
			End If
			If x_batchtransactiontemplate.TransactionAmount.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("TransactionAmount = {0}", dbInstance.BuildParameterName("TransactionAmount"))
			End If
			If x_batchtransactiontemplate.ModeOfTransactionCode.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("ModeOfTransactionCode = {0}", dbInstance.BuildParameterName("ModeOfTransactionCode"))
			End If
			If x_batchtransactiontemplate.TransactionDescriptionId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("TransactionDescriptionId = {0}", dbInstance.BuildParameterName("TransactionDescriptionId"))
			End If
			If x_batchtransactiontemplate.OrgElementId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("OrgElementId = {0}", dbInstance.BuildParameterName("OrgElementId"))
			End If
			If x_batchtransactiontemplate.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("CreatedBy = {0}", dbInstance.BuildParameterName("CreatedBy"))
			End If
			' Unlike Insert, a CreatedOn of DateTime.MinValue is still listed here; its parameter
			' below turns it into NULL.
			If x_batchtransactiontemplate.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("CreatedOn = {0}", dbInstance.BuildParameterName("CreatedOn"))
			End If
			If x_batchtransactiontemplate.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("LastModifiedBy = {0}", dbInstance.BuildParameterName("LastModifiedBy"))
			End If
			If x_batchtransactiontemplate.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("LastModifiedOn = {0}", dbInstance.BuildParameterName("LastModifiedOn"))
			End If
			If x_batchtransactiontemplate.isHostEntry.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("isHostEntry = {0}", dbInstance.BuildParameterName("isHostEntry"))
			End If
			' Remarks has no marker value: Nothing leaves the column unchanged, and no value
			' written through this method sets it to NULL.
			If (Not x_batchtransactiontemplate.Remarks Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
					sqlCmd.Append(", ")
				End If

				sqlCmd.AppendFormat("Remarks = {0}", dbInstance.BuildParameterName("Remarks"))
			End If

			' No settable property means an empty SET list; returning 0 here skips sending a
			' statement with nothing to set, and the caller sees the same result as when no row
			' matched.
			If sqlCmd.Length = 0 Then Return 0

			' Empty criteria targets the single row whose key equals the entity's
			' BatchTransactionTemplateId; otherwise the criteria text is used verbatim and the
			' entity's key is ignored.
			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat("  where  BatchTransactionTemplateId = {0}", dbInstance.BuildParameterName("BatchTransactionTemplateId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			' The statement prefix is inserted only after the SET list is known to be non-empty,
			' which lets the length check above test the list alone.
			sqlCmd.Insert(0, "update x_BatchTransactionTemplate set ")
			cmd = dbInstance.GetSqlStringCommand(sqlCmd.ToString())

			' Parameters are bound under the same conditions that added their placeholders, so
			' each name in the SET list gets exactly one parameter. Integer.MinValue acts as a
			' marker for NULL: a BatchTemplateId of Integer.MinValue sets the column to NULL,
			' while Nothing leaves it alone.
			If x_batchtransactiontemplate.BatchTemplateId.HasValue Then
				If x_batchtransactiontemplate.BatchTemplateId.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("BatchTemplateId"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("BatchTemplateId"), DbType.Int32, x_batchtransactiontemplate.BatchTemplateId)
				End If
			End If
			If x_batchtransactiontemplate.AccountId.HasValue Then
				If x_batchtransactiontemplate.AccountId.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountId"), DbType.Int32, x_batchtransactiontemplate.AccountId)
				End If
			End If
			If x_batchtransactiontemplate.AccountHeadId.HasValue Then
				If x_batchtransactiontemplate.AccountHeadId.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, x_batchtransactiontemplate.AccountHeadId)
				End If
			End If
			If x_batchtransactiontemplate.TransactionType.HasValue Then
				If x_batchtransactiontemplate.TransactionType.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionType"), DbType.Int32, x_batchtransactiontemplate.TransactionType)
				End If
			End If
			' Decimal.MinValue is the NULL marker for the amount.
			If x_batchtransactiontemplate.TransactionAmount.HasValue Then
				If x_batchtransactiontemplate.TransactionAmount.Value = Decimal.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionAmount"), DbType.Decimal, x_batchtransactiontemplate.TransactionAmount)
				End If
			End If
			If x_batchtransactiontemplate.ModeOfTransactionCode.HasValue Then
				If x_batchtransactiontemplate.ModeOfTransactionCode.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_batchtransactiontemplate.ModeOfTransactionCode)
				End If
			End If
			If x_batchtransactiontemplate.TransactionDescriptionId.HasValue Then
				If x_batchtransactiontemplate.TransactionDescriptionId.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_batchtransactiontemplate.TransactionDescriptionId)
				End If
			End If
			If x_batchtransactiontemplate.OrgElementId.HasValue Then
				If x_batchtransactiontemplate.OrgElementId.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("OrgElementId"), DbType.Int32, x_batchtransactiontemplate.OrgElementId)
				End If
			End If
			If x_batchtransactiontemplate.CreatedBy.HasValue Then
				If x_batchtransactiontemplate.CreatedBy.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, x_batchtransactiontemplate.CreatedBy)
				End If
			End If
			' DateTime.MinValue clears the date column, which matches how Insert stores it.
			If x_batchtransactiontemplate.CreatedOn.HasValue Then
				If x_batchtransactiontemplate.CreatedOn.Value = DateTime.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, x_batchtransactiontemplate.CreatedOn)
				End If
			End If
			If x_batchtransactiontemplate.LastModifiedBy.HasValue Then
				If x_batchtransactiontemplate.LastModifiedBy.Value = Integer.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, x_batchtransactiontemplate.LastModifiedBy)
				End If
			End If
			If x_batchtransactiontemplate.LastModifiedOn.HasValue Then
				If x_batchtransactiontemplate.LastModifiedOn.Value = DateTime.MinValue Then
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_batchtransactiontemplate.LastModifiedOn)
				End If
			End If
			' isHostEntry has no NULL marker, so once a row holds a value, this method can change
			' it but cannot clear it.
			If x_batchtransactiontemplate.isHostEntry.HasValue Then
				dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("isHostEntry"), DbType.Boolean, x_batchtransactiontemplate.isHostEntry)
			End If
			If (Not x_batchtransactiontemplate.Remarks Is Nothing) Then
				dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("Remarks"), DbType.String, x_batchtransactiontemplate.Remarks)
			End If
			' Bound only when the key-based WHERE was built; with custom criteria the text
			' contains no key placeholder.
			If String.IsNullOrEmpty(criteria) Then
				dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("BatchTransactionTemplateId"), DbType.Int32, x_batchtransactiontemplate.BatchTransactionTemplateId)
			End If

			Dim retVal As Integer
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the affected row count, e.g. 1 for a key match and 0
					' when that key no longer exists.
					retVal = dbInstance.ExecuteNonQuery(cmd)
				Else
					retVal = dbInstance.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return retVal
		End Function

#End Region

#Region "Delete"
		''' <summary>
		''' Deletes the entity's row by key with the default connection and returns the number of
		''' rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate) As Integer
			Dim retVal As Integer = Delete(x_batchtransactiontemplate, Nothing, Nothing, String.Empty)
			Return retVal
		End Function

		Public Shared Function Delete(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction) As Integer
			Dim retVal As Integer = Delete(x_batchtransactiontemplate, Nothing, transaction, String.Empty)
			Return retVal
		End Function

		Public Shared Function Delete(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Delete(x_batchtransactiontemplate, Nothing, transaction, connectionStringName)
			Return retVal
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the entity; the entity is read only when
		''' criteria is empty, so these overloads need a non-empty condition.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return retVal
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return retVal
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return retVal
		End Function

		''' <summary>
		''' Full delete: removes either the single row keyed by the entity's
		''' BatchTransactionTemplateId or every row matching criteria, and returns the count.
		''' </summary>
		Public Shared Function Delete(ByVal x_batchtransactiontemplate As x_BatchTransactionTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim dbInstance As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sqlCmd As StringBuilder

			sqlCmd = New StringBuilder()
			sqlCmd.AppendFormat("delete from x_BatchTransactionTemplate")
			' Non-empty criteria goes into the WHERE clause as written, so a condition such as
			' "BatchTemplateId = 7" deletes every template row of that batch template.
			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat(" where BatchTransactionTemplateId =  {0}", dbInstance.BuildParameterName("BatchTransactionTemplateId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			cmd = dbInstance.GetSqlStringCommand(sqlCmd.ToString())

			If String.IsNullOrEmpty(criteria) Then
				' Key binding mirrors the branch above; the entity must be non-Nothing on this
				' path.
				dbInstance.AddInParameter(cmd, dbInstance.BuildParameterName("BatchTransactionTemplateId"), DbType.Int32, x_batchtransactiontemplate.BatchTransactionTemplateId)
			End If

			Dim retVal As Integer
			Try
				If transaction Is Nothing Then
					retVal = dbInstance.ExecuteNonQuery(cmd)
				Else
					retVal = dbInstance.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return retVal
		End Function

#End Region

#Region "Retrieve"
		''' <summary>
		''' Selects every column, optionally filtered by a raw SQL condition, and turns every row
		''' into an entity through BuildList; an empty criteria returns the whole table. There is no
		''' transaction parameter, so reads run on their own connection, apart from any open
		''' transaction.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BatchTransactionTemplate)
			' BuildList reads every mapped column by name, so the select must return all of them.
			Dim sqlCmd As String = "select * from x_BatchTransactionTemplate"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCmd += " where " + criteria
			End If

			Dim dbInstance As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				' ExecuteReader opens its own connection, and the reader holds it until it is
				' closed in Finally.
				dataReader = dbInstance.ExecuteReader(CommandType.Text, sqlCmd)

				Dim obj As List(Of x_BatchTransactionTemplate) = BuildList(dataReader)
				Return obj
			Catch ex As Exception
				Throw ex
			Finally
				' Closing the reader in Finally releases it even when BuildList throws part way
				' through.
				If (Not dataReader Is Nothing) Then
					If (Not dataReader.IsClosed) Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of x_BatchTransactionTemplate)
			Dim retVal As List(Of x_BatchTransactionTemplate) = Retrieve(String.Empty, String.Empty)
			Return retVal
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BatchTransactionTemplate)
			Dim retVal As List(Of x_BatchTransactionTemplate) = Retrieve(criteria, String.Empty)
			Return retVal
		End Function


		''' <summary>
		''' Builds the criteria from the integer key, e.g. key 15 gives "BatchTransactionTemplateId
		''' = 15", and returns the first match, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal batchtransactiontemplateid As Integer, ByVal connectionStringName As String) As x_BatchTransactionTemplate
			Dim list As List(Of x_BatchTransactionTemplate) = Retrieve(String.Format("BatchTransactionTemplateId = {0}", batchtransactiontemplateid), connectionStringName)

			If list.Count = 0 Then Return Nothing
			Return list(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal batchtransactiontemplateid As Integer) As x_BatchTransactionTemplate
			Dim retVal As x_BatchTransactionTemplate = RetrieveByKey(batchtransactiontemplateid, String.Empty)
			Return retVal
		End Function

#End Region

#Region "BuildX_ BatchTransactionTemplate"
		''' <summary>
		''' Reads the reader forward to the end and creates one entity per row. A NULL column leaves
		''' the property at its default (Nothing for nullable ones), and every column named here
		''' must exist in the result set or the reader's indexer fails.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_BatchTransactionTemplate)
			Dim retVal As List(Of x_BatchTransactionTemplate)
			Dim x_batchtransactiontemplateList As New List(Of x_BatchTransactionTemplate)
			Dim x_batchtransactiontemplate As x_BatchTransactionTemplate
			While dataReader.Read()
				x_batchtransactiontemplate = New x_BatchTransactionTemplate()
				' Each value is converted with CType to the property's underlying type, so a
				' change to a column type in the table needs a matching change here.
				If Not (dataReader("BatchTransactionTemplateId") Is DBNull.Value) Then x_batchtransactiontemplate.BatchTransactionTemplateId = CType(dataReader("BatchTransactionTemplateId"), Integer)
				If Not (dataReader("BatchTemplateId") Is DBNull.Value) Then x_batchtransactiontemplate.BatchTemplateId = CType(dataReader("BatchTemplateId"), Integer)
				If Not (dataReader("AccountId") Is DBNull.Value) Then x_batchtransactiontemplate.AccountId = CType(dataReader("AccountId"), Integer)
				If Not (dataReader("AccountHeadId") Is DBNull.Value) Then x_batchtransactiontemplate.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
				If Not (dataReader("TransactionType") Is DBNull.Value) Then x_batchtransactiontemplate.TransactionType = CType(dataReader("TransactionType"), Integer)
				If Not (dataReader("TransactionAmount") Is DBNull.Value) Then x_batchtransactiontemplate.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
				If Not (dataReader("ModeOfTransactionCode") Is DBNull.Value) Then x_batchtransactiontemplate.ModeOfTransactionCode = CType(dataReader("ModeOfTransactionCode"), Integer)
				If Not (dataReader("TransactionDescriptionId") Is DBNull.Value) Then x_batchtransactiontemplate.TransactionDescriptionId = CType(dataReader("TransactionDescriptionId"), Integer)
				If Not (dataReader("OrgElementId") Is DBNull.Value) Then x_batchtransactiontemplate.OrgElementId = CType(dataReader("OrgElementId"), Integer)
				If Not (dataReader("CreatedBy") Is DBNull.Value) Then x_batchtransactiontemplate.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not (dataReader("CreatedOn") Is DBNull.Value) Then x_batchtransactiontemplate.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not (dataReader("LastModifiedBy") Is DBNull.Value) Then x_batchtransactiontemplate.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				If Not (dataReader("LastModifiedOn") Is DBNull.Value) Then x_batchtransactiontemplate.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				If Not (dataReader("isHostEntry") Is DBNull.Value) Then x_batchtransactiontemplate.isHostEntry = CType(dataReader("isHostEntry"), Boolean)
				If Not (dataReader("Remarks") Is DBNull.Value) Then x_batchtransactiontemplate.Remarks = CType(dataReader("Remarks"), String)
				x_batchtransactiontemplateList.Add(x_batchtransactiontemplate)
			End While
			retVal = x_batchtransactiontemplateList
			Return retVal
		End Function

		''' <summary>
		''' Converts a DataTable into entities by reflection: each public property of
		''' x_BatchTransactionTemplate is looked up as a column of the same name and copied over.
		''' Returns Nothing, not an empty list, when the table has no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BatchTransactionTemplate)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim x_batchtransactiontemplateList As New List(Of x_BatchTransactionTemplate)
			Dim row As DataRow
			Dim x_batchtransactiontemplate As New x_BatchTransactionTemplate
			' Property metadata is fetched once from a throwaway instance and reused for every
			' row.
			Dim columnsInTable As PropertyInfo() = x_batchtransactiontemplate.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				x_batchtransactiontemplate = New x_BatchTransactionTemplate()
				For Each aProperty As PropertyInfo In columnsInTable
					' Each public property needs a column of the same name, or the DataRow indexer
					' throws; DBNull becomes Nothing, which empties a nullable property.
					If (row(aProperty.Name) Is DBNull.Value) Then
						aProperty.SetValue(x_batchtransactiontemplate, Nothing, Nothing)
					Else
						' The cell value is assigned as is, so the column's runtime type must be
						' assignable to the property, e.g. an Int32 column to an Integer?
						' property.
						aProperty.SetValue(x_batchtransactiontemplate, row(aProperty.Name), Nothing)
					End If
				Next
				x_batchtransactiontemplateList.Add(x_batchtransactiontemplate)
			Next
			x_batchtransactiontemplate = Nothing
			columnsInTable = Nothing

			Return x_batchtransactiontemplateList
		End Function

		''' <summary>
		''' Converts a list of entities into a DataTable with one column per public property and one
		''' row per entity; an empty list gives Nothing. Column types come from the first element's
		''' runtime type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_batchtransactiontemplateList As List(Of x_BatchTransactionTemplate)) As DataTable
			If (x_batchtransactiontemplateList.Count = 0) Then Return Nothing
			Dim columnsInTable As PropertyInfo() = x_batchtransactiontemplateList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow
			Dim i As Integer = 0
			While i < columnsInTable.Length
				Dim columnInTable As PropertyInfo = columnsInTable(i)
				' For Nullable(Of T) properties, the underlying type name is cut out of the type's
				' text, e.g. "System.Nullable`1[System.Int32]" becomes "System.Int32", and
				' resolved case-insensitively without throwing. DataColumn does not accept
				' Nullable types and represents missing values as DBNull.
				If columnInTable.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(columnInTable.Name, System.Type.GetType(columnInTable.PropertyType.ToString().Substring(columnInTable.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(columnInTable.Name, columnInTable.PropertyType))
				End If
				i += 1
			End While
			Dim x_batchtransactiontemplate As x_BatchTransactionTemplate
			i = 0
			While i < x_batchtransactiontemplateList.Count
				x_batchtransactiontemplate = x_batchtransactiontemplateList(i)
				dr = dt.NewRow()
				For Each aProperty As PropertyInfo In columnsInTable
					' GetValue returns Nothing for an unset nullable or a Nothing string, and that
					' is written as DBNull so the typed column accepts it.
					If aProperty.GetValue(x_batchtransactiontemplate, Nothing) Is Nothing Then
						dr(aProperty.Name) = DBNull.Value
					Else
						dr(aProperty.Name) = aProperty.GetValue(x_batchtransactiontemplate, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			columnsInTable = Nothing
			Return dt
		End Function
#End Region

	End Class


End Namespace
