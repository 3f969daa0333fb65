Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
''' <summary>
''' Maps the de_AgentClientOpAmt table to and from de_AgentClientOpAmt model objects through
''' Enterprise Library's Database class, using shared methods only. Each public overload fills in
''' defaults and forwards to one full method per operation. The full Insert, Update and Delete each
''' pick a Database from the given connection string name, or from the default in ConfigManager,
''' build SQL text with named parameters, and run it either on their own connection or inside a
''' caller's DbTransaction. Retrieve and RetrieveByKey read rows through BuildList, while
''' ToListOfObjects and ToDataTable convert between DataTables and model lists by reflection on
''' property names. No state is kept between calls.
''' </summary>
Public Class de_AgentClientOpAmtDalc

#Region " Insert Overloads "

    ''' <summary>
    ''' Uses the default connection and no transaction. Nothing passed to the ByRef Integer becomes
    ''' a temporary copy, so the identity that the full Insert writes back is discarded here.
    ''' </summary>
    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt)
        Insert(de_agentclientopamt, Nothing, String.Empty, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal connectionStringName As String)
        Insert(de_agentclientopamt, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Use this form, or one of the other forms that take AgentClientOpAmtId, when the caller needs
    ''' the new row's identity. The full Insert assigns it to this ByRef argument after the insert
    ''' succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByRef AgentClientOpAmtId As Integer)
        Insert(de_agentclientopamt, Nothing, String.Empty, AgentClientOpAmtId)
    End Sub

    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal connectionStringName As String, ByRef AgentClientOpAmtId As Integer)
        Insert(de_agentclientopamt, Nothing, connectionStringName, AgentClientOpAmtId)
    End Sub

    ''' <summary>
    ''' With a transaction, the Database is still created from the default connection string name
    ''' and supplies parameter naming. The command itself runs on the transaction's connection, so
    ''' it commits or rolls back with the caller's other work.
    ''' </summary>
    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction, ByRef AgentClientOpAmtId As Integer)
        Insert(de_agentclientopamt, transaction, String.Empty, AgentClientOpAmtId)
    End Sub

    ''' <summary>
    ''' Passes Nothing for the ByRef identity, so the generated key is lost, as in the other
    ''' overloads that have no AgentClientOpAmtId argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(de_agentclientopamt, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(de_agentclientopamt, transaction, String.Empty, Nothing)
    End Sub

    '''<summary>
    ''' Inserts a record into the de_AgentClientOpAmt table.
    ''' </summary>
    ''' <param name="de_agentclientopamt">A model object. See <see cref="de_AgentClientOpAmt"/></param>
    ''' <param name="transaction">A transaction object. See <see cref="DbTransaction"/></param>
    ''' <param name="AgentClientOpAmtId">A reference to the identity field (AgentClientOpAmtId). See <see cref="de_AgentClientOpAmt.AgentClientOpAmtId"/></param>
    ''' <param name="connectionStringName">The ConnectionStringName to use for retrieving the connection string from the application's .config file. See <see cref="String.Empty">String</see>
    ''' Note: This parameter is case-sensitive.</param>
    ''' <remarks>When <paramref name="connectionStringName"/> is not specified (or String.Empty)
    ''' then the default connectionstring name is retrieved from the
    ''' pelravia_default_connection_string setting in the .config file which, in turn, is used
    ''' to retrieve the actual connection string from the .config file's
    ''' connectionStrings section. <br></br>
    ''' <code>
    ''' Usage: de_AgentClientOpAmtDalc.Insert(de_agentclientopamt)
    ''' </code>
    ''' <para></para>
    ''' </remarks>
    Public Shared Sub Insert(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef AgentClientOpAmtId As Integer)
        Dim dbase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand
        Dim sb As New StringBuilder

        ' AgentClientOpAmtId is left out of the column list. Its value is read back from
        ' scope_identity() at the end of the same batch.
        sb.Append("insert into de_AgentClientOpAmt(")
        sb.Append("[AgentClientId], [TransactionDate], [TransactionAmount], [TransactionType], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [ledgerAgentClientId]")
        sb.Append(") values( ")
        ' Placeholders are built with BuildParameterName so they carry the provider's prefix, for
        ' example "@AgentClientId" on SQL Server. The same names must be used in the
        ' AddInParameter calls below, or the command fails for an unbound parameter.
        sb.AppendFormat("{0}", dbase.BuildParameterName("AgentClientId"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("TransactionDate"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("TransactionAmount"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("TransactionType"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("EnteredBy"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("PassedBy"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("LastModifiedOn"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("ModeOfTransactionCode"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("TransactionDescriptionId"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("Remarks"))
        sb.AppendFormat(", {0}", dbase.BuildParameterName("ledgerAgentClientId"))
        sb.Append(")")
        ' Because the select runs in the same batch and scope as the insert, the scalar result is
        ' the identity this insert generated, not one from another session or a trigger.
        ' ExecuteScalar returns that single value.
        sb.Append(" select scope_identity()")

        dbcmd = dbase.GetSqlStringCommand(sb.ToString())

        ' Each nullable model field without a value is sent as DBNull, so the column is stored as
        ' NULL rather than as a default number. Unlike Update, integer fields holding
        ' Int32.MinValue are sent as that number here.
        Dim paramAgentClientId As Object
        If de_agentclientopamt.AgentClientId.HasValue Then
            paramAgentClientId = de_agentclientopamt.AgentClientId
        Else
            paramAgentClientId = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("AgentClientId"), DbType.Int32, paramAgentClientId)

        ' Date fields treat DateTime.MinValue like a missing value, so an uninitialized date is
        ' stored as NULL instead of year 0001, which a SQL Server datetime column cannot hold.
        Dim paramTransactionDate As Object
        If de_agentclientopamt.TransactionDate.HasValue AndAlso de_agentclientopamt.TransactionDate.Value <> DateTime.MinValue Then
            paramTransactionDate = de_agentclientopamt.TransactionDate
        Else
            paramTransactionDate = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDate"), DbType.DateTime, paramTransactionDate)

        Dim paramTransactionAmount As Object
        If de_agentclientopamt.TransactionAmount.HasValue Then
            paramTransactionAmount = de_agentclientopamt.TransactionAmount
        Else
            paramTransactionAmount = DBNull.Value
        End If
        ' TransactionAmount goes out as DbType.Decimal. No Decimal.MinValue check is made on
        ' insert, unlike in Update.
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionAmount"), DbType.Decimal, paramTransactionAmount)

        Dim paramTransactionType As Object
        If de_agentclientopamt.TransactionType.HasValue Then
            paramTransactionType = de_agentclientopamt.TransactionType
        Else
            paramTransactionType = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionType"), DbType.Int32, paramTransactionType)

        Dim paramEnteredBy As Object
        If de_agentclientopamt.EnteredBy.HasValue Then
            paramEnteredBy = de_agentclientopamt.EnteredBy
        Else
            paramEnteredBy = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("EnteredBy"), DbType.Int32, paramEnteredBy)

        Dim paramPassedBy As Object
        If de_agentclientopamt.PassedBy.HasValue Then
            paramPassedBy = de_agentclientopamt.PassedBy
        Else
            paramPassedBy = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("PassedBy"), DbType.Int32, paramPassedBy)

        Dim paramCreatedBy As Object
        If de_agentclientopamt.CreatedBy.HasValue Then
            paramCreatedBy = de_agentclientopamt.CreatedBy
        Else
            paramCreatedBy = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy)

        Dim paramCreatedOn As Object
        If de_agentclientopamt.CreatedOn.HasValue AndAlso de_agentclientopamt.CreatedOn.Value <> DateTime.MinValue Then
            paramCreatedOn = de_agentclientopamt.CreatedOn
        Else
            paramCreatedOn = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn)

        Dim paramLastModifiedBy As Object
        If de_agentclientopamt.LastModifiedBy.HasValue Then
            paramLastModifiedBy = de_agentclientopamt.LastModifiedBy
        Else
            paramLastModifiedBy = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy)

        Dim paramLastModifiedOn As Object
        If de_agentclientopamt.LastModifiedOn.HasValue AndAlso de_agentclientopamt.LastModifiedOn.Value <> DateTime.MinValue Then
            paramLastModifiedOn = de_agentclientopamt.LastModifiedOn
        Else
            paramLastModifiedOn = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn)

        Dim paramModeOfTransactionCode As Object
        If de_agentclientopamt.ModeOfTransactionCode.HasValue Then
            paramModeOfTransactionCode = de_agentclientopamt.ModeOfTransactionCode
        Else
            paramModeOfTransactionCode = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, paramModeOfTransactionCode)

        Dim paramTransactionDescriptionId As Object
        If de_agentclientopamt.TransactionDescriptionId.HasValue Then
            paramTransactionDescriptionId = de_agentclientopamt.TransactionDescriptionId
        Else
            paramTransactionDescriptionId = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDescriptionId"), DbType.Int32, paramTransactionDescriptionId)

        Dim paramRemarks As Object
        ' Remarks is a reference type, so only Nothing maps to NULL. An empty string is stored as
        ' an empty string.
        If de_agentclientopamt.Remarks IsNot Nothing Then
            paramRemarks = de_agentclientopamt.Remarks
        Else
            paramRemarks = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("Remarks"), DbType.String, paramRemarks)

        Dim paramledgerAgentClientId As Object
        If de_agentclientopamt.ledgerAgentClientId.HasValue Then
            paramledgerAgentClientId = de_agentclientopamt.ledgerAgentClientId
        Else
            paramledgerAgentClientId = DBNull.Value
        End If
        dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ledgerAgentClientId"), DbType.Int32, paramledgerAgentClientId)

        ' CInt converts the numeric value from scope_identity(); for example, a returned 1057D
        ' becomes 1057 and is written to the caller's ByRef variable. If the insert fails, the
        ' variable is left unchanged.
        Try
            If transaction Is Nothing Then
                AgentClientOpAmtId = CInt(dbase.ExecuteScalar(dbcmd))
            Else
                AgentClientOpAmtId = CInt(dbase.ExecuteScalar(dbcmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was supplied. A transaction's
            ' connection stays open so that the caller can still commit or roll back.
            If transaction Is Nothing AndAlso Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region " Update Overloads "

    ''' <summary>
    ''' Note that the argument order differs from Insert: criteria comes before transaction, and
    ''' connectionStringName comes last. Nothing for criteria selects the update by
    ''' AgentClientOpAmtId.
    ''' </summary>
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt) As Integer
        Return Update(de_agentclientopamt, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(de_agentclientopamt, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Passes Nothing as criteria, so the row is chosen by the model's AgentClientOpAmtId.
    ''' </summary>
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(de_agentclientopamt, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' The criteria text is placed verbatim after "where" and must be a complete SQL predicate on
    ''' this table's columns. Every row it matches receives the same SET values, and the model's
    ''' AgentClientOpAmtId is ignored.
    ''' </summary>
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal criteria As String) As Integer
        Return Update(de_agentclientopamt, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(de_agentclientopamt, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(de_agentclientopamt, criteria, transaction, String.Empty)
    End Function

#End Region

#Region " Update method "

    '''<summary>
    ''' Updates a record in the de_AgentClientOpAmt table.
    ''' </summary>
    ''' <param name="de_agentclientopamt">A model object. See <see cref="de_AgentClientOpAmt"/></param>
    ''' <param name="criteria">The criteria that represents a custom 'where' clause. See <see cref="String.Empty">String</see>. 
    ''' When nothing is specified in the <paramref name="criteria"/> parameter then the AgentClientOpAmtId
    ''' field of the <paramref name="de_agentclientopamt"/> parameter is used as search criteria.</param>
    ''' <param name="transaction">A transaction object. See <see cref="DbTransaction"/></param>
    ''' <param name="connectionStringName">The ConnectionStringName to use for retrieving the connection string from the application's .config file. See <see cref="String.Empty">String</see>
    ''' Note: This parameter is case-sensitive.</param>
    ''' <remarks>When <paramref name="connectionStringName"/> is not specified (or String.Empty)
    ''' then the default connectionstring name is retrieved from the
    ''' pelravia_default_connection_string setting in the .config file which, in turn, is used
    ''' to retrieve the actual connection string from the .config file's
    ''' connectionStrings section. <br></br>
    ''' <code>
    ''' Usage: de_AgentClientOpAmtDalc.Update(de_agentclientopamt)
    ''' </code>
    ''' <para></para>
    ''' </remarks>
    Public Shared Function Update(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim dbase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand
        Dim sb As New StringBuilder

        ' The SET list holds only fields that have a value, so Nothing means "leave this column
        ' unchanged". The separator check adds ", " before every item except the first. For
        ' example, with only TransactionAmount and Remarks set, the list reads "TransactionAmount
        ' = @TransactionAmount, Remarks = @Remarks".
        If de_agentclientopamt.AgentClientId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AgentClientId = {0}", dbase.BuildParameterName("AgentClientId"))
        End If

        ' A DateTime.MinValue date still enters the SET list. The parameter loop below then binds
        ' it to NULL, which is the way to clear a date column.
        If de_agentclientopamt.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TransactionDate = {0}", dbase.BuildParameterName("TransactionDate"))
        End If

        If de_agentclientopamt.TransactionAmount.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TransactionAmount = {0}", dbase.BuildParameterName("TransactionAmount"))
        End If

        If de_agentclientopamt.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TransactionType = {0}", dbase.BuildParameterName("TransactionType"))
        End If

        If de_agentclientopamt.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("EnteredBy = {0}", dbase.BuildParameterName("EnteredBy"))
        End If

        If de_agentclientopamt.PassedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PassedBy = {0}", dbase.BuildParameterName("PassedBy"))
        End If

        If de_agentclientopamt.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", dbase.BuildParameterName("CreatedBy"))
        End If

        If de_agentclientopamt.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", dbase.BuildParameterName("CreatedOn"))
        End If

        If de_agentclientopamt.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedBy = {0}", dbase.BuildParameterName("LastModifiedBy"))
        End If

        If de_agentclientopamt.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedOn = {0}", dbase.BuildParameterName("LastModifiedOn"))
        End If

        If de_agentclientopamt.ModeOfTransactionCode.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ModeOfTransactionCode = {0}", dbase.BuildParameterName("ModeOfTransactionCode"))
        End If

        If de_agentclientopamt.TransactionDescriptionId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TransactionDescriptionId = {0}", dbase.BuildParameterName("TransactionDescriptionId"))
        End If

        ' Remarks has no sentinel value: Nothing leaves the column unchanged, so this method
        ' cannot set Remarks to NULL, though it can set an empty string.
        If de_agentclientopamt.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Remarks = {0}", dbase.BuildParameterName("Remarks"))
        End If

        If de_agentclientopamt.ledgerAgentClientId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ledgerAgentClientId = {0}", dbase.BuildParameterName("ledgerAgentClientId"))
        End If

        ' With no field set, there is nothing to update, so 0 is returned before any command is
        ' built or sent. Callers get the same 0 as when no row matches.
        If sb.Length = 0 Then
            Return 0
        End If

        ' The default clause keys on AgentClientOpAmtId. A full example is "update
        ' de_AgentClientOpAmt set TransactionAmount = @TransactionAmount  where
        ' AgentClientOpAmtId = @AgentClientOpAmtId".
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  AgentClientOpAmtId = {0}", dbase.BuildParameterName("AgentClientOpAmtId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is added only after the emptiness check, so that check looks
        ' only at the SET list.
        sb.Insert(0, "update de_AgentClientOpAmt set ")

        dbcmd = dbase.GetSqlStringCommand(sb.ToString())

        ' Each condition in this block must match the one that added the same field to the SET
        ' list. Every placeholder needs exactly one parameter, and a parameter for a field that is
        ' not in the text is not expected. The MinValue sentinel binds NULL; for example,
        ' AgentClientId = Int32.MinValue updates the column to NULL.
        If de_agentclientopamt.AgentClientId.HasValue Then
            If de_agentclientopamt.AgentClientId.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("AgentClientId"), DbType.Int32, de_agentclientopamt.AgentClientId)
            End If
        End If

        If de_agentclientopamt.TransactionDate.HasValue Then
            If de_agentclientopamt.TransactionDate.Value = DateTime.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDate"), DbType.DateTime, de_agentclientopamt.TransactionDate)
            End If
        End If

        ' For the amount, the sentinel is Decimal.MinValue, so a real amount equal to that value
        ' cannot be stored through Update.
        If de_agentclientopamt.TransactionAmount.HasValue Then
            If de_agentclientopamt.TransactionAmount.Value = Decimal.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionAmount"), DbType.Decimal, de_agentclientopamt.TransactionAmount)
            End If
        End If

        If de_agentclientopamt.TransactionType.HasValue Then
            If de_agentclientopamt.TransactionType.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionType"), DbType.Int32, de_agentclientopamt.TransactionType)
            End If
        End If

        If de_agentclientopamt.EnteredBy.HasValue Then
            If de_agentclientopamt.EnteredBy.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("EnteredBy"), DbType.Int32, de_agentclientopamt.EnteredBy)
            End If
        End If

        If de_agentclientopamt.PassedBy.HasValue Then
            If de_agentclientopamt.PassedBy.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("PassedBy"), DbType.Int32, de_agentclientopamt.PassedBy)
            End If
        End If

        If de_agentclientopamt.CreatedBy.HasValue Then
            If de_agentclientopamt.CreatedBy.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, de_agentclientopamt.CreatedBy)
            End If
        End If

        If de_agentclientopamt.CreatedOn.HasValue Then
            If de_agentclientopamt.CreatedOn.Value = DateTime.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, de_agentclientopamt.CreatedOn)
            End If
        End If

        If de_agentclientopamt.LastModifiedBy.HasValue Then
            If de_agentclientopamt.LastModifiedBy.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, de_agentclientopamt.LastModifiedBy)
            End If
        End If

        If de_agentclientopamt.LastModifiedOn.HasValue Then
            If de_agentclientopamt.LastModifiedOn.Value = DateTime.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, de_agentclientopamt.LastModifiedOn)
            End If
        End If

        If de_agentclientopamt.ModeOfTransactionCode.HasValue Then
            If de_agentclientopamt.ModeOfTransactionCode.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, de_agentclientopamt.ModeOfTransactionCode)
            End If
        End If

        If de_agentclientopamt.TransactionDescriptionId.HasValue Then
            If de_agentclientopamt.TransactionDescriptionId.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("TransactionDescriptionId"), DbType.Int32, de_agentclientopamt.TransactionDescriptionId)
            End If
        End If

        If de_agentclientopamt.Remarks IsNot Nothing Then
            dbase.AddInParameter(dbcmd, dbase.BuildParameterName("Remarks"), DbType.String, de_agentclientopamt.Remarks)
        End If

        If de_agentclientopamt.ledgerAgentClientId.HasValue Then
            If de_agentclientopamt.ledgerAgentClientId.Value = Int32.MinValue Then
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ledgerAgentClientId"), DbType.Int32, DBNull.Value)
            Else
                dbase.AddInParameter(dbcmd, dbase.BuildParameterName("ledgerAgentClientId"), DbType.Int32, de_agentclientopamt.ledgerAgentClientId)
            End If
        End If

        ' The key parameter is bound only for the default where clause, matching the text built
        ' above. AgentClientOpAmtId is read without a HasValue check.
        If String.IsNullOrEmpty(criteria) Then
            dbase.AddInParameter(dbcmd, dbase.BuildParameterName("AgentClientOpAmtId"), DbType.Int32, de_agentclientopamt.AgentClientOpAmtId)
        End If

        Dim rowsAffected As Integer
        Try
            ' rowsAffected is the count ExecuteNonQuery reports; 0 means no row matched the key or
            ' criteria.
            If transaction Is Nothing Then
                rowsAffected = dbase.ExecuteNonQuery(dbcmd)
            Else
                rowsAffected = dbase.ExecuteNonQuery(dbcmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
        Return rowsAffected

    End Function

#End Region

#Region " Delete Overloads "

    ''' <summary>
    ''' The model forms delete by the model's AgentClientOpAmtId. The criteria forms pass Nothing as
    ''' the model, so their criteria must not be empty: the key path reads AgentClientOpAmtId from
    ''' the model and would raise a NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal de_agentclientopamt As de_AgentClientOpAmt) As Integer
        Return Delete(de_agentclientopamt, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(de_agentclientopamt, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(de_agentclientopamt, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria is inserted verbatim after "where"; all rows it matches are deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

#End Region

#Region " Delete method "

    '''<summary>
    ''' Deletes a record from the de_AgentClientOpAmt table by its primary key.
    ''' </summary>
    ''' <param name="de_agentclientopamt">A model object. See <see cref="de_AgentClientOpAmt"/></param>
    ''' <param name="criteria">The criteria that represents a custom 'where' clause. See <see cref="String.Empty">String</see>. 
    ''' When nothing is specified in the <paramref name="criteria"/> parameter then the primary key 
    ''' of the <paramref name="de_agentclientopamt"/> parameter is used as search criteria.</param>
    ''' <param name="transaction">A transaction object. See <see cref="DbTransaction"/></param>
    ''' <param name="connectionStringName">The ConnectionStringName to use for retrieving the connection string from the application's .config file. See <see cref="String.Empty">String</see>
    ''' Note: This parameter is case-sensitive.</param>
    ''' <remarks>When <paramref name="connectionStringName"/> is not specified (or String.Empty)
    ''' then the default connectionstring name is retrieved from the
    ''' pelravia_default_connection_string setting in the .config file which, in turn, is used
    ''' to retrieve the actual connection string from the .config file's
    ''' connectionStrings section. <br></br>
    ''' <code>
    ''' Usage: de_AgentClientOpAmtDalc.Delete(New de_AgentClientOpAmt(primary key))
    ''' </code>
    ''' <para></para>
    ''' </remarks>
    Public Shared Function Delete(ByVal de_agentclientopamt As de_AgentClientOpAmt, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim dbase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand
        Dim sb As New StringBuilder

        ' Without criteria, the statement reads "delete from de_AgentClientOpAmt where
        ' AgentClientOpAmtId =  @AgentClientOpAmtId" on SQL Server. With criteria, the caller's
        ' predicate replaces the key test.
        sb.AppendFormat("delete from de_AgentClientOpAmt")
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where AgentClientOpAmtId =  {0}", dbase.BuildParameterName("AgentClientOpAmtId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        dbcmd = dbase.GetSqlStringCommand(sb.ToString())

        ' The key parameter is bound only when the placeholder was written into the text above, so
        ' both conditions must stay the same.
        If String.IsNullOrEmpty(criteria) Then
            dbase.AddInParameter(dbcmd, dbase.BuildParameterName("AgentClientOpAmtId"), DbType.Int32, de_agentclientopamt.AgentClientOpAmtId)
        End If


        ' The return value is the number of rows removed, which can exceed one for broad criteria,
        ' or be 0 when nothing matched.
        Dim rowsAffected As Integer
        Try
            If transaction Is Nothing Then
                rowsAffected = dbase.ExecuteNonQuery(dbcmd)
            Else
                rowsAffected = dbase.ExecuteNonQuery(dbcmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, only a connection used outside a caller's transaction is
            ' closed here.
            If transaction Is Nothing AndAlso Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
        Return rowsAffected

    End Function

#End Region

#Region " Retrieve Overloads "

    ''' <summary>
    ''' Builds "select * from de_AgentClientOpAmt" and appends " where " plus the criteria verbatim
    ''' when criteria is not empty. Empty or Nothing criteria returns every row. BuildList needs all
    ''' fifteen mapped columns, so the select list must stay "*" or name each of them.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of de_AgentClientOpAmt)

        Dim sql As String = "select * from de_AgentClientOpAmt"
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        Dim dbase As Database
        ' Nothing and String.Empty are treated alike and fall back to
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader failed
        ' before a reader existed.
        Dim dataReader As DbDataReader = Nothing
        Try
            ' ExecuteReader returns an IDataReader. DirectCast to DbDataReader, which BuildList
            ' takes, throws InvalidCastException if the provider's reader does not derive from it.
            dataReader = DirectCast(dbase.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' BuildList reads the reader to its end before Return completes, so the list is fully
            ' built before Finally closes the reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed only once: the test skips a Nothing reader and one that is
            ' already closed.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of de_AgentClientOpAmt)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of de_AgentClientOpAmt)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The integer key is formatted into the criteria, for example "AgentClientOpAmtId = 42", so
    ''' only digits and a minus sign can reach the SQL text.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal agentclientopamtid As Integer, ByVal connectionStringName As String) As de_AgentClientOpAmt
        Dim results As List(Of de_AgentClientOpAmt) = Retrieve(String.Format("AgentClientOpAmtId = {0}", agentclientopamtid), connectionStringName)
        ' A missing key returns Nothing, not an empty model, so callers must test for Nothing.
        If results.Count = 0 Then
            Return Nothing
        End If
        ' If several rows matched, only the first one read is returned.
        Return results.Item(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal agentclientopamtid As Integer) As de_AgentClientOpAmt
        Return RetrieveByKey(agentclientopamtid, String.Empty)
    End Function

#End Region

#Region " Build List method "

    ''' <summary>
    ''' Creates one model per row until Read returns False; an empty result gives an empty list, not
    ''' Nothing. Each column is looked up by name, so a result set without one of these columns
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of de_AgentClientOpAmt)
        Dim values As New List(Of de_AgentClientOpAmt)
        Dim record As de_AgentClientOpAmt
        Do While dataReader.Read()

            record = New de_AgentClientOpAmt()

            ' A NULL column leaves the property at its default. DirectCast needs the exact boxed
            ' type: an int column gives Integer, but a bigint column would throw
            ' InvalidCastException.
            If Not IsDBNull(dataReader("AgentClientOpAmtId")) Then record.AgentClientOpAmtId = DirectCast(dataReader("AgentClientOpAmtId"), Integer)
            If Not IsDBNull(dataReader("AgentClientId")) Then record.AgentClientId = DirectCast(dataReader("AgentClientId"), Integer)
            If Not IsDBNull(dataReader("TransactionDate")) Then record.TransactionDate = DirectCast(dataReader("TransactionDate"), Date)
            ' The column must come back as a .NET Decimal, as SQL Server decimal and money types
            ' do.
            If Not IsDBNull(dataReader("TransactionAmount")) Then record.TransactionAmount = DirectCast(dataReader("TransactionAmount"), Decimal)
            If Not IsDBNull(dataReader("TransactionType")) Then record.TransactionType = DirectCast(dataReader("TransactionType"), Integer)
            If Not IsDBNull(dataReader("EnteredBy")) Then record.EnteredBy = DirectCast(dataReader("EnteredBy"), Integer)
            If Not IsDBNull(dataReader("PassedBy")) Then record.PassedBy = DirectCast(dataReader("PassedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then record.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then record.CreatedOn = DirectCast(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then record.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then record.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), Date)
            If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then record.ModeOfTransactionCode = DirectCast(dataReader("ModeOfTransactionCode"), Integer)
            If Not IsDBNull(dataReader("TransactionDescriptionId")) Then record.TransactionDescriptionId = DirectCast(dataReader("TransactionDescriptionId"), Integer)
            ' Remarks must be a character column so the value arrives as a String.
            If Not IsDBNull(dataReader("Remarks")) Then record.Remarks = DirectCast(dataReader("Remarks"), String)
            If Not IsDBNull(dataReader("ledgerAgentClientId")) Then record.ledgerAgentClientId = DirectCast(dataReader("ledgerAgentClientId"), Integer)

            values.Add(record)

        Loop
        Return values
    End Function

    ''' <summary>
    ''' Fills one new model per DataRow by matching each public property to a column of the same
    ''' name. An empty table returns Nothing rather than an empty list. The DataRow indexer throws
    ''' ArgumentException if any property has no matching column, and SetValue fails if a column's
    ''' value type does not fit the property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of de_AgentClientOpAmt)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim de_agentclientopamtList As New List(Of de_AgentClientOpAmt)
        ' This first instance serves only to read the property list once. Each row then gets its
        ' own fresh instance in the loop.
        Dim record As New de_AgentClientOpAmt

        Dim properties() As PropertyInfo = record.GetType().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            record = New de_AgentClientOpAmt
            For Each pi As PropertyInfo In properties
                ' DBNull becomes Nothing, which leaves a nullable property without a value. This
                ' mirrors ToDataTable, which writes Nothing as DBNull.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(record, Nothing, Nothing)
                Else
                    pi.SetValue(record, dr(pi.Name), Nothing)
                End If
            Next
            de_agentclientopamtList.Add(record)
        Next
        record = Nothing
        properties = Nothing

        Return de_agentclientopamtList
    End Function

#End Region

#Region "To DataTable"
    ''' <summary>
    ''' Builds one column per public property and one row per model, the reverse of ToListOfObjects.
    ''' An empty list returns Nothing. The properties come from the first item's runtime type and
    ''' are used for every item.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal de_agentclientopamtList As List(Of de_AgentClientOpAmt)) As DataTable
        If de_agentclientopamtList.Count = 0 Then Return Nothing
        Dim properties() As PropertyInfo = de_agentclientopamtList.Item(0).GetType().GetProperties()
        Dim dt As New DataTable()
        For Each pi As PropertyInfo In properties

            ' A generic property type is treated as Nullable(Of T), because a DataColumn cannot
            ' take Nullable directly. For Nullable(Of Integer), ToString gives
            ' "System.Nullable`1[System.Int32]". Taking the text from "[" and removing the
            ' brackets leaves "System.Int32". Type.GetType then resolves that without throwing and
            ' ignores case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New System.Data.DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties, such as a String or a plain Integer key, keep their own
                ' type as the column type.
                dt.Columns.Add(New System.Data.DataColumn(pi.Name, pi.PropertyType))
            End If

        Next pi
        Dim dr As DataRow
        Dim record As de_AgentClientOpAmt
        For i As Integer = 0 To de_agentclientopamtList.Count - 1
            record = de_agentclientopamtList.Item(i)
            dr = dt.NewRow
            For Each pi As PropertyInfo In properties
                ' A property that is Nothing is stored as DBNull.Value, the DataTable form of a
                ' missing value, so a round trip through ToListOfObjects gives Nothing again.
                If pi.GetValue(record, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(record, Nothing)
                End If
            Next pi
            ' NewRow only creates a row with this table's schema; Rows.Add is what puts it in the
            ' table.
            dt.Rows.Add(dr)
        Next i
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
#End Region


End Class
End Namespace
