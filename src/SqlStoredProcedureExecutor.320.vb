Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This method calls the pr_x_r_getOrgElement stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOrgElement stored procedure.</param>
    ''' <param name="p_orgelementid">Specifies the p_orgElementId Parameter of type Int32 on the pr_x_r_getOrgElement stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOrgElement stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOrgElement stored procedure.</param>
    Public Shared Function pr_x_r_getOrgElement( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_orgelementid As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet

        Dim db As Database
        ' Nothing and an empty name both fall back to the configured default connection. The
        ' overloads without a name pass Nothing, so they always take this branch.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' The name must match an entry in the connectionStrings section. A missing entry
            ' fails here, before the Try, so no connection exists yet and there is nothing to
            ' close.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        ' The procedure name and every parameter name below must match the database
        ' definition, because parameters are bound by name and not by position.
        dbCommand = db.GetStoredProcCommand("pr_x_r_getOrgElement")
        ' For a ReturnValue parameter the value given here is not sent. return_value only
        ' matters once the procedure has run and its result is read back below.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is sent as DBNull, so the procedure receives SQL NULL for
        ' an absent id rather than zero.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current text is sent in, and the direction is InputOutput rather than
        ' Output, so the procedure can read what the caller passed as well as overwrite it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size can only be set after AddParameter, because the parameter exists only once
        ' added. A string parameter that carries text back needs an explicit size, and 4000 is
        ' the most characters the procedure's message can return to the caller.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag is sent as NULL when absent and is not defaulted to False here.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' If the fill throws, neither return_value nor [error] is written. After an exception,
        ' both hold the values the caller passed in.
        Try
            ' The timeout comes from configuration on every call. In ADO.NET a value of zero
            ' means the command waits without limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim Retval As DataSet
            If transaction Is Nothing Then
                ' Without a transaction the library supplies the connection for this call. The
                ' DataSet holds one table per result set, in the order the procedure sends
                ' them.
                Retval = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction the command runs on that transaction's connection, so the
                ' transaction must still be active when this is called.
                Retval = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has filled the DataSet, because
            ' SQL Server sends return and output values after the last result set. A NULL
            ' result leaves return_value as the caller passed it rather than clearing it.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' When @error comes back NULL, [error] keeps what the caller passed in. For
            ' example, a caller passing Nothing still holds Nothing afterwards.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return Retval
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call that brought no transaction closes the connection here. A passed
            ' transaction owns its connection, and closing it would end the caller's unit of
            ' work before it commits or rolls back. This block runs after both success and
            ' failure.
            If transaction Is Nothing Then
                ' The Nothing and state checks skip the close when the command holds no
                ' connection or the connection is no longer open.
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="ddorpayorder">Specifies the ddOrPayOrder Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    Public Shared Function pr_x_r_getOutStandingUnRealisedPayOrder( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddorpayorder As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' Both the transaction and the connection name are passed as Nothing, so this call
        ' runs on its own connection from the default entry in configuration.
        Return pr_x_r_getOutStandingUnRealisedPayOrder(Nothing, return_value, ddorpayorder, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="ddorpayorder">Specifies the ddOrPayOrder Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutStandingUnRealisedPayOrder( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddorpayorder As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet
        ' The transaction is Nothing, so the call runs outside any transaction on the named
        ' connection. An empty or Nothing name falls back to the default.
        Return pr_x_r_getOutStandingUnRealisedPayOrder(Nothing, return_value, ddorpayorder, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="ddorpayorder">Specifies the ddOrPayOrder Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutStandingUnRealisedPayOrder( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddorpayorder As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' The connection name is Nothing, so the default entry is chosen. The command itself
        ' runs on the given transaction's connection when one is passed.
        Return pr_x_r_getOutStandingUnRealisedPayOrder(transaction, return_value, ddorpayorder, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="ddorpayorder">Specifies the ddOrPayOrder Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutStandingUnRealisedPayOrder stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutStandingUnRealisedPayOrder( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddorpayorder As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet

        Dim db As Database
        ' An empty or Nothing name selects the default connection from configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' An unknown name fails here, outside the Try, so the Finally never runs for this
            ' case.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        dbCommand = db.GetStoredProcCommand("pr_x_r_getOutStandingUnRealisedPayOrder")
        ' As in every body of this class, the value given for the ReturnValue parameter is not
        ' sent. return_value is only written back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The flag is sent as NULL when no value is given and is not defaulted to False, so
        ' NULL reaches the procedure as a third state.
        If ddorpayorder.HasValue = True Then
            db.AddParameter(dbCommand, "@DDOrPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, ddorpayorder)
        Else
            db.AddParameter(dbCommand, "@DDOrPayOrder", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A Nothing [error] goes in as NULL. The procedure may replace it, and the new text
        ' comes back through this same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set after the parameter is added. It caps the returned message at 4000
        ' characters.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An exception from execution skips the output reads below, so return_value and
        ' [error] keep their incoming values.
        Try
            ' The command timeout is taken from configuration on each call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim Retval As DataSet
            If transaction Is Nothing Then
                Retval = db.ExecuteDataSet(dbCommand)
            Else
                Retval = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' These reads happen only after the DataSet is filled, because output values
            ' arrive after all result sets. A NULL leaves the caller's value in place.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' If @error returns NULL, [error] is left as the caller passed it.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return Retval
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, because a
            ' supplied transaction still needs its connection after this call.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutwardClearing stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOndate Parameter of type DateTime on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_clearinglotid">Specifies the p_clearingLotId Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_combinedflag">Specifies the p_combinedFlag Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutwardClearing stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    Public Shared Function pr_x_r_getOutwardClearing( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_clearinglotid As Nullable(Of Int32), _
    ByVal p_combinedflag As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' No transaction and no connection name are given, so the default connection is used
        ' and closed again after the call.
        Return pr_x_r_getOutwardClearing(Nothing, return_value, p_asondate, p_clearinglotid, p_combinedflag, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutwardClearing stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOndate Parameter of type DateTime on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_clearinglotid">Specifies the p_clearingLotId Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_combinedflag">Specifies the p_combinedFlag Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutwardClearing stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutwardClearing( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_clearinglotid As Nullable(Of Int32), _
    ByVal p_combinedflag As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet
        ' The call runs outside a transaction on the named connection, falling back to the
        ' default when the name is empty or Nothing.
        Return pr_x_r_getOutwardClearing(Nothing, return_value, p_asondate, p_clearinglotid, p_combinedflag, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutwardClearing stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOndate Parameter of type DateTime on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_clearinglotid">Specifies the p_clearingLotId Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_combinedflag">Specifies the p_combinedFlag Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutwardClearing stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutwardClearing( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_clearinglotid As Nullable(Of Int32), _
    ByVal p_combinedflag As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' The connection name is passed as Nothing. With a non-Nothing transaction the command
        ' joins it, and the connection is left open for the caller.
        Return pr_x_r_getOutwardClearing(transaction, return_value, p_asondate, p_clearinglotid, p_combinedflag, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOutwardClearing stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOndate Parameter of type DateTime on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_clearinglotid">Specifies the p_clearingLotId Parameter of type Int32 on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="p_combinedflag">Specifies the p_combinedFlag Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOutwardClearing stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOutwardClearing stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOutwardClearing( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_clearinglotid As Nullable(Of Int32), _
    ByVal p_combinedflag As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet

        Dim db As Database
        ' An empty or Nothing name falls back to the configured default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        dbCommand = db.GetStoredProcCommand("pr_x_r_getOutwardClearing")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the three optional inputs is sent as NULL independently. For example, a call
        ' with a date and a lot id but no combined flag sends @p_combinedFlag as NULL.
        If p_asondate.HasValue = True Then
            ' This parameter name is spelled as it stands here and must match the procedure's
            ' own parameter name.
            db.AddParameter(dbCommand, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_clearinglotid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_clearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(dbCommand, "@p_clearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_combinedflag.HasValue = True Then
            db.AddParameter(dbCommand, "@p_combinedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_combinedflag)
        Else
            db.AddParameter(dbCommand, "@p_combinedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A Nothing [error] goes in as NULL. The procedure's text replaces it only if the
        ' procedure returns a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The returned message is capped at 4000 characters. The size must follow
        ' AddParameter, because the parameter does not exist before it.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The configured timeout applies to the whole fill, including every result set.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim Retval As DataSet
            If transaction Is Nothing Then
                Retval = db.ExecuteDataSet(dbCommand)
            Else
                Retval = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is read after the fill, because SQL Server delivers it after the
            ' last result set. A NULL leaves return_value unchanged.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL @error leaves [error] as the caller passed it.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return Retval
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only outside a transaction. A caller's transaction
            ' keeps its connection open until the caller ends it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOverDueDetails stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accountheadid">Specifies the p_accountHeadId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromaccountid">Specifies the p_fromAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_toaccountid">Specifies the p_toAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOnDate Parameter of type DateTime on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_reporttype">Specifies the p_reportType Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accounttype">Specifies the p_accountType Parameter of type Byte on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromdisbursementamount">Specifies the p_fromDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_todisbursementamount">Specifies the p_toDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueamount">Specifies the p_fromOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueamount">Specifies the p_toOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueinstallment">Specifies the p_fromOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueinstallment">Specifies the p_toOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_cityid">Specifies the p_cityId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_shortdetail">Specifies the p_shortDetail Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOverDueDetails stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    Public Shared Function pr_x_r_getOverDueDetails( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_accountheadid As Nullable(Of Int32), _
    ByVal p_fromaccountid As Nullable(Of Int32), _
    ByVal p_toaccountid As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_reporttype As Nullable(Of Boolean), _
    ByVal p_accounttype As Nullable(Of Byte), _
    ByVal p_fromdisbursementamount As Nullable(Of Decimal), _
    ByVal p_todisbursementamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueamount As Nullable(Of Decimal), _
    ByVal p_tooverdueamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueinstallment As Nullable(Of Int32), _
    ByVal p_tooverdueinstallment As Nullable(Of Int32), _
    ByVal p_cityid As Nullable(Of Int32), _
    ByVal p_shortdetail As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' Nothing for the transaction and the connection name means this runs on its own
        ' connection from the default configuration entry.
        Return pr_x_r_getOverDueDetails(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_asondate, p_reporttype, p_accounttype, p_fromdisbursementamount, p_todisbursementamount, p_fromoverdueamount, p_tooverdueamount, p_fromoverdueinstallment, p_tooverdueinstallment, p_cityid, p_shortdetail, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOverDueDetails stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accountheadid">Specifies the p_accountHeadId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromaccountid">Specifies the p_fromAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_toaccountid">Specifies the p_toAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOnDate Parameter of type DateTime on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_reporttype">Specifies the p_reportType Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accounttype">Specifies the p_accountType Parameter of type Byte on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromdisbursementamount">Specifies the p_fromDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_todisbursementamount">Specifies the p_toDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueamount">Specifies the p_fromOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueamount">Specifies the p_toOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueinstallment">Specifies the p_fromOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueinstallment">Specifies the p_toOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_cityid">Specifies the p_cityId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_shortdetail">Specifies the p_shortDetail Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOverDueDetails stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOverDueDetails( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_accountheadid As Nullable(Of Int32), _
    ByVal p_fromaccountid As Nullable(Of Int32), _
    ByVal p_toaccountid As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_reporttype As Nullable(Of Boolean), _
    ByVal p_accounttype As Nullable(Of Byte), _
    ByVal p_fromdisbursementamount As Nullable(Of Decimal), _
    ByVal p_todisbursementamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueamount As Nullable(Of Decimal), _
    ByVal p_tooverdueamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueinstallment As Nullable(Of Int32), _
    ByVal p_tooverdueinstallment As Nullable(Of Int32), _
    ByVal p_cityid As Nullable(Of Int32), _
    ByVal p_shortdetail As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet
        ' No transaction is used. The named connection is chosen, or the default when the name
        ' is empty or Nothing.
        Return pr_x_r_getOverDueDetails(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_asondate, p_reporttype, p_accounttype, p_fromdisbursementamount, p_todisbursementamount, p_fromoverdueamount, p_tooverdueamount, p_fromoverdueinstallment, p_tooverdueinstallment, p_cityid, p_shortdetail, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOverDueDetails stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accountheadid">Specifies the p_accountHeadId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromaccountid">Specifies the p_fromAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_toaccountid">Specifies the p_toAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOnDate Parameter of type DateTime on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_reporttype">Specifies the p_reportType Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accounttype">Specifies the p_accountType Parameter of type Byte on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromdisbursementamount">Specifies the p_fromDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_todisbursementamount">Specifies the p_toDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueamount">Specifies the p_fromOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueamount">Specifies the p_toOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueinstallment">Specifies the p_fromOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueinstallment">Specifies the p_toOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_cityid">Specifies the p_cityId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_shortdetail">Specifies the p_shortDetail Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOverDueDetails stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOverDueDetails( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_accountheadid As Nullable(Of Int32), _
    ByVal p_fromaccountid As Nullable(Of Int32), _
    ByVal p_toaccountid As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_reporttype As Nullable(Of Boolean), _
    ByVal p_accounttype As Nullable(Of Byte), _
    ByVal p_fromdisbursementamount As Nullable(Of Decimal), _
    ByVal p_todisbursementamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueamount As Nullable(Of Decimal), _
    ByVal p_tooverdueamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueinstallment As Nullable(Of Int32), _
    ByVal p_tooverdueinstallment As Nullable(Of Int32), _
    ByVal p_cityid As Nullable(Of Int32), _
    ByVal p_shortdetail As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' The connection name is Nothing. A supplied transaction is joined, and its connection
        ' is not closed by the callee.
        Return pr_x_r_getOverDueDetails(transaction, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_asondate, p_reporttype, p_accounttype, p_fromdisbursementamount, p_todisbursementamount, p_fromoverdueamount, p_tooverdueamount, p_fromoverdueinstallment, p_tooverdueinstallment, p_cityid, p_shortdetail, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getOverDueDetails stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accountheadid">Specifies the p_accountHeadId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromaccountid">Specifies the p_fromAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_toaccountid">Specifies the p_toAccountId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_asondate">Specifies the p_asOnDate Parameter of type DateTime on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_reporttype">Specifies the p_reportType Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_accounttype">Specifies the p_accountType Parameter of type Byte on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromdisbursementamount">Specifies the p_fromDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_todisbursementamount">Specifies the p_toDisbursementAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueamount">Specifies the p_fromOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueamount">Specifies the p_toOverdueAmount Parameter of type Decimal on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_fromoverdueinstallment">Specifies the p_fromOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_tooverdueinstallment">Specifies the p_toOverdueInstallment Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_cityid">Specifies the p_cityId Parameter of type Int32 on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="p_shortdetail">Specifies the p_shortDetail Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getOverDueDetails stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getOverDueDetails stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getOverDueDetails( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_accountheadid As Nullable(Of Int32), _
    ByVal p_fromaccountid As Nullable(Of Int32), _
    ByVal p_toaccountid As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByVal p_reporttype As Nullable(Of Boolean), _
    ByVal p_accounttype As Nullable(Of Byte), _
    ByVal p_fromdisbursementamount As Nullable(Of Decimal), _
    ByVal p_todisbursementamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueamount As Nullable(Of Decimal), _
    ByVal p_tooverdueamount As Nullable(Of Decimal), _
    ByVal p_fromoverdueinstallment As Nullable(Of Int32), _
    ByVal p_tooverdueinstallment As Nullable(Of Int32), _
    ByVal p_cityid As Nullable(Of Int32), _
    ByVal p_shortdetail As Nullable(Of Boolean), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet

        Dim db As Database
        ' An empty or Nothing name selects the default connection from configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' An unknown name fails here, before the Try, so no connection is left open.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        dbCommand = db.GetStoredProcCommand("pr_x_r_getOverDueDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every filter below is optional and sent as NULL when it has no value, so any subset
        ' of filters can be given.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Each from/to pair is sent as given, without comparing the two ends. One end can be
        ' NULL while the other is set, for example a from account of 100 with no to account.
        If p_fromaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_toaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_asondate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_reporttype.HasValue = True Then
            db.AddParameter(dbCommand, "@p_reportType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_reporttype)
        Else
            db.AddParameter(dbCommand, "@p_reportType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Nullable(Of Byte) limits the account type to 0 through 255 before it is ever sent,
        ' so a larger value cannot be passed here.
        If p_accounttype.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountType", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
        Else
            db.AddParameter(dbCommand, "@p_accountType", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The decimal amounts are passed without a set precision or scale.
        If p_fromdisbursementamount.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromDisbursementAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdisbursementamount)
        Else
            db.AddParameter(dbCommand, "@p_fromDisbursementAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todisbursementamount.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDisbursementAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_todisbursementamount)
        Else
            db.AddParameter(dbCommand, "@p_toDisbursementAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromoverdueamount.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromOverdueAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_fromoverdueamount)
        Else
            db.AddParameter(dbCommand, "@p_fromOverdueAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_tooverdueamount.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toOverdueAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_tooverdueamount)
        Else
            db.AddParameter(dbCommand, "@p_toOverdueAmount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The installment bounds are Int32 values sent as given. A NULL bound reaches the
        ' procedure as NULL, not as zero.
        If p_fromoverdueinstallment.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromOverdueInstallment", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromoverdueinstallment)
        Else
            db.AddParameter(dbCommand, "@p_fromOverdueInstallment", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_tooverdueinstallment.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toOverdueInstallment", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tooverdueinstallment)
        Else
            db.AddParameter(dbCommand, "@p_toOverdueInstallment", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_cityid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_cityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cityid)
        Else
            db.AddParameter(dbCommand, "@p_cityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An absent short-detail flag is sent as NULL and is not defaulted to False.
        If p_shortdetail.HasValue = True Then
            db.AddParameter(dbCommand, "@p_shortDetail", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_shortdetail)
        Else
            db.AddParameter(dbCommand, "@p_shortDetail", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A Nothing [error] goes in as NULL. The procedure can read the incoming text and
        ' replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size caps the returned message at 4000 characters and must be set after the
        ' parameter is added.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An exception from execution skips the output reads, so both ByRef values keep what
        ' the caller passed in.
        Try
            ' The configured timeout covers the whole fill. A wide filter set can return large
            ' tables within that one limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim Retval As DataSet
            If transaction Is Nothing Then
                Retval = db.ExecuteDataSet(dbCommand)
            Else
                Retval = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return and output values are read only after the fill completes. A NULL return
            ' leaves return_value as passed in.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's [error] untouched.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return Retval
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. A supplied
            ' transaction keeps its connection for the caller's remaining work.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getPeriodwiseOverduesStatement stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="p_npadefaultdate">Specifies the p_NpaDefaultDate Parameter of type DateTime on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getPeriodwiseOverduesStatement stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    Public Shared Function pr_x_r_getPeriodwiseOverduesStatement( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_npadefaultdate As Nullable(Of DateTime), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' Both the transaction and the connection name are Nothing, so the overload that takes
        ' both chooses the default connection and runs outside a transaction.
        Return pr_x_r_getPeriodwiseOverduesStatement(Nothing, return_value, p_npadefaultdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getPeriodwiseOverduesStatement stored procedure.
    ''' </summary>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="p_npadefaultdate">Specifies the p_NpaDefaultDate Parameter of type DateTime on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getPeriodwiseOverduesStatement stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="connectionStringName">Specifies the particular connection string name. The connectionStringName should have an entry in the connectionStrings Section of the configuration file.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getPeriodwiseOverduesStatement( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_npadefaultdate As Nullable(Of DateTime), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
    ) As DataSet
        ' The transaction is Nothing, so the call runs on the named connection, or on the
        ' default when the name is empty or Nothing.
        Return pr_x_r_getPeriodwiseOverduesStatement(Nothing, return_value, p_npadefaultdate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' This method calls the pr_x_r_getPeriodwiseOverduesStatement stored procedure.
    ''' </summary>
    ''' <param name="transaction">The transaction on which this Stored Procedure should participate. if transaction=null then it will not run on a transacted connection.</param>
    ''' <param name="return_value">Specifies the Return_value Parameter of type Int32 on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="p_npadefaultdate">Specifies the p_NpaDefaultDate Parameter of type DateTime on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <param name="error">Specifies the error Parameter of type AnsiString on the pr_x_r_getPeriodwiseOverduesStatement stored procedure. This value may be set to a value and it is possible that the stored procedure may change the value.</param>
    ''' <param name="debug">Specifies the debug Parameter of type Boolean on the pr_x_r_getPeriodwiseOverduesStatement stored procedure.</param>
    ''' <remarks>No remarks</remarks>
    Public Shared Function pr_x_r_getPeriodwiseOverduesStatement( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_npadefaultdate As Nullable(Of DateTime), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
    ) As DataSet
        ' The connection name is Nothing, so the default entry is used. A non-Nothing
        ' transaction is passed on to be joined.
        Return pr_x_r_getPeriodwiseOverduesStatement(transaction, return_value, p_npadefaultdate, [error], debug, Nothing)
    End Function

End Class
