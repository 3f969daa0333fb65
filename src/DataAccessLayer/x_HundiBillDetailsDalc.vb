Namespace DataAccessLayer
	''' <summary>
	''' Maps the x_HundiBillDetails model to and from the database table of the same name. It
	''' provides insert, update, delete and select operations, plus reflection-based conversions
	''' between model lists and DataTables. Each operation has thin overloads that fill in defaults
	''' and forward to one full overload. That full overload works in four steps: it resolves an
	''' Enterprise Library Database from the given connection-string name (or the ConfigManager
	''' default), builds parameterised SQL text, and runs it inside the caller's DbTransaction when
	''' one is given. Without a transaction, it closes the connection itself. Retrieve and
	''' RetrieveByKey both end in BuildList, which turns a data reader into model objects.
	''' ToListOfObjects and ToDataTable never touch the database and match columns to properties
	''' purely by name.
	''' </summary>
	Public Class x_HundiBillDetailsDalc

#Region "Insert Method"
		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails)
			Insert(x_hundibilldetails, Nothing, String.Empty, Nothing)
		End Sub

		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal connectionStringName As String)
			Insert(x_hundibilldetails, Nothing, connectionStringName, Nothing)
		End Sub

		''' <summary>
		''' The key produced by the database is written back into HundiBillDetailsId through the
		''' ByRef chain, so the caller's variable holds the new identity after the call returns.
		''' </summary>
		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByRef HundiBillDetailsId As Integer)
			Insert(x_hundibilldetails, Nothing, String.Empty, HundiBillDetailsId)
		End Sub

		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal connectionStringName As String, ByRef HundiBillDetailsId As Integer)
			Insert(x_hundibilldetails, Nothing, connectionStringName, HundiBillDetailsId)
		End Sub

		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction, ByRef HundiBillDetailsId As Integer)
			Insert(x_hundibilldetails, transaction, String.Empty, HundiBillDetailsId)
		End Sub

		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			' Passing the literal Nothing to the ByRef Integer parameter makes VB create a
			' temporary 0. The new key is stored there and then discarded, so these overloads give
			' the caller no way to read it.
			Insert(x_hundibilldetails, transaction, connectionStringName, Nothing)
		End Sub

		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction)
			Insert(x_hundibilldetails, transaction, String.Empty, Nothing)
		End Sub

		''' <summary>
		''' Builds one batch holding an INSERT of all 19 data columns followed by a SELECT of
		''' scope_identity(), runs it with ExecuteScalar, and stores the returned key in
		''' HundiBillDetailsId. The model's own HundiBillDetailsId property is neither read nor
		''' updated here.
		''' </summary>
		Public Shared Sub Insert(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef HundiBillDetailsId As Integer)

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			' An empty or Nothing name falls back to the application-wide name from ConfigManager,
			' so String.Empty in the overloads means "default database".
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New System.Text.StringBuilder()

			sqlCommand.Append("insert into x_HundiBillDetails(")
			' The column names here and the placeholders appended below pair up by position in
			' VALUES. Adding, removing or reordering a column must be mirrored in both lists and
			' in the parameter block. HundiBillDetailsId is left out because the database
			' generates it.
			sqlCommand.Append("[BillCollectionId], [FromPartyName], [FromPartyAddress], [ToPartyName], [ToPartyAddress], [LorryNumber], [LRDate], [InvoiceNumber], [InvoiceDate], [OtherInfo], [DueDate], [DiscountCash], [InterestRate], [InterestChargedFromDate], [ExtraAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, for example
			' @BillCollectionId on SQL Server. The same call is used again when the parameter is
			' added, so the names in the text and in the collection always match.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("BillCollectionId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromPartyName"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromPartyAddress"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToPartyName"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToPartyAddress"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LorryNumber"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LRDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InvoiceNumber"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InvoiceDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OtherInfo"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DueDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DiscountCash"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestChargedFromDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExtraAmount"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")

			sqlCommand.Append(" select scope_identity()")

			Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' One Object variable is reused for every column. Each If/Else assigns it in both
			' branches before AddInParameter, so no value leaks from one column to the next.
			Dim paramValue As Object

			' In Insert only Nothing becomes DBNull for number and text fields. An
			' Integer.MinValue BillCollectionId is inserted as that number, unlike Update, which
			' turns the MinValue sentinel into NULL.
			If x_hundibilldetails.BillCollectionId IsNot Nothing Then
				paramValue = x_hundibilldetails.BillCollectionId
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, paramValue)

			If x_hundibilldetails.FromPartyName IsNot Nothing Then
				paramValue = x_hundibilldetails.FromPartyName
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("FromPartyName"), DbType.String, paramValue)

			If x_hundibilldetails.FromPartyAddress IsNot Nothing Then
				paramValue = x_hundibilldetails.FromPartyAddress
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("FromPartyAddress"), DbType.String, paramValue)

			If x_hundibilldetails.ToPartyName IsNot Nothing Then
				paramValue = x_hundibilldetails.ToPartyName
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ToPartyName"), DbType.String, paramValue)

			If x_hundibilldetails.ToPartyAddress IsNot Nothing Then
				paramValue = x_hundibilldetails.ToPartyAddress
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ToPartyAddress"), DbType.String, paramValue)

			If x_hundibilldetails.LorryNumber IsNot Nothing Then
				paramValue = x_hundibilldetails.LorryNumber
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LorryNumber"), DbType.Int32, paramValue)

			' For date columns, DateTime.MinValue is treated the same as Nothing and stored as
			' NULL. An unset DateTime in the model therefore becomes a NULL LRDate rather than
			' year 1.
			If x_hundibilldetails.LRDate IsNot Nothing AndAlso x_hundibilldetails.LRDate.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.LRDate
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LRDate"), DbType.DateTime, paramValue)

			If x_hundibilldetails.InvoiceNumber IsNot Nothing Then
				paramValue = x_hundibilldetails.InvoiceNumber
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceNumber"), DbType.Int32, paramValue)

			If x_hundibilldetails.InvoiceDate IsNot Nothing AndAlso x_hundibilldetails.InvoiceDate.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.InvoiceDate
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceDate"), DbType.DateTime, paramValue)

			If x_hundibilldetails.OtherInfo IsNot Nothing Then
				paramValue = x_hundibilldetails.OtherInfo
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OtherInfo"), DbType.String, paramValue)

			If x_hundibilldetails.DueDate IsNot Nothing AndAlso x_hundibilldetails.DueDate.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.DueDate
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("DueDate"), DbType.DateTime, paramValue)

			' Decimal fields such as DiscountCash have no sentinel check here; any non-Nothing
			' value, including Decimal.MinValue, is sent as given.
			If x_hundibilldetails.DiscountCash IsNot Nothing Then
				paramValue = x_hundibilldetails.DiscountCash
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("DiscountCash"), DbType.Decimal, paramValue)

			If x_hundibilldetails.InterestRate IsNot Nothing Then
				paramValue = x_hundibilldetails.InterestRate
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, paramValue)

			If x_hundibilldetails.InterestChargedFromDate IsNot Nothing AndAlso x_hundibilldetails.InterestChargedFromDate.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.InterestChargedFromDate
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InterestChargedFromDate"), DbType.DateTime, paramValue)

			If x_hundibilldetails.ExtraAmount IsNot Nothing Then
				paramValue = x_hundibilldetails.ExtraAmount
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ExtraAmount"), DbType.Decimal, paramValue)

			If x_hundibilldetails.CreatedBy IsNot Nothing Then
				paramValue = x_hundibilldetails.CreatedBy
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If x_hundibilldetails.CreatedOn IsNot Nothing AndAlso x_hundibilldetails.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.CreatedOn
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_hundibilldetails.LastModifiedBy IsNot Nothing Then
				paramValue = x_hundibilldetails.LastModifiedBy
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_hundibilldetails.LastModifiedOn IsNot Nothing AndAlso x_hundibilldetails.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_hundibilldetails.LastModifiedOn
			Else
				paramValue = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try
				If transaction Is Nothing Then
					HundiBillDetailsId = CInt(db.ExecuteScalar(dbCommand))
				Else
					HundiBillDetailsId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed. A transaction's
				' connection belongs to the caller, who still has to commit or roll back on it, so
				' it is left open.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub
