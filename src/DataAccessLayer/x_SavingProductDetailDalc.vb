Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' The x_SavingProductDetailDalc class.
	''' </summary>
	Public Class x_SavingProductDetailDalc
#Region "Insert"

		''' <summary>
		''' Inserts with no transaction on the named connection. The generated key goes into a local
		''' variable and is then dropped, so a caller that needs the new id must use an overload
		''' that takes SavingDetailProductId ByRef.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal connectionStringName As String)
			Dim SavingDetailProductId As Integer = 0
			Insert(x_savingproductdetail, Nothing, connectionStringName, SavingDetailProductId)
		End Sub

		''' <summary>
		''' This is the simplest entry point. String.Empty makes the full overload use the default
		''' connection, and passing Nothing for the transaction lets the Database manage its own
		''' connection.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail)
			Dim SavingDetailProductId As Integer = 0
			Insert(x_savingproductdetail, Nothing, String.Empty, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Works like the default-connection insert, but passes the caller's variable through, so
		''' the identity value read after the insert is written back to it.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByRef SavingDetailProductId As Integer)
			Insert(x_savingproductdetail, Nothing, String.Empty, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Uses a named connection and also returns the generated key through the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal connectionStringName As String, ByRef SavingDetailProductId As Integer)
			Insert(x_savingproductdetail, Nothing, connectionStringName, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Runs inside the caller's transaction on the default connection. The caller owns that
		''' transaction and its connection, so the full overload leaves both open afterwards.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal transaction As DbTransaction, ByRef SavingDetailProductId As Integer)
			Insert(x_savingproductdetail, transaction, String.Empty, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Transactional insert on a named connection. The generated key is not returned to the
		''' caller.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim SavingDetailProductId As Integer = 0
			Insert(x_savingproductdetail, transaction, connectionStringName, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Transactional insert on the default connection. The generated key is not returned to the
		''' caller.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal transaction As DbTransaction)
			Dim SavingDetailProductId As Integer = 0
			Insert(x_savingproductdetail, transaction, String.Empty, SavingDetailProductId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_SavingProductDetail table.
		''' </summary>
		Public Shared Sub Insert(ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SavingDetailProductId As Integer)

			' Every full overload in this class resolves the database the same way. A null or
			' empty name falls back to ConfigManager.ConnectionStringName, and any other value is
			' used as the name of a configured connection string.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim objValue As Object

			' The statement uses placeholders from BuildParameterName, so the parameter prefix
			' matches the provider; for SQL Server, "AccountId" becomes "@AccountId". The column
			' list and the values list must stay in the same order, one entry for one entry.
			' SavingDetailProductId is left out because the database generates it.
			Dim sqlCommand As StringBuilder = New StringBuilder()

			sqlCommand.Append("insert into x_SavingProductDetail(")
			' The spelling intrestAmount is used for this column here, in Update and in BuildList.
			' All three must match the table exactly as written.
			sqlCommand.Append("[AccountId], [ProductDate], [Product], [TotalProduct], [InterestRate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [intrestAmount]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProductDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Product"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TotalProduct"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("intrestAmount"))
			sqlCommand.Append(")")

			' "select scope_identity()" runs in the same batch as the insert. ExecuteScalar
			' therefore returns the identity value created by this insert in the current scope,
			' not a value from a trigger or another session.
			sqlCommand.Append(" select scope_identity()")

			' The parameters below are added by name, and each name matches exactly one
			' placeholder in the text built above.
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' A property that is Nothing is sent as DBNull.Value, so that column is stored as
			' NULL.
			If x_savingproductdetail.AccountId IsNot Nothing Then
				objValue = x_savingproductdetail.AccountId
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, objValue)
			' Dates get one more check. A value equal to DateTime.MinValue is also sent as NULL,
			' because that value lies below the range of a SQL Server datetime column.
			If x_savingproductdetail.ProductDate IsNot Nothing AndAlso x_savingproductdetail.ProductDate.Value <> DateTime.MinValue Then
				objValue = x_savingproductdetail.ProductDate
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, objValue)
			' Decimal and integer fields are only tested for Nothing here. A Decimal.MinValue or
			' Int32.MinValue is inserted as a real number, whereas Update turns those same values
			' into NULL.
			If x_savingproductdetail.Product IsNot Nothing Then
				objValue = x_savingproductdetail.Product
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, objValue)
			If x_savingproductdetail.TotalProduct IsNot Nothing Then
				objValue = x_savingproductdetail.TotalProduct
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, objValue)
			If x_savingproductdetail.InterestRate IsNot Nothing Then
				objValue = x_savingproductdetail.InterestRate
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, objValue)
			If x_savingproductdetail.CreatedBy IsNot Nothing Then
				objValue = x_savingproductdetail.CreatedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
			If x_savingproductdetail.CreatedOn IsNot Nothing AndAlso x_savingproductdetail.CreatedOn.Value <> DateTime.MinValue Then
				objValue = x_savingproductdetail.CreatedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
			If x_savingproductdetail.LastModifiedBy IsNot Nothing Then
				objValue = x_savingproductdetail.LastModifiedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)
			If x_savingproductdetail.LastModifiedOn IsNot Nothing AndAlso x_savingproductdetail.LastModifiedOn.Value <> DateTime.MinValue Then
				objValue = x_savingproductdetail.LastModifiedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)
			If x_savingproductdetail.intrestAmount IsNot Nothing Then
				objValue = x_savingproductdetail.intrestAmount
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("intrestAmount"), DbType.Decimal, objValue)
			' With no transaction, the Database opens a connection for this call. With a
			' transaction, the command runs on that transaction's connection. CInt converts the
			' numeric scope_identity result, so 42.0 becomes the Integer 42.
			Try
				If transaction Is Nothing Then
					SavingDetailProductId = CInt(db.ExecuteScalar(dbCommand))
				Else
					SavingDetailProductId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only a connection opened for this call is closed here. When the caller passed a
				' transaction, its connection stays open so more statements can run in the same
				' unit of work.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "Update"

		''' <summary>
		''' Updates one row, matched by the model's SavingDetailProductId, with no transaction, on
		''' the default connection.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates by key inside the caller's transaction, on the default connection.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, transaction as DbTransaction) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates by key inside the caller's transaction, on a named connection.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, transaction as DbTransaction, connectionStringName as String) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Caller-supplied criteria replace the key match. One call can then write the same set of
		''' non-null values to every row that matches.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, criteria as string) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Uses criteria on a named connection, with no transaction.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, criteria as string, connectionStringName as String) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Uses criteria inside the caller's transaction, on the default connection.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, criteria as string, transaction as DbTransaction) As Integer
			Dim returnValue As Integer = Update(x_savingproductdetail, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates a record in the x_SavingProductDetail table.
		''' </summary>
		Public Shared Function Update (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, criteria as string, transaction As DbTransaction, connectionStringName As String) As Integer

			' Update follows a partial-update rule. A property that is Nothing is left unchanged
			' in the database. To clear a column, the caller sets the property to its type's
			' MinValue, which is written as NULL further down.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' The SET list holds only the properties that are not Nothing. A comma goes before
			' every clause except the first, found by checking whether the builder is still empty.
			' For example, if only Product and InterestRate are set, the text becomes "Product =
			' @Product, InterestRate = @InterestRate".
			Dim sqlCommand As StringBuilder = New StringBuilder()
			If (x_savingproductdetail.AccountId IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If (x_savingproductdetail.ProductDate IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ProductDate = {0}", db.BuildParameterName("ProductDate"))
			End If
			If (x_savingproductdetail.Product IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Product = {0}", db.BuildParameterName("Product"))
			End If
			If (x_savingproductdetail.TotalProduct IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TotalProduct = {0}", db.BuildParameterName("TotalProduct"))
			End If
			If (x_savingproductdetail.InterestRate IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
			End If
			If (x_savingproductdetail.CreatedBy IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If (x_savingproductdetail.CreatedOn IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If (x_savingproductdetail.LastModifiedBy IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If (x_savingproductdetail.LastModifiedOn IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If (x_savingproductdetail.intrestAmount IsNot Nothing) Then
				If Not(String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("intrestAmount = {0}", db.BuildParameterName("intrestAmount"))
			End If

			' If every property is Nothing, there is nothing to set. The method returns 0 rows
			' affected and never contacts the database.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Empty criteria give a key match on the model's SavingDetailProductId. Otherwise the
			' criteria text is appended exactly as given, as raw SQL with no parameters, so it
			' must be valid WHERE syntax for this table.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  SavingDetailProductId = {0}", db.BuildParameterName("SavingDetailProductId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is added last. The comma logic above depends on the
			' builder starting empty, and inserting at position 0 keeps that check simple.
			sqlCommand.Insert(0, "update x_SavingProductDetail set ")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' Parameters are added for exactly the properties that produced a SET clause, so every
			' placeholder gets exactly one parameter. Int32.MinValue acts as a sentinel: a
			' property holding it writes NULL instead of the number.
			If (x_savingproductdetail.AccountId IsNot Nothing) Then
				If x_savingproductdetail.AccountId = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_savingproductdetail.AccountId)
    			End If
			End If
			' For example, a ProductDate equal to DateTime.MinValue produces "ProductDate =
			' @ProductDate" in the text, and that parameter is bound to DBNull.Value, which clears
			' the column.
			If (x_savingproductdetail.ProductDate IsNot Nothing) Then
				If x_savingproductdetail.ProductDate = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ProductDate"), DbType.DateTime, x_savingproductdetail.ProductDate)
    			End If
			End If
			' Decimal.MinValue is the clearing sentinel for decimal columns. Any other decimal,
			' including zero, is written as given.
			If (x_savingproductdetail.Product IsNot Nothing) Then
				If x_savingproductdetail.Product = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.Decimal, x_savingproductdetail.Product)
    			End If
			End If
			If (x_savingproductdetail.TotalProduct IsNot Nothing) Then
				If x_savingproductdetail.TotalProduct = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TotalProduct"), DbType.Decimal, x_savingproductdetail.TotalProduct)
    			End If
			End If
			If (x_savingproductdetail.InterestRate IsNot Nothing) Then
				If x_savingproductdetail.InterestRate = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_savingproductdetail.InterestRate)
    			End If
			End If
			If (x_savingproductdetail.CreatedBy IsNot Nothing) Then
				If x_savingproductdetail.CreatedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_savingproductdetail.CreatedBy)
    			End If
			End If
			If (x_savingproductdetail.CreatedOn IsNot Nothing) Then
				If x_savingproductdetail.CreatedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_savingproductdetail.CreatedOn)
    			End If
			End If
			If (x_savingproductdetail.LastModifiedBy IsNot Nothing) Then
				If x_savingproductdetail.LastModifiedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_savingproductdetail.LastModifiedBy)
    			End If
			End If
			If (x_savingproductdetail.LastModifiedOn IsNot Nothing) Then
				If x_savingproductdetail.LastModifiedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_savingproductdetail.LastModifiedOn)
    			End If
			End If
			If (x_savingproductdetail.intrestAmount IsNot Nothing) Then
				If x_savingproductdetail.intrestAmount = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("intrestAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("intrestAmount"), DbType.Decimal, x_savingproductdetail.intrestAmount)
    			End If
			End If
			' The key parameter is added only when the key-based WHERE clause was built. With
			' criteria, its placeholder does not appear in the text.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SavingDetailProductId"), DbType.Int32, x_savingproductdetail.SavingDetailProductId)
			End If
			
			' Returns the number of rows affected as reported by ExecuteNonQuery. If no row has
			' the given key, the result is 0, not an exception.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End if
			Catch ex As Exception
				Throw ex
			Finally
				' The same connection rule as Insert applies. Only a connection the Database
				' opened for this call is closed, and a caller's transaction connection is left
				' open.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Delete"
		''' <summary>
		''' Deletes the single row whose key matches the model, with no transaction, on the default
		''' connection.
		''' </summary>
		Public Shared Function Delete (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail) As Integer
			Dim returnValue As Integer = Delete(x_savingproductdetail, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes by key inside the caller's transaction.
		''' </summary>
		Public Shared Function Delete (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, transaction as DbTransaction) As Integer
			Dim returnValue As Integer = Delete(x_savingproductdetail, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes by key inside the caller's transaction, on a named connection.
		''' </summary>
		Public Shared Function Delete (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, transaction as DbTransaction, connectionStringName as String) As Integer
			Dim returnValue As Integer = Delete(x_savingproductdetail, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' The criteria-only overloads pass Nothing for the model. The full overload reads the
		''' model only when criteria are empty, so these calls depend on the criteria text alone.
		''' </summary>
		Public Shared Function Delete (ByVal criteria as string) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes by criteria on a named connection, with no transaction.
		''' </summary>
		Public Shared Function Delete (ByVal criteria as string, connectionStringName as String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes by criteria inside the caller's transaction.
		''' </summary>
		Public Shared Function Delete (ByVal criteria as string, transaction as DbTransaction) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes rows from x_SavingProductDetail and returns how many were removed. The rows are
		''' chosen either by the model's key or by raw criteria text.
		''' </summary>
		Public Shared Function Delete (ByVal x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail, criteria as string, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As StringBuilder = New StringBuilder()
			sqlCommand.AppendFormat("delete from x_SavingProductDetail")
			' Empty criteria never produce an unrestricted delete. The statement falls back to a
			' match on SavingDetailProductId, and anything else is appended verbatim after " where
			' ".
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where SavingDetailProductId =  {0}", db.BuildParameterName("SavingDetailProductId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			' The key parameter is bound only in the key branch. This is the only place the model
			' is read.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SavingDetailProductId"), DbType.Int32, x_savingproductdetail.SavingDetailProductId)
			End If
			
			' Returns the number of rows deleted. Without a transaction, the delete commits on its
			' own.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End if
			Catch ex As Exception
				Throw ex
			Finally
				' A caller's transaction connection stays open. Otherwise the connection is closed
				' if it is still open.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function
#End Region

#Region "Retrieve"

		''' <summary>
		''' Retrieves records from the x_SavingProductDetail table.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria as string, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_SavingProductDetail)

			' With no criteria, every row is selected. Criteria are appended after " where " as
			' raw SQL, for example "AccountId = 5".
			Dim commandText As String = "select * from x_SavingProductDetail"
			If Not (String.IsNullOrEmpty(criteria)) Then
				commandText += " where " + criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The reader is declared outside the Try block, so the Finally block can close it even
			' if ExecuteReader or BuildList throws partway through.
			Dim dataReader As DbDataReader = Nothing

			Try
				' The query always runs without a transaction on a connection the Database opens.
				' The result is cast to DbDataReader, which is the type BuildList expects.
				dataReader = CType(db.ExecuteReader( CommandType.Text, commandText ), DbDataReader)
				' BuildList reads the reader to the end before the Finally block runs. The
				' returned list is therefore complete and does not depend on the reader
				' afterwards.
				Return BuildList(dataReader)
			Catch ex As Exception
					Throw ex
			Finally
				' The reader is closed if it was created and is still open. This also releases its
				' connection.
				If dataReader IsNot Nothing AndAlso Not(dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Applies criteria on the default connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria as string) As List(Of Pelravia.Bank.Model.x_SavingProductDetail)
			Dim returnList As List(Of Pelravia.Bank.Model.x_SavingProductDetail) = Retrieve(criteria, string.Empty)
			Return returnList
		End Function

		''' <summary>
		''' Returns every row in the table on the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_SavingProductDetail)
			Dim returnList As List(Of Pelravia.Bank.Model.x_SavingProductDetail) = Retrieve(string.Empty, string.Empty)
			Return returnList
		End Function

		''' <summary>
		''' The integer key is formatted into criteria text, so 7 becomes "SavingDetailProductId =
		''' 7". The method returns the first matching row, or Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey (ByVal savingdetailproductid as Integer,ByVal connectionStringName as String) As Pelravia.Bank.Model.x_SavingProductDetail
			Dim List As List(Of Pelravia.Bank.Model.x_SavingProductDetail)  = Retrieve(String.Format("SavingDetailProductId = {0}",savingdetailproductid),connectionStringName)
			If List.Count = 0 Then
				Return Nothing
			End If
			Return List(0)
		End Function

		''' <summary>
		''' Looks up by key on the default connection. The result is Nothing when the key is absent.
		''' </summary>
		Public Shared Function RetrieveByKey (ByVal savingdetailproductid as Integer) As Pelravia.Bank.Model.x_SavingProductDetail
			Dim x_savingproductdetail as Pelravia.Bank.Model.x_SavingProductDetail = RetrieveByKey(savingdetailproductid,String.Empty)
			Return x_savingproductdetail
		End Function

		''' <summary>
		''' Creates one model per row, in the order the reader returns them. Columns are read by
		''' name, so the column order of "select *" does not matter. A column that is NULL is
		''' skipped, and that property keeps whatever value the model's constructor gave it.
		''' </summary>
		Private Shared Function BuildList(dataReader as DbDataReader) As List(Of Pelravia.Bank.Model.x_SavingProductDetail)

			Dim List As List (Of Pelravia.Bank.Model.x_SavingProductDetail) = new List(Of Pelravia.Bank.Model.x_SavingProductDetail)()

			While dataReader.Read()
				Dim x_savingproductdetail as Pelravia.Bank.Model.x_SavingProductDetail = new Pelravia.Bank.Model.x_SavingProductDetail()
				' Each CType expects the database type to convert to the target type: int to
				' Integer, datetime to DateTime, numeric to Decimal. A mismatched column type
				' raises a cast exception and ends the whole read.
				If NOT (IsDBNull(dataReader("SavingDetailProductId"))) Then x_savingproductdetail.SavingDetailProductId = Ctype(dataReader("SavingDetailProductId"), Integer)
				If NOT (IsDBNull(dataReader("AccountId"))) Then x_savingproductdetail.AccountId = Ctype(dataReader("AccountId"), Integer)
				If NOT (IsDBNull(dataReader("ProductDate"))) Then x_savingproductdetail.ProductDate = Ctype(dataReader("ProductDate"), DateTime)
				If NOT (IsDBNull(dataReader("Product"))) Then x_savingproductdetail.Product = Ctype(dataReader("Product"), Decimal)
				If NOT (IsDBNull(dataReader("TotalProduct"))) Then x_savingproductdetail.TotalProduct = Ctype(dataReader("TotalProduct"), Decimal)
				If NOT (IsDBNull(dataReader("InterestRate"))) Then x_savingproductdetail.InterestRate = Ctype(dataReader("InterestRate"), Decimal)
				If NOT (IsDBNull(dataReader("CreatedBy"))) Then x_savingproductdetail.CreatedBy = Ctype(dataReader("CreatedBy"), Integer)
				If NOT (IsDBNull(dataReader("CreatedOn"))) Then x_savingproductdetail.CreatedOn = Ctype(dataReader("CreatedOn"), DateTime)
				If NOT (IsDBNull(dataReader("LastModifiedBy"))) Then x_savingproductdetail.LastModifiedBy = Ctype(dataReader("LastModifiedBy"), Integer)
				If NOT (IsDBNull(dataReader("LastModifiedOn"))) Then x_savingproductdetail.LastModifiedOn = Ctype(dataReader("LastModifiedOn"), DateTime)
				If NOT (IsDBNull(dataReader("intrestAmount"))) Then x_savingproductdetail.intrestAmount = Ctype(dataReader("intrestAmount"), Decimal)
				List.Add(x_savingproductdetail)
			End While

			Return List

		End Function

		''' <summary>
		''' Fills a model for each DataTable row by reflection. It returns Nothing, not an empty
		''' list, when the table has no rows, so callers must check for Nothing. Every public
		''' property of the model needs a column with the same name in dt, or the DataRow indexer
		''' throws an ArgumentException.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.x_SavingProductDetail)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim resultList  As New List(Of Pelravia.Bank.Model.x_SavingProductDetail)()
			Dim obj As New Pelravia.Bank.Model.x_SavingProductDetail()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim Properties() as System.Reflection.PropertyInfo = obj.[GetType]().GetProperties()
			Dim count = dt.Rows.Count
			For i As Integer = 0 To count - 1
				Dim dr As DataRow = dt.Rows(i)
				obj = New Pelravia.Bank.Model.x_SavingProductDetail()
				For Each obj2 as System.Reflection.PropertyInfo In Properties
					' DBNull becomes Nothing. Any other value is assigned unconverted, so the
					' column's runtime type must fit the property type; for example, an Int32
					' value fits an Integer property.
					If dr(obj2.Name) Is DBNull.Value Then
						obj2.SetValue(obj, Nothing, Nothing)
					Else
						obj2.SetValue(obj, dr(obj2.Name), Nothing)
					End If
				Next
				resultList.Add(obj)
			Next
			obj = Nothing
			Properties = Nothing
			Return resultList
		End Function

		''' <summary>
		''' Builds a DataTable with one column for each public property of the first element, then
		''' one row per list item. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(x_savingproductdetailList As List(Of Pelravia.Bank.Model.x_SavingProductDetail)) As DataTable
			If x_savingproductdetailList.Count =0 Then
				Return Nothing
			End If
			Dim Properties() as System.Reflection.PropertyInfo = x_savingproductdetailList(0).[GetType]().GetProperties()
			Dim resultDataTable  As New DataTable()
			Dim i As Integer = 0
			While i < Properties.Length
				Dim info As System.Reflection.PropertyInfo = Properties(i)
				' DataColumn cannot take a Nullable type, so the underlying type name is cut out
				' of the type's string form. For example, "System.Nullable`1[System.Decimal]"
				' becomes "[System.Decimal]" after the substring from "[", then "System.Decimal"
				' after the brackets are removed. That name is resolved with throwOnError False
				' and ignoreCase True.
				If info.PropertyType.IsGenericType Then
					resultDataTable.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					resultDataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
				i = i + 1
			End While
			i=0
			Dim dr As DataRow
			Dim count = x_savingproductdetailList.Count
			' Every item is written against the property list of the first item. The list is
			' assumed to hold one model type throughout.
			While i < count
				Dim x_savingproductdetail As Pelravia.Bank.Model.x_SavingProductDetail = x_savingproductdetailList(i)
				dr = resultDataTable.NewRow()
				For Each info As System.Reflection.PropertyInfo In Properties
					' A property that is Nothing becomes DBNull.Value, because a DataRow cannot
					' store Nothing for a typed column. Each property is read twice, once for the
					' check and once for the value.
					If info.GetValue(x_savingproductdetail, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(x_savingproductdetail, Nothing)
					End If
				Next
				resultDataTable.Rows.Add(dr)
				i = i + 1
			End While
			dr = Nothing
			Properties= Nothing
			Return resultDataTable
		End Function

#End region

	End Class

End Namespace
