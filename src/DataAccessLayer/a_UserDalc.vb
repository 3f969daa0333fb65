Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#Region "User define name space"
Imports Pelravia.Bank.DataAccessLayer
#End Region

Namespace DataAccessLayer

	''' <summary>
	''' This class is for Data Access Logic for Database table A_User
	''' </summary>
    Public Class a_UserDalc

        ''' <summary>
        ''' Inserts a  into the database.
        ''' </summary>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User)
            ' A Decimal set to Nothing starts at 0. This local only exists to receive the new key
            ' from the full overload, and this overload discards it.
            Dim UserId As Decimal = Nothing
            ' Passing no transaction and an empty connection name makes the full overload use the
            ' default configured database, with a connection opened for this one call.
            Insert(a_user, Nothing, String.Empty, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a  into the database.
        ''' </summary>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal connectionStringName As String)
            ' The generated key is written into this local and then dropped. Only the choice of
            ' connection string differs from the parameterless form.
            Dim UserId As Decimal = Nothing
            Insert(a_user, Nothing, connectionStringName, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a  into the database  and returns the newly inserted primary key values.
        ''' </summary>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User, ByRef UserId As Decimal)
            ' The caller's UserId variable is passed ByRef all the way down, so it receives the
            ' scope_identity value produced by the insert.
            Insert(a_user, Nothing, String.Empty, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a  into the database  and returns the newly inserted primary key values.
        ''' </summary>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal connectionStringName As String, ByRef UserId As Decimal)
            ' Same as the key-returning form above, but the insert runs against the named
            ' connection-string entry instead of the configured default.
            Insert(a_user, Nothing, connectionStringName, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a t's property values into the database as a transactional operation and returns the newly inserted primary key values.
        ''' </summary>
        ''' <param name="a_user">The a_User object </param>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction, ByRef UserId As Decimal)
            ' The insert runs inside the caller's transaction, and the new key comes back through
            ' UserId. The caller still owns the commit or rollback.
            Insert(a_user, Transaction, String.Empty, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a t's property values into the database as a transactional operation.
        ''' </summary>
        ''' <param name="a_user">The a_User object </param>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            ' The key local is discarded. The work here is enlisting the insert in the caller's
            ' transaction on the named connection.
            Dim UserId As Decimal = Nothing
            Insert(a_user, Transaction, connectionStringName, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a t's property values into the database as a transactional operation.
        ''' </summary>
        ''' <param name="a_user">The a_User object </param>
        ''' <returns>void</returns>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction)
            ' Transactional insert on the default connection, with the generated key thrown away.
            Dim UserId As Decimal = Nothing
            Insert(a_user, Transaction, String.Empty, UserId)
        End Sub

        ''' <summary>
        ''' Inserts a t's property values into the database as a transactional operation and returns the newly inserted primary key values.
        ''' </summary>
        ''' <param name="a_user">The a_User object </param>
        Public Shared Sub Insert(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef UserId As Decimal)
            ' Each call builds its own Database object through the Enterprise Library factory. A
            ' Nothing or empty name falls back to ConfigManager.ConnectionStringName; any other
            ' value must match a configured connection-string entry.
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
			Dim objValue As Object
			' The text is built as one batch: an INSERT followed by "select scope_identity()".
			' ExecuteScalar then returns the identity value generated by this insert in the same
			' scope.
			Dim sqlQuery As New StringBuilder

			sqlQuery.Append("insert into a_User(")

			' UserId is not in this list because the database generates it and it is read back
			' afterwards. The 16 columns here, the 16 placeholders below and the 16 AddInParameter
			' calls must stay in the same order and count. Adding a column means changing all
			' three places.
			sqlQuery.Append("[LoginName], [Password], [OrgElementId], [OrgElementDepartmentId], [EmployeeId], [Status], [Level], [ValidFrom], [ValidTo], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [IsPassWhileTransaction], [IsSelfAuthorisationAllowed], [CCODLimit]")

			sqlQuery.Append(") values( ")

			' BuildParameterName adds the provider's parameter prefix. For SQL Server, "LoginName"
			' becomes "@LoginName". The same call is used when each parameter is added, so the
			' placeholder and the parameter name always match.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("LoginName"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Password"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("OrgElementDepartmentId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EmployeeId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Status"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Level"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ValidFrom"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ValidTo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsPassWhileTransaction"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsSelfAuthorisationAllowed"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CCODLimit"))

			sqlQuery.Append(")")
			' scope_identity returns a numeric value, which arrives as Decimal. That is why UserId
			' is a Decimal everywhere in this class.
			sqlQuery.Append(" select scope_identity()")
			' GetSqlStringCommand creates a text command with no connection yet. The database
			' object attaches one when the command is executed.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


			' Reference-typed properties use Nothing to mean NULL, while Nullable properties use
			' HasValue. The single objValue variable is reassigned before each parameter is added.
			If (Not (a_user.LoginName) Is Nothing) Then
				objValue = a_user.LoginName
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LoginName"), DbType.String, objValue)

            If (Not (a_user.Password) Is Nothing) Then
                objValue = a_user.Password
            Else
                objValue = DBNull.Value
            End If

            ' Password is sent as a binary parameter. BuildList reads the same column back as a
            ' Byte array.
            db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.Binary, objValue)

            If (a_user.OrgElementId.HasValue) Then
                ' Assigning a Nullable that has a value to an Object boxes the underlying Integer,
                ' so the parameter receives a plain Int32.
                objValue = a_user.OrgElementId
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objValue)

            If (a_user.OrgElementDepartmentId.HasValue) Then
                objValue = a_user.OrgElementDepartmentId
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, objValue)

            If (a_user.EmployeeId.HasValue) Then
                objValue = a_user.EmployeeId
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objValue)

            If (a_user.Status.HasValue) Then
                objValue = a_user.Status
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, objValue)

            If (a_user.Level.HasValue) Then
                objValue = a_user.Level
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, objValue)

            ' Date columns treat DateTime.MinValue the same as no value. For example, ValidFrom
            ' set to 01/01/0001 is stored as NULL. The Integer, Boolean and Decimal columns in
            ' this method have no such sentinel and are written as given.
            If (a_user.ValidFrom.HasValue AndAlso a_user.ValidFrom.Value <> DateTime.MinValue) Then
                objValue = a_user.ValidFrom
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ValidFrom"), DbType.DateTime, objValue)

            If (a_user.ValidTo.HasValue AndAlso a_user.ValidTo.Value <> DateTime.MinValue) Then
                objValue = a_user.ValidTo
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ValidTo"), DbType.DateTime, objValue)

            If (a_user.CreatedBy.HasValue) Then
                objValue = a_user.CreatedBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            If (a_user.CreatedOn.HasValue AndAlso a_user.CreatedOn.Value <> DateTime.MinValue) Then
                objValue = a_user.CreatedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If (a_user.LastModifyBy.HasValue) Then
                objValue = a_user.LastModifyBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, objValue)

            If (a_user.LastModifiedOn.HasValue AndAlso a_user.LastModifiedOn.Value <> DateTime.MinValue) Then
                objValue = a_user.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            If (a_user.IsPassWhileTransaction.HasValue) Then
                objValue = a_user.IsPassWhileTransaction
            Else
                objValue = DBNull.Value
            End If

            ' Boolean flags go in only when HasValue is true; otherwise the column receives NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("IsPassWhileTransaction"), DbType.Boolean, objValue)

            If (a_user.IsSelfAuthorisationAllowed.HasValue) Then
                objValue = a_user.IsSelfAuthorisationAllowed
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsSelfAuthorisationAllowed"), DbType.Boolean, objValue)

            If (a_user.CCODLimit.HasValue) Then
                objValue = a_user.CCODLimit
            Else
                objValue = DBNull.Value
            End If

            ' CCODLimit is sent as a Decimal, and a missing value becomes NULL, like the other
            ' nullable columns.
            db.AddInParameter(dbCommand, db.BuildParameterName("CCODLimit"), DbType.Decimal, objValue)

            ' Without a transaction, the database object opens and uses its own connection for
            ' this call. With a transaction, the command runs on that transaction's connection, so
            ' it sees and joins the caller's uncommitted work.
            Try
                If (Transaction Is Nothing) Then
                    ' CDec converts the boxed scope_identity result to Decimal before it is stored
                    ' in the ByRef key.
                    UserId = CDec(db.ExecuteScalar(dbCommand))
                Else
                    UserId = CDec(db.ExecuteScalar(dbCommand, Transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. Closing the
                ' connection of a caller's transaction would stop the caller's later commands on
                ' it. The Nothing check covers a command that never had a connection attached.
                If Transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User) As Integer
            ' A Nothing criteria means the WHERE clause is keyed on a_user.UserId, so that
            ' property must hold the key of the row to change.
            Return a_UserDalc.Update(a_user, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the database with transaction.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction) As Integer
            ' Key-based update enlisted in the caller's transaction. The caller commits or rolls
            ' back.
            Return a_UserDalc.Update(a_user, Nothing, Transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the database with transaction.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based update in the caller's transaction, using the named connection string to
            ' create the database object.
            Return a_UserDalc.Update(a_user, Nothing, Transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates the records matching the criteria in the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User, ByVal criteria As String) As Integer
            ' The criteria text is appended verbatim after WHERE. In that case a_user.UserId is
            ' ignored, and every row matching the criteria receives the same SET values.
            Return a_UserDalc.Update(a_user, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates the records matching the criteria in the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based update on the named connection, with no transaction.
            Return a_UserDalc.Update(a_user, criteria, Nothing, connectionStringName)
        End Function


        ''' <summary>
        ''' Updates the records matching the criteria in the database with transaction.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Update(ByVal a_user As a_User, ByVal criteria As String, ByVal Transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction, on the default connection.
            Return a_UserDalc.Update(a_user, criteria, Transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Updates a record in the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
		Public Shared Function Update(ByVal a_user As a_User, ByVal criteria As String, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			' The connection is chosen the same way as in Insert: an empty name means
			' ConfigManager.ConnectionStringName, otherwise the named entry.
			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim rowsAffected As Integer
            ' The SET list is built only from properties that carry a value, so unset properties
            ' leave their columns unchanged. Example: if only Status = 2 and LastModifiedOn are
            ' set, the text becomes "update a_User set Status = @Status, LastModifiedOn =
            ' @LastModifiedOn  where  UserId = @UserId".
            Dim sqlQuery As New StringBuilder()

            If (Not (a_user.LoginName) Is Nothing) Then
                ' A comma is written only when an assignment is already in the builder, so the
                ' first assignment has no leading separator. The "update a_User set " prefix is
                ' added later so it does not affect this check.
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LoginName = {0}", db.BuildParameterName("LoginName"))
            End If
            If (Not (a_user.Password) Is Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Password = {0}", db.BuildParameterName("Password"))
            End If
            If (a_user.OrgElementId.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
            If (a_user.OrgElementDepartmentId.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
            End If
            If (a_user.EmployeeId.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If (a_user.Status.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If (a_user.Level.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Level = {0}", db.BuildParameterName("Level"))
            End If
            ' Unlike Insert, date fields here are tested only with HasValue. A DateTime.MinValue
            ' value still produces a SET clause, and its parameter is then sent as NULL further
            ' down. This is how a caller clears a date column.
            If (a_user.ValidFrom.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ValidFrom = {0}", db.BuildParameterName("ValidFrom"))
            End If
            If (a_user.ValidTo.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ValidTo = {0}", db.BuildParameterName("ValidTo"))
            End If
            If (a_user.CreatedBy.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (a_user.CreatedOn.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (a_user.LastModifyBy.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If (a_user.LastModifiedOn.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If (a_user.IsPassWhileTransaction.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("IsPassWhileTransaction = {0}", db.BuildParameterName("IsPassWhileTransaction"))
            End If
            If (a_user.IsSelfAuthorisationAllowed.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("IsSelfAuthorisationAllowed = {0}", db.BuildParameterName("IsSelfAuthorisationAllowed"))
            End If
            If (a_user.CCODLimit.HasValue) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CCODLimit = {0}", db.BuildParameterName("CCODLimit"))
            End If


            ' If no property carried a value, there is nothing to set. The method returns 0
            ' without contacting the database, which looks the same as "no rows matched".
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' An empty criteria selects the single row by key through a parameter. Otherwise the
            ' caller's text becomes the WHERE clause as-is.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat("  where  UserId = {0}", db.BuildParameterName("UserId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The prefix is inserted at position 0 only after the SET list and WHERE clause are
			' complete.
			sqlQuery.Insert(0, "update a_User set ")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Each condition in this block must mirror the matching condition in the SET-list
            ' block above. A placeholder without a parameter, or a parameter without a
            ' placeholder, makes the command fail or misbehave.
            If (Not (a_user.LoginName) Is Nothing) Then
                ' LoginName and Password have no NULL sentinel. Any value other than Nothing,
                ' including an empty string or empty array, is written as given.
                db.AddInParameter(dbCommand, db.BuildParameterName("LoginName"), DbType.String, a_user.LoginName)
            End If
            If (Not (a_user.Password) Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.Binary, a_user.Password)
            End If
            If (a_user.OrgElementId.HasValue) Then
                ' Int32.MinValue is the sentinel for "set this column to NULL". For example,
                ' EmployeeId = Int32.MinValue keeps "EmployeeId = @EmployeeId" in the SET list but
                ' binds DBNull. Any other value, including 0, is written unchanged.
                If (a_user.OrgElementId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, a_user.OrgElementId)
                End If
            End If
            If (a_user.OrgElementDepartmentId.HasValue) Then
                If (a_user.OrgElementDepartmentId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, a_user.OrgElementDepartmentId)
                End If
            End If
            If (a_user.EmployeeId.HasValue) Then
                If (a_user.EmployeeId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, a_user.EmployeeId)
                End If
            End If
            If (a_user.Status.HasValue) Then
                If (a_user.Status.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, a_user.Status)
                End If
            End If
            If (a_user.Level.HasValue) Then
                If (a_user.Level.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Level"), DbType.Int32, a_user.Level)
                End If
            End If
            If (a_user.ValidFrom.HasValue) Then
                ' DateTime.MinValue binds NULL here, matching the way Insert stores that value as
                ' NULL.
                If (a_user.ValidFrom.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValidFrom"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValidFrom"), DbType.DateTime, a_user.ValidFrom)
                End If
            End If
            If (a_user.ValidTo.HasValue) Then
                If (a_user.ValidTo.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValidTo"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValidTo"), DbType.DateTime, a_user.ValidTo)
                End If
            End If
            If (a_user.CreatedBy.HasValue) Then
                If (a_user.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_user.CreatedBy)
                End If
            End If
            If (a_user.CreatedOn.HasValue) Then
                If (a_user.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_user.CreatedOn)
                End If
            End If
            If (a_user.LastModifyBy.HasValue) Then
                If (a_user.LastModifyBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_user.LastModifyBy)
                End If
            End If
            If (a_user.LastModifiedOn.HasValue) Then
                If (a_user.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_user.LastModifiedOn)
                End If
            End If
            ' Boolean flags have no sentinel. When HasValue is true the column gets True or False,
            ' so this method cannot set these columns to NULL.
            If (a_user.IsPassWhileTransaction.HasValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsPassWhileTransaction"), DbType.Boolean, a_user.IsPassWhileTransaction)
            End If
            If (a_user.IsSelfAuthorisationAllowed.HasValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsSelfAuthorisationAllowed"), DbType.Boolean, a_user.IsSelfAuthorisationAllowed)
            End If
            If (a_user.CCODLimit.HasValue) Then
                ' Decimal.MinValue is the NULL sentinel for CCODLimit, in the same way
                ' Int32.MinValue is for the integer columns.
                If (a_user.CCODLimit.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCODLimit"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCODLimit"), DbType.Decimal, a_user.CCODLimit)
                End If
            End If
            ' The key parameter is added only when the WHERE clause uses the key placeholder. With
            ' criteria no parameter is added for it, so the criteria must be complete SQL text.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, a_user.UserId)
            End If

            ' ExecuteNonQuery returns the number of rows changed. This is 0 when nothing matched
            ' and can exceed 1 when the criteria matches several rows.
            Try
                If (Transaction Is Nothing) Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, Transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this method opened for itself is closed; a
                ' transaction's connection is left open for the caller.
                If Transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            ' This value is the count the summary describes as success when greater than 0.
            Return rowsAffected

        End Function

        ''' <summary>
        ''' Deletes a record from the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal a_user As a_User) As Integer
            ' A key-based delete reads only a_user.UserId. All other properties of the object are
            ' ignored.
            Return a_UserDalc.Delete(a_user, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the database with transaction.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction, on the default connection.
            Return a_UserDalc.Delete(a_user, Nothing, Transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the database with transaction.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal a_user As a_User, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based delete inside the caller's transaction, with the database created from the
            ' named connection string.
            Return a_UserDalc.Delete(a_user, Nothing, Transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the database.
        ''' </summary>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' a_user is passed as Nothing, so criteria must be non-empty. With empty criteria the
            ' full overload takes the key path and reads a_user.UserId.
            Return a_UserDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the database.
        ''' </summary>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based delete on the named connection, without a transaction.
            Return a_UserDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records matching the criteria from the database with transaction.
        ''' </summary>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal Transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria-based delete in the caller's transaction, on the default connection.
            Return a_UserDalc.Delete(Nothing, criteria, Transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the database.
        ''' </summary>
		''' <param name="a_user">The a_User object</param>
        ''' <returns>An integer indicating either success (greater than 0) or failure (less than or equal 0).</returns>
        Public Shared Function Delete(ByVal a_user As a_User, ByVal criteria As String, ByVal Transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' The connection is chosen exactly as in Insert and Update.
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim rowsAffected As Integer
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from a_User")

            ' A WHERE clause is always appended. Either the key placeholder is used or the
            ' caller's criteria text is inserted verbatim.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat(" where UserId =  {0}", db.BuildParameterName("UserId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' The key parameter is added under the same condition that wrote its placeholder, so
            ' the text and the parameters stay in step.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, a_user.UserId)
            End If

            ' Transaction handling matches Update: the caller's transaction is used when given,
            ' otherwise the database object runs the command on its own connection.
            Try
                If (Transaction Is Nothing) Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, Transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only a connection owned by this call is closed; a transaction's connection stays
                ' open for the caller.
                If Transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

			' This is the number of rows removed. A criteria delete can remove many rows, and 0
			' means nothing matched.
			Return rowsAffected

		End Function


        ''' <summary>
        ''' Empty criteria returns every row in the table. Any other criteria text is appended after
        ''' " where " unchanged. The select uses *, and BuildList reads columns by name, so column
        ''' order does not matter, but every column BuildList reads must be present.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_User)

            Dim db As Database
            Dim sqlQuery As String

            sqlQuery = "select * from a_User"

            If (Not (String.IsNullOrEmpty(criteria))) Then
                sqlQuery &= " where " & criteria
            End If

            ' Same connection selection as the write methods: an empty name means the configured
            ' default.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try

                ' The reader is created from plain command text with no parameters. It stays open
                ' until the Finally block below.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList consumes every row before Return completes, so closing the reader in
                ' Finally never cuts the list short.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The IsClosed check avoids a second Close. The Nothing check covers an
                ' ExecuteReader call that threw before a reader existed.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns all rows from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of a_User)
             Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Filters with the given criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_User)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' The key is formatted into the criteria text. For userid 42 the query becomes "select *
        ''' from a_User where UserId = 42". Only the first row of the result is returned.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal userid As Decimal, ByVal connectionStringName As String) As a_User
            Dim _a_UserList As List(Of a_User)

            _a_UserList = Retrieve(String.Format("UserId = {0}", userid), connectionStringName)

            ' A missing key returns Nothing rather than throwing, so callers must check for
            ' Nothing.
            If _a_UserList.Count = 0 Then
                Return Nothing
            Else
                Return _a_UserList(0)
            End If

        End Function

        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal userid As Decimal) As a_User
            Return RetrieveByKey(userid, String.Empty)
        End Function


        ''' <summary>
        ''' Maps each reader row to a new a_User by column name. A DBNull value is skipped, so that
        ''' property keeps its default on the new object (for example, an empty Nullable). Each
        ''' CType or DirectCast requires a compatible stored value type: UserId must be Decimal and
        ''' Password a byte array.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of a_User)

            Dim _a_UserList As New List(Of a_User)
            Dim _a_User As a_User

            ' Each Read advances one row and each row gets its own a_User instance, so the objects
            ' in the list share no state.
            While dataReader.Read
                _a_User = New a_User()

                ' Reading a column name that does not exist throws, so every name used below must
                ' match the select * result.
                If (Not IsDBNull(dataReader("UserId"))) Then
                    _a_User.UserId = CType(dataReader("UserId"), Decimal)
                End If
                If (Not IsDBNull(dataReader("LoginName"))) Then
                    _a_User.LoginName = CType(dataReader("LoginName"), String)
                End If
                If (Not IsDBNull(dataReader("Password"))) Then
                    ' DirectCast does not convert; the value must already be a Byte array, which
                    ' is what a binary column returns.
                    _a_User.Password = DirectCast(dataReader("Password"), Byte())
                End If
                If (Not IsDBNull(dataReader("OrgElementId"))) Then
                    _a_User.OrgElementId = CType(dataReader("OrgElementId"), Integer)
                End If
                If (Not IsDBNull(dataReader("OrgElementDepartmentId"))) Then
                    _a_User.OrgElementDepartmentId = CType(dataReader("OrgElementDepartmentId"), Integer)
                End If
                If (Not IsDBNull(dataReader("EmployeeId"))) Then
                    _a_User.EmployeeId = CType(dataReader("EmployeeId"), Integer)
                End If
                If (Not IsDBNull(dataReader("Status"))) Then
                    _a_User.Status = CType(dataReader("Status"), Integer)
                End If
                If (Not IsDBNull(dataReader("Level"))) Then
                    _a_User.Level = CType(dataReader("Level"), Integer)
                End If
                If (Not IsDBNull(dataReader("ValidFrom"))) Then
                    ' Dates are read back unchanged. A NULL date stays an empty Nullable here,
                    ' rather than the DateTime.MinValue sentinel that Update uses to write NULL.
                    _a_User.ValidFrom = CType(dataReader("ValidFrom"), DateTime)
                End If
                If (Not IsDBNull(dataReader("ValidTo"))) Then
                    _a_User.ValidTo = CType(dataReader("ValidTo"), DateTime)
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    _a_User.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    _a_User.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If (Not IsDBNull(dataReader("LastModifyBy"))) Then
                    _a_User.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    _a_User.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                If (Not IsDBNull(dataReader("IsPassWhileTransaction"))) Then
                    _a_User.IsPassWhileTransaction = CType(dataReader("IsPassWhileTransaction"), Boolean)
                End If
                If (Not IsDBNull(dataReader("IsSelfAuthorisationAllowed"))) Then
                    _a_User.IsSelfAuthorisationAllowed = CType(dataReader("IsSelfAuthorisationAllowed"), Boolean)
                End If
                If (Not IsDBNull(dataReader("CCODLimit"))) Then
                    _a_User.CCODLimit = CType(dataReader("CCODLimit"), Decimal)
                End If

                ' The object is added only after all 17 columns have been read.
                _a_UserList.Add(_a_User)
            End While

            Return _a_UserList
        End Function



		''' <summary>
		''' This method based on the DataTable fill Object List
		''' </summary>
		''' <param name="dt">DataTable</param>
		''' <returns>List(Of a_User)</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_User)

			' An empty table returns Nothing, not an empty list, so callers must check for Nothing
			' before using Count.
			If dt.Rows.Count = 0 Then Return Nothing

			Dim _a_UserList As New List(Of a_User)
			Dim _a_User As New a_User()
			' The property list comes from the a_User type once and is reused for every row.
			Dim properties As System.Reflection.PropertyInfo() = _a_User.GetType().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				Dim drow As DataRow = dt.Rows(i)
				_a_User = New a_User()

				' Every public property of a_User must have a same-named column in the table. The
				' DataRow indexer throws for a missing column name. Values are assigned as stored,
				' so a column's type must fit its property; for example, an Int32 column can fill
				' a Nullable(Of Integer) property.
				For Each prop As System.Reflection.PropertyInfo In properties
					If drow(prop.Name) Is DBNull.Value Then
						' DBNull becomes Nothing, which leaves a Nullable property without a value
						' and a reference property set to Nothing.
						prop.SetValue(_a_User, Nothing, Nothing)
					Else
						prop.SetValue(_a_User, drow(prop.Name), Nothing)
					End If
				Next

				' A fresh object was created for this row above, so each list entry is
				' independent.
				_a_UserList.Add(_a_User)
			Next

			_a_User = Nothing

			properties = Nothing

			Return _a_UserList

		End Function

		''' <summary>
		''' This method building the DataTable from a collaction of object List
		''' </summary>
		''' <param name="a_userList">List(Of a_User)</param>
		''' <returns>DataTable</returns>
		Public Shared Function ToDataTable(ByVal a_userList As List(Of a_User)) As DataTable

			' An empty list returns Nothing rather than a table with columns and no rows.
			If a_userList.Count = 0 Then Return Nothing

			Dim _a_User As a_User
			Dim row As DataRow
			' Columns are taken from the runtime type of the first element, and every later
			' element is read with the same property list.
			Dim properties As System.Reflection.PropertyInfo() = a_userList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			Dim i As Int32 = 0

			While i < properties.Length
				Dim [property] As System.Reflection.PropertyInfo = properties(i)

				' DataColumn cannot use Nullable(Of T) directly, so the inner type name is cut out
				' of the generic type's text. For example, "System.Nullable`1[System.Int32]"
				' becomes "[System.Int32]" after Substring, then "System.Int32" after removing the
				' brackets. Type.GetType is then called case-insensitively, and returns Nothing
				' instead of throwing when the name is not found.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic property types such as String, or Byte arrays, are used as the
					' column type as they are.
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))

				End If
                i += 1
			End While

			i = 0
			' One row is produced per object, with the columns filled in the same property order
			' that created them.
			While i < a_userList.Count
				_a_User = a_userList(i)

				row = dt.NewRow()
				For Each [property] As System.Reflection.PropertyInfo In properties
					' A Nullable property without a value reads back as Nothing, so both empty
					' nullables and Nothing references are stored as DBNull.
					If [property].GetValue(_a_User, Nothing) Is Nothing Then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(_a_User, Nothing)
					End If

				Next
				' Each row is added only after every property has been copied into it.
				dt.Rows.Add(row)
				i += 1
			End While

			row = Nothing

			properties = Nothing

			' The result has one column per public property of a_User and one row per list
			' element, in list order.
			Return dt

		End Function
    End Class
End Namespace
