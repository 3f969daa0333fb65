' Wraps SQL Server stored procedures as shared functions. Each function builds an Enterprise
' Library command, binds its arguments, runs it and returns the result sets as a DataSet. For each
' procedure, the shorter overloads forward to the fullest one and pass Nothing for a missing
' transaction or connection name. The full overload picks the database from the given connection
' name or the ConfigManager default, and sends each null Nullable argument as DBNull. It runs
' inside the caller's transaction when one is given, then copies the return code and any output
' parameters back into the ByRef arguments. A connection is closed afterwards only when the call
' ran outside a caller-supplied transaction.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_c_getLoanSchemeSlabInterestRate"

    ''' <summary>
    ''' Runs pr_c_getLoanSchemeSlabInterestRate for one scheme, sanction date, amount and period,
    ''' and hands back four rates through ByRef decimals, together with the return code and error
    ''' text. The four rate arguments and error are sent in as well as read back, so whatever the
    ''' caller passes reaches the procedure as their starting value. Pass Nothing for transaction to
    ''' run on a separate connection, or an open transaction to take part in it.
    ''' </summary>
    Public Shared Function pr_c_getLoanSchemeSlabInterestRate(ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), ByVal p_loanschemeid As Nullable(Of Int32), _
        ByVal p_sanctioneddate As Nullable(Of Date), ByVal p_sanctionedamount As Nullable(Of Decimal), _
        ByVal p_loanperiod As Nullable(Of Int32), ByRef p_out_interestrate As Nullable(Of Decimal), _
        ByRef p_out_penalinterestrate As Nullable(Of Decimal), ByRef p_out_penalinterestrateafterexpiry As Nullable(Of Decimal), _
        ByRef p_out_unutilizedinterestrate As Nullable(Of Decimal), ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' A null or empty name falls back to ConfigManager.ConnectionStringName, so passing
        ' String.Empty and passing Nothing both select the default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored procedure call, and SqlClient matches the parameters added below
        ' by name, so each name must match the procedure's declared parameter.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_c_getLoanSchemeSlabInterestRate")

        ' The ReturnValue slot receives the procedure's integer RETURN code; the incoming
        ' return_value is only a placeholder and is overwritten after execution unless the code
        ' comes back null.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' Each Nullable input is sent as its value when set and as DBNull.Value otherwise, so a
        ' missing argument reaches the procedure as SQL NULL rather than as zero or a default
        ' date.
        If (p_loanschemeid.HasValue) Then
            db.AddParameter(command, "@p_LoanSchemeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_loanschemeid)
        Else
            db.AddParameter(command, "@p_LoanSchemeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (p_sanctioneddate.HasValue) Then
            db.AddParameter(command, "@p_SanctionedDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_sanctioneddate)
        Else
            db.AddParameter(command, "@p_SanctionedDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (p_sanctionedamount.HasValue) Then
            ' DbType.Currency maps to SQL money, which keeps four digits after the point, so an
            ' amount such as 150000.125 is sent without losing its fraction.
            db.AddParameter(command, "@p_SanctionedAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_sanctionedamount)
        Else
            db.AddParameter(command, "@p_SanctionedAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (p_loanperiod.HasValue) Then
            db.AddParameter(command, "@p_LoanPeriod", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_loanperiod)
        Else
            db.AddParameter(command, "@p_LoanPeriod", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The rate parameters are InputOutput rather than Output, so the caller's current values,
        ' null included, are passed in and the procedure's assignments come back after execution.
        db.AddParameter(command, "@p_out_InterestRate", DbType.Decimal, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_interestrate)
        ' Scale 2 gives the decimal parameter two digits after the point; the same setting is
        ' repeated for each of the rate parameters that follow.
        CType(command.Parameters("@p_out_InterestRate"), IDbDataParameter).Scale = 2
        db.AddParameter(command, "@p_out_PenalInterestRate", DbType.Decimal, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_penalinterestrate)
        CType(command.Parameters("@p_out_PenalInterestRate"), IDbDataParameter).Scale = 2
        db.AddParameter(command, "@p_out_PenalInterestRateAfterExpiry", DbType.Decimal, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_penalinterestrateafterexpiry)
        CType(command.Parameters("@p_out_PenalInterestRateAfterExpiry"), IDbDataParameter).Scale = 2
        db.AddParameter(command, "@p_out_unutilizedInterestRate", DbType.Decimal, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_unutilizedinterestrate)
        CType(command.Parameters("@p_out_unutilizedInterestRate"), IDbDataParameter).Scale = 2
        ' @error is InputOutput so the procedure can write back a message; a variable-length
        ' output parameter needs an explicit Size, and 4000 lets up to 4000 characters return.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        ' @debug follows the same null mapping but is input only and is never read back.
        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout from ConfigManager.CommandTimeOut applies whether or not the call runs
            ' inside a transaction.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            ' With no transaction, Enterprise Library supplies the connection. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back with
            ' the caller's other statements.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, because SQL Server delivers them after the last result.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Each output is copied back only when it is not DBNull. If the procedure sets a rate
            ' to NULL, the caller's variable keeps what it held: a p_out_interestrate passed in as
            ' 5.00 stays 5.00 rather than becoming Nothing.
            If Not (IsDBNull(db.GetParameterValue(command, "@p_out_InterestRate"))) Then
                p_out_interestrate = CType(db.GetParameterValue(command, "@p_out_InterestRate"), Nullable(Of Decimal))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@p_out_PenalInterestRate"))) Then
                p_out_penalinterestrate = CType(db.GetParameterValue(command, "@p_out_PenalInterestRate"), Nullable(Of Decimal))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@p_out_PenalInterestRateAfterExpiry"))) Then
                p_out_penalinterestrateafterexpiry = CType(db.GetParameterValue(command, "@p_out_PenalInterestRateAfterExpiry"), Nullable(Of Decimal))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@p_out_unutilizedInterestRate"))) Then
                p_out_unutilizedinterestrate = CType(db.GetParameterValue(command, "@p_out_unutilizedInterestRate"), Nullable(Of Decimal))
            End If

            ' A null message leaves [error] as the caller passed it, so a caller that tests it
            ' afterwards should clear it before the call.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one table for each result set the procedure selects, in the order
            ' they are returned.
            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call used on its own is closed. When a transaction was given,
            ' its connection belongs to the caller, and closing it would end that transaction. The
            ' null and state checks cover failures before a connection was attached or opened.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_c_r_PrioritySectorAndWeakerSection"

    ''' <summary>
    ''' Each procedure gets four overloads; this shortest one runs outside any transaction on the
    ''' default connection by passing Nothing for both.
    ''' </summary>
    Public Shared Function pr_c_r_PrioritySectorAndWeakerSection(ByRef return_value As Nullable(Of Int32), ByVal p_weakersectionid1 As Nullable(Of Int32), ByVal p_weakersectionid2 As Nullable(Of Int32), ByVal p_others As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_PrioritySectorAndWeakerSection(Nothing, return_value, p_weakersectionid1, p_weakersectionid2, p_others, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs outside a transaction against a named connection string; Nothing or empty still means
    ''' the default.
    ''' </summary>
    Public Shared Function pr_c_r_PrioritySectorAndWeakerSection(ByRef return_value As Nullable(Of Int32), ByVal p_weakersectionid1 As Nullable(Of Int32), ByVal p_weakersectionid2 As Nullable(Of Int32), ByVal p_others As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_PrioritySectorAndWeakerSection(Nothing, return_value, p_weakersectionid1, p_weakersectionid2, p_others, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the given transaction, using the default connection string name to build the
    ''' command.
    ''' </summary>
    Public Shared Function pr_c_r_PrioritySectorAndWeakerSection(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_weakersectionid1 As Nullable(Of Int32), ByVal p_weakersectionid2 As Nullable(Of Int32), ByVal p_others As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_PrioritySectorAndWeakerSection(transaction, return_value, p_weakersectionid1, p_weakersectionid2, p_others, [error], debug, Nothing)
    End Function

    Public Shared Function pr_c_r_PrioritySectorAndWeakerSection(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_weakersectionid1 As Nullable(Of Int32), ByVal p_weakersectionid2 As Nullable(Of Int32), ByVal p_others As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_c_r_PrioritySectorAndWeakerSection")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' Either id may be Nothing independently; only the missing one is sent as NULL.
        If (p_weakersectionid1.HasValue) Then
            db.AddParameter(command, "@p_WeakerSectionId1", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_weakersectionid1)
        Else
            db.AddParameter(command, "@p_WeakerSectionId1", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (p_weakersectionid2.HasValue) Then
            db.AddParameter(command, "@p_WeakerSectionId2", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_weakersectionid2)
        Else
            db.AddParameter(command, "@p_WeakerSectionId2", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' A Nothing p_others is sent as NULL, not as False, so the procedure can tell an unset
        ' flag from a cleared one.
        If (p_others.HasValue) Then
            db.AddParameter(command, "@p_others", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_others)
        Else
            db.AddParameter(command, "@p_others", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' As in the loan-rate method, the explicit size lets up to 4000 characters of error text
        ' come back.
        command.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' A DBNull error leaves the caller's [error] string unchanged.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies: close only a connection that no caller's
            ' transaction holds.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_c_r_annex_dummy"

    ''' <summary>
    ''' Overloads for pr_c_r_annex_dummy follow the same forwarding pattern, with one input and no
    ''' error or debug parameters.
    ''' </summary>
    Public Shared Function pr_c_r_annex_dummy(ByRef return_value As Nullable(Of Int32), ByVal p_loanannex As Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_annex_dummy(Nothing, return_value, p_loanannex, Nothing)
    End Function

    Public Shared Function pr_c_r_annex_dummy(ByRef return_value As Nullable(Of Int32), ByVal p_loanannex As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_annex_dummy(Nothing, return_value, p_loanannex, connectionStringName)
    End Function

    Public Shared Function pr_c_r_annex_dummy(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loanannex As Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_r_annex_dummy(transaction, return_value, p_loanannex, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_c_r_annex_dummy with one integer argument; the return code is the only value read
    ''' back, so callers get the DataSet and return_value and nothing else.
    ''' </summary>
    Public Shared Function pr_c_r_annex_dummy(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loanannex As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_c_r_annex_dummy")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' A Nothing p_loanannex is sent as NULL rather than 0.
        If (p_loanannex.HasValue) Then
            db.AddParameter(command, "@p_loanAnnex", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_loanannex)
        Else
            db.AddParameter(command, "@p_loanAnnex", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            ' SQL Server supplies 0 when a procedure ends without a RETURN statement, so a code
            ' normally arrives; the DBNull guard leaves return_value untouched otherwise.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_c_showDisbursementSchedule"

    ''' <summary>
    ''' Overloads for the disbursement schedule forward to the full version below, with Nothing for
    ''' any transaction or connection name left out.
    ''' </summary>
    Public Shared Function pr_c_showDisbursementSchedule(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_showDisbursementSchedule(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_c_showDisbursementSchedule(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_showDisbursementSchedule(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_c_showDisbursementSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_showDisbursementSchedule(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_c_showDisbursementSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_c_showDisbursementSchedule")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        If (p_accountid.HasValue) Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The explicit size is what lets a message written by the procedure return intact, up to
        ' 4000 characters.
        command.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Reading @error after the return code follows the same order as the other methods;
            ' both are available only once execution has finished.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to the caller's transaction, so later
            ' commands in that transaction can still use it.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_cl_ClearingTransactionProcessAtBranch"

    ''' <summary>
    ''' These overloads pass an XML payload and branch details to the clearing procedure, and
    ''' forward to the full version with Nothing for a missing transaction or connection name.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtBranch(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_cl_ClearingTransactionProcessAtBranch(Nothing, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, Nothing)
    End Function

    Public Shared Function pr_cl_ClearingTransactionProcessAtBranch(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_cl_ClearingTransactionProcessAtBranch(Nothing, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Passing a transaction lets the clearing work commit or roll back together with the caller's
    ''' other statements.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtBranch(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_cl_ClearingTransactionProcessAtBranch(transaction, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, Nothing)
    End Function

    Public Shared Function pr_cl_ClearingTransactionProcessAtBranch(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_cl_ClearingTransactionProcessAtBranch")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' p_xml is a reference type, so the null test is Is Nothing rather than HasValue. An empty
        ' string is not Nothing and is sent as an empty string, not as NULL.
        If Not (p_xml Is Nothing) Then
            db.AddParameter(command, "@p_xml", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_xml)
        Else
            db.AddParameter(command, "@p_xml", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch, so it also applies when DBNull is sent; it declares a
        ' 4000-character varchar, and the XML passed in must fit within 4000 characters.
        command.Parameters("@p_xml").Size = 4000

        If (p_orgelementid.HasValue) Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (p_enteredby.HasValue) Then
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The inward-clearing flag follows the same null mapping; Nothing is sent as NULL and is
        ' not treated as False.
        If (isinwardclearing.HasValue) Then
            db.AddParameter(command, "@isInwardClearing", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, isinwardclearing)
        Else
            db.AddParameter(command, "@isInwardClearing", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If (debug.HasValue) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Only the return code is read back, because this procedure has no output parameters.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' As in every method here, a connection tied to a caller's transaction stays open for
            ' that caller.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_cl_ClearingTransactionProcessAtCcpc"

    ''' <summary>
    ''' The Ccpc variant takes the same arguments as the branch version and forwards to its full
    ''' overload with Nothing for transaction and connection name.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtCcpc(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_cl_ClearingTransactionProcessAtCcpc(Nothing, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards in the same way with an explicit connection string name; Nothing or empty there
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtCcpc(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_cl_ClearingTransactionProcessAtCcpc(Nothing, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, connectionStringName)
    End Function

#End Region

End Class
