' Each shared function wraps one stored procedure. It builds a stored-procedure command through
' the Enterprise Library Database object and binds every argument as a typed parameter,
' substituting DBNull for absent values. It then runs the command into a DataSet and copies the
' return value and any output parameters back into the caller's ByRef arguments. Shorter overloads
' pass Nothing for the transaction and connection name, which selects the configured default
' connection and lets the call manage its own connection. With a caller's transaction, the command
' runs on that transaction's connection and the connection is left open for the caller to commit
' or roll back.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Security.Cryptography
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports Pelravia.Practices.EnterpriseLibrary.Exceptions
Imports Pelravia.Practices.EnterpriseLibrary.Utility
Imports Pelravia.Practices.EnterpriseLibrary.Registry
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_InwardReturnTransaction with fifteen input values and gets back the procedure
    ''' status, two generated ids and an error message. The generated ids and the message come back
    ''' through ByRef arguments, not through the DataSet. Each ByRef argument is overwritten only
    ''' when the procedure hands back a non-NULL value, so a caller that reads them must allow for
    ''' the value it passed in surviving unchanged.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransaction( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByVal p_accountheadid As Nullable(Of System.Int32), _
        ByVal p_accountid As Nullable(Of System.Int32), _
        ByVal p_instrumenttypeid As Nullable(Of System.Int32), _
        ByVal p_instrumentnumber As System.String, _
        ByVal p_instrumentdate As Nullable(Of System.DateTime), _
        ByVal p_amount As Nullable(Of System.Decimal), _
        ByVal p_reasoncode As Nullable(Of System.Int32), _
        ByVal p_remarks As System.String, _
        ByVal p_returncharges As Nullable(Of System.Decimal), _
        ByVal p_transactiondate As Nullable(Of System.DateTime), _
        ByVal p_banklistid As Nullable(Of System.Int32), _
        ByVal p_branchlistid As Nullable(Of System.Int32), _
        ByVal p_orgelementid As Nullable(Of System.Int32), _
        ByVal p_enteredby As Nullable(Of System.Int32), _
        ByRef p_out_transactionid As Nullable(Of System.Int32), _
        ByRef p_out_returnid As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' A Nothing or empty connection name falls back to ConfigManager.ConnectionStringName. For
        ' example, passing "" resolves exactly like passing Nothing, and only a non-empty name
        ' picks a different configured database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text must match the database procedure name exactly, because
        ' GetStoredProcCommand sends it as a stored-procedure call and not as SQL text.
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand("pr_x_InwardReturnTransaction")
    
        ' As a ReturnValue parameter, its incoming value is not sent. After execution it holds the
        ' integer the procedure returned through RETURN.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            
        ' An absent Nullable is bound as DBNull rather than left unset, so the parameter is still
        ' sent and the procedure receives an explicit SQL NULL. An unset value would make
        ' SqlClient omit the parameter, and the procedure's own default would apply instead.
        If p_inwardreturntransactionid.HasValue = True Then
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inwardreturntransactionid)
        Else
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountheadid.HasValue = True Then
                    db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
                    db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountid.HasValue = True Then
                    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
                    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_instrumenttypeid.HasValue = True Then
                    db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
        Else
                    db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' String inputs are tested against Nothing only. An empty string is sent as an empty
        ' varchar, not as NULL, so callers must pass Nothing to clear the column.
        If p_instrumentnumber IsNot Nothing Then
                    db.AddParameter(cmd, "@p_InstrumentNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentnumber)
        Else
                    db.AddParameter(cmd, "@p_InstrumentNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is fixed after the parameter is added because AddParameter gets no size here.
        ' SqlClient sends at most 15 characters, so a longer instrument number is cut instead of
        ' rejected.
        cmd.Parameters("@p_InstrumentNumber").Size = 15
        If p_instrumentdate.HasValue = True Then
                    db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
        Else
                    db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_amount.HasValue = True Then
                    ' DbType.Currency maps to SQL Server money, which keeps four decimal places.
                    ' More precise Decimal amounts are rounded when sent.
                    db.AddParameter(cmd, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
                    db.AddParameter(cmd, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_reasoncode.HasValue = True Then
                    db.AddParameter(cmd, "@p_ReasonCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reasoncode)
        Else
                    db.AddParameter(cmd, "@p_ReasonCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_remarks IsNot Nothing Then
                    db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
                    db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Remarks are capped at 100 characters in the same way as the instrument number, with
        ' anything beyond that cut off.
        cmd.Parameters("@p_Remarks").Size = 100
        If p_returncharges.HasValue = True Then
                    ' Return charges use the same money mapping as the amount.
                    db.AddParameter(cmd, "@p_ReturnCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_returncharges)
        Else
                    db.AddParameter(cmd, "@p_ReturnCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_transactiondate.HasValue = True Then
                    db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
                    db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_banklistid.HasValue = True Then
                    db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
        Else
                    db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_branchlistid.HasValue = True Then
                    db.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchlistid)
        Else
                    db.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue = True Then
                    db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
                    db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
                    db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
                    db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Both generated ids are InputOutput rather than pure output, so whatever the caller
        ' currently holds is sent in first. The procedure can then overwrite them, and they are
        ' read back only after execution.
        db.AddParameter(cmd, "@p_Out_TransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_transactionid)
        db.AddParameter(cmd, "@p_Out_ReturnId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_returnid)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs an explicit size to receive data. Any error text
        ' longer than 4000 characters comes back truncated.
        cmd.Parameters("@error").Size = 4000
        ' Debug has its own DBNull branch like the other inputs, so leaving it unset sends SQL
        ' NULL rather than False.
        If debug.HasValue = True Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            Try
            ' The timeout comes from configuration on every call. Changing
            ' ConfigManager.CommandTimeOut affects all these wrappers at once.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction, ExecuteDataSet opens and uses its own connection. With one,
            ' the command joins the transaction's connection, so both must come from the same
            ' database.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, because SqlClient fills them in at that point. A DBNull result leaves
            ' the caller's variable as it was. For example, if @p_Out_ReturnId comes back NULL and
            ' the caller passed 7, p_out_returnid stays 7.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_TransactionId")) Then
                p_out_transactionid = CType(db.GetParameterValue(cmd, "@p_Out_TransactionId"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_ReturnId")) Then
                p_out_returnid = CType(db.GetParameterValue(cmd, "@p_Out_ReturnId"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' The error text is copied back only when the procedure sets it. A caller that
                ' passed a non-empty message in will still see that message after a run where the
                ' procedure left @error NULL.
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owned it. Inside a transaction, closing
            ' here would end the caller's transaction before commit, so that connection is left
            ' open.
            If ((transaction Is Nothing) _
                        AndAlso (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Uses the default connection and no transaction, passing Nothing for both so the full
    ''' overload picks the configured connection name.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionDelete( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InwardReturnTransactionDelete(Nothing, return_value, p_inwardreturntransactionid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the shortest overload, but with an explicit connection name. An empty name still
    ''' selects the default.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionDelete( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Return pr_x_InwardReturnTransactionDelete(Nothing, return_value, p_inwardreturntransactionid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionDelete( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InwardReturnTransactionDelete(transaction, return_value, p_inwardreturntransactionid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_InwardReturnTransactionDelete with a single id input plus the shared status, error
    ''' and debug parameters. The structure matches pr_x_InwardReturnTransaction: absent inputs go
    ''' as NULL, and outputs are read back only when non-NULL.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionDelete( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand("pr_x_InwardReturnTransactionDelete")
    
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            
        ' A missing id is still sent, as SQL NULL, so the procedure decides how to treat a delete
        ' with no target.
        If p_inwardreturntransactionid.HasValue = True Then
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inwardreturntransactionid)
        Else
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current error string is sent in as the starting value of @error.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' The same ownership rule applies here: the call opens its own connection only when no
            ' transaction is given.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Status and error are copied back only when non-NULL, so earlier values in the
            ' caller's variables can persist.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The transaction's connection is left open; only a connection this call opened is
            ' closed.
            If ((transaction Is Nothing) _
                        AndAlso (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default connection and no transaction. This forwards to the full
    ''' pr_x_InwardReturnTransactionPass overload with Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionPass( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByVal p_enteredby As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InwardReturnTransactionPass(Nothing, return_value, p_inwardreturntransactionid, p_enteredby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds an explicit connection name; a Nothing or empty name resolves to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionPass( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByVal p_enteredby As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Return pr_x_InwardReturnTransactionPass(Nothing, return_value, p_inwardreturntransactionid, p_enteredby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, with the connection name left for the full overload to
    ''' resolve as the default.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionPass( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByVal p_enteredby As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InwardReturnTransactionPass(transaction, return_value, p_inwardreturntransactionid, p_enteredby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_InwardReturnTransactionPass with an id and an entered-by user id. It returns the
    ''' procedure status and error text through ByRef arguments and any result sets through the
    ''' DataSet.
    ''' </summary>
    Public Shared Function pr_x_InwardReturnTransactionPass( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_inwardreturntransactionid As Nullable(Of System.Int32), _
        ByVal p_enteredby As Nullable(Of System.Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand("pr_x_InwardReturnTransactionPass")
    
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            
        If p_inwardreturntransactionid.HasValue = True Then
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inwardreturntransactionid)
        Else
                    db.AddParameter(cmd, "@p_InwardReturnTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A missing entered-by id is sent as SQL NULL, just like the transaction id.
        If p_enteredby.HasValue = True Then
                    db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
                    db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Results are collected the same way as in the other wrappers: status first, then
            ' error, each skipped when NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a self-opened connection is closed, so a caller's transaction survives this
            ' call.
            If ((transaction Is Nothing) _
                        AndAlso (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default connection and no transaction. The answer comes back in isexists, not in the
    ''' returned DataSet.
    ''' </summary>
    Public Shared Function pr_x_IsHearingDateExists( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_hearingdate As Nullable(Of System.DateTime), _
        ByRef isexists As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_IsHearingDateExists(Nothing, return_value, p_hearingdate, isexists, Nothing)
    End Function

    ''' <summary>
    ''' Adds an explicit connection name; empty or Nothing falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_IsHearingDateExists( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_hearingdate As Nullable(Of System.DateTime), _
        ByRef isexists As Nullable(Of System.Boolean), _
        ByVal connectionStringName As String) As DataSet
        Return pr_x_IsHearingDateExists(Nothing, return_value, p_hearingdate, isexists, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_IsHearingDateExists( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_hearingdate As Nullable(Of System.DateTime), _
        ByRef isexists As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_IsHearingDateExists(transaction, return_value, p_hearingdate, isexists, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_IsHearingDateExists for one hearing date and reports the procedure's answer
    ''' through the ByRef isexists Boolean. The returned DataSet carries only whatever result sets
    ''' the procedure selects.
    ''' </summary>
    Public Shared Function pr_x_IsHearingDateExists( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_hearingdate As Nullable(Of System.DateTime), _
        ByRef isexists As Nullable(Of System.Boolean), _
        ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand("pr_x_IsHearingDateExists")
    
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            
        ' A missing date is sent as SQL NULL, so the procedure itself decides the answer for an
        ' unknown date.
        If p_hearingdate.HasValue = True Then
                    db.AddParameter(cmd, "@p_HearingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_hearingdate)
        Else
                    db.AddParameter(cmd, "@p_HearingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            ' @isExists is bound straight from the caller's Nullable, without the DBNull
            ' substitution used for inputs. It is InputOutput so the procedure can write the
            ' answer back.
            db.AddParameter(cmd, "@isExists", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, isexists)
            Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' When the procedure leaves @isExists NULL, isexists keeps its incoming value. A
            ' caller that passed Nothing still has Nothing and cannot read that as False.
            If Not IsDBNull(db.GetParameterValue(cmd, "@isExists")) Then
                isexists = CType(db.GetParameterValue(cmd, "@isExists"), System.Nullable(Of System.Boolean))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened is closed; a caller's transaction connection is
            ' left open.
            If ((transaction Is Nothing) _
                        AndAlso (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default connection and no transaction. The suit id check answers through isexists.
    ''' </summary>
    Public Shared Function pr_x_IsSuitIDExists( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_casesuitid As Nullable(Of System.Int32), _
        ByRef isexists As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_IsSuitIDExists(Nothing, return_value, p_casesuitid, isexists, Nothing)
    End Function

    ''' <summary>
    ''' Adds an explicit connection name; a Nothing or empty name still selects the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_IsSuitIDExists( _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_casesuitid As Nullable(Of System.Int32), _
        ByRef isexists As Nullable(Of System.Boolean), _
        ByVal connectionStringName As String) As DataSet
        Return pr_x_IsSuitIDExists(Nothing, return_value, p_casesuitid, isexists, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and passes Nothing as the connection name, so the
    ''' five-argument overload picks the default.
    ''' </summary>
    Public Shared Function pr_x_IsSuitIDExists( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_casesuitid As Nullable(Of System.Int32), _
        ByRef isexists As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_IsSuitIDExists(transaction, return_value, p_casesuitid, isexists, Nothing)
    End Function

End Class
