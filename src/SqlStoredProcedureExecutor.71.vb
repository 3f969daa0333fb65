Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_C_LoanRepaymentReducing"
#Region "pr_c_LoanRepaymentReducing - 18 Parameters"

    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_LoanRepaymentReducing stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentapplicationfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_interestcompoundingfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_firstinstallmentdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_disbursedamount">Database type: Currency, Direction: Input</param>
''' <param name="p_installmentamount">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_disbursementdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_periodinmonths">Database type: Decimal, Direction: Input</param>
''' <param name="p_userid">Database type: Int, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="p_effectivedate">Database type: DateTime, Direction: Input</param>
''' <param name="p_out_emi">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_principleinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_interestinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentReducing(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_expirydate As System.Nullable(Of Date), _
ByVal p_installmentapplicationfrequency As System.Nullable(Of Short), _
ByVal p_interestcompoundingfrequency As System.Nullable(Of Short), _
ByVal p_firstinstallmentdate As System.Nullable(Of Date), _
ByVal p_disbursedamount As System.Nullable(Of Decimal), _
ByVal p_installmentamount As System.Nullable(Of Decimal), _
ByVal p_interestrate As System.Nullable(Of Decimal), _
ByVal p_disbursementdate As System.Nullable(Of Date), _
ByVal p_periodinmonths As System.Nullable(Of Decimal), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_saverecord As System.Nullable(Of Boolean), _
ByVal p_effectivedate As System.Nullable(Of Date), _
ByRef p_out_emi As System.Nullable(Of Decimal), _
ByRef p_out_principleinstallmentamount As System.Nullable(Of Decimal), _
ByRef p_out_interestinstallmentamount As System.Nullable(Of Decimal), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As System.Data.DataSet

        ' Forwards with Nothing as the transaction, so the call runs on its own connection,
        ' which is closed in the Finally block. The connection string name moves from last
        ' place here to last place in the full overload, after debug, while the transaction
        ' goes first.
        Return pr_c_LoanRepaymentReducing(Nothing, return_value, p_accountheadid, p_accountid, p_expirydate, p_installmentapplicationfrequency, p_interestcompoundingfrequency, p_firstinstallmentdate, p_disbursedamount, p_installmentamount, p_interestrate, p_disbursementdate, p_periodinmonths, p_userid, p_saverecord, p_effectivedate, p_out_emi, p_out_principleinstallmentamount, p_out_interestinstallmentamount, [error], debug, connectionStringName)
    End Function
    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_LoanRepaymentReducing stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentapplicationfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_interestcompoundingfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_firstinstallmentdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_disbursedamount">Database type: Currency, Direction: Input</param>
''' <param name="p_installmentamount">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_disbursementdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_periodinmonths">Database type: Decimal, Direction: Input</param>
''' <param name="p_userid">Database type: Int, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="p_effectivedate">Database type: DateTime, Direction: Input</param>
''' <param name="p_out_emi">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_principleinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_interestinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentReducing(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_expirydate As System.Nullable(Of Date), _
ByVal p_installmentapplicationfrequency As System.Nullable(Of Short), _
ByVal p_interestcompoundingfrequency As System.Nullable(Of Short), _
ByVal p_firstinstallmentdate As System.Nullable(Of Date), _
ByVal p_disbursedamount As System.Nullable(Of Decimal), _
ByVal p_installmentamount As System.Nullable(Of Decimal), _
ByVal p_interestrate As System.Nullable(Of Decimal), _
ByVal p_disbursementdate As System.Nullable(Of Date), _
ByVal p_periodinmonths As System.Nullable(Of Decimal), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_saverecord As System.Nullable(Of Boolean), _
ByVal p_effectivedate As System.Nullable(Of Date), _
ByRef p_out_emi As System.Nullable(Of Decimal), _
ByRef p_out_principleinstallmentamount As System.Nullable(Of Decimal), _
ByRef p_out_interestinstallmentamount As System.Nullable(Of Decimal), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards Nothing as the connection string name, so the Database object comes from
        ' ConfigManager.ConnectionStringName. The command still runs on the transaction's
        ' connection, so the caller owns commit and rollback.
        Return pr_c_LoanRepaymentReducing(transaction, return_value, p_accountheadid, p_accountid, p_expirydate, p_installmentapplicationfrequency, p_interestcompoundingfrequency, p_firstinstallmentdate, p_disbursedamount, p_installmentamount, p_interestrate, p_disbursementdate, p_periodinmonths, p_userid, p_saverecord, p_effectivedate, p_out_emi, p_out_principleinstallmentamount, p_out_interestinstallmentamount, [error], debug, Nothing)
    End Function

    ''' <summary>
''' This method uses Enterprise Library to call the pr_c_LoanRepaymentReducing stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentapplicationfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_interestcompoundingfrequency">Database type: Short, Direction: Input</param>
''' <param name="p_firstinstallmentdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_disbursedamount">Database type: Currency, Direction: Input</param>
''' <param name="p_installmentamount">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_disbursementdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_periodinmonths">Database type: Decimal, Direction: Input</param>
''' <param name="p_userid">Database type: Int, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="p_effectivedate">Database type: DateTime, Direction: Input</param>
''' <param name="p_out_emi">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_principleinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="p_out_interestinstallmentamount">Database type: Currency, Direction: InputOutput</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentReducing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_expirydate As System.Nullable(Of Date), ByVal p_installmentapplicationfrequency As System.Nullable(Of Short), ByVal p_interestcompoundingfrequency As System.Nullable(Of Short), ByVal p_firstinstallmentdate As System.Nullable(Of Date), ByVal p_disbursedamount As System.Nullable(Of Decimal), ByVal p_installmentamount As System.Nullable(Of Decimal), ByVal p_interestrate As System.Nullable(Of Decimal), ByVal p_disbursementdate As System.Nullable(Of Date), ByVal p_periodinmonths As System.Nullable(Of Decimal), ByVal p_userid As System.Nullable(Of Integer), ByVal p_saverecord As System.Nullable(Of Boolean), ByVal p_effectivedate As System.Nullable(Of Date), ByRef p_out_emi As System.Nullable(Of Decimal), ByRef p_out_principleinstallmentamount As System.Nullable(Of Decimal), ByRef p_out_interestinstallmentamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' This overload does the real work for pr_c_LoanRepaymentReducing; the others forward
        ' here. It builds all twenty parameters, runs the procedure, and copies the return
        ' value, the three amounts and the error text back into the ByRef arguments. A Nothing
        ' or empty connection string name falls back to ConfigManager.ConnectionStringName, so
        ' "" and Nothing behave the same.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names must match the procedure's declared names; a misspelt name fails
        ' when the procedure runs, not here.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_LoanRepaymentReducing")
        ' A ReturnValue parameter's starting value is never sent; the caller's return_value
        ' only matters if the procedure yields NULL, because then it is left unchanged below.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each optional input is sent as DBNull.Value when the Nullable has no value, so the
        ' procedure always receives every parameter, with an explicit SQL NULL for missing
        ' ones.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_expirydate.HasValue Then
            db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirydate)
        Else
            db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_installmentapplicationfrequency.HasValue Then
            db.AddParameter(dbCommand, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentapplicationfrequency)
        Else
            db.AddParameter(dbCommand, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_interestcompoundingfrequency.HasValue Then
            db.AddParameter(dbCommand, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_interestcompoundingfrequency)
        Else
            db.AddParameter(dbCommand, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_firstinstallmentdate.HasValue Then
            db.AddParameter(dbCommand, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstinstallmentdate)
        Else
            db.AddParameter(dbCommand, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_disbursedamount.HasValue Then
            db.AddParameter(dbCommand, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursedamount)
        Else
            db.AddParameter(dbCommand, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_installmentamount.HasValue Then
            db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
        Else
            db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Scale is set after the If/Else because either branch adds the same parameter name.
        ' This looks up the parameter just added, so it must stay below the If block. With a
        ' scale of 2, a rate of 10.5 goes out as 10.50, and a rate that needs more than two
        ' decimals cannot be passed exactly.
        CType(dbCommand.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2
        If p_disbursementdate.HasValue Then
            db.AddParameter(dbCommand, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursementdate)
        Else
            db.AddParameter(dbCommand, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_periodinmonths.HasValue Then
            db.AddParameter(dbCommand, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_periodinmonths)
        Else
            db.AddParameter(dbCommand, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same two-decimal scale for the period, so 18.5 months goes out as 18.50. The lookup
        ' depends on the If block above having added the parameter.
        CType(dbCommand.Parameters("@p_periodInMonths"), IDbDataParameter).Scale = 2
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_saverecord.HasValue Then
            db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_saverecord)
        Else
            db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_effectivedate.HasValue Then
            db.AddParameter(dbCommand, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_effectivedate)
        Else
            db.AddParameter(dbCommand, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The three amount parameters are InputOutput. Whatever the caller holds going in is
        ' sent to the procedure, and they are added without the HasValue branch used for the
        ' inputs.
        db.AddParameter(dbCommand, "@p_out_EMI", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_emi)
        db.AddParameter(dbCommand, "@p_out_principleInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_principleinstallmentamount)
        db.AddParameter(dbCommand, "@p_out_interestInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestinstallmentamount)
        ' The error text goes in with the caller's current string and may come back replaced
        ' by the procedure's message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An InputOutput string parameter needs a Size to receive a value; 4000 caps the
        ' returned error text at 4000 characters.
        dbCommand.Parameters.Item("@error").Size = 4000
        ' debug is passed through as sent; a missing value becomes SQL NULL like the other
        ' inputs.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim retVal As DataSet
        ' If execution throws, none of the ByRef arguments are updated, and the exception
        ' reaches the caller.
        Try
            ' The timeout comes from configuration and applies to both the standalone and the
            ' transactional path.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, Enterprise Library opens its own connection for this
            ' command. With a transaction, the command joins the caller's connection and
            ' transaction, and nothing here commits or rolls it back.
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has consumed all
            ' result sets, which is when ADO.NET fills them. Each one is copied back only when
            ' it is not DBNull. If the caller passed a return_value of 7 and the procedure
            ' returns NULL, the caller still sees 7.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL EMI from the procedure leaves p_out_emi as the caller passed it. If 500
            ' went in and NULL came back, 500 remains, so callers should reset these before
            ' calling if they need to tell "no result" apart.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_EMI")) Then
                p_out_emi = CType(db.GetParameterValue(dbCommand, "@p_out_EMI"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_principleInstallmentAmount")) Then
                p_out_principleinstallmentamount = CType(db.GetParameterValue(dbCommand, "@p_out_principleInstallmentAmount"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_interestInstallmentAmount")) Then
                p_out_interestinstallmentamount = CType(db.GetParameterValue(dbCommand, "@p_out_interestInstallmentAmount"), System.Nullable(Of Decimal))
            End If
            ' The error text follows the same rule: a NULL from the procedure keeps the
            ' caller's incoming string. The procedure can report a problem here without
            ' raising an exception, so callers should check this string as well as catch
            ' exceptions.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it. With a caller's
            ' transaction, the connection stays open so the transaction can continue.
            If (transaction Is Nothing) Then
                ' dbCommand.Connection can be Nothing or already closed by the time Finally
                ' runs, so both are checked before Close.
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region
#End Region

#Region "pr_C_LoanRepaymentSimple"
#Region "pr_c_LoanRepaymentSimple - 14 Parameters"

    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_LoanRepaymentSimple stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_disbamount">Database type: Currency, Direction: Input</param>
''' <param name="p_disbdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_instappfreq">Database type: Int, Direction: Input</param>
''' <param name="p_firstinstdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentamt">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_penalinterestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_sanctiondate">Database type: DateTime, Direction: Input</param>
''' <param name="p_noofinstallment">Database type: Decimal, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentSimple(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_disbamount As System.Nullable(Of Decimal), _
ByVal p_disbdate As System.Nullable(Of Date), _
ByVal p_expirydate As System.Nullable(Of Date), _
ByVal p_instappfreq As System.Nullable(Of Integer), _
ByVal p_firstinstdate As System.Nullable(Of Date), _
ByVal p_installmentamt As System.Nullable(Of Decimal), _
ByVal p_interestrate As System.Nullable(Of Decimal), _
ByVal p_penalinterestrate As System.Nullable(Of Decimal), _
ByVal p_sanctiondate As System.Nullable(Of Date), _
ByVal p_noofinstallment As System.Nullable(Of Decimal), _
ByVal p_saverecord As System.Nullable(Of Boolean), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards with no transaction and no connection string name, so the call uses the
        ' configured default database on its own connection.
        Return pr_c_LoanRepaymentSimple(Nothing, return_value, p_accountheadid, p_accountid, p_disbamount, p_disbdate, p_expirydate, p_instappfreq, p_firstinstdate, p_installmentamt, p_interestrate, p_penalinterestrate, p_sanctiondate, p_noofinstallment, p_saverecord, [error], debug, Nothing)
    End Function
    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_LoanRepaymentSimple stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_disbamount">Database type: Currency, Direction: Input</param>
''' <param name="p_disbdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_instappfreq">Database type: Int, Direction: Input</param>
''' <param name="p_firstinstdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentamt">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_penalinterestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_sanctiondate">Database type: DateTime, Direction: Input</param>
''' <param name="p_noofinstallment">Database type: Decimal, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentSimple(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_disbamount As System.Nullable(Of Decimal), _
ByVal p_disbdate As System.Nullable(Of Date), _
ByVal p_expirydate As System.Nullable(Of Date), _
ByVal p_instappfreq As System.Nullable(Of Integer), _
ByVal p_firstinstdate As System.Nullable(Of Date), _
ByVal p_installmentamt As System.Nullable(Of Decimal), _
ByVal p_interestrate As System.Nullable(Of Decimal), _
ByVal p_penalinterestrate As System.Nullable(Of Decimal), _
ByVal p_sanctiondate As System.Nullable(Of Date), _
ByVal p_noofinstallment As System.Nullable(Of Decimal), _
ByVal p_saverecord As System.Nullable(Of Boolean), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As System.Data.DataSet

        ' Forwards the caller's connection string name with no transaction. An empty name
        ' behaves like Nothing and selects the configured default.
        Return pr_c_LoanRepaymentSimple(Nothing, return_value, p_accountheadid, p_accountid, p_disbamount, p_disbdate, p_expirydate, p_instappfreq, p_firstinstdate, p_installmentamt, p_interestrate, p_penalinterestrate, p_sanctiondate, p_noofinstallment, p_saverecord, [error], debug, connectionStringName)

    End Function
    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_LoanRepaymentSimple stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_disbamount">Database type: Currency, Direction: Input</param>
''' <param name="p_disbdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_instappfreq">Database type: Int, Direction: Input</param>
''' <param name="p_firstinstdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentamt">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_penalinterestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_sanctiondate">Database type: DateTime, Direction: Input</param>
''' <param name="p_noofinstallment">Database type: Decimal, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentSimple(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_disbamount As System.Nullable(Of Decimal), _
ByVal p_disbdate As System.Nullable(Of Date), _
ByVal p_expirydate As System.Nullable(Of Date), _
ByVal p_instappfreq As System.Nullable(Of Integer), _
ByVal p_firstinstdate As System.Nullable(Of Date), _
ByVal p_installmentamt As System.Nullable(Of Decimal), _
ByVal p_interestrate As System.Nullable(Of Decimal), _
ByVal p_penalinterestrate As System.Nullable(Of Decimal), _
ByVal p_sanctiondate As System.Nullable(Of Date), _
ByVal p_noofinstallment As System.Nullable(Of Decimal), _
ByVal p_saverecord As System.Nullable(Of Boolean), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards the caller's transaction and Nothing as the connection string name. The
        ' command runs on the transaction's connection, and the caller decides whether to
        ' commit or roll back.
        Return pr_c_LoanRepaymentSimple(transaction, return_value, p_accountheadid, p_accountid, p_disbamount, p_disbdate, p_expirydate, p_instappfreq, p_firstinstdate, p_installmentamt, p_interestrate, p_penalinterestrate, p_sanctiondate, p_noofinstallment, p_saverecord, [error], debug, Nothing)
    End Function

    ''' <summary>
''' This method uses Enterprise Library to call the pr_c_LoanRepaymentSimple stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_accountid">Database type: Int, Direction: Input</param>
''' <param name="p_disbamount">Database type: Currency, Direction: Input</param>
''' <param name="p_disbdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_expirydate">Database type: DateTime, Direction: Input</param>
''' <param name="p_instappfreq">Database type: Int, Direction: Input</param>
''' <param name="p_firstinstdate">Database type: DateTime, Direction: Input</param>
''' <param name="p_installmentamt">Database type: Currency, Direction: Input</param>
''' <param name="p_interestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_penalinterestrate">Database type: Decimal, Direction: Input</param>
''' <param name="p_sanctiondate">Database type: DateTime, Direction: Input</param>
''' <param name="p_noofinstallment">Database type: Decimal, Direction: Input</param>
''' <param name="p_saverecord">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_LoanRepaymentSimple(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_disbamount As System.Nullable(Of Decimal), ByVal p_disbdate As System.Nullable(Of Date), ByVal p_expirydate As System.Nullable(Of Date), ByVal p_instappfreq As System.Nullable(Of Integer), ByVal p_firstinstdate As System.Nullable(Of Date), ByVal p_installmentamt As System.Nullable(Of Decimal), ByVal p_interestrate As System.Nullable(Of Decimal), ByVal p_penalinterestrate As System.Nullable(Of Decimal), ByVal p_sanctiondate As System.Nullable(Of Date), ByVal p_noofinstallment As System.Nullable(Of Decimal), ByVal p_saverecord As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' This overload does the real work for pr_c_LoanRepaymentSimple; the others forward
        ' here. Unlike the reducing-balance call, it returns no amounts through parameters;
        ' only the return value and the error text come back besides the DataSet. A Nothing or
        ' empty connection string name falls back to ConfigManager.ConnectionStringName.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names must match the procedure's declared names exactly; a mismatch shows
        ' up only when the procedure runs.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_LoanRepaymentSimple")
        ' The starting value of return_value is never sent; it survives only if the
        ' procedure's return value comes back NULL.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Missing optional inputs become DBNull.Value, so the procedure receives every
        ' parameter, with SQL NULL for those not given.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_disbamount.HasValue Then
            db.AddParameter(dbCommand, "@p_disbAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_disbamount)
        Else
            db.AddParameter(dbCommand, "@p_disbAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_disbdate.HasValue Then
            db.AddParameter(dbCommand, "@p_disbDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_disbdate)
        Else
            db.AddParameter(dbCommand, "@p_disbDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_expirydate.HasValue Then
            db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirydate)
        Else
            db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The installment frequency here is Int32, while the reducing-balance call sends its
        ' frequency as Int16; each matches its own procedure.
        If p_instappfreq.HasValue Then
            db.AddParameter(dbCommand, "@p_instAppFreq", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instappfreq)
        Else
            db.AddParameter(dbCommand, "@p_instAppFreq", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_firstinstdate.HasValue Then
            db.AddParameter(dbCommand, "@p_firstInstDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstinstdate)
        Else
            db.AddParameter(dbCommand, "@p_firstInstDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_installmentamt.HasValue Then
            db.AddParameter(dbCommand, "@p_installmentAmt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamt)
        Else
            db.AddParameter(dbCommand, "@p_installmentAmt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Scale 2 sends the rate with two decimal places, so 12 goes out as 12.00. It relies
        ' on the parameter added just above by either branch.
        CType(dbCommand.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2
        If p_penalinterestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_penalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_penalinterestrate)
        Else
            db.AddParameter(dbCommand, "@p_penalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The penal rate gets the same two-decimal scale and must stay after its If block.
        CType(dbCommand.Parameters("@p_penalInterestRate"), IDbDataParameter).Scale = 2
        If p_sanctiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_sanctionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sanctiondate)
        Else
            db.AddParameter(dbCommand, "@p_sanctionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_noofinstallment.HasValue Then
            db.AddParameter(dbCommand, "@p_noOfInstallment", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_noofinstallment)
        Else
            db.AddParameter(dbCommand, "@p_noOfInstallment", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The installment count is a Decimal with scale 2, so a count of 24 goes out as 24.00;
        ' a fractional count beyond two places cannot be passed exactly.
        CType(dbCommand.Parameters("@p_noOfInstallment"), IDbDataParameter).Scale = 2
        If p_saverecord.HasValue Then
            db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_saverecord)
        Else
            db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text goes in with the caller's current string and may come back replaced
        ' by the procedure's message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An InputOutput string needs a Size to receive output; 4000 caps the error text
        ' returned.
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Dim retVal As DataSet
        ' If execution throws, return_value and the error text are not updated, and the
        ' exception reaches the caller.
        Try
            ' The timeout comes from configuration on both paths.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, Enterprise Library manages its own connection. With one,
            ' the command joins the caller's connection and transaction.
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Values are read after ExecuteDataSet has consumed every result set. A NULL
            ' return value leaves the caller's return_value as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL error from the procedure keeps whatever string the caller passed in.
            ' Callers should check this text as well as catch exceptions, because the
            ' procedure can report a failure here without throwing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. Closing a caller's
            ' transaction connection here would end that transaction's work.
            If (transaction Is Nothing) Then
                ' The connection may already be Nothing or closed when Finally runs, so it is
                ' checked before Close.
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region
#End Region

#Region "pr_C_NPACalculationCCOD"
#Region "pr_c_NPACalculationCCOD - 10 Parameters"

    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_NPACalculationCCOD stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_todate">Database type: DateTime, Direction: Input</param>
''' <param name="p_accountidfrom">Database type: Int, Direction: Input</param>
''' <param name="p_accountidupto">Database type: Int, Direction: Input</param>
''' <param name="p_flgsummary">Database type: Bit, Direction: Input</param>
''' <param name="p_flgcloseac">Database type: Bit, Direction: Input</param>
''' <param name="p_flgzerobal">Database type: Bit, Direction: Input</param>
''' <param name="p_flgcreditod">Database type: Bit, Direction: Input</param>
''' <param name="p_odflag">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_NPACalculationCCOD(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_todate As System.Nullable(Of Date), _
ByVal p_accountidfrom As System.Nullable(Of Integer), _
ByVal p_accountidupto As System.Nullable(Of Integer), _
ByVal p_flgsummary As System.Nullable(Of Boolean), _
ByVal p_flgcloseac As System.Nullable(Of Boolean), _
ByVal p_flgzerobal As System.Nullable(Of Boolean), _
ByVal p_flgcreditod As System.Nullable(Of Boolean), _
ByVal p_odflag As System.Nullable(Of Boolean), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards to the overload taking a transaction first and a connection string name
        ' last, passing Nothing for both. Here p_accountidfrom and p_accountidupto are passed
        ' straight through as the account range.
        Return pr_c_NPACalculationCCOD(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flgsummary, p_flgcloseac, p_flgzerobal, p_flgcreditod, p_odflag, [error], debug, Nothing)
    End Function
    ''' <summary>
''' This method uses Microsoft Enterprise Library to call the pr_c_NPACalculationCCOD stored procedure.
''' </summary>
''' <param name="return_value">Database type: Int, Direction: ReturnValue</param>
''' <param name="p_accountheadid">Database type: Int, Direction: Input</param>
''' <param name="p_todate">Database type: DateTime, Direction: Input</param>
''' <param name="p_accountidfrom">Database type: Int, Direction: Input</param>
''' <param name="p_accountidupto">Database type: Int, Direction: Input</param>
''' <param name="p_flgsummary">Database type: Bit, Direction: Input</param>
''' <param name="p_flgcloseac">Database type: Bit, Direction: Input</param>
''' <param name="p_flgzerobal">Database type: Bit, Direction: Input</param>
''' <param name="p_flgcreditod">Database type: Bit, Direction: Input</param>
''' <param name="p_odflag">Database type: Bit, Direction: Input</param>
''' <param name="error">Database type: AnsiString, Direction: InputOutput</param>
''' <param name="debug">Database type: Bit, Direction: Input</param>
Public Shared Function pr_c_NPACalculationCCOD(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_todate As System.Nullable(Of Date), _
ByVal p_accountidfrom As System.Nullable(Of Integer), _
ByVal p_accountidupto As System.Nullable(Of Integer), _
ByVal p_flgsummary As System.Nullable(Of Boolean), _
ByVal p_flgcloseac As System.Nullable(Of Boolean), _
ByVal p_flgzerobal As System.Nullable(Of Boolean), _
ByVal p_flgcreditod As System.Nullable(Of Boolean), _
ByVal p_odflag As System.Nullable(Of Boolean), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As System.Data.DataSet

        ' Forwards to the same overload with Nothing as the transaction and the caller's
        ' connection string name, keeping the other arguments in the same order.
        Return pr_c_NPACalculationCCOD(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flgsummary, p_flgcloseac, p_flgzerobal, p_flgcreditod, p_odflag, [error], debug, connectionStringName)

    End Function
#End Region
#End Region

End Class
