' Runs SQL Server stored procedures through the Enterprise Library Data block and returns each
' procedure's result sets as a DataSet. Callers pass nullable arguments, and each unset one is
' sent as SQL NULL; ByRef arguments carry the return code, output values and an error message back
' from the procedure. The shorter overloads fill in Nothing for the transaction, the connection
' string name or both, then forward to the overload that takes both. That overload picks a
' Database from a connection string name and builds the command. It runs the command on its own
' connection or inside the caller's transaction, copies non-null outputs back, and closes the
' connection only when no transaction was given.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Partial Public Class SqlStoredProcedureExecutor

    ''' <param name="transaction">A DbTransaction object. The transaction in context of which the SP is to be executed.</param>
    ''' <param name="connectionStringName">Name of the database connection string to be used. If passed empty or null, then the connection string name mentioned in Database Configuration Block will be used. </param>
    Public Shared Function pr_x_FDAutoTransfer(transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        p_certificatenumber As Nullable(Of Integer), _
        p_transactiondate As Nullable(Of Date), _
        p_fdaccountid As Nullable(Of Integer), _
        p_fdaccountheadid As Nullable(Of Integer), _
        p_transactionamount As Nullable(Of Decimal), _
        p_transactiontype As Nullable(Of Integer), _
        p_debitcashamount As Nullable(Of Decimal), _
        p_cashtokennumber As Nullable(Of Integer), _
        p_debittransferamount As Nullable(Of Decimal), _
        p_creditaccountheadidi As Nullable(Of Integer), _
        p_creditaccountidi As Nullable(Of Integer), _
        p_creditamounti As Nullable(Of Decimal), _
        p_creditaccountheadidii As Nullable(Of Integer), _
        p_creditaccountidii As Nullable(Of Integer), _
        p_creditamountii As Nullable(Of Decimal), _
        p_creditaccountheadidiii As Nullable(Of Integer), _
        p_creditaccountidiii As Nullable(Of Integer), _
        p_creditamountiii As Nullable(Of Decimal), _
        p_userid As Nullable(Of Integer), _
        p_orgelementid As Nullable(Of Integer), _
        p_isbeforematurity As Nullable(Of Boolean), _
        p_interestrate As Nullable(Of Decimal), _
        ByRef p_out_fdtransferid As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet


        ' this code based on following CodeModel
        ' <CodeModel xmlns="http://schemas.codesmith.com/CodeModel">
        '   <ClassName>pr_x_FDAutoTransfer</ClassName>
        '   <ReturnValue Direction="ReturnValue" Kind="_Int32" Owner="_System.Data.SqlDbType" />
        '   <Parameters>
        '     <Parameter Name="p_certificateNumber" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_transactionDate" Type="_Nullable(Of DateTime)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_FDAccountId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_FDAccountHeadId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_transactionAmount" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_transactionType" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_debitCashAmount" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_CashTokenNumber" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_debitTransferAmount" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountHeadIdI" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountIdI" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAmountI" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountHeadIdII" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountIdII" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAmountII" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountHeadIdIII" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAccountIdIII" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_creditAmountIII" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_userId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_orgElementId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_isBeforeMaturity" Type="_Nullable(Of Boolean)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_interestRate" Type="_Nullable(Of Decimal)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_out_FDTransferId" Type="_Nullable(Of Int32)" Direction="InputOutput" Owner="Nullable" />
        '     <Parameter Name="error" Type="_String" Direction="InputOutput" Size="2000" />
        '     <Parameter Name="debug" Type="_Nullable(Of Boolean)" Direction="Input" Owner="Nullable" />
        '   </Parameters>
        '   <Tables />
        '   <Plugins>
        '     <Plugin Name="CommandTimeoutPlugin">
        '       <Property Name="Value">ConfigManager.CommandTimeOut</Property>
        '     </Plugin>
        '   </Plugins>
        '   <SelectMethod GeneratorName="CodeSmith.BaseTemplates.SqlSprocMethodGenerator" TargetConnectionSetting="ConnectionStringName">pr_x_FDAutoTransfer-GetDSTransaction</SelectMethod>
        ' </CodeModel>

        ' Start Generation Here
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and an empty string the same way, so both fall back to
        ' ConfigManager.ConnectionStringName. Any other name goes straight to DatabaseFactory. A
        ' new Database object is created on every call, and nothing from one call is kept for the
        ' next.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Because this is a stored procedure command, the server matches parameters by the names
        ' added below. Each name must match one that pr_x_FDAutoTransfer declares, or the server
        ' rejects the call.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_FDAutoTransfer")

        ' With direction ReturnValue, the value of return_value passed in here is not sent to the
        ' server. After execution this parameter holds the integer the procedure returns, and that
        ' integer is copied back into return_value further down.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every nullable input follows this pattern. When the caller supplies a value, it is sent
        ' with the stated DbType. When the caller passes Nothing, the parameter is still added but
        ' carries DBNull.Value. For example, p_certificatenumber = Nothing reaches the procedure
        ' as @p_certificateNumber = NULL, not as an omitted parameter, so a default declared on
        ' the procedure side does not apply.
        If (p_certificatenumber.HasValue) Then
            db.AddParameter(command, "@p_certificateNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_certificatenumber)
        Else
            db.AddParameter(command, "@p_certificateNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_transactiondate.HasValue) Then
            ' DbType.DateTime maps to the SQL datetime type on SqlClient. That type cannot hold
            ' dates before the year 1753, so such a Date fails when the command executes, not
            ' here.
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_fdaccountid.HasValue) Then
            db.AddParameter(command, "@p_FDAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdaccountid)
        Else
            db.AddParameter(command, "@p_FDAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_fdaccountheadid.HasValue) Then
            db.AddParameter(command, "@p_FDAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdaccountheadid)
        Else
            db.AddParameter(command, "@p_FDAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_transactionamount.HasValue) Then
            ' Amounts are sent as DbType.Currency, which SqlClient maps to the money type with
            ' four digits after the decimal point. The interest rate further down is sent as
            ' DbType.Decimal instead.
            db.AddParameter(command, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(command, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_transactiontype.HasValue) Then
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_debitcashamount and p_debittransferamount are forwarded exactly as given. This method
        ' does not compare them with p_transactionamount or with each other.
        If (p_debitcashamount.HasValue) Then
            db.AddParameter(command, "@p_debitCashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_debitcashamount)
        Else
            db.AddParameter(command, "@p_debitCashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_cashtokennumber.HasValue) Then
            db.AddParameter(command, "@p_CashTokenNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashtokennumber)
        Else
            db.AddParameter(command, "@p_CashTokenNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_debittransferamount.HasValue) Then
            db.AddParameter(command, "@p_debitTransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_debittransferamount)
        Else
            db.AddParameter(command, "@p_debitTransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The credit parameters come in three parallel groups with the suffixes I, II and III, and
        ' each group has a head id, an account id and an amount. A group the caller leaves as
        ' Nothing is sent as three NULLs.
        If (p_creditaccountheadidi.HasValue) Then
            db.AddParameter(command, "@p_creditAccountHeadIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidi)
        Else
            db.AddParameter(command, "@p_creditAccountHeadIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditaccountidi.HasValue) Then
            db.AddParameter(command, "@p_creditAccountIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidi)
        Else
            db.AddParameter(command, "@p_creditAccountIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditamounti.HasValue) Then
            db.AddParameter(command, "@p_creditAmountI", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamounti)
        Else
            db.AddParameter(command, "@p_creditAmountI", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditaccountheadidii.HasValue) Then
            db.AddParameter(command, "@p_creditAccountHeadIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidii)
        Else
            db.AddParameter(command, "@p_creditAccountHeadIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditaccountidii.HasValue) Then
            db.AddParameter(command, "@p_creditAccountIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidii)
        Else
            db.AddParameter(command, "@p_creditAccountIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditamountii.HasValue) Then
            db.AddParameter(command, "@p_creditAmountII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamountii)
        Else
            db.AddParameter(command, "@p_creditAmountII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditaccountheadidiii.HasValue) Then
            db.AddParameter(command, "@p_creditAccountHeadIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidiii)
        Else
            db.AddParameter(command, "@p_creditAccountHeadIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditaccountidiii.HasValue) Then
            db.AddParameter(command, "@p_creditAccountIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidiii)
        Else
            db.AddParameter(command, "@p_creditAccountIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_creditamountiii.HasValue) Then
            db.AddParameter(command, "@p_creditAmountIII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamountiii)
        Else
            db.AddParameter(command, "@p_creditAmountIII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_userid.HasValue) Then
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_orgelementid.HasValue) Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_isbeforematurity.HasValue) Then
            ' DbType.Boolean maps to the SQL bit type, so True goes out as 1, False as 0 and
            ' Nothing as NULL.
            db.AddParameter(command, "@p_isBeforeMaturity", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isbeforematurity)
        Else
            db.AddParameter(command, "@p_isBeforeMaturity", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_interestrate.HasValue) Then
            ' The rate is sent as DbType.Decimal rather than Currency, and the next statement sets
            ' its scale on the parameter just added.
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This looks up @p_interestRate by name and casts it to IDbDataParameter to reach Scale,
        ' fixing it at two digits after the decimal point, so a rate of 8.5 goes out as 8.50. It
        ' must run after the AddParameter above; if the name here did not match the one added, the
        ' collection lookup would throw before anything executes.
        CType(command.Parameters("@p_interestRate"), System.Data.IDbDataParameter).Scale = CByte(2)
        ' Because the direction is InputOutput, whatever p_out_fdtransferid holds on entry is sent
        ' as well. Unlike the pure inputs, it is passed without the HasValue switch.
        db.AddParameter(command, "@p_out_FDTransferId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_fdtransferid)
        ' @error is also InputOutput, so the caller's current text is sent in. DbType.AnsiString
        ' maps to varchar on SqlClient, which is not a Unicode type.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output needs an explicit size. Without one, SqlClient sizes the
        ' parameter from the value being sent, so a short or empty incoming message would leave no
        ' room for the text returned. With the size set, the returned message can be up to 2000
        ' characters.
        command.Parameters("@error").Size = 2000
        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Everything up to the return runs inside this Try, so the Finally block's connection
        ' check happens whether execution succeeds or throws.
        Try
            ' The timeout is read from ConfigManager.CommandTimeOut on every call and cannot be
            ' set by the caller. ADO.NET counts it in seconds, and 0 means wait without limit.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            ' Without a transaction, the Database object supplies a connection for this call
            ' alone. With a transaction, the command runs on that transaction's connection, so its
            ' effects commit or roll back together with the caller's other work.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Return and output values can be read only after all result sets have been consumed.
            ' ExecuteDataSet has already read them into the DataSet, so the values are available
            ' here. IsDBNull guards each cast, because casting DBNull to Nullable(Of Integer)
            ' would throw.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL output leaves the caller's variable as it was. If p_out_fdtransferid held 7
            ' on entry and the procedure leaves the parameter NULL, the caller still sees 7, so a
            ' caller that must tell the two cases apart should pass Nothing in.
            If (Not IsDBNull(db.GetParameterValue(command, "@p_out_FDTransferId"))) Then
                p_out_fdtransferid = CType(db.GetParameterValue(command, "@p_out_FDTransferId"), System.Nullable(Of Integer))
            End If
            ' The same rule applies to the error text. If the caller passes in an old message and
            ' the procedure returns NULL, the old message remains, so clearing [error] before the
            ' call keeps a stale message from being read as new.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one table per result set, in the order the procedure produced
            ' them. If the procedure selects nothing, the DataSet has no tables.
            Return returnValue
        Catch e As System.Exception
            ' If execution itself fails, none of the ByRef arguments have been updated yet. The
            ' exception reaches the caller after the Finally block has run.
            Throw e
        Finally
            ' The connection is closed here only when this method owns it, which means no
            ' transaction was given. A transaction's connection belongs to the caller, and closing
            ' it would end their open transaction. The Nothing and State checks skip the close
            ' when no connection is attached or when it is already closed.
            If ((transaction Is Nothing) _
                        AndAlso (Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open)) Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' This overload needs neither a transaction nor a connection string name; it uses the
    ''' configured default and runs outside any caller transaction.
    ''' </summary>
    Public Shared Function pr_x_FDInterestCalculationBase(ByRef return_value As Nullable(Of Integer), _
        p_accountheadid As Nullable(Of Integer), _
        p_fromdate As Nullable(Of Date), _
        p_todate As Nullable(Of Date), _
        p_accountid As Nullable(Of Integer), _
        p_overwriteexistingrecords As Nullable(Of Boolean), _
        p_enteredby As Nullable(Of Integer), _
        p_depositschemeid As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean)) As DataSet

        ' Nothing is passed for both the transaction and the connection name, so the call gets its
        ' own connection from the name in ConfigManager.ConnectionStringName. The ByRef arguments
        ' are passed straight through, so values written by the forwarded-to overload reach this
        ' method's caller.
        Return pr_x_FDInterestCalculationBase(Nothing, _
            return_value, _
            p_accountheadid, _
            p_fromdate, _
            p_todate, _
            p_accountid, _
            p_overwriteexistingrecords, _
            p_enteredby, _
            p_depositschemeid, _
            [error], _
            debug, _
            Nothing)

    End Function

    ''' <param name="connectionStringName">Name of the database connection string to be used. If passed empty or null, then the connection string name mentioned in Database Configuration Block will be used. </param>
    Public Shared Function pr_x_FDInterestCalculationBase(ByRef return_value As Nullable(Of Integer), _
        p_accountheadid As Nullable(Of Integer), _
        p_fromdate As Nullable(Of Date), _
        p_todate As Nullable(Of Date), _
        p_accountid As Nullable(Of Integer), _
        p_overwriteexistingrecords As Nullable(Of Boolean), _
        p_enteredby As Nullable(Of Integer), _
        p_depositschemeid As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Only the connection name comes from the caller. Passing Nothing as the transaction keeps
        ' the call outside any caller transaction, and an empty name behaves the same as Nothing.
        Return pr_x_FDInterestCalculationBase(Nothing, _
            return_value, _
            p_accountheadid, _
            p_fromdate, _
            p_todate, _
            p_accountid, _
            p_overwriteexistingrecords, _
            p_enteredby, _
            p_depositschemeid, _
            [error], _
            debug, _
            connectionStringName)

    End Function

    ''' <param name="transaction">A DbTransaction object. The transaction in context of which the SP is to be executed.</param>
    Public Shared Function pr_x_FDInterestCalculationBase(transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        p_accountheadid As Nullable(Of Integer), _
        p_fromdate As Nullable(Of Date), _
        p_todate As Nullable(Of Date), _
        p_accountid As Nullable(Of Integer), _
        p_overwriteexistingrecords As Nullable(Of Boolean), _
        p_enteredby As Nullable(Of Integer), _
        p_depositschemeid As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean)) As DataSet

        ' This overload runs inside the caller's transaction and passes Nothing for the name, so
        ' the Database object is built from the default name. The command itself executes on the
        ' transaction's own connection, so that transaction should be open on the same database.
        Return pr_x_FDInterestCalculationBase(transaction,
            return_value,
            p_accountheadid,
            p_fromdate,
            p_todate,
            p_accountid,
            p_overwriteexistingrecords,
            p_enteredby,
            p_depositschemeid, _
            [error], _
            debug, _
            Nothing)

    End Function

    ''' <param name="transaction">A DbTransaction object. The transaction in context of which the SP is to be executed.</param>
    ''' <param name="connectionStringName">Name of the database connection string to be used. If passed empty or null, then the connection string name mentioned in Database Configuration Block will be used. </param>
    Public Shared Function pr_x_FDInterestCalculationBase(transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        p_accountheadid As Nullable(Of Integer), _
        p_fromdate As Nullable(Of Date), _
        p_todate As Nullable(Of Date), _
        p_accountid As Nullable(Of Integer), _
        p_overwriteexistingrecords As Nullable(Of Boolean), _
        p_enteredby As Nullable(Of Integer), _
        p_depositschemeid As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet


        ' this code based on following CodeModel
        ' <CodeModel xmlns="http://schemas.codesmith.com/CodeModel">
        '   <ClassName>pr_x_FDInterestCalculationBase</ClassName>
        '   <ReturnValue Direction="ReturnValue" Kind="_Int32" Owner="_System.Data.SqlDbType" />
        '   <Parameters>
        '     <Parameter Name="p_accountHeadId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_fromDate" Type="_Nullable(Of DateTime)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_toDate" Type="_Nullable(Of DateTime)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_accountId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_overWriteExistingRecords" Type="_Nullable(Of Boolean)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_enteredBy" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="p_DepositSchemeId" Type="_Nullable(Of Int32)" Direction="Input" Owner="Nullable" />
        '     <Parameter Name="error" Type="_String" Direction="InputOutput" Size="400" />
        '     <Parameter Name="debug" Type="_Nullable(Of Boolean)" Direction="Input" Owner="Nullable" />
        '   </Parameters>
        '   <Tables />
        '   <Plugins>
        '     <Plugin Name="CommandTimeoutPlugin">
        '       <Property Name="Value">ConfigManager.CommandTimeOut</Property>
        '     </Plugin>
        '   </Plugins>
        '   <SelectMethod GeneratorName="CodeSmith.BaseTemplates.SqlSprocMethodGenerator" TargetConnectionSetting="ConnectionStringName">pr_x_FDInterestCalculationBase-GetDSTransaction</SelectMethod>
        ' </CodeModel>

        ' Start Generation Here
        Dim db As Database
        ' This overload follows the same flow as pr_x_FDAutoTransfer above. It chooses the
        ' database, adds the parameters by name, executes with or without the transaction, copies
        ' non-null outputs back, and closes a connection only when it owns it.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_FDInterestCalculationBase")

        ' The return_value passed in is ignored on the way in because the direction is
        ' ReturnValue. After execution the parameter holds the procedure's integer return code.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each input is sent as NULL when it is Nothing. For instance, leaving p_accountid as
        ' Nothing sends @p_accountId = NULL, and what NULL means is decided on the server side.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_fromdate and p_todate are forwarded independently, and nothing here checks that the
        ' first is not after the second.
        If (p_fromdate.HasValue) Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_todate.HasValue) Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountid.HasValue) Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing, True and False reach the procedure as NULL, 1 and 0, so a caller that wants a
        ' definite answer must pass True or False.
        If (p_overwriteexistingrecords.HasValue) Then
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_overwriteexistingrecords)
        Else
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_depositschemeid.HasValue) Then
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
        Else
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure has no output identifier, so apart from the return code, @error is the
        ' only value it passes back through parameters.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The message buffer here is 400 characters, while pr_x_FDAutoTransfer uses 2000. Without
        ' the explicit size, the returned text would be limited by the length of the message
        ' passed in.
        command.Parameters("@error").Size = 400
        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut, in seconds, and is set before
            ' either execution branch so both branches use it.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            ' Passing a transaction ties this call to the caller's commit or rollback. Without
            ' one, the call stands alone on its own connection.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Values are copied back only when they are not DBNull. The return code is read from
            ' the parameter added first, after ExecuteDataSet has consumed every result set.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, [error] keeps whatever text the caller passed
            ' in.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one table per result set returned, and none if the procedure
            ' selects nothing.
            Return returnValue
        Catch e As System.Exception
            Throw e
        Finally
            ' The close happens only when no transaction was given and an open connection is still
            ' attached. A transaction's connection stays open for the caller to commit or roll
            ' back.
            If ((transaction Is Nothing) _
                        AndAlso (Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open)) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This overload needs neither a transaction nor a connection string name. The two frequency
    ''' arguments are Int16, so callers must fit those values within the Short range before calling.
    ''' </summary>
    Public Shared Function pr_x_GenerateEcsSchedule(ByRef return_value As Nullable(Of Integer), _
        p_emicalculationtype As Nullable(Of Integer), _
        p_ecsmandateid As Nullable(Of Integer), _
        p_expirydate As Nullable(Of Date), _
        p_installmentapplicationfrequency As Nullable(Of Int16), _
        p_interestcompoundingfrequency As Nullable(Of Int16), _
        p_firstinstallmentdate As Nullable(Of Date), _
        p_disbursedamount As Nullable(Of Decimal), _
        p_installmentamount As Nullable(Of Decimal), _
        p_interestrate As Nullable(Of Decimal), _
        p_disbursementdate As Nullable(Of Date), _
        p_periodinmonths As Nullable(Of Decimal), _
        p_userid As Nullable(Of Integer), _
        p_saverecord As Nullable(Of Boolean), _
        p_creditdebit As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean)) As DataSet

        ' Nothing is passed for the transaction and the connection name, so the call gets its own
        ' connection from the configured default. The ByRef return code and error text are handed
        ' through, so updates made by the forwarded-to overload reach this caller.
        Return pr_x_GenerateEcsSchedule(Nothing, _
            return_value, _
            p_emicalculationtype, _
            p_ecsmandateid, _
            p_expirydate, _
            p_installmentapplicationfrequency, _
            p_interestcompoundingfrequency, _
            p_firstinstallmentdate, _
            p_disbursedamount, _
            p_installmentamount, _
            p_interestrate, _
            p_disbursementdate, _
            p_periodinmonths, _
            p_userid, _
            p_saverecord, _
            p_creditdebit, _
            [error], _
            debug, _
            Nothing)

    End Function

    ''' <param name="connectionStringName">Name of the database connection string to be used. If passed empty or null, then the connection string name mentioned in Database Configuration Block will be used. </param>
    Public Shared Function pr_x_GenerateEcsSchedule(ByRef return_value As Nullable(Of Integer), _
        p_emicalculationtype As Nullable(Of Integer), _
        p_ecsmandateid As Nullable(Of Integer), _
        p_expirydate As Nullable(Of Date), _
        p_installmentapplicationfrequency As Nullable(Of Int16), _
        p_interestcompoundingfrequency As Nullable(Of Int16), _
        p_firstinstallmentdate As Nullable(Of Date), _
        p_disbursedamount As Nullable(Of Decimal), _
        p_installmentamount As Nullable(Of Decimal), _
        p_interestrate As Nullable(Of Decimal), _
        p_disbursementdate As Nullable(Of Date), _
        p_periodinmonths As Nullable(Of Decimal), _
        p_userid As Nullable(Of Integer), _
        p_saverecord As Nullable(Of Boolean), _
        p_creditdebit As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' The caller picks the connection string name, and the transaction stays Nothing. An empty
        ' or Nothing name falls back to the configured default in the same way as the fuller
        ' overloads above.
        Return pr_x_GenerateEcsSchedule(Nothing, _
            return_value, _
            p_emicalculationtype, _
            p_ecsmandateid, _
            p_expirydate, _
            p_installmentapplicationfrequency, _
            p_interestcompoundingfrequency, _
            p_firstinstallmentdate, _
            p_disbursedamount, _
            p_installmentamount, _
            p_interestrate, _
            p_disbursementdate, _
            p_periodinmonths, _
            p_userid, _
            p_saverecord, _
            p_creditdebit, _
            [error], _
            debug, _
            connectionStringName)

    End Function

    ''' <param name="transaction">A DbTransaction object. The transaction in context of which the SP is to be executed.</param>
    Public Shared Function pr_x_GenerateEcsSchedule(transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        p_emicalculationtype As Nullable(Of Integer), _
        p_ecsmandateid As Nullable(Of Integer), _
        p_expirydate As Nullable(Of Date), _
        p_installmentapplicationfrequency As Nullable(Of Int16), _
        p_interestcompoundingfrequency As Nullable(Of Int16), _
        p_firstinstallmentdate As Nullable(Of Date), _
        p_disbursedamount As Nullable(Of Decimal), _
        p_installmentamount As Nullable(Of Decimal), _
        p_interestrate As Nullable(Of Decimal), _
        p_disbursementdate As Nullable(Of Date), _
        p_periodinmonths As Nullable(Of Decimal), _
        p_userid As Nullable(Of Integer), _
        p_saverecord As Nullable(Of Boolean), _
        p_creditdebit As Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As Nullable(Of Boolean)) As DataSet

        ' This overload runs inside the caller's transaction and passes Nothing for the name, so
        ' the default connection string is used to build the Database object. The command itself
        ' runs on the transaction's connection.
        Return pr_x_GenerateEcsSchedule(transaction,
            return_value,
            p_emicalculationtype,
            p_ecsmandateid,
            p_expirydate,
            p_installmentapplicationfrequency,
            p_interestcompoundingfrequency,
            p_firstinstallmentdate,
            p_disbursedamount,
            p_installmentamount,
            p_interestrate,
            p_disbursementdate,
            p_periodinmonths,
            p_userid,
            p_saverecord,
            p_creditdebit, _
            [error], _
            debug, _
            Nothing)

    End Function


End Class
