Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Maps b_UserLogTime objects to and from rows of the b_UserLogTime table through an Enterprise
''' Library Database, using shared methods only. Each operation has thin overloads that forward to
''' one full overload taking the entity, an optional raw where-clause, an optional transaction and
''' an optional connection string name; an empty name falls back to
''' ConfigManager.ConnectionStringName. Insert writes every column and returns the new identity,
''' while Update writes only the properties that are set and turns MinValue sentinels into NULL.
''' Retrieve reads rows through BuildList, and two reflection helpers convert between entity lists
''' and DataTables. When no transaction is passed, the methods close the command's connection
''' themselves; with a transaction, the caller keeps ownership of the connection.
''' </summary>
Public Class b_UserLogTimeDalc

#Region "Insert Method"

    ''' <summary>
    ''' Uses the default connection and no transaction, and discards the new identity, because the
    ''' literal 0 passed to the ByRef parameter is only a temporary.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime)
        'call insert method with transaction null
        Insert(b_userlogtime, Nothing, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Same as the default insert, but against the named connection string; the generated identity
    ''' is still discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal connectionStringName As String)
        'call insert method with transaction null
        Insert(b_userlogtime, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' inserts into b_userlogtime table.
    ''' </summary>
    ''' <param name="b_userlogtime">a userlogtime value.</param>
    ''' <param name="userlogtimeId">identity</param>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByRef UserLogTimeId As Integer)
        ' The identity flows back through the ByRef chain, so after the call the caller's variable
        ' holds the new UserLogTimeId.
        Insert(b_userlogtime, Nothing, String.Empty, UserLogTimeId)
    End Sub

    ''' <summary>
    ''' Named connection with no transaction; the identity is written back to the caller's variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal connectionStringName As String, ByRef UserLogTimeId As Integer)
        Insert(b_userlogtime, Nothing, connectionStringName, UserLogTimeId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the connection is left open
    ''' for the caller to commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction, ByRef UserLogTimeId As Integer)
        Insert(b_userlogtime, transaction, String.Empty, UserLogTimeId)
    End Sub

    ''' <summary>
    ''' Transaction plus named connection; the identity is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(b_userlogtime, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Transaction on the default connection; the identity is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(b_userlogtime, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds a parameterised INSERT that lists all eleven data columns, binds each property
    ''' (Nothing or a MinValue date becomes NULL), and runs it with ExecuteScalar so the same round
    ''' trip returns the identity into UserLogTimeId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef UserLogTimeId As Integer)

        Dim db As Database
        ' An empty or Nothing name selects the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase([ConfigManager].ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into b_UserLogTime(")

        ' INSERT matches values to columns by position, so this column order must stay in step
        ' with the placeholders appended below.
        sqlCommand.Append("[UserId], [SessionId], [LoginTime], [LogoutTime], [IsOffline], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [LoginInfo]")


        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, and the same call is repeated
        ' when each value is bound, so the names in the text and the parameters match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("UserId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SessionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoginTime"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LogoutTime"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsOffline"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoginInfo"))
        sqlCommand.Append(")")

        ' scope_identity returns the identity generated in this batch's scope, so ExecuteScalar
        ' yields the new row's key and not one created by a trigger or another session.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Despite its name, this variable is a scratch holder reused for every parameter value,
        ' not only the identity.
        Dim userlogtimeIdObject As Object
        ' DBNull.Value is what sends SQL NULL; an unset nullable property is mapped to it instead
        ' of passing Nothing as the parameter value.
        If b_userlogtime.UserId.HasValue Then
            userlogtimeIdObject = b_userlogtime.UserId
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        ' UserId is bound as Decimal, while the other id columns are bound as Int32; BuildList
        ' reads it back with CDec to match.
        db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, userlogtimeIdObject)
        '-------------------------------------------------------

        If Not b_userlogtime.SessionId Is Nothing Then
            userlogtimeIdObject = b_userlogtime.SessionId
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SessionId"), DbType.String, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.LoginTime.HasValue AndAlso b_userlogtime.LoginTime.Value <> DateTime.MinValue Then
            userlogtimeIdObject = b_userlogtime.LoginTime
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoginTime"), DbType.DateTime, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.LogoutTime.HasValue AndAlso b_userlogtime.LogoutTime.Value <> DateTime.MinValue Then
            userlogtimeIdObject = b_userlogtime.LogoutTime
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LogoutTime"), DbType.DateTime, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.IsOffline.HasValue Then
            userlogtimeIdObject = b_userlogtime.IsOffline
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsOffline"), DbType.Boolean, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.OrgElementId.HasValue Then
            userlogtimeIdObject = b_userlogtime.OrgElementId
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.CreatedBy.HasValue Then
            userlogtimeIdObject = b_userlogtime.CreatedBy
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.CreatedOn.HasValue AndAlso b_userlogtime.CreatedOn.Value <> DateTime.MinValue Then
            userlogtimeIdObject = b_userlogtime.CreatedOn
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.LastModifyBy.HasValue Then
            userlogtimeIdObject = b_userlogtime.LastModifyBy
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, userlogtimeIdObject)
        '-------------------------------------------------------
        If b_userlogtime.LastModifiedOn.HasValue AndAlso b_userlogtime.LastModifiedOn.Value <> DateTime.MinValue Then
            userlogtimeIdObject = b_userlogtime.LastModifiedOn
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, userlogtimeIdObject)
        '-------------------------------------------------------
        If Not b_userlogtime.LoginInfo Is Nothing Then
            userlogtimeIdObject = b_userlogtime.LoginInfo
        Else
            userlogtimeIdObject = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoginInfo"), DbType.String, userlogtimeIdObject)
        '-------------------------------------------------------

        'finally execute the query
        Try
            ' Without a transaction the library opens its own connection for the call; with one,
            ' the command runs on the transaction's connection so it commits or rolls back
            ' together with the caller's other work.
            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value that CInt converts; an identity
                ' above Int32.MaxValue would throw an OverflowException here.
                UserLogTimeId = CInt(db.ExecuteScalar(dbCommand))
            Else
                UserLogTimeId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch excep As Exception
            Throw excep
        Finally
            ' The close is limited to the no-transaction case because a transaction's connection
            ' belongs to the caller and must stay open for later commands and the commit.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region


#Region "Update Method"


    ''' <summary>
    ''' Updates by primary key on the default connection with no transaction, returning the number
    ''' of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime) As Integer
        Return Update(b_userlogtime, Nothing, Nothing, String.Empty)
    End Function
    
    
    ''' <summary>
    ''' Key-based update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(b_userlogtime, Nothing, transaction, String.Empty)
    End Function
    
    
    ''' <summary>
    ''' Key-based update inside a transaction on a named connection.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_userlogtime, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Updates every row matching criteria, a where-clause without the word "where"; the entity's
    ''' UserLogTimeId is then ignored.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal criteria As String) As Integer
        Return Update(b_userlogtime, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Criteria-based update on a named connection.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_userlogtime, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Criteria-based update inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(b_userlogtime, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Updates a record into the b_userlogtime table.
    ''' </summary>
    ''' <param name="b_userlogtime">A b_UserLogTime object.</param>
    Public Shared Function Update(ByVal b_userlogtime As b_UserLogTime, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Builds the SET list only from properties that are not Nothing, so unset properties keep
        ' their stored values; setting a property to its MinValue sentinel is how a caller clears
        ' a column to NULL.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase([ConfigManager].ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder()
        Dim dbCommand As DbCommand

        '-------------------------------------------------------
        If b_userlogtime.UserId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.SessionId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SessionId = {0}", db.BuildParameterName("SessionId"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.LoginTime IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LoginTime = {0}", db.BuildParameterName("LoginTime"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.LogoutTime IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LogoutTime = {0}", db.BuildParameterName("LogoutTime"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.IsOffline IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsOffline = {0}", db.BuildParameterName("IsOffline"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        '-------------------------------------------------------
        If b_userlogtime.LoginInfo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LoginInfo = {0}", db.BuildParameterName("LoginInfo"))
        End If
        ' When no property is set there is nothing to update, so the method returns 0 without
        ' touching the database; callers cannot tell this apart from a key that matched no row.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        '-------------------------------------------------------
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  UserLogTimeId = {0}", db.BuildParameterName("UserLogTimeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted only now because the emptiness checks above rely
        ' on the builder holding nothing but the SET pairs.
        sqlCommand.Insert(0, "update b_UserLogTime set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        '-------------------------------------------------------
        If b_userlogtime.UserId IsNot Nothing Then
            ' Decimal.MinValue is the sentinel for "clear UserId": it is sent as NULL instead of
            ' the value.
            If b_userlogtime.UserId = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, b_userlogtime.UserId)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.SessionId IsNot Nothing Then
            ' SessionId is bound as given, including an empty string.
            db.AddInParameter(dbCommand, db.BuildParameterName("SessionId"), DbType.String, b_userlogtime.SessionId)
        End If
        '-------------------------------------------------------
        If b_userlogtime.LoginTime IsNot Nothing Then
            ' DateTime.MinValue on LoginTime clears the column to NULL; any other date is written
            ' as given.
            If b_userlogtime.LoginTime = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoginTime"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoginTime"), DbType.DateTime, b_userlogtime.LoginTime)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.LogoutTime IsNot Nothing Then
            ' Same sentinel rule for LogoutTime, e.g. assigning DateTime.MinValue after a login
            ' records that there is no logout time.
            If b_userlogtime.LogoutTime = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LogoutTime"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LogoutTime"), DbType.DateTime, b_userlogtime.LogoutTime)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.IsOffline IsNot Nothing Then
            ' IsOffline has no sentinel, so this method can set it to True or False but never back
            ' to NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("IsOffline"), DbType.Boolean, b_userlogtime.IsOffline)
        End If
        '-------------------------------------------------------
        If b_userlogtime.OrgElementId IsNot Nothing Then
            ' Int32.MinValue is the sentinel that clears OrgElementId to NULL.
            If b_userlogtime.OrgElementId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_userlogtime.OrgElementId)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.CreatedBy IsNot Nothing Then
            ' Int32.MinValue clears CreatedBy to NULL.
            If b_userlogtime.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_userlogtime.CreatedBy)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.CreatedOn IsNot Nothing Then
            ' DateTime.MinValue clears CreatedOn to NULL.
            If b_userlogtime.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_userlogtime.CreatedOn)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.LastModifyBy IsNot Nothing Then
            ' Int32.MinValue clears LastModifyBy to NULL.
            If b_userlogtime.LastModifyBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_userlogtime.LastModifyBy)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.LastModifiedOn IsNot Nothing Then
            ' DateTime.MinValue clears LastModifiedOn to NULL.
            If b_userlogtime.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_userlogtime.LastModifiedOn)
            End If
        End If
        '-------------------------------------------------------
        If b_userlogtime.LoginInfo IsNot Nothing Then
            ' LoginInfo, like SessionId, has no sentinel for NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("LoginInfo"), DbType.String, b_userlogtime.LoginInfo)
        End If
        '-------------------------------------------------------

        If String.IsNullOrEmpty(criteria) Then
            ' The key parameter is bound only when the key placeholder was emitted; binding it
            ' alongside custom criteria would add an unused parameter.
            db.AddInParameter(dbCommand, db.BuildParameterName("UserLogTimeId"), DbType.Int32, b_userlogtime.UserLogTimeId)
        End If

        Dim returnValue As Integer
        Try
            ' ExecuteNonQuery returns the number of affected rows, e.g. 1 when the key matches and
            ' 0 when no row has that UserLogTimeId.
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch excep As Exception
            Throw excep
        Finally
            ' Leaves a caller's transaction connection open so the caller can still commit or roll
            ' back.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return returnValue

    End Function
#End Region


#Region "Delete Method"
    
    ''' <summary>
    ''' Deletes the row whose UserLogTimeId equals the entity's key, on the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal b_userlogtime As b_UserLogTime) As Integer
        Return Delete(b_userlogtime, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(b_userlogtime, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside a transaction on a named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal b_userlogtime As b_UserLogTime, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_userlogtime, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching criteria; the entity is Nothing, so an empty criteria here would
    ''' reach the key lookup on a Nothing entity and throw a NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete on a named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the b_userlogtime table by primary key or by criteria.
    ''' </summary>
    ''' <param name="b_userlogtime">A b_UserLogTime object.</param>
    Public Shared Function Delete(ByVal b_userlogtime As b_UserLogTime, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        ' The entity is read only for its key and only when criteria is empty; otherwise it may be
        ' Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase([ConfigManager].ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder()
        Dim dbCommand As DbCommand

        sqlCommand.AppendFormat("delete from b_UserLogTime")
        ' Empty criteria means delete by key; non-empty criteria is appended as given after "
        ' where ", so a clause that always holds removes every row.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where UserLogTimeId =  {0}", db.BuildParameterName("UserLogTimeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Binds the key only for the key form of the statement, matching the placeholder added
        ' above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("UserLogTimeId"), DbType.Int32, b_userlogtime.UserLogTimeId)
        End If

        Dim returnValue As Integer

        Try
            ' Without a transaction the library manages its own connection; with one, the delete
            ' joins the caller's unit of work.
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch excep As Exception
            Throw excep
        Finally
            ' Leaves a caller's transaction connection open for the commit or rollback.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

        ' The number of rows removed, e.g. 0 when the key does not exist.
        Return returnValue

    End Function

#End Region

#Region "Retrieve Methods"
#Region "RetrieveMethod"

    ''' <summary>
    ''' Gets the records from the b_userlogtime table that match the specified criteria.
    ''' </summary>
    ''' <param name="criteria">A where clause, or empty for all records.</param>
    ''' <param name="connectionStringName">The connection string name, or empty for the default one.</param>
    ''' <returns>A Generic Collection of b_UserLogTime instances.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_UserLogTime)
        '----------------------------------------------------------
        Dim sqlQuery As String
        ' select * is read by column name in BuildList, so column order does not matter, but every
        ' column BuildList asks for must exist in the result.
        sqlQuery = "select * from b_UserLogTime"

        '----------------------------------------------------------

        If Not String.IsNullOrEmpty(criteria) Then
            ' criteria is given without the "where" keyword, e.g. "UserId = 5" becomes "select *
            ' from b_UserLogTime where UserId = 5"; an empty criteria returns all rows.
            sqlQuery = String.Concat(sqlQuery, " where ", criteria)
        End If

        Dim db As Database
        ' An empty or Nothing name selects the configured default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase([ConfigManager].ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' Runs the query as plain text with no transaction; BuildList consumes the reader
            ' before the Finally block closes it.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            ' The Return sits inside the Try, so the Finally block still runs after every row has
            ' been read into the list.
            Return BuildList(dataReader)
        Catch excep As Exception
            Throw excep
        Finally
            ' The reader is closed only if it was opened and is still open; if ExecuteReader
            ' throws, dataReader stays Nothing and there is nothing to close.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close() : End If
        End Try
    End Function


    ''' <summary>
    ''' Returns every row on the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_UserLogTime)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Filters with criteria on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_UserLogTime)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the key filter from the integer, e.g. 42 gives "UserLogTimeId = 42", and returns the
    ''' first row of the result.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal userlogtimeid As Integer, ByVal connectionStringName As String) As b_UserLogTime
        '----------------------------------------------------------
        Dim retList As List(Of b_UserLogTime) = Retrieve(String.Format("UserLogTimeId = {0}", userlogtimeid), connectionStringName)

        ' A missing key yields Nothing, not an exception, so callers must check the result.
        If retList.Count = 0 Then
            Return Nothing
        Else
            Return retList(0)
        End If
    End Function

    ''' <summary>
    ''' Key lookup on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal userlogtimeid As Integer) As b_UserLogTime

        Return RetrieveByKey(userlogtimeid, String.Empty)

    End Function
#End Region

#Region "BuildList method"
    ''' <summary>
    ''' This method fills generic collection of b_UserLogTime with the data retrieved from the input dataReader.
    ''' </summary>
    ''' <param name="dataReader">A DbDataReader object</param>
    ''' <returns>A generic collection of b_UserLogTime instances.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_UserLogTime)
        ' Creates one entity per row, reading each column by name; a column holding DBNull is
        ' skipped, so that property keeps its default value, which is Nothing for the nullable
        ' properties.
        Dim b_userlogtimeList As New List(Of b_UserLogTime)
        While dataReader.Read()
            Dim logTime As New b_UserLogTime()

            ' UserLogTimeId is read with CInt, the same type the Update and Delete methods bind
            ' for the key.
            If Not IsDBNull(dataReader("UserLogTimeId")) Then _
 logTime.UserLogTimeId = CInt(dataReader("UserLogTimeId"))
            ' CDec matches the Decimal type used when UserId is written.
            If Not IsDBNull(dataReader("UserId")) Then _
 logTime.UserId = CDec(dataReader("UserId"))
            If Not IsDBNull(dataReader("SessionId")) Then _
 logTime.SessionId = CStr(dataReader("SessionId"))
            If Not IsDBNull(dataReader("LoginTime")) Then _
 logTime.LoginTime = CDate(dataReader("LoginTime"))
            If Not IsDBNull(dataReader("LogoutTime")) Then _
 logTime.LogoutTime = CDate(dataReader("LogoutTime"))
            If Not IsDBNull(dataReader("IsOffline")) Then _
 logTime.IsOffline = CBool(dataReader("IsOffline"))
            If Not IsDBNull(dataReader("OrgElementId")) Then _
 logTime.OrgElementId = CInt(dataReader("OrgElementId"))
            If Not IsDBNull(dataReader("CreatedBy")) Then _
 logTime.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then _
 logTime.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifyBy")) Then _
 logTime.LastModifyBy = CInt(dataReader("LastModifyBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then _
 logTime.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            If Not IsDBNull(dataReader("LoginInfo")) Then _
 logTime.LoginInfo = CStr(dataReader("LoginInfo"))

            ' Entities are added in the order the reader returns them; with no order by in the
            ' query, that order is not fixed.
            b_userlogtimeList.Add(logTime)
        End While

        Return b_userlogtimeList

    End Function
#End Region

#End Region


#Region "Custom Methods"

#Region "ToListOfEntity method"

    ''' <summary>
    ''' This method converts a datatable to List(Of b_UserLogTime).
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>List(Of b_UserLogTime)</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_UserLogTime)
        ' Set return value Nothing in case of Zero rows in the table.
        If dt.Rows.Count = 0 Then
            ' Zero rows gives Nothing, not an empty list, so callers must check for Nothing; a
            ' Nothing table throws before this check.
            Return Nothing
        End If


        Dim b_userlogtimeList As List(Of b_UserLogTime) = New List(Of b_UserLogTime)
        Dim logTime As b_UserLogTime = New b_UserLogTime()


        Dim dr As DataRow
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim propertyInfos() As System.Reflection.PropertyInfo = logTime.GetType().GetProperties()

        ' Each row gets a fresh entity; the instance created above is used only to read the
        ' property list.
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            logTime = New b_UserLogTime()
            For Each Pi As System.Reflection.PropertyInfo In propertyInfos
                ' Every public property needs a column with the same name, or the DataRow lookup
                ' throws; the value is assigned without conversion, so the column's type must fit
                ' the property, e.g. an Int32 column for an Integer? property.
                If dr(Pi.Name) Is DBNull.Value Then
                    ' A NULL cell sets the property to Nothing, which leaves a nullable property
                    ' empty.
                    Pi.SetValue(logTime, Nothing, Nothing)
                Else
                    ' Values are assigned directly through reflection, so a type that does not fit
                    ' the property makes SetValue throw.
                    Pi.SetValue(logTime, dr(Pi.Name), Nothing)
                End If
            Next

            b_userlogtimeList.Add(logTime)
        Next
        logTime = Nothing
        propertyInfos = Nothing
        Return b_userlogtimeList
    End Function
#End Region

#Region "ToDataTable method"

    ''' <summary>
    ''' This function converts List(Of b_UserLogTime) into DataTable.
    ''' </summary>
    ''' <param name="b_userlogtimeList">List(Of b_UserLogTime)</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal b_userlogtimeList As List(Of b_UserLogTime)) As DataTable
        ' Set return value Nothing in case of Zero counts in List(Of <CLASS>).
        If b_userlogtimeList.Count = 0 Then
            ' An empty list gives Nothing, not an empty table; a Nothing list throws on the Count
            ' check.
            Return Nothing
        End If


        ' Columns come from the first item's runtime type, so every item is expected to share that
        ' type's properties.
        Dim propertyInfos() As System.Reflection.PropertyInfo = b_userlogtimeList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable
        For Each Pi As System.Reflection.PropertyInfo In propertyInfos
            ' A DataColumn cannot take a Nullable type, so the inner type name is taken from the
            ' type's text, e.g. "System.Nullable`1[System.Int32]" gives "System.Int32", which
            ' Type.GetType resolves without throwing and ignoring case.
            If (Pi.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(Pi.Name, Type.GetType(Pi.PropertyType.ToString.Substring(Pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties such as String or Integer keep their own type as the
                ' column type.
                dt.Columns.Add(New DataColumn(Pi.Name, Pi.PropertyType))
            End If
        Next

        Dim dr As DataRow
        For Each logTime As b_UserLogTime In b_userlogtimeList
            ' One row per entity, filled with a value for each column.
            dr = dt.NewRow()

            For Each Pi As System.Reflection.PropertyInfo In propertyInfos
                ' A property that is Nothing is stored as DBNull.Value, so an unset nullable
                ' becomes a null cell.
                If Pi.GetValue(logTime, Nothing) Is Nothing Then
                    dr(Pi.Name) = DBNull.Value
                Else
                    dr(Pi.Name) = Pi.GetValue(logTime, Nothing)
                End If
            Next
            ' The row is added only after all of its cells have been filled.
            dt.Rows.Add(dr)

        Next

        dr = Nothing
        propertyInfos = Nothing

        ' Column order follows the order of the property list read above.
        Return dt
    End Function
#End Region

#End Region


End Class
End Namespace
