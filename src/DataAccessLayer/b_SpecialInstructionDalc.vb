Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to access the b_SpecialInstruction table.
	''' </summary>
	Public Class b_SpecialInstructionDalc
#Region "Insert Methods"

		''' <summary>
		''' Reads and writes rows of the b_SpecialInstruction table through Enterprise Library
		''' Database objects, mapping each column to a same-named property of the
		''' b_SpecialInstruction model. Insert, Update and Delete each have a set of short overloads
		''' that fill in defaults (no transaction, empty connection-string name, no criteria) and
		''' forward to one full overload. That overload resolves the database, builds parameterised
		''' SQL, executes it, and closes the command's connection only when no transaction was
		''' passed, so a caller's transaction stays open. Retrieve and RetrieveByKey run a select
		''' with an optional where clause and hand the reader to BuildList. ToListOfObjects and
		''' ToDataTable convert between DataTables and model lists by reflection, matching column
		''' names to property names.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction)
			' This local exists only to fill the ByRef argument; the identity the full overload
			' writes into it is discarded when this method returns.
			Dim SpecialInstructionId As Integer = 0
			' A Nothing transaction makes the full overload run on its own connection, and
			' String.Empty makes it use ConfigManager.ConnectionStringName.
			Insert(b_specialinstruction, Nothing, String.Empty, SpecialInstructionId)
		End Sub

		''' <summary>
		''' Same as the single-argument form, but the row goes to the database named by
		''' connectionStringName; an empty name still falls back to the configured default.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal connectionStringName As String)
			Dim SpecialInstructionId As Integer = 0
			Insert(b_specialinstruction, Nothing, connectionStringName, SpecialInstructionId)
		End Sub


		''' <summary>
		''' The caller's variable receives the new SpecialInstructionId read back through
		''' scope_identity() after the insert.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByRef SpecialInstructionId As Integer)
			Insert(b_specialinstruction, Nothing, String.Empty, SpecialInstructionId)
		End Sub
		''' <summary>
		''' Combines a named connection with returning the new identity through the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal connectionStringName As String, ByRef SpecialInstructionId As Integer)
			Insert(b_specialinstruction, Nothing, connectionStringName, SpecialInstructionId)
		End Sub

		''' <summary>
		''' Runs the insert inside the caller's transaction; the caller keeps ownership of that
		''' transaction's connection and must commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction, ByRef SpecialInstructionId As Integer)
			Insert(b_specialinstruction, transaction, String.Empty, SpecialInstructionId)
		End Sub
		''' <summary>
		''' Transactional insert against a named database; the generated identity is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim SpecialInstructionId As Integer = 0
			Insert(b_specialinstruction, transaction, connectionStringName, SpecialInstructionId)
		End Sub

		''' <summary>
		''' Transactional insert against the default database; the generated identity is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction)
			Dim SpecialInstructionId As Integer = 0
			Insert(b_specialinstruction, transaction, String.Empty, SpecialInstructionId)
		End Sub

		''' <summary>
		''' Every one of the fifteen data columns is always listed, so properties with no value are
		''' written as NULL rather than left to column defaults. SpecialInstructionId is not
		''' inserted; the database generates it and it is read back into the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SpecialInstructionId As Integer)
			Dim db As Database
			' Nothing and an empty string both select the configured default connection string
			' name.
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim SqlParamValue As Object
			Dim sqlCommandText As New StringBuilder

			' The column list below and the value placeholders that follow must stay in the same
			' order, because the insert pairs them by position.
			sqlCommandText.Append("insert into b_SpecialInstruction(")

			sqlCommandText.Append("[AccountId], [InstructionNumber], [InstructionDate], [InstructionDescription], [Status], [EnteredBy], [PassedBy], [PassFlag], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ValidUpto], [InstructionGivenBy]")
			sqlCommandText.Append(") ")
			sqlCommandText.Append("values( ")
			' BuildParameterName adds the provider's parameter prefix; the same call is used when
			' adding each parameter, so the placeholder text and the parameter name always match.
			sqlCommandText.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("InstructionNumber"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("InstructionDate"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("InstructionDescription"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("ValidUpto"))
			sqlCommandText.AppendFormat(", {0}", db.BuildParameterName("InstructionGivenBy"))
			sqlCommandText.Append(")")

			' Appending select scope_identity() to the same batch returns the identity created by
			' this insert in this scope, which ExecuteScalar then reads as the first column of the
			' first row.
			sqlCommandText.Append(" select scope_identity()")

			sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

			' A nullable with no value becomes DBNull.Value so the column is written as NULL.
			' Unlike Update, an integer of Int32.MinValue is sent as that number here, not as
			' NULL.
			If b_specialinstruction.AccountId.HasValue Then
				SqlParamValue = b_specialinstruction.AccountId
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, SqlParamValue)

			If b_specialinstruction.InstructionNumber.HasValue Then
				SqlParamValue = b_specialinstruction.InstructionNumber
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionNumber"), System.Data.DbType.Int32, SqlParamValue)

			' DateTime.MinValue is treated like no value: for example an InstructionDate of
			' DateTime.MinValue is stored as NULL, not as that date.
			If b_specialinstruction.InstructionDate.HasValue AndAlso b_specialinstruction.InstructionDate.Value <> DateTime.MinValue Then
				SqlParamValue = b_specialinstruction.InstructionDate
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionDate"), System.Data.DbType.DateTime, SqlParamValue)

			' Only Nothing becomes NULL; an empty string is stored as an empty string.
			If Not b_specialinstruction.InstructionDescription Is Nothing Then
				SqlParamValue = b_specialinstruction.InstructionDescription
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionDescription"), System.Data.DbType.String, SqlParamValue)

			' Status and PassFlag have no sentinel value; any set Boolean is written as is.
			If b_specialinstruction.Status.HasValue Then
				SqlParamValue = b_specialinstruction.Status
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), System.Data.DbType.Boolean, SqlParamValue)

			If b_specialinstruction.EnteredBy.HasValue Then
				SqlParamValue = b_specialinstruction.EnteredBy
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, SqlParamValue)

			If b_specialinstruction.PassedBy.HasValue Then
				SqlParamValue = b_specialinstruction.PassedBy
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, SqlParamValue)

			If b_specialinstruction.PassFlag.HasValue Then
				SqlParamValue = b_specialinstruction.PassFlag
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), System.Data.DbType.Boolean, SqlParamValue)

			' Same DateTime.MinValue-to-NULL rule as InstructionDate; CreatedOn, LastModifiedOn
			' and ValidUpto below follow it too.
			If b_specialinstruction.TransactionDate.HasValue AndAlso b_specialinstruction.TransactionDate.Value <> DateTime.MinValue Then
				SqlParamValue = b_specialinstruction.TransactionDate
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, SqlParamValue)

			If b_specialinstruction.CreatedBy.HasValue Then
				SqlParamValue = b_specialinstruction.CreatedBy
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, SqlParamValue)

			If b_specialinstruction.CreatedOn.HasValue AndAlso b_specialinstruction.CreatedOn.Value <> DateTime.MinValue Then
				SqlParamValue = b_specialinstruction.CreatedOn
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, SqlParamValue)

			If b_specialinstruction.LastModifiedBy.HasValue Then
				SqlParamValue = b_specialinstruction.LastModifiedBy
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, SqlParamValue)

			If b_specialinstruction.LastModifiedOn.HasValue AndAlso b_specialinstruction.LastModifiedOn.Value <> DateTime.MinValue Then
				SqlParamValue = b_specialinstruction.LastModifiedOn
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, SqlParamValue)

			If b_specialinstruction.ValidUpto.HasValue AndAlso b_specialinstruction.ValidUpto.Value <> DateTime.MinValue Then
				SqlParamValue = b_specialinstruction.ValidUpto
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("ValidUpto"), System.Data.DbType.DateTime, SqlParamValue)

			' As with InstructionDescription, only Nothing maps to NULL.
			If Not b_specialinstruction.InstructionGivenBy Is Nothing Then
				SqlParamValue = b_specialinstruction.InstructionGivenBy
			Else
				SqlParamValue = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionGivenBy"), System.Data.DbType.String, SqlParamValue)

			Try
				' Without a transaction the Database object supplies its own connection; with one,
				' the command runs on the transaction's connection.
				If transaction Is Nothing Then
					' CInt converts the scalar returned by scope_identity() to Integer before it
					' is stored in the ByRef argument.
					SpecialInstructionId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					SpecialInstructionId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method supplied it; with a transaction
				' the connection belongs to the caller and closing it would break the rest of that
				' transaction.
				If transaction Is Nothing Then
					If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Passing Nothing for criteria makes the full overload update the single row whose key is
		''' the object's SpecialInstructionId.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, Nothing, Nothing, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, Nothing, transaction, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Key-based update inside the caller's transaction on a named database.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, Nothing, transaction, connectionStringName)
			Return RowsAffected
		End Function

		''' <summary>
		''' With non-empty criteria the object's key is ignored and every row matching the where
		''' text receives the same values.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal criteria As String) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, criteria, Nothing, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Criteria-based update against a named database.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, criteria, Nothing, connectionStringName)
			Return RowsAffected
		End Function

		''' <summary>
		''' Criteria-based update inside the caller's transaction.
		''' </summary>
		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim RowsAffected As Integer = Update(b_specialinstruction, criteria, transaction, String.Empty)
			Return RowsAffected
		End Function

		Public Shared Function Update(ByVal b_specialinstruction As b_SpecialInstruction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlCommandText As New StringBuilder

			If b_specialinstruction.AccountId.HasValue Then
				' The builder is still empty only before the first SET item, so this puts a comma
				' before every item except the first.
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If b_specialinstruction.InstructionNumber.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("InstructionNumber = {0}", db.BuildParameterName("InstructionNumber"))
			End If
			' Here a DateTime.MinValue still puts the column into the SET list; the parameter step
			' further down turns it into NULL.
			If b_specialinstruction.InstructionDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("InstructionDate = {0}", db.BuildParameterName("InstructionDate"))
			End If
			If Not b_specialinstruction.InstructionDescription Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("InstructionDescription = {0}", db.BuildParameterName("InstructionDescription"))
			End If
			If b_specialinstruction.Status.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If
			If b_specialinstruction.EnteredBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If
			If b_specialinstruction.PassedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If
			If b_specialinstruction.PassFlag.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
			End If
			If b_specialinstruction.TransactionDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
			End If
			If b_specialinstruction.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If b_specialinstruction.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If b_specialinstruction.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If b_specialinstruction.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If b_specialinstruction.ValidUpto.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("ValidUpto = {0}", db.BuildParameterName("ValidUpto"))
			End If
			If Not b_specialinstruction.InstructionGivenBy Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
					sqlCommandText.Append(", ")
				End If
				sqlCommandText.AppendFormat("InstructionGivenBy = {0}", db.BuildParameterName("InstructionGivenBy"))
			End If

			' When no property is set there is nothing to update, so 0 is returned and no command
			' is executed.
			If sqlCommandText.Length = 0 Then
				Return 0
			End If

			' Empty criteria means the row is chosen by key, so the object's SpecialInstructionId
			' must hold the intended row's id; otherwise the caller's text is appended verbatim
			' after where and must be a valid predicate on this table.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandText.AppendFormat("  where  SpecialInstructionId = {0}", db.BuildParameterName("SpecialInstructionId"))
			Else
				sqlCommandText.AppendFormat(" where {0}", criteria)
			End If
			' The update prefix is inserted at position 0 only now, because the SET-list steps
			' above relied on the builder being empty to detect their first item.
			sqlCommandText.Insert(0, "update b_SpecialInstruction set ")

			sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

			' Parameters are added under exactly the same conditions as the SET items, so every
			' placeholder in the text has a value. Int32.MinValue acts as a "set to NULL" marker:
			' an AccountId of Int32.MinValue gives AccountId = NULL.
			If b_specialinstruction.AccountId.HasValue Then
				If b_specialinstruction.AccountId.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, b_specialinstruction.AccountId)
				End If
			End If
			If b_specialinstruction.InstructionNumber.HasValue Then
				If b_specialinstruction.InstructionNumber.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionNumber"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionNumber"), System.Data.DbType.Int32, b_specialinstruction.InstructionNumber)
				End If
			End If
			' DateTime.MinValue is the NULL marker for date columns, matching the Insert rule.
			If b_specialinstruction.InstructionDate.HasValue Then
				If b_specialinstruction.InstructionDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionDate"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionDate"), System.Data.DbType.DateTime, b_specialinstruction.InstructionDate)
				End If
			End If
			' Strings have no NULL marker here; a column can only be cleared to an empty string,
			' because Nothing leaves it out of the update.
			If Not b_specialinstruction.InstructionDescription Is Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionDescription"), System.Data.DbType.String, b_specialinstruction.InstructionDescription)
			End If
			' Booleans have no NULL marker either; a set value is always written as is.
			If b_specialinstruction.Status.HasValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), System.Data.DbType.Boolean, b_specialinstruction.Status)
			End If
			If b_specialinstruction.EnteredBy.HasValue Then
				If b_specialinstruction.EnteredBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), System.Data.DbType.Int32, b_specialinstruction.EnteredBy)
				End If
			End If
			If b_specialinstruction.PassedBy.HasValue Then
				If b_specialinstruction.PassedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), System.Data.DbType.Int32, b_specialinstruction.PassedBy)
				End If
			End If
			If b_specialinstruction.PassFlag.HasValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), System.Data.DbType.Boolean, b_specialinstruction.PassFlag)
			End If
			If b_specialinstruction.TransactionDate.HasValue Then
				If b_specialinstruction.TransactionDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, b_specialinstruction.TransactionDate)
				End If
			End If
			If b_specialinstruction.CreatedBy.HasValue Then
				If b_specialinstruction.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, b_specialinstruction.CreatedBy)
				End If
			End If
			If b_specialinstruction.CreatedOn.HasValue Then
				If b_specialinstruction.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, b_specialinstruction.CreatedOn)
				End If
			End If
			If b_specialinstruction.LastModifiedBy.HasValue Then
				If b_specialinstruction.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, b_specialinstruction.LastModifiedBy)
				End If
			End If
			If b_specialinstruction.LastModifiedOn.HasValue Then
				If b_specialinstruction.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, b_specialinstruction.LastModifiedOn)
				End If
			End If
			If b_specialinstruction.ValidUpto.HasValue Then
				If b_specialinstruction.ValidUpto.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("ValidUpto"), System.Data.DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("ValidUpto"), System.Data.DbType.DateTime, b_specialinstruction.ValidUpto)
				End If
			End If
			If Not b_specialinstruction.InstructionGivenBy Is Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("InstructionGivenBy"), System.Data.DbType.String, b_specialinstruction.InstructionGivenBy)
			End If
			' The key parameter is only added when the where clause uses it, matching the choice
			' made when the text was built.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("SpecialInstructionId"), System.Data.DbType.Int32, b_specialinstruction.SpecialInstructionId)
			End If
			Dim RowsAffected As Integer

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the update changed; 0 means no
					' row matched the key or criteria.
					RowsAffected = db.ExecuteNonQuery(sqlCommand)
				Else
					RowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, a caller-owned transaction's connection is left open.
				If transaction Is Nothing Then
					If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try

			Return RowsAffected

		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes the single row whose key is the object's SpecialInstructionId.
		''' </summary>
		Public Shared Function Delete(ByVal b_specialinstruction As b_SpecialInstruction) As Integer
			Dim RowsAffected As Integer = Delete(b_specialinstruction, Nothing, Nothing, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Key-based delete inside the caller's transaction.
		''' </summary>
		Public Shared Function Delete(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction) As Integer
			Dim RowsAffected As Integer = Delete(b_specialinstruction, Nothing, transaction, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Key-based delete inside the caller's transaction on a named database.
		''' </summary>
		Public Shared Function Delete(ByVal b_specialinstruction As b_SpecialInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim RowsAffected As Integer = Delete(b_specialinstruction, Nothing, transaction, connectionStringName)
			Return RowsAffected
		End Function

		''' <summary>
		''' No object is passed; this works because the full overload reads the object only when
		''' criteria is empty. With empty criteria here it would read the key from Nothing and fail
		''' with a NullReferenceException.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Criteria-based delete against a named database.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return RowsAffected
		End Function

		''' <summary>
		''' Criteria-based delete inside the caller's transaction.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim RowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return RowsAffected
		End Function

		''' <summary>
		''' Deletes either the single row identified by the object's key or every row matching the
		''' caller's where text, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal b_specialinstruction As b_SpecialInstruction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim sqlCommand As DbCommand

			Dim sqlCommandText As New StringBuilder

			sqlCommandText.AppendFormat("delete from b_SpecialInstruction")

			' Empty criteria selects the key form; otherwise the criteria text is used verbatim as
			' the predicate.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandText.AppendFormat(" where SpecialInstructionId =  {0}", db.BuildParameterName("SpecialInstructionId"))
			Else
				sqlCommandText.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

			' The key parameter is bound only in the key form, so the object may be Nothing
			' whenever criteria is given.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("SpecialInstructionId"), System.Data.DbType.Int32, b_specialinstruction.SpecialInstructionId)
			End If

			Dim RowsAffected As Integer
			Try
				If transaction Is Nothing Then
					RowsAffected = db.ExecuteNonQuery(sqlCommand)
				Else
					RowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed, so a caller's
				' transaction can continue after the delete.
				If transaction Is Nothing Then
					If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
						sqlCommand.Connection.Close()
					End If
				End If
			End Try


			Return RowsAffected
		End Function

#End Region

#Region "Select Methods"

		''' <summary>
		''' Returns every row when criteria is empty, otherwise only the rows matching the caller's
		''' where text, which is concatenated directly into the query. The list is empty, not
		''' Nothing, when no row matches.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_SpecialInstruction)
			Dim sqlQuery As String = "select * from b_SpecialInstruction"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' The query is sent as plain text with no parameters, so any values in criteria
				' must already be formatted as SQL literals.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				' The Finally block still runs after BuildList returns, so the reader is closed
				' only once the whole list has been built.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed even when BuildList throws part way through.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Loads every row from the default database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_SpecialInstruction)
			Dim b_specialinstructionList As List(Of b_SpecialInstruction) = Retrieve(String.Empty, String.Empty)
			Return b_specialinstructionList
		End Function

		''' <summary>
		''' Filters with the caller's where text against the default database.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_SpecialInstruction)
			Dim b_specialinstructionList As List(Of b_SpecialInstruction) = Retrieve(criteria, String.Empty)
			Return b_specialinstructionList
		End Function

		Public Shared Function RetrieveByKey(ByVal specialinstructionid As Integer, ByVal connectionStringName As String) As b_SpecialInstruction
			' The key is formatted as an integer literal: an id of 42 gives "SpecialInstructionId
			' = 42".
			Dim query As String = String.Format("SpecialInstructionId = {0}", specialinstructionid)
			Dim tList As List(Of b_SpecialInstruction) = Retrieve(query, connectionStringName)
			' Returns Nothing when no row matches; if several matched, only the first row read
			' would be returned.
			If (tList.Count = 0) Then
				Return Nothing
			Else
				Return tList(0)
			End If
		End Function

		''' <summary>
		''' Key lookup against the default database.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal specialinstructionid As Integer) As b_SpecialInstruction
			Dim b_specialinstruction As b_SpecialInstruction = RetrieveByKey(specialinstructionid, String.Empty)
			Return b_specialinstruction
		End Function

		''' <summary>
		''' Reads every remaining row of the reader into a new model object. Each column is looked
		''' up by name, so the query must return all sixteen columns used here.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_SpecialInstruction)
			Dim b_specialinstructionList As New List(Of b_SpecialInstruction)
			Dim b_specialinstruction As b_SpecialInstruction

			While dataReader.Read()
				b_specialinstruction = New b_SpecialInstruction()

				' For a NULL column the assignment is skipped, so the property keeps whatever
				' value a newly constructed b_SpecialInstruction has.
				If Not IsDBNull(dataReader("SpecialInstructionId")) Then
					b_specialinstruction.SpecialInstructionId = CInt(dataReader("SpecialInstructionId"))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					b_specialinstruction.AccountId = CInt(dataReader("AccountId"))
				End If
				If Not IsDBNull(dataReader("InstructionNumber")) Then
					b_specialinstruction.InstructionNumber = CInt(dataReader("InstructionNumber"))
				End If
				If Not IsDBNull(dataReader("InstructionDate")) Then
					' CDate, CInt, CBool and CStr convert the provider's value; the column types
					' must be convertible to these or the read throws.
					b_specialinstruction.InstructionDate = CDate(dataReader("InstructionDate"))
				End If
				If Not IsDBNull(dataReader("InstructionDescription")) Then
					b_specialinstruction.InstructionDescription = CStr(dataReader("InstructionDescription"))
				End If
				If Not IsDBNull(dataReader("Status")) Then
					b_specialinstruction.Status = CBool(dataReader("Status"))
				End If
				If Not IsDBNull(dataReader("EnteredBy")) Then
					b_specialinstruction.EnteredBy = CInt(dataReader("EnteredBy"))
				End If
				If Not IsDBNull(dataReader("PassedBy")) Then
					b_specialinstruction.PassedBy = CInt(dataReader("PassedBy"))
				End If
				If Not IsDBNull(dataReader("PassFlag")) Then
					b_specialinstruction.PassFlag = CBool(dataReader("PassFlag"))
				End If
				If Not IsDBNull(dataReader("TransactionDate")) Then
					b_specialinstruction.TransactionDate = CDate(dataReader("TransactionDate"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					b_specialinstruction.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					b_specialinstruction.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					b_specialinstruction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					b_specialinstruction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader("ValidUpto")) Then
					b_specialinstruction.ValidUpto = CDate(dataReader("ValidUpto"))
				End If
				If Not IsDBNull(dataReader("InstructionGivenBy")) Then
					b_specialinstruction.InstructionGivenBy = CStr(dataReader("InstructionGivenBy"))
				End If
				' Each row produces a separate object, in reader order.
				b_specialinstructionList.Add(b_specialinstruction)
			End While

			Return b_specialinstructionList

		End Function

#End Region

		''' <summary>
		''' Converts datatable into list of b_SpecialInstruction.
		''' </summary>
		''' <param name="dt">datatable</param>
		''' <returns>Returns list of b_SpecialInstruction</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_SpecialInstruction)
			' An empty table yields Nothing rather than an empty list, so callers must check for
			' Nothing before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim rowNo As Integer

			'' Read all the rows
			Dim list As List(Of b_SpecialInstruction) = New List(Of b_SpecialInstruction)
			Dim dr As DataRow
			Dim b_specialinstruction As b_SpecialInstruction
			' This first instance is used only to discover the property list; the loop below
			' creates a fresh object for every row.
			b_specialinstruction = New b_SpecialInstruction

			''find all the properties of the b_SpecialInstruction class
			Dim pList As Reflection.PropertyInfo() = b_specialinstruction.GetType().GetProperties()

			' Each public property must have a same-named column in the table, because dr(p.Name)
			' throws for a missing column, and each must be writable for SetValue to succeed.
			For rowNo = 0 To dt.Rows.Count - 1
				dr = dt.Rows(rowNo)
				b_specialinstruction = New b_SpecialInstruction

				''Read all properties with in the columns of data table
				For Each p As Reflection.PropertyInfo In pList
					''Map the value of the equivalent column to the b_SpecialInstruction property
					If dr(p.Name) Is DBNull.Value Then
						' A DBNull column sets the property to Nothing, which for a nullable
						' property means no value.
						p.SetValue(b_specialinstruction, Nothing, Nothing)
					Else
						' The column value is assigned without conversion, so its type must match
						' the property type; for example an Int32 column can fill an Integer?
						' property.
						p.SetValue(b_specialinstruction, dr(p.Name), Nothing)
					End If
				Next

				list.Add(b_specialinstruction)
			Next
			b_specialinstruction = Nothing
			pList = Nothing
			Return list

		End Function


		''' <summary>
		''' Create a data table for list of b_SpecialInstruction.
		''' </summary>
		''' <param name="b_specialinstructionList">list of b_SpecialInstruction</param>
		''' <returns>datatable with values updated</returns>
		Public Shared Function ToDataTable(ByVal b_specialinstructionList As List(Of b_SpecialInstruction)) As DataTable

			' An empty list yields Nothing rather than an empty table; the list itself must not be
			' Nothing.
			If b_specialinstructionList.Count = 0 Then
				Return Nothing
			End If
			Dim rowNo As Integer
			'' Read all the rows
			Dim b_specialinstruction As b_SpecialInstruction
			Dim dr As DataRow

			''find all the properties of the b_SpecialInstruction class
			Dim pList As Reflection.PropertyInfo() = b_specialinstructionList.Item(0).GetType().GetProperties()

			Dim dt As DataTable = New DataTable

			For rowNo = 0 To pList.Length - 1
				Dim p As Reflection.PropertyInfo = pList(rowNo)
				' DataColumn cannot use a Nullable type, so the underlying type is cut out of the
				' type name: "System.Nullable`1[System.Int32]" gives "[System.Int32]", then
				' removing the brackets gives "System.Int32". Type.GetType is called with
				' throwOnError False and ignoreCase True.
				If p.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(p.Name, System.Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic properties, such as String, keep their own type as the column
					' type.
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
			Next

			For rowNo = 0 To b_specialinstructionList.Count - 1
				b_specialinstruction = b_specialinstructionList.Item(rowNo)
				dr = dt.NewRow()
				''Read all properties of the b_SpecialInstruction class into the columns of data table
				For Each p As Reflection.PropertyInfo In pList
					' A property that is Nothing, including a nullable with no value, is stored as
					' DBNull.Value, the form a DataTable uses for missing values.
					If p.GetValue(b_specialinstruction, Nothing) Is Nothing Then
						dr(p.Name) = DBNull.Value
					Else
						dr(p.Name) = p.GetValue(b_specialinstruction, Nothing)
					End If
				Next
				' Rows are added in list order, so row index and list index correspond.
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			pList = Nothing
			Return dt
		End Function

	End Class

End Namespace
