Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Shared, stateless data-access methods that insert, update, delete and read rows of the
''' b_LoginPolicy table. Each operation has one full overload that does the work, and the shorter
''' overloads forward to it with Nothing, String.Empty or 0. ApplicableDate acts as the row key
''' whenever no criteria text is given.
''' </summary>
Public Class b_LoginPolicyDalc

#Region "b_LoginPolicy Insert Method's"

    ''' <summary>
    ''' The overloads without a LoginPolicyId argument pass the literal 0 as the ByRef argument, so
    ''' the new identity value is computed but thrown away; callers who need the generated id must
    ''' use an overload that takes LoginPolicyId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy)
        Insert(b_loginpolicy, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal connectionStringName As String)
        Insert(b_loginpolicy, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' LoginPolicyId is passed ByRef through to the full overload, so after the call the caller's
    ''' variable holds the identity generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByRef LoginPolicyId As Integer)
        Insert(b_loginpolicy, Nothing, String.Empty, LoginPolicyId)
    End Sub

    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal connectionStringName As String, ByRef LoginPolicyId As Integer)
        Insert(b_loginpolicy, Nothing, connectionStringName, LoginPolicyId)
    End Sub

    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction, ByRef LoginPolicyId As Integer)
        Insert(b_loginpolicy, transaction, String.Empty, LoginPolicyId)
    End Sub

    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_loginpolicy, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction)
        Insert(b_loginpolicy, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds one parameterised INSERT batch, runs it with ExecuteScalar and writes the generated
    ''' identity into LoginPolicyId. A null transaction runs on a connection the Database opens
    ''' itself; a non-null one runs inside the caller's transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoginPolicyId As Integer)


        'Get instance of the database from Enterprise Lib. factory class
        Dim db As Database
        ' An empty or Nothing connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Every method in this class picks its database this
        ' way.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        'Create a SqlCommand

        Dim sbSqlQuery As New StringBuilder()
        sbSqlQuery.Append("insert into b_LoginPolicy(")
        ' LoginPolicyId is not in the column list, so the database supplies it. The order of these
        ' columns must match the order of the placeholders appended below, because the VALUES list
        ' is matched by position.
        sbSqlQuery.Append("[ApplicableDate], [MaximumLoginAttempt], [PassExpiryDays], [PassExpiryAlertDays], [PassMinLength], [PassMaxLength], [UserNameMinLength], [UserNameMaxLength], [IsPasswordSmallChar], [IsPasswordCapitalChar], [IsPasswordNumericChar], [IsPasswordSpecialChar]")
        sbSqlQuery.Append(") values( ")
        sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("ApplicableDate"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("MaximumLoginAttempt"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassExpiryDays"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassExpiryAlertDays"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassMinLength"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassMaxLength"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("UserNameMinLength"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("UserNameMaxLength"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsPasswordSmallChar"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsPasswordCapitalChar"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsPasswordNumericChar"))
        sbSqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsPasswordSpecialChar"))
        sbSqlQuery.Append(")")
        ' Appending scope_identity() to the same batch makes the command's scalar result the
        ' identity of the row just inserted in this scope, which is how ExecuteScalar below
        ' obtains the new id.
        sbSqlQuery.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

        Dim objValue As Object
        ' Each Nullable property without a value is sent as DBNull, so an unset field becomes NULL
        ' in the new row. Unlike Update, Insert gives Int32.MinValue no special meaning and stores
        ' it as a number.
        If b_loginpolicy.ApplicableDate.HasValue Then
            objValue = b_loginpolicy.ApplicableDate
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, objValue)


        If b_loginpolicy.MaximumLoginAttempt.HasValue Then
            objValue = b_loginpolicy.MaximumLoginAttempt
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MaximumLoginAttempt"), DbType.Int32, objValue)


        If b_loginpolicy.PassExpiryDays.HasValue Then
            objValue = b_loginpolicy.PassExpiryDays
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassExpiryDays"), DbType.Int32, objValue)


        If b_loginpolicy.PassExpiryAlertDays.HasValue Then
            objValue = b_loginpolicy.PassExpiryAlertDays
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassExpiryAlertDays"), DbType.Int32, objValue)


        If b_loginpolicy.PassMinLength.HasValue Then
            objValue = b_loginpolicy.PassMinLength
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassMinLength"), DbType.Int32, objValue)


        If b_loginpolicy.PassMaxLength.HasValue Then
            objValue = b_loginpolicy.PassMaxLength
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassMaxLength"), DbType.Int32, objValue)


        If b_loginpolicy.UserNameMinLength.HasValue Then
            objValue = b_loginpolicy.UserNameMinLength
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("UserNameMinLength"), DbType.Int32, objValue)


        If b_loginpolicy.UserNameMaxLength.HasValue Then
            objValue = b_loginpolicy.UserNameMaxLength
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("UserNameMaxLength"), DbType.Int32, objValue)


        If b_loginpolicy.IsPasswordSmallChar.HasValue Then
            objValue = b_loginpolicy.IsPasswordSmallChar
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsPasswordSmallChar"), DbType.Boolean, objValue)


        If b_loginpolicy.IsPasswordCapitalChar.HasValue Then
            objValue = b_loginpolicy.IsPasswordCapitalChar
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsPasswordCapitalChar"), DbType.Boolean, objValue)


        If b_loginpolicy.IsPasswordNumericChar.HasValue Then
            objValue = b_loginpolicy.IsPasswordNumericChar
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsPasswordNumericChar"), DbType.Boolean, objValue)


        If b_loginpolicy.IsPasswordSpecialChar.HasValue Then
            objValue = b_loginpolicy.IsPasswordSpecialChar
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsPasswordSpecialChar"), DbType.Boolean, objValue)

        Try
            If (transaction Is Nothing) Then
                ' scope_identity() returns a numeric(38,0) value, so CInt converts it to Integer
                ' before it is stored in the ByRef argument.
                LoginPolicyId = CInt(db.ExecuteScalar(cmd))
            Else
                LoginPolicyId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Close connection if it was created here
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                ' The connection is closed only when no transaction was given. With a transaction,
                ' the connection belongs to the caller and must stay open until the caller commits
                ' or rolls back.
                cmd.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "b_LoginPolicy Update Method's"

    ''' <summary>
    ''' Overloads without criteria pass Nothing, so the full overload updates the row whose
    ''' ApplicableDate equals the entity's ApplicableDate.
    ''' </summary>
    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy) As Integer
        Return Update(b_loginpolicy, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction) As Integer
        Return Update(b_loginpolicy, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_loginpolicy, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal criteria As String) As Integer
        Return Update(b_loginpolicy, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_loginpolicy, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_loginpolicy, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update method built on based on composite primary key(s) or the specified condition.
    ''' </summary>
    ''' <param name="b_loginpolicy"></param>
    ''' <param name="criteria">specified condition to execute update operation</param>
    ''' <param name="transaction">Transaction object to execute this operation</param>
    ''' <param name="connectionStringName">Connection String from the configuration file</param>
    ''' <returns>integer</returns>
    Public Shared Function Update(ByVal b_loginpolicy As b_LoginPolicy, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        ' Get the database from Enterprise Library factory.
        Dim db As Database
        ' Returns the number of rows affected, or 0 without touching the database when the entity
        ' has no values to set.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        ' Create a SqlCommand with statement.
        Dim sbSqlQuery As New StringBuilder()
        ' The SET list holds only properties that have a value, so a property left as Nothing
        ' keeps its current column value. The comma is added only when the builder already holds
        ' text. For example, with only MaximumLoginAttempt and PassMinLength set, the list becomes
        ' "MaximumLoginAttempt = p1, PassMinLength = p2", where p1 and p2 are the provider's
        ' parameter names. ApplicableDate is never in the SET list because it identifies the row.
        If b_loginpolicy.MaximumLoginAttempt.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("MaximumLoginAttempt = {0}", db.BuildParameterName("MaximumLoginAttempt"))
        End If
        If b_loginpolicy.PassExpiryDays.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("PassExpiryDays = {0}", db.BuildParameterName("PassExpiryDays"))
        End If
        If b_loginpolicy.PassExpiryAlertDays.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("PassExpiryAlertDays = {0}", db.BuildParameterName("PassExpiryAlertDays"))
        End If
        If b_loginpolicy.PassMinLength.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("PassMinLength = {0}", db.BuildParameterName("PassMinLength"))
        End If
        If b_loginpolicy.PassMaxLength.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("PassMaxLength = {0}", db.BuildParameterName("PassMaxLength"))
        End If
        If b_loginpolicy.UserNameMinLength.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("UserNameMinLength = {0}", db.BuildParameterName("UserNameMinLength"))
        End If
        If b_loginpolicy.UserNameMaxLength.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("UserNameMaxLength = {0}", db.BuildParameterName("UserNameMaxLength"))
        End If
        If b_loginpolicy.IsPasswordSmallChar.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("IsPasswordSmallChar = {0}", db.BuildParameterName("IsPasswordSmallChar"))
        End If
        If b_loginpolicy.IsPasswordCapitalChar.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("IsPasswordCapitalChar = {0}", db.BuildParameterName("IsPasswordCapitalChar"))
        End If
        If b_loginpolicy.IsPasswordNumericChar.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("IsPasswordNumericChar = {0}", db.BuildParameterName("IsPasswordNumericChar"))
        End If
        If b_loginpolicy.IsPasswordSpecialChar.HasValue Then
            If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
                sbSqlQuery.Append(", ")
            End If

            sbSqlQuery.AppendFormat("IsPasswordSpecialChar = {0}", db.BuildParameterName("IsPasswordSpecialChar"))
        End If

        ' An empty SET list would give invalid SQL, so the method returns 0 rows affected instead
        ' of running a command.
        If sbSqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria the row is matched by ApplicableDate. Its parameter is added further
        ' down under the same IsNullOrEmpty test, so the placeholder and the parameter always
        ' appear together.
        If [String].IsNullOrEmpty(criteria) Then
            sbSqlQuery.AppendFormat("  where  ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
        Else
            ' Criteria is appended as raw SQL text without parameters, so any values inside it
            ' must already be formatted as SQL literals by the caller.
            sbSqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' "update ... set" is prepended only after the SET list is complete, because the
        ' empty-builder test above relies on the builder holding nothing but SET items.
        sbSqlQuery.Insert(0, "update b_LoginPolicy set ")
        cmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

        ' Each parameter is added under the same HasValue test that added its placeholder, so
        ' every placeholder gets exactly one parameter. Int32.MinValue is a marker meaning "set
        ' this column to NULL": for example, PassExpiryDays = Int32.MinValue produces
        ' "PassExpiryDays = @p" bound to DBNull, while a PassExpiryDays of Nothing leaves the
        ' column out entirely.
        If b_loginpolicy.MaximumLoginAttempt.HasValue Then
            If b_loginpolicy.MaximumLoginAttempt.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("MaximumLoginAttempt"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("MaximumLoginAttempt"), DbType.Int32, b_loginpolicy.MaximumLoginAttempt)
            End If
        End If
        If b_loginpolicy.PassExpiryDays.HasValue Then
            If b_loginpolicy.PassExpiryDays.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassExpiryDays"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassExpiryDays"), DbType.Int32, b_loginpolicy.PassExpiryDays)
            End If
        End If
        If b_loginpolicy.PassExpiryAlertDays.HasValue Then
            If b_loginpolicy.PassExpiryAlertDays.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassExpiryAlertDays"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassExpiryAlertDays"), DbType.Int32, b_loginpolicy.PassExpiryAlertDays)
            End If
        End If
        If b_loginpolicy.PassMinLength.HasValue Then
            If b_loginpolicy.PassMinLength.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassMinLength"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassMinLength"), DbType.Int32, b_loginpolicy.PassMinLength)
            End If
        End If
        If b_loginpolicy.PassMaxLength.HasValue Then
            If b_loginpolicy.PassMaxLength.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassMaxLength"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassMaxLength"), DbType.Int32, b_loginpolicy.PassMaxLength)
            End If
        End If
        If b_loginpolicy.UserNameMinLength.HasValue Then
            If b_loginpolicy.UserNameMinLength.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("UserNameMinLength"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("UserNameMinLength"), DbType.Int32, b_loginpolicy.UserNameMinLength)
            End If
        End If
        If b_loginpolicy.UserNameMaxLength.HasValue Then
            If b_loginpolicy.UserNameMaxLength.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("UserNameMaxLength"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("UserNameMaxLength"), DbType.Int32, b_loginpolicy.UserNameMaxLength)
            End If
        End If
        ' The Boolean columns have no NULL marker, so Update can set them to True or False but
        ' cannot clear them to NULL.
        If b_loginpolicy.IsPasswordSmallChar.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("IsPasswordSmallChar"), DbType.Boolean, b_loginpolicy.IsPasswordSmallChar)
        End If
        If b_loginpolicy.IsPasswordCapitalChar.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("IsPasswordCapitalChar"), DbType.Boolean, b_loginpolicy.IsPasswordCapitalChar)
        End If
        If b_loginpolicy.IsPasswordNumericChar.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("IsPasswordNumericChar"), DbType.Boolean, b_loginpolicy.IsPasswordNumericChar)
        End If
        If b_loginpolicy.IsPasswordSpecialChar.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("IsPasswordSpecialChar"), DbType.Boolean, b_loginpolicy.IsPasswordSpecialChar)
        End If

        If [String].IsNullOrEmpty(criteria) Then
            ' Only the key path binds ApplicableDate. With criteria given, the where clause
            ' contains no ApplicableDate placeholder, so this parameter is not needed.
            db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, b_loginpolicy.ApplicableDate)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed. This is 0 when
                ' the key or criteria matched nothing, and it can be more than 1 when criteria
                ' matches several rows.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "b_LoginPolicy Delete Method's"

    ''' <summary>
    ''' These overloads pass Nothing as criteria, so the row to delete is identified by the entity's
    ''' ApplicableDate.
    ''' </summary>
    Public Shared Function Delete(ByVal b_loginpolicy As b_LoginPolicy) As Integer
        Return Delete(b_loginpolicy, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_loginpolicy, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal b_loginpolicy As b_LoginPolicy, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_loginpolicy, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing for the entity, so criteria must be non-empty. With empty
    ''' criteria, the full overload takes the key path and reads ApplicableDate from the Nothing
    ''' entity.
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
    ''' Delete method built on based on composite primary key(s) or the specified condition.
    ''' </summary>
    ''' <param name="b_loginpolicy">Uses Primary key to execute delete operation</param>
    ''' <param name="criteria">specified condition to execute delete operation</param>
    ''' <param name="connectionStringName">Connection String from the configuration file</param>
    ''' <param name="transaction">Transaction object to execute this operation</param>
    ''' <returns>integer</returns>
    Public Shared Function Delete(ByVal b_loginpolicy As b_LoginPolicy, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        ' Get instance of the database from Enterprise Lib. factory class
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        ' Create a SqlCommand
        Dim sbSqlQuery As New StringBuilder()

        sbSqlQuery.AppendFormat("delete from b_LoginPolicy")
        ' With no criteria, only rows whose ApplicableDate equals the entity's value are deleted.
        ' Otherwise the raw criteria text becomes the where clause, and it can match any number of
        ' rows.
        If [String].IsNullOrEmpty(criteria) Then
            sbSqlQuery.AppendFormat(" where ApplicableDate =  {0}", db.BuildParameterName("ApplicableDate"))
        Else
            sbSqlQuery.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

        If [String].IsNullOrEmpty(criteria) Then
            ' The ApplicableDate parameter is bound only on the key path, matching the placeholder
            ' added above under the same test.
            db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, b_loginpolicy.ApplicableDate)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted. As in Insert and Update, the connection is
                ' closed afterwards only when the call was not part of the caller's transaction.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "b_LoginPolicy Retrieve Method's"

    ''' <summary>
    ''' Retrieves the records from the b_loginpolicy table that match the specified condition
    ''' </summary>
    ''' <param name="criteria">specified condition to filter the records</param>
    ''' <param name="connectionStringName">connection string specifing the database to connect to</param>
    ''' <returns>List of b_LoginPolicy objects</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_LoginPolicy)

        ' Create instance of Database class from EntLib.
        Dim db As Database

        ' Selects every column so that BuildList can read each field by name. Empty criteria
        ' returns the whole table, and non-empty criteria is appended as raw SQL text.
        Dim sqlCommand As String = "select * from b_LoginPolicy"

        If Not [String].IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' BuildList reads the reader to its end before Retrieve returns, so the reader does
            ' not outlive this call.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, so it is released even when BuildList throws while
            ' reading a row.
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' With no criteria and the default connection, this returns every row of the table, or an
    ''' empty list if the table has none.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_LoginPolicy)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_LoginPolicy)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the b_loginpolicy table by combining the columns which comprise the primary key
    ''' </summary>
    ''' <param name="applicabledate">member of the composite primary key</param>
    ''' <returns>b_LoginPolicy object</returns>
    Public Shared Function RetrieveByKey(ByVal applicabledate As DateTime) As b_LoginPolicy
        ' Looks up the policy with the given ApplicableDate on the configured default connection.
        Return RetrieveByKey(applicabledate, String.Empty)
    End Function
    ''' <summary>
    ''' Retrieves a record from the b_loginpolicy table by combining the columns which comprise the primary key
    ''' </summary>
    ''' <param name="applicabledate">member of the composite primary key</param>
    ''' <param name="connectionStringName">connection string specifing the database to connect to</param>
    ''' <returns>b_LoginPolicy object</returns>
    Public Shared Function RetrieveByKey(ByVal applicabledate As DateTime, ByVal connectionStringName As String) As b_LoginPolicy

        ' The date is written as a quoted text literal with millisecond precision and invariant
        ' culture. This keeps the digits and separators the same whatever the thread culture is,
        ' and a stored value equal to the argument down to the millisecond will match.
        Dim collection As List(Of b_LoginPolicy) = Retrieve([String].Format(System.Globalization.CultureInfo.InvariantCulture, "ApplicableDate = '{0:yyyy-MM-ddTHH:mm:ss.fff}'", applicabledate), connectionStringName)

        ' Returns Nothing when no row matches. When several rows share the same ApplicableDate,
        ' only the first one the reader returned is used.
        If collection.Count = 0 Then
            Return Nothing
        Else
            Return collection(0)
        End If
    End Function

