#Region "Namespace(s)"

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region


Namespace DataAccessLayer
	Public Class b_AuthorisationLimitDalc
#Region "Insert Method(s)"

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit)
			Dim AuthorisationLimitId As Integer = 0
			Insert(b_authorisationlimit, Nothing, [String].Empty, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the insert occurs within the given transaction, otherwise the insert is executed against the database.
		''' </remarks>
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal connectionStringName As String)
			Dim AuthorisationLimitId As Integer = 0
			Insert(b_authorisationlimit, Nothing, connectionStringName, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="AuthorisationLimitId">out parameter to get newly inserted AuthorisationLimitId.</param> 
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByRef  AuthorisationLimitId as Integer )
			Insert(b_authorisationlimit, Nothing, [String].Empty, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the insert occurs within the given transaction, otherwise the insert is executed against the database.
		''' </remarks>
		''' <param name="AuthorisationLimitId">out parameter to get newly inserted AuthorisationLimitId.</param> 
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal connectionStringName As String, ByRef  AuthorisationLimitId as Integer )
			Insert(b_authorisationlimit, Nothing, connectionStringName, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="AuthorisationLimitId">out parameter to get newly inserted AuthorisationLimitId.</param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction, ByRef  AuthorisationLimitId as Integer )
			Insert(b_authorisationlimit, transaction, [String].Empty, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the insert occurs within the given transaction, otherwise the insert is executed against the database.
		''' </remarks>
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AuthorisationLimitId As Integer = 0
			Insert(b_authorisationlimit, transaction, connectionStringName, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction)
			Dim AuthorisationLimitId As Integer = 0
			Insert(b_authorisationlimit, transaction, [String].Empty, AuthorisationLimitId )
		End Sub

		''' <summary>
		''' Inserts a record into the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to insert. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the insert occurs within the given transaction, otherwise the insert is executed against the database.
		''' </remarks>
		''' <param name="AuthorisationLimitId">out parameter to get newly inserted AuthorisationLimitId.</param> 
		Public Shared Sub Insert(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef  AuthorisationLimitId as Integer )
			Dim dbCmd As DbCommand
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName)
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into b_AuthorisationLimit(")
			sqlCommand.Append("[UserId], [AccountTypeCode], [Limit], [ValidUpto], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.Append(db.BuildParameterName("UserId"))
			sqlCommand.Append(", " & db.BuildParameterName("AccountTypeCode"))
			sqlCommand.Append(", " & db.BuildParameterName("Limit"))
			sqlCommand.Append(", " & db.BuildParameterName("ValidUpto"))
			sqlCommand.Append(", " & db.BuildParameterName("CreatedBy"))
			sqlCommand.Append(", " & db.BuildParameterName("CreatedOn"))
			sqlCommand.Append(", " & db.BuildParameterName("LastModifyBy"))
			sqlCommand.Append(", " & db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")

			dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())
			Dim paramValue As Object
			If b_authorisationlimit.UserId.HasValue Then
				paramValue = b_authorisationlimit.UserId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("UserId"), DbType.Int32, paramValue)
			If b_authorisationlimit.AccountTypeCode.HasValue Then
				paramValue = b_authorisationlimit.AccountTypeCode
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, paramValue)
			If b_authorisationlimit.Limit.HasValue Then
				paramValue = b_authorisationlimit.Limit
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("Limit"), DbType.Decimal, paramValue)
			If b_authorisationlimit.ValidUpto.HasValue AndAlso b_authorisationlimit.ValidUpto.Value <> DateTime.MinValue Then
				paramValue = b_authorisationlimit.ValidUpto
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpto"), DbType.DateTime, paramValue)
			If b_authorisationlimit.CreatedBy.HasValue Then
				paramValue = b_authorisationlimit.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
			If b_authorisationlimit.CreatedOn.HasValue AndAlso b_authorisationlimit.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = b_authorisationlimit.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
			If b_authorisationlimit.LastModifyBy.HasValue Then
				paramValue = b_authorisationlimit.LastModifyBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
			If b_authorisationlimit.LastModifiedOn.HasValue AndAlso b_authorisationlimit.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = b_authorisationlimit.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			try
				If transaction Is Nothing Then
					AuthorisationLimitId = CInt(db.ExecuteScalar(dbCmd))
				Else
					AuthorisationLimitId = CInt(db.ExecuteScalar(dbCmd, transaction))
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing Then
					If dbCmd.Connection IsNot Nothing Then
						If dbCmd.Connection.State = ConnectionState.Open Then
							dbCmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Method(s)"

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit) As Integer
			Return Update(b_authorisationlimit, Nothing, Nothing, [String].Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction) As Integer
			Return Update(b_authorisationlimit, Nothing, transaction, [String].Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the update occurs within the given transaction, otherwise the update is executed against the database.
		''' </remarks>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(b_authorisationlimit, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal criteria As String) As Integer
			Return Update(b_authorisationlimit, criteria, Nothing, [String].Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the update occurs within the given transaction, otherwise the update is executed against the database.
		''' </remarks>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(b_authorisationlimit, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(b_authorisationlimit, criteria, transaction, [String].Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to update. Must be a valid entity of type <see cref="Bank.Model.b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the update occurs within the given transaction, otherwise the update is executed against the database.
		''' </remarks>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		Public Shared Function Update(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer
			Dim dbCmd As DbCommand
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName)
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			If (b_authorisationlimit.UserId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
			End If
			If (b_authorisationlimit.AccountTypeCode.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountTypeCode = {0}", db.BuildParameterName("AccountTypeCode"))
			End If
			If (b_authorisationlimit.Limit.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Limit = {0}", db.BuildParameterName("Limit"))
			End If
			If (b_authorisationlimit.ValidUpto.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ValidUpto = {0}", db.BuildParameterName("ValidUpto"))
			End If
			If (b_authorisationlimit.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If (b_authorisationlimit.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If (b_authorisationlimit.LastModifyBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If (b_authorisationlimit.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If (String.IsNullOrEmpty(criteria)) Then
				sqlCommand.AppendFormat("  where  AuthorisationLimitId = {0}", db.BuildParameterName("AuthorisationLimitId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand.Insert(0, "update b_AuthorisationLimit set ")
			dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())

			If (b_authorisationlimit.UserId.HasValue) Then
				If (b_authorisationlimit.UserId.Value = Int32.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("UserId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("UserId"), DbType.Int32, b_authorisationlimit.UserId)
				End If
			End If
			If (b_authorisationlimit.AccountTypeCode.HasValue) Then
				If (b_authorisationlimit.AccountTypeCode.Value = Int32.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("AccountTypeCode"), DbType.Int32, b_authorisationlimit.AccountTypeCode)
				End If
			End If
			If (b_authorisationlimit.Limit.HasValue) Then
				If (b_authorisationlimit.Limit.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("Limit"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("Limit"), DbType.Decimal, b_authorisationlimit.Limit)
				End If
			End If
			If (b_authorisationlimit.ValidUpto.HasValue) Then
				If (b_authorisationlimit.ValidUpto.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpto"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpto"), DbType.DateTime, b_authorisationlimit.ValidUpto)
				End If
			End If
			If (b_authorisationlimit.CreatedBy.HasValue) Then
				If (b_authorisationlimit.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_authorisationlimit.CreatedBy)
				End If
			End If
			If (b_authorisationlimit.CreatedOn.HasValue) Then
				If (b_authorisationlimit.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_authorisationlimit.CreatedOn)
				End If
			End If
			If (b_authorisationlimit.LastModifyBy.HasValue) Then
				If (b_authorisationlimit.LastModifyBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_authorisationlimit.LastModifyBy)
				End If
			End If
			If (b_authorisationlimit.LastModifiedOn.HasValue) Then
				If (b_authorisationlimit.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_authorisationlimit.LastModifiedOn)
				End If
			End If
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCmd, db.BuildParameterName("AuthorisationLimitId"), DbType.Int32,b_authorisationlimit.AuthorisationLimitId)
			End If

			Try
				If (transaction Is Nothing) Then
					rowsAffected = CInt(db.ExecuteNonQuery(dbCmd))
				Else
					rowsAffected = CInt(db.ExecuteNonQuery(dbCmd, transaction))
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing Then
					If dbCmd.Connection IsNot Nothing Then
						If dbCmd.Connection.State = ConnectionState.Open Then
							dbCmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return rowsAffected
		End Function

#End Region

#Region "Delete Method(s)"

		''' <summary>
		''' Deletes a record from the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to delete. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		Public Shared Function Delete(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit) As Integer
			Return Delete(b_authorisationlimit, Nothing, Nothing, [String].Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to delete. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Function Delete(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction) As Integer
			Return Delete(b_authorisationlimit, Nothing, transaction, [String].Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_AuthorisationLimit table.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to delete. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the delete occurs within the given transaction, otherwise the delete is executed against the database.
		''' </remarks>
		Public Shared Function Delete(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(b_authorisationlimit, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes the records from the b_AuthorisationLimit table that match the criteria.
		''' </summary>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, [String].Empty)
		End Function

		''' <summary>
		''' Deletes the records from the b_AuthorisationLimit table that match the criteria.
		''' </summary>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Deletes the records from the b_AuthorisationLimit table that match the criteria.
		''' </summary>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, [String].Empty)
		End Function

		''' <summary>
		''' Deletes records from the b_AuthorisationLimit table by key or by criteria.
		''' </summary>
		''' <param name="b_authorisationlimit">b_AuthorisationLimit object to delete. Must be a valid entity of type <see cref="b_AuthorisationLimit"/></param> 
		''' <param name="transaction">A valid transaction object created by calling <see cref="DbTransaction.BeginTransaction()"/> on a <see cref="DbConnection"/> object to use for the transaction.<param>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param> <remarks>
		''' If a transaction object is passed in, the delete occurs within the given transaction, otherwise the delete is executed against the database.
		''' </remarks>
		Public Shared Function Delete(ByVal b_authorisationlimit As Bank.Model.b_AuthorisationLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowsAffected As Integer
			Dim dbCmd As DbCommand
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName)
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from b_AuthorisationLimit")

			If (String.IsNullOrEmpty(criteria)) Then
				sqlCommand.AppendFormat(" where AuthorisationLimitId =  {0}", db.BuildParameterName("AuthorisationLimitId"))
			else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())

			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCmd, db.BuildParameterName("AuthorisationLimitId"), DbType.Int32, b_authorisationlimit.AuthorisationLimitId)
			End If

			Try
				If (transaction Is Nothing) Then
					rowsAffected = CInt(db.ExecuteNonQuery(dbCmd))
				Else
					rowsAffected = CInt(db.ExecuteNonQuery(dbCmd, transaction))
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing Then
					If dbCmd.Connection IsNot Nothing Then
						If dbCmd.Connection.State = ConnectionState.Open Then
							dbCmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return rowsAffected
		End Function

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves the records from the b_AuthorisationLimit table that match the criteria.
		''' </summary> 
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param>
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		''' <returns>An instance of List of <see cref="b_AuthorisationLimit"/> class.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Bank.Model.b_AuthorisationLimit)
			Dim dr As DbDataReader
			Dim db As Database
			Dim sqlCommand As String = "select * from b_AuthorisationLimit"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " + criteria
			End If

			If (String.IsNullOrEmpty(connectionStringName))
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			dr = Nothing
			Try
				dr = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dr)
			Catch e As Exception
				Throw e
			Finally
				If dr IsNot Nothing Then
					If not dr.IsClosed Then
						dr.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves all records from the b_AuthorisationLimit table.
		''' </summary> 
		''' <returns>An instance of List of <see cref="b_AuthorisationLimit"/> class.</returns>
		Public Shared Function Retrieve() As List(Of Bank.Model.b_AuthorisationLimit)
			Dim list As List(Of Bank.Model.b_AuthorisationLimit)
			list = Retrieve([String].Empty, [String].Empty)
			Return list
		End Function

		''' <summary>
		''' Retrieves the records from the b_AuthorisationLimit table that match the criteria.
		''' </summary> 
		''' <param name="criteria">A valid SQL WHERE clause without the 'WHERE' keyword.</param>
		''' <returns>An instance of List of <see cref="b_AuthorisationLimit"/> class.</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Bank.Model.b_AuthorisationLimit)
			Dim list As List(Of Bank.Model.b_AuthorisationLimit)
			list = Retrieve(criteria, [String].Empty)
			Return list
		End Function

		''' <summary>
		''' Retrieves a record from the b_AuthorisationLimit table by its primary key.
		''' </summary> 
		''' <param name="authorisationlimitid">System.int32 AuthorisationLimitId.</param>
		''' <param name="connectionStringName">Name of the ConnectionString to use for the database connection for the trasaction.</param>
		''' <returns>An instance of <see cref="b_AuthorisationLimit"/> class.</returns>
		Public Shared Function RetrieveByKey(ByVal authorisationlimitid As Int32, ByVal connectionStringName As String) As Bank.Model.b_AuthorisationLimit
			Dim list As List(Of Bank.Model.b_AuthorisationLimit)
			Dim b_authorisationlimit As Bank.Model.b_AuthorisationLimit

			list = Retrieve(String.Format("AuthorisationLimitId = {0}", authorisationlimitid), connectionStringName)

			If (list.Count = 0) Then
				Return Nothing
			End If

			b_authorisationlimit = list(0)

			Return b_authorisationlimit
		End Function

		''' <summary>
		''' Retrieves a record from the b_AuthorisationLimit table by its primary key.
		''' </summary> 
		''' <param name="authorisationlimitid">System.int32 AuthorisationLimitId.</param>
		''' <returns>An instance of <see cref="b_AuthorisationLimit"/> class.</returns>
		Public Shared Function RetrieveByKey(ByVal authorisationlimitid As Int32) As Bank.Model.b_AuthorisationLimit
			RetrieveByKey = RetrieveByKey(authorisationlimitid, string.Empty)
		End Function

#End Region

#Region "Retrieve Method(s) Return Collection Using Stored Procedures"

#End Region

#Region "Retrieve Method Using SqlCommand Object"

#End Region

#Region "DataReader Method"

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Bank.Model.b_AuthorisationLimit)
			Dim list As List(Of Bank.Model.b_AuthorisationLimit) = New List(Of Bank.Model.b_AuthorisationLimit)()
			Dim b_authorisationlimit As Bank.Model.b_AuthorisationLimit

			While dataReader.Read()
				b_authorisationlimit = New Bank.Model.b_AuthorisationLimit()

				If (Not Information.IsDBNull(dataReader("AuthorisationLimitId"))) Then
					b_authorisationlimit.AuthorisationLimitId = CInt(dataReader("AuthorisationLimitId"))
				End If

				If (Not Information.IsDBNull(dataReader("UserId"))) Then
					b_authorisationlimit.UserId = CInt(dataReader("UserId"))
				End If

				If (Not Information.IsDBNull(dataReader("AccountTypeCode"))) Then
					b_authorisationlimit.AccountTypeCode = CInt(dataReader("AccountTypeCode"))
				End If

				If (Not Information.IsDBNull(dataReader("Limit"))) Then
					b_authorisationlimit.Limit = CDec(dataReader("Limit"))
				End If

				If (Not Information.IsDBNull(dataReader("ValidUpto"))) Then
					b_authorisationlimit.ValidUpto = CDate(dataReader("ValidUpto"))
				End If

				If (Not Information.IsDBNull(dataReader("CreatedBy"))) Then
					b_authorisationlimit.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If (Not Information.IsDBNull(dataReader("CreatedOn"))) Then
					b_authorisationlimit.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If (Not Information.IsDBNull(dataReader("LastModifyBy"))) Then
					b_authorisationlimit.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If

				If (Not Information.IsDBNull(dataReader("LastModifiedOn"))) Then
					b_authorisationlimit.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				
				list.Add(b_authorisationlimit)
			End While

			Return list
		End Function

