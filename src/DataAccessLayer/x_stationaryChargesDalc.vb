#Region "Namespace"
Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer
''' <summary>
''' Stores, changes, deletes and reads rows of the x_stationaryCharges table through the Enterprise
''' Library Database API, and converts lists of x_stationaryCharges to and from DataTables. Each
''' operation has short overloads that forward to one full method. That method picks the database
''' from the given connection string name, or from ConfigManager.ConnectionStringName when the name
''' is empty, then builds parameterized SQL and runs it either on its own connection or inside the
''' caller's DbTransaction. A connection is closed afterwards only when no transaction was passed,
''' so a transaction's connection stays open for the caller to commit or roll back. Insert and
''' Update treat Nothing and MinValue sentinels in specific ways: Insert stores both as NULL, while
''' Update leaves Nothing columns unchanged and writes MinValue sentinels as NULL.
''' </summary>
Public Class x_stationaryChargesDalc
	#Region "Insert Methods"
	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges)
		' The literal 0 is passed ByRef as a temporary, so the generated key is discarded and the
		' caller never sees it.
		Insert(x_stationarycharges, Nothing, String.Empty, 0)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, connectionStringName As String)
		' For an Integer parameter, Nothing converts to 0 and is passed ByRef as a temporary, so
		' the new key is dropped here as well.
		Insert(x_stationarycharges, Nothing, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, ByRef StationaryChargesId As Integer)
		' The caller's variable travels down the ByRef chain and receives the identity value
		' generated by the insert.
		Insert(x_stationarycharges, Nothing, String.Empty, StationaryChargesId)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, connectionStringName As String, ByRef StationaryChargesId As Integer)
		Insert(x_stationarycharges, Nothing, connectionStringName, StationaryChargesId)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction, ByRef StationaryChargesId As Integer)
		' The insert joins the caller's transaction, and the new key is returned even though the
		' row is visible only once the caller commits.
		Insert(x_stationarycharges, transaction, String.Empty, StationaryChargesId)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction, connectionStringName As String)
		Insert(x_stationarycharges, transaction, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction)
		Insert(x_stationarycharges, transaction, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' This method inserts a record into the x_stationaryCharges table.
	''' </summary>
	Public Shared Sub Insert(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction, connectionStringName As String, ByRef StationaryChargesId As Integer)
		' Builds one INSERT covering all thirteen data columns, binds a parameter for each, and
		' runs the statement with ExecuteScalar so that the appended scope_identity() result can
		' be written back into StationaryChargesId.
		Dim db As Database

		' A Nothing or empty name falls back to the configured default connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlCommand As New StringBuilder()
		sqlCommand.Append("insert into x_stationaryCharges(")

		' StationaryChargesId is absent because the database generates it. The column order here
		' must match the placeholder order below one for one, so a new column needs an entry in
		' both places and its own parameter.
		sqlCommand.Append("[AccountHeadId], [AccountId], [CalculationDate], [FromDate], [ToDate], [ChargesAmount], [doPostInterest], [PostedFlag], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix. The same call is repeated when
		' each parameter is added, so the placeholder and the parameter name always match.
		sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CalculationDate"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChargesAmount"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("doPostInterest"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PostedFlag"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand.Append(")")

		' The second statement returns the identity created in this scope, and ExecuteScalar
		' yields it as the first column of the first row.
		sqlCommand.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		Dim tempVar As Object
		' A Nothing nullable becomes DBNull.Value, so the column is stored as NULL. Unlike Update,
		' Int32.MinValue gets no special handling here and is written as is.
		If x_stationarycharges.AccountHeadId IsNot Nothing Then
			tempVar = x_stationarycharges.AccountHeadId
		Else
			tempVar = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, tempVar)
		Dim tempVar2 As Object
		If x_stationarycharges.AccountId IsNot Nothing Then
			tempVar2 = x_stationarycharges.AccountId
		Else
			tempVar2 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, tempVar2)
		Dim tempVar3 As Object
		' DateTime.MinValue counts as "not set" and is stored as NULL, like Nothing. This also
		' keeps year-1 dates away from date columns whose ranges start later.
		If x_stationarycharges.CalculationDate IsNot Nothing AndAlso x_stationarycharges.CalculationDate.Value <> DateTime.MinValue Then
			tempVar3 = x_stationarycharges.CalculationDate
		Else
			tempVar3 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, tempVar3)
		Dim tempVar4 As Object
		If x_stationarycharges.FromDate IsNot Nothing AndAlso x_stationarycharges.FromDate.Value <> DateTime.MinValue Then
			tempVar4 = x_stationarycharges.FromDate
		Else
			tempVar4 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, tempVar4)
		Dim tempVar5 As Object
		If x_stationarycharges.ToDate IsNot Nothing AndAlso x_stationarycharges.ToDate.Value <> DateTime.MinValue Then
			tempVar5 = x_stationarycharges.ToDate
		Else
			tempVar5 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, tempVar5)
		Dim tempVar6 As Object
		' Only Nothing becomes NULL for the amount. Decimal.MinValue would be inserted as an
		' ordinary number.
		If x_stationarycharges.ChargesAmount IsNot Nothing Then
			tempVar6 = x_stationarycharges.ChargesAmount
		Else
			tempVar6 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, tempVar6)
		Dim tempVar7 As Object
		If x_stationarycharges.doPostInterest IsNot Nothing Then
			tempVar7 = x_stationarycharges.doPostInterest
		Else
			tempVar7 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("doPostInterest"), DbType.Boolean, tempVar7)
		Dim tempVar8 As Object
		If x_stationarycharges.PostedFlag IsNot Nothing Then
			tempVar8 = x_stationarycharges.PostedFlag
		Else
			tempVar8 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, tempVar8)
		Dim tempVar9 As Object
		' Only Nothing becomes NULL. An empty string is stored as an empty string.
		If x_stationarycharges.Remarks IsNot Nothing Then
			tempVar9 = x_stationarycharges.Remarks
		Else
			tempVar9 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tempVar9)
		Dim tempVar10 As Object
		If x_stationarycharges.CreatedBy IsNot Nothing Then
			tempVar10 = x_stationarycharges.CreatedBy
		Else
			tempVar10 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempVar10)
		Dim tempVar11 As Object
		If x_stationarycharges.CreatedOn IsNot Nothing AndAlso x_stationarycharges.CreatedOn.Value <> DateTime.MinValue Then
			tempVar11 = x_stationarycharges.CreatedOn
		Else
			tempVar11 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempVar11)
		Dim tempVar12 As Object
		If x_stationarycharges.LastModifiedBy IsNot Nothing Then
			tempVar12 = x_stationarycharges.LastModifiedBy
		Else
			tempVar12 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempVar12)
		Dim tempVar13 As Object
		If x_stationarycharges.LastModifiedOn IsNot Nothing AndAlso x_stationarycharges.LastModifiedOn.Value <> DateTime.MinValue Then
			tempVar13 = x_stationarycharges.LastModifiedOn
		Else
			tempVar13 = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempVar13)

		' Without a transaction, the Database object opens its own connection for the call. CInt
		' converts the numeric identity result, for example 42.0 becomes 42.
		Try
			If transaction Is Nothing Then
				StationaryChargesId = CInt(db.ExecuteScalar(dbCommand))
			Else
				StationaryChargesId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it. Closing a transaction's
			' connection would break the caller's later commands and the commit.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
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
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges) As Integer
		' With no criteria, the row is matched by the object's StationaryChargesId.
		Return Update(x_stationarycharges, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction) As Integer
		Return Update(x_stationarycharges, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(x_stationarycharges, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, criteria As String) As Integer
		Return Update(x_stationarycharges, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, criteria As String, connectionStringName As String) As Integer
		Return Update(x_stationarycharges, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, criteria As String, transaction As DbTransaction) As Integer
		Return Update(x_stationarycharges, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Update(x_stationarycharges As x_stationaryCharges, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		' Performs a partial update: only properties that are not Nothing go into the SET clause,
		' so Nothing means "leave this column unchanged" and a MinValue sentinel means "set this
		' column to NULL". The method returns the rows affected, or 0 without touching the
		' database when no property is set.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlCommand As New StringBuilder()

		' A comma is added only when the builder already holds an assignment. For example, with
		' only AccountId and Remarks set, the text becomes "AccountId = @AccountId, Remarks =
		' @Remarks" under the SQL Server prefix.
		If x_stationarycharges.AccountHeadId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If
		If x_stationarycharges.AccountId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
		End If
		' Dates are tested only for Nothing at this point. A MinValue date still gets an
		' assignment and is bound to NULL further down.
		If x_stationarycharges.CalculationDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CalculationDate = {0}", db.BuildParameterName("CalculationDate"))
		End If
		If x_stationarycharges.FromDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
		End If
		If x_stationarycharges.ToDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
		End If
		If x_stationarycharges.ChargesAmount IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ChargesAmount = {0}", db.BuildParameterName("ChargesAmount"))
		End If
		If x_stationarycharges.doPostInterest IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("doPostInterest = {0}", db.BuildParameterName("doPostInterest"))
		End If
		If x_stationarycharges.PostedFlag IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("PostedFlag = {0}", db.BuildParameterName("PostedFlag"))
		End If
		If x_stationarycharges.Remarks IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If
		If x_stationarycharges.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If x_stationarycharges.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If x_stationarycharges.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If x_stationarycharges.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' No assignments means there is nothing to update, so 0 is returned before any WHERE
		' clause or SQL prefix is added and no command is run.
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		' By default the row is matched on its key. A non-empty criteria is inserted verbatim and
		' replaces the key filter, so every row it matches is updated, and any parameters it names
		' are not added by this method.
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  StationaryChargesId = {0}", db.BuildParameterName("StationaryChargesId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If
		' The "update ... set" prefix is inserted last, so that the length test above sees only
		' the assignments.
		sqlCommand.Insert(0, "update x_stationaryCharges set ")


		' Parameters are added under exactly the same Nothing tests that built the SET clause.
		' Each placeholder therefore has one matching parameter and no parameter is left unused.
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		If x_stationarycharges.AccountHeadId IsNot Nothing Then
			' Int32.MinValue is the sentinel for "write NULL". AccountHeadId = Int32.MinValue
			' yields "AccountHeadId = @AccountHeadId" bound to DBNull, while AccountHeadId = 7
			' binds 7.
			If x_stationarycharges.AccountHeadId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_stationarycharges.AccountHeadId)
			End If
		End If
		If x_stationarycharges.AccountId IsNot Nothing Then
			If x_stationarycharges.AccountId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_stationarycharges.AccountId)
			End If
		End If
		If x_stationarycharges.CalculationDate IsNot Nothing Then
			If x_stationarycharges.CalculationDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, x_stationarycharges.CalculationDate)
			End If
		End If
		If x_stationarycharges.FromDate IsNot Nothing Then
			If x_stationarycharges.FromDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, x_stationarycharges.FromDate)
			End If
		End If
		If x_stationarycharges.ToDate IsNot Nothing Then
			If x_stationarycharges.ToDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_stationarycharges.ToDate)
			End If
		End If
		If x_stationarycharges.ChargesAmount IsNot Nothing Then
			' Decimal.MinValue works the same way as the integer sentinel and clears the amount to
			' NULL.
			If x_stationarycharges.ChargesAmount.Value = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, x_stationarycharges.ChargesAmount)
			End If
		End If
		' The boolean and text fields have no sentinel, so any value that is not Nothing is
		' written exactly as given.
		If x_stationarycharges.doPostInterest IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("doPostInterest"), DbType.Boolean, x_stationarycharges.doPostInterest)
		End If
		If x_stationarycharges.PostedFlag IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, x_stationarycharges.PostedFlag)
		End If
		If x_stationarycharges.Remarks IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_stationarycharges.Remarks)
		End If
		If x_stationarycharges.CreatedBy IsNot Nothing Then
			If x_stationarycharges.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_stationarycharges.CreatedBy)
			End If
		End If
		If x_stationarycharges.CreatedOn IsNot Nothing Then
			If x_stationarycharges.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_stationarycharges.CreatedOn)
			End If
		End If
		If x_stationarycharges.LastModifiedBy IsNot Nothing Then
			If x_stationarycharges.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_stationarycharges.LastModifiedBy)
			End If
		End If
		If x_stationarycharges.LastModifiedOn IsNot Nothing Then
			If x_stationarycharges.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_stationarycharges.LastModifiedOn)
			End If
		End If
		' The key parameter is bound only when the default key filter was used, since a custom
		' criteria has no key placeholder.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("StationaryChargesId"), DbType.Int32, x_stationarycharges.StationaryChargesId)
		End If

		' ExecuteNonQuery returns the number of rows the UPDATE changed. That count can be 0 when
		' the key matches no row.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The same ownership rule as Insert applies: the connection is closed only when no
			' transaction was passed.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function
	#End Region

	#Region "Delete Methods"
	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(x_stationarycharges As x_stationaryCharges) As Integer
		' The object supplies only its StationaryChargesId. Its other properties play no part in
		' the delete.
		Return Delete(x_stationarycharges, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction) As Integer
		Return Delete(x_stationarycharges, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(x_stationarycharges As x_stationaryCharges, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Delete(x_stationarycharges, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(criteria As String) As Integer
		' No object is passed here, so criteria must be non-empty. An empty criteria would reach
		' the key branch, which reads the key from the missing object.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Delete(x_stationarycharges As x_stationaryCharges, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		' Deletes either the row with the object's key or every row matching the raw criteria, and
		' returns the number of rows removed.
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlCommand As New StringBuilder()

		' No format arguments are given, so this call only appends the fixed text.
		sqlCommand.AppendFormat("delete from x_stationaryCharges")

		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where StationaryChargesId =  {0}", db.BuildParameterName("StationaryChargesId"))
		Else
			' The criteria is used verbatim as the whole filter, so a broad condition removes
			' every row it matches.
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		If String.IsNullOrEmpty(criteria) Then
			' The key parameter is needed only for the default filter, and that filter reads
			' x_stationarycharges, which must not be Nothing.
			db.AddInParameter(dbCommand, db.BuildParameterName("StationaryChargesId"), DbType.Int32, x_stationarycharges.StationaryChargesId)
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
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
	#End Region

	#Region "Retrieve Methods"
	''' <summary>
	''' This method retrieves records from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_stationaryCharges)
		' BuildList reads columns by name, so the selected columns must include every name it
		' reads. "select *" gives it all of them.
		Dim sqlCommand As String = "select * from x_stationaryCharges"

		' An empty criteria returns every row in the table.
		If Not String.IsNullOrEmpty(criteria) Then
			sqlCommand &= " where " & criteria
		End If

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim dataReader As DbDataReader = Nothing

		Try
			' The reader comes from the Database object, which owns its connection, so closing the
			' reader also releases that connection. No transaction overload exists for reads.
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

			' The list is filled completely before Finally closes the reader, so callers get
			' objects that no longer depend on the connection.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' Closing the reader in Finally releases the connection even when BuildList throws
			' partway through the rows.
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' This method retrieves records from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of x_stationaryCharges)
		' Uses no filter and the default connection, so every row is loaded.
		Dim chargesList As List(Of x_stationaryCharges) = Retrieve(String.Empty, String.Empty)
		Return chargesList
	End Function

	''' <summary>
	''' This method retrieves records from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function Retrieve(criteria As String) As List(Of x_stationaryCharges)
		Dim chargesList As List(Of x_stationaryCharges) = Retrieve(criteria, String.Empty)
		Return chargesList
	End Function

	''' <summary>
	''' This method retrieves a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function RetrieveByKey(stationarychargesid As Integer, connectionStringName As String) As x_stationaryCharges

		' The integer key is formatted straight into the criteria, for example 15 becomes
		' "StationaryChargesId = 15". Nothing is returned when no row matches.
		Dim chargesList As List(Of x_stationaryCharges) = Retrieve(String.Format("StationaryChargesId = {0}", stationarychargesid), connectionStringName)
		If chargesList.Count = 0 Then
			Return Nothing
		End If

		' Only the first row is returned, since a key filter is expected to match at most one row.
		Return chargesList(0)

	End Function
	''' <summary>
	''' This method retrieves a record from the x_stationaryCharges table.
	''' </summary>
	Public Shared Function RetrieveByKey(stationarychargesid As Integer) As x_stationaryCharges

		Dim charge As x_stationaryCharges = RetrieveByKey(stationarychargesid, String.Empty)

		Return charge

	End Function

	''' <summary>
	''' Reads the reader to its end and creates one new object per row. A DBNull column leaves the
	''' property at its default value, Nothing for the nullable fields. The reader must not have
	''' been advanced before this call.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_stationaryCharges)
		Dim x_stationarychargesList As New List(Of x_stationaryCharges)
		Dim charge As x_stationaryCharges

		Do While dataReader.Read()
			charge = New x_stationaryCharges()

			' Each IsDBNull test comes before its conversion, because CInt, CDate, CDec and CBool
			' throw when given DBNull.
			If Not IsDBNull(dataReader("StationaryChargesId")) Then
				charge.StationaryChargesId = CInt(dataReader("StationaryChargesId"))
			End If
			If Not IsDBNull(dataReader("AccountHeadId")) Then
				charge.AccountHeadId = CInt(dataReader("AccountHeadId"))
			End If
			If Not IsDBNull(dataReader("AccountId")) Then
				charge.AccountId = CInt(dataReader("AccountId"))
			End If
			If Not IsDBNull(dataReader("CalculationDate")) Then
				charge.CalculationDate = CDate(dataReader("CalculationDate"))
			End If
			If Not IsDBNull(dataReader("FromDate")) Then
				charge.FromDate = CDate(dataReader("FromDate"))
			End If
			If Not IsDBNull(dataReader("ToDate")) Then
				charge.ToDate = CDate(dataReader("ToDate"))
			End If
			If Not IsDBNull(dataReader("ChargesAmount")) Then
				' CDec turns the stored numeric into Decimal, for example a money or numeric
				' column value of 12.50 becomes 12.5D.
				charge.ChargesAmount = CDec(dataReader("ChargesAmount"))
			End If
			If Not IsDBNull(dataReader("doPostInterest")) Then
				charge.doPostInterest = CBool(dataReader("doPostInterest"))
			End If
			If Not IsDBNull(dataReader("PostedFlag")) Then
				charge.PostedFlag = CBool(dataReader("PostedFlag"))
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				charge.Remarks = CStr(dataReader("Remarks"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				charge.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				charge.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				charge.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				charge.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			x_stationarychargesList.Add(charge)
		Loop

		Return x_stationarychargesList

	End Function

	''' <summary>
	''' Copies each DataRow into a new object by matching property names to column names. Every
	''' public property needs a column of the same name, or the row indexer throws. Zero rows return
	''' Nothing rather than an empty list, so callers must check for Nothing.
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_stationaryCharges)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim x_stationarychargesList As New List(Of x_stationaryCharges)()
		Dim charge As x_stationaryCharges

		Dim dr As DataRow
		Dim i As Integer

		Dim tempVar As New x_stationaryCharges
		' The property list is read once from a throwaway instance and reused for every row.
		Dim properties = tempVar.[GetType]().GetProperties()

		For i = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)

			charge = New x_stationaryCharges()

			For Each pi In properties
				' DBNull becomes Nothing. Other values are assigned by SetValue without
				' conversion, so each column's type must match its property type. A boxed Int32
				' fits an Integer? property, but a Long value would make SetValue throw.
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(charge, Nothing, Nothing)
				Else
					pi.SetValue(charge, dr(pi.Name), Nothing)
				End If
			Next

			x_stationarychargesList.Add(charge)
		Next

		Return x_stationarychargesList
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first item and one row per
	''' item. An empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(x_stationarychargesList As List(Of x_stationaryCharges)) As DataTable

		If x_stationarychargesList.Count = 0 Then
			Return Nothing
		End If

		Dim properties = x_stationarychargesList(0).[GetType]().GetProperties()

		Dim table As New DataTable()

		For i As Integer = 0 To properties.Length - 1
			Dim pi = properties(i)
			' A generic property type such as Nullable(Of Integer) prints as
			' "System.Nullable`1[System.Int32]". The text from "[" onward, with the brackets
			' stripped, gives "System.Int32", which is resolved case-insensitively without
			' throwing, because a DataColumn cannot hold a Nullable type itself.
			If pi.PropertyType.IsGenericType Then
				table.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				table.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
		Next


		For j As Integer = 0 To x_stationarychargesList.Count - 1
			Dim charge As x_stationaryCharges = x_stationarychargesList(j)

			Dim row As DataRow = table.NewRow()

			For Each pi In properties
				' Nothing is stored as DBNull, which is the value ToListOfObjects turns back into
				' Nothing, so a list survives the round trip unchanged.
				If pi.GetValue(charge, Nothing) Is Nothing Then
					row(pi.Name) = DBNull.Value
				Else
					row(pi.Name) = pi.GetValue(charge, Nothing)
				End If
			Next

			' NewRow only creates the row, and the row becomes part of the table only when Add is
			' called.
			table.Rows.Add(row)
		Next

		Return table
	End Function
	#End Region

End Class
End Namespace
