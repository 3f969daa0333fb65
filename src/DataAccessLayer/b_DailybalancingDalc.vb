Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

''' <summary>
''' Shared, stateless data-access methods for the b_Dailybalancing table. Each public overload fills
''' in defaults and forwards to one worker per operation: Insert, Update, Delete or Retrieve. A null
''' or empty connection string name means the name held in ConfigManager.ConnectionStringName is
''' used. Nothing is cached between calls; every worker builds a fresh Database and command.
''' </summary>
Public Class b_DailybalancingDalc
    #Region "Insert Methods"

    ''' <summary>
    ''' Convenience overload for when the caller does not need the new key. The identity is written
    ''' into a local and discarded, with no transaction and the default connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing)
        Dim DailyBalancingId As Integer = 0
        Insert(b_dailybalancing, Nothing, String.Empty, DailyBalancingId)
    End Sub
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal connectionStringName As String)
        Dim DailyBalancingId As Integer = 0
        Insert(b_dailybalancing, Nothing, connectionStringName, DailyBalancingId)
    End Sub
    ''' <summary>
    ''' Returns the generated DailyBalancingId through the ByRef argument, using the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByRef DailyBalancingId As Integer)
        Insert(b_dailybalancing, Nothing, String.Empty, DailyBalancingId)
    End Sub
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal connectionStringName As String, ByRef DailyBalancingId As Integer)
        Insert(b_dailybalancing, Nothing, connectionStringName, DailyBalancingId)
    End Sub
    ''' <summary>
    ''' Runs inside the caller's transaction. The caller then owns commit, rollback and closing the
    ''' connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction, ByRef DailyBalancingId As Integer)
        Insert(b_dailybalancing, transaction, String.Empty, DailyBalancingId)
    End Sub
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim DailyBalancingId As Integer = 0
        Insert(b_dailybalancing, transaction, connectionStringName, DailyBalancingId)
    End Sub
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction)
        Dim DailyBalancingId As Integer = 0
        Insert(b_dailybalancing, transaction, String.Empty, DailyBalancingId)
    End Sub
    ''' <summary>
    ''' Worker for every Insert overload. It always lists all eight data columns, so any field the
    ''' entity leaves empty is stored as NULL rather than skipped. DailyBalancingId itself is not
    ''' inserted; it is read back from the identity value and assigned to the ByRef argument. When
    ''' transaction is Nothing, the statement runs on its own connection. Otherwise it joins the
    ''' given transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyBalancingId As Integer)

        Dim database As Database
        ' An empty or Nothing name selects the connection named by
        ' ConfigManager.ConnectionStringName. Any other value is passed to DatabaseFactory as
        ' given.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sqlCmd As New Text.StringBuilder
        sqlCmd.Append("insert into b_Dailybalancing(")

        ' The column order here must match the order of the parameter placeholders appended below,
        ' because values are matched by position in the VALUES list.
        sqlCmd.Append("[accountId], [FromDate], [ToDate], [Balance], [CreatedBy], [CreatedOn], [ModifiedBy], [ModifiedOn]")

        sqlCmd.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. With SQL Server, for example,
        ' this yields @accountId. The same call is reused when the parameter is added, so the
        ' placeholder and the parameter name always agree.
        sqlCmd.AppendFormat("{0}", database.BuildParameterName("accountId"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("FromDate"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("ToDate"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("Balance"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("ModifiedBy"))

        sqlCmd.AppendFormat(",{0}", database.BuildParameterName("ModifiedOn"))

        sqlCmd.Append(")")

        ' Appended to the same batch so that ExecuteScalar returns the identity value SQL Server
        ' generated for this insert in the current scope. That value becomes DailyBalancingId.
        sqlCmd.Append(" select scope_identity()")

        cmd = database.GetSqlStringCommand(sqlCmd.ToString)


        ' Reused for every parameter. Each branch below sets it before the matching AddInParameter
        ' call, so no value carries over from one column to the next.
        Dim val As Object

        If b_dailybalancing.accountId.HasValue() Then
            val = b_dailybalancing.accountId
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32, val)

        ' For date columns, DateTime.MinValue counts as "no date" and is stored as NULL, just like
        ' an empty Nullable. For example, a FromDate of 0001-01-01 is written as NULL. Integer and
        ' Decimal fields get no such sentinel here: Integer.MinValue would be inserted as is.
        If b_dailybalancing.FromDate.HasValue() AndAlso b_dailybalancing.FromDate.Value <> DateTime.MinValue Then
            val = b_dailybalancing.FromDate
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("FromDate"), DbType.DateTime, val)

        If b_dailybalancing.ToDate.HasValue() AndAlso b_dailybalancing.ToDate.Value <> DateTime.MinValue Then
            val = b_dailybalancing.ToDate
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("ToDate"), DbType.DateTime, val)

        If b_dailybalancing.Balance.HasValue() Then
            val = b_dailybalancing.Balance
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Balance"), DbType.Decimal, val)

        If b_dailybalancing.CreatedBy.HasValue() Then
            val = b_dailybalancing.CreatedBy
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, val)

        If b_dailybalancing.CreatedOn.HasValue() AndAlso b_dailybalancing.CreatedOn.Value <> DateTime.MinValue Then
            val = b_dailybalancing.CreatedOn
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, val)

        If b_dailybalancing.ModifiedBy.HasValue() Then
            val = b_dailybalancing.ModifiedBy
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("ModifiedBy"), DbType.Int32, val)

        If b_dailybalancing.ModifiedOn.HasValue() AndAlso b_dailybalancing.ModifiedOn.Value <> DateTime.MinValue Then
            val = b_dailybalancing.ModifiedOn
        Else
            val = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("ModifiedOn"), DbType.DateTime, val)

        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric object, and CInt converts it to
                ' Integer. The ByRef argument is only assigned if execution succeeds.
                DailyBalancingId = CInt(database.ExecuteScalar(cmd))
            Else
                DailyBalancingId = CInt(database.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only closes the connection when this method ran without a caller transaction. With a
            ' transaction, the connection belongs to that transaction and must stay open for later
            ' commands and the commit.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates the row whose DailyBalancingId matches the entity, with no transaction and the
    ''' default connection. Passing Nothing as criteria selects the key-based WHERE clause in the
    ''' worker.
    ''' </summary>
    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing) As Integer
        Return Update(b_dailybalancing, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction) As Integer
        Return Update(b_dailybalancing, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_dailybalancing, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' Updates every row matching criteria instead of the entity's key. The criteria text is placed
    ''' verbatim after WHERE.
    ''' </summary>
    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal criteria As String) As Integer
        Return Update(b_dailybalancing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_dailybalancing, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_dailybalancing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Update overload. It builds a SET list containing only the fields whose
    ''' Nullable HasValue is True, so empty fields leave their columns unchanged. A present field
    ''' holding its type's MinValue writes NULL, which is how a caller clears a column. Returns the
    ''' number of rows affected from ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(ByVal b_dailybalancing As b_Dailybalancing, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCmd As New Text.StringBuilder

        If b_dailybalancing.accountId.HasValue() Then
            ' A comma goes in only once the builder already holds an assignment. For example, with
            ' only accountId and Balance set, this produces "accountId = @accountId, Balance =
            ' @Balance".
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("accountId = {0}", database.BuildParameterName("accountId"))
        End If

        If b_dailybalancing.FromDate.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("FromDate = {0}", database.BuildParameterName("FromDate"))
        End If

        If b_dailybalancing.ToDate.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ToDate = {0}", database.BuildParameterName("ToDate"))
        End If

        If b_dailybalancing.Balance.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("Balance = {0}", database.BuildParameterName("Balance"))
        End If

        If b_dailybalancing.CreatedBy.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        If b_dailybalancing.CreatedOn.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If b_dailybalancing.ModifiedBy.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ModifiedBy = {0}", database.BuildParameterName("ModifiedBy"))
        End If

        If b_dailybalancing.ModifiedOn.HasValue() Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ModifiedOn = {0}", database.BuildParameterName("ModifiedOn"))
        End If

        ' If no field has a value there is nothing to SET, so 0 is returned and no command is run.
        If sqlCmd.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the statement targets the entity's own DailyBalancingId. With
        ' criteria, the given text replaces that filter and the key parameter is never added (see
        ' below).
        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat("  where  DailyBalancingId = {0}", database.BuildParameterName("DailyBalancingId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix is inserted at the front only now, after the SET list and WHERE clause
        ' are complete. This keeps the empty-builder checks above working: they test whether any
        ' assignment has been appended yet.
        sqlCmd.Insert(0, "update b_Dailybalancing set ")

        cmd = database.GetSqlStringCommand(sqlCmd.ToString)

        ' Parameters are added under the same HasValue conditions as the SET list above. This
        ' keeps each placeholder paired with exactly one parameter. Integer.MinValue here is a
        ' sentinel that turns the parameter into NULL.
        If b_dailybalancing.accountId.HasValue Then
            If (b_dailybalancing.accountId.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32, b_dailybalancing.accountId)
            End If

        End If

        If b_dailybalancing.FromDate.HasValue Then
            If (b_dailybalancing.FromDate.Value = DateTime.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("FromDate"), DbType.DateTime, b_dailybalancing.FromDate)
            End If

        End If

        If b_dailybalancing.ToDate.HasValue Then
            If (b_dailybalancing.ToDate.Value = DateTime.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("ToDate"), DbType.DateTime, b_dailybalancing.ToDate)
            End If

        End If

        If b_dailybalancing.Balance.HasValue Then
            ' Decimal.MinValue is the "clear this column" sentinel for Balance. Any other present
            ' value, including 0, is written as is.
            If (b_dailybalancing.Balance.Value = Decimal.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("Balance"), DbType.Decimal, b_dailybalancing.Balance)
            End If

        End If

        If b_dailybalancing.CreatedBy.HasValue Then
            If (b_dailybalancing.CreatedBy.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, b_dailybalancing.CreatedBy)
            End If

        End If

        If b_dailybalancing.CreatedOn.HasValue Then
            If (b_dailybalancing.CreatedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_dailybalancing.CreatedOn)
            End If

        End If

        If b_dailybalancing.ModifiedBy.HasValue Then
            If (b_dailybalancing.ModifiedBy.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("ModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("ModifiedBy"), DbType.Int32, b_dailybalancing.ModifiedBy)
            End If

        End If

        If b_dailybalancing.ModifiedOn.HasValue Then
            If (b_dailybalancing.ModifiedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("ModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("ModifiedOn"), DbType.DateTime, b_dailybalancing.ModifiedOn)
            End If

        End If

        ' Added only on the key path, matching the WHERE clause chosen earlier. A criteria-based
        ' update therefore carries no DailyBalancingId parameter.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(cmd, database.BuildParameterName("DailyBalancingId"), DbType.Int32, b_dailybalancing.DailyBalancingId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(cmd)
            Else
                Return database.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction was supplied.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose DailyBalancingId matches the entity. The entity must not be Nothing,
    ''' because its key is read in the worker.
    ''' </summary>
    Public Shared Function Delete(ByVal b_dailybalancing As b_Dailybalancing) As Integer
        Return Delete(b_dailybalancing, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_dailybalancing, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_dailybalancing As b_Dailybalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_dailybalancing, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching criteria. No entity is needed, so Nothing is passed in its place.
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
    ''' Worker for every Delete overload. Without criteria, it deletes by the entity's
    ''' DailyBalancingId, which requires a non-null entity. With criteria, the entity is ignored and
    ''' the text goes after WHERE as given. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal b_dailybalancing As b_Dailybalancing, ByVal criteria As String, ByVal transaction As DbTransaction,
         ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCmd As New Text.StringBuilder
        sqlCmd.AppendFormat("delete from b_Dailybalancing")

        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat(" where DailyBalancingId =  {0}", database.BuildParameterName("DailyBalancingId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        cmd = database.GetSqlStringCommand(sqlCmd.ToString)
        ' The key parameter is added only when the key-based WHERE clause was used, so the
        ' placeholder and the parameter always appear together.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(cmd, database.BuildParameterName("DailyBalancingId"), DbType.Int32, b_dailybalancing.DailyBalancingId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(cmd)
            Else
                Return database.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Select Methods"

    ''' <summary>
    ''' Worker for every Retrieve overload. Empty criteria returns all rows. Otherwise the text is
    ''' appended after WHERE as given. The reader is consumed fully by BuildList before the finally
    ''' block closes it, so the returned list holds no open database resources.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Dailybalancing)
        Dim SqlCmd As String = "select * from b_Dailybalancing"
        If Not String.IsNullOrEmpty(criteria) Then
            SqlCmd &= " where " & criteria
        End If

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            ' Runs without a transaction, so rows locked by a caller's open transaction are not
            ' read through that transaction.
            dataReader = database.ExecuteReader(CommandType.Text, SqlCmd)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try


    End Function

    Public Shared Function Retrieve() As List(Of b_Dailybalancing)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Dailybalancing)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds criteria such as "DailyBalancingId = 42" from the integer key. If no row matches, it
    ''' returns Nothing. If several somehow match, it returns the first row the reader produced.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal dailybalancingid As Integer, ByVal connectionStringName As String) As b_Dailybalancing
        Dim li As List(Of b_Dailybalancing) = Retrieve(String.Format("DailyBalancingId = {0}", dailybalancingid), connectionStringName)

        If li.Count = 0 Then
            Return Nothing
        Else
            Return li(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal dailybalancingid As Integer) As b_Dailybalancing
        Return RetrieveByKey(dailybalancingid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name. This relies on the "select *" in
    ''' Retrieve returning every column read here. A NULL column leaves that property untouched on
    ''' the fresh entity instead of assigning anything. The list is empty, not Nothing, when no rows
    ''' come back.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_Dailybalancing)
        Dim values As List(Of b_Dailybalancing) = New List(Of b_Dailybalancing)
        Dim b_dailybalancing As b_Dailybalancing

        While dataReader.Read
            b_dailybalancing = New b_Dailybalancing()
            ' IsDBNull is checked before each conversion because CInt, CDate and CDec cannot
            ' convert DBNull.
            If Not IsDBNull(dataReader("DailyBalancingId")) Then b_dailybalancing.DailyBalancingId = CInt(dataReader("DailyBalancingId"))
            If Not IsDBNull(dataReader("accountId")) Then b_dailybalancing.accountId = CInt(dataReader("accountId"))
            If Not IsDBNull(dataReader("FromDate")) Then b_dailybalancing.FromDate = CDate(dataReader("FromDate"))
            If Not IsDBNull(dataReader("ToDate")) Then b_dailybalancing.ToDate = CDate(dataReader("ToDate"))
            If Not IsDBNull(dataReader("Balance")) Then b_dailybalancing.Balance = CDec(dataReader("Balance"))
            If Not IsDBNull(dataReader("CreatedBy")) Then b_dailybalancing.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then b_dailybalancing.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("ModifiedBy")) Then b_dailybalancing.ModifiedBy = CInt(dataReader("ModifiedBy"))
            If Not IsDBNull(dataReader("ModifiedOn")) Then b_dailybalancing.ModifiedOn = CDate(dataReader("ModifiedOn"))
            values.Add(b_dailybalancing)
        End While

        Return values

    End Function

#End Region

    #Region "ToDataTable Methods"

    ''' <summary>
    ''' Copies a DataTable into entities by reflection, matching each public property to a column of
    ''' the same name. Every property needs a column, since the DataRow indexer is read for each
    ''' property name. A table with no rows returns Nothing rather than an empty list, so callers
    ''' must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Dailybalancing)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim values As List(Of b_Dailybalancing) = New List(Of b_Dailybalancing)

        ' This first instance exists only to obtain the property list once. The loop creates a
        ' fresh entity for every row.
        Dim b_dailybalancing As b_Dailybalancing = New b_Dailybalancing()
        Dim pInfoList As Reflection.PropertyInfo() = b_dailybalancing.[GetType]().GetProperties()
        Dim r As DataRow
        For ir As Integer = 0 To dt.Rows.Count - 1
            r = dt.Rows(ir)
            b_dailybalancing = New b_Dailybalancing()
            For Each item As Reflection.PropertyInfo In pInfoList
                ' DBNull is turned into Nothing before SetValue, because a DBNull object cannot be
                ' assigned to a Nullable property. Non-null values are assigned directly, so each
                ' column's data type must be assignable to its property type.
                If r(item.Name) Is DBNull.Value Then
                    item.SetValue(b_dailybalancing, Nothing, Nothing)
                Else
                    item.SetValue(b_dailybalancing, r(item.Name), Nothing)
                End If
            Next
            values.Add(b_dailybalancing)
        Next
        b_dailybalancing = Nothing
        pInfoList = Nothing
        Return values
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per entity, the reverse
    ''' of ToListOfObjects. An empty list returns Nothing. A Nothing list is not handled, because
    ''' Count is read first.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_dailybalancingList As List(Of b_Dailybalancing)) As DataTable
        If b_dailybalancingList.Count = 0 Then Return Nothing

        Dim pInfoList As Reflection.PropertyInfo() = b_dailybalancingList(0).[GetType]().GetProperties()
        Dim Dt As DataTable = New DataTable()

        For Each item As Reflection.PropertyInfo In pInfoList
            ' DataTable columns cannot be of a Nullable type, so the underlying type is taken from
            ' the type's name. For example, "System.Nullable`1[System.Int32]" is cut at the first
            ' "[" and its brackets removed, leaving "System.Int32". Type.GetType is then called
            ' with throwOnError False and ignoreCase True.
            If item.PropertyType.IsGenericType Then
                Dt.Columns.Add(New DataColumn(item.Name, Type.[GetType](item.PropertyType.ToString().Substring(item.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                Dt.Columns.Add(New DataColumn(item.Name, item.PropertyType))
            End If
        Next

        Dim dr As DataRow
        For i As Integer = 0 To b_dailybalancingList.Count - 1
            Dim b_dailybalancing As b_Dailybalancing = b_dailybalancingList(i)
            dr = Dt.NewRow()
            For Each item As Reflection.PropertyInfo In pInfoList
                ' Nothing values, such as an empty Nullable, become DBNull so the row accepts
                ' them. Other values are stored with their runtime type, which matches the column
                ' type chosen above.
                If item.GetValue(b_dailybalancing, Nothing) Is Nothing Then
                    dr(item.Name) = DBNull.Value
                Else
                    dr(item.Name) = item.GetValue(b_dailybalancing, Nothing)
                End If
            Next

            Dt.Rows.Add(dr)
        Next
        dr = Nothing
        pInfoList = Nothing

        Return Dt

    End Function

    #End Region

End Class

End Namespace
