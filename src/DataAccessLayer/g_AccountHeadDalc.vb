Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports Pelravia.Bank.Model


Namespace DataAccessLayer

''' <summary>
''' Maps rows of the g_AccountHead table to and from g_AccountHead objects and runs inserts,
''' updates, deletes and reads against it. Each public overload only fills in defaults and passes
''' its arguments to one full Insert, Update or Delete. That method picks a Database from the given
''' connection string name, or from ConfigManager.ConnectionStringName when the name is empty,
''' builds parameterized SQL and runs it either on its own connection or inside the caller's
''' transaction. Retrieve and RetrieveByKey run a select * and hand the reader to BuildList, which
''' copies the non-null columns into new objects. ToListOfObjects and ToDataTable convert between
''' lists and DataTables by reflection, matching columns to public properties by name, and every
''' member is Shared with no state kept between calls.
''' </summary>
Public Class g_AccountHeadDalc
    ''' <summary>
    ''' Holds no state, and every member is Shared, so no operation needs an instance.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "Insert"
    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead)
        ' Throwaway local that receives the generated key from the full overload; this overload
        ' discards it.
        Dim AccountHeadId As Integer = 0

        ' Passing Nothing and an empty name makes the full overload use the default connection
        ' string and open and close its own connection.
        Insert(g_accounthead, Nothing, String.Empty, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="connectionStringName">Connection stringname to be used</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, connectionStringName As String)
        Dim AccountHeadId As Integer = 0

        ' The key written into the local is dropped; use an overload with a ByRef AccountHeadId to
        ' get the new identity.
        Insert(g_accounthead, Nothing, connectionStringName, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="AccountHeadId">Newly generated AccountHeadId is placed in this parameter.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, ByRef AccountHeadId As Integer)
        ' AccountHeadId is passed through ByRef, so the caller's variable receives the identity
        ' value the insert generates.
        Insert(g_accounthead, Nothing, String.Empty, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="connectionStringName">Connection stringname to be used</param>
    ' <param name="AccountHeadId">Newly generated AccountHeadId is placed in this parameter.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, connectionStringName As String, ByRef AccountHeadId As Integer)
        ' Same as the overload above, but against the named connection string instead of the
        ' configured default.
        Insert(g_accounthead, Nothing, connectionStringName, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="transaction">Transaction object in which insert operation is to be performed.</param>
    ' <param name="AccountHeadId">Newly generated AccountHeadId is placed in this parameter.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, transaction As DbTransaction, ByRef AccountHeadId As Integer)
        ' Runs inside the caller's transaction, so the caller stays responsible for committing,
        ' rolling back and closing the connection.
        Insert(g_accounthead, transaction, String.Empty, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="transaction">Transaction object in which insert operation is to be performed.</param>
    ' <param name="connectionStringName">Connection stringname to be used</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, transaction As DbTransaction, connectionStringName As String)
        Dim AccountHeadId As Integer = 0

        ' Any key written into the local by the full overload is discarded when this overload
        ' returns.
        Insert(g_accounthead, transaction, connectionStringName, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="transaction">Transaction object in which insert operation is to be performed.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, transaction As DbTransaction)
        Dim AccountHeadId As Integer = 0

        ' Combines the caller's transaction with the default connection string and drops the
        ' generated key.
        Insert(g_accounthead, transaction, String.Empty, AccountHeadId)
    End Sub

    ' <summary>
    ' Inserts an instance of g_AccountHead class into the database.
    ' </summary>
    ' <param name="g_accounthead">A instance of g_AccountHead that is to be inserted into database.</param>
    ' <param name="transaction">Transaction object in which insert operation is to be performed.</param>
    ' <param name="connectionStringName">Connection string name to be used</param>
    ' <param name="AccountHeadId">Newly generated AccountHeadId is placed in this parameter.</param>
    ' <remarks>This method uses Practices Enterprise Library to interact with the database.</remarks>
    Public Shared Sub Insert(g_accounthead As g_AccountHead, transaction As DbTransaction, connectionStringName As String, ByRef AccountHeadId As Integer)
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, and each call
        ' creates a fresh Database through DatabaseFactory.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim value As [Object]

        ' The column list and the values list must stay in the same order with the same 19
        ' entries. AccountHeadId is left out because the database generates it and scope_identity
        ' returns it.
        Dim sqlCommandText As New StringBuilder()
        sqlCommandText.Append("insert into g_AccountHead(")
        sqlCommandText.Append("[ParentAccountHeadId], [AccountHeadCode], [Position], [AccountCode], [AccountCategory], [HeadName], [SumUpHead], [MappedAccountHeadId], [AccountTypeCode], [AllowBranchTransaction], [IsStandardAccount], [AllowInterBranchTransaction], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [MappedPenalAccountHeadId], [IsActive], [NotesId]")
        sqlCommandText.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (for SQL Server this gives
        ' @ParentAccountHeadId). The same call is used when the parameter is added, so the
        ' placeholder and the parameter name always match.
        sqlCommandText.AppendFormat("{0}", db.BuildParameterName("ParentAccountHeadId"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AccountHeadCode"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("Position"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AccountCode"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AccountCategory"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("HeadName"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("SumUpHead"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("MappedAccountHeadId"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AccountTypeCode"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AllowBranchTransaction"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("IsStandardAccount"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("AllowInterBranchTransaction"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("MappedPenalAccountHeadId"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("IsActive"))
        sqlCommandText.AppendFormat(",{0}", db.BuildParameterName("NotesId"))
        sqlCommandText.Append(")")
        ' Appended to the same batch so that ExecuteScalar returns the identity just generated in
        ' this scope rather than a row count.
        sqlCommandText.Append(" select scope_identity()")

        ' The command is created from the finished text, and parameters are attached afterwards by
        ' name.
        sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())


        ' A property that is Nothing is sent as DBNull, so its column is stored as NULL.
        ' Int32.MinValue is stored as that number here; only Update turns it into NULL.
        If g_accounthead.ParentAccountHeadId IsNot Nothing Then
            value = g_accounthead.ParentAccountHeadId
        Else
            value = DBNull.Value
        End If
        ' The DbType given for each parameter must match the column, Int32 here, or the provider
        ' converts the value or fails when the command runs.
        db.AddInParameter(sqlCommand, db.BuildParameterName("ParentAccountHeadId"), DbType.Int32, value)

        If g_accounthead.AccountHeadCode IsNot Nothing Then
            value = g_accounthead.AccountHeadCode
        Else
            value = DBNull.Value
        End If
        ' String columns pass their text unchanged, and an empty string is stored as empty, not
        ' NULL.
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadCode"), DbType.String, value)

        If g_accounthead.Position IsNot Nothing Then
            value = g_accounthead.Position
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Position"), DbType.String, value)

        If g_accounthead.AccountCode IsNot Nothing Then
            value = g_accounthead.AccountCode
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountCode"), DbType.String, value)

        If g_accounthead.AccountCategory IsNot Nothing Then
            value = g_accounthead.AccountCategory
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountCategory"), DbType.String, value)

        If g_accounthead.HeadName IsNot Nothing Then
            value = g_accounthead.HeadName
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("HeadName"), DbType.String, value)

        If g_accounthead.SumUpHead IsNot Nothing Then
            value = g_accounthead.SumUpHead
        Else
            value = DBNull.Value
        End If
        ' Boolean columns follow the same null rule: Nothing becomes NULL, and True or False is
        ' stored as given.
        db.AddInParameter(sqlCommand, db.BuildParameterName("SumUpHead"), DbType.Boolean, value)

        If g_accounthead.MappedAccountHeadId IsNot Nothing Then
            value = g_accounthead.MappedAccountHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, value)

        If g_accounthead.AccountTypeCode IsNot Nothing Then
            value = g_accounthead.AccountTypeCode
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, value)

        If g_accounthead.AllowBranchTransaction IsNot Nothing Then
            value = g_accounthead.AllowBranchTransaction
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AllowBranchTransaction"), DbType.Boolean, value)

        If g_accounthead.IsStandardAccount IsNot Nothing Then
            value = g_accounthead.IsStandardAccount
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("IsStandardAccount"), DbType.Boolean, value)

        If g_accounthead.AllowInterBranchTransaction IsNot Nothing Then
            value = g_accounthead.AllowInterBranchTransaction
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AllowInterBranchTransaction"), DbType.Boolean, value)

        If g_accounthead.CreatedBy IsNot Nothing Then
            value = g_accounthead.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If g_accounthead.CreatedOn IsNot Nothing Then
            value = g_accounthead.CreatedOn
        Else
            value = DBNull.Value
        End If
        ' DateTime values are sent as they are, including DateTime.MinValue, which the database
        ' may reject if the column's range does not cover it.
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If g_accounthead.LastModifyBy IsNot Nothing Then
            value = g_accounthead.LastModifyBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, value)

        If g_accounthead.LastModifiedOn IsNot Nothing Then
            value = g_accounthead.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        If g_accounthead.MappedPenalAccountHeadId IsNot Nothing Then
            value = g_accounthead.MappedPenalAccountHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("MappedPenalAccountHeadId"), DbType.Int32, value)

        If g_accounthead.IsActive IsNot Nothing Then
            value = g_accounthead.IsActive
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("IsActive"), DbType.Boolean, value)

        If g_accounthead.NotesId IsNot Nothing Then
            value = g_accounthead.NotesId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("NotesId"), DbType.Int32, value)

        ' Without a transaction the library opens and closes its own connection. With one, the
        ' command runs on that transaction's connection.
        Try
            If transaction Is Nothing Then
                ' CInt converts the numeric result of scope_identity to Integer. If no identity
                ' was produced, the result is DBNull and CInt throws.
                AccountHeadId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                AccountHeadId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction
            ' connection must stay open for the caller's remaining work.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' With no criteria the row is found by the object's AccountHeadId, and the number of affected
    ''' rows is returned.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead) As Integer
        Return Update(g_accounthead, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' The caller's transaction is used together with the default connection string, and the row is
    ''' matched by key.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead, transaction As DbTransaction) As Integer
        Return Update(g_accounthead, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction, against a named connection string.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Update(g_accounthead, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria is raw SQL text placed after where, replacing the key match, so every row it
    ''' selects gets the same values.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead, criteria As String) As Integer
        Return Update(g_accounthead, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update on the named connection, with no transaction.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead, criteria As String, connectionStringName As String) As Integer
        Return Update(g_accounthead, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based update inside the caller's transaction, using the default connection string.
    ''' </summary>
    Public Shared Function Update(g_accounthead As g_AccountHead, criteria As String, transaction As DbTransaction) As Integer
        Return Update(g_accounthead, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(g_accounthead As g_AccountHead, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Connection selection follows the same rule as Insert: an empty name means the configured
        ' default.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand

        Dim sqlCommandText As New StringBuilder()

        ' The SET list holds only properties that are not Nothing, so Nothing means "leave this
        ' column unchanged", not "set it to NULL". A comma is added only once text exists. With
        ' only HeadName and IsActive set, the list becomes "HeadName = @HeadName, IsActive =
        ' @IsActive".
        If g_accounthead.ParentAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("ParentAccountHeadId = {0}", db.BuildParameterName("ParentAccountHeadId"))
        End If

        If g_accounthead.AccountHeadCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AccountHeadCode = {0}", db.BuildParameterName("AccountHeadCode"))
        End If

        If g_accounthead.Position IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("Position = {0}", db.BuildParameterName("Position"))
        End If

        If g_accounthead.AccountCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AccountCode = {0}", db.BuildParameterName("AccountCode"))
        End If

        If g_accounthead.AccountCategory IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AccountCategory = {0}", db.BuildParameterName("AccountCategory"))
        End If

        If g_accounthead.HeadName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("HeadName = {0}", db.BuildParameterName("HeadName"))
        End If

        If g_accounthead.SumUpHead IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("SumUpHead = {0}", db.BuildParameterName("SumUpHead"))
        End If

        If g_accounthead.MappedAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("MappedAccountHeadId = {0}", db.BuildParameterName("MappedAccountHeadId"))
        End If

        If g_accounthead.AccountTypeCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AccountTypeCode = {0}", db.BuildParameterName("AccountTypeCode"))
        End If

        If g_accounthead.AllowBranchTransaction IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AllowBranchTransaction = {0}", db.BuildParameterName("AllowBranchTransaction"))
        End If

        If g_accounthead.IsStandardAccount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("IsStandardAccount = {0}", db.BuildParameterName("IsStandardAccount"))
        End If

        If g_accounthead.AllowInterBranchTransaction IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("AllowInterBranchTransaction = {0}", db.BuildParameterName("AllowInterBranchTransaction"))
        End If

        If g_accounthead.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If g_accounthead.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_accounthead.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

        If g_accounthead.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If g_accounthead.MappedPenalAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("MappedPenalAccountHeadId = {0}", db.BuildParameterName("MappedPenalAccountHeadId"))
        End If

        If g_accounthead.IsActive IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
        End If

        If g_accounthead.NotesId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                sqlCommandText.Append(", ")
            End If

            sqlCommandText.AppendFormat("NotesId = {0}", db.BuildParameterName("NotesId"))
        End If

        ' If no property is set there is nothing to update, so 0 is returned without touching the
        ' database, the same value as an update that matched no rows.
        If sqlCommandText.Length = 0 Then
            Return 0
        End If

        ' An empty criteria adds the key condition, whose parameter is added further down.
        ' Otherwise the criteria text is used as the whole condition.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommandText.AppendFormat("  where  AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        Else
            sqlCommandText.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last because the emptiness check above must see only the SET
        ' list.
        sqlCommandText.Insert(0, "update g_AccountHead set ")

        sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())

        ' For nullable integer properties, Int32.MinValue is written as DBNull. Setting
        ' ParentAccountHeadId to Int32.MinValue is therefore the way to clear the column to NULL
        ' through Update, and any other value is written as given.
        If g_accounthead.ParentAccountHeadId IsNot Nothing Then
            If g_accounthead.ParentAccountHeadId.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParentAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParentAccountHeadId"), DbType.Int32, g_accounthead.ParentAccountHeadId)
            End If
        End If

        ' String and Boolean properties have no such marker value, so Update cannot set them to
        ' NULL. An empty string is written as empty.
        If g_accounthead.AccountHeadCode IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadCode"), DbType.String, g_accounthead.AccountHeadCode)
        End If

        If g_accounthead.Position IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Position"), DbType.String, g_accounthead.Position)
        End If

        If g_accounthead.AccountCode IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountCode"), DbType.String, g_accounthead.AccountCode)
        End If

        If g_accounthead.AccountCategory IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountCategory"), DbType.String, g_accounthead.AccountCategory)
        End If

        If g_accounthead.HeadName IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("HeadName"), DbType.String, g_accounthead.HeadName)
        End If

        If g_accounthead.SumUpHead IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("SumUpHead"), DbType.Boolean, g_accounthead.SumUpHead)
        End If

        ' Same Int32.MinValue rule: MappedAccountHeadId = Int32.MinValue stores NULL, and 42
        ' stores 42.
        If g_accounthead.MappedAccountHeadId IsNot Nothing Then
            If g_accounthead.MappedAccountHeadId.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, g_accounthead.MappedAccountHeadId)
            End If
        End If

        If g_accounthead.AccountTypeCode IsNot Nothing Then
            If g_accounthead.AccountTypeCode.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, g_accounthead.AccountTypeCode)
            End If
        End If

        If g_accounthead.AllowBranchTransaction IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AllowBranchTransaction"), DbType.Boolean, g_accounthead.AllowBranchTransaction)
        End If

        If g_accounthead.IsStandardAccount IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsStandardAccount"), DbType.Boolean, g_accounthead.IsStandardAccount)
        End If

        If g_accounthead.AllowInterBranchTransaction IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AllowInterBranchTransaction"), DbType.Boolean, g_accounthead.AllowInterBranchTransaction)
        End If

        If g_accounthead.CreatedBy IsNot Nothing Then
            If g_accounthead.CreatedBy.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_accounthead.CreatedBy)
            End If
        End If

        ' For dates, DateTime.MinValue is the value that is written as NULL, matching the
        ' Int32.MinValue rule for integers.
        If g_accounthead.CreatedOn IsNot Nothing Then
            If g_accounthead.CreatedOn.Value = [DateTime].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_accounthead.CreatedOn)
            End If
        End If

        If g_accounthead.LastModifyBy IsNot Nothing Then
            If g_accounthead.LastModifyBy.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, g_accounthead.LastModifyBy)
            End If
        End If

        If g_accounthead.LastModifiedOn IsNot Nothing Then
            If g_accounthead.LastModifiedOn.Value = [DateTime].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_accounthead.LastModifiedOn)
            End If
        End If

        If g_accounthead.MappedPenalAccountHeadId IsNot Nothing Then
            If g_accounthead.MappedPenalAccountHeadId.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("MappedPenalAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("MappedPenalAccountHeadId"), DbType.Int32, g_accounthead.MappedPenalAccountHeadId)
            End If
        End If

        If g_accounthead.IsActive IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsActive"), DbType.Boolean, g_accounthead.IsActive)
        End If

        If g_accounthead.NotesId IsNot Nothing Then
            If g_accounthead.NotesId.Value = [Int32].MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NotesId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("NotesId"), DbType.Int32, g_accounthead.NotesId)
            End If
        End If


        ' The key parameter is added only when the key condition was built. When criteria is
        ' given, the object's AccountHeadId is ignored.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_accounthead.AccountHeadId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows ExecuteNonQuery reports as affected.
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the row whose AccountHeadId matches the object's key, using the default connection.
    ''' </summary>
    Public Shared Function Delete(g_accounthead As g_AccountHead) As Integer
        Return Delete(g_accounthead, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(g_accounthead As g_AccountHead, transaction As DbTransaction) As Integer
        Return Delete(g_accounthead, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction, against a named connection string.
    ''' </summary>
    Public Shared Function Delete(g_accounthead As g_AccountHead, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Delete(g_accounthead, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes Nothing as the object, so criteria must not be empty. With empty criteria the full
    ''' overload reads AccountHeadId from Nothing and throws.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete on the named connection, with no transaction.
    ''' </summary>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Delete(g_accounthead As g_AccountHead, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim result As Integer

        Dim sqlCommandText As New StringBuilder()
        ' AppendFormat with no placeholders behaves like Append here.
        sqlCommandText.AppendFormat("delete from g_AccountHead")
        ' Empty criteria deletes by key. Any other criteria is used as the full condition, so it
        ' may remove many rows at once.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommandText.AppendFormat(" where AccountHeadId =  {0}", db.BuildParameterName("AccountHeadId"))
        Else
            sqlCommandText.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(sqlCommandText.ToString())
        If String.IsNullOrEmpty(criteria) Then
            ' The object is read only for its key, and only when criteria is empty.
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_accounthead.AccountHeadId)
        End If

        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(sqlCommand)
            Else
                result = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this method opened. A transaction's connection belongs to
            ' the caller.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try

        ' The affected-row count is returned after the Finally block has run. It is 0 when nothing
        ' matched.
        Return result
    End Function

#End Region


#Region "Select Records"

    ''' <summary>
    ''' Builds "select * from g_AccountHead", adding " where " plus the criteria text when criteria
    ''' is not empty. With no criteria every row is returned.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_AccountHead)
        ' select * must supply every column BuildList reads by name, or BuildList throws when it
        ' reads the missing column.
        Dim sqlQuery As String = "select * from g_AccountHead"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " & criteria
        End If

        Dim db As Database

        ' Same connection fallback as the write methods: an empty name uses
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Starts as Nothing so the Finally block can tell whether ExecuteReader returned a reader
        ' before any failure.
        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            ' BuildList reads every row before Return completes, so closing the reader in Finally
            ' afterwards does not cut the result short.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on every path, including when BuildList throws partway through.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of g_AccountHead)
        ' Empty criteria and an empty name return every row from the default database.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Uses the given criteria against the default connection string.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String) As List(Of g_AccountHead)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Select By Key"

    Public Shared Function RetrieveByKey(accountheadid As Integer, connectionStringName As String) As g_AccountHead
        ' Because accountheadid is an Integer, the condition text holds only digits. For 42 the
        ' query becomes "select * from g_AccountHead where AccountHeadId = 42".
        Dim g_accountheads As List(Of g_AccountHead) = Retrieve(String.Format("AccountHeadId = {0}", accountheadid), connectionStringName)
        ' No match returns Nothing rather than an empty object, so callers must check for Nothing.
        If g_accountheads.Count = 0 Then
            Return Nothing
        End If

        ' When several rows match, only the first one the reader returned is used.
        Return g_accountheads(0)
    End Function

    Public Shared Function RetrieveByKey(accountheadid As Integer) As g_AccountHead
        ' Looks up by key against the default connection string.
        Return RetrieveByKey(accountheadid, String.Empty)
    End Function


#End Region

#Region "Build List From DataReader"

    ''' <summary>
    ''' Reads the reader forward until Read returns False, creating one new object per row. Any
    ''' column that is DBNull is skipped, so that property keeps the value a new g_AccountHead
    ''' starts with.
    ''' </summary>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of g_AccountHead)
        Dim g_accountheads As New List(Of g_AccountHead)
        Dim g_accounthead As g_AccountHead

        While dataReader.Read()
            g_accounthead = New g_AccountHead()

            ' Convert.ToInt32 accepts the provider's value type, so a column stored as another
            ' integer type still converts as long as the value fits.
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                g_accounthead.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
            End If
            If Not IsDBNull(dataReader("ParentAccountHeadId")) Then
                g_accounthead.ParentAccountHeadId = Convert.ToInt32(dataReader("ParentAccountHeadId"))
            End If
            If Not IsDBNull(dataReader("AccountHeadCode")) Then
                ' Convert.ToString gives the column text unchanged, and empty strings stay empty
                ' rather than becoming Nothing.
                g_accounthead.AccountHeadCode = Convert.ToString(dataReader("AccountHeadCode"))
            End If
            If Not IsDBNull(dataReader("Position")) Then
                g_accounthead.Position = Convert.ToString(dataReader("Position"))
            End If
            If Not IsDBNull(dataReader("AccountCode")) Then
                g_accounthead.AccountCode = Convert.ToString(dataReader("AccountCode"))
            End If
            If Not IsDBNull(dataReader("AccountCategory")) Then
                g_accounthead.AccountCategory = Convert.ToString(dataReader("AccountCategory"))
            End If
            If Not IsDBNull(dataReader("HeadName")) Then
                g_accounthead.HeadName = Convert.ToString(dataReader("HeadName"))
            End If
            If Not IsDBNull(dataReader("SumUpHead")) Then
                ' Convert.ToBoolean turns a bit column's value into True or False.
                g_accounthead.SumUpHead = Convert.ToBoolean(dataReader("SumUpHead"))
            End If
            If Not IsDBNull(dataReader("MappedAccountHeadId")) Then
                g_accounthead.MappedAccountHeadId = Convert.ToInt32(dataReader("MappedAccountHeadId"))
            End If
            If Not IsDBNull(dataReader("AccountTypeCode")) Then
                g_accounthead.AccountTypeCode = Convert.ToInt32(dataReader("AccountTypeCode"))
            End If
            If Not IsDBNull(dataReader("AllowBranchTransaction")) Then
                g_accounthead.AllowBranchTransaction = Convert.ToBoolean(dataReader("AllowBranchTransaction"))
            End If
            If Not IsDBNull(dataReader("IsStandardAccount")) Then
                g_accounthead.IsStandardAccount = Convert.ToBoolean(dataReader("IsStandardAccount"))
            End If
            If Not IsDBNull(dataReader("AllowInterBranchTransaction")) Then
                g_accounthead.AllowInterBranchTransaction = Convert.ToBoolean(dataReader("AllowInterBranchTransaction"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                g_accounthead.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                ' Convert.ToDateTime copies the stored date and time without changing the time
                ' zone.
                g_accounthead.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifyBy")) Then
                g_accounthead.LastModifyBy = Convert.ToInt32(dataReader("LastModifyBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                g_accounthead.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("MappedPenalAccountHeadId")) Then
                g_accounthead.MappedPenalAccountHeadId = Convert.ToInt32(dataReader("MappedPenalAccountHeadId"))
            End If
            If Not IsDBNull(dataReader("IsActive")) Then
                g_accounthead.IsActive = Convert.ToBoolean(dataReader("IsActive"))
            End If
            If Not IsDBNull(dataReader("NotesId")) Then
                g_accounthead.NotesId = Convert.ToInt32(dataReader("NotesId"))
            End If

            ' Each row's object is added in reader order, so the list follows the order the query
            ' returned.
            g_accountheads.Add(g_accounthead)
        End While

        Return g_accountheads
    End Function

#End Region

#Region "Convert List Of Objects Into Data Table"

    ''' <summary>
    ''' An empty table returns Nothing, not an empty list. Every public property of g_AccountHead
    ''' needs a column with the same name, or reading dr(pi.Name) throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_AccountHead)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim g_accountheadList As New List(Of g_AccountHead)()
        ' This first instance is used only to get the property list, which is read once and reused
        ' for every row.
        Dim g_accounthead As New g_AccountHead()
        Dim properties As System.Reflection.PropertyInfo() = g_accounthead.[GetType]().GetProperties()

        For Each dr As DataRow In dt.Rows
            ' A fresh object per row keeps the list entries separate, so later rows do not
            ' overwrite earlier ones.
            g_accounthead = New g_AccountHead()

            For Each pi As System.Reflection.PropertyInfo In properties
                ' DBNull cells set the property to Nothing. Other cells are assigned as they are,
                ' with no conversion, so each column's type must be assignable to its property's
                ' type.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(g_accounthead, Nothing, Nothing)
                Else
                    pi.SetValue(g_accounthead, dr(pi.Name), Nothing)
                End If
            Next

            g_accountheadList.Add(g_accounthead)
        Next

        ' Clearing the locals has no effect on the returned list.
        g_accounthead = Nothing
        properties = Nothing

        Return g_accountheadList
    End Function

#End Region

#Region "Convert List Of Data Table Into Object"

    ''' <summary>
    ''' An empty list returns Nothing, and a Nothing list throws on Count. Columns are taken from
    ''' the first element's runtime type, so every element should be of that type.
    ''' </summary>
    Public Shared Function ToDataTable(g_accountheadList As List(Of g_AccountHead)) As DataTable
        If g_accountheadList.Count = 0 Then
            Return Nothing
        End If

        Dim properties As System.Reflection.PropertyInfo() = g_accountheadList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()

        For Each pi As System.Reflection.PropertyInfo In properties
            ' DataColumn does not accept Nullable types, so the inner type is taken from the
            ' type's name. For example, "System.Nullable`1[System.Int32]" is cut from "[" and its
            ' brackets removed, giving "System.Int32", which Type.GetType resolves with case
            ' ignored and no exception on failure.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types such as String are used for the column directly.
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        Dim dr As DataRow
        Dim g_accounthead As g_AccountHead

        For Each g_accounthead In g_accountheadList
            dr = dt.NewRow()

            For Each pi As System.Reflection.PropertyInfo In properties
                ' Properties that are Nothing are stored as DBNull, which is how a DataRow marks a
                ' missing value. Other values go in unchanged.
                If pi.GetValue(g_accounthead, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(g_accounthead, Nothing)
                End If
            Next

            ' Rows are added in list order, so row i of the table holds element i of the list.
            dt.Rows.Add(dr)
        Next

        ' Clearing the locals does not change the returned table.
        dr = Nothing
        properties = Nothing

        Return dt
    End Function

#End Region
End Class
End Namespace
