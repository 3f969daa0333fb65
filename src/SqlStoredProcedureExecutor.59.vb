' Calls four SQL Server stored procedures through the Enterprise Library Database abstraction and
' hands back every result set each one produces as a DataSet. For each procedure, the longest
' overload does all the work. It resolves the database, builds a stored-procedure command with one
' parameter per argument, runs it either on its own or inside the caller's transaction, then
' copies the return code and output values back into the ByRef arguments. The shorter overloads
' only supply Nothing for the transaction, the connection name or both, and forward everything
' else. The only shared settings are ConfigManager's default connection string name and command
' timeout, which are read on every call. Parameters must all be added before execution, and output
' values can only be read after it.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports AD.DataAccess
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common


Partial Public Class SqlStoredProcedureExecutor

#Region "Constructors"

#End Region

    ''' <summary>
    ''' Sends three nullable inputs to pr_b_RDMatCal and returns its result sets, with the
    ''' procedure's integer return code written back into return_value. Passing Nothing for
    ''' transaction runs the call standalone, and passing Nothing or an empty string for
    ''' connectionStringName uses the configured default database.
    ''' </summary>
    Public Shared Function pr_b_RDMatCal(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_installmentamount As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_period As Nullable(Of Integer), connectionStringName As String) As DataSet
        Dim db As Database

        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName; any other name goes to the factory unchanged.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text is the stored procedure's name, and every parameter name added below has to
        ' match a parameter the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RDMatCal")
        ' With ReturnValue direction the value passed in is not sent to the server; the slot only
        ' receives the procedure's RETURN code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL;
        ' for example, p_installmentamount = Nothing arrives as @p_installmentAmount NULL rather
        ' than zero.
        If p_installmentamount.HasValue Then
            db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
        Else
            db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Period goes as a plain Int32; no Size or Scale is needed for fixed-width integer
        ' parameters.
        If p_period.HasValue Then
            db.AddParameter(dbCommand, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
        Else
            db.AddParameter(dbCommand, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on each call, so a change there affects the
            ' next execution without rebuilding anything here.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction the library opens and uses its own connection. Otherwise the
            ' command is enlisted in the caller's transaction and runs on that transaction's
            ' connection, and commit or rollback stays with the caller.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are only populated once ExecuteDataSet has finished, which
            ' is why this read comes after execution. A NULL result leaves the caller's
            ' return_value exactly as it was passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for the standalone case. A transaction's connection
            ' belongs to the caller and must stay open for later commands and the commit. AndAlso
            ' short-circuits, so a command without a connection is never dereferenced.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards Nothing for both transaction and connection name, so the procedure runs standalone
    ''' against the default database. The ByRef arguments are passed on, so values written by the
    ''' full overload reach this caller.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor(ByRef return_value As Nullable(Of Integer), p_chvschemecode As String, p_mnyamount As Nullable(Of Decimal), p_decinterestrate As Nullable(Of Decimal), p_intperiod As Nullable(Of Integer), p_chrunit As String, p_bitdiscounted As Nullable(Of Boolean), p_intcfreq As Nullable(Of Integer), ByRef p_out_mnymaturityamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_RdFdReadyRecknor(Nothing, return_value, p_chvschemecode, p_mnyamount, p_decinterestrate, p_intperiod, p_chrunit, p_bitdiscounted, p_intcfreq, p_out_mnymaturityamount, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs standalone against the named connection string; a Nothing or empty name still falls
    ''' back to the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor(ByRef return_value As Nullable(Of Integer), p_chvschemecode As String, p_mnyamount As Nullable(Of Decimal), p_decinterestrate As Nullable(Of Decimal), p_intperiod As Nullable(Of Integer), p_chrunit As String, p_bitdiscounted As Nullable(Of Boolean), p_intcfreq As Nullable(Of Integer), ByRef p_out_mnymaturityamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_b_RdFdReadyRecknor(Nothing, return_value, p_chvschemecode, p_mnyamount, p_decinterestrate, p_intperiod, p_chrunit, p_bitdiscounted, p_intcfreq, p_out_mnymaturityamount, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the given transaction with the default connection name; Nothing for transaction
    ''' makes it behave like the standalone overload.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_chvschemecode As String, p_mnyamount As Nullable(Of Decimal), p_decinterestrate As Nullable(Of Decimal), p_intperiod As Nullable(Of Integer), p_chrunit As String, p_bitdiscounted As Nullable(Of Boolean), p_intcfreq As Nullable(Of Integer), ByRef p_out_mnymaturityamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_RdFdReadyRecknor(transaction, return_value, p_chvschemecode, p_mnyamount, p_decinterestrate, p_intperiod, p_chrunit, p_bitdiscounted, p_intcfreq, p_out_mnymaturityamount, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full pr_b_RdFdReadyRecknor call: eight nullable or string inputs and a debug flag are sent,
    ''' and the maturity amount and error text travel both ways alongside the return code.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_chvschemecode As String, p_mnyamount As Nullable(Of Decimal), p_decinterestrate As Nullable(Of Decimal), p_intperiod As Nullable(Of Integer), p_chrunit As String, p_bitdiscounted As Nullable(Of Boolean), p_intcfreq As Nullable(Of Integer), ByRef p_out_mnymaturityamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RdFdReadyRecknor")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Strings are checked with Is Nothing only, so an empty string is sent as an empty string,
        ' and only Nothing becomes SQL NULL.
        If Not p_chvschemecode Is Nothing Then
            db.AddParameter(dbCommand, "@p_chvSchemeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chvschemecode)
        Else
            db.AddParameter(dbCommand, "@p_chvSchemeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch has added the parameter, so it applies to both.
        ' SqlClient cuts a longer input to this length, e.g. "ABC" is sent as "AB".
        dbCommand.Parameters("@p_chvSchemeCode").Size = 2
        If p_mnyamount.HasValue Then
            db.AddParameter(dbCommand, "@p_mnyAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_mnyamount)
        Else
            db.AddParameter(dbCommand, "@p_mnyAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The interest rate is sent as Decimal, unlike the amount, which uses Currency.
        If p_decinterestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_decInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_decinterestrate)
        Else
            db.AddParameter(dbCommand, "@p_decInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Casting through IDbDataParameter gives access to Scale, which declares the rate to the
        ' server with two decimal places.
        CType(dbCommand.Parameters("@p_decInterestRate"), IDbDataParameter).Scale = 2
        If p_intperiod.HasValue Then
            db.AddParameter(dbCommand, "@p_intPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_intperiod)
        Else
            db.AddParameter(dbCommand, "@p_intPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If Not p_chrunit Is Nothing Then
            ' AnsiStringFixedLength with Size 1 describes a single fixed-width character; a longer
            ' string is cut to its first character.
            db.AddParameter(dbCommand, "@p_chrUnit", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_chrunit)
        Else
            db.AddParameter(dbCommand, "@p_chrUnit", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_chrUnit").Size = 1
        If p_bitdiscounted.HasValue Then
            db.AddParameter(dbCommand, "@p_bitDiscounted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_bitdiscounted)
        Else
            db.AddParameter(dbCommand, "@p_bitDiscounted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_intcfreq.HasValue Then
            db.AddParameter(dbCommand, "@p_intCFreq", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_intcfreq)
        Else
            db.AddParameter(dbCommand, "@p_intCFreq", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current value is sent in as well as replaced afterwards,
        ' so whatever the variable holds before the call reaches the procedure.
        db.AddParameter(dbCommand, "@p_out_mnyMaturityAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_mnymaturityamount)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size; error text longer than 4000
        ' characters comes back cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' This overload names the flag @Debug, while the other procedures in this class use
            ' @debug.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Each output is copied back only when it is not DBNull. The assignment from Object
            ' relies on implicit conversion into the ByRef parameter's type.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' If the procedure leaves the maturity amount NULL, the caller's variable keeps its
            ' old value; for example, 500 passed in stays 500 rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_mnyMaturityAmount")) Then
                p_out_mnymaturityamount = db.GetParameterValue(dbCommand, "@p_out_mnyMaturityAmount")
            End If
            ' [error] is overwritten only with non-NULL text, so callers that test it after the
            ' call should clear it first if they need to tell a fresh message from a leftover one.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same cleanup rule as the other procedures: an open connection is closed only when no
            ' transaction was supplied.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Standalone V3 call on the default database; all five ByRef values plus return_value are
    ''' passed through to the full overload.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V3(ByRef return_value As Nullable(Of Integer), p_accounttypecode As String, p_amount As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_period As Nullable(Of Integer), p_periodunit As Nullable(Of Integer), p_calculationmethod As Nullable(Of Integer), p_paymentfrequency As Nullable(Of Integer), p_compoundingfrequency As Nullable(Of Integer), p_multiplyingfactor As Nullable(Of Decimal), ByRef p_periodinterestamount As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_maturityamount As Nullable(Of Decimal), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_RdFdReadyRecknor_V3(Nothing, return_value, p_accounttypecode, p_amount, p_interestrate, p_period, p_periodunit, p_calculationmethod, p_paymentfrequency, p_compoundingfrequency, p_multiplyingfactor, p_periodinterestamount, p_out_interestamount, p_out_maturityamount, p_out_interestrate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone V3 call on the named connection string.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V3(ByRef return_value As Nullable(Of Integer), p_accounttypecode As String, p_amount As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_period As Nullable(Of Integer), p_periodunit As Nullable(Of Integer), p_calculationmethod As Nullable(Of Integer), p_paymentfrequency As Nullable(Of Integer), p_compoundingfrequency As Nullable(Of Integer), p_multiplyingfactor As Nullable(Of Decimal), ByRef p_periodinterestamount As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_maturityamount As Nullable(Of Decimal), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_b_RdFdReadyRecknor_V3(Nothing, return_value, p_accounttypecode, p_amount, p_interestrate, p_period, p_periodunit, p_calculationmethod, p_paymentfrequency, p_compoundingfrequency, p_multiplyingfactor, p_periodinterestamount, p_out_interestamount, p_out_maturityamount, p_out_interestrate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' V3 call enlisted in the caller's transaction, using the default connection name.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V3(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accounttypecode As String, p_amount As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_period As Nullable(Of Integer), p_periodunit As Nullable(Of Integer), p_calculationmethod As Nullable(Of Integer), p_paymentfrequency As Nullable(Of Integer), p_compoundingfrequency As Nullable(Of Integer), p_multiplyingfactor As Nullable(Of Decimal), ByRef p_periodinterestamount As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_maturityamount As Nullable(Of Decimal), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_RdFdReadyRecknor_V3(transaction, return_value, p_accounttypecode, p_amount, p_interestrate, p_period, p_periodunit, p_calculationmethod, p_paymentfrequency, p_compoundingfrequency, p_multiplyingfactor, p_periodinterestamount, p_out_interestamount, p_out_maturityamount, p_out_interestrate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full pr_b_RdFdReadyRecknor_V3 call: nine inputs and a debug flag are sent; four amounts or
    ''' rates, the error text and the return code come back. The result sets are returned as the
    ''' DataSet.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V3(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accounttypecode As String, p_amount As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_period As Nullable(Of Integer), p_periodunit As Nullable(Of Integer), p_calculationmethod As Nullable(Of Integer), p_paymentfrequency As Nullable(Of Integer), p_compoundingfrequency As Nullable(Of Integer), p_multiplyingfactor As Nullable(Of Decimal), ByRef p_periodinterestamount As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_maturityamount As Nullable(Of Decimal), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RdFdReadyRecknor_V3")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If Not p_accounttypecode Is Nothing Then
            ' The account type code is a fixed-length ANSI value of two characters, set by the
            ' Size on the following line; longer input is cut to two characters.
            db.AddParameter(dbCommand, "@p_accountTypeCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            db.AddParameter(dbCommand, "@p_accountTypeCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_accountTypeCode").Size = 2
        If p_amount.HasValue Then
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Two decimal places are declared for the input rate; the multiplying factor and the
        ' output rate below get the same scale.
        CType(dbCommand.Parameters("@p_InterestRate"), IDbDataParameter).Scale = 2
        If p_period.HasValue Then
            db.AddParameter(dbCommand, "@p_Period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
        Else
            db.AddParameter(dbCommand, "@p_Period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Period unit, calculation method and both frequencies are plain integers passed through
        ' unchanged, with NULL when absent; this method gives them no meaning of its own.
        If p_periodunit.HasValue Then
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
        Else
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_calculationmethod.HasValue Then
            db.AddParameter(dbCommand, "@p_CalculationMethod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_calculationmethod)
        Else
            db.AddParameter(dbCommand, "@p_CalculationMethod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_paymentfrequency.HasValue Then
            db.AddParameter(dbCommand, "@p_PaymentFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_paymentfrequency)
        Else
            db.AddParameter(dbCommand, "@p_PaymentFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_compoundingfrequency.HasValue Then
            db.AddParameter(dbCommand, "@p_CompoundingFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_compoundingfrequency)
        Else
            db.AddParameter(dbCommand, "@p_CompoundingFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_multiplyingfactor.HasValue Then
            db.AddParameter(dbCommand, "@p_MultiplyingFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_multiplyingfactor)
        Else
            db.AddParameter(dbCommand, "@p_MultiplyingFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        CType(dbCommand.Parameters("@p_MultiplyingFactor"), IDbDataParameter).Scale = 2
        ' @p_PeriodInterestAmount is InputOutput even though its name lacks the out marker, so the
        ' caller's value is sent in and may be replaced.
        db.AddParameter(dbCommand, "@p_PeriodInterestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_periodinterestamount)
        db.AddParameter(dbCommand, "@p_out_InterestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestamount)
        db.AddParameter(dbCommand, "@p_out_MaturityAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maturityamount)
        ' The returned interest rate is declared as Decimal with scale 2, so the value copied back
        ' carries two decimal places.
        db.AddParameter(dbCommand, "@p_out_InterestRate", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestrate)
        CType(dbCommand.Parameters("@p_out_InterestRate"), IDbDataParameter).Scale = 2
        ' The error text uses the same 4000-character output limit as the other procedures.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return code and outputs are read in the order they were declared; each read is
            ' independent, and one NULL does not stop the others from being copied.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_PeriodInterestAmount")) Then
                p_periodinterestamount = db.GetParameterValue(dbCommand, "@p_PeriodInterestAmount")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_InterestAmount")) Then
                p_out_interestamount = db.GetParameterValue(dbCommand, "@p_out_InterestAmount")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_MaturityAmount")) Then
                p_out_maturityamount = db.GetParameterValue(dbCommand, "@p_out_MaturityAmount")
            End If
            ' p_out_interestrate is replaced only when the procedure sets a non-NULL rate;
            ' otherwise the caller's input rate value stays in the variable.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_InterestRate")) Then
                p_out_interestrate = db.GetParameterValue(dbCommand, "@p_out_InterestRate")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Without a transaction the connection is closed here even if execution threw, because
            ' Finally runs on both the success and the rethrow path.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs pr_b_ReportTemplet for a report id and as-on date and returns every result set it
    ''' produces. Error text comes back through [error].
    ''' </summary>
    Public Shared Function pr_b_ReportTemplet(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_templetreportid As Nullable(Of Integer), p_asondate As Nullable(Of DateTime), p_formula As Nullable(Of Boolean), p_returntemptable As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Database resolution follows the same rule as the other procedures: a Nothing or empty
        ' connection name means the configured default.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_ReportTemplet")
        ' As elsewhere, the return code slot ignores the incoming return_value and is filled only
        ' by the server.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_templetreportid.HasValue Then
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
        Else
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The as-on date goes as DbType.DateTime; a Nullable with no value becomes SQL NULL.
        If p_asondate.HasValue Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two Boolean switches are sent as bit values, or NULL when absent; how the procedure
        ' treats NULL is decided on the server.
        If p_formula.HasValue Then
            db.AddParameter(dbCommand, "@p_formula", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_formula)
        Else
            db.AddParameter(dbCommand, "@p_formula", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_returntemptable.HasValue Then
            db.AddParameter(dbCommand, "@p_returntemptable", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_returntemptable)
        Else
            db.AddParameter(dbCommand, "@p_returntemptable", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is both sent and received, with Size 4000 set on the following line so the
        ' output text has room.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout is applied inside Try so that a failure while preparing or executing still
            ' reaches the Finally cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Only the return code and error text are copied back; any report data arrives as
            ' tables in the returned DataSet.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; only a standalone call has its
            ' connection closed here.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Standalone report call against the default database; return_value and [error] are forwarded
    ''' ByRef so their results reach the caller.
    ''' </summary>
    Public Shared Function pr_b_ReportTemplet(ByRef return_value As Nullable(Of Integer), p_templetreportid As Nullable(Of Integer), p_asondate As Nullable(Of DateTime), p_formula As Nullable(Of Boolean), p_returntemptable As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_ReportTemplet(Nothing, return_value, p_templetreportid, p_asondate, p_formula, p_returntemptable, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone report call against the named connection string.
    ''' </summary>
    Public Shared Function pr_b_ReportTemplet(ByRef return_value As Nullable(Of Integer), p_templetreportid As Nullable(Of Integer), p_asondate As Nullable(Of DateTime), p_formula As Nullable(Of Boolean), p_returntemptable As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_b_ReportTemplet(Nothing, return_value, p_templetreportid, p_asondate, p_formula, p_returntemptable, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Report call inside the caller's transaction, with the default connection name.
    ''' </summary>
    Public Shared Function pr_b_ReportTemplet(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_templetreportid As Nullable(Of Integer), p_asondate As Nullable(Of DateTime), p_formula As Nullable(Of Boolean), p_returntemptable As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_b_ReportTemplet(transaction, return_value, p_templetreportid, p_asondate, p_formula, p_returntemptable, [error], debug, Nothing)
    End Function


End Class
