Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Maps c_SecurityByAccount objects to and from the c_SecurityByAccount table using SQL text
	''' built by hand and run through the Enterprise Library Database class. Each overload of
	''' Insert, Update, Delete and Retrieve passes its arguments on to one full version of that
	''' method. The full version picks the database by the given connection string name, or by
	''' ConfigManager.ConnectionStringName when the name is empty, and gets parameter names from
	''' BuildParameterName. It runs the command alone or inside the caller's transaction. Without a
	''' transaction it closes any open command connection in Finally; with one, the connection is
	''' left to the caller. Retrieve reads rows through BuildList, while ToListOfObjects and
	''' ToDataTable convert between lists and DataTables by reflection over the model's public
	''' properties.
	''' </summary>
	Public Class c_SecurityByAccountDalc
#Region "Insert Method"
		''' <summary>
		''' Uses the default connection and no transaction, and keeps the new key only in a local
		''' variable, so the caller never sees it.
		''' </summary>
		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount)
			Dim SecurityByAccountId As Integer = 0
			Insert(c_securitybyaccount, Nothing, String.Empty, SecurityByAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal connectionStringName As String)
			Dim SecurityByAccountId As Integer = 0
			Insert(c_securitybyaccount, Nothing, connectionStringName, SecurityByAccountId)
		End Sub

		''' <summary>
		''' The ByRef argument receives the identity value the database assigns to the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByRef SecurityByAccountId As Integer)
			Insert(c_securitybyaccount, Nothing, String.Empty, SecurityByAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal connectionStringName As String, ByRef SecurityByAccountId As Integer)
			Insert(c_securitybyaccount, Nothing, connectionStringName, SecurityByAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction, ByRef SecurityByAccountId As Integer)
			Insert(c_securitybyaccount, transaction, String.Empty, SecurityByAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim SecurityByAccountId As Integer = 0
			Insert(c_securitybyaccount, transaction, connectionStringName, SecurityByAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction)
			Dim SecurityByAccountId As Integer = 0
			Insert(c_securitybyaccount, transaction, String.Empty, SecurityByAccountId)
		End Sub

		''' <summary>
		''' Writes the eight data columns but not SecurityByAccountId, so the database assigns the
		''' key. The select scope_identity() appended to the same batch returns that key as the
		''' scalar, and CInt stores it in the ByRef argument. An empty or Nothing
		''' connectionStringName selects ConfigManager.ConnectionStringName.
		''' </summary>
		Public Shared Sub Insert(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SecurityByAccountId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sb As StringBuilder = New StringBuilder()
			sb.Append("insert into c_SecurityByAccount(")
			sb.Append("[RefId], [SecurityTypeId], [AccountId], [IsPrimary], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sb.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. AddInParameter below must
			' be called with the same built name, or the placeholder is left unbound.
			sb.AppendFormat("{0}", db.BuildParameterName("RefId"))
			sb.AppendFormat(",{0}", db.BuildParameterName("SecurityTypeId"))
			sb.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
			sb.AppendFormat(",{0}", db.BuildParameterName("IsPrimary"))
			sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sb.Append(")")
			' Running in the same command as the insert lets scope_identity see the identity value
			' that insert created.
			sb.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sb.ToString())
			Dim o_RefId As Object
			' An unset Nullable is sent as DBNull.Value so the column is stored as SQL NULL. This
			' holds for each value below.
			If c_securitybyaccount.RefId.HasValue Then
				o_RefId = c_securitybyaccount.RefId
			Else
				o_RefId = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("RefId"), DbType.Int32, o_RefId)
			Dim o_SecurityTypeId As Object
			If c_securitybyaccount.SecurityTypeId.HasValue Then
				o_SecurityTypeId = c_securitybyaccount.SecurityTypeId
			Else
				o_SecurityTypeId = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, o_SecurityTypeId)
			Dim o_AccountId As Object
			If c_securitybyaccount.AccountId.HasValue Then
				o_AccountId = c_securitybyaccount.AccountId
			Else
				o_AccountId = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, o_AccountId)
			Dim o_IsPrimary As Object
			If c_securitybyaccount.IsPrimary.HasValue Then
				o_IsPrimary = c_securitybyaccount.IsPrimary
			Else
				o_IsPrimary = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("IsPrimary"), DbType.Boolean, o_IsPrimary)
			Dim o_CreatedBy As Object
			If c_securitybyaccount.CreatedBy.HasValue Then
				o_CreatedBy = c_securitybyaccount.CreatedBy
			Else
				o_CreatedBy = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)
			Dim o_CreatedOn As Object
			' DateTime.MinValue also counts as unset here. A CreatedOn holding that value is
			' stored as NULL, matching the sentinel Update uses.
			If c_securitybyaccount.CreatedOn.HasValue AndAlso c_securitybyaccount.CreatedOn.Value <> DateTime.MinValue Then
				o_CreatedOn = c_securitybyaccount.CreatedOn
			Else
				o_CreatedOn = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)
			Dim o_LastModifiedBy As Object
			If c_securitybyaccount.LastModifiedBy.HasValue Then
				o_LastModifiedBy = c_securitybyaccount.LastModifiedBy
			Else
				o_LastModifiedBy = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_LastModifiedBy)
			Dim o_LastModifiedOn As Object
			If c_securitybyaccount.LastModifiedOn.HasValue AndAlso c_securitybyaccount.LastModifiedOn.Value <> DateTime.MinValue Then
				o_LastModifiedOn = c_securitybyaccount.LastModifiedOn
			Else
				o_LastModifiedOn = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_LastModifiedOn)
			' Without a transaction the library manages its own connection for the call. With one,
			' the command runs on the transaction's connection and is part of the caller's commit
			' or rollback.
			Try
				If transaction Is Nothing Then
					SecurityByAccountId = CInt(db.ExecuteScalar(cmd))
				Else
					SecurityByAccountId = CInt(db.ExecuteScalar(cmd, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given, because a
				' transaction's connection must stay open for the caller. The Nothing and State
				' checks make the close run only on a connection that is still attached and open.
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Passing Nothing as the criteria makes the full Update find the row by the object's
		''' SecurityByAccountId.
		''' </summary>
		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount) As Integer
			Return Update(c_securitybyaccount, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction) As Integer
			Return Update(c_securitybyaccount, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(c_securitybyaccount, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria string becomes the WHERE clause as written, so it may match any number of
		''' rows, and the object's key is ignored.
		''' </summary>
		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal criteria As String) As Integer
			Return Update(c_securitybyaccount, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(c_securitybyaccount, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(c_securitybyaccount, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' The SET list holds only the properties that are not Nothing, so Nothing means the column
		''' is left unchanged. To store NULL, the caller sets Integer.MinValue or DateTime.MinValue
		''' instead. The method returns the number of rows affected, or 0 with no command run when
		''' every property is Nothing.
		''' </summary>
		Public Shared Function Update(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sb As StringBuilder = New StringBuilder()
			If (Not c_securitybyaccount.RefId Is Nothing) Then
				' A comma is added only when an assignment already exists. With only RefId and
				' IsPrimary set, the text becomes "RefId = @RefId, IsPrimary = @IsPrimary" (the
				' prefix shown is SQL Server's).
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("RefId = {0}", db.BuildParameterName("RefId"))
			End If

			If (Not c_securitybyaccount.SecurityTypeId Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("SecurityTypeId = {0}", db.BuildParameterName("SecurityTypeId"))
			End If

			If (Not c_securitybyaccount.AccountId Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If (Not c_securitybyaccount.IsPrimary Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("IsPrimary = {0}", db.BuildParameterName("IsPrimary"))
			End If

			If (Not c_securitybyaccount.CreatedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (Not c_securitybyaccount.CreatedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (Not c_securitybyaccount.LastModifiedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (Not c_securitybyaccount.LastModifiedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If

				sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When no property was set there is nothing to update, so 0 is returned before any
			' command is built.
			If sb.Length = 0 Then
				Return 0
			End If

			' With no criteria the row is matched on its key, and the key parameter is added
			' further down. Otherwise the criteria text follows " where " as given, and no key
			' parameter is added.
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat("  where  SecurityByAccountId = {0}", db.BuildParameterName("SecurityByAccountId"))
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			' The statement prefix is inserted at the start only after the SET list is known to be
			' non-empty.
			sb.Insert(0, "update c_SecurityByAccount set ")
			cmd = db.GetSqlStringCommand(sb.ToString())
			' Each condition here must mirror the one that built the SET list above, so that every
			' placeholder gets exactly one parameter. Changing one side without the other leaves a
			' placeholder unbound or adds a stray parameter.
			If (Not c_securitybyaccount.RefId Is Nothing) Then
				' Integer.MinValue is the sentinel for "store NULL". For example, a RefId of
				' Integer.MinValue writes NULL, while a RefId of 7 writes 7.
				If (c_securitybyaccount.RefId.Value = Integer.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("RefId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("RefId"), DbType.Int32, c_securitybyaccount.RefId)
				End If
			End If

			If (Not c_securitybyaccount.SecurityTypeId Is Nothing) Then
				If (c_securitybyaccount.SecurityTypeId.Value = Integer.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("SecurityTypeId"), DbType.Int32, c_securitybyaccount.SecurityTypeId)
				End If
			End If

			If (Not c_securitybyaccount.AccountId Is Nothing) Then
				If (c_securitybyaccount.AccountId.Value = Integer.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, c_securitybyaccount.AccountId)
				End If
			End If

			' IsPrimary has no sentinel, so Update can set it to True or False but never back to
			' NULL.
			If (Not c_securitybyaccount.IsPrimary Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("IsPrimary"), DbType.Boolean, c_securitybyaccount.IsPrimary)
			End If

			If (Not c_securitybyaccount.CreatedBy Is Nothing) Then
				If (c_securitybyaccount.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_securitybyaccount.CreatedBy)
				End If
			End If

			' DateTime.MinValue is the sentinel for a NULL date, as in Insert.
			If (Not c_securitybyaccount.CreatedOn Is Nothing) Then
				If (c_securitybyaccount.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_securitybyaccount.CreatedOn)
				End If
			End If

			If (Not c_securitybyaccount.LastModifiedBy Is Nothing) Then
				If (c_securitybyaccount.LastModifiedBy.Value = Integer.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securitybyaccount.LastModifiedBy)
				End If
			End If

			If (Not c_securitybyaccount.LastModifiedOn Is Nothing) Then
				If (c_securitybyaccount.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securitybyaccount.LastModifiedOn)
				End If
			End If

			' The key parameter is bound only when the key WHERE clause was used, matching the
			' choice made above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("SecurityByAccountId"), DbType.Int32, c_securitybyaccount.SecurityByAccountId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the row count, which is the method's result. For a
					' key update it is 1 when the row exists and 0 otherwise.
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End Try
		End Function

#End Region

#Region "Delete Methods "

		''' <summary>
		''' Deletes the row whose key matches the object's SecurityByAccountId.
		''' </summary>
		Public Shared Function Delete(ByVal c_securitybyaccount As c_SecurityByAccount) As Integer
			Return Delete(c_securitybyaccount, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction) As Integer
			Return Delete(c_securitybyaccount, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_securitybyaccount, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Passes Nothing for the object, so the criteria must be non-empty. Otherwise the full
		''' Delete reads the key from a Nothing object.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' With empty criteria the object's SecurityByAccountId selects the row, so the object must
		''' not be Nothing. With criteria the object is ignored. Returns the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal c_securitybyaccount As c_SecurityByAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sb As StringBuilder = New StringBuilder()
			' A WHERE clause is always appended, either key-based or from criteria, so which rows
			' are removed depends entirely on that clause.
			sb.AppendFormat("delete from c_SecurityByAccount")
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat(" where SecurityByAccountId =  {0}", db.BuildParameterName("SecurityByAccountId"))
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			cmd = db.GetSqlStringCommand(sb.ToString())
			' The key parameter is added only for the key-based WHERE clause, matching the text
			' built above.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("SecurityByAccountId"), DbType.Int32, c_securitybyaccount.SecurityByAccountId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End Try
		End Function

#End Region

#Region "Select Methods"

		''' <summary>
		''' Empty criteria returns every row, and otherwise the criteria text follows " where " as
		''' written. BuildList reads the whole reader before Finally closes it, so the list returned
		''' is fully built. No matches give an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SecurityByAccount)
			Dim sql As String = "select * from c_SecurityByAccount"
			If Not String.IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sql)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Reads all rows from the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of c_SecurityByAccount)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Filters with the criteria text on the default connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SecurityByAccount)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the integer key into criteria text and reuses Retrieve. Returns Nothing when no
		''' row matches, or the first row when several do.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal securitybyaccountid As Integer, ByVal connectionStringName As String) As c_SecurityByAccount
			Dim alist As List(Of c_SecurityByAccount) = Retrieve(String.Format("SecurityByAccountId = {0}", securitybyaccountid), connectionStringName)
			If alist.Count = 0 Then
				Return Nothing
			Else
				Return alist(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal securitybyaccountid As Integer) As c_SecurityByAccount
			Return RetrieveByKey(securitybyaccountid, String.Empty)
		End Function

		''' <summary>
		''' Builds one new object per row until Read returns False. Each column is looked up by
		''' name, so the reader must contain all nine columns. A NULL column leaves that property at
		''' its default in the new object.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_SecurityByAccount)
			Dim aList As List(Of c_SecurityByAccount) = New List(Of c_SecurityByAccount)()
			Dim c_securitybyaccount As c_SecurityByAccount
			While dataReader.Read()
				c_securitybyaccount = New c_SecurityByAccount()
				If Not IsDBNull(dataReader("SecurityByAccountId")) Then
					c_securitybyaccount.SecurityByAccountId = CInt(dataReader("SecurityByAccountId"))
				End If

				If Not IsDBNull(dataReader("RefId")) Then
					c_securitybyaccount.RefId = CInt(dataReader("RefId"))
				End If

				If Not IsDBNull(dataReader("SecurityTypeId")) Then
					c_securitybyaccount.SecurityTypeId = CInt(dataReader("SecurityTypeId"))
				End If

				If Not IsDBNull(dataReader("AccountId")) Then
					c_securitybyaccount.AccountId = CInt(dataReader("AccountId"))
				End If

				If Not IsDBNull(dataReader("IsPrimary")) Then
					c_securitybyaccount.IsPrimary = CBool(dataReader("IsPrimary"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					c_securitybyaccount.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					c_securitybyaccount.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					c_securitybyaccount.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					c_securitybyaccount.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				aList.Add(c_securitybyaccount)
			End While

			Return aList
		End Function

		''' <summary>
		''' Returns Nothing, not an empty list, for a table with no rows. The property list is read
		''' once from a template instance and reused for every row. The table must have a column for
		''' each public property of c_SecurityByAccount, because each property is looked up by its
		''' name.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SecurityByAccount)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim aList As List(Of c_SecurityByAccount) = New List(Of c_SecurityByAccount)()
			Dim c_securitybyaccount As c_SecurityByAccount
			Dim dr As DataRow

			Dim propertyInfo() As Reflection.PropertyInfo
			c_securitybyaccount = New c_SecurityByAccount()
			propertyInfo = CType(c_securitybyaccount.[GetType]().GetProperties(), Reflection.PropertyInfo())


			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				c_securitybyaccount = New c_SecurityByAccount()

				For Each info As Reflection.PropertyInfo In propertyInfo
					' DBNull is mapped to Nothing, which leaves a Nullable property without a
					' value.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(c_securitybyaccount, Nothing, Nothing)
					Else
						' The raw column value is assigned with no conversion, so its runtime type
						' must suit the property type.
						info.SetValue(c_securitybyaccount, dr(info.Name), Nothing)
					End If
				Next

				aList.Add(c_securitybyaccount)
			Next

			c_securitybyaccount = Nothing
			propertyInfo = Nothing
			Return aList
		End Function

		''' <summary>
		''' Returns Nothing for an empty list. The columns come from the public properties of the
		''' first element, and every element is then written with those same properties.
		''' </summary>
		Public Shared Function ToDataTable(ByVal c_securitybyaccountList As List(Of c_SecurityByAccount)) As DataTable
			If c_securitybyaccountList.Count = 0 Then Return Nothing
			Dim c_securitybyaccount As c_SecurityByAccount = c_securitybyaccountList(0)
			Dim dr As DataRow
			Dim dt As DataTable
			Dim propertyInfo() As Reflection.PropertyInfo = CType(c_securitybyaccount.[GetType]().GetProperties(), Reflection.PropertyInfo())
			dt = New DataTable()
			Dim i As Integer = 0
			While i < propertyInfo.Length

				Dim info As Reflection.PropertyInfo = DirectCast(propertyInfo(i), Reflection.PropertyInfo)
				' A Nullable property is unwrapped because DataColumn does not take Nullable
				' types. For System.Nullable`1[System.Int32], the text from "[" onward is
				' "[System.Int32]", and removing the brackets leaves "System.Int32". Type.GetType
				' then resolves that name without throwing and ignoring case.
				If info.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(info.Name, System.Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
				i += 1
			End While

			For Each c_securitybyaccount In c_securitybyaccountList
				dr = dt.NewRow()
				For Each info As Reflection.PropertyInfo In propertyInfo
					' A Nothing property value is written as DBNull.Value, so the DataTable holds
					' NULL for unset fields.
					If info.GetValue(c_securitybyaccount, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(c_securitybyaccount, Nothing)
					End If
				Next

				dt.Rows.Add(dr)
			Next

			dr = Nothing
			propertyInfo = Nothing
			Return dt
		End Function

#End Region
	End Class
End Namespace
