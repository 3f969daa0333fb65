' Wraps a group of stored procedures as shared functions, and each function returns the
' procedure's result sets as a DataSet. Where shorter overloads exist, they pass Nothing for the
' transaction, the connection-string name or both, and hand off to the full-argument form, which
' does the work. The full form picks a Database from the given or configured connection name and
' builds the stored-procedure command. It adds the return-value slot and each nullable input,
' sending DBNull when the input is Nothing, then executes with or without the caller's
' transaction. Afterwards it copies the return code, and any output text, back into the ByRef
' arguments. Apart from the ConfigManager settings, which are read on every call, no state is kept
' between calls.
Imports System.Data.Common
Imports AdDataAccessComponent
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_p_LoanAnnexPeriodicData1 for one loan annex and returns all of its result sets,
    ''' filled into one DataSet. return_value is ByRef so that the procedure's integer return code
    ''' reaches the caller. Pass a transaction to run inside an open unit of work, or Nothing to let
    ''' the library open and close its own connection.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexPeriodicData1(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), loanannexid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim database As Database

        ' An empty string and Nothing are treated alike: both fall back to the configured default
        ' name, so the shorter overloads, which pass Nothing, reach the default. Example:
        ' connectionStringName = "" leads to CreateDatabase(ConfigManager.ConnectionStringName),
        ' while "Reports" leads to CreateDatabase("Reports").
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is only the procedure name. The parameter names added below must match
        ' the procedure's own parameter names, because stored-procedure parameters are bound by
        ' name.
        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_LoanAnnexPeriodicData1")

        ' With the ReturnValue direction, this slot receives the procedure's RETURN code after
        ' execution. The incoming return_value is not an input that the procedure reads.
        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing id is sent as DBNull.Value, so the procedure sees SQL NULL for the parameter.
        ' For example, loanannexid = Nothing sends @LoanAnnexId = NULL, and 42 sends 42.
        If loanannexid IsNot Nothing Then
            database.AddParameter(cmd, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            database.AddParameter(cmd, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from configuration on every call, so changing
            ' ConfigManager.CommandTimeOut affects every wrapper shown here at once.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            ' Without a transaction, the library opens a connection for this call only. With one,
            ' the command runs on the transaction's own connection and shares its commit or
            ' rollback, so the transaction must still be open at this point.
            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            ' This is read only after ExecuteDataSet has finished filling the DataSet, because
            ' return and output values are available only once the result stream has been
            ' consumed. A NULL return leaves return_value as the caller passed it; a RETURN 0 sets
            ' it to 0.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only on the path without a transaction, because the connection of a
            ' caller's transaction belongs to the caller until commit or rollback. The Nothing and
            ' state checks skip the close when no connection is attached or it is already closed.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience form with no transaction and the default connection string. It forwards
    ''' return_value by reference, so the caller still receives the return code.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexPeriodicDataView(ByRef return_value As Nullable(Of Integer), loanannexid As Nullable(Of Integer)) As DataSet

        Return pr_p_LoanAnnexPeriodicDataView(Nothing, return_value, loanannexid, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form without a transaction; an empty name still falls back to the
    ''' configured default in the full form.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexPeriodicDataView(ByRef return_value As Nullable(Of Integer), loanannexid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Return pr_p_LoanAnnexPeriodicDataView(Nothing, return_value, loanannexid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The caller keeps
    ''' ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexPeriodicDataView(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), loanannexid As Nullable(Of Integer)) As DataSet

        Return pr_p_LoanAnnexPeriodicDataView(transaction, return_value, loanannexid, Nothing)
    End Function

    Public Shared Function pr_p_LoanAnnexPeriodicDataView(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), loanannexid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' All three overloads above end here, so renaming the procedure in the database means
        ' changing this one string.
        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_LoanAnnexPeriodicDataView")

        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The NULL rule is the same as for the other annex call: a Nothing id becomes SQL NULL,
        ' and the procedure decides what an absent annex means.
        If loanannexid IsNot Nothing Then
            database.AddParameter(cmd, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            database.AddParameter(cmd, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            ' Choosing the transaction overload of ExecuteDataSet is what ties this read to the
            ' caller's unit of work. The other path runs on its own connection.
            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code is copied back only when the procedure supplied one; otherwise
            ' return_value keeps the value it came in with.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            ' With a caller transaction, the connection stays open so that later commands in the
            ' same transaction can use it.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_p_LoanCaseAppraisalTypeDates. It is keyed by loan case id rather than
    ''' annex id, and uses no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_p_LoanCaseAppraisalTypeDates(ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer)) As DataSet

        Return pr_p_LoanCaseAppraisalTypeDates(Nothing, return_value, loancaseid, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form; passes Nothing as the transaction and forwards the ByRef return code.
    ''' </summary>
    Public Shared Function pr_p_LoanCaseAppraisalTypeDates(ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Return pr_p_LoanCaseAppraisalTypeDates(Nothing, return_value, loancaseid, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form on the default connection string; the caller commits or rolls back
    ''' afterwards.
    ''' </summary>
    Public Shared Function pr_p_LoanCaseAppraisalTypeDates(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer)) As DataSet

        Return pr_p_LoanCaseAppraisalTypeDates(transaction, return_value, loancaseid, Nothing)
    End Function

    Public Shared Function pr_p_LoanCaseAppraisalTypeDates(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_LoanCaseAppraisalTypeDates")

        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If loancaseid IsNot Nothing Then
            database.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            database.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            ' When no transaction is given, the connection opened for this fill is closed again in
            ' the Finally block if it is still open.
            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            ' The DBNull check comes before the CType, so a missing return code never replaces the
            ' caller's value with a null conversion.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_p_PurposeTreeView takes no inputs, so its overloads differ only in the transaction and
    ''' the connection name.
    ''' </summary>
    Public Shared Function pr_p_PurposeTreeView(ByRef return_value As Nullable(Of Integer)) As DataSet

        Return pr_p_PurposeTreeView(Nothing, return_value, Nothing)
    End Function

    Public Shared Function pr_p_PurposeTreeView(ByRef return_value As Nullable(Of Integer), connectionStringName As String) As DataSet

        Return pr_p_PurposeTreeView(Nothing, return_value, connectionStringName)
    End Function

    Public Shared Function pr_p_PurposeTreeView(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer)) As DataSet

        Return pr_p_PurposeTreeView(transaction, return_value, Nothing)
    End Function

    ''' <summary>
    ''' Full form. Only the return code is bound, so the DataSet contents depend solely on the data
    ''' in the database when the call runs.
    ''' </summary>
    Public Shared Function pr_p_PurposeTreeView(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_PurposeTreeView")

        ' With no input parameters, this return slot is the only parameter on the command.
        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            ' The same split applies here: the caller's transaction, or a connection the library
            ' opens for this call.
            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_p_UpdateAnnexSeqNo. return_value and [error] are both passed by
    ''' reference through the full form, so after the call they hold the procedure's return code and
    ''' error text.
    ''' </summary>
    Public Shared Function pr_p_UpdateAnnexSeqNo(ByRef return_value As Nullable(Of Integer), schemepurposeid As Nullable(Of Integer), annexid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateAnnexSeqNo(Nothing, return_value, schemepurposeid, annexid, seqno, createdby, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_UpdateAnnexSeqNo(ByRef return_value As Nullable(Of Integer), schemepurposeid As Nullable(Of Integer), annexid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Return pr_p_UpdateAnnexSeqNo(Nothing, return_value, schemepurposeid, annexid, seqno, createdby, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_UpdateAnnexSeqNo(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), schemepurposeid As Nullable(Of Integer), annexid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateAnnexSeqNo(transaction, return_value, schemepurposeid, annexid, seqno, createdby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form. It sends the scheme purpose, annex, sequence number, creator and debug flag, and
    ''' passes the error text in both directions. Any result sets the procedure emits are returned
    ''' as a DataSet alongside the ByRef outputs.
    ''' </summary>
    Public Shared Function pr_p_UpdateAnnexSeqNo(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), schemepurposeid As Nullable(Of Integer), annexid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_UpdateAnnexSeqNo")

        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The four integer inputs follow the same rule: Nothing becomes SQL NULL. For example,
        ' schemepurposeid = 5, annexid = Nothing, seqno = 2 and createdby = 7 send 5, NULL, 2 and
        ' 7.
        If schemepurposeid IsNot Nothing Then
            database.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            database.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If annexid IsNot Nothing Then
            database.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            database.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If seqno IsNot Nothing Then
            database.AddParameter(cmd, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, seqno)
        Else
            database.AddParameter(cmd, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If createdby IsNot Nothing Then
            database.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            database.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets a caller seed the text and read back what the procedure writes. Unlike
        ' the nullable inputs, the string is passed as given rather than being turned into DBNull
        ' here.
        database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size so that the provider reserves
        ' room for the returned text. 4000 limits how long a message this wrapper can bring back.
        cmd.Parameters("@error").Size = 4000
        ' The Boolean flag is sent as SQL NULL when Nothing, so the procedure's own handling of
        ' NULL applies.
        If debug IsNot Nothing Then
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code and the error text are read separately after the fill: a procedure
            ' can set one and leave the other NULL.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The error text is copied back only when it is non-NULL. A caller who passes Nothing
            ' and gets no message back still holds Nothing, while a message set by the procedure
            ' replaces the incoming value.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(database.GetParameterValue(cmd, "@error"), String)
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_p_UpdateCoefficientHeadSeqNo. It has the same shape as the annex
    ''' sequence update but is keyed by annex and coefficient head.
    ''' </summary>
    Public Shared Function pr_p_UpdateCoefficientHeadSeqNo(ByRef return_value As Nullable(Of Integer), annexid As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateCoefficientHeadSeqNo(Nothing, return_value, annexid, coefficientheadid, seqno, createdby, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_UpdateCoefficientHeadSeqNo(ByRef return_value As Nullable(Of Integer), annexid As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Return pr_p_UpdateCoefficientHeadSeqNo(Nothing, return_value, annexid, coefficientheadid, seqno, createdby, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_UpdateCoefficientHeadSeqNo(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), annexid As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateCoefficientHeadSeqNo(transaction, return_value, annexid, coefficientheadid, seqno, createdby, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_UpdateCoefficientHeadSeqNo(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), annexid As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = database.GetStoredProcCommand("pr_p_UpdateCoefficientHeadSeqNo")

        database.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If annexid IsNot Nothing Then
            database.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            database.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If coefficientheadid IsNot Nothing Then
            database.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientheadid)
        Else
            database.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If seqno IsNot Nothing Then
            database.AddParameter(cmd, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, seqno)
        Else
            database.AddParameter(cmd, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If createdby IsNot Nothing Then
            database.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            database.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The in-out error channel works as in the annex update, with the same size limit set on
        ' the next line.
        database.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnedData As DataSet

            If (transaction Is Nothing) Then
                returnedData = database.ExecuteDataSet(cmd)
            Else
                returnedData = database.ExecuteDataSet(cmd, transaction)
            End If

            If (Not IsDBNull(database.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' If the procedure leaves @error NULL, the caller's original string survives; check
            ' return_value as well before treating the call as successful.
            If (Not IsDBNull(database.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(database.GetParameterValue(cmd, "@error"), String)
            End If


            Return returnedData
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only the connection the library opened for this call; the connection of a
            ' transaction is left to its owner.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_p_UpdateCoefficientItemSeqNo, keyed by coefficient head and coefficient
    ''' item. Like the other short overloads, it passes Nothing for the transaction and the
    ''' connection name and forwards both ByRef outputs.
    ''' </summary>
    Public Shared Function pr_p_UpdateCoefficientItemSeqNo(ByRef return_value As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), coefficientitemid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateCoefficientItemSeqNo(Nothing, return_value, coefficientheadid, coefficientitemid, seqno, createdby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form without a transaction; it passes connectionStringName on unchanged
    ''' along with the ByRef return_value and [error].
    ''' </summary>
    Public Shared Function pr_p_UpdateCoefficientItemSeqNo(ByRef return_value As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), coefficientitemid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Return pr_p_UpdateCoefficientItemSeqNo(Nothing, return_value, coefficientheadid, coefficientitemid, seqno, createdby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. It passes the caller's transaction and Nothing for the connection name,
    ''' keeping return_value and [error] linked to the caller's variables.
    ''' </summary>
    Public Shared Function pr_p_UpdateCoefficientItemSeqNo(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), coefficientheadid As Nullable(Of Integer), coefficientitemid As Nullable(Of Integer), seqno As Nullable(Of Integer), createdby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_UpdateCoefficientItemSeqNo(transaction, return_value, coefficientheadid, coefficientitemid, seqno, createdby, [error], debug, Nothing)
    End Function


End Class
