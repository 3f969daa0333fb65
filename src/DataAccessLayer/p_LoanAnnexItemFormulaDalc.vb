Imports System.Data.SqlClient
Imports System.Text


#Region " MiveRia Imports "
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
#Region " p_LoanAnnexItemFormulaDalc "


	''' <summary>
	''' Static data-access helpers for the p_LoanAnnexItemFormula table. Every public overload
	''' forwards to one worker per operation (Insert, Update, Delete, Retrieve). That worker
	''' resolves a Database, builds parameterised SQL text and runs it either on its own connection
	''' or inside a caller's DbTransaction. Retrieve turns rows back into entities through
	''' BuildList. ToListOfObjects and ToDataTable convert between entity lists and DataTables by
	''' reflecting over the entity's public properties, so column names there must match property
	''' names exactly.
	''' </summary>
	Public Class p_LoanAnnexItemFormulaDalc


#Region "Insert Methods"

		''' <summary>
		''' Inserts on the default connection with no transaction. The generated key lands in a
		''' local and is discarded, so callers who need the new id must use an overload that takes a
		''' ByRef LoanAnnexItemFormulaId.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula)
			Dim LoanAnnexItemFormulaId As Integer
			Insert(p_loanannexitemformula, Nothing, String.Empty, LoanAnnexItemFormulaId)
		End Sub


		''' <summary>
		''' Same as the default form but against the named connection string; the new key is again
		''' dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal connectionStringName As String)
			Dim LoanAnnexItemFormulaId As Integer
			Insert(p_loanannexitemformula, Nothing, connectionStringName, LoanAnnexItemFormulaId)
		End Sub

		''' <summary>
		''' Returns the new identity through the ByRef argument while using the default connection
		''' and no transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByRef LoanAnnexItemFormulaId As Integer)
			Insert(p_loanannexitemformula, Nothing, String.Empty, LoanAnnexItemFormulaId)
		End Sub


		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal connectionStringName As String, ByRef LoanAnnexItemFormulaId As Integer)
			Insert(p_loanannexitemformula, Nothing, connectionStringName, LoanAnnexItemFormulaId)
		End Sub

		''' <summary>
		''' Runs the insert inside the caller's transaction and hands back the new key; committing
		''' or rolling back stays the caller's job.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction, ByRef LoanAnnexItemFormulaId As Integer)
			Insert(p_loanannexitemformula, transaction, String.Empty, LoanAnnexItemFormulaId)
		End Sub


		''' <summary>
		''' The connection string name only chooses which Database object builds the command; with a
		''' transaction present, the statement runs on that transaction's connection.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim LoanAnnexItemFormulaId As Integer
			Insert(p_loanannexitemformula, transaction, connectionStringName, LoanAnnexItemFormulaId)
		End Sub
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction)
			Dim LoanAnnexItemFormulaId As Integer
			Insert(p_loanannexitemformula, transaction, String.Empty, LoanAnnexItemFormulaId)
		End Sub

		''' <summary>
		''' Worker behind every Insert overload. It writes all nineteen data columns in one
		''' statement, sending Nothing as DBNull, and reads back the identity value generated for
		''' LoanAnnexItemFormulaId. Unlike Update, it never skips a column, so any property left as
		''' Nothing is stored as NULL rather than left to a column default.
		''' </summary>
		Public Shared Sub Insert(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanAnnexItemFormulaId As Integer)

			Dim db As Database

			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Update,
			' Delete and Retrieve resolve the Database the same way, so every call without an
			' explicit name reaches the same database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim toDbValue As Object


			Dim sqlQuery As New StringBuilder

			' The VALUES list below is positional, so its placeholders must follow this column
			' order exactly; adding or removing a column means changing both lists at the same
			' position.
			sqlQuery.Append("insert into p_LoanAnnexItemFormula(")
			sqlQuery.Append("[LoanAnnexId], [LoanAnnexColHeadingId], [SchemeContributorId], [LoanAnnexCoefficientItemId], [LoanAnnexPeriodicColId], [ChildLoanAnnexId], [ChildLoanAnnexColHeadingId], [ChildSchemeContributorId], [ChildLoanAnnexCoefficientItemId], [ChildLoanAnnexPeriodicColId], [ConstantValue], [OperatorId], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")

			sqlQuery.AppendFormat("{0}", db.BuildParameterName("LoanAnnexId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SchemeContributorId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexPeriodicColId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildLoanAnnexId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildLoanAnnexColHeadingId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildSchemeContributorId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildLoanAnnexCoefficientItemId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildLoanAnnexPeriodicColId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ConstantValue"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OperatorId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			' The trailing "select scope_identity()" makes the batch return the identity created
			' by this insert in the same scope, and ExecuteScalar reads it as the first column of
			' the first row.
			sqlQuery.Append(" select scope_identity()")

			' GetSqlStringCommand only wraps the text. The parameters added next are matched to
			' the placeholders by name, so each one must use the same BuildParameterName output as
			' the text above.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' Each property that is Nothing becomes DBNull.Value. Unlike Update, Insert passes
			' Integer.MinValue and Decimal.MinValue through as ordinary values instead of turning
			' them into NULL.
			If p_loanannexitemformula.LoanAnnexId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.LoanAnnexId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.LoanAnnexColHeadingId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.LoanAnnexColHeadingId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.SchemeContributorId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.SchemeContributorId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SchemeContributorId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.LoanAnnexCoefficientItemId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.LoanAnnexCoefficientItemId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.LoanAnnexPeriodicColId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.LoanAnnexPeriodicColId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.ChildLoanAnnexId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ChildLoanAnnexId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.ChildLoanAnnexColHeadingId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ChildLoanAnnexColHeadingId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.ChildSchemeContributorId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ChildSchemeContributorId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.ChildLoanAnnexCoefficientItemId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ChildLoanAnnexCoefficientItemId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexCoefficientItemId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.ChildLoanAnnexPeriodicColId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ChildLoanAnnexPeriodicColId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, toDbValue)

			' ConstantValue is the only column sent as DbType.Decimal; changing a property's type
			' means changing its DbType here and in Update as well.
			If p_loanannexitemformula.ConstantValue IsNot Nothing Then
				toDbValue = p_loanannexitemformula.ConstantValue
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, toDbValue)

			If p_loanannexitemformula.OperatorId IsNot Nothing Then
				toDbValue = p_loanannexitemformula.OperatorId
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.SeqNo IsNot Nothing Then
				toDbValue = p_loanannexitemformula.SeqNo
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, toDbValue)

			' Remarks is a String, so only Nothing maps to NULL; an empty string is stored as an
			' empty string.
			If p_loanannexitemformula.Remarks IsNot Nothing Then
				toDbValue = p_loanannexitemformula.Remarks
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, toDbValue)

			If p_loanannexitemformula.Status IsNot Nothing Then
				toDbValue = p_loanannexitemformula.Status
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.CreatedBy IsNot Nothing Then
				toDbValue = p_loanannexitemformula.CreatedBy
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, toDbValue)

			' Dates get an extra check: a value equal to DateTime.MinValue is also stored as NULL.
			' AndAlso stops .Value from being read when the property is Nothing.
			If p_loanannexitemformula.CreatedOn IsNot Nothing AndAlso p_loanannexitemformula.CreatedOn.Value <> DateTime.MinValue Then
				toDbValue = p_loanannexitemformula.CreatedOn
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, toDbValue)

			If p_loanannexitemformula.LastModifiedBy IsNot Nothing Then
				toDbValue = p_loanannexitemformula.LastModifiedBy
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, toDbValue)

			If p_loanannexitemformula.LastModifiedOn IsNot Nothing AndAlso p_loanannexitemformula.LastModifiedOn.Value <> DateTime.MinValue Then
				toDbValue = p_loanannexitemformula.LastModifiedOn
			Else
				toDbValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, toDbValue)

			Try
				' Without a transaction the Database supplies its own connection. With one, the
				' insert commits or rolls back together with the caller's other work. The scalar
				' comes back as an Object and is converted implicitly to Integer for the ByRef
				' key.
				If transaction Is Nothing Then
					LoanAnnexItemFormulaId = db.ExecuteScalar(dbCommand)

				Else
					LoanAnnexItemFormulaId = db.ExecuteScalar(dbCommand, transaction)

				End If


			Catch ex As Exception
				Throw ex
			Finally
				' A connection is closed only when no transaction was passed. A caller's
				' transaction keeps its connection open, because the caller still needs it to
				' commit or roll back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Overloads without criteria pass a Nothing constant, which makes the worker match the
		''' single row by the entity's LoanAnnexItemFormulaId.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula) As Integer
			Const criteria As String = nothing
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function


	 	Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction) As Integer
			Const criteria As String = nothing
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function


		''' <summary>
		''' The connection string name only selects the Database; with a transaction given, the
		''' update runs on that transaction's connection.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Const criteria As String = nothing
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, connectionStringName)
			Return rowsAffected

		End Function

		''' <summary>
		''' Supplying criteria replaces the key match: every row satisfying it receives the same SET
		''' values, and the entity's key is not bound at all.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal criteria As String) As Integer
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function


		Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, connectionStringName)
			Return rowsAffected
		End Function


	  	Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Update(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected
		End Function

		''' <summary>
		''' Worker for every Update overload, building a partial update. Only properties that are
		''' not Nothing appear in the SET list, so Nothing means "leave this column alone", while
		''' the type's MinValue means "set this column to NULL". Example: LoanAnnexId = 7, SeqNo =
		''' Integer.MinValue and everything else Nothing yields "update p_LoanAnnexItemFormula set
		''' LoanAnnexId = &lt;p&gt;, SeqNo = &lt;p&gt;  where LoanAnnexItemFormulaId = &lt;p&gt;",
		''' with LoanAnnexId bound to 7 and SeqNo bound to DBNull. Returns the number of rows
		''' changed.
		''' </summary>
		Public Shared Function Update(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			' Until the end the builder holds only SET assignments, so its emptiness shows whether
			' any column was chosen; the "update ... set " prefix is inserted last.
			Dim sqlQuery As New StringBuilder

			If p_loanannexitemformula.LoanAnnexId IsNot Nothing Then
					' A comma is written only when an earlier assignment exists, so whichever
					' property comes first gets no leading separator.
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LoanAnnexId = {0}", db.BuildParameterName("LoanAnnexId"))
			End If

			If p_loanannexitemformula.LoanAnnexColHeadingId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LoanAnnexColHeadingId = {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			End If

			If p_loanannexitemformula.SchemeContributorId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("SchemeContributorId = {0}", db.BuildParameterName("SchemeContributorId"))
			End If

			If p_loanannexitemformula.LoanAnnexCoefficientItemId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LoanAnnexCoefficientItemId = {0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
			End If

			If p_loanannexitemformula.LoanAnnexPeriodicColId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LoanAnnexPeriodicColId = {0}", db.BuildParameterName("LoanAnnexPeriodicColId"))
			End If

			If p_loanannexitemformula.ChildLoanAnnexId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ChildLoanAnnexId = {0}", db.BuildParameterName("ChildLoanAnnexId"))
			End If

			If p_loanannexitemformula.ChildLoanAnnexColHeadingId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ChildLoanAnnexColHeadingId = {0}", db.BuildParameterName("ChildLoanAnnexColHeadingId"))
			End If

			If p_loanannexitemformula.ChildSchemeContributorId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ChildSchemeContributorId = {0}", db.BuildParameterName("ChildSchemeContributorId"))
			End If

			If p_loanannexitemformula.ChildLoanAnnexCoefficientItemId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ChildLoanAnnexCoefficientItemId = {0}", db.BuildParameterName("ChildLoanAnnexCoefficientItemId"))
			End If

			If p_loanannexitemformula.ChildLoanAnnexPeriodicColId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ChildLoanAnnexPeriodicColId = {0}", db.BuildParameterName("ChildLoanAnnexPeriodicColId"))
			End If

			If p_loanannexitemformula.ConstantValue IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("ConstantValue = {0}", db.BuildParameterName("ConstantValue"))
			End If

			If p_loanannexitemformula.OperatorId IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("OperatorId = {0}", db.BuildParameterName("OperatorId"))
			End If

			If p_loanannexitemformula.SeqNo IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
			End If

			If p_loanannexitemformula.Remarks IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If

			If p_loanannexitemformula.Status IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If

			If p_loanannexitemformula.CreatedBy IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			' Unlike Insert, a CreatedOn of DateTime.MinValue is still put in the SET list here;
			' it is bound to DBNull further down, which clears the stored date.
			If p_loanannexitemformula.CreatedOn IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If p_loanannexitemformula.LastModifiedBy IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If p_loanannexitemformula.LastModifiedOn IsNot Nothing Then
					If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
					End If

					sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If


			' With no column to set, the method returns 0 before touching the database, so an
			' entity whose properties are all Nothing changes nothing.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Empty criteria targets the one row whose key equals the entity's
			' LoanAnnexItemFormulaId. Otherwise the criteria text follows "where" exactly as given
			' and must be a complete condition on this table's columns.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  LoanAnnexItemFormulaId = {0}", db.BuildParameterName("LoanAnnexItemFormulaId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)

			End if

			' The prefix is inserted last so the length check above saw only assignments.
			' Inserting at index 0 leaves the assignments and the WHERE clause already built in
			' place.
			sqlQuery.Insert(0, "update p_LoanAnnexItemFormula set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' Parameters are added under exactly the same "IsNot Nothing" tests used for the SET
			' list, so every placeholder has a matching parameter and no extra ones are sent.
			If p_loanannexitemformula.LoanAnnexId IsNot Nothing Then
				' Because Nothing already means "skip this column", Integer.MinValue serves as the
				' request to write NULL. For example, LoanAnnexId = Integer.MinValue still
				' produces "LoanAnnexId = <p>", bound to DBNull.
				If p_loanannexitemformula.LoanAnnexId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannexitemformula.LoanAnnexId)
				End If

			End If

			If p_loanannexitemformula.LoanAnnexColHeadingId IsNot Nothing Then
				If p_loanannexitemformula.LoanAnnexColHeadingId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, p_loanannexitemformula.LoanAnnexColHeadingId)
				End If

			End If

			If p_loanannexitemformula.SchemeContributorId IsNot Nothing Then
				If p_loanannexitemformula.SchemeContributorId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_loanannexitemformula.SchemeContributorId)
				End If

			End If

			If p_loanannexitemformula.LoanAnnexCoefficientItemId IsNot Nothing Then
				If p_loanannexitemformula.LoanAnnexCoefficientItemId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, p_loanannexitemformula.LoanAnnexCoefficientItemId)
				End If

			End If

			If p_loanannexitemformula.LoanAnnexPeriodicColId IsNot Nothing Then
				If p_loanannexitemformula.LoanAnnexPeriodicColId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, p_loanannexitemformula.LoanAnnexPeriodicColId)
				End If

			End If

			If p_loanannexitemformula.ChildLoanAnnexId IsNot Nothing Then
				If p_loanannexitemformula.ChildLoanAnnexId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexId"), DbType.Int32, p_loanannexitemformula.ChildLoanAnnexId)
				End If

			End If

			If p_loanannexitemformula.ChildLoanAnnexColHeadingId IsNot Nothing Then
				If p_loanannexitemformula.ChildLoanAnnexColHeadingId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, p_loanannexitemformula.ChildLoanAnnexColHeadingId)
				End If

			End If

			If p_loanannexitemformula.ChildSchemeContributorId IsNot Nothing Then
				If p_loanannexitemformula.ChildSchemeContributorId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, p_loanannexitemformula.ChildSchemeContributorId)
				End If

			End If

			If p_loanannexitemformula.ChildLoanAnnexCoefficientItemId IsNot Nothing Then
				If p_loanannexitemformula.ChildLoanAnnexCoefficientItemId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexCoefficientItemId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexCoefficientItemId"), DbType.Int32, p_loanannexitemformula.ChildLoanAnnexCoefficientItemId)
				End If

			End If

			If p_loanannexitemformula.ChildLoanAnnexPeriodicColId IsNot Nothing Then
				If p_loanannexitemformula.ChildLoanAnnexPeriodicColId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, p_loanannexitemformula.ChildLoanAnnexPeriodicColId)
				End If

			End If

			' ConstantValue uses Decimal.MinValue as its NULL marker in the same way.
			If p_loanannexitemformula.ConstantValue IsNot Nothing Then
				If p_loanannexitemformula.ConstantValue.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, p_loanannexitemformula.ConstantValue)
				End If

			End If

			If p_loanannexitemformula.OperatorId IsNot Nothing Then
				If p_loanannexitemformula.OperatorId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, p_loanannexitemformula.OperatorId)
				End If

			End If

			If p_loanannexitemformula.SeqNo IsNot Nothing Then
				If p_loanannexitemformula.SeqNo.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_loanannexitemformula.SeqNo)
				End If

			End If

			' Remarks has no NULL marker: Nothing skips the column and any string, including an
			' empty one, is written as it is, so this path cannot set Remarks to NULL.
			If p_loanannexitemformula.Remarks IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loanannexitemformula.Remarks)
			End If

			If p_loanannexitemformula.Status IsNot Nothing Then
				If p_loanannexitemformula.Status.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_loanannexitemformula.Status)
				End If

			End If

			If p_loanannexitemformula.CreatedBy IsNot Nothing Then
				If p_loanannexitemformula.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexitemformula.CreatedBy)
				End If

			End If

			' DateTime.MinValue plays the NULL-marker role for the date columns, matching the
			' check Insert applies.
			If p_loanannexitemformula.CreatedOn IsNot Nothing Then
				If p_loanannexitemformula.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexitemformula.CreatedOn)
				End If

			End If

			If p_loanannexitemformula.LastModifiedBy IsNot Nothing Then
				If p_loanannexitemformula.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexitemformula.LastModifiedBy)
				End If

			End If

			If p_loanannexitemformula.LastModifiedOn IsNot Nothing Then
				If p_loanannexitemformula.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexitemformula.LastModifiedOn)
				End If

			End If


			' The key is bound only when the key-based WHERE clause was generated; with criteria
			' present, the statement has no such placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexItemFormulaId"), DbType.Int32, p_loanannexitemformula.LoanAnnexItemFormulaId)
			End If

			Dim rowsAffected As Integer
			Try
				' ExecuteNonQuery's row count becomes the return value; zero means no row matched
				' the key or the criteria.
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)

				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)

				End If

			Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule as Insert: only a connection opened outside a caller's
				' transaction is closed here.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If

			End Try

			Return rowsAffected
		End Function

#End Region

#Region "Delete Methods"


		''' <summary>
		''' Deletes the single row whose key equals the entity's LoanAnnexItemFormulaId, on the
		''' default connection and outside any transaction.
		''' </summary>
		Public Shared Function Delete(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula) As Integer
			Const criteria As String = nothing
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Delete(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function

		Public Shared Function Delete(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction) As Integer
			Const criteria As String = nothing
			Dim rowsAffected As Integer = Delete(p_loanannexitemformula, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function


		Public Shared Function Delete(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Const criteria As String = nothing
			Dim rowsAffected As Integer = Delete(p_loanannexitemformula, criteria, transaction, connectionStringName)
			Return rowsAffected

		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing as the entity. The worker reads the entity only
		''' when criteria is empty, so these overloads need a non-empty criteria string.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Delete(nothing, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim transaction As DbTransaction = Nothing
			Dim rowsAffected As Integer = Delete(nothing, criteria, transaction, connectionStringName)
			Return rowsAffected

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim rowsAffected As Integer = Delete(nothing, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function


		''' <summary>
		''' Worker for every Delete overload. It removes either the row keyed by the entity's
		''' LoanAnnexItemFormulaId or every row matching criteria, and returns how many rows went.
		''' When criteria is empty, the entity must not be Nothing, because its key is read to bind
		''' the parameter.
		''' </summary>
		Public Shared Function Delete(ByVal p_loanannexitemformula As p_LoanAnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder

			sqlQuery.AppendFormat("delete from p_LoanAnnexItemFormula")
			' Criteria, when present, becomes the WHERE condition as given. For example, "SeqNo >
			' 3" removes every row with SeqNo above 3, so the result can exceed one.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where LoanAnnexItemFormulaId =  {0}", db.BuildParameterName("LoanAnnexItemFormulaId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' The key parameter is added under the same condition that produced its placeholder
			' above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexItemFormulaId"), DbType.Int32, p_loanannexitemformula.LoanAnnexItemFormulaId)
			End If
			Dim rowsAffected As Integer
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert and Update, a caller's transaction keeps its connection open for
				' the commit or rollback.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
			Return rowsAffected
		End Function

#End Region

#Region "Select Methods"


		''' <summary>
		''' Worker for every Retrieve overload. It reads all columns of the matching rows and builds
		''' entities through BuildList. Empty criteria returns the whole table; any other text is
		''' appended after "where" as given. It runs outside any transaction, and when nothing
		''' matches it returns an empty list rather than Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanAnnexItemFormula)

			' "select *" works because BuildList reads columns by name, not by position; the table
			' must still contain every column BuildList asks for.
			Dim sqlQuery as String = "select * from p_LoanAnnexItemFormula"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try

				' BuildList consumes the whole reader before the Finally block closes it, so the
				' returned entities no longer depend on the open reader.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is still Nothing if ExecuteReader itself threw, hence the guard; a
				' reader that is already closed is left alone.
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function


		''' <summary>
		''' No criteria and the default connection, so every row of the table is returned.
		''' </summary>
		Public Shared Function Retrieve() As List(Of p_LoanAnnexItemFormula)
			Dim results As List(Of p_LoanAnnexItemFormula) = Retrieve(String.Empty, String.Empty)
			Return results

		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanAnnexItemFormula)
			Dim results As List(Of p_LoanAnnexItemFormula) = Retrieve(criteria, String.Empty)
			Return results
		End Function

		''' <summary>
		''' Formats the key into criteria, so 42 becomes "LoanAnnexItemFormulaId = 42". It returns
		''' the first matching entity, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal loanannexitemformulaid As Integer, ByVal connectionStringName As String) As p_LoanAnnexItemFormula
			Dim p_loanannexitemformulaList As List(Of p_LoanAnnexItemFormula) = Retrieve(String.Format("LoanAnnexItemFormulaId = {0}", loanannexitemformulaid), connectionStringName)

			If p_loanannexitemformulaList.Count = 0 Then
				Return Nothing
			End If

			Return p_loanannexitemformulaList(0)

		End Function

		''' <summary>
		''' Default-connection form of the key lookup.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal loanannexitemformulaid As Integer) As p_LoanAnnexItemFormula
			Dim p_loanannexitemformula As p_LoanAnnexItemFormula = RetrieveByKey(loanannexitemformulaid, String.Empty)
			Return p_loanannexitemformula
		End Function


		''' <summary>
		''' Turns each reader row into a new entity. A DBNull column leaves the matching property as
		''' the new entity initialised it, so a NULL in the table and a property that was never set
		''' look the same to callers.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanAnnexItemFormula)
			Dim p_loanannexitemformulaList As New List(Of p_LoanAnnexItemFormula)
			Dim p_loanannexitemformula As p_LoanAnnexItemFormula
			While dataReader.Read()
				p_loanannexitemformula = new p_LoanAnnexItemFormula()

				' Each read is guarded because CType throws an InvalidCastException when asked to
				' convert DBNull.Value to Integer, Decimal, DateTime or String.
				if dataReader("LoanAnnexItemFormulaId") IsNot DBNull.Value then
					p_loanannexitemformula.LoanAnnexItemFormulaId = CType(dataReader("LoanAnnexItemFormulaId"), Integer)
				End If

				if dataReader("LoanAnnexId") IsNot DBNull.Value then
					p_loanannexitemformula.LoanAnnexId = CType(dataReader("LoanAnnexId"), Integer)
				End If

				if dataReader("LoanAnnexColHeadingId") IsNot DBNull.Value then
					p_loanannexitemformula.LoanAnnexColHeadingId = CType(dataReader("LoanAnnexColHeadingId"), Integer)
				End If

				if dataReader("SchemeContributorId") IsNot DBNull.Value then
					p_loanannexitemformula.SchemeContributorId = CType(dataReader("SchemeContributorId"), Integer)
				End If

				if dataReader("LoanAnnexCoefficientItemId") IsNot DBNull.Value then
					p_loanannexitemformula.LoanAnnexCoefficientItemId = CType(dataReader("LoanAnnexCoefficientItemId"), Integer)
				End If

				if dataReader("LoanAnnexPeriodicColId") IsNot DBNull.Value then
					p_loanannexitemformula.LoanAnnexPeriodicColId = CType(dataReader("LoanAnnexPeriodicColId"), Integer)
				End If

				if dataReader("ChildLoanAnnexId") IsNot DBNull.Value then
					p_loanannexitemformula.ChildLoanAnnexId = CType(dataReader("ChildLoanAnnexId"), Integer)
				End If

				if dataReader("ChildLoanAnnexColHeadingId") IsNot DBNull.Value then
					p_loanannexitemformula.ChildLoanAnnexColHeadingId = CType(dataReader("ChildLoanAnnexColHeadingId"), Integer)
				End If

				if dataReader("ChildSchemeContributorId") IsNot DBNull.Value then
					p_loanannexitemformula.ChildSchemeContributorId = CType(dataReader("ChildSchemeContributorId"), Integer)
				End If

				if dataReader("ChildLoanAnnexCoefficientItemId") IsNot DBNull.Value then
					p_loanannexitemformula.ChildLoanAnnexCoefficientItemId = CType(dataReader("ChildLoanAnnexCoefficientItemId"), Integer)
				End If

				if dataReader("ChildLoanAnnexPeriodicColId") IsNot DBNull.Value then
					p_loanannexitemformula.ChildLoanAnnexPeriodicColId = CType(dataReader("ChildLoanAnnexPeriodicColId"), Integer)
				End If

				if dataReader("ConstantValue") IsNot DBNull.Value then
					' ConstantValue is read as Decimal to match the DbType.Decimal used when
					' writing it.
					p_loanannexitemformula.ConstantValue = CType(dataReader("ConstantValue"), Decimal)
				End If

				if dataReader("OperatorId") IsNot DBNull.Value then
					p_loanannexitemformula.OperatorId = CType(dataReader("OperatorId"), Integer)
				End If

				if dataReader("SeqNo") IsNot DBNull.Value then
					p_loanannexitemformula.SeqNo = CType(dataReader("SeqNo"), Integer)
				End If

				if dataReader("Remarks") IsNot DBNull.Value then
					p_loanannexitemformula.Remarks = CType(dataReader("Remarks"), String)
				End If

				if dataReader("Status") IsNot DBNull.Value then
					p_loanannexitemformula.Status = CType(dataReader("Status"), Integer)
				End If

				if dataReader("CreatedBy") IsNot DBNull.Value then
					p_loanannexitemformula.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If

				if dataReader("CreatedOn") IsNot DBNull.Value then
					p_loanannexitemformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				if dataReader("LastModifiedBy") IsNot DBNull.Value then
					p_loanannexitemformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If

				if dataReader("LastModifiedOn") IsNot DBNull.Value then
					p_loanannexitemformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				' Every row yields an entity, even one whose data columns are all NULL.
				p_loanannexitemformulaList.Add(p_loanannexitemformula)
			End While
			Return p_loanannexitemformulaList
		End Function
#End Region

#Region "ToEntityList Method(s)"

		''' <summary>
		''' Maps a DataTable to entities by reflection, filling every public property of
		''' p_LoanAnnexItemFormula from the column of the same name. The table therefore needs a
		''' column for each property, and each non-null value must already be of a type SetValue
		''' accepts for that property, since no conversion is done.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanAnnexItemFormula)

			' An empty table yields Nothing rather than an empty list, so callers must test for
			' Nothing before iterating.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim p_loanannexitemformulaList As New List(Of p_LoanAnnexItemFormula)
			Dim p_loanannexitemformula As New p_LoanAnnexItemFormula
			' The property list is read once from a throwaway instance and reused for every row.
			Dim entityProperties() As PropertyInfo = p_loanannexitemformula.GetType().GetProperties()

			For rowCount As Integer = 0 To dt.Rows.Count - 1
				Dim row As DataRow = dt.Rows(rowCount)
				p_loanannexitemformula = New P_LoanAnnexItemFormula()
				For Each pInfo As PropertyInfo In entityProperties

					' DBNull is turned into Nothing so that Nullable and String properties end up
					' without a value instead of receiving DBNull.Value.
					If (row(pInfo.Name) Is DBNull.Value) Then
						pInfo.SetValue(p_loanannexitemformula, Nothing, Nothing)
					Else
						pInfo.SetValue(p_loanannexitemformula, row(pInfo.Name), Nothing)
					End If
				Next
				p_loanannexitemformulaList.Add(p_loanannexitemformula)
			Next
			p_loanannexitemformula = Nothing
			entityProperties = Nothing
			Return p_loanannexitemformulaList
		End Function


#End Region


#Region "ToDataTable Method(s)"

		''' <summary>
		''' Reverse of ToListOfObjects: it builds one column per public property of the first item
		''' and one row per entity. An empty list yields Nothing, and every item is read with the
		''' first item's property list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_loanannexitemformulaList As List(Of p_LoanAnnexItemFormula)) As DataTable
			If p_loanannexitemformulaList.Count = 0 Then
				Return Nothing
			End If
			Dim entityProperties() As PropertyInfo = p_loanannexitemformulaList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim columnCount As Integer = 0
			While (columnCount < entityProperties.Length)
				Dim entityProperty As PropertyInfo = entityProperties(columnCount)
				' DataColumn does not accept Nullable(Of T), so the underlying type is recovered
				' from the type name. "System.Nullable`1[System.Int32]" is cut from the "[" to
				' "[System.Int32]", stripped of brackets to "System.Int32", and looked up
				' case-insensitively without throwing.
				If (entityProperty.PropertyType.IsGenericType) Then
					dt.Columns.Add(New DataColumn(entityProperty.Name, Type.GetType(entityProperty.PropertyType.ToString.Substring(entityProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(entityProperty.Name, entityProperty.PropertyType))
				End If
				columnCount += 1
			End While
			' From here on, columnCount is reused as the row index into the entity list.
			columnCount = 0
			Dim dr As DataRow
			While (columnCount < p_loanannexitemformulaList.Count)
				Dim p_loanannexitemformula As P_LoanAnnexItemFormula = p_loanannexitemformulaList(columnCount)
				dr = dt.NewRow()
				For Each ePI As PropertyInfo In entityProperties
					' Properties holding Nothing are stored as DBNull.Value, the DataTable's form
					' of a missing value, which ToListOfObjects turns back into Nothing.
					If (ePI.GetValue(p_loanannexitemformula, Nothing) Is Nothing) Then
						dr(ePI.Name) = DBNull.Value
					Else
						dr(ePI.Name) = ePI.GetValue(p_loanannexitemformula, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				columnCount += 1
			End While
			dr = Nothing
			entityProperties = Nothing
			Return dt
		End Function

#End Region

	End Class

#End Region

End Namespace