#End Region
	#Region "ToListOfObjects Method(s)"
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Bank.Model.b_AuthorisationLimit)
			Dim objectList As List(Of Bank.Model.b_AuthorisationLimit)
			Dim b_authorisationlimit As Bank.Model.b_AuthorisationLimit
			Dim dr As DataRow
			Dim cp As System.Reflection.PropertyInfo()

			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			objectList = New List(Of Bank.Model.b_AuthorisationLimit)()

			b_authorisationlimit = New Bank.Model.b_AuthorisationLimit()
			cp = b_authorisationlimit.[GetType]().GetProperties()

			For Each dr In dt.Rows
				b_authorisationlimit = New Bank.Model.b_AuthorisationLimit()

				For Each pInfo As System.Reflection.PropertyInfo In cp
					If dr(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(b_authorisationlimit, Nothing, Nothing)
					Else
						pInfo.SetValue(b_authorisationlimit, dr(pInfo.Name), Nothing)
					End If
				Next

				objectList.Add(b_authorisationlimit)
			Next

			b_authorisationlimit = Nothing
			cp = Nothing

			Return objectList
		End Function
	#End Region


	#Region " To DataTable "

		''' <summary>
		''' This Function builds a DataTable from supplied List of b_AuthorisationLimit class object.
		''' </summary>
		Public Shared Function ToDataTable(ByVal b_authorisationlimitList As List(Of Bank.Model.b_AuthorisationLimit)) As DataTable
			Dim b_authorisationlimit As Bank.Model.b_AuthorisationLimit
			Dim dr As DataRow
			Dim dt As DataTable
			Dim i As Int32
			Dim cp As System.Reflection.PropertyInfo()

			If b_authorisationlimitList.Count = 0 Then
				Return Nothing
			End If

			cp = b_authorisationlimitList(0).[GetType]().GetProperties()

			dt = New DataTable()

			i = 0
			While i < cp.Length
				Dim pInfo As System.Reflection.PropertyInfo = cp(i)

				If pInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
				End If

				i += 1
			End While

			i = 0
			While i < b_authorisationlimitList.Count
				b_authorisationlimit = CType(b_authorisationlimitList(i), Bank.Model.b_AuthorisationLimit)
				dr = dt.NewRow()

                For Each pInfo As System.Reflection.PropertyInfo In cp
                    If (pInfo.GetValue(b_authorisationlimit, Nothing) Is Nothing) Then
                        dr(pInfo.Name) = DBNull.Value
                    Else
                        dr(pInfo.Name) = pInfo.GetValue(b_authorisationlimit, Nothing)
                    End If
                Next

				dt.Rows.Add(dr)
				i += 1
			End While

			dr = Nothing
			cp = Nothing

			Return dt
		End Function

	#End Region
	End Class
End Namespace
