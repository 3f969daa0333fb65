#Region "Namespaces "

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Static data-access helper for the sh_User table. Every operation picks a database by
	''' connection-string name, builds parameterised SQL text, runs it through the Enterprise
	''' Library Database object and maps rows back to sh_User objects. Overloads funnel into one
	''' full-signature method per operation. There, a Nothing transaction means the command runs on
	''' its own connection, and an empty connection name means the default from
	''' ConfigManager.ConnectionStringName.
	''' </summary>
	Public Class sh_UserDalc
		
		''' <summary>
		''' Overloads without a ByRef UserId pass a local variable that receives the new identity
		''' and is then discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal sh_user As sh_User)
			Dim UserId As Integer = 0
			Insert(sh_user, Nothing, String.Empty, UserId)
		End Sub
		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal connectionStringName As String)
			Dim UserId As Integer = 0
			Insert(sh_user, Nothing, connectionStringName, UserId)
		End Sub
		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByRef UserId As Integer)
			Insert(sh_user, Nothing, String.Empty, UserId)
		End Sub

		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal connectionStringName As String, ByRef UserId As Integer)
			Insert(sh_user, Nothing, connectionStringName, UserId)
		End Sub
		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal transaction As DbTransaction, ByRef UserId As Integer)
			Insert(sh_user, transaction, String.Empty, UserId)
		End Sub

		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim UserId As Integer = 0
			Insert(sh_user, transaction, connectionStringName, UserId)
		End Sub
		
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal transaction As DbTransaction)
			Dim UserId As Integer = 0
			Insert(sh_user, transaction, String.Empty, UserId)
		End Sub

	
		''' <summary>
		''' Inserts every column except UserId and hands the generated identity back through the
		''' ByRef UserId. A property left as Nothing is stored as NULL rather than skipped, which
		''' differs from Update.
		''' </summary>
		Public Shared Sub Insert(ByVal sh_user As sh_User, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UserId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to the configured default connection string
			' name; Update, Delete and Retrieve repeat the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim paramValue As Object
			Dim sqlInsertText As New StringBuilder
			sqlInsertText.Append("insert into sh_User(")
			sqlInsertText.Append("[UserName], [LoginId], [Password], [StartDate], [IsActive], [Level]")
			sqlInsertText.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the placeholders in the
			' text and the names given to AddInParameter below must be built the same way to
			' match.
			sqlInsertText.AppendFormat ("{0}", db.BuildParameterName("UserName"))
			sqlInsertText.AppendFormat (", {0}", db.BuildParameterName("LoginId"))
			sqlInsertText.AppendFormat (", {0}", db.BuildParameterName("Password"))
			sqlInsertText.AppendFormat (", {0}", db.BuildParameterName("StartDate"))
			sqlInsertText.AppendFormat (", {0}", db.BuildParameterName("IsActive"))
			sqlInsertText.AppendFormat (", {0}", db.BuildParameterName("Level"))
			sqlInsertText.Append(")")
			' The trailing select returns the identity created by this insert in the same scope,
			' which is why the command runs through ExecuteScalar rather than ExecuteNonQuery.
			sqlInsertText.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlInsertText.ToString())
			' Each nullable property is mapped to DBNull.Value when it is Nothing, so that an
			' unset value reaches the database as SQL NULL.
			If Not sh_user.UserName Is Nothing Then
				paramValue = sh_user.UserName
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, paramValue)
			
			
			If Not sh_user.LoginId Is Nothing Then
				paramValue = sh_user.LoginId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.String, paramValue)
			
			
			If Not sh_user.Password Is Nothing Then
				paramValue = sh_user.Password
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.String, paramValue)
			
			
			If Not sh_user.StartDate Is Nothing Then
				paramValue = sh_user.StartDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, paramValue)
			
			
			If Not sh_user.IsActive Is Nothing Then
				paramValue = sh_user.IsActive
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, paramValue)
			
			
			If Not sh_user.Level Is Nothing Then
				paramValue = sh_user.Level
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, paramValue)
			
			Try
				If transaction Is Nothing Then
					' SCOPE_IDENTITY comes back as a decimal, so CType converts it; an identity of
					' 42 sets UserId to the Integer 42.
					UserId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					UserId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when this method owns it; with a transaction,
				' the connection belongs to the caller and must stay open for later commands in
				' that transaction.
				If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' Update overloads without criteria match the row by sh_user.UserId; those with criteria
		''' use it as the where clause instead.
		''' </summary>
		Public Shared Function Update(ByVal sh_user As sh_User) As Integer
			Return Update(sh_user, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal sh_user As sh_User, ByVal transaction As DbTransaction) As Integer
			Return Update(sh_user, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal sh_user As sh_User, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(sh_user, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(ByVal sh_user As sh_User, ByVal criteria As String) As Integer 
			Return Update(sh_user, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal sh_user As sh_User, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(sh_user, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(ByVal sh_user As sh_User, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(sh_user, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates only the columns whose property is not Nothing, so Nothing means leave
		''' unchanged. To store NULL, a caller sets StartDate to the Date value of Nothing
		''' (Date.MinValue) or Level to Integer.MinValue, and these are sent as DBNull. Returns the
		''' rows affected, or 0 without touching the database when no property is set.
		''' </summary>
		Public Shared Function Update(ByVal sh_user As sh_User, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlUpdateText As New StringBuilder
			If Not sh_user.UserName Is Nothing Then
				' A comma is written only when an assignment already precedes it, so the first set
				' column has no leading separator.
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("UserName = {0}", db.BuildParameterName("UserName"))
			End If
			If Not sh_user.LoginId Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("LoginId = {0}", db.BuildParameterName("LoginId"))
			End If
			If Not sh_user.Password Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("Password = {0}", db.BuildParameterName("Password"))
			End If
			If Not sh_user.StartDate Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("StartDate = {0}", db.BuildParameterName("StartDate"))
			End If
			If Not sh_user.IsActive Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
			End If
			If Not sh_user.Level Is Nothing Then
				If Not String.IsNullOrEmpty(sqlUpdateText.ToString()) Then
					sqlUpdateText.Append(", ")
				End If
				sqlUpdateText.AppendFormat("Level = {0}", db.BuildParameterName("Level"))
			End If

			' With nothing to set, the text would be an invalid update with an empty set list, so
			' the method returns 0 before any command is built.
			If sqlUpdateText.Length = 0 Then
				Return 0
			End If

			' criteria is appended verbatim as SQL after where, so it must be a complete predicate
			' over sh_User columns. When it is given, the UserId parameter is neither referenced
			' nor added.
			If String.IsNullOrEmpty(criteria) Then
				sqlUpdateText.AppendFormat("  where  UserId = {0}", db.BuildParameterName("UserId"))
			Else
				sqlUpdateText.AppendFormat(" where {0}", criteria)
			End If

			' The verb is prefixed last so the emptiness test above sees only the set list.
			' Example: with UserName and Level set and no criteria, the text is update sh_User set
			' UserName = {UserName}, Level = {Level}  where  UserId = {UserId}, where each brace
			' is the provider-built parameter name.
			sqlUpdateText.Insert(0, "update sh_User set ")
			dbCommand = db.GetSqlStringCommand(sqlUpdateText.ToString())
			
			' Parameters are added under the same conditions as the set clauses above, so every
			' placeholder in the text gets exactly one matching parameter.
			If Not sh_user.UserName Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, sh_user.UserName)
			End If
			If Not sh_user.LoginId Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.String, sh_user.LoginId)
			End If
			If Not sh_user.Password Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.String, sh_user.Password)
			End If
			If Not sh_user.StartDate Is Nothing Then
				' Date.MinValue, which is what Nothing means for a Date, acts as the marker for
				' writing NULL into StartDate.
				If sh_user.StartDate.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, sh_user.StartDate)
				End If
			End If
			If Not sh_user.IsActive Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, sh_user.IsActive)
			End If
			If Not sh_user.Level Is Nothing Then
				' Integer.MinValue acts as the marker for writing NULL into Level, so that number
				' itself cannot be saved through Update.
				If sh_user.Level.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, sh_user.Level)
				End If
			End If
			' UserId is bound only when the default key match was written into the where clause.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, sh_user.UserId)
			End If
			Dim recordsAffected As Integer
			Try
				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
			Return recordsAffected

		End Function
		
		''' <summary>
		''' Delete overloads taking a sh_User remove the row matching its UserId. Those taking only
		''' criteria pass Nothing for the user, so they need a non-empty criteria string; otherwise
		''' reading sh_user.UserId throws NullReferenceException.
		''' </summary>
		Public Shared Function Delete(ByVal sh_user As sh_User) As Integer
			Return Delete(sh_user, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(ByVal sh_user As sh_User, ByVal transaction As DbTransaction) As Integer
			Return Delete(sh_user, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(ByVal sh_user As sh_User, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer 
			Return Delete(sh_user, Nothing, transaction, connectionStringName)
		End Function
		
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
		''' Removes rows matching either the user's UserId or the raw criteria text and returns the
		''' number deleted. With criteria such as IsActive = 0, every matching row is deleted, not
		''' just one.
		''' </summary>
		Public Shared Function Delete(ByVal sh_user As sh_User, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlDeleteText As New StringBuilder
			sqlDeleteText.AppendFormat("delete from sh_User")
			If String.IsNullOrEmpty(criteria) Then
				sqlDeleteText.AppendFormat(" where UserId =  {0}", db.BuildParameterName("UserId"))
			Else
				sqlDeleteText.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlDeleteText.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, sh_user.UserId)
			End If
			Dim recordsAffected As Integer
			Try
				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule as Insert: when a transaction is supplied, its connection
				' stays open for the caller.
				If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
			Return recordsAffected
		End Function
		
		''' <summary>
		''' Runs select * with an optional where built from the criteria text and maps all returned
		''' rows; empty criteria returns the whole table.
		''' </summary>
		Public Shared Function Retrieve( ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_User)
			Dim db As Database
			Dim sqlCommand As String = "select * from sh_User"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " & criteria
			End If
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' BuildList reads the reader to the end before the Finally closes it, so the
				' returned list holds no open reader.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader IsNot Nothing) AndAlso (dataReader.IsClosed = False) Then dataReader.Close()
			End Try
		End Function
		
		Public Shared Function Retrieve() As List(Of sh_User)
			Dim sh_userList as List(Of sh_User) = Retrieve(String.Empty, String.Empty)
			Return sh_userList
		End Function
		
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_User)
			Dim sh_userList As List(Of sh_User) = Retrieve(criteria, String.Empty)
			Return sh_userList
		End Function
		
		''' <summary>
		''' Formats the key straight into criteria, so userid 7 gives where UserId = 7. Returns the
		''' first match, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal userid As Integer, ByVal connectionStringName As String) As sh_User
			Dim sh_userList As List(Of sh_User) = Retrieve(String.Format("UserId = {0}", userid), connectionStringName)
			If sh_userList.Count = 0 Then
				Return Nothing
			Else
				Return sh_userList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal userid As Integer) As sh_User
			Dim sh_user As sh_User = RetrieveByKey( userid, String.Empty)
			Return sh_user
		End Function
				
		''' <summary>
		''' Reads each row by column name, so the result set must contain all seven sh_User columns.
		''' A DBNull column leaves that property Nothing.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_User)
			Dim sh_userList As New List(Of sh_User)
			Dim sh_user As sh_User
			While dataReader.Read()
				sh_user = New sh_User()
				If Not IsDBNull(dataReader("UserId")) Then sh_user.UserId = CType(dataReader("UserId"), Integer)
				If Not IsDBNull(dataReader("UserName")) Then sh_user.UserName = CType(dataReader("UserName"), String)
				If Not IsDBNull(dataReader("LoginId")) Then sh_user.LoginId = CType(dataReader("LoginId"), String)
				If Not IsDBNull(dataReader("Password")) Then sh_user.Password = CType(dataReader("Password"), String)
				If Not IsDBNull(dataReader("StartDate")) Then sh_user.StartDate = CType(dataReader("StartDate"), Date)
				If Not IsDBNull(dataReader("IsActive")) Then sh_user.IsActive = CType(dataReader("IsActive"), Boolean)
				If Not IsDBNull(dataReader("Level")) Then sh_user.Level = CType(dataReader("Level"), Integer)

				sh_userList.Add(sh_user)
			End While

			Return sh_userList

		End Function

		
		''' <summary>
		''' Maps each DataTable row onto a new sh_User by matching every public property name to a
		''' column of the same name. The table must have a column for each property, and each value
		''' must already be of the property's type. An empty table gives Nothing rather than an
		''' empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of sh_User)
			Dim sh_userList As List(Of sh_User)
			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				sh_userList = New List(Of sh_User) 
			End If

			' This first instance is only used to read the property list; a fresh object is
			' created for each row below.
			Dim sh_user As New sh_User
			Dim propertyArry() As PropertyInfo
			Dim dataRow As DataRow
			Dim i As Integer

			propertyArry = sh_user.GetType().GetProperties()
			For i = 0 To dt.Rows.Count - 1
				dataRow = dt.Rows(i)
				sh_user = New sh_User
				For Each propertyInfo As PropertyInfo In propertyArry
					' DBNull becomes Nothing so that nullable properties end up unset instead of
					' failing the type check in SetValue.
					If dataRow(propertyInfo.Name) Is DBNull.Value Then
						propertyInfo.SetValue(sh_user, Nothing, Nothing)
					Else
						propertyInfo.SetValue(sh_user, dataRow(propertyInfo.Name), Nothing)
					End If
				Next
				sh_userList.Add(sh_user)
			Next

			sh_user = Nothing
			propertyArry = Nothing
			Return sh_userList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public sh_User property and one row per list
		''' item, turning Nothing into DBNull; an empty list gives Nothing.
		''' </summary>
		Public Shared Function ToDataTable(sh_userList As List(Of sh_User)) As DataTable
			Dim i As Integer
			Dim dt As DataTable
			Dim dataRow As DataRow
			Dim propertyArry() As PropertyInfo
			Dim sh_user As sh_User

			If sh_userList.Count = 0 Then Return Nothing
			
			propertyArry = sh_userList(0).GetType().GetProperties()
			dt = New DataTable()

			i = 0
			while  i < propertyArry.Length 
				Dim pInfo As PropertyInfo = propertyArry(i)
				' DataColumn cannot take Nullable(Of T) as its type, so the inner type name is cut
				' out of the type's text form. System.Nullable`1[System.Int32] becomes
				' [System.Int32] after Substring and System.Int32 after the bracket removal.
				' Type.GetType then resolves it without throwing and ignoring case.
				If pInfo.PropertyType.IsGenericType Then
					dt.Columns.Add( _
						New DataColumn(pInfo.Name, _
									  Type.GetType _
									  ( pInfo.PropertyType.ToString().Substring( _
																	  pInfo.PropertyType.ToString().IndexOf("[")) _
												.Replace("[", "").Replace("]", ""), False, True) _
											) _
								   )
				Else
					dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
				End If
				i += 1
			End While

			i = 0
			While i < sh_userList.Count
				sh_user = sh_userList(i)
				dataRow = dt.NewRow()
				' Values are assigned by property name, which matches the column names created
				' above.
				For Each propertyInfo As PropertyInfo In propertyArry
					If propertyInfo.GetValue(sh_user, Nothing) Is Nothing Then
						dataRow(propertyInfo.Name) = DBNull.Value
					Else
						dataRow(propertyInfo.Name) = propertyInfo.GetValue(sh_user, Nothing)
					End If
				Next
				dt.Rows.Add(dataRow)
				i += 1
			End While

			dataRow = Nothing
			propertyArry = Nothing
			Return dt
		End Function

	End Class

End Namespace
