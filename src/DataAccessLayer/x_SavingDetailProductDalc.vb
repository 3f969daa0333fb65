#Region " Namespace Reference "

Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Maps x_SavingDetailProduct model objects to and from the x_SavingDetailProduct table through
	''' Enterprise Library's Database class. It offers shared insert, update, delete and select
	''' methods, plus reflection-based conversions between model lists and DataTables. Each family
	''' of operations has thin overloads that fill in defaults and forward to one full overload.
	''' That overload gets its Database from the given connection string name or, when the name is
	''' empty, from ConfigManager.ConnectionStringName. It builds parameterized SQL text and runs it
	''' either on its own or inside a caller-supplied DbTransaction; no state is kept between calls.
	''' </summary>
	Public Class x_SavingDetailProductDalc
		#Region " Insert Method(s) "

		''' <summary>
		''' Inserts with the default connection and no transaction, and discards the generated key
		''' because a literal 0 is passed where the full overload expects a ByRef variable.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct)
			Insert(x_savingdetailproduct, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Uses the named connection string; the generated key is discarded here as well.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal connectionStringName As String)
			Insert(x_savingdetailproduct, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' The caller's variable is passed on to the ByRef parameter, so the new identity value
		''' flows back to it once the insert completes.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByRef SavingDetailProductId As Integer)
			Insert(x_savingdetailproduct, Nothing, String.Empty, SavingDetailProductId)
		End Sub

		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal connectionStringName As String, ByRef SavingDetailProductId As Integer)
			Insert(x_savingdetailproduct, Nothing, connectionStringName, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Runs the insert on the transaction's connection; committing or rolling back stays with
		''' the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction, ByRef SavingDetailProductId As Integer)
			Insert(x_savingdetailproduct, transaction, String.Empty, SavingDetailProductId)
		End Sub

		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Insert(x_savingdetailproduct, transaction, connectionStringName, 0)
		End Sub

		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction)
			Insert(x_savingdetailproduct, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Builds one INSERT batch that also selects SCOPE_IDENTITY(), so a single ExecuteScalar
		''' both writes the row and yields the identity created in this scope. That value is stored
		''' in SavingDetailProductId. SavingDetailProductId itself is never written, since the
		''' database assigns it.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef SavingDetailProductId As Integer)

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; every
			' full overload in this class uses the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand

			Dim sqlQuery As New StringBuilder

			sqlQuery.Append("insert into x_SavingDetailProduct(")
			' The column order here must match the placeholder order appended below, because
			' VALUES pairs columns and values by position.
			sqlQuery.Append("[AccountId], [ProductDate], [Product], [TotalProduct], [InterestRate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix (on SQL Server, AccountId
			' becomes @AccountId). The same call is used when the parameter is added, so the
			' placeholder and the parameter name always agree.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ProductDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Product"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TotalProduct"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")

			' Appended to the same command text so the identity is read in the same scope as the
			' insert, which is what SCOPE_IDENTITY reports.
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			Dim AccountId As Object
			' A Nothing nullable becomes DBNull, so the column is stored as NULL. Unlike Update,
			' Insert does not treat Integer.MinValue or Decimal.MinValue as NULL; those values are
			' written as they are.
			If (x_savingdetailproduct.AccountId.HasValue) Then
				AccountId = x_savingdetailproduct.AccountId
			Else
				AccountId = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, AccountId)
			Dim ProductDate As Object
			' For dates, both Nothing and DateTime.MinValue are stored as NULL, so a model with
			' ProductDate = DateTime.MinValue inserts a NULL ProductDate.
			If (x_savingdetailproduct.ProductDate.HasValue AndAlso x_savingdetailproduct.ProductDate.Value <> DateTime.MinValue) Then
				ProductDate = x_savingdetailproduct.ProductDate
			Else
				ProductDate = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, ProductDate)
			Dim Product As Object
			If (x_savingdetailproduct.Product.HasValue) Then
				Product = x_savingdetailproduct.Product
			Else
				Product = DBNull.Value
			End If
			' Decimal columns pass the nullable value straight through when it has one; only
			' Nothing becomes NULL.
			db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, Product)
			Dim TotalProduct As Object
			If (x_savingdetailproduct.TotalProduct.HasValue) Then
				TotalProduct = x_savingdetailproduct.TotalProduct
			Else
				TotalProduct = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, TotalProduct)
			Dim InterestRate As Object
			If (x_savingdetailproduct.InterestRate.HasValue) Then
				InterestRate = x_savingdetailproduct.InterestRate
			Else
				InterestRate = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, InterestRate)
			Dim CreatedBy As Object
			If (x_savingdetailproduct.CreatedBy.HasValue) Then
				CreatedBy = x_savingdetailproduct.CreatedBy
			Else
				CreatedBy = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedBy)
			Dim CreatedOn As Object
			If (x_savingdetailproduct.CreatedOn.HasValue AndAlso x_savingdetailproduct.CreatedOn.Value <> DateTime.MinValue) Then
				CreatedOn = x_savingdetailproduct.CreatedOn
			Else
				CreatedOn = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOn)
			Dim LastModifiedBy As Object
			If (x_savingdetailproduct.LastModifiedBy.HasValue) Then
				LastModifiedBy = x_savingdetailproduct.LastModifiedBy
			Else
				LastModifiedBy = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedBy)
			Dim LastModifiedOn As Object
			If (x_savingdetailproduct.LastModifiedOn.HasValue AndAlso x_savingdetailproduct.LastModifiedOn.Value <> DateTime.MinValue) Then
				LastModifiedOn = x_savingdetailproduct.LastModifiedOn
			Else
				LastModifiedOn = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOn)
			' Without a transaction, the Database object supplies the connection itself; with one,
			' the command runs on the transaction's connection and becomes part of that unit of
			' work.
			Try
				If transaction Is Nothing Then
					' CInt converts the numeric value SCOPE_IDENTITY returns into the Integer key.
					SavingDetailProductId = CInt(db.ExecuteScalar(dbCommand))
				Else
					SavingDetailProductId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed, because a
				' transaction's connection belongs to the caller and must stay open until commit
				' or rollback.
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

		#Region " Update Method(s) "

		''' <summary>
		''' Updates the row whose key equals the model's SavingDetailProductId, using the default
		''' connection and no transaction.
		''' </summary>
		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct) As Integer
			Return Update(x_savingdetailproduct, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_savingdetailproduct, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_savingdetailproduct, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' criteria is a raw SQL condition placed after WHERE in place of the key match, so one
		''' call can give many rows the same values.
		''' </summary>
		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal criteria As String) As Integer
			Return Update(x_savingdetailproduct, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_savingdetailproduct, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_savingdetailproduct, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds an UPDATE whose SET list names only the properties that have a value, so
		''' properties left as Nothing keep their current column values. To write NULL instead, set
		''' a property to its MinValue sentinel. Returns the affected row count from
		''' ExecuteNonQuery, or 0 without touching the database when no property is set.
		''' </summary>
		Public Shared Function Update(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand

			Dim sqlQuery As New StringBuilder

			' A comma is added only when the builder already holds something, so the first
			' assignment has no leading separator. At this point the builder holds only the SET
			' list.
			If (x_savingdetailproduct.AccountId.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If (x_savingdetailproduct.ProductDate.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ProductDate = {0}", db.BuildParameterName("ProductDate"))
			End If

			If (x_savingdetailproduct.Product.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Product = {0}", db.BuildParameterName("Product"))
			End If

			If (x_savingdetailproduct.TotalProduct.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TotalProduct = {0}", db.BuildParameterName("TotalProduct"))
			End If

			If (x_savingdetailproduct.InterestRate.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
			End If

			If (x_savingdetailproduct.CreatedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (x_savingdetailproduct.CreatedOn.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (x_savingdetailproduct.LastModifiedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (x_savingdetailproduct.LastModifiedOn.HasValue) Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' With nothing to set, no statement is issued; callers see 0, the same result as an
			' update that matched no rows.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Example: AccountId = 5 and CreatedOn = DateTime.MinValue, with everything else
			' Nothing, gives "update x_SavingDetailProduct set AccountId = @AccountId, CreatedOn =
			' @CreatedOn  where  SavingDetailProductId = @SavingDetailProductId" on SQL Server.
			' CreatedOn is then bound as NULL below.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  SavingDetailProductId = {0}", db.BuildParameterName("SavingDetailProductId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The UPDATE keyword and table name are added in front last, after the emptiness check
			' above, which relies on the builder holding only SET items.
			sqlQuery.Insert(0, "update x_SavingDetailProduct set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' Parameters are added under the same HasValue tests used to build the SET list, so
			' each placeholder gets exactly one value. Changing one block without the other leaves
			' a placeholder unbound or adds an unused parameter.
			If (x_savingdetailproduct.AccountId.HasValue) Then
				' Integer.MinValue means "set to NULL" here, because Nothing already means "leave
				' the column unchanged".
				If x_savingdetailproduct.AccountId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_savingdetailproduct.AccountId)
				End If
			End If

			If (x_savingdetailproduct.ProductDate.HasValue) Then
				If x_savingdetailproduct.ProductDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, x_savingdetailproduct.ProductDate)
				End If
			End If

			If (x_savingdetailproduct.Product.HasValue) Then
				' Decimal.MinValue plays the same NULL role for the decimal columns, and
				' DateTime.MinValue does so for the date columns.
				If x_savingdetailproduct.Product.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, x_savingdetailproduct.Product)
				End If
			End If

			If (x_savingdetailproduct.TotalProduct.HasValue) Then
				If x_savingdetailproduct.TotalProduct.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, x_savingdetailproduct.TotalProduct)
				End If
			End If

			If (x_savingdetailproduct.InterestRate.HasValue) Then
				If x_savingdetailproduct.InterestRate.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_savingdetailproduct.InterestRate)
				End If
			End If

			If (x_savingdetailproduct.CreatedBy.HasValue) Then
				If x_savingdetailproduct.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_savingdetailproduct.CreatedBy)
				End If
			End If

			If (x_savingdetailproduct.CreatedOn.HasValue) Then
				If x_savingdetailproduct.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_savingdetailproduct.CreatedOn)
				End If
			End If

			If (x_savingdetailproduct.LastModifiedBy.HasValue) Then
				If x_savingdetailproduct.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_savingdetailproduct.LastModifiedBy)
				End If
			End If

			If (x_savingdetailproduct.LastModifiedOn.HasValue) Then
				If x_savingdetailproduct.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_savingdetailproduct.LastModifiedOn)
				End If
			End If

			' The key parameter is bound only when the default key-based WHERE was used; with
			' criteria, the model's SavingDetailProductId is ignored.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SavingDetailProductId"), DbType.Int32, x_savingdetailproduct.SavingDetailProductId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE affected, which is 0
					' when the WHERE matched none.
					Return CInt(db.ExecuteNonQuery(dbCommand))
				Else
					Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule as Insert: a connection enlisted in the caller's transaction
				' is left open.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

		#End Region

		#Region "Delete Method(s)"

		''' <summary>
		''' Deletes the row matching the model's SavingDetailProductId; no other model property is
		''' read.
		''' </summary>
		Public Shared Function Delete(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct) As Integer
			Return Delete(x_savingdetailproduct, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(x_savingdetailproduct, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_savingdetailproduct, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Passes Nothing for the model, so the criteria string alone chooses the rows. An empty
		''' criteria here would reach the key lookup with no model to read the key from.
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
		''' Without criteria, the model must not be Nothing, since its SavingDetailProductId is read
		''' for the key parameter. With criteria, the text is placed verbatim after WHERE and every
		''' matching row is removed. Returns the affected row count.
		''' </summary>
		Public Shared Function Delete(ByVal x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand

			Dim sqlQuery As New StringBuilder
			sqlQuery.AppendFormat("delete from x_SavingDetailProduct")

			' A WHERE clause is always emitted, so the whole table is removed only when criteria
			' itself matches every row.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where SavingDetailProductId =  {0}", db.BuildParameterName("SavingDetailProductId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SavingDetailProductId"), DbType.Int32, x_savingdetailproduct.SavingDetailProductId)
			End If

			Try
				If transaction Is Nothing Then
					Return CInt(db.ExecuteNonQuery(dbCommand))
				Else
					Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

		#End Region

		#Region " Retrieve Method(s) "

		''' <summary>
		''' Returns every row, or only those matching criteria, which is appended verbatim after
		''' WHERE; an empty criteria selects the whole table. No ORDER BY is added, so rows come
		''' back in whatever order the database returns them.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			Dim sql As String = "select * from x_SavingDetailProduct"
			If Not String.IsNullOrEmpty(criteria) Then
				sql = sql + " where " + criteria
			End If

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As System.Data.Common.DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sql)

				' BuildList reads the reader to the end before the Finally block closes it, so the
				' returned list does not depend on the reader staying open.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			Return Retrieve(criteria, String.Empty)
		End Function

		Public Shared Function RetrieveByKey(ByVal savingdetailproductid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_SavingDetailProduct
			' The integer key is formatted into the criteria text; for example, 42 gives
			' "SavingDetailProductId = 42".
			Dim x_savingdetailproducts As List(Of Pelravia.Bank.Model.x_SavingDetailProduct) = Retrieve(String.Format("SavingDetailProductId = {0}", savingdetailproductid), connectionStringName)
			' When no row matches, the result is Nothing rather than an empty model; if several
			' rows share the key, only the first one returned is used.
			If x_savingdetailproducts.Count = 0 Then
				Return Nothing
			End If

			Return x_savingdetailproducts(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal savingdetailproductid As Integer) As Pelravia.Bank.Model.x_SavingDetailProduct
			Return RetrieveByKey(savingdetailproductid, String.Empty)
		End Function

		''' <summary>
		''' Reads each remaining row into a new model, looking columns up by name, so the query must
		''' return every column read here or the indexer throws. A DBNull column leaves that
		''' property at the value a new instance starts with.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			Dim x_savingdetailproductList As New List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			Dim x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct

			' Read moves forward one row per pass and returns False after the last row, which ends
			' the loop; an empty result gives an empty list.
			While dataReader.Read()
				x_savingdetailproduct = New Pelravia.Bank.Model.x_SavingDetailProduct

				If Not IsDBNull(dataReader("SavingDetailProductId")) Then
					x_savingdetailproduct.SavingDetailProductId = CType(dataReader("SavingDetailProductId"), Integer)
				End If

				If Not IsDBNull(dataReader("AccountId")) Then
					x_savingdetailproduct.AccountId = CType(dataReader("AccountId"), Integer)
				End If

				If Not IsDBNull(dataReader("ProductDate")) Then
					x_savingdetailproduct.ProductDate = CType(dataReader("ProductDate"), Date)
				End If

				If Not IsDBNull(dataReader("Product")) Then
					x_savingdetailproduct.Product = CType(dataReader("Product"), Decimal)
				End If

				If Not IsDBNull(dataReader("TotalProduct")) Then
					x_savingdetailproduct.TotalProduct = CType(dataReader("TotalProduct"), Decimal)
				End If

				If Not IsDBNull(dataReader("InterestRate")) Then
					x_savingdetailproduct.InterestRate = CType(dataReader("InterestRate"), Decimal)
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_savingdetailproduct.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_savingdetailproduct.CreatedOn = CType(dataReader("CreatedOn"), Date)
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_savingdetailproduct.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_savingdetailproduct.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
				End If

				x_savingdetailproductList.Add(x_savingdetailproduct)
			End While

			Return x_savingdetailproductList
		End Function

		#End Region

		#Region " ToList Method "

		''' <summary>
		''' Copies DataTable rows into models by matching each public property name to a column
		''' name, so every property needs a column of that name. An empty table yields Nothing, not
		''' an empty list, so callers must check for Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim x_savingdetailproductList As New List(Of Pelravia.Bank.Model.x_SavingDetailProduct)
			' This first instance is used only to read the property list once; each row gets its
			' own new instance below.
			Dim x_savingdetailproduct As New Pelravia.Bank.Model.x_SavingDetailProduct
			Dim properties As System.Reflection.PropertyInfo() = x_savingdetailproduct.[GetType]().GetProperties()
			For Each dr As DataRow In dt.Rows
				x_savingdetailproduct = New Pelravia.Bank.Model.x_SavingDetailProduct()

				For Each pi As System.Reflection.PropertyInfo In properties
					If dr(pi.Name) Is DBNull.Value Then
						' DBNull becomes Nothing, which leaves a nullable property empty.
						pi.SetValue(x_savingdetailproduct, Nothing, Nothing)
					Else
						' Values are assigned without conversion, so each column's type must fit
						' its property's type, for example an Int32 column for an Integer?
						' property.
						pi.SetValue(x_savingdetailproduct, dr(pi.Name), Nothing)
					End If
				Next

				x_savingdetailproductList.Add(x_savingdetailproduct)
			Next
			x_savingdetailproduct = Nothing
			properties = Nothing

			Return x_savingdetailproductList
		End Function

		#End Region

		#Region "To DataTable Method"

		''' <summary>
		''' Builds a DataTable with one column per public property and one row per item. An empty
		''' list returns Nothing, so no schema is produced for zero items.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_savingdetailproductList As List(Of Pelravia.Bank.Model.x_SavingDetailProduct)) As DataTable
			If x_savingdetailproductList.Count = 0 Then
				Return Nothing
			End If
			' The property list is taken from the first item's runtime type and reused for every
			' item in the list.
			Dim properties As System.Reflection.PropertyInfo() = x_savingdetailproductList(0).[GetType]().GetProperties()
			Dim dt As New DataTable
			Dim i As Integer = 0

			Do While (i < properties.Length)
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				' A DataColumn cannot be typed as Nullable, so the underlying type name is cut out
				' of the type's string form. "System.Nullable`1[System.Int32]" becomes
				' "[System.Int32]" from the first "[", then "System.Int32" once the brackets are
				' removed. Type.GetType resolves that name without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i = (i + 1)
			Loop
			Dim dr As DataRow
			i = 0
			Do While (i < x_savingdetailproductList.Count)
				Dim x_savingdetailproduct As Pelravia.Bank.Model.x_SavingDetailProduct = x_savingdetailproductList(i)
				dr = dt.NewRow()
				For Each [property] As System.Reflection.PropertyInfo In properties
					' Nothing values, including empty nullable properties, are written as DBNull
					' so that the typed column accepts them.
					If [property].GetValue(x_savingdetailproduct, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(x_savingdetailproduct, Nothing)
					End If
				Next
				' Rows are added in list order, so row i of the table corresponds to item i of the
				' list.
				dt.Rows.Add(dr)
				i = (i + 1)
			Loop
			dr = Nothing
			properties = Nothing

			Return dt
		End Function

		#End Region
	End Class
End Namespace
