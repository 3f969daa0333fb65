' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet through the Enterprise Library Database API. For each procedure, the shorter
' overloads pass a Nothing transaction and/or a Nothing connection string name on to the overload
' that takes both, which does the work. That overload picks the database, builds a
' stored-procedure command, and sends every nullable argument as either its value or DBNull. It
' runs the command inside or outside the caller's transaction, then copies the return value and
' any @error output back into the ByRef arguments. It closes the connection only when no
' transaction was supplied, because only then does the call own the connection.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Entities
Imports Microsoft.Practices.EnterpriseLibrary.Data.SqlClient

Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_audit_createTriggersXml"

    Public Shared Function pr_audit_createTriggersXml( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_tablename As System.String, _
        ByVal p_iscreateinserttrigger As System.Nullable(Of Boolean), _
        ByVal p_iscreateupdatetrigger As System.Nullable(Of Boolean), _
        ByVal p_iscreatedeletetrigger As System.Nullable(Of Boolean), _
        ByVal p_onlydropthetrigger As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Dim db As Database
        ' Nothing and "" are treated the same, so both resolve to
        ' ConfigManager.ConnectionStringName; only a non-empty name selects a different configured
        ' database.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets the command type to StoredProcedure, so the string must match
        ' the procedure name on the server exactly.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_audit_createTriggersXml")
        ' A ReturnValue parameter sends nothing to the server; the incoming return_value only
        ' fills the slot, and after execution the slot holds the procedure's RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing table name still adds the parameter, with DBNull, so the procedure always
        ' receives the full parameter list and sees NULL rather than an omitted argument.
        If Not p_tablename Is Nothing Then
            db.AddParameter(dbCommand, "@p_tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tablename)
        Else
            db.AddParameter(dbCommand, "@p_tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after the parameter is added, for both branches, so the length is fixed at
        ' 100 instead of being inferred from whatever string was passed.
        dbCommand.Parameters("@p_tableName").Size = 100
        ' IsNot Nothing on a Nullable(Of Boolean) tests HasValue. An unset flag is sent explicitly
        ' as NULL, and in SQL Server an explicitly passed NULL overrides any default declared on
        ' the procedure parameter.
        If p_iscreateinserttrigger IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_isCreateInsertTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_iscreateinserttrigger)
        Else
            db.AddParameter(dbCommand, "@p_isCreateInsertTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_iscreateupdatetrigger IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_isCreateUpdateTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_iscreateupdatetrigger)
        Else
            db.AddParameter(dbCommand, "@p_isCreateUpdateTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_iscreatedeletetrigger IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_isCreateDeleteTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_iscreatedeletetrigger)
        Else
            db.AddParameter(dbCommand, "@p_isCreateDeleteTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_onlydropthetrigger IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_onlyDropTheTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_onlydropthetrigger)
        Else
            db.AddParameter(dbCommand, "@p_onlyDropTheTrigger", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Everything that touches the connection is inside Try, so the Finally block runs whether
        ' execution succeeds or throws.
        Try
            ' The same configured timeout applies to every call in this class; a long trigger or
            ' balancing run that exceeds it fails with an exception instead of returning.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, ExecuteDataSet opens and manages its own connection; with one,
            ' the command runs on the transaction's connection so its work commits or rolls back
            ' with the caller's other statements.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled the DataSet,
            ' since they become available once the results are consumed. A DBNull result leaves
            ' the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns a boxed Integer; CType unboxes it into Nullable(Of
                ' Integer), so a return code of 0 arrives as 0, not Nothing.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction was passed, the connection belongs to the caller and must stay
            ' open for later statements and the commit, so it is closed only on the no-transaction
            ' path.
            If transaction Is Nothing Then
                ' The Nothing check comes first, and AndAlso short-circuits, so State is never
                ' read from a missing connection; an already closed connection is left as is.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_b_AccountBalancing"

    ''' <summary>
    ''' Simplest form: runs pr_b_AccountBalancing on the default configured database with no
    ''' transaction, returning the result sets plus return_value and error through ByRef.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancing( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_asondate As System.Nullable(Of Date), _
        ByVal p_accountheadid As System.Nullable(Of Integer), _
        ByVal p_accountid As System.Nullable(Of Integer), _
        ByVal p_method As System.Nullable(Of Decimal), _
        ByVal isnestedcalling As System.Nullable(Of Boolean), _
        ByVal p_isshowrecords As System.Nullable(Of Boolean), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        ' DirectCast gives the Nothing a DbTransaction type so the call binds to the
        ' twelve-argument overload; the trailing Nothing falls back to the default connection
        ' string.
        Return pr_b_AccountBalancing(DirectCast(Nothing, DbTransaction), return_value, p_asondate, p_accountheadid, p_accountid, p_method, isnestedcalling, p_isshowrecords, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but targets the named database; a null or empty name still means the default.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancing( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_asondate As System.Nullable(Of Date), _
        ByVal p_accountheadid As System.Nullable(Of Integer), _
        ByVal p_accountid As System.Nullable(Of Integer), _
        ByVal p_method As System.Nullable(Of Decimal), _
        ByVal isnestedcalling As System.Nullable(Of Boolean), _
        ByVal p_isshowrecords As System.Nullable(Of Boolean), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Return pr_b_AccountBalancing(DirectCast(Nothing, DbTransaction), return_value, p_asondate, p_accountheadid, p_accountid, p_method, isnestedcalling, p_isshowrecords, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction against the default database; the caller keeps
    ''' responsibility for committing and closing.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancing( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_asondate As System.Nullable(Of Date), _
        ByVal p_accountheadid As System.Nullable(Of Integer), _
        ByVal p_accountid As System.Nullable(Of Integer), _
        ByVal p_method As System.Nullable(Of Decimal), _
        ByVal isnestedcalling As System.Nullable(Of Boolean), _
        ByVal p_isshowrecords As System.Nullable(Of Boolean), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        Return pr_b_AccountBalancing(transaction, return_value, p_asondate, p_accountheadid, p_accountid, p_method, isnestedcalling, p_isshowrecords, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every pr_b_AccountBalancing overload: resolves the database, binds eleven
    ''' parameters plus the return value, executes, and copies return_value and error back.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancing( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_asondate As System.Nullable(Of Date), _
        ByVal p_accountheadid As System.Nullable(Of Integer), _
        ByVal p_accountid As System.Nullable(Of Integer), _
        ByVal p_method As System.Nullable(Of Decimal), _
        ByVal isnestedcalling As System.Nullable(Of Boolean), _
        ByVal p_isshowrecords As System.Nullable(Of Boolean), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_AccountBalancing")
        ' Same placeholder pattern as the other procedures: the value passed in is ignored and the
        ' procedure's RETURN code is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_asondate IsNot Nothing Then
            ' A date with no value is sent as NULL; a value is passed as DbType.DateTime with its
            ' time part kept.
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_method IsNot Nothing Then
            ' p_method is a Decimal with no precision or scale set here, so the provider infers
            ' them from the value passed.
            db.AddParameter(dbCommand, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_method)
        Else
            db.AddParameter(dbCommand, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @isNestedCalling is the only parameter here without the p_ prefix; names must match the
        ' procedure's declared parameters exactly, including this one.
        If isnestedcalling IsNot Nothing Then
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isshowrecords IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_isShowRecords", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_isshowrecords)
        Else
            db.AddParameter(dbCommand, "@p_isShowRecords", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error goes both ways: the caller's current string is sent in, and the procedure may
        ' overwrite it. Unlike the inputs above, this value is passed as-is and not mapped to
        ' DBNull.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit Size to receive data; 4000 caps the message
        ' the procedure can hand back.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Copied back only when the procedure left a non-NULL value; otherwise the caller's
            ' [error] keeps what it sent in. For example, "" in with NULL out stays "".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies: only a connection this call opened itself, with no
            ' transaction supplied, is closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_b_AccountBalancingByAccountType"

    ''' <summary>
    ''' Runs pr_b_AccountBalancingByAccountType on the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancingByAccountType( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_date As System.Nullable(Of Date), _
        ByVal p_accounttypecode As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        ' Supplies Nothing for both the transaction and the connection string name, so the
        ' eight-argument overload uses its own connection on the configured default database.
        Return pr_b_AccountBalancingByAccountType(DirectCast(Nothing, DbTransaction), return_value, p_date, p_accounttypecode, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Targets the named database without a transaction; a null or empty name still resolves to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancingByAccountType( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_date As System.Nullable(Of Date), _
        ByVal p_accounttypecode As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Return pr_b_AccountBalancingByAccountType(DirectCast(Nothing, DbTransaction), return_value, p_date, p_accounttypecode, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database.
    ''' </summary>
    Public Shared Function pr_b_AccountBalancingByAccountType( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_date As System.Nullable(Of Date), _
        ByVal p_accounttypecode As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        Return pr_b_AccountBalancingByAccountType(transaction, return_value, p_date, p_accounttypecode, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_b_AccountBalancingByAccountType( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_date As System.Nullable(Of Date), _
        ByVal p_accounttypecode As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_AccountBalancingByAccountType")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date IsNot Nothing Then
            ' The date is sent as DbType.DateTime or NULL, following the same HasValue rule as the
            ' other nullable inputs.
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accounttypecode IsNot Nothing Then
            ' The account type code is a plain Int32 here; a missing code is sent as NULL rather
            ' than 0.
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The in/out error string works the same way as in pr_b_AccountBalancing, including the
        ' fixed 4000 size on the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            ' This procedure's debug parameter is bound as "@Debug"; the name is sent exactly as
            ' written here.
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return code and error are read only after the DataSet is filled; DBNull leaves each
            ' ByRef argument as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction keeps its connection open; only a self-opened connection is
            ' closed.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_b_AccountNumberMappingSave"

    ''' <summary>
    ''' Runs pr_b_AccountNumberMappingSave on the default database without a transaction, passing
    ''' the mapping as one XML string.
    ''' </summary>
    Public Shared Function pr_b_AccountNumberMappingSave( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_accountnumbermappingxml As System.String, _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        ' Both the transaction and the connection string name are Nothing, so the full overload
        ' opens and closes its own connection.
        Return pr_b_AccountNumberMappingSave(DirectCast(Nothing, DbTransaction), return_value, p_accountnumbermappingxml, p_enteredby, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same, against the named database; a null or empty name still means the default.
    ''' </summary>
    Public Shared Function pr_b_AccountNumberMappingSave( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_accountnumbermappingxml As System.String, _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Return pr_b_AccountNumberMappingSave(DirectCast(Nothing, DbTransaction), return_value, p_accountnumbermappingxml, p_enteredby, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, so the save is committed or rolled back along with the
    ''' caller's other work.
    ''' </summary>
    Public Shared Function pr_b_AccountNumberMappingSave( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_accountnumbermappingxml As System.String, _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        Return pr_b_AccountNumberMappingSave(transaction, return_value, p_accountnumbermappingxml, p_enteredby, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for the mapping save: sends the XML text, who entered it, and the org element,
    ''' then reads back return_value and error.
    ''' </summary>
    Public Shared Function pr_b_AccountNumberMappingSave( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_accountnumbermappingxml As System.String, _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByVal p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_AccountNumberMappingSave")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing XML string becomes NULL; an empty string is not Nothing and is sent as an
        ' empty string.
        If Not p_accountnumbermappingxml Is Nothing Then
            db.AddParameter(dbCommand, "@p_AccountNumberMappingXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumbermappingxml)
        Else
            db.AddParameter(dbCommand, "@p_AccountNumberMappingXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The XML is sent as AnsiString with its length fixed at 8000, so the whole mapping has to
        ' fit in one non-Unicode string of that size.
        dbCommand.Parameters("@p_AccountNumberMappingXml").Size = 8000
        If p_enteredby IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_EnteredBy", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_EnteredBy", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid IsNot Nothing Then
            ' This procedure's parameter is "@p_OrgElementId", which differs in case from the
            ' "@p_orgElementId" used by the balancing procedures; each string is sent exactly as
            ' written.
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An explicit size is needed for the returned error text, as in the other procedures; up
        ' to 4000 characters come back.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The RETURN code is copied back only when it is not DBNull, so a failed read leaves
            ' the caller's value in place.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only on the no-transaction path, when this call opened
            ' it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_b_AddHostAccount"

    ''' <summary>
    ''' Adds a hosting link between two accounts, given by the hosting and hosted account ids, on
    ''' the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_b_AddHostAccount( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_hostedbyaccountid As System.Nullable(Of Integer), _
        ByVal p_hostedaccountid As System.Nullable(Of Integer), _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        ' Forwards to the eight-argument overload with a typed Nothing transaction and a Nothing
        ' connection string name, so the default database is used.
        Return pr_b_AddHostAccount(DirectCast(Nothing, DbTransaction), return_value, p_hostedbyaccountid, p_hostedaccountid, p_enteredby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same, against the named database; a null or empty name falls back to the default, as in the
    ''' other procedures.
    ''' </summary>
    Public Shared Function pr_b_AddHostAccount( _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_hostedbyaccountid As System.Nullable(Of Integer), _
        ByVal p_hostedaccountid As System.Nullable(Of Integer), _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As [String] _
    ) As DataSet
        Return pr_b_AddHostAccount(DirectCast(Nothing, DbTransaction), return_value, p_hostedbyaccountid, p_hostedaccountid, p_enteredby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; the caller must commit and
    ''' close.
    ''' </summary>
    Public Shared Function pr_b_AddHostAccount( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        ByVal p_hostedbyaccountid As System.Nullable(Of Integer), _
        ByVal p_hostedaccountid As System.Nullable(Of Integer), _
        ByVal p_enteredby As System.Nullable(Of Integer), _
        ByRef [error] As System.String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As DataSet
        ' The trailing Nothing selects the default connection string, while the transaction
        ' argument passes the caller's transaction through unchanged.
        Return pr_b_AddHostAccount(transaction, return_value, p_hostedbyaccountid, p_hostedaccountid, p_enteredby, [error], debug, Nothing)
    End Function

#End Region

End Class
