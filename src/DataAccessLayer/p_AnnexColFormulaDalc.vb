Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the p_AnnexColFormula table to and from p_AnnexColFormula objects using Shared
	''' methods only, so the class keeps no state between calls. Each group of public overloads
	''' fills in defaults and forwards to one full worker per operation. An empty connection string
	''' name means ConfigManager.ConnectionStringName is used. A Nothing transaction means the
	''' Enterprise Library Database object runs the command on its own connection, which the worker
	''' closes afterwards; otherwise the command joins the caller's transaction and the caller owns
	''' the connection.
	''' </summary>
	Public Class p_AnnexColFormulaDalc
		#Region "Constructor"

		''' <summary>
		''' Every member is Shared, so an instance is never needed to call any method here.
		''' </summary>
		Public Sub New()
		End Sub

		#End Region

		#Region "Insert Methods"

		''' <summary>
		''' The generated key is written into a local and then discarded; use an overload with a
		''' ByRef AnnexColFormulaId to get it back.
		''' </summary>
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula)
			Dim AnnexColFormulaId As Integer = 0
			Insert(p_annexcolformula, Nothing, String.Empty, AnnexColFormulaId)
		End Sub

		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal connectionStringName As String)
			Dim AnnexColFormulaId As Integer = 0
			Insert(p_annexcolformula, Nothing, connectionStringName, AnnexColFormulaId)
		End Sub

		''' <summary>
		''' Receives the identity value the database generated for the new row, through the ByRef
		''' parameter.
		''' </summary>
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByRef AnnexColFormulaId As Integer)
			Insert(p_annexcolformula, Nothing, String.Empty, AnnexColFormulaId)
		End Sub

		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal connectionStringName As String, ByRef AnnexColFormulaId As Integer)
			Insert(p_annexcolformula, Nothing, connectionStringName, AnnexColFormulaId)
		End Sub


		''' <summary>
		''' Runs inside the caller's transaction on the default connection string, and returns the
		''' new key through the ByRef parameter.
		''' </summary>
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction, ByRef AnnexColFormulaId As Integer)
			Insert(p_annexcolformula, transaction, String.Empty, AnnexColFormulaId)
		End Sub

		''' <summary>
		''' When a transaction is supplied, the connection it belongs to is what actually runs the
		''' command; the connection string name only selects the Database object that builds the
		''' parameters and executes the command.
		''' </summary>
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AnnexColFormulaId As Integer = 0
			Insert(p_annexcolformula, transaction, connectionStringName, AnnexColFormulaId)
		End Sub
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction)
			Dim AnnexColFormulaId As Integer = 0
			Insert(p_annexcolformula, transaction, String.Empty, AnnexColFormulaId)
		End Sub
		

		''' <summary>
		''' Inserts all fourteen data columns in one statement and returns the new identity through
		''' AnnexColFormulaId. The key column is left out of the column list, so the database must
		''' generate it. Every column gets a parameter, and unset values are written as NULL rather
		''' than left out.
		''' </summary>
		Public Shared Sub Insert(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AnnexColFormulaId As Integer)
			'create instance of database  
			Dim database As Database
			' A Nothing or empty name falls back to the configured default connection string name.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim commandText As StringBuilder = New StringBuilder
			commandText.Append("insert into p_AnnexColFormula(")
			' The order of this column list must match the order of the placeholders appended
			' below, because an INSERT pairs columns and values by position. The parameters
			' themselves are bound by name.
			commandText.Append("[AnnexId], [SchemeContributorId], [ColHeadingId], [ChildSchemeContributorId], [ChildColHeadingId], [ConstantValue], [OperatorId], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			commandText.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the same name used here
			' and in AddInParameter refers to the same parameter.
			commandText.AppendFormat("{0}", database.BuildParameterName("AnnexId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("SchemeContributorId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ColHeadingId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ChildSchemeContributorId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ChildColHeadingId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ConstantValue"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("OperatorId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("SeqNo"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("Status"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			commandText.Append(")")

			' Runs in the same batch as the insert, so ExecuteScalar returns the identity created
			' by this insert rather than one created in another scope. SCOPE_IDENTITY returns a
			' numeric value, which is why the result is passed through CInt.
			commandText.Append(" select scope_identity()")

			dbCommand = database.GetSqlStringCommand(commandText.ToString())
			' This single variable is reused for every parameter. Each field either supplies its
			' value or DBNull.Value, so every placeholder in the statement always has a bound
			' parameter.
			Dim val As Object

			If p_annexcolformula.AnnexId.HasValue Then
				val = p_annexcolformula.AnnexId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AnnexId"), DbType.Int32, val)
			If p_annexcolformula.SchemeContributorId.HasValue Then
				val = p_annexcolformula.SchemeContributorId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, val)
			If p_annexcolformula.ColHeadingId.HasValue Then
				val = p_annexcolformula.ColHeadingId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, val)
			If p_annexcolformula.ChildSchemeContributorId.HasValue Then
				val = p_annexcolformula.ChildSchemeContributorId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, val)
			If p_annexcolformula.ChildColHeadingId.HasValue Then
				val = p_annexcolformula.ChildColHeadingId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ChildColHeadingId"), DbType.Int32, val)
			If p_annexcolformula.ConstantValue.HasValue Then
				val = p_annexcolformula.ConstantValue
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ConstantValue"), DbType.Decimal, val)
			If p_annexcolformula.OperatorId.HasValue Then
				val = p_annexcolformula.OperatorId
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("OperatorId"), DbType.Int32, val)
			If p_annexcolformula.SeqNo.HasValue Then
				val = p_annexcolformula.SeqNo
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("SeqNo"), DbType.Int32, val)
			' Only Nothing becomes NULL. An empty string is stored as an empty string.
			If p_annexcolformula.Remarks IsNot Nothing Then
				val = p_annexcolformula.Remarks
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, val)
			' Unlike Update, the integer fields get no Int32.MinValue check here. A value of
			' Int32.MinValue is inserted as that number, not as NULL.
			If p_annexcolformula.Status.HasValue Then
				val = p_annexcolformula.Status
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, val)
			If p_annexcolformula.CreatedBy.HasValue Then
				val = p_annexcolformula.CreatedBy
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, val)
			' A CreatedOn equal to DateTime.MinValue is treated as unset and written as NULL. For
			' example, a date left at its default value produces a NULL column.
			If p_annexcolformula.CreatedOn.HasValue AndAlso p_annexcolformula.CreatedOn.Value <> DateTime.MinValue Then
				val = p_annexcolformula.CreatedOn
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, val)
			If p_annexcolformula.LastModifiedBy.HasValue Then
				val = p_annexcolformula.LastModifiedBy
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
			' Uses the same rule as CreatedOn: both Nothing and DateTime.MinValue become NULL.
			If p_annexcolformula.LastModifiedOn.HasValue AndAlso p_annexcolformula.LastModifiedOn.Value <> DateTime.MinValue Then
				val = p_annexcolformula.LastModifiedOn
			Else
				val = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)
			' Without a transaction, ExecuteScalar opens its own connection. With one, the command
			' runs on the transaction's connection, so the insert commits or rolls back together
			' with the caller's other work.
			Try
				If transaction Is Nothing Then
					AnnexColFormulaId = CInt(database.ExecuteScalar(dbCommand))
				Else
					AnnexColFormulaId = CInt(database.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it. Closing a transaction's
				' connection here would break the caller's later commands and its commit.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		#End Region

		#Region "Update Methods"

		''' <summary>
		''' Updates by primary key. Nothing for the criteria makes the worker build "where
		''' AnnexColFormulaId = parameter".
		''' </summary>
		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula) As Int32
			Update = Update(p_annexcolformula, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction) As Int32
			Update = Update(p_annexcolformula, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Update = Update(p_annexcolformula, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Applies the SET list to every row matching the raw criteria text instead of the entity's
		''' key.
		''' </summary>
		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal criteria As String) As Int32
			Update = Update(p_annexcolformula, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Update = Update(p_annexcolformula, criteria, Nothing, connectionStringName)
		End Function


		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Update = Update(p_annexcolformula, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Performs a partial update. Only fields that hold a value appear in the SET list, so a
		''' field left as Nothing keeps its current database value. Returns the affected row count,
		''' or 0 without contacting the database when no field is set.
		''' </summary>
		Public Shared Function Update(ByVal p_annexcolformula As p_AnnexColFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			' create instance of database  
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim commandText As StringBuilder = New StringBuilder
			' A comma is added only when the builder already holds an assignment, so the list has
			' no leading comma. For example, with only AnnexId = 5 and SeqNo = 2 set, the text
			' becomes "AnnexId = @AnnexId, SeqNo = @SeqNo" under a provider that uses the "@"
			' prefix.
			If p_annexcolformula.AnnexId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("AnnexId = {0}", database.BuildParameterName("AnnexId"))
			End If
			If p_annexcolformula.SchemeContributorId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("SchemeContributorId = {0}", database.BuildParameterName("SchemeContributorId"))
			End If
			If p_annexcolformula.ColHeadingId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("ColHeadingId = {0}", database.BuildParameterName("ColHeadingId"))
			End If
			If p_annexcolformula.ChildSchemeContributorId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("ChildSchemeContributorId = {0}", database.BuildParameterName("ChildSchemeContributorId"))
			End If
			If p_annexcolformula.ChildColHeadingId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("ChildColHeadingId = {0}", database.BuildParameterName("ChildColHeadingId"))
			End If
			If p_annexcolformula.ConstantValue.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("ConstantValue = {0}", database.BuildParameterName("ConstantValue"))
			End If
			If p_annexcolformula.OperatorId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("OperatorId = {0}", database.BuildParameterName("OperatorId"))
			End If
			If p_annexcolformula.SeqNo.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("SeqNo = {0}", database.BuildParameterName("SeqNo"))
			End If
			' For Remarks, a non-Nothing string, including an empty one, is included in the
			' update.
			If p_annexcolformula.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If p_annexcolformula.Status.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
			End If
			If p_annexcolformula.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			' Any CreatedOn value is included here, including DateTime.MinValue. The parameter
			' step further down turns that value into NULL.
			If p_annexcolformula.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If p_annexcolformula.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If p_annexcolformula.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
				commandText.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			' At this point the builder holds only the SET list, so a length of 0 means nothing
			' was set. The method returns 0 even if criteria was given.
			If commandText.Length = 0 Then
				Return 0
			End If

			' Empty criteria selects the row by the entity's key. Otherwise, the criteria text is
			' appended verbatim as the WHERE clause and must be a valid predicate over this
			' table's columns.
			If String.IsNullOrEmpty(criteria) Then
				commandText.AppendFormat("  where  AnnexColFormulaId = {0}", database.BuildParameterName("AnnexColFormulaId"))
			Else	
				commandText.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted at the front only now. The length check
			' above depends on the builder holding nothing but assignments.
			commandText.Insert(0, "update p_AnnexColFormula set ")

			dbCommand = database.GetSqlStringCommand(commandText.ToString())

			' Nothing means "leave unchanged", so Int32.MinValue is the way to clear a column. For
			' example, AnnexId = Int32.MinValue keeps "AnnexId = @AnnexId" in the SET list but
			' binds DBNull, which writes NULL. Each parameter is added under the same condition
			' that put its assignment into the SET list, so the placeholders and parameters always
			' match.
			If p_annexcolformula.AnnexId.HasValue Then
				If p_annexcolformula.AnnexId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AnnexId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("AnnexId"), DbType.Int32, p_annexcolformula.AnnexId)
				End If
			End If
			If p_annexcolformula.SchemeContributorId.HasValue Then
				If p_annexcolformula.SchemeContributorId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, p_annexcolformula.SchemeContributorId)
				End If
			End If
			If p_annexcolformula.ColHeadingId.HasValue Then
				If p_annexcolformula.ColHeadingId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, p_annexcolformula.ColHeadingId)
				End If
			End If
			If p_annexcolformula.ChildSchemeContributorId.HasValue Then
				If p_annexcolformula.ChildSchemeContributorId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, p_annexcolformula.ChildSchemeContributorId)
				End If
			End If
			If p_annexcolformula.ChildColHeadingId.HasValue Then
				If p_annexcolformula.ChildColHeadingId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ChildColHeadingId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("ChildColHeadingId"), DbType.Int32, p_annexcolformula.ChildColHeadingId)
				End If
			End If
			' The sentinel for the decimal column is Decimal.MinValue.
			If p_annexcolformula.ConstantValue.HasValue Then
				If p_annexcolformula.ConstantValue.Value = Decimal.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("ConstantValue"), DbType.Decimal, p_annexcolformula.ConstantValue)
				End If
			End If
			If p_annexcolformula.OperatorId.HasValue Then
				If p_annexcolformula.OperatorId.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("OperatorId"), DbType.Int32, p_annexcolformula.OperatorId)
				End If
			End If
			If p_annexcolformula.SeqNo.HasValue Then
				If p_annexcolformula.SeqNo.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("SeqNo"), DbType.Int32, p_annexcolformula.SeqNo)
				End If
			End If
			' Remarks has no sentinel. Any non-Nothing string is written as given, so this method
			' cannot set Remarks to NULL.
			If p_annexcolformula.Remarks IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, p_annexcolformula.Remarks)
			End If
			If p_annexcolformula.Status.HasValue Then
				If p_annexcolformula.Status.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, p_annexcolformula.Status)
				End If
			End If
			If p_annexcolformula.CreatedBy.HasValue Then
				If p_annexcolformula.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_annexcolformula.CreatedBy)
				End If
			End If
			' DateTime.MinValue is the sentinel that clears the column.
			If p_annexcolformula.CreatedOn.HasValue Then
				If p_annexcolformula.CreatedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_annexcolformula.CreatedOn)
				End If
			End If
			If p_annexcolformula.LastModifiedBy.HasValue Then
				If p_annexcolformula.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annexcolformula.LastModifiedBy)
				End If
			End If
			If p_annexcolformula.LastModifiedOn.HasValue Then
				If p_annexcolformula.LastModifiedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else 
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_annexcolformula.LastModifiedOn)
				End If
			End If
			' The key parameter is added only when the key-based WHERE clause was built. With
			' custom criteria, the statement contains no key placeholder and AnnexColFormulaId is
			' ignored.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("AnnexColFormulaId"), DbType.Int32, p_annexcolformula.AnnexColFormulaId)
			End If

			' Returns the number of rows ExecuteNonQuery reports as changed. A key that matches no
			' row gives 0.
			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Uses the same rule as Insert: the connection is closed only when no caller
				' transaction owns it.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		#End Region

		#Region "Delete Methods"
		''' <summary>
		''' Deletes the row whose key equals the entity's AnnexColFormulaId.
		''' </summary>
		Public Shared Function Delete(ByVal p_annexcolformula As p_AnnexColFormula) As Int32
			Delete = Delete(p_annexcolformula, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction) As Int32
			Delete = Delete(p_annexcolformula, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_annexcolformula As p_AnnexColFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Delete = Delete(p_annexcolformula, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' These criteria-only overloads pass Nothing as the entity, so they need a non-empty
		''' criteria. With empty criteria, the worker would read the key from that Nothing entity.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes by the entity's key when criteria is empty, or by the raw criteria text
		''' otherwise, and returns the number of rows removed. With custom criteria the entity is
		''' not read. A criteria that matches every row, such as "1 = 1", deletes the whole table.
		''' </summary>
		Public Shared Function Delete(ByVal p_annexcolformula As p_AnnexColFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			'create instance of database  
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim commandText As StringBuilder = New StringBuilder
			commandText.AppendFormat("delete from p_AnnexColFormula")

			If String.IsNullOrEmpty(criteria) Then
				commandText.AppendFormat(" where AnnexColFormulaId =  {0}", database.BuildParameterName("AnnexColFormulaId"))
			Else
				commandText.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = database.GetSqlStringCommand(commandText.ToString())

			' This condition must match the one that built the WHERE clause above, so a
			' placeholder is never left without a parameter and no unused parameter is added.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("AnnexColFormulaId"), DbType.Int32, p_annexcolformula.AnnexColFormulaId)
			End If
			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Retrieve Methods"

		#Region "DataReader"

		''' <summary>
		''' Builds "select * from p_AnnexColFormula", adding " where " and the criteria text only
		''' when criteria is non-empty. The result is a list that is empty, never Nothing, when no
		''' rows match. This path has no transaction parameter, so reads always run outside any
		''' caller transaction.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_AnnexColFormula)
			Dim commandText As String = "select * from p_AnnexColFormula"
			If Not (String.IsNullOrEmpty(criteria)) Then commandText = commandText & " where " & criteria
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As IDataReader = Nothing
			Dim dataReaderBase As DbDataReader = Nothing
			Try
				' The reader is consumed completely by BuildList before it is closed in the
				' Finally block. The closing happens even if mapping a row throws.
				dataReader = database.ExecuteReader(CommandType.Text, commandText)
				dataReaderBase = CType(dataReader, DbDataReader)
				Return BuildList(dataReaderBase)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReaderBase IsNot Nothing AndAlso Not dataReaderBase.IsClosed Then dataReaderBase.Close()
			End Try
		End Function

		''' <summary>
		''' Empty criteria adds no WHERE clause and returns every row in the table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of p_AnnexColFormula)
			Retrieve = Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_AnnexColFormula)
			Retrieve = Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the key into the criteria text, then returns the first row found or Nothing when
		''' none is. For example, 42 gives "select * from p_AnnexColFormula where AnnexColFormulaId
		''' = 42".
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal annexcolformulaid As Integer, ByVal connectionStringName As String) As p_AnnexColFormula
			Dim p_AnnexColFormulaList As List(Of p_AnnexColFormula) = Retrieve(String.Format("AnnexColFormulaId = {0}", annexcolformulaid), connectionStringName)
			If p_AnnexColFormulaList.Count = 0 Then Return Nothing
			Return p_AnnexColFormulaList(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal annexcolformulaid As Integer) As p_AnnexColFormula
			RetrieveByKey = RetrieveByKey(annexcolformulaid, String.Empty)
		End Function

		''' <summary>
		''' Reads each column by name, so the result set must contain all fifteen column names used
		''' below; looking up a missing name throws. A NULL column leaves the new object's property
		''' at its default value. Each non-NULL value is converted with CType to the property's
		''' type, so the database types must be convertible: integers for the Id, Status and SeqNo
		''' columns, decimal for ConstantValue, and date/time for CreatedOn and LastModifiedOn.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_AnnexColFormula)
			Dim p_AnnexColFormulaList As List(Of p_AnnexColFormula) = New List(Of p_AnnexColFormula)
			Dim p_annexcolformula As p_AnnexColFormula
			Do While dataReader.Read()

				p_annexcolformula = New p_AnnexColFormula()

				If Not IsDBNull(dataReader("AnnexColFormulaId")) Then
					p_annexcolformula.AnnexColFormulaId = CType(dataReader("AnnexColFormulaId"), Integer)
				End If
				If Not IsDBNull(dataReader("AnnexId")) Then
					p_annexcolformula.AnnexId = CType(dataReader("AnnexId"), Integer)
				End If
				If Not IsDBNull(dataReader("SchemeContributorId")) Then
					p_annexcolformula.SchemeContributorId = CType(dataReader("SchemeContributorId"), Integer)
				End If
				If Not IsDBNull(dataReader("ColHeadingId")) Then
					p_annexcolformula.ColHeadingId = CType(dataReader("ColHeadingId"), Integer)
				End If
				If Not IsDBNull(dataReader("ChildSchemeContributorId")) Then
					p_annexcolformula.ChildSchemeContributorId = CType(dataReader("ChildSchemeContributorId"), Integer)
				End If
				If Not IsDBNull(dataReader("ChildColHeadingId")) Then
					p_annexcolformula.ChildColHeadingId = CType(dataReader("ChildColHeadingId"), Integer)
				End If
				If Not IsDBNull(dataReader("ConstantValue")) Then
					p_annexcolformula.ConstantValue = CType(dataReader("ConstantValue"), Decimal)
				End If
				If Not IsDBNull(dataReader("OperatorId")) Then
					p_annexcolformula.OperatorId = CType(dataReader("OperatorId"), Integer)
				End If
				If Not IsDBNull(dataReader("SeqNo")) Then
					p_annexcolformula.SeqNo = CType(dataReader("SeqNo"), Integer)
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					p_annexcolformula.Remarks = CType(dataReader("Remarks"), String)
				End If
				If Not IsDBNull(dataReader("Status")) Then
					p_annexcolformula.Status = CType(dataReader("Status"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_annexcolformula.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_annexcolformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_annexcolformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_annexcolformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				p_AnnexColFormulaList.Add(p_annexcolformula)
			Loop
			BuildList = p_AnnexColFormulaList
		End Function


		#End Region

		#Region "DataTable"

		''' <summary>
		''' Maps DataTable rows onto new objects through reflection. An empty table returns Nothing,
		''' not an empty list, so callers must check for Nothing. Every public property of
		''' p_AnnexColFormula must exist as a column in the table, because the row is indexed by
		''' each property name.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_AnnexColFormula)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim p_annexcolformulaList As List(Of p_AnnexColFormula) = New List(Of p_AnnexColFormula)
			' This first instance is used only to read the property list once. Each row gets its
			' own new object below.
			Dim p_annexcolformula As p_AnnexColFormula = New p_AnnexColFormula
			Dim properties As Reflection.PropertyInfo() = p_annexcolformula.GetType().GetProperties()
			Dim dr As DataRow
			For rowIndex As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(rowIndex)
				p_annexcolformula = New p_AnnexColFormula()
				For Each pi As System.Reflection.PropertyInfo In properties
					' A DBNull cell becomes Nothing on the property. Other values are assigned as
					' they are, so each column's data type must be assignable to its property's
					' type.
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(p_annexcolformula, Nothing, Nothing)
					Else
						pi.SetValue(p_annexcolformula, dr(pi.Name), Nothing)
					End If
				Next
				p_annexcolformulaList.Add(p_annexcolformula)
			Next
			p_annexcolformula = Nothing
			properties = Nothing
			ToListOfObjects = p_annexcolformulaList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property of the first element's type and
		''' one row per object. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_annexcolformulaList As List(Of p_AnnexColFormula)) As DataTable
			If p_annexcolformulaList.Count = 0 Then Return Nothing
			Dim properties As System.Reflection.PropertyInfo() = p_annexcolformulaList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable
			Dim dr As DataRow
			Dim index As Integer = 0
			While index < properties.Length
				Dim columnName As System.Reflection.PropertyInfo = properties(index)
				' DataColumn does not accept Nullable types, so the inner type name is taken from
				' the type's text form. For example, "System.Nullable`1[System.Int32]" loses
				' everything before "[" and both brackets, leaving "System.Int32", which
				' Type.GetType resolves without throwing and ignoring case.
				If columnName.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(columnName.Name, [Type].GetType(columnName.PropertyType.ToString.Substring(columnName.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(columnName.Name, columnName.PropertyType))
				End If
				index = index + 1
			End While
			index = 0
			While index < p_annexcolformulaList.Count
				Dim p_annexcolformula As p_AnnexColFormula = p_annexcolformulaList(index)
				dr = dt.NewRow
				For pi As Integer = 0 To properties.Length - 1
					' Properties holding Nothing are stored as DBNull.Value. This is the reverse
					' of the rule in ToListOfObjects, so a table built here maps back to
					' equivalent nulls.
					If properties(pi).GetValue(p_annexcolformula, Nothing) Is Nothing Then
						dr(properties(pi).Name) = DBNull.Value
					Else
						dr(properties(pi).Name) = properties(pi).GetValue(p_annexcolformula, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				index = index + 1
			End While
			dr = Nothing
			properties = Nothing
			ToDataTable = dt
		End Function

		#End Region

		#End Region


	End Class
End Namespace
