Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_PassChequeBook"
    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_PassChequeBook"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_chequebookid">
    ''' </param>
    ''' <param name="p_orgelementid">
    ''' </param>
    ''' <param name="p_passedby">
    ''' </param>
    ''' <param name="p_passedon">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_PassChequeBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_chequebookid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByVal p_passedon As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs Pr_x_PassChequeBook with the cheque book id, org element id, the passing user
        ' and date, and the debug flag. It returns the procedure's result sets and hands back
        ' the status and message through the ByRef arguments.
        Dim db As Database
        ' A name that is Nothing or empty falls back to the configured default connection
        ' string name, so "" and Nothing behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name and each parameter name below must match the stored procedure's
        ' definition in the database.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_PassChequeBook")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing value is sent as DBNull.Value, so the procedure receives an explicit SQL
        ' NULL for it. The same rule holds for every optional input below.
        If p_chequebookid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ChequeBookId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_chequebookid)
        Else
            db.AddParameter(dbCommand, "@p_ChequeBookId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passedby IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_PassedBy", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
        Else
            db.AddParameter(dbCommand, "@p_PassedBy", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passedon IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_PassedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_passedon)
        Else
            db.AddParameter(dbCommand, "@p_PassedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is in-out, so the caller's current text is also sent into the procedure.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output needs a size. This one lets up to 4000 characters of
        ' message text come back; longer text does not arrive whole.
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and applies to this one command, with or
            ' without a transaction.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Without a transaction the library runs the command on a connection of its own.
            ' With one, the command runs on that transaction's connection and commits or rolls
            ' back with it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values exist only after the command has run, so they are read
            ' after ExecuteDataSet. A NULL status leaves return_value as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' A NULL message leaves [error] as it was passed in, so text from an earlier call
            ' stays in place unless the caller cleared it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' By this point every output has already been copied back, so the caller sees the
            ' DataSet and the ByRef values together.
            Return (ds)
        Catch ex As Exception
            ' The exception is thrown to the calling method.
            Throw ex
        Finally
            ' A caller's transaction owns its connection, so the connection is left open here;
            ' closing it would break the rest of that caller's work. Only a call with no
            ' transaction closes the connection, and only when it is still open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "Pr_x_PrematureRD"
    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_PrematureRD"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_accountid">
    ''' </param>
    ''' <param name="p_interestrate">
    ''' </param>
    ''' <param name="p_isapplysavingmethod">
    ''' </param>
    ''' <param name="p_out_interestrate">
    ''' </param>
    ''' <param name="p_out_interestamount">
    ''' </param>
    ''' <param name="p_out_period">
    ''' </param>
    ''' <param name="p_out_maturedamount">
    ''' </param>
    ''' <param name="p_out_interestpaid">
    ''' </param>
    ''' <param name="p_out_interestpayable">
    ''' </param>
    ''' <param name="p_out_balanceinterest">
    ''' </param>
    ''' <param name="p_out_penaltyamount">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_PrematureRD(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_interestrate As Nullable(Of Decimal), ByVal p_isapplysavingmethod As Nullable(Of Boolean), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_period As Nullable(Of Int32), ByRef p_out_maturedamount As Nullable(Of Decimal), ByRef p_out_interestpaid As Nullable(Of Decimal), ByRef p_out_interestpayable As Nullable(Of Decimal), ByRef p_out_balanceinterest As Nullable(Of Decimal), ByRef p_out_penaltyamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection string name, so the call
        ' runs outside any transaction on the default connection string.
        Dim ds As DataSet = Pr_x_PrematureRD(Nothing, return_value, p_accountid, p_interestrate, p_isapplysavingmethod, p_out_interestrate, p_out_interestamount, p_out_period, p_out_maturedamount, p_out_interestpaid, p_out_interestpayable, p_out_balanceinterest, p_out_penaltyamount, [error], debug, Nothing)
        Return (ds)
    End Function


    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_PrematureRD"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_accountid">
    ''' </param>
    ''' <param name="p_interestrate">
    ''' </param>
    ''' <param name="p_isapplysavingmethod">
    ''' </param>
    ''' <param name="p_out_interestrate">
    ''' </param>
    ''' <param name="p_out_interestamount">
    ''' </param>
    ''' <param name="p_out_period">
    ''' </param>
    ''' <param name="p_out_maturedamount">
    ''' </param>
    ''' <param name="p_out_interestpaid">
    ''' </param>
    ''' <param name="p_out_interestpayable">
    ''' </param>
    ''' <param name="p_out_balanceinterest">
    ''' </param>
    ''' <param name="p_out_penaltyamount">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_PrematureRD(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_interestrate As Nullable(Of Decimal), ByVal p_isapplysavingmethod As Nullable(Of Boolean), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_period As Nullable(Of Int32), ByRef p_out_maturedamount As Nullable(Of Decimal), ByRef p_out_interestpaid As Nullable(Of Decimal), ByRef p_out_interestpayable As Nullable(Of Decimal), ByRef p_out_balanceinterest As Nullable(Of Decimal), ByRef p_out_penaltyamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes no transaction. The named connection string is used, or the default when the
        ' name is Nothing or empty.
        Dim ds As DataSet = Pr_x_PrematureRD(Nothing, return_value, p_accountid, p_interestrate, p_isapplysavingmethod, p_out_interestrate, p_out_interestamount, p_out_period, p_out_maturedamount, p_out_interestpaid, p_out_interestpayable, p_out_balanceinterest, p_out_penaltyamount, [error], debug, connectionStringName)
        Return (ds)
    End Function

    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_PrematureRD"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_accountid">
    ''' </param>
    ''' <param name="p_interestrate">
    ''' </param>
    ''' <param name="p_isapplysavingmethod">
    ''' </param>
    ''' <param name="p_out_interestrate">
    ''' </param>
    ''' <param name="p_out_interestamount">
    ''' </param>
    ''' <param name="p_out_period">
    ''' </param>
    ''' <param name="p_out_maturedamount">
    ''' </param>
    ''' <param name="p_out_interestpaid">
    ''' </param>
    ''' <param name="p_out_interestpayable">
    ''' </param>
    ''' <param name="p_out_balanceinterest">
    ''' </param>
    ''' <param name="p_out_penaltyamount">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_PrematureRD(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_interestrate As Nullable(Of Decimal), ByVal p_isapplysavingmethod As Nullable(Of Boolean), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_period As Nullable(Of Int32), ByRef p_out_maturedamount As Nullable(Of Decimal), ByRef p_out_interestpaid As Nullable(Of Decimal), ByRef p_out_interestpayable As Nullable(Of Decimal), ByRef p_out_balanceinterest As Nullable(Of Decimal), ByRef p_out_penaltyamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction and passes no connection string name, so the
        ' default name is used.
        Dim ds As DataSet = Pr_x_PrematureRD(transaction, return_value, p_accountid, p_interestrate, p_isapplysavingmethod, p_out_interestrate, p_out_interestamount, p_out_period, p_out_maturedamount, p_out_interestpaid, p_out_interestpayable, p_out_balanceinterest, p_out_penaltyamount, [error], debug, Nothing)
        Return (ds)
    End Function

    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_PrematureRD"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_accountid">
    ''' </param>
    ''' <param name="p_interestrate">
    ''' </param>
    ''' <param name="p_isapplysavingmethod">
    ''' </param>
    ''' <param name="p_out_interestrate">
    ''' </param>
    ''' <param name="p_out_interestamount">
    ''' </param>
    ''' <param name="p_out_period">
    ''' </param>
    ''' <param name="p_out_maturedamount">
    ''' </param>
    ''' <param name="p_out_interestpaid">
    ''' </param>
    ''' <param name="p_out_interestpayable">
    ''' </param>
    ''' <param name="p_out_balanceinterest">
    ''' </param>
    ''' <param name="p_out_penaltyamount">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_PrematureRD(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_interestrate As Nullable(Of Decimal), ByVal p_isapplysavingmethod As Nullable(Of Boolean), ByRef p_out_interestrate As Nullable(Of Decimal), ByRef p_out_interestamount As Nullable(Of Decimal), ByRef p_out_period As Nullable(Of Int32), ByRef p_out_maturedamount As Nullable(Of Decimal), ByRef p_out_interestpaid As Nullable(Of Decimal), ByRef p_out_interestpayable As Nullable(Of Decimal), ByRef p_out_balanceinterest As Nullable(Of Decimal), ByRef p_out_penaltyamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs Pr_x_PrematureRD for one account with the given rate and saving-method flag. It
        ' returns the result sets and copies back the rate, interest amount, period, matured
        ' amount, interest paid, interest payable, balance interest, penalty, status and
        ' message through the ByRef arguments.
        Dim db As Database
        ' Nothing or an empty name selects the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_PrematureRD")
        ' A ReturnValue parameter only receives the procedure's status; the value passed in
        ' here is not sent to the procedure.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each input that is Nothing is sent as an explicit SQL NULL.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_interestrate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' With a scale of 2 the rate is sent with two decimal places, so a rate such as 8.125
        ' loses its third decimal place before the procedure sees it.
        CType(dbCommand.Parameters("@p_InterestRate"), IDbDataParameter).Scale = CType(2, Byte)

        If p_isapplysavingmethod IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_isApplySavingMethod", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_isapplysavingmethod)
        Else
            db.AddParameter(dbCommand, "@p_isApplySavingMethod", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' These outputs are all in-out, so whatever the caller holds in each ByRef argument is
        ' also sent in.
        db.AddParameter(dbCommand, "@p_Out_interestRate", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestrate)
        ' The returned rate uses the same scale of 2, so it comes back with at most two
        ' decimal places.
        CType(dbCommand.Parameters("@p_Out_interestRate"), IDbDataParameter).Scale = CType(2, Byte)
        ' Currency holds amounts to four decimal places, so 1234.5678 comes through unchanged,
        ' but a fifth decimal place does not.
        db.AddParameter(dbCommand, "@p_Out_interestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestamount)
        db.AddParameter(dbCommand, "@p_Out_period", DbType.[Int32], ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_period)
        db.AddParameter(dbCommand, "@p_Out_maturedAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maturedamount)
        db.AddParameter(dbCommand, "@p_Out_interestPaid", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestpaid)
        db.AddParameter(dbCommand, "@p_Out_interestPayable", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestpayable)
        db.AddParameter(dbCommand, "@p_Out_balanceInterest", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_balanceinterest)
        db.AddParameter(dbCommand, "@p_Out_penaltyAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_penaltyamount)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and is set before either way of running the
            ' command.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Each output is copied back only when the procedure returned a non-NULL value. On
            ' NULL, the caller's ByRef variable keeps whatever it held before the call, so a
            ' value from an earlier run can remain.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_interestRate")) Then
                p_out_interestrate = CType(db.GetParameterValue(dbCommand, "@p_Out_interestRate"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_interestAmount")) Then
                p_out_interestamount = CType(db.GetParameterValue(dbCommand, "@p_Out_interestAmount"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_period")) Then
                p_out_period = CType(db.GetParameterValue(dbCommand, "@p_Out_period"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_maturedAmount")) Then
                p_out_maturedamount = CType(db.GetParameterValue(dbCommand, "@p_Out_maturedAmount"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_interestPaid")) Then
                p_out_interestpaid = CType(db.GetParameterValue(dbCommand, "@p_Out_interestPaid"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_interestPayable")) Then
                p_out_interestpayable = CType(db.GetParameterValue(dbCommand, "@p_Out_interestPayable"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_balanceInterest")) Then
                p_out_balanceinterest = CType(db.GetParameterValue(dbCommand, "@p_Out_balanceInterest"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_penaltyAmount")) Then
                p_out_penaltyamount = CType(db.GetParameterValue(dbCommand, "@p_Out_penaltyAmount"), Nullable(Of Decimal))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' All eight outputs, the status and the message have been copied back before the
            ' DataSet is returned.
            Return (ds)
        Catch ex As Exception
            ' The exception is thrown to the calling method.
            Throw ex
        Finally
            ' The connection is left open when the caller passed a transaction, because that
            ' transaction still needs it after this call returns.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_SB_GetBackDatedEntryTransfer"
    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetBackDatedEntryTransfer"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_debitaccountheadcode">
    ''' </param>
    ''' <param name="p_creditaccountheadcode">
    ''' </param>
    ''' <param name="p_passingmode">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="p_rowcount">
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    ''' </param>
    ''' <param name="p_criteria">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetBackDatedEntryTransfer(ByRef return_value As Nullable(Of Int32), ByVal p_debitaccountheadcode As String, ByVal p_creditaccountheadcode As String, ByVal p_passingmode As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByVal p_rowcount As Nullable(Of Int32), ByRef p_out_totalrowcount As Nullable(Of Int32), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection string name, so the
        ' default connection string is used with no transaction.
        Dim ds As DataSet = Pr_x_SB_GetBackDatedEntryTransfer(Nothing, return_value, p_debitaccountheadcode, p_creditaccountheadcode, p_passingmode, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return (ds)
    End Function


    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetBackDatedEntryTransfer"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_debitaccountheadcode">
    ''' </param>
    ''' <param name="p_creditaccountheadcode">
    ''' </param>
    ''' <param name="p_passingmode">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="p_rowcount">
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    ''' </param>
    ''' <param name="p_criteria">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetBackDatedEntryTransfer(ByRef return_value As Nullable(Of Int32), ByVal p_debitaccountheadcode As String, ByVal p_creditaccountheadcode As String, ByVal p_passingmode As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByVal p_rowcount As Nullable(Of Int32), ByRef p_out_totalrowcount As Nullable(Of Int32), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes no transaction. The named connection string is used, or the default when the
        ' name is Nothing or empty.
        Dim ds As DataSet = Pr_x_SB_GetBackDatedEntryTransfer(Nothing, return_value, p_debitaccountheadcode, p_creditaccountheadcode, p_passingmode, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return (ds)
    End Function

    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetBackDatedEntryTransfer"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_debitaccountheadcode">
    ''' </param>
    ''' <param name="p_creditaccountheadcode">
    ''' </param>
    ''' <param name="p_passingmode">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="p_rowcount">
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    ''' </param>
    ''' <param name="p_criteria">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetBackDatedEntryTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_debitaccountheadcode As String, ByVal p_creditaccountheadcode As String, ByVal p_passingmode As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByVal p_rowcount As Nullable(Of Int32), ByRef p_out_totalrowcount As Nullable(Of Int32), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction and passes no connection string name, so the
        ' default name is used.
        Dim ds As DataSet = Pr_x_SB_GetBackDatedEntryTransfer(transaction, return_value, p_debitaccountheadcode, p_creditaccountheadcode, p_passingmode, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return (ds)
    End Function

    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetBackDatedEntryTransfer"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_debitaccountheadcode">
    ''' </param>
    ''' <param name="p_creditaccountheadcode">
    ''' </param>
    ''' <param name="p_passingmode">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="p_rowcount">
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    ''' </param>
    ''' <param name="p_criteria">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetBackDatedEntryTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_debitaccountheadcode As String, ByVal p_creditaccountheadcode As String, ByVal p_passingmode As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByVal p_rowcount As Nullable(Of Int32), ByRef p_out_totalrowcount As Nullable(Of Int32), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs Pr_x_SB_GetBackDatedEntryTransfer with the debit and credit head codes, passing
        ' mode, user, row count and criteria. It returns the result sets and copies back the
        ' status and the total row count.
        Dim db As Database
        ' Nothing or an empty name selects the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_SB_GetBackDatedEntryTransfer")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing code is sent as an explicit SQL NULL; the size set below applies either
        ' way.
        If p_debitaccountheadcode IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_DebitAccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountheadcode)
        Else
            db.AddParameter(dbCommand, "@p_DebitAccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Input text longer than 10 characters is cut to its first 10 before it is sent. Two
        ' codes that differ only after the tenth character reach the procedure as the same
        ' code.
        dbCommand.Parameters("@p_DebitAccountHeadCode").Size = 10

        If p_creditaccountheadcode IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_CreditAccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadcode)
        Else
            db.AddParameter(dbCommand, "@p_CreditAccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The credit code is cut to 10 characters in the same way as the debit code.
        dbCommand.Parameters("@p_CreditAccountHeadCode").Size = 10

        If p_passingmode IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_PassingMode", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_passingmode)
        Else
            db.AddParameter(dbCommand, "@p_PassingMode", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_rowcount IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The total row count is in-out. The caller's value goes in, and it is replaced only
        ' when the procedure returns a non-NULL count.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.[Int32], ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If p_criteria IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria text longer than 1000 characters is cut to its first 1000 before it is
        ' sent.
        dbCommand.Parameters("@p_criteria").Size = 1000

        If debug IsNot Nothing Then
            ' The name is "@Debug" here but "@debug" in the other procedures; keep each
            ' spelling as it stands when editing.
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' The caller's total row count is replaced only when the procedure returns a
            ' non-NULL count.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), Nullable(Of Int32))
            End If

            Return (ds)
        Catch ex As Exception
            ' The exception is thrown to the calling method.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed; a caller's
            ' transaction keeps using its connection after this call.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "Pr_x_SB_GetChequeBookList"
    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetChequeBookList"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_isunpassedonly">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetChequeBookList(ByRef return_value As Nullable(Of Int32), ByVal p_isunpassedonly As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection string name.
        Dim ds As DataSet = Pr_x_SB_GetChequeBookList(Nothing, return_value, p_isunpassedonly, p_userid, [error], debug, Nothing)
        Return (ds)
    End Function


    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetChequeBookList"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_isunpassedonly">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <param name="connectionStringName">
    ''' Specifies the name of connection string to be used for creating the database object.
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetChequeBookList(ByRef return_value As Nullable(Of Int32), ByVal p_isunpassedonly As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes no transaction but keeps the caller's connection string name.
        Dim ds As DataSet = Pr_x_SB_GetChequeBookList(Nothing, return_value, p_isunpassedonly, p_userid, [error], debug, connectionStringName)
        Return (ds)
    End Function

    ''' <summary>
    ''' Creates an instance of database and executes the stored procedure: "Pr_x_SB_GetChequeBookList"
    ''' </summary>
    ''' <param name="return_value">
    ''' </param>
    ''' <param name="p_isunpassedonly">
    ''' </param>
    ''' <param name="p_userid">
    ''' </param>
    ''' <param name="error">
    ''' </param>
    ''' <param name="debug">
    ''' </param>
    ''' <returns>
    ''' Returns a dataset
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Pr_x_SB_GetChequeBookList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_isunpassedonly As Nullable(Of Boolean), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes the caller's transaction on and passes Nothing for the connection string
        ' name.
        Dim ds As DataSet = Pr_x_SB_GetChequeBookList(transaction, return_value, p_isunpassedonly, p_userid, [error], debug, Nothing)
        Return (ds)
    End Function
#End Region

End Class
