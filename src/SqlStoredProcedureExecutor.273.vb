' Wraps five stored procedures in shared functions that each return the procedure's result sets as
' a DataSet and copy output values back through ByRef arguments. Each procedure has one full
' method that does all the work, plus shorter overloads that pass Nothing for the transaction
' and/or the connection string name and forward to it. The full method picks a Database, builds a
' stored-procedure command, and adds the return-value, input, InputOutput and debug parameters in
' that order. It then runs the command, either alone or inside the caller's transaction, and
' copies the return value and every non-NULL output back to the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full form for pr_x_getClientAccountBalancing. Each Nullable input with no value is sent as
    ''' SQL NULL. The DataSet comes straight from ExecuteDataSet, so it holds one table per result
    ''' set the procedure returns. [return_value] and [error] are overwritten only when the
    ''' procedure gives back a non-NULL value.
    ''' </summary>
    Public Overloads Shared Function pr_x_getClientAccountBalancing(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_asondate As DateTime? , ByVal p_agentid As Int32? , ByVal p_agentclientid As Int32? , ByVal p_method As Decimal? , ByVal isnestedcalling As Boolean? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' Both Nothing and "" fall back to the connection string name held by ConfigManager. For
        ' example, passing "" behaves exactly like the short overloads that pass Nothing. Any
        ' other value must be a connection string name that DatabaseFactory can find in
        ' configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names added below must match the procedure's own parameter names, because
        ' stored-procedure commands bind parameters by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getClientAccountBalancing")

        ' A ReturnValue parameter is filled by the procedure's RETURN statement. The value the
        ' caller passes in through [return_value] does not reach the procedure, and the real value
        ' is read back only after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' The If/Else sends DBNull.Value rather than Nothing, so the procedure receives an
        ' explicit SQL NULL for a missing date. The same pattern is used for every Nullable input
        ' below.
        If p_asondate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_agentid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
        Else
            db.AddParameter(dbCommand, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_agentclientid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The Decimal parameter sets no precision or scale here, so those are left to the
        ' provider's defaults.
        If p_method IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_method)
        Else
            db.AddParameter(dbCommand, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If isnestedcalling IsNot Nothing Then
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so whatever text the caller already holds in [error] is sent to
        ' the procedure as its starting value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' String output parameters need a size so the provider can reserve a buffer for the
        ' returned text. Setting it to 4000 caps the error text that can come back at 4000
        ' characters.
        dbCommand.Parameters("@error").Size = 4000



        ' @debug is added last, after @error, following the same null-to-DBNull rule as the other
        ' inputs.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            ' The timeout comes from ConfigManager for every call and is not a parameter, so one
            ' setting governs all procedures in this class.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            ' With no transaction, the Enterprise Library opens and closes its own connection for
            ' the call. With a transaction, the command runs on that transaction's connection and
            ' inside it, which lets several procedure calls commit or roll back together.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled the DataSet. A NULL
            ' output leaves the caller's ByRef variable untouched: for example, if [error] held
            ' "x" before the call and the procedure leaves @error NULL, [error] is still "x"
            ' afterwards.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return retVal
        Catch ex As Exception
            ' Any failure from execution or from the output casts passes on to the caller
            ' unchanged in type, and the Finally block still runs first.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction needs
            ' its connection to stay open until the caller commits or rolls back. When there is no
            ' transaction, the check only closes a connection that is still left open on the
            ' command.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest overload: it runs without a transaction against the configured default connection,
    ''' because both forwarded Nothing values trigger the defaults in the full form.
    ''' </summary>
    Public Shared Function pr_x_getClientDetails(ByRef [return_value] As Int32?, ByVal p_accountid As Int32? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getClientDetails(Nothing, [return_value], p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs without a transaction; a Nothing or empty connectionStringName still falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_getClientDetails(ByRef [return_value] As Int32?, ByVal p_accountid As Int32? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Return pr_x_getClientDetails(Nothing, [return_value], p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and forwards Nothing for the connection string name. The
    ''' command then runs on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_getClientDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_accountid As Int32? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getClientDetails(transaction, [return_value], p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_getClientDetails. It takes a single input, the account id, and otherwise
    ''' follows the same build, execute, read-back and close sequence as the other full forms in
    ''' this class.
    ''' </summary>
    Public Shared Function pr_x_getClientDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_accountid As Int32? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getClientDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A missing account id is sent as SQL NULL, so how an absent id is treated is left to the
        ' procedure.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000



        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return value is cast to Nullable(Of Int32) and the error text to String, each
            ' only when the procedure supplied a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as elsewhere: a connection that belongs to a caller's
            ' transaction is never closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest ledger overload: no transaction and the configured default connection.
    ''' </summary>
    Public Shared Function pr_x_getClientLedger(ByRef [return_value] As Int32?, ByVal p_agentclientid As Int32? , ByVal p_fromdate As DateTime? , ByVal p_todate As DateTime? , ByVal p_rowcount As Byte? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getClientLedger(Nothing, [return_value], p_agentclientid, p_fromdate, p_todate, p_rowcount, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getClientLedger(ByRef [return_value] As Int32?, ByVal p_agentclientid As Int32? , ByVal p_fromdate As DateTime? , ByVal p_todate As DateTime? , ByVal p_rowcount As Byte? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Return pr_x_getClientLedger(Nothing, [return_value], p_agentclientid, p_fromdate, p_todate, p_rowcount, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_getClientLedger(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_agentclientid As Int32? , ByVal p_fromdate As DateTime? , ByVal p_todate As DateTime? , ByVal p_rowcount As Byte? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getClientLedger(transaction, [return_value], p_agentclientid, p_fromdate, p_todate, p_rowcount, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_getClientLedger. It sends a client id, a from/to date pair and a row
    ''' count, and returns the procedure's rows as a DataSet.
    ''' </summary>
    Public Shared Function pr_x_getClientLedger(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_agentclientid As Int32? , ByVal p_fromdate As DateTime? , ByVal p_todate As DateTime? , ByVal p_rowcount As Byte? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getClientLedger")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        If p_agentclientid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The from and to dates are checked separately, so either end of the range can be sent as
        ' NULL while the other still carries a value.
        If p_fromdate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The row count is a Byte, so only 0 to 255 can be passed. A larger number fails in the
        ' caller's conversion to Byte, before this method runs.
        If p_rowcount IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000



        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' As in the other full forms, each ByRef output is set only when its parameter came
            ' back non-NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function pr_x_getCntrDetails(ByRef [return_value] As Int32?, ByVal p_clientno As String , ByVal p_criteria As String , ByRef p_out_accountid As Int32? , ByRef p_out_name As String ,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getCntrDetails(Nothing, [return_value], p_clientno, p_criteria, p_out_accountid, p_out_name, debug, Nothing)
    End Function

    Public Shared Function pr_x_getCntrDetails(ByRef [return_value] As Int32?, ByVal p_clientno As String , ByVal p_criteria As String , ByRef p_out_accountid As Int32? , ByRef p_out_name As String ,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Return pr_x_getCntrDetails(Nothing, [return_value], p_clientno, p_criteria, p_out_accountid, p_out_name, debug, connectionStringName)
    End Function

    Public Shared Function pr_x_getCntrDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_clientno As String , ByVal p_criteria As String , ByRef p_out_accountid As Int32? , ByRef p_out_name As String ,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getCntrDetails(transaction, [return_value], p_clientno, p_criteria, p_out_accountid, p_out_name, debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_getCntrDetails. The two string inputs get fixed sizes, and the two ByRef
    ''' outputs are sent in as InputOutput and read back after execution.
    ''' </summary>
    Public Shared Function pr_x_getCntrDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_clientno As String , ByVal p_criteria As String , ByRef p_out_accountid As Int32? , ByRef p_out_name As String ,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getCntrDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' String inputs are tested with IsNot Nothing, so an empty string is sent as an empty
        ' value, not as NULL. Only Nothing becomes SQL NULL.
        If p_clientno IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_clientNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_clientno)
        Else
            db.AddParameter(dbCommand, "@p_clientNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after the If/Else, so it applies to the parameter whichever branch added
        ' it. It limits @p_clientNo to 25 characters.
        dbCommand.Parameters("@p_clientNo").Size = 25

        If p_criteria IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @p_criteria is limited to 1000 characters in the same way.
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' Whatever the caller already holds in p_out_accountid is sent to the procedure as the
        ' starting value of this InputOutput parameter.
        db.AddParameter(dbCommand, "@p_Out_accountId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_accountid)

        db.AddParameter(dbCommand, "@p_Out_name", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_name)
        ' The 350 size is the buffer for the returned name, so a longer name cannot come back in
        ' full.
        dbCommand.Parameters("@p_Out_name").Size = 350



        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' Both outputs are read independently. A caller can initialise them to Nothing and
            ' afterwards tell which ones the procedure actually set.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_accountId")) Then
                p_out_accountid = CType(db.GetParameterValue(dbCommand, "@p_Out_accountId"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_name")) Then
                p_out_name = CStr(db.GetParameterValue(dbCommand, "@p_Out_name"))
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest overload for pr_x_getContraTransactionInfo: no transaction and the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_getContraTransactionInfo(ByRef [return_value] As Int32?, ByVal p_transactionnumber As Int32? , ByVal p_transactiondate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getContraTransactionInfo(Nothing, [return_value], p_transactionnumber, p_transactiondate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getContraTransactionInfo(ByRef [return_value] As Int32?, ByVal p_transactionnumber As Int32? , ByVal p_transactiondate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Return pr_x_getContraTransactionInfo(Nothing, [return_value], p_transactionnumber, p_transactiondate, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_getContraTransactionInfo(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_transactionnumber As Int32? , ByVal p_transactiondate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getContraTransactionInfo(transaction, [return_value], p_transactionnumber, p_transactiondate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_getContraTransactionInfo. It identifies the transaction by a number plus
    ''' a date, each sent as SQL NULL when missing, and returns the procedure's rows along with the
    ''' return value and error text.
    ''' </summary>
    Public Shared Function pr_x_getContraTransactionInfo(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByVal p_transactionnumber As Int32? , ByVal p_transactiondate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getContraTransactionInfo")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' The number and the date are independent inputs, so either may be NULL while the other
        ' carries a value.
        If p_transactionnumber IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactiondate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000



        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Same read-back rule: a NULL return value or error leaves the caller's variable as it
            ' was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Full form of pr_x_getCurrentSessionNo. The session number, working date id, working
    ''' date and error text are InputOutput and come back when the procedure sets them.
    ''' </summary>
    Public Shared Function pr_x_getCurrentSessionNo(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByRef p_out_currentsessionno As Int32? , ByRef p_out_workingdateid As Int32? , ByRef p_out_workingdate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        ' Uses the same Nothing-or-empty fallback to ConfigManager's connection string name as the
        ' other full forms.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getCurrentSessionNo")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' This procedure takes no ordinary inputs. Its three results come back only through
        ' InputOutput parameters, and whatever the caller holds in each ByRef argument is sent in
        ' as that parameter's starting value.
        db.AddParameter(dbCommand, "@p_out_currentSessionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_currentsessionno)

        db.AddParameter(dbCommand, "@p_out_workingDateId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdateid)

        ' The working date travels as DbType.DateTime and is cast back to Nullable(Of DateTime)
        ' after execution.
        db.AddParameter(dbCommand, "@p_out_workingDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdate)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet

            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' Each of the three outputs is copied only when it is non-NULL. For example, if
            ' p_out_workingdate held a date before the call and the procedure returns NULL for it,
            ' the old date stays. Callers should reset the arguments to Nothing if they need to
            ' detect missing values.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_currentSessionNo")) Then
                p_out_currentsessionno = CType(db.GetParameterValue(dbCommand, "@p_out_currentSessionNo"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_workingDateId")) Then
                p_out_workingdateid = CType(db.GetParameterValue(dbCommand, "@p_out_workingDateId"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_workingDate")) Then
                p_out_workingdate = CType(db.GetParameterValue(dbCommand, "@p_out_workingDate"), System.Nullable(Of DateTime))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open. Otherwise any connection still
            ' open on the command is closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload with no transaction and the default connection. It is declared after
    ''' the full form, but overload resolution is unaffected by order.
    ''' </summary>
    Public Shared Function pr_x_getCurrentSessionNo(ByRef [return_value] As Int32?, ByRef p_out_currentsessionno As Int32? , ByRef p_out_workingdateid As Int32? , ByRef p_out_workingdate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getCurrentSessionNo(Nothing, [return_value], p_out_currentsessionno, p_out_workingdateid, p_out_workingdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs without a transaction; connectionStringName selects the database, with Nothing or ""
    ''' meaning the configured default.
    ''' </summary>
    Public Shared Function pr_x_getCurrentSessionNo(ByRef [return_value] As Int32?, ByRef p_out_currentsessionno As Int32? , ByRef p_out_workingdateid As Int32? , ByRef p_out_workingdate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? , ByVal connectionStringName As String) As DataSet
        Return pr_x_getCurrentSessionNo(Nothing, [return_value], p_out_currentsessionno, p_out_workingdateid, p_out_workingdate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and runs on its connection, forwarding Nothing for the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_getCurrentSessionNo(ByVal transaction As DbTransaction, ByRef [return_value] As Int32?, ByRef p_out_currentsessionno As Int32? , ByRef p_out_workingdateid As Int32? , ByRef p_out_workingdate As DateTime? , ByRef [error] As String,  ByVal debug As Boolean? ) As DataSet
        Return pr_x_getCurrentSessionNo(transaction, [return_value], p_out_currentsessionno, p_out_workingdateid, p_out_workingdate, [error], debug, Nothing)
    End Function

End Class
