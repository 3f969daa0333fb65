' Runs a set of stored procedures through shared functions, each returning the procedure's result
' sets as a DataSet. For each procedure, the shorter overloads pass Nothing for the transaction,
' the connection string name, or both, and forward to the longest overload. That longest overload
' picks a Database, builds a stored-procedure command and adds its parameters: a return-value
' slot, the procedure's inputs, an @error input/output string and a debug flag. It then executes
' the command standalone or inside the caller's transaction. Afterwards it copies the return code
' and @error text back into the caller's ByRef arguments and closes any connection it opened
' itself.
Option Strict On
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' This overload takes every argument. Pass a transaction to run inside it, or Nothing to run
    ''' on a separate connection. return_value and [error] are outputs written back only when the
    ''' procedure reports a non-null value; otherwise the caller keeps the values it passed in.
    ''' </summary>
    Public Shared Function pr_s_GetEmployeeStepWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' IsNullOrEmpty treats both Nothing and "" as a request for the configured default, which
        ' is how the forwarding overloads that pass Nothing end up here. Any other string must
        ' name a connection string the factory can resolve, or CreateDatabase throws before any
        ' command is built.
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' A new command is built on every call and is never shared, so parameters added below
        ' belong to this call only.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetEmployeeStepWiseList")

        ' With the ReturnValue direction, the incoming return_value is not sent to the server. The
        ' parameter only receives the integer from the procedure's RETURN statement, which is read
        ' back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Boxing an empty Nullable gives Nothing, which ADO.NET treats as an omitted argument
        ' rather than SQL NULL. Substituting DBNull.Value sends an explicit NULL, so the procedure
        ' still receives the parameter when the caller has no org element id.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error travels both ways: the caller's current text is sent in, and whatever the
        ' procedure leaves in it is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The AddParameter overload used here has no size argument, so the size is set afterwards
        ' by looking the parameter up by name. A variable-length output parameter needs a size,
        ' and 4000 is the most text the procedure can hand back; longer text arrives cut to 4000
        ' characters.
        dbCommand.Parameters("@error").Size = 4000

        ' Follows the same HasValue rule as the other inputs: debug = Nothing sends NULL, while
        ' True or False is sent as a bit.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            ' The timeout comes from configuration on every call. A procedure that runs longer
            ' raises an exception from ExecuteDataSet, which skips the output copying below and
            ' leaves return_value and [error] as the caller passed them.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the library opens a connection for this one call. With a
            ' transaction, the command runs on the transaction's connection, and the caller stays
            ' responsible for committing or rolling back.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are only available once the result sets have been read,
            ' which ExecuteDataSet has done by this point. A procedure ending in RETURN 0 sets
            ' return_value to 0; a DBNull leaves the caller's value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' A non-null string overwrites [error], even an empty one, so the caller can tell
            ' "procedure cleared it" from "procedure returned NULL", which leaves the old text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a standalone call's connection is closed. Closing a connection that carries the
            ' caller's open transaction would end that transaction, so it is left open in that
            ' case. The Nothing and State checks stop a close attempt on a connection that was
            ' never attached or is already closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs standalone on the default connection string by passing Nothing for both the transaction
    ''' and the name.
    ''' </summary>
    Public Shared Function pr_s_GetExistingSalaryYearDetail( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_salaryforyear As Nullable(Of DateTime), _
    ByVal p_orgelementid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) _
        As DataSet
        Return pr_s_GetExistingSalaryYearDetail(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs standalone on the named connection string; Nothing or "" still falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_s_GetExistingSalaryYearDetail( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_salaryforyear As Nullable(Of DateTime), _
    ByVal p_orgelementid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) _
        As DataSet
        Return pr_s_GetExistingSalaryYearDetail(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while the factory uses the default connection string name;
    ''' the command itself executes on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_s_GetExistingSalaryYearDetail( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_salaryforyear As Nullable(Of DateTime), _
    ByVal p_orgelementid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) _
        As DataSet
        Return pr_s_GetExistingSalaryYearDetail(transaction, return_value, p_salaryforyear, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This is the overload that does the work for pr_s_GetExistingSalaryYearDetail. It sends a
    ''' salary-year date and an org element id, either of which may be Nothing to send NULL, and
    ''' returns the procedure's result sets without inspecting them.
    ''' </summary>
    Public Shared Function pr_s_GetExistingSalaryYearDetail( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_salaryforyear As Nullable(Of DateTime), _
    ByVal p_orgelementid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) _
        As DataSet
        Dim db As Database
        ' For example, connectionStringName = "" uses ConfigManager.ConnectionStringName, while
        ' "Archive" asks the factory for the entry with that name.
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetExistingSalaryYearDetail")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_salaryforyear.HasValue Then
            ' DbType.DateTime sends the whole value, including any time-of-day part the caller's
            ' DateTime carries, not just the year.
            db.AddParameter(dbCommand, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
        Else
            db.AddParameter(dbCommand, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            ' The spelling here is @p_orgElementId, while pr_s_GetEmployeeStepWiseList uses
            ' @p_OrgElementId, and @debug/@Debug also vary between methods. When adding a
            ' parameter, copy the name the procedure declares rather than a neighbouring method's.
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size has to be set after the parameter exists, because the indexer lookup by name
        ' fails if AddParameter has not run yet.
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            ' The timeout is set on the command object itself, so it applies to this execution
            ' whether or not a transaction is supplied.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Called through an overload without a transaction, transaction is Nothing and
            ' ExecuteDataSet manages its own connection. Called through one with a transaction,
            ' the command is enlisted, and the connection stays open for the caller's later work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The parameter is read twice, once for the DBNull test and once for the conversion.
            ' CType to Nullable(Of Integer) unboxes the Int32 the server returned.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Reached on both success and failure. If execution threw, a standalone connection
            ' still gets closed here before the exception reaches the caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' The pr_s_GetIsAllowanceDeductionExist overloads follow the same four-way pattern; this one
    ''' runs standalone on the default connection.
    ''' </summary>
    Public Shared Function pr_s_GetIsAllowanceDeductionExist(ByRef return_value As Nullable(Of Integer), ByVal p_allowancedeductionid As Nullable(Of Integer), ByVal p_designationid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetIsAllowanceDeductionExist(Nothing, return_value, p_allowancedeductionid, p_designationid, p_orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs standalone on a named connection string; Nothing or "" falls back to the default.
    ''' </summary>
    Public Shared Function pr_s_GetIsAllowanceDeductionExist(ByRef return_value As Nullable(Of Integer), ByVal p_allowancedeductionid As Nullable(Of Integer), ByVal p_designationid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetIsAllowanceDeductionExist(Nothing, return_value, p_allowancedeductionid, p_designationid, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, with the default connection string name given to the
    ''' factory.
    ''' </summary>
    Public Shared Function pr_s_GetIsAllowanceDeductionExist(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_allowancedeductionid As Nullable(Of Integer), ByVal p_designationid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetIsAllowanceDeductionExist(transaction, return_value, p_allowancedeductionid, p_designationid, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This overload does the work for pr_s_GetIsAllowanceDeductionExist. It sends an
    ''' allowance/deduction id, a designation id and an org element id, each independently turned
    ''' into NULL when Nothing. Whatever result sets the procedure produces are returned as they
    ''' are; this method draws no yes/no answer from them.
    ''' </summary>
    Public Shared Function pr_s_GetIsAllowanceDeductionExist(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_allowancedeductionid As Nullable(Of Integer), ByVal p_designationid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetIsAllowanceDeductionExist")

        ' As in every method here, return_value is added first but only filled in after execution,
        ' and only when the server sends a non-null return code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The three id inputs are independent: for example, an allowance id of 5 with designation
        ' and org element left Nothing sends 5, NULL, NULL.
        If p_allowancedeductionid.HasValue Then
            db.AddParameter(dbCommand, "@p_AllowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
        Else
            db.AddParameter(dbCommand, "@p_AllowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_designationid.HasValue Then
            db.AddParameter(dbCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            db.AddParameter(dbCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            ' Setting the timeout inside Try means a failure from here on still reaches the
            ' Finally cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The branch only decides where the command runs; parameter handling and output
            ' reading are identical in both paths.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Because the copy happens only after a successful ExecuteDataSet, a caller that sees
            ' return_value unchanged cannot tell a NULL return from a call that failed. In the
            ' failure case, though, the exception has already propagated.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is deliberately left alone here, since the caller may
            ' issue further commands on it before committing.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' pr_s_GetLoanDeductionList takes no input values of its own, so its overloads differ only in
    ''' transaction and connection string choice; this one passes Nothing for both.
    ''' </summary>
    Public Shared Function pr_s_GetLoanDeductionList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetLoanDeductionList(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs standalone on the named connection string.
    ''' </summary>
    Public Shared Function pr_s_GetLoanDeductionList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetLoanDeductionList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_GetLoanDeductionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetLoanDeductionList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_GetLoanDeductionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetLoanDeductionList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Output text longer than 4000 characters arrives cut at that length, as in the other
        ' methods.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A DBNull return code leaves return_value as the caller supplied it, for example
            ' Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Without a transaction, the connection the library opened for this single call is
            ' closed once the DataSet has been filled.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_s_GetLoanWiseList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetLoanWiseList(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs standalone on the named connection string; "" behaves like Nothing.
    ''' </summary>
    Public Shared Function pr_s_GetLoanWiseList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetLoanWiseList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_GetLoanWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetLoanWiseList(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This overload does the work for pr_s_GetLoanWiseList; apart from the procedure name, its
    ''' steps match pr_s_GetLoanDeductionList exactly.
    ''' </summary>
    Public Shared Function pr_s_GetLoanWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetLoanWiseList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With a transaction, the transaction's connection must already be open, because the
            ' command runs on it directly.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' pr_s_GetStepWiseBasicAllowance takes a single step id; this overload runs standalone on the
    ''' default connection.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseBasicAllowance(ByRef return_value As Nullable(Of Integer), ByVal p_stepid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetStepWiseBasicAllowance(Nothing, return_value, p_stepid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs standalone on the named connection string.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseBasicAllowance(ByRef return_value As Nullable(Of Integer), ByVal p_stepid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetStepWiseBasicAllowance(Nothing, return_value, p_stepid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseBasicAllowance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_stepid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetStepWiseBasicAllowance(transaction, return_value, p_stepid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This overload does the work for pr_s_GetStepWiseBasicAllowance: it sends the step id and
    ''' returns the procedure's result sets.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseBasicAllowance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_stepid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_GetStepWiseBasicAllowance")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' p_stepid = 3 sends 3, while Nothing sends an explicit NULL rather than omitting the
        ' parameter.
        If p_stepid.HasValue Then
            db.AddParameter(dbCommand, "@p_StepId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_stepid)
        Else
            db.AddParameter(dbCommand, "@p_StepId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' execute the command and return the results
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is copied only after the DataSet is filled, so the caller reads both
            ' results together after the call returns.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing happens only when this method owns the connection, meaning no transaction
            ' was passed in.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' The pr_s_GetStepWiseList overloads take no input values; this one passes Nothing for both
    ''' the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetStepWiseList(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Passes Nothing as the transaction and forwards the caller's connection string name
    ''' unchanged.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetStepWiseList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction with Nothing as the connection string name, so only the
    ''' transaction is chosen here.
    ''' </summary>
    Public Shared Function pr_s_GetStepWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetStepWiseList(transaction, return_value, [error], debug, Nothing)
    End Function


End Class
