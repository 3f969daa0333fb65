Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
	''' <summary>
	''' a_UserRightsHistoryDalc
	''' </summary>
    Public Class a_UserRightsHistoryDalc
#Region "Insert"
        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory)
            ' Every shorter Insert overload forwards to the four-argument version; this local only
            ' receives the generated key, which is then dropped, so callers who need the new id
            ' must use an overload that takes it ByRef.
            Dim UserRightsHistoryId As Integer = 0
            ' Passing String.Empty rather than a name makes the full overload fall back to the
            ' default connection string from ConfigManager.
            Insert(a_userrightshistory, Nothing, String.Empty, UserRightsHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal connectionStringName As String)
            Dim UserRightsHistoryId As Integer = 0
            Insert(a_userrightshistory, Nothing, connectionStringName, UserRightsHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="UserRightsHistoryId">This is an OutPut parameter</param>        
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByRef UserRightsHistoryId As Integer)
            ' The caller's variable is passed straight through ByRef, so after a successful insert
            ' it holds the identity value read back by the full overload.
            Insert(a_userrightshistory, Nothing, String.Empty, UserRightsHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="UserRightsHistoryId">This is an OutPut parameter</param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal connectionStringName As String, ByRef UserRightsHistoryId As Integer)
            Insert(a_userrightshistory, Nothing, connectionStringName, UserRightsHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="UserRightsHistoryId">This is an OutPut parameter</param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction, ByRef UserRightsHistoryId As Integer)
            ' A transaction is handed on unchanged, and the command then runs on that
            ' transaction's connection, which this class leaves open.
            Insert(a_userrightshistory, transaction, String.Empty, UserRightsHistoryId)
        End Sub
        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim UserRightsHistoryId As Integer = 0
            Insert(a_userrightshistory, transaction, connectionStringName, UserRightsHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction)
            Dim UserRightsHistoryId As Integer = 0
            Insert(a_userrightshistory, transaction, String.Empty, UserRightsHistoryId)
        End Sub
        ''' <summary>
        ''' This method inserts a record into the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="UserRightsHistoryId">This is an OutPut parameter</param>
        Public Shared Sub Insert(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UserRightsHistoryId As Integer)
            ' The same choice appears in every full method: an empty or Nothing
            ' connectionStringName selects ConfigManager.ConnectionStringName, any other value is
            ' given to the Enterprise Library DatabaseFactory as the configured connection string
            ' name.
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _dbcmd As DbCommand
            Dim sqlCmd As New StringBuilder

            ' All eight data columns are always listed, so a property left as Nothing is written
            ' as NULL rather than left to a column default; UserRightsHistoryId is absent because
            ' the database generates it.
            sqlCmd.Append("insert into a_UserRightsHistory(")
			sqlCmd.Append("[UserId], [RoleId], [MenuId], [IsRevoked], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so on SQL Server "UserId"
			' becomes "@UserId"; the same call is used again when each parameter is added, keeping
			' the placeholder and the parameter name identical.
			sqlCmd.AppendFormat("{0}", _db.BuildParameterName("UserId"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("RoleId"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("MenuId"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("IsRevoked"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("LastModifyBy"))
			sqlCmd.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")
            ' Appending "select scope_identity()" to the same batch makes the statement return the
            ' identity value produced by this insert, which ExecuteScalar reads as the first
            ' column of the first row.
            sqlCmd.Append(" select scope_identity()")

            _dbcmd = _db.GetSqlStringCommand(sqlCmd.ToString())
            ' Each value goes in as Object so that either the property value or DBNull.Value can
            ' be passed to AddInParameter; a property that is Nothing is sent as NULL.
            Dim genValueUserId As Object
            If (Not a_userrightshistory.UserId Is Nothing) Then
                genValueUserId = a_userrightshistory.UserId
            Else
                genValueUserId = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("UserId"), DbType.Int32, genValueUserId)
			Dim genValueRoleId As Object
            If (Not a_userrightshistory.RoleId Is Nothing) Then
                genValueRoleId = a_userrightshistory.RoleId
            Else
                genValueRoleId = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("RoleId"), DbType.Int32, genValueRoleId)
			Dim genValueMenuId As Object
            If (Not a_userrightshistory.MenuId Is Nothing) Then
                genValueMenuId = a_userrightshistory.MenuId
            Else
                genValueMenuId = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("MenuId"), DbType.Int32, genValueMenuId)
			Dim genValueIsRevoked As Object
            If (Not a_userrightshistory.IsRevoked Is Nothing) Then
                genValueIsRevoked = a_userrightshistory.IsRevoked
            Else
                genValueIsRevoked = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("IsRevoked"), DbType.Boolean, genValueIsRevoked)
			Dim genValueCreatedBy As Object
            If (Not a_userrightshistory.CreatedBy Is Nothing) Then
                genValueCreatedBy = a_userrightshistory.CreatedBy
            Else
                genValueCreatedBy = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, genValueCreatedBy)
			Dim genValueCreatedOn As Object
            ' For the two date columns, DateTime.MinValue is also treated as unset and stored as
            ' NULL, so an entity whose CreatedOn was never assigned a real date yields NULL rather
            ' than year 1. The integer columns have no such check here, so Int32.MinValue is
            ' inserted as written.
            If (Not a_userrightshistory.CreatedOn Is Nothing AndAlso a_userrightshistory.CreatedOn.Value <> DateTime.MinValue) Then
                genValueCreatedOn = a_userrightshistory.CreatedOn
            Else
                genValueCreatedOn = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, genValueCreatedOn)
			Dim genValueLastModifyBy As Object
            If (Not a_userrightshistory.LastModifyBy Is Nothing) Then
                genValueLastModifyBy = a_userrightshistory.LastModifyBy
            Else
                genValueLastModifyBy = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifyBy"), DbType.Int32, genValueLastModifyBy)
			Dim genValueLastModifiedOn As Object
            If (Not a_userrightshistory.LastModifiedOn Is Nothing AndAlso a_userrightshistory.LastModifiedOn.Value <> DateTime.MinValue) Then
                genValueLastModifiedOn = a_userrightshistory.LastModifiedOn
            Else
                genValueLastModifiedOn = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, genValueLastModifiedOn)

            ' ExecuteScalar is called with the transaction only when one is given; otherwise the
            ' command runs on a connection the Database object opens itself.
            Try
                If transaction Is Nothing Then
                    ' The identity value comes back from scope_identity as a decimal, and CType
                    ' converts it to Integer for the ByRef output.
                    UserRightsHistoryId = CType(_db.ExecuteScalar(_dbcmd), Integer)
                Else
                    UserRightsHistoryId = CType(_db.ExecuteScalar(_dbcmd, transaction), Integer)
                End If
            Catch ex As Exception
                'Bubble up the error
                Throw ex
            Finally
                ' Release resources
                If (transaction Is Nothing) AndAlso (Not (_dbcmd.Connection) Is Nothing) AndAlso (_dbcmd.Connection.State = ConnectionState.Open) Then
                    ' Close connection only if it is not involved in a transaction
                    _dbcmd.Connection.Close()
                End If
            End Try
        End Sub
#End Region

#Region "Update"
        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory) As Integer
            ' Update overloads that take no criteria pass Nothing, so the full method updates by
            ' primary key using the entity's UserRightsHistoryId.
            Return Update(a_userrightshistory, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction) As Integer
            Return Update(a_userrightshistory, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(a_userrightshistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal criteria As String) As Integer
            ' With a criteria string, the update applies to every row that matches it, not only to
            ' the entity's own key, so one call can change many rows.
            Return Update(a_userrightshistory, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(a_userrightshistory, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates  a record in the a_UserRightsHistory table
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(a_userrightshistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the a_UserRightsHistory table
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="transaction"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
           
            ' The full Update builds only the SET list first, then the WHERE clause, then prepends
            ' the "update ... set" keyword once it knows there is something to set.
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _dbcmd As DbCommand

            ' Only properties that are not Nothing enter the SET list, so Nothing means "leave
            ' this column as it is", unlike Insert, where Nothing means NULL.
            Dim sqlCmd As New StringBuilder
            If (Not a_userrightshistory.UserId Is Nothing) Then
                ' The builder is still empty before the first assignment, so checking its text
                ' decides whether a comma separator is needed; for example, UserId and IsRevoked
                ' set give "UserId = @UserId, IsRevoked = @IsRevoked".
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("UserId = {0}", _db.BuildParameterName("UserId"))
            End If
            If (Not a_userrightshistory.RoleId Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("RoleId = {0}", _db.BuildParameterName("RoleId"))
            End If
            If (Not a_userrightshistory.MenuId Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("MenuId = {0}", _db.BuildParameterName("MenuId"))
            End If
            If (Not a_userrightshistory.IsRevoked Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("IsRevoked = {0}", _db.BuildParameterName("IsRevoked"))
            End If
            If (Not a_userrightshistory.CreatedBy Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))
            End If
            If (Not a_userrightshistory.CreatedOn Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))
            End If
            If (Not a_userrightshistory.LastModifyBy Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("LastModifyBy = {0}", _db.BuildParameterName("LastModifyBy"))
            End If
            If (Not a_userrightshistory.LastModifiedOn Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                    sqlCmd.Append(", ")
                End If

                sqlCmd.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))
            End If

            ' If every property is Nothing there is nothing to set, so the method returns 0 rows
            ' affected without opening a connection or running any SQL.
            If sqlCmd.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is chosen by the key parameter, which is added at the end
            ' of the parameter list.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  UserRightsHistoryId = {0}", _db.BuildParameterName("UserRightsHistoryId"))
            Else
                ' The criteria text is inserted verbatim as the WHERE clause, and no parameters
                ' are added for it, so it must be a complete condition with its values written
                ' into it.
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If
            ' Prepending here completes the statement; with only IsRevoked set and no criteria, it
            ' becomes "update a_UserRightsHistory set IsRevoked = @IsRevoked  where
            ' UserRightsHistoryId = @UserRightsHistoryId".
            sqlCmd.Insert(0, "update a_UserRightsHistory set ")

            ' Parameters are added below under exactly the same conditions as their SET clauses
            ' above, so each placeholder in the text has a matching parameter and no extra ones
            ' are added.
            _dbcmd = _db.GetSqlStringCommand(sqlCmd.ToString())
            If (Not a_userrightshistory.UserId Is Nothing) Then
                ' In Update, Int32.MinValue is the way to clear a column: a property holding that
                ' value is sent as NULL, while Nothing leaves the column untouched. So, for
                ' example, RoleId = Int32.MinValue writes NULL to RoleId.
                If (a_userrightshistory.UserId = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("UserId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("UserId"), DbType.Int32, a_userrightshistory.UserId)
                End If
            End If
            If (Not a_userrightshistory.RoleId Is Nothing) Then
                If (a_userrightshistory.RoleId = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("RoleId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("RoleId"), DbType.Int32, a_userrightshistory.RoleId)
                End If
            End If
            If (Not a_userrightshistory.MenuId Is Nothing) Then
                If (a_userrightshistory.MenuId = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("MenuId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("MenuId"), DbType.Int32, a_userrightshistory.MenuId)
                End If
            End If
            ' IsRevoked has no clearing value, so through Update it can only be set to True or
            ' False, never back to NULL.
            If (Not a_userrightshistory.IsRevoked Is Nothing) Then
                _db.AddInParameter(_dbcmd, _db.BuildParameterName("IsRevoked"), DbType.Boolean, a_userrightshistory.IsRevoked)
            End If
            If (Not a_userrightshistory.CreatedBy Is Nothing) Then
                If (a_userrightshistory.CreatedBy = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, a_userrightshistory.CreatedBy)
                End If
            End If
            ' DateTime.MinValue plays the same clearing role for the two date columns, mirroring
            ' the MinValue check Insert uses for them.
            If (Not a_userrightshistory.CreatedOn Is Nothing) Then
                If (a_userrightshistory.CreatedOn = DateTime.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, a_userrightshistory.CreatedOn)
                End If
            End If
            If (Not a_userrightshistory.LastModifyBy Is Nothing) Then
                If (a_userrightshistory.LastModifyBy = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifyBy"), DbType.Int32, a_userrightshistory.LastModifyBy)
                End If
            End If
            If (Not a_userrightshistory.LastModifiedOn Is Nothing) Then
                If (a_userrightshistory.LastModifiedOn = DateTime.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_userrightshistory.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only when no criteria was given, matching the WHERE
            ' clause chosen earlier.
            If (String.IsNullOrEmpty(criteria)) Then _db.AddInParameter(_dbcmd, _db.BuildParameterName("UserRightsHistoryId"), DbType.Int32, a_userrightshistory.UserRightsHistoryId)

            ' ExecuteNonQuery returns the number of rows the UPDATE touched, which becomes the
            ' method's result; 0 means no row matched the key or criteria.
            Try
                If transaction Is Nothing Then
                    Return _db.ExecuteNonQuery(_dbcmd)
                Else
                    Return _db.ExecuteNonQuery(_dbcmd, transaction)
                End If
            Catch ex As Exception
                'Bubble up the error
                Throw ex
            Finally
                ' Release resources
                If (transaction Is Nothing) AndAlso (Not (_dbcmd.Connection) Is Nothing) AndAlso (_dbcmd.Connection.State = ConnectionState.Open) Then
                    ' Close connection only if it is not involved in a transaction
                    _dbcmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Delete"
        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        Public Shared Function Delete(ByVal a_userrightshistory As Model.a_UserRightsHistory) As Integer
            ' Deleting by entity uses only its UserRightsHistoryId; no other property is read.
            Return Delete(a_userrightshistory, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction) As Integer
            Return Delete(a_userrightshistory, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(a_userrightshistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="criteria"></param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' These criteria-only overloads pass Nothing for the entity, so they depend on a
            ' non-empty criteria; with an empty one the full method reads the key from the entity,
            ' which would then be Nothing.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the a_UserRightsHistory table.
        ''' </summary>
        ''' <param name="a_userrightshistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal a_userrightshistory As Model.a_UserRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' The full Delete removes either the single row whose key matches the entity or every
            ' row matching the criteria text. With no criteria it always restricts by key, so it
            ' never builds a bare "delete from" without a WHERE clause.
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim _dbcmd As DbCommand

            Dim sqlCmd As New StringBuilder
            sqlCmd.AppendFormat("delete from a_UserRightsHistory")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCmd.AppendFormat(" where UserRightsHistoryId =  {0}", _db.BuildParameterName("UserRightsHistoryId"))
            Else
                ' As in Update, the criteria is copied into the statement as written, and no
                ' parameters are bound for it.
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If
            _dbcmd = _db.GetSqlStringCommand(sqlCmd.ToString())
            ' The entity's key is bound only in the key-based case; for example, an entity with
            ' UserRightsHistoryId 7 deletes only the row where UserRightsHistoryId = 7.
            If (String.IsNullOrEmpty(criteria)) Then _db.AddInParameter(_dbcmd, _db.BuildParameterName("UserRightsHistoryId"), DbType.Int32, a_userrightshistory.UserRightsHistoryId)
            Try
                If transaction Is Nothing Then
                    ' The returned count is the number of rows deleted, so 0 shows that nothing
                    ' matched.
                    Return _db.ExecuteNonQuery(_dbcmd)
                Else
                    Return _db.ExecuteNonQuery(_dbcmd, transaction)
                End If
            Catch ex As Exception
                'Bubble up the error
                Throw ex
            Finally
                ' Release resources
                If (transaction Is Nothing) AndAlso (Not (_dbcmd.Connection) Is Nothing) AndAlso (_dbcmd.Connection.State = ConnectionState.Open) Then
                    ' Close connection only if it is not involved in a transaction
                    _dbcmd.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' This method returns a  list of objects of type Model.a_UserRightsHistory
        ''' </summary>
        ''' <param name="connectionStringName"></param>
        ''' <param name="criteria"></param>
        ''' <returns>A list of Model.a_UserRightsHistory Objects</returns>       
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.a_UserRightsHistory)
            ' Every read goes through this method: it builds a "select *" query, runs it through a
            ' data reader, and hands the reader to BuildList to turn each row into an entity.
            Dim _db As Database
            Dim _dr As DbDataReader
            ' Selecting every column is what BuildList relies on, since it reads each column by
            ' name and would fail on a column missing from the result.
            Dim sqlCmd As String = "select * from a_UserRightsHistory"
            ' An empty criteria leaves the query unfiltered, returning the whole table; otherwise
            ' the text follows " where " unchanged.
            If (Not String.IsNullOrEmpty(criteria)) Then sqlCmd += " where " + criteria

            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            _dr = Nothing
            Try
                ' ExecuteReader with CommandType.Text runs the SQL string directly; the cast gives
                ' the DbDataReader that BuildList expects.
                _dr = CType(_db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)

                ' BuildList reads every row before the Finally block closes the reader, so the
                ' returned list is complete and does not depend on the open reader.
                Return BuildList(_dr)
            Catch ex As Exception
                'Bubble up the error
                Throw ex
            Finally
                ' The reader is closed whether BuildList succeeds or throws; the Nothing check
                ' covers the case where ExecuteReader itself failed.
                If Not _dr Is Nothing Then
                    If Not _dr.IsClosed Then
                        _dr.Close()
                    End If
                End If
            End Try
        End Function
        ''' <summary>
        ''' This method returns a  list of objects of type Model.a_UserRightsHistory
        ''' </summary>        
        ''' <returns>A list of Model.a_UserRightsHistory Objects</returns>
        Public Shared Function Retrieve() As List(Of Model.a_UserRightsHistory)
            ' String.Empty for both arguments gives all rows, read through the default connection.
            Dim allList As List(Of Model.a_UserRightsHistory) = Retrieve(String.Empty, String.Empty)
            Return allList
        End Function

        ''' <summary>
        ''' This method returns a  list of objects of type Model.a_UserRightsHistory
        ''' </summary>
        ''' <param name="criteria">Criteria</param>
        ''' <returns>A list of Model.a_UserRightsHistory Objects</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.a_UserRightsHistory)
            Dim allList As List(Of Model.a_UserRightsHistory) = Retrieve(criteria, String.Empty)
            Return allList
        End Function

        ''' <summary>
        ''' This method will return a single instance of Model.a_UserRightsHistory  based on the key passed to it
        ''' </summary>
        ''' <param name="userrightshistoryid">Primary Key</param>
        ''' <param name="connectionStringName"></param>
        ''' <returns>An instance of Model.a_UserRightsHistory</returns>
        Public Shared Function RetrieveByKey(ByVal userrightshistoryid As Integer, ByVal connectionStringName As String) As Model.a_UserRightsHistory
            ' The integer key is formatted into the criteria text, so for key 42 the query becomes
            ' "select * from a_UserRightsHistory where UserRightsHistoryId = 42".
            Dim list As List(Of Model.a_UserRightsHistory) = Retrieve(String.Format("UserRightsHistoryId = {0}", userrightshistoryid), connectionStringName)

            ' No matching row gives Nothing rather than an exception, so callers must check the
            ' result for Nothing.
            If list.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is returned; with the key as the filter, at most one row is
            ' expected.
            Return list(0)
        End Function

        ''' <summary>
        ''' This method will return a single instance of Model.a_UserRightsHistory  based on the key passed to it
        ''' </summary>
        ''' <param name="userrightshistoryid">Primary Key</param>
        ''' <returns>An instance of Model.a_UserRightsHistory</returns>
        Public Shared Function RetrieveByKey(ByVal userrightshistoryid As Integer) As Model.a_UserRightsHistory
            ' Uses the default connection by passing String.Empty as the connection string name.
            Dim list As Model.a_UserRightsHistory = RetrieveByKey(userrightshistoryid, String.Empty)
            Return list
        End Function

#End Region

#Region "Function BuildList"
        ''' <summary>
        ''' This private method is used to loop through the data within the specified DataReader 
        ''' and return a list of specific objects.
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns>List of objects of type Model.a_UserRightsHistory </returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.a_UserRightsHistory)
            ' Rows are mapped by column name, in reader order, into new entities; the list is
            ' empty, not Nothing, when the query returns no rows.
            Dim objList As New List(Of Model.a_UserRightsHistory)
            Dim tempDto As Model.a_UserRightsHistory
            ' Each Read call moves to the next row and returns False after the last, which ends
            ' the loop.
            While dataReader.Read()
                tempDto = New Model.a_UserRightsHistory

                ' A column holding DBNull is skipped, so that property keeps whatever a new
                ' Model.a_UserRightsHistory starts with.
                If Not (IsDBNull(dataReader("UserRightsHistoryId"))) Then tempDto.UserRightsHistoryId = CType(dataReader("UserRightsHistoryId"), Integer)