#End Region

#Region "Update Methods"
		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails) As Integer
			Return Update(x_hundibilldetails, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_hundibilldetails, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_hundibilldetails, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With criteria, the text is appended verbatim after " where ", and every row it matches
		''' receives the same SET values. For example, criteria "BillCollectionId = 7" updates all
		''' rows of that collection.
		''' </summary>
		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal criteria As String) As Integer
			Return Update(x_hundibilldetails, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_hundibilldetails, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_hundibilldetails, criteria, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New System.Text.StringBuilder()

			If (x_hundibilldetails.BillCollectionId IsNot Nothing) Then
				' A separator is written only when the builder already holds an earlier
				' assignment, so the first included column has no leading comma whichever columns
				' are present.
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("BillCollectionId = {0}", db.BuildParameterName("BillCollectionId"))
			End If

			If (x_hundibilldetails.FromPartyName IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("FromPartyName = {0}", db.BuildParameterName("FromPartyName"))
			End If

			If (x_hundibilldetails.FromPartyAddress IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("FromPartyAddress = {0}", db.BuildParameterName("FromPartyAddress"))
			End If

			If (x_hundibilldetails.ToPartyName IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ToPartyName = {0}", db.BuildParameterName("ToPartyName"))
			End If

			If (x_hundibilldetails.ToPartyAddress IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ToPartyAddress = {0}", db.BuildParameterName("ToPartyAddress"))
			End If

			If (x_hundibilldetails.LorryNumber IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LorryNumber = {0}", db.BuildParameterName("LorryNumber"))
			End If

			' The SET clause checks only for Nothing, so a date equal to DateTime.MinValue is
			' still included here. The parameter block then sends it as NULL, which is how a
			' caller clears a date column.
			If (x_hundibilldetails.LRDate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LRDate = {0}", db.BuildParameterName("LRDate"))
			End If

			If (x_hundibilldetails.InvoiceNumber IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InvoiceNumber = {0}", db.BuildParameterName("InvoiceNumber"))
			End If

			If (x_hundibilldetails.InvoiceDate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InvoiceDate = {0}", db.BuildParameterName("InvoiceDate"))
			End If

			If (x_hundibilldetails.OtherInfo IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("OtherInfo = {0}", db.BuildParameterName("OtherInfo"))
			End If

			If (x_hundibilldetails.DueDate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("DueDate = {0}", db.BuildParameterName("DueDate"))
			End If

			If (x_hundibilldetails.DiscountCash IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("DiscountCash = {0}", db.BuildParameterName("DiscountCash"))
			End If

			If (x_hundibilldetails.InterestRate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
			End If

			If (x_hundibilldetails.InterestChargedFromDate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InterestChargedFromDate = {0}", db.BuildParameterName("InterestChargedFromDate"))
			End If

			If (x_hundibilldetails.ExtraAmount IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ExtraAmount = {0}", db.BuildParameterName("ExtraAmount"))
			End If

			If (x_hundibilldetails.CreatedBy IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (x_hundibilldetails.CreatedOn IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (x_hundibilldetails.LastModifiedBy IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (x_hundibilldetails.LastModifiedOn IsNot Nothing) Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When every property is Nothing there is nothing to set, so no command is built or
			' run and 0 is returned. That result cannot be told apart from an update that matched
			' no rows.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  HundiBillDetailsId = {0}", db.BuildParameterName("HundiBillDetailsId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand.Insert(0, "update x_HundiBillDetails set ")

			Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.BillCollectionId IsNot Nothing) Then
				' Each condition here mirrors the one that added the column to SET. A placeholder
				' written in the SQL with no matching parameter would fail when the command runs.
				' Integer.MinValue acts as a "set to NULL" sentinel: BillCollectionId =
				' Integer.MinValue writes NULL, while 12 writes 12.
				If (x_hundibilldetails.BillCollectionId.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, x_hundibilldetails.BillCollectionId)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.FromPartyName IsNot Nothing) Then
				' String columns have no sentinel, so Update can never set them to NULL. An empty
				' string is written as an empty string, and Nothing skips the column.
				db.AddInParameter(dbCommand, db.BuildParameterName("FromPartyName"), DbType.String, x_hundibilldetails.FromPartyName)
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.FromPartyAddress IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FromPartyAddress"), DbType.String, x_hundibilldetails.FromPartyAddress)
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.ToPartyName IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ToPartyName"), DbType.String, x_hundibilldetails.ToPartyName)
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.ToPartyAddress IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ToPartyAddress"), DbType.String, x_hundibilldetails.ToPartyAddress)
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.LorryNumber IsNot Nothing) Then
				If (x_hundibilldetails.LorryNumber.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LorryNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LorryNumber"), DbType.Int32, x_hundibilldetails.LorryNumber)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.LRDate IsNot Nothing) Then
				If (x_hundibilldetails.LRDate.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LRDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LRDate"), DbType.DateTime, x_hundibilldetails.LRDate)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.InvoiceNumber IsNot Nothing) Then
				If (x_hundibilldetails.InvoiceNumber.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceNumber"), DbType.Int32, x_hundibilldetails.InvoiceNumber)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.InvoiceDate IsNot Nothing) Then
				If (x_hundibilldetails.InvoiceDate.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InvoiceDate"), DbType.DateTime, x_hundibilldetails.InvoiceDate)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.OtherInfo IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OtherInfo"), DbType.String, x_hundibilldetails.OtherInfo)
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.DueDate IsNot Nothing) Then
				If (x_hundibilldetails.DueDate.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DueDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DueDate"), DbType.DateTime, x_hundibilldetails.DueDate)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.DiscountCash IsNot Nothing) Then
				' Decimal.MinValue plays the same "write NULL" role for DiscountCash as
				' Integer.MinValue does for the integer columns.
				If (x_hundibilldetails.DiscountCash.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DiscountCash"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DiscountCash"), DbType.Decimal, x_hundibilldetails.DiscountCash)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.InterestRate IsNot Nothing) Then
				If (x_hundibilldetails.InterestRate.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_hundibilldetails.InterestRate)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.InterestChargedFromDate IsNot Nothing) Then
				If (x_hundibilldetails.InterestChargedFromDate.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestChargedFromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestChargedFromDate"), DbType.DateTime, x_hundibilldetails.InterestChargedFromDate)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.ExtraAmount IsNot Nothing) Then
				If (x_hundibilldetails.ExtraAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ExtraAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ExtraAmount"), DbType.Decimal, x_hundibilldetails.ExtraAmount)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.CreatedBy IsNot Nothing) Then
				If (x_hundibilldetails.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_hundibilldetails.CreatedBy)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.CreatedOn IsNot Nothing) Then
				If (x_hundibilldetails.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_hundibilldetails.CreatedOn)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.LastModifiedBy IsNot Nothing) Then
				If (x_hundibilldetails.LastModifiedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_hundibilldetails.LastModifiedBy)
				End If
			End If

			' Call AddInParameter only if the property value is updated from List
			If (x_hundibilldetails.LastModifiedOn IsNot Nothing) Then
				If (x_hundibilldetails.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_hundibilldetails.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				' The key is read from the model only on the key path, so the criteria overloads
				' never depend on HundiBillDetailsId being set.
				db.AddInParameter(dbCommand, db.BuildParameterName("HundiBillDetailsId"), DbType.Int32, x_hundibilldetails.HundiBillDetailsId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery's result is returned directly. Under key-based updates it is
					' normally 0 or 1, but it can be any count when criteria are used.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function
#End Region

#Region "Delete Methods"
		Public Shared Function Delete(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails) As Integer
			Return Delete(x_hundibilldetails, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(x_hundibilldetails, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_hundibilldetails, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' These criteria overloads pass Nothing for the model. That is only safe because the model
		''' is read solely when criteria is empty.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds "delete from x_HundiBillDetails where ..." using either the key parameter or the
		''' raw criteria text, runs it, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New System.Text.StringBuilder()

			sqlCommand.AppendFormat("delete from x_HundiBillDetails")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where HundiBillDetailsId =  {0}", db.BuildParameterName("HundiBillDetailsId"))
			Else
				' Criteria text goes straight into the statement. A criteria string that matches
				' every row deletes the whole table.
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("HundiBillDetailsId"), DbType.Int32, x_hundibilldetails.HundiBillDetailsId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				' As in Insert and Update, only a connection this method owns is closed; a
				' caller's transaction keeps its connection open.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function
#End Region

#Region "Select Methods"

		''' <summary>
		''' Runs "select * from x_HundiBillDetails", adding " where " plus the criteria when
		''' criteria is non-empty. The resulting reader is mapped into model objects by BuildList.
		''' An empty result gives an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			Dim sqlCommand As String = "select * from x_HundiBillDetails"

			' Criteria is raw SQL text. A Nothing or empty value returns every row in the table.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " & criteria
			End If

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As System.Data.Common.DbDataReader = Nothing

			Try
				' ExecuteReader returns an IDataReader, so the cast to DbDataReader is needed
				' before it can be passed to BuildList.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), System.Data.Common.DbDataReader)
				Return BuildList(dataReader)
			Catch ex As System.Exception
				Throw ex
			Finally
				' Closing the reader here runs even when BuildList throws partway through. The
				' IsClosed check avoids closing a reader twice.
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			Return Retrieve(criteria, String.Empty)
		End Function

		Public Shared Function RetrieveByKey(ByVal hundibilldetailsid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_HundiBillDetails
			' The integer key is formatted into the criteria text, so key 42 gives "select * from
			' x_HundiBillDetails where HundiBillDetailsId = 42".
			Dim listReturn As List(Of Pelravia.Bank.Model.x_HundiBillDetails) = Retrieve(String.Format("HundiBillDetailsId = {0}", hundibilldetailsid), connectionStringName)
			' Returns Nothing rather than throwing when no row has that key; callers must check
			' for it.
			If listReturn.Count = 0 Then
				Return Nothing
			Else
				' at the most one item in the list due to the fact that we have query by primary key
				Return listReturn(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal hundibilldetailsid As Integer) As Pelravia.Bank.Model.x_HundiBillDetails
			Return RetrieveByKey(hundibilldetailsid, String.Empty)
		End Function

		''' <summary>
		''' Walks the reader row by row and creates one new model object per row. Values are copied
		''' by column name, so every named column must exist in the result set; a missing one makes
		''' the reader's name indexer throw.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_HundiBillDetails)

			Dim listReturn As New List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			Dim x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails

			' Read advances to the next row and returns False after the last one, which ends the
			' loop. The reader is left open for Retrieve to close.
			While dataReader.Read()
				x_hundibilldetails = New Pelravia.Bank.Model.x_HundiBillDetails()

				' A NULL column is skipped, so that property keeps whatever value a freshly
				' constructed model gives it. Nothing is ever assigned explicitly here.
				If Not IsDBNull(dataReader("HundiBillDetailsId")) Then
					x_hundibilldetails.HundiBillDetailsId = CType(dataReader("HundiBillDetailsId"), Integer)
				End If

				If Not IsDBNull(dataReader("BillCollectionId")) Then
					x_hundibilldetails.BillCollectionId = CType(dataReader("BillCollectionId"), Integer)
				End If

				If Not IsDBNull(dataReader("FromPartyName")) Then
					x_hundibilldetails.FromPartyName = CType(dataReader("FromPartyName"), String)
				End If

				If Not IsDBNull(dataReader("FromPartyAddress")) Then
					x_hundibilldetails.FromPartyAddress = CType(dataReader("FromPartyAddress"), String)
				End If

				If Not IsDBNull(dataReader("ToPartyName")) Then
					x_hundibilldetails.ToPartyName = CType(dataReader("ToPartyName"), String)
				End If

				If Not IsDBNull(dataReader("ToPartyAddress")) Then
					x_hundibilldetails.ToPartyAddress = CType(dataReader("ToPartyAddress"), String)
				End If

				If Not IsDBNull(dataReader("LorryNumber")) Then
					x_hundibilldetails.LorryNumber = CType(dataReader("LorryNumber"), Integer)
				End If

				If Not IsDBNull(dataReader("LRDate")) Then
					x_hundibilldetails.LRDate = CType(dataReader("LRDate"), DateTime)
				End If

				If Not IsDBNull(dataReader("InvoiceNumber")) Then
					x_hundibilldetails.InvoiceNumber = CType(dataReader("InvoiceNumber"), Integer)
				End If

				If Not IsDBNull(dataReader("InvoiceDate")) Then
					x_hundibilldetails.InvoiceDate = CType(dataReader("InvoiceDate"), DateTime)
				End If

				If Not IsDBNull(dataReader("OtherInfo")) Then
					x_hundibilldetails.OtherInfo = CType(dataReader("OtherInfo"), String)
				End If

				If Not IsDBNull(dataReader("DueDate")) Then
					x_hundibilldetails.DueDate = CType(dataReader("DueDate"), DateTime)
				End If

				If Not IsDBNull(dataReader("DiscountCash")) Then
					' CType to Decimal expects the column to come back as a decimal-compatible
					' value. A column type that cannot convert makes the cast throw for that row.
					x_hundibilldetails.DiscountCash = CType(dataReader("DiscountCash"), Decimal)
				End If

				If Not IsDBNull(dataReader("InterestRate")) Then
					x_hundibilldetails.InterestRate = CType(dataReader("InterestRate"), Decimal)
				End If

				If Not IsDBNull(dataReader("InterestChargedFromDate")) Then
					x_hundibilldetails.InterestChargedFromDate = CType(dataReader("InterestChargedFromDate"), DateTime)
				End If

				If Not IsDBNull(dataReader("ExtraAmount")) Then
					x_hundibilldetails.ExtraAmount = CType(dataReader("ExtraAmount"), Decimal)
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_hundibilldetails.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_hundibilldetails.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_hundibilldetails.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_hundibilldetails.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If


				' The object is added only after all columns are copied, so the list never holds a
				' half-filled row unless an exception aborts the whole call.
				listReturn.Add(x_hundibilldetails)
			End While

			Return listReturn

		End Function
#End Region

#Region "ToList/DataTable"
		''' <summary>
		''' Creates one model object per DataRow by setting each public property from the column
		''' with the same name. DBNull becomes Nothing. An empty table returns Nothing rather than
		''' an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If
			Dim x_hundibilldetailslist As List(Of Pelravia.Bank.Model.x_HundiBillDetails) = New List(Of Pelravia.Bank.Model.x_HundiBillDetails)
			Dim x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails = New Pelravia.Bank.Model.x_HundiBillDetails()
			Dim myDataRow As DataRow
			Dim count As Integer
			' The property list is read once from a throwaway instance and reused for every row,
			' since all rows map to the same model type.
			Dim propInfo() As System.Reflection.PropertyInfo = x_hundibilldetails.GetType.GetProperties()

			For count = 0 To dt.Rows.Count - 1
				myDataRow = dt.Rows(count)
				x_hundibilldetails = New Pelravia.Bank.Model.x_HundiBillDetails()
				For Each prop As System.Reflection.PropertyInfo In propInfo
					' Every public property of the model must have a column of the same name in
					' the table. A missing column makes the DataRow indexer throw an
					' ArgumentException.
					If (myDataRow(prop.Name) Is DBNull.Value) Then
						prop.SetValue(x_hundibilldetails, Nothing, Nothing)
					Else
						' SetValue does no type conversion, so each column's value must already be
						' assignable to its property. For example, an Int32 column can feed an
						' Integer? property, but a String column cannot.
						prop.SetValue(x_hundibilldetails, myDataRow(prop.Name), Nothing)
					End If
				Next prop
				x_hundibilldetailslist.Add(x_hundibilldetails)
			Next count

			' Clearing the locals has no effect on the returned list.
			x_hundibilldetails = Nothing
			propInfo = Nothing

			Return x_hundibilldetailslist
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public model property and one row per list item.
		''' Nothing values become DBNull, so the table can round-trip through ToListOfObjects.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_hundibilldetailsList As List(Of Pelravia.Bank.Model.x_HundiBillDetails)) As DataTable
			' An empty list returns Nothing. A Nothing list fails here with a
			' NullReferenceException when Count is read.
			If (x_hundibilldetailsList.Count = 0) Then
				Return Nothing
			End If

			' Columns come from the runtime type of the first element, so every element must have
			' the same properties for the GetValue calls below.
			Dim propInfo() As System.Reflection.PropertyInfo = x_hundibilldetailsList(0).GetType().GetProperties()
			Dim x_hundibilldetails As Pelravia.Bank.Model.x_HundiBillDetails
			Dim dt As DataTable = New DataTable()
			Dim myDataRow As DataRow
			Dim count As Integer

			count = 0
			While count < propInfo.Length
				Dim prop As System.Reflection.PropertyInfo = propInfo(count)
				If (prop.PropertyType.IsGenericType) Then
					' DataColumn cannot take a Nullable type, so the inner type name is extracted.
					' For Integer?, ToString gives "System.Nullable`1[System.Int32]"; the
					' substring from "[" is "[System.Int32]", and stripping the brackets leaves
					' "System.Int32". GetType then resolves that name without throwing and with
					' case ignored.
					dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic properties such as String use their own type as the column type.
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
				count += 1
			End While

			count = 0
			While count < x_hundibilldetailsList.Count
				x_hundibilldetails = x_hundibilldetailsList(count)
				myDataRow = dt.NewRow()
				For Each prop As System.Reflection.PropertyInfo In propInfo
					' A Nothing property, such as an unset Integer?, is stored as DBNull because a
					' DataRow cannot hold Nothing for a typed column.
					If (prop.GetValue(x_hundibilldetails, Nothing) Is Nothing) Then
						myDataRow(prop.Name) = DBNull.Value
					Else
						myDataRow(prop.Name) = prop.GetValue(x_hundibilldetails, Nothing)
					End If
				Next prop
				' NewRow only creates a row that fits the schema; Rows.Add is what places it in
				' the table.
				dt.Rows.Add(myDataRow)
				count += 1
			End While

			' Clearing these locals does not affect the returned table.
			myDataRow = Nothing
			propInfo = Nothing

			Return dt
		End Function
#End Region

	End Class
End Namespace