#End Region

#Region "b_LoginPolicy Helper Method's"

    ''' <summary>
    ''' Iterate thru the data reader to build the list of entities and return the collection object
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns>b_LoginPolicy list.</returns>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_LoginPolicy)

        ' Returns an empty list, never Nothing, when the reader has no rows.
        Dim objList As New List(Of b_LoginPolicy)

        While dataReader.Read()
            Dim loginPolicy As New b_LoginPolicy()


            ' A DBNull column leaves the matching property at its default, so the entity shows the
            ' same "no value" state that Insert and Update turn into NULL or skip.
            If (Not IsDBNull(dataReader("LoginPolicyId"))) Then
                loginPolicy.LoginPolicyId = DirectCast(dataReader("LoginPolicyId"), Integer)
            End If

            If (Not IsDBNull(dataReader("ApplicableDate"))) Then
                ' DirectCast requires the reader to return exactly the target type: DateTime here,
                ' Integer for the int columns and Boolean for the bit columns. A column of any
                ' other SQL type fails with an InvalidCastException.
                loginPolicy.ApplicableDate = DirectCast(dataReader("ApplicableDate"), DateTime)
            End If

            If (Not IsDBNull(dataReader("MaximumLoginAttempt"))) Then
                loginPolicy.MaximumLoginAttempt = DirectCast(dataReader("MaximumLoginAttempt"), Integer)
            End If

            If (Not IsDBNull(dataReader("PassExpiryDays"))) Then
                loginPolicy.PassExpiryDays = DirectCast(dataReader("PassExpiryDays"), Integer)
            End If

            If (Not IsDBNull(dataReader("PassExpiryAlertDays"))) Then
                loginPolicy.PassExpiryAlertDays = DirectCast(dataReader("PassExpiryAlertDays"), Integer)
            End If

            If (Not IsDBNull(dataReader("PassMinLength"))) Then
                loginPolicy.PassMinLength = DirectCast(dataReader("PassMinLength"), Integer)
            End If

            If (Not IsDBNull(dataReader("PassMaxLength"))) Then
                loginPolicy.PassMaxLength = DirectCast(dataReader("PassMaxLength"), Integer)
            End If

            If (Not IsDBNull(dataReader("UserNameMinLength"))) Then
                loginPolicy.UserNameMinLength = DirectCast(dataReader("UserNameMinLength"), Integer)
            End If

            If (Not IsDBNull(dataReader("UserNameMaxLength"))) Then
                loginPolicy.UserNameMaxLength = DirectCast(dataReader("UserNameMaxLength"), Integer)
            End If

            If (Not IsDBNull(dataReader("IsPasswordSmallChar"))) Then
                loginPolicy.IsPasswordSmallChar = DirectCast(dataReader("IsPasswordSmallChar"), Boolean)
            End If

            If (Not IsDBNull(dataReader("IsPasswordCapitalChar"))) Then
                loginPolicy.IsPasswordCapitalChar = DirectCast(dataReader("IsPasswordCapitalChar"), Boolean)
            End If

            If (Not IsDBNull(dataReader("IsPasswordNumericChar"))) Then
                loginPolicy.IsPasswordNumericChar = DirectCast(dataReader("IsPasswordNumericChar"), Boolean)
            End If

            If (Not IsDBNull(dataReader("IsPasswordSpecialChar"))) Then
                loginPolicy.IsPasswordSpecialChar = DirectCast(dataReader("IsPasswordSpecialChar"), Boolean)
            End If

            ' Each row gets its own new b_LoginPolicy instance, so the entities in the list share
            ' no state.
            objList.Add(loginPolicy)

        End While

        Return objList

    End Function
    ''' <summary>
    ''' Converts the DataTable to list of Entity Objects
    ''' </summary>
    ''' <param name="dt">DataTable resultset</param>
    ''' <returns>List of b_LoginPolicy instance</returns> 
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_LoginPolicy)
        ' Maps rows to entities by reflection, matching each public property to the column of the
        ' same name. Every property name must exist as a column in dt, or the row indexer throws.
        Dim b_loginpolicyList As List(Of b_LoginPolicy)
        Dim loginPolicy As b_LoginPolicy
        ' Returns Nothing for a table with no rows. BuildList returns an empty list instead, so
        ' callers must check for Nothing here.
        If dt.Rows.Count = 0 Then Return Nothing
        b_loginpolicyList = New List(Of b_LoginPolicy)()
        Dim dr As DataRow
        Dim iRowsCount As Integer = dt.Rows.Count
        Dim iCounter As Integer = 0
        loginPolicy = New b_LoginPolicy()
        ' The property list is read once from a temporary instance and reused for every row, since
        ' all rows map to the same type.
        Dim props As System.Reflection.PropertyInfo() = loginPolicy.[GetType]().GetProperties()
        While iCounter < iRowsCount
            dr = dt.Rows(iCounter)
            loginPolicy = New b_LoginPolicy()

            For Each pinfo As System.Reflection.PropertyInfo In props
                ' A DBNull cell is turned into Nothing, which leaves a Nullable property without a
                ' value.
                If dr(pinfo.Name) Is DBNull.Value Then
                    pinfo.SetValue(loginPolicy, Nothing, Nothing)
                Else
                    ' The cell value is assigned as it is, so the column's data type must be
                    ' assignable to the property's type. For example, an Int32 cell suits an
                    ' Integer? property, but an Int64 cell would fail.
                    pinfo.SetValue(loginPolicy, dr(pinfo.Name), Nothing)
                End If
            Next
            b_loginpolicyList.Add(loginPolicy)
            iCounter += 1
        End While

        loginPolicy = Nothing
        props = Nothing

        Return b_loginpolicyList
    End Function

    Public Shared Function ToDataTable(ByVal b_loginpolicyList As List(Of b_LoginPolicy)) As DataTable
        ' Returns Nothing for an empty list. The column set comes from the first item's runtime
        ' type, so every item is expected to have that same type.
        If b_loginpolicyList.Count = 0 Then Return Nothing
        Dim props As System.Reflection.PropertyInfo() = b_loginpolicyList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        For Each pinfo As System.Reflection.PropertyInfo In props
            If pinfo.PropertyType.IsGenericType Then
                ' DataColumn cannot have a Nullable type, so the underlying type is taken from the
                ' type's name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
                ' stripped of its brackets, leaving "System.Int32", which Type.GetType resolves
                ' case-insensitively without throwing.
                dt.Columns.Add(New DataColumn(pinfo.Name, Type.[GetType](pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
            End If
        Next

        Dim dr As DataRow
        Dim loginPolicy As b_LoginPolicy
        For i As Integer = 0 To b_loginpolicyList.Count - 1
            loginPolicy = b_loginpolicyList(i)
            dr = dt.NewRow()

            For Each pinfo As System.Reflection.PropertyInfo In props
                ' A property that returns Nothing, such as a Nullable with no value, is stored as
                ' DBNull, since DataRow cells use DBNull to mean "no value". This is the reverse
                ' of the mapping in ToListOfObjects.
                If pinfo.GetValue(loginPolicy, Nothing) Is Nothing Then
                    dr(pinfo.Name) = DBNull.Value
                Else
                    dr(pinfo.Name) = pinfo.GetValue(loginPolicy, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table corresponds to item i of the
            ' input list.
            dt.Rows.Add(dr)
        Next

        dr = Nothing
        props = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
