Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer


''' <summary>
''' Static data-access helpers for the p_LoanCaseStatus table. Each operation has thin overloads
''' that fill in defaults and pass everything to one full worker method. The worker picks the
''' database by connection string name, falling back to ConfigManager.ConnectionStringName when the
''' name is Nothing or empty. It then builds parameterised SQL text and runs it either on its own or
''' inside the caller's transaction.
''' </summary>
Public Class p_LoanCaseStatusDalc

#Region " Insert "
	 
	''' <summary>
	''' Uses the default connection and no transaction, and puts the generated key into a local that
	''' is then thrown away.
	''' </summary>
	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus)
		Dim loancasestatusid As Integer = 0

		Insert(p_loancasestatus, Nothing, String.Empty, loancasestatusid)
	End Sub

	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, connectionStringName As String)
		Dim loancasestatusid As Integer = 0

		Insert(p_loancasestatus, Nothing, connectionStringName, loancasestatusid)
	End Sub

	''' <summary>
	''' The new key is written back through LoanCaseStatusId. VB names are case-insensitive, so
	''' loancasestatusid in the call below is this same ByRef parameter.
	''' </summary>
	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, ByRef LoanCaseStatusId As Integer)
		Insert(p_loancasestatus, Nothing, String.Empty, loancasestatusid)
	End Sub

	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, connectionStringName As String, ByRef LoanCaseStatusId As Integer)
		Insert(p_loancasestatus, Nothing, connectionStringName, loancasestatusid)
	End Sub

 
	''' <summary>
	''' Runs inside the caller's transaction on the default database, and hands the generated key
	''' back through the ByRef parameter.
	''' </summary>
	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction, ByRef LoanCaseStatusId As Integer)
		Insert(p_loancasestatus, transaction, String.Empty, loancasestatusid)
	End Sub

	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction, connectionStringName As String)
		Dim loancasestatusid As Integer = 0

		Insert(p_loancasestatus, transaction, connectionStringName, loancasestatusid)
	End Sub

	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction)
		Dim loancasestatusid As Integer = 0

		Insert(p_loancasestatus, transaction, String.Empty, loancasestatusid)
	End Sub

	''' <summary>
	''' Worker for all Insert overloads. Every column except LoanCaseStatusId is inserted, and the
	''' statement ends with select scope_identity(), so ExecuteScalar returns the identity created
	''' by this insert. That value is converted with CInt and stored in the ByRef LoanCaseStatusId.
	''' </summary>
	Public Shared Sub Insert(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction, connectionStringName As String, ByRef LoanCaseStatusId As Integer)
		Dim db As Database
		' A Nothing or empty name selects the configured default connection string; any other
		' value must be a connection name that DatabaseFactory can resolve.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlCommand As String
		Dim paramValue As Object

		' Placeholders come from BuildParameterName so their prefix suits the provider; for SQL
		' Server, "LoanCaseFlowId" becomes "@LoanCaseFlowId". The same call is used when the
		' parameter values are added, so the names in the text and the parameters line up.
		Dim sb As New StringBuilder
		sb.Append("insert into p_LoanCaseStatus(")
		sb.Append("[LoanCaseFlowId], [AppraisalId], [TransactionDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sb.Append(") values( ")
		sb.AppendFormat("{0}", db.BuildParameterName("LoanCaseFlowId"))
		sb.AppendFormat(", {0}", db.BuildParameterName("AppraisalId"))
		sb.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
		sb.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sb.Append(")")
		' scope_identity runs in the same batch as the insert, so it returns the identity produced
		' in this statement's scope and not one produced by a trigger.
		sb.Append(" select scope_identity()")

		sqlCommand = sb.ToString()
		cmd = db.GetSqlStringCommand(sqlCommand)

		'LoanCaseFlowId
		If (p_loancasestatus.LoanCaseFlowId IsNot Nothing) Then
			paramValue = p_loancasestatus.LoanCaseFlowId
		Else
			paramValue = DBNull.Value
		End If
		' A property that is Nothing becomes DBNull, so the column is inserted as SQL NULL. Unlike
		' Update, this method does not treat Integer.MinValue as a null marker, so that value is
		' stored as is.
		db.AddInParameter(cmd, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, paramValue)

		'AppraisalId
		If (p_loancasestatus.AppraisalId IsNot Nothing) Then
			paramValue = p_loancasestatus.AppraisalId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, paramValue)

		'TransactionDate
		If (p_loancasestatus.TransactionDate IsNot Nothing AndAlso p_loancasestatus.TransactionDate.Value <> DateTime.MinValue) Then
			' For the three date columns, DateTime.MinValue is treated like a missing value and
			' inserted as NULL, the same as Nothing.
			paramValue = p_loancasestatus.TransactionDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)

		'Remarks
		If (p_loancasestatus.Remarks IsNot Nothing) Then
			paramValue = p_loancasestatus.Remarks
		Else
			paramValue = DBNull.Value
		End If
		' Remarks is sent as DbType.String. An empty string is kept as an empty string; only
		' Nothing becomes NULL.
		db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, paramValue)

		'CreatedBy
		If (p_loancasestatus.CreatedBy IsNot Nothing) Then
			paramValue = p_loancasestatus.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		'CreatedOn
		If (p_loancasestatus.CreatedOn IsNot Nothing AndAlso p_loancasestatus.CreatedOn.Value <> DateTime.MinValue) Then
			paramValue = p_loancasestatus.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		'LastModifiedBy
		If (p_loancasestatus.LastModifiedBy IsNot Nothing) Then
			paramValue = p_loancasestatus.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		'LastModifiedOn
		If (p_loancasestatus.LastModifiedOn IsNot Nothing AndAlso p_loancasestatus.LastModifiedOn.Value <> DateTime.MinValue) Then
			paramValue = p_loancasestatus.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


		Try
			If (transaction Is Nothing) Then
				' CInt converts the numeric scalar returned by scope_identity to Integer before it
				' is stored in the ByRef key.
				loancasestatusid = CInt(db.ExecuteScalar(cmd))
			Else
				loancasestatusid = CInt(db.ExecuteScalar(cmd, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this call owns it. With a transaction the
			' connection belongs to the caller, who must commit or roll back and then close it.
			If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
				If cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try


	End Sub

#End Region

#Region " Update Methods "
	
	''' <summary>
	''' With no criteria, the row to change is matched on p_loancasestatus.LoanCaseStatusId.
	''' </summary>
	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus) As Integer
		Return Update(p_loancasestatus, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction) As Integer
		Return Update(p_loancasestatus, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(p_loancasestatus, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Overloads taking criteria use that text as the whole WHERE condition instead of the key, so
	''' one call can give many rows the same values.
	''' </summary>
	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, criteria As String) As Integer
		Return Update(p_loancasestatus, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, criteria As String, connectionStringName As String) As Integer
		Return Update(p_loancasestatus, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, criteria As String, transaction As DbTransaction) As Integer
		Return Update(p_loancasestatus, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Worker for all Update overloads. It builds a partial update where only properties that are
	''' not Nothing appear in the SET list. It returns the affected-row count from ExecuteNonQuery.
	''' </summary>
	Public Shared Function Update(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sb As New System.Text.StringBuilder

		If p_loancasestatus.LoanCaseFlowId IsNot Nothing Then
			' A comma is added only when the builder already holds an assignment, so the first
			' column gets no leading separator.
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("LoanCaseFlowId = {0}", db.BuildParameterName("LoanCaseFlowId"))
		End If

		If p_loancasestatus.AppraisalId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("AppraisalId = {0}", db.BuildParameterName("AppraisalId"))
		End If

		If p_loancasestatus.TransactionDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End If

		If p_loancasestatus.Remarks IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If

		If p_loancasestatus.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If p_loancasestatus.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If p_loancasestatus.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If p_loancasestatus.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sb.ToString()) Then sb.Append(", ")
			sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If


		' When every property is Nothing there is nothing to set, so the method returns 0 and no
		' SQL is run.
		If sb.Length = 0 Then
			Return 0
		End If

		' Criteria is appended verbatim after " where ", so it must be a complete SQL condition
		' with literal values; this method supplies no parameters for it.
		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat("  where  LoanCaseStatusId = {0}", db.BuildParameterName("LoanCaseStatusId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is inserted at position 0 only now, because the emptiness
		' check above relies on the builder holding just the SET list.
		sb.Insert(0, "update p_LoanCaseStatus set ")
		cmd = db.GetSqlStringCommand(sb.ToString())

		' Parameters are added under the same conditions as the SET entries, so each placeholder
		' in the text gets exactly one value.
		If p_loancasestatus.LoanCaseFlowId IsNot Nothing Then
			' Nothing already means "leave this column unchanged", so Integer.MinValue is the
			' marker for "set it to NULL". For example, AppraisalId = Integer.MinValue produces
			' "AppraisalId = @AppraisalId" with a DBNull value.
			If p_loancasestatus.LoanCaseFlowId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, p_loancasestatus.LoanCaseFlowId)
			End If
		End If

		If p_loancasestatus.AppraisalId IsNot Nothing Then
			If p_loancasestatus.AppraisalId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, p_loancasestatus.AppraisalId)
			End If
		End If

		If p_loancasestatus.TransactionDate IsNot Nothing Then
			' DateTime.MinValue plays the same NULL-marker role for the date columns.
			If p_loancasestatus.TransactionDate.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, p_loancasestatus.TransactionDate)
			End If
		End If

		' Remarks has no NULL marker: Nothing leaves it unchanged, and any string, including an
		' empty one, is written as given.
		If p_loancasestatus.Remarks IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_loancasestatus.Remarks)
		End If

		If p_loancasestatus.CreatedBy IsNot Nothing Then
			If p_loancasestatus.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancasestatus.CreatedBy)
			End If
		End If

		If p_loancasestatus.CreatedOn IsNot Nothing Then
			If p_loancasestatus.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancasestatus.CreatedOn)
			End If
		End If

		If p_loancasestatus.LastModifiedBy IsNot Nothing Then
			If p_loancasestatus.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancasestatus.LastModifiedBy)
			End If
		End If

		If p_loancasestatus.LastModifiedOn IsNot Nothing Then
			If p_loancasestatus.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancasestatus.LastModifiedOn)
			End If
		End If

		' The key parameter is added only for the default WHERE clause; with custom criteria the
		' text has no such placeholder.
		If String.IsNullOrEmpty(criteria) Then
			' LoanCaseStatusId never appears in the SET list, so this method cannot change a row's
			' key.
			db.AddInParameter(cmd, db.BuildParameterName("LoanCaseStatusId"), DbType.Int32, p_loancasestatus.LoanCaseStatusId)
		End If

		Try
			If (transaction Is Nothing) Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
				If cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region " Delete Methods "

	''' <summary>
	''' Deletes the row whose LoanCaseStatusId matches the given object.
	''' </summary>
	Public Shared Function Delete(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus) As Integer
		Return Delete(p_loancasestatus, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction) As Integer
		Return Delete(p_loancasestatus, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Delete(p_loancasestatus, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Criteria overloads pass Nothing for the object. The worker then deletes every row matching
	''' the condition and never reads the object.
	''' </summary>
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
	''' Worker for all Delete overloads. It returns ExecuteNonQuery's affected-row count, which is 0
	''' when nothing matched. When criteria is empty the object must be supplied, because its key
	''' fills the parameter.
	''' </summary>
	Public Shared Function Delete(p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sb As New System.Text.StringBuilder

		' AppendFormat with no arguments acts like Append here, since the text has no braces.
		sb.AppendFormat("delete from p_LoanCaseStatus")

		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat(" where LoanCaseStatusId =  {0}", db.BuildParameterName("LoanCaseStatusId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sb.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("LoanCaseStatusId"), DbType.Int32, p_loancasestatus.LoanCaseStatusId)
		End If

		Try
			If (transaction Is Nothing) Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
				If cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region " Retrieve "

	''' <summary>
	''' Loads rows with select *, adding criteria verbatim as the WHERE condition; empty criteria
	''' returns the whole table. BuildList reads every row while the reader is open, and Finally
	''' closes the reader whether mapping succeeds or throws.
	''' </summary>
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)
		Dim sqlCommand As String = "select * from p_LoanCaseStatus"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlCommand += " where " + criteria
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try

			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try

	End Function

	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)
		Return Retrieve(criteria, String.Empty)
	End Function

	Public Shared Function RetrieveByKey(loancasestatusid As Integer, connectionStringName As String) As Pelravia.Bank.Model.p_LoanCaseStatus
		' The integer key is formatted straight into the criteria; for example, key 42 gives
		' "LoanCaseStatusId = 42", which needs no quoting. A key that matches nothing yields an
		' empty list and so Nothing.
		Dim coll As List(Of Pelravia.Bank.Model.p_LoanCaseStatus) = Retrieve(String.Format("LoanCaseStatusId = {0}", loancasestatusid), connectionStringName)
		If coll.Count = 0 Then
			Return Nothing
		Else
			' When more than one row matches, only the first row read is returned.
			Return coll(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(loancasestatusid As Integer) As Pelravia.Bank.Model.p_LoanCaseStatus
		Return RetrieveByKey(loancasestatusid, String.Empty)
	End Function

	''' <summary>
	''' Maps each reader row to a new model object by column name, so all nine named columns must be
	''' present in the result set. NULL columns are skipped, so those properties keep whatever value
	''' the model's constructor gave them.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)
		Dim coll As New List(Of Pelravia.Bank.Model.p_LoanCaseStatus)()
		Dim p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus
		Do While dataReader.Read()
			p_loancasestatus = New Pelravia.Bank.Model.p_LoanCaseStatus()
			If Not IsDBNull(dataReader("LoanCaseStatusId")) Then p_loancasestatus.LoanCaseStatusId = CType(dataReader("LoanCaseStatusId"), Integer?)
			If Not IsDBNull(dataReader("LoanCaseFlowId")) Then p_loancasestatus.LoanCaseFlowId = CType(dataReader("LoanCaseFlowId"), Integer?)
			If Not IsDBNull(dataReader("AppraisalId")) Then p_loancasestatus.AppraisalId = CType(dataReader("AppraisalId"), Integer?)
			If Not IsDBNull(dataReader("TransactionDate")) Then p_loancasestatus.TransactionDate = CType(dataReader("TransactionDate"), DateTime?)
			If Not IsDBNull(dataReader("Remarks")) Then p_loancasestatus.Remarks = CType(dataReader("Remarks"), String)
			If Not IsDBNull(dataReader("CreatedBy")) Then p_loancasestatus.CreatedBy = CType(dataReader("CreatedBy"), Integer?)
			If Not IsDBNull(dataReader("CreatedOn")) Then p_loancasestatus.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)
			If Not IsDBNull(dataReader("LastModifiedBy")) Then p_loancasestatus.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then p_loancasestatus.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)
			coll.Add(p_loancasestatus)
		Loop
		Return coll
	End Function

	''' <summary>
	''' Maps a DataTable to model objects through reflection. Each public property of the model is
	''' looked up as a column with the same name, so the table needs a column for every property or
	''' the row indexer throws. An empty table returns Nothing rather than an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim coll As New List(Of Pelravia.Bank.Model.p_LoanCaseStatus)()
		Dim p_loancasestatus As New Pelravia.Bank.Model.p_LoanCaseStatus()
		' The property list is read once from a spare instance and reused for every row.
		Dim properties() As System.Reflection.PropertyInfo = p_loancasestatus.[GetType]().GetProperties()

		Dim dr As DataRow
		For count As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(count)
			p_loancasestatus = New Pelravia.Bank.Model.p_LoanCaseStatus()

			For Each [property] As System.Reflection.PropertyInfo In properties
				If dr([property].Name) Is DBNull.Value Then
					' DBNull becomes Nothing, which leaves nullable properties without a value.
					[property].SetValue(p_loancasestatus, Nothing, Nothing)
				Else
					' The cell value is assigned as is, and SetValue does no conversion. Its
					' runtime type must therefore be assignable to the property; for example, an
					' Int64 cell put into an Integer? property throws.
					[property].SetValue(p_loancasestatus, dr([property].Name), Nothing)
				End If
			Next [property]
			coll.Add(p_loancasestatus)
		Next count

		p_loancasestatus = Nothing
		properties = Nothing
		Return coll

	End Function

	''' <summary>
	''' Does the reverse of ToListOfObjects. It makes one column per public property of the first
	''' item's runtime type and one row per item. An empty list returns Nothing rather than an empty
	''' table.
	''' </summary>
	Public Shared Function ToDataTable(p_loancasestatusList As List(Of Pelravia.Bank.Model.p_LoanCaseStatus)) As DataTable
		If p_loancasestatusList.Count = 0 Then
			Return Nothing
		End If

		Dim properties() As System.Reflection.PropertyInfo = p_loancasestatusList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()
		Dim count As Integer = 0
		Do While count < properties.Length
			Dim [property] As System.Reflection.PropertyInfo = properties(count)
			' DataColumn does not accept Nullable(Of T) as a column type, so for generic
			' properties the underlying type name is cut out of the type's text. For example,
			' "System.Nullable`1[System.Int32]" is cut from "[" onward and its brackets are
			' removed, giving "System.Int32". Type.GetType then resolves that name without
			' throwing and ignoring case.
			If [property].PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If
			count = count + 1
		Loop

		Dim dr As DataRow
		Dim p_loancasestatus As Pelravia.Bank.Model.p_LoanCaseStatus

		count = 0
		Do While count < p_loancasestatusList.Count
			p_loancasestatus = p_loancasestatusList(count)
			dr = dt.NewRow()

			For Each [property] As System.Reflection.PropertyInfo In properties
				' A property value of Nothing is stored as DBNull.Value, the DataTable's form for
				' a missing value.
				If [property].GetValue(p_loancasestatus, Nothing) Is Nothing Then
					dr([property].Name) = DBNull.Value
				Else
					dr([property].Name) = [property].GetValue(p_loancasestatus, Nothing)
				End If
			Next [property]
			' Rows are added in list order, so row index i matches list item i.
			dt.Rows.Add(dr)
			count = count + 1
		Loop

		dr = Nothing
		properties = Nothing
		Return dt
	End Function

#End Region

End Class

End Namespace
