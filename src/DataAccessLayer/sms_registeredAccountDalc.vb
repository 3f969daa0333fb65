#Region "Imports"

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

''' <summary>
''' The DataAccessLayer component Class for table [sms_registeredAccount]
''' </summary>
Public Class sms_registeredAccountDalc

#Region "Insert Methods"


    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount)
        ' Passes Nothing for the ByRef id, so Visual Basic hands the full overload a temporary and
        ' the identity it reads back is discarded; an empty connection name selects the default
        ' configured connection.
        Insert(sms_registeredaccount, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal connectionStringName As String)
        ' Uses the named connection without a transaction; the generated identity is discarded as
        ' in the overload above.
        Insert(sms_registeredaccount, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table. A new record is created in the database
    ''' </summary>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByRef RegisteredAccountId As Integer)
        ' Forwards the caller's variable by reference, so after the call RegisteredAccountId holds
        ' the identity value the database generated for the new row.
        Insert(sms_registeredaccount, Nothing, String.Empty, RegisteredAccountId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table. A new record is created in the database
    ''' </summary>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal connectionStringName As String, ByRef RegisteredAccountId As Integer)
        Insert(sms_registeredaccount, Nothing, connectionStringName, RegisteredAccountId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table. A new record is created in the database
    ''' </summary>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction, ByRef RegisteredAccountId As Integer)
        ' Runs inside the caller's transaction and returns the new identity through
        ' RegisteredAccountId; the connection is left open for the rest of that transaction.
        Insert(sms_registeredaccount, transaction, String.Empty, RegisteredAccountId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table. A new record is created in the database
    ''' </summary>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(sms_registeredaccount, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction)
        Insert(sms_registeredaccount, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a record into the sms_registeredAccount table. A new record is created in the database
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Sub Insert(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RegisteredAccountId As Integer)
        ' Every other Insert overload ends here: it builds one parameterized insert over all seven
        ' writable columns, appends an identity query to the same batch, binds each property
        ' (Nothing becomes SQL NULL), and runs the batch with ExecuteScalar so the single value
        ' returned is the new key.
        Dim database As Database = Nothing

        ' Nothing and an empty string are treated alike, and both fall back to
        ' ConfigManager.ConnectionStringName. Each call creates its own Database object, so no
        ' connection state is shared between calls.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim parameterValue As Object

        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into sms_registeredAccount(")
        ' RegisteredAccountId is not in the column list because the database generates it, and it
        ' is read back afterwards.
        sqlCommand.Append("[AccountId], [MobileNo], [IsActive], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the placeholders in the text
        ' match the names later passed to AddInParameter; the two must be built the same way or
        ' the command fails at execution.
        sqlCommand.AppendFormat("{0}", database.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MobileNo"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("IsActive"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' scope_identity() runs in the same batch and scope as the insert, so ExecuteScalar
        ' returns this row's identity and not one generated by a trigger or another session. The
        ' statement therefore depends on a SQL Server database.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' All seven columns are always bound, so a property left as Nothing is written as SQL NULL
        ' rather than being omitted from the insert.
        If sms_registeredaccount.AccountId IsNot Nothing Then
            parameterValue = sms_registeredaccount.AccountId
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

        If sms_registeredaccount.MobileNo IsNot Nothing Then
            parameterValue = sms_registeredaccount.MobileNo
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("MobileNo"), DbType.String, parameterValue)

        If sms_registeredaccount.IsActive IsNot Nothing Then
            parameterValue = sms_registeredaccount.IsActive
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IsActive"), DbType.Boolean, parameterValue)

        If sms_registeredaccount.CreatedBy IsNot Nothing Then
            parameterValue = sms_registeredaccount.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

        ' DateTime.MinValue counts as unset, like Nothing, and is stored as NULL; it also lies
        ' outside the range of the SQL Server datetime type. The Int32 columns above have no such
        ' sentinel, so Int32.MinValue would be inserted as given.
        If sms_registeredaccount.CreatedOn IsNot Nothing AndAlso sms_registeredaccount.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = sms_registeredaccount.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

        If sms_registeredaccount.LastModifyBy IsNot Nothing Then
            parameterValue = sms_registeredaccount.LastModifyBy
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, parameterValue)

        If sms_registeredaccount.LastModifiedOn IsNot Nothing AndAlso sms_registeredaccount.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = sms_registeredaccount.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

        ' Without a transaction the library opens and closes its own connection for the call; with
        ' one, the command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value that CType narrows to Integer; an
                ' identity above Int32.MaxValue would overflow here.
                RegisteredAccountId = CType(database.ExecuteScalar(dbCommand), Integer)
            Else
                RegisteredAccountId = CType(database.ExecuteScalar(dbCommand, transaction), Integer)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given, so a caller's
            ' transaction keeps its connection open for later commands and for its commit or
            ' rollback.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount) As Integer
        ' With no criteria, the row is matched on the instance's RegisteredAccountId. The result
        ' is the number of rows changed, and it is 0 when no row matched or when no property was
        ' set.
        Dim result As Integer = Update(sms_registeredaccount, Nothing, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        ' Runs inside the caller's transaction and matches the row on RegisteredAccountId.
        Dim result As Integer = Update(sms_registeredaccount, Nothing, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(sms_registeredaccount, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal criteria As String) As Integer
        ' The criteria text replaces the key match, so one call can update any number of rows with
        ' the same values.
        Dim result As Integer = Update(sms_registeredaccount, criteria, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(sms_registeredaccount, criteria, Nothing, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Update(sms_registeredaccount, criteria, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the sms_registeredAccount table.
    ''' </summary>
    ''' <param name="sms_registeredaccount">A <c>sms_registeredAccount</c> instance</param>
    Public Shared Function Update(ByVal sms_registeredaccount As sms_registeredAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Every other Update overload ends here. A property left as Nothing is omitted from the
        ' SET list and keeps its stored value. Int32.MinValue and DateTime.MinValue are written as
        ' NULL, so they are the only way to clear those columns through this method.
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim rowsAffected As Integer

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        If sms_registeredaccount.AccountId IsNot Nothing Then
            ' A comma is added only when an assignment is already present. For example, with only
            ' MobileNo and IsActive set, the list becomes "MobileNo = @MobileNo, IsActive =
            ' @IsActive" with no leading comma.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
        End If

        If sms_registeredaccount.MobileNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("MobileNo = {0}", database.BuildParameterName("MobileNo"))
        End If

        If sms_registeredaccount.IsActive IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsActive = {0}", database.BuildParameterName("IsActive"))
        End If

        If sms_registeredaccount.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the SET list here, and the
        ' value is then bound as NULL further down.
        If sms_registeredaccount.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If sms_registeredaccount.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))
        End If

        If sms_registeredaccount.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing, no statement is sent and 0 is returned, the same result
        ' as an update that matched no row.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is matched by a RegisteredAccountId parameter. Otherwise the
        ' criteria string becomes the WHERE clause exactly as given, and no key parameter is
        ' bound.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  RegisteredAccountId = {0}", database.BuildParameterName("RegisteredAccountId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted only after the SET list and WHERE clause exist, because
        ' the emptiness check above must see the assignments alone.
        sqlCommand.Insert(0, "update sms_registeredAccount set ")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under the same Nothing tests used to build the SET list, so each
        ' placeholder in the text has exactly one bound parameter.
        If sms_registeredaccount.AccountId IsNot Nothing Then
            ' Int32.MinValue requests a cleared column. For example, AccountId = Int32.MinValue
            ' produces "AccountId = @AccountId" bound to DBNull.
            If sms_registeredaccount.AccountId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, sms_registeredaccount.AccountId)
            End If
        End If

        ' MobileNo and IsActive have no sentinel value, so this method can change them but cannot
        ' set them to NULL.
        If sms_registeredaccount.MobileNo IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("MobileNo"), DbType.String, sms_registeredaccount.MobileNo)
        End If

        If sms_registeredaccount.IsActive IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("IsActive"), DbType.Boolean, sms_registeredaccount.IsActive)
        End If

        If sms_registeredaccount.CreatedBy IsNot Nothing Then
            If sms_registeredaccount.CreatedBy.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, sms_registeredaccount.CreatedBy)
            End If
        End If

        If sms_registeredaccount.CreatedOn IsNot Nothing Then
            If sms_registeredaccount.CreatedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, sms_registeredaccount.CreatedOn)
            End If
        End If

        If sms_registeredaccount.LastModifyBy IsNot Nothing Then
            If sms_registeredaccount.LastModifyBy.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, sms_registeredaccount.LastModifyBy)
            End If
        End If

        If sms_registeredaccount.LastModifiedOn IsNot Nothing Then
            If sms_registeredaccount.LastModifiedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, sms_registeredaccount.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            ' The key parameter is bound only when the WHERE clause used the key placeholder,
            ' which keeps the parameter count equal to the placeholder count.
            database.AddInParameter(dbCommand, database.BuildParameterName("RegisteredAccountId"), DbType.Int32, sms_registeredaccount.RegisteredAccountId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the count of rows the statement changed, and this is the
                ' value handed back to the caller.
                rowsAffected = database.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return rowsAffected

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose RegisteredAccountId equals that of the given instance; the other
    ''' properties are ignored.
    ''' </summary>
    Public Shared Function Delete(ByVal sms_registeredaccount As sms_registeredAccount) As Integer
        Dim result As Integer = Delete(sms_registeredaccount, Nothing, Nothing, String.Empty)
        Return result

    End Function

    Public Shared Function Delete(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Delete(sms_registeredaccount, Nothing, transaction, String.Empty)
        Return result

    End Function

    Public Shared Function Delete(ByVal sms_registeredaccount As sms_registeredAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(sms_registeredaccount, Nothing, transaction, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Passes no instance, so the criteria text alone decides which rows are deleted. The result is
    ''' the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return result

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Every Delete overload ends here. It uses the same choice as Update: either match on the key
    ''' parameter taken from the instance, or use the criteria text as the WHERE clause.
    ''' </summary>
    Public Shared Function Delete(ByVal sms_registeredaccount As sms_registeredAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim rowsAffected As Integer
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from sms_registeredAccount")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where RegisteredAccountId =  {0}", database.BuildParameterName("RegisteredAccountId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' The key is read from the instance only on the key path. On the criteria path the
        ' instance may be Nothing, and it is never touched.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("RegisteredAccountId"), DbType.Int32, sms_registeredaccount.RegisteredAccountId)
        End If

        Try
            If transaction Is Nothing Then
                rowsAffected = database.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, a caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return rowsAffected

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Selects every column so that BuildList can read each field by name. The criteria text is
    ''' appended as the WHERE clause exactly as given, and when it is empty, all rows are returned.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sms_registeredAccount)
        Dim sqlCommand As String = "select * from sms_registeredAccount"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The Return inside Try still runs the Finally block, and BuildList has already read
            ' every row before the reader is closed.
            dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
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

    ''' <summary>
    ''' Returns every row from the default connection as a list, which is empty when the table has
    ''' no rows.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of sms_registeredAccount)
        Dim result As List(Of sms_registeredAccount) = Retrieve(String.Empty, String.Empty)
        Return result

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of sms_registeredAccount)
        Dim result As List(Of sms_registeredAccount) = Retrieve(criteria, String.Empty)
        Return result

    End Function
#End Region

#Region "Retrieve By Key Methods"

    Public Shared Function RetrieveByKey(ByVal registeredaccountid As Integer, ByVal connectionStringName As String) As sms_registeredAccount
        ' Builds the criteria from the integer. For example, 42 becomes "RegisteredAccountId =
        ' 42", and only the first matching row is returned, or Nothing when there is none.
        Dim result As List(Of sms_registeredAccount) = Retrieve(String.Format("RegisteredAccountId = {0}", registeredaccountid), connectionStringName)
        If result.Count = 0 Then
            Return Nothing
        Else
            Return result(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal registeredaccountid As Integer) As sms_registeredAccount
        Dim result As sms_registeredAccount = RetrieveByKey(registeredaccountid, String.Empty)
        Return result
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Reads the reader forward to its end and creates one new instance per row, in the order the
    ''' database returns them. A column that holds DBNull is skipped, so that property keeps
    ''' whatever value the parameterless constructor gave it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sms_registeredAccount)
        Dim result As List(Of sms_registeredAccount) = New List(Of sms_registeredAccount)
        Dim sms_registeredaccount As sms_registeredAccount

        Do While dataReader.Read

            sms_registeredaccount = New sms_registeredAccount

            ' Columns are looked up by name, not by position, so the column order in the table
            ' does not matter. A missing column would throw, however.
            If Not IsDBNull(dataReader("RegisteredAccountId")) Then
                sms_registeredaccount.RegisteredAccountId = CType(dataReader("RegisteredAccountId"), Integer)
            End If

            If Not IsDBNull(dataReader("AccountId")) Then
                sms_registeredaccount.AccountId = CType(dataReader("AccountId"), Integer)
            End If

            If Not IsDBNull(dataReader("MobileNo")) Then
                sms_registeredaccount.MobileNo = CType(dataReader("MobileNo"), String)
            End If

            If Not IsDBNull(dataReader("IsActive")) Then
                sms_registeredaccount.IsActive = CType(dataReader("IsActive"), Boolean)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                sms_registeredaccount.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                sms_registeredaccount.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                sms_registeredaccount.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                sms_registeredaccount.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            result.Add(sms_registeredaccount)
        Loop

        Return result
    End Function