if Not (IsDBNull(dataReader("UserId"))) Then tempDto.UserId = CType(dataReader("UserId"), Integer)
if Not (IsDBNull(dataReader("RoleId"))) Then tempDto.RoleId = CType(dataReader("RoleId"), Integer)
if Not (IsDBNull(dataReader("MenuId"))) Then tempDto.MenuId = CType(dataReader("MenuId"), Integer)
' IsRevoked is read as Boolean, matching the DbType.Boolean used when it is written in Insert and
' Update.
if Not (IsDBNull(dataReader("IsRevoked"))) Then tempDto.IsRevoked = CType(dataReader("IsRevoked"), Boolean)
if Not (IsDBNull(dataReader("CreatedBy"))) Then tempDto.CreatedBy = CType(dataReader("CreatedBy"), Integer)
' Both date columns are converted to DateTime; a NULL date stays unassigned rather than becoming
' DateTime.MinValue.
if Not (IsDBNull(dataReader("CreatedOn"))) Then tempDto.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
if Not (IsDBNull(dataReader("LastModifyBy"))) Then tempDto.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
if Not (IsDBNull(dataReader("LastModifiedOn"))) Then tempDto.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                ' A fresh entity is created for each row, so the entities in the list never share
                ' state.
                objList.Add(tempDto)
            End While
            Return objList
        End Function


#End Region

#Region "To List Of Objects"
        ''' <summary>
        ''' This method returns a list of Objects from the DataTable provided
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.a_UserRightsHistory)
            ' An empty table gives Nothing, not an empty list; this differs from BuildList, so
            ' callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim objList As New List(Of Model.a_UserRightsHistory)
            Dim MyA_UserRightsHistory As New Model.a_UserRightsHistory
            ' The property list is read once from a sample instance and reused for every row,
            ' since all rows map to the same type.
            Dim properties As PropertyInfo() = MyA_UserRightsHistory.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim _rows As DataRow = dt.Rows(i)
                MyA_UserRightsHistory = New Model.a_UserRightsHistory
                For Each pi As PropertyInfo In properties
                    ' Every public property must have a column of the same name in the table,
                    ' because the row is indexed by each property's name.
                    If _rows(pi.Name) Is DBNull.Value Then
                        pi.SetValue(MyA_UserRightsHistory, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, without conversion, so each
                        ' column's type must be assignable to its property; an Int32 column fits
                        ' an Integer or nullable Integer property.
                        pi.SetValue(MyA_UserRightsHistory, _rows(pi.Name), Nothing)
                    End If
                Next
                objList.Add(MyA_UserRightsHistory)
            Next
            MyA_UserRightsHistory = Nothing
            properties = Nothing

            Return objList
        End Function
#End Region

#Region "To DataTable"
        ''' <summary>
        ''' This method returns a DataTable from the list of Model.a_UserRightsHistory Objects provided
        ''' </summary>
        ''' <param name="a_userrightshistoryList"></param>
        ''' <returns></returns>
        Public Shared Function ToDataTable(ByVal a_userrightshistoryList As List(Of Model.a_UserRightsHistory)) As DataTable
            ' An empty list gives Nothing rather than an empty table, since the column layout is
            ' taken from the first element.
            If a_userrightshistoryList.Count = 0 Then
                Return Nothing
            End If

            Dim MyA_UserRightsHistory As Model.a_UserRightsHistory
            Dim dr As DataRow
            ' Columns come from the runtime type of the first element, one per public property, in
            ' the order GetProperties returns them.
            Dim properties As PropertyInfo() = a_userrightshistoryList(0).[GetType]().GetProperties()
            Dim dtReturn As New DataTable
            For i As Integer = 0 To properties.Length - 1
                Dim pi As PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so generic property types are reduced to
                ' their type argument by name before the column is created.
                If pi.PropertyType.IsGenericType Then
                    ' For a property of type Nullable(Of Integer), ToString gives
                    ' "System.Nullable`1[System.Int32]". The text from "[" on, with brackets
                    ' removed, is "System.Int32", which Type.GetType resolves without throwing and
                    ' ignoring case.
                    dtReturn.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dtReturn.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next
            ' Each entity becomes one row, and every property is copied into the column of the
            ' same name.
            For Each MyA_UserRightsHistory In a_userrightshistoryList
                dr = dtReturn.NewRow()
                For Each pi As PropertyInfo In properties
                    ' Properties that are Nothing are stored as DBNull.Value, because a DataRow
                    ' uses DBNull, not Nothing, for a missing value.
                    If pi.GetValue(MyA_UserRightsHistory, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(MyA_UserRightsHistory, Nothing)
                    End If
                Next
                ' The row is only part of the table once it is added; NewRow alone gives it the
                ' table's schema but does not insert it.
                dtReturn.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing

            Return dtReturn
        End Function

#End Region

    End Class
End Namespace