#End Region

#Region "Typed Collection"
    ''' <summary>
    ''' ToListOfObjects
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns>All records as List of sms_registeredAccount</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.sms_registeredAccount)
        ' An empty table gives Nothing rather than an empty list, so callers must test for
        ' Nothing, unlike with Retrieve.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim sms_registeredaccountList As New List(Of Pelravia.Bank.Model.sms_registeredAccount)
        Dim sms_registeredaccount As New Pelravia.Bank.Model.sms_registeredAccount
        Dim dr As DataRow
        ' The property list is read once through reflection and reused for every row. Every public
        ' property of the model must have a column of the same name in the table, since each one
        ' is looked up through dr(prop.Name).
        Dim props As PropertyInfo() = sms_registeredaccount.GetType().GetProperties()

        Dim count As Integer = 0
        While count <= dt.Rows.Count - 1
            dr = dt.Rows(count)
            sms_registeredaccount = New Pelravia.Bank.Model.sms_registeredAccount

            For Each prop As PropertyInfo In props
                ' DBNull becomes Nothing, which leaves a Nullable property empty. Any other value
                ' is passed to SetValue unchanged, so the column type must already match the
                ' property type.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(sms_registeredaccount, Nothing, Nothing)
                Else
                    prop.SetValue(sms_registeredaccount, dr(prop.Name), Nothing)
                End If
            Next

            sms_registeredaccountList.Add(sms_registeredaccount)
            count = count + 1
        End While
        sms_registeredaccount = Nothing
        props = Nothing
        Return sms_registeredaccountList
    End Function

    ''' <summary>
    ''' ToDataTable
    ''' </summary>
    ''' <param name="sms_registeredaccountList"></param>
    ''' <returns>Datatable of all records as List of sms_registeredAccount</returns>
    Public Shared Function ToDataTable(ByVal sms_registeredaccountList As List(Of sms_registeredAccount)) As DataTable
        ' An empty list gives Nothing instead of an empty table.
        If sms_registeredaccountList.Count = 0 Then
            Return Nothing
        End If
        ' The columns come from the runtime type of the first element, and every later element is
        ' read through those same PropertyInfo objects.
        Dim props As PropertyInfo() = sms_registeredaccountList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim count As Integer = 0
        While count < props.Length
            Dim prop As PropertyInfo = props(count)
            ' A DataColumn cannot take a Nullable type, so the inner type name is cut out of the
            ' type's string form. For example, "System.Nullable`1[System.Int32]" becomes
            ' "System.Int32", which Type.GetType then resolves without throwing and ignoring case.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            count = count + 1
        End While

        count = 0
        While count < sms_registeredaccountList.Count
            Dim sms_registeredaccount As Pelravia.Bank.Model.sms_registeredAccount = sms_registeredaccountList(count)
            dr = dt.NewRow

            For Each prop As PropertyInfo In props
                ' Nothing is stored as DBNull because a DataRow cell marks missing values with
                ' DBNull, not Nothing.
                If prop.GetValue(sms_registeredaccount, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(sms_registeredaccount, Nothing)
                End If
            Next

            dt.Rows.Add(dr)

            count = count + 1
        End While
        dr = Nothing
        props = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
