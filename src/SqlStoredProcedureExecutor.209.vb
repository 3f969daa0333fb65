' Wraps a set of SQL Server stored procedures as shared functions that each return a DataSet
' holding the procedure's result sets. For each procedure, one full overload picks a Enterprise
' Library Database from a connection-string name, builds the parameters with Nothing turned into
' DBNull for the nullable inputs, and runs ExecuteDataSet, inside the caller's transaction if one
' is given. It then copies the return status, the error text and any other output values back into
' ByRef arguments. Shorter overloads pass Nothing for the transaction, the connection name or
' both, and forward to the full one. When no transaction is passed, the Finally block closes any
' connection still open; with a transaction the caller keeps the connection and decides commit or
' rollback.
Imports System.ComponentModel
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' [pr_x_AccountClosingTransaction] Procedure Description
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_AccountClosingTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactiondescription As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends the account id, transaction date, the p_transactiondescription value (bound as
        ' Int32), user id and nesting flag as inputs. Returns the procedure's result sets and
        ' writes the return status and error text back through the ByRef arguments.
        Dim db As Database
        ' Nothing and "" behave the same here: both fall back to
        ' ConfigManager.ConnectionStringName, so only a non-empty name selects a different
        ' configured connection.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is a stored-procedure command, so each name added below must match a
        ' parameter the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_AccountClosingTransaction")

        ' With ReturnValue direction the value passed in is not sent. The slot only receives the
        ' procedure's integer return status once it has run.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows the same rule: a value is sent as is, and no value becomes
        ' DBNull.Value so the procedure sees SQL NULL. For example, p_accountid = Nothing arrives
        ' as NULL.
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_transactiondate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_transactiondescription.HasValue = True Then
            db.AddParameter(dbCommand, "@p_TransactionDescription", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondescription)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDescription", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_userid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If isnestedcalling.HasValue = True Then
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput sends the caller's current text in and lets the procedure replace it. Unlike
        ' the nullable inputs, no DBNull substitution is made; [error] is passed exactly as given.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size so the provider has room for the returned text.
        ' At most 4000 characters come back.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execution sits inside Try so the Finally block still closes a self-opened connection
        ' when the call fails.
        Try
            ' The timeout comes from ConfigManager and applies only to this command.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim savecode As DataSet
            ' Without a transaction, Enterprise Library supplies its own connection for the call.
            ' With one, the command runs on the transaction's connection, so its work joins the
            ' caller's unit of work even though db was built from the connection name.
            If transaction Is Nothing Then
                savecode = db.ExecuteDataSet(dbCommand)
            Else
                savecode = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' which is when the provider fills them. The IsDBNull check leaves return_value as the
            ' caller passed it whenever the slot comes back NULL.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If the caller passes "" and the procedure leaves @error NULL, [error] stays "".
            ' Callers that test [error] after the call see their own starting value in that case.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' The DataSet holds one DataTable per result set the procedure selects. It can hold
            ' none if the procedure selects nothing.
            Return savecode

        Catch ex As Exception
            ' The exception leaves after Finally runs. The ByRef outputs keep whatever the caller
            ' passed, because the assignments above were never reached.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed, so only a connection
            ' this call provided is closed. A transaction's connection must stay open for the
            ' caller to commit or roll back.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' [pr_x_AccountHeadOpeningBalanceSave] Procedure Description
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_AccountHeadOpeningBalanceSave(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadbalancexml As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Uses the default connection name from ConfigManager and no transaction.
        Return pr_x_AccountHeadOpeningBalanceSave(Nothing, return_value, p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_AccountHeadOpeningBalanceSave(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadbalancexml As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction, with a named connection. Passing Nothing or "" as the name gives the
        ' same result as the shorter overload.
        Return pr_x_AccountHeadOpeningBalanceSave(Nothing, return_value, p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_x_AccountHeadOpeningBalanceSave(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadbalancexml As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction and uses the default connection name.
        Return pr_x_AccountHeadOpeningBalanceSave(transaction, return_value, p_orgelementid, p_accountheadbalancexml, p_enteredby, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_AccountHeadOpeningBalanceSave(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadbalancexml As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends the org element id, the balance XML and the entered-by id, then returns the result
        ' sets and copies back the return status and error text the same way as the procedure
        ' above.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_AccountHeadOpeningBalanceSave")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Only Nothing becomes NULL here. An empty string "" is sent as an empty string, because
        ' the test is IsNot Nothing rather than IsNullOrEmpty.
        If p_accountheadbalancexml IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadbalancexml)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The input is bounded at 8000 characters. The size is set after the value is bound, so it
        ' applies whichever branch ran, and a longer XML string is sent cut to its first 8000
        ' characters.
        dbCommand.Parameters("@p_accountHeadBalanceXml").Size = 8000
        If p_enteredby.HasValue = True Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same InputOutput error slot as the other procedures: the caller's text goes in as given,
        ' and up to 4000 characters can come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim savecode As DataSet
            ' Same connection ownership as above: a self-provided connection when transaction is
            ' Nothing, otherwise the caller's.
            If transaction Is Nothing Then
                savecode = db.ExecuteDataSet(dbCommand)
            Else
                savecode = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL @error leaves the caller's [error] unchanged, so reusing one variable across
            ' calls can carry an earlier message forward.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return savecode

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both success and failure. A caller-supplied transaction's connection is
            ' never touched.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' [pr_x_CalculateServiceTax] Procedure Description
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_CalculateServiceTax(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Default connection, no transaction. Only a date is passed besides the error and debug
        ' slots.
        Return pr_x_CalculateServiceTax(Nothing, return_value, p_date, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_CalculateServiceTax(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction, with a named connection that falls back to the default when Nothing or
        ' "".
        Return pr_x_CalculateServiceTax(Nothing, return_value, p_date, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_x_CalculateServiceTax(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default connection name.
        Return pr_x_CalculateServiceTax(transaction, return_value, p_date, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_CalculateServiceTax(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends one date input and returns the procedure's result sets. The return status and
        ' error text are the only values written back.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_CalculateServiceTax")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing date is sent as SQL NULL, not as a default Date value, so the procedure can
        ' tell "no date" from a real one.
        If p_date.HasValue = True Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set before execution. The value the timeout has at run time is the one that counts.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim savecode As DataSet
            If transaction Is Nothing Then
                savecode = db.ExecuteDataSet(dbCommand)
            Else
                savecode = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' This procedure reports only through its result sets, return status and error text;
            ' there are no extra output parameters.
            Return savecode

        Catch ex As Exception
            Throw ex
        Finally
            ' Left open when a transaction was passed, so the caller can keep issuing commands on
            ' it.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' [pr_x_CalculationOfServiceTax] Procedure Description
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_CalculationOfServiceTax(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef p_out_servicetax As Nullable(Of Decimal), ByRef p_out_edu_tax As Nullable(Of Decimal), ByRef p_out_he_tax As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Default connection, no transaction. The three tax amounts are ByRef and receive the
        ' procedure's outputs.
        Return pr_x_CalculationOfServiceTax(Nothing, return_value, p_date, p_out_servicetax, p_out_edu_tax, p_out_he_tax, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_CalculationOfServiceTax(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef p_out_servicetax As Nullable(Of Decimal), ByRef p_out_edu_tax As Nullable(Of Decimal), ByRef p_out_he_tax As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction, with a named connection. The tax outputs flow back through the forwarded
        ' ByRef arguments.
        Return pr_x_CalculationOfServiceTax(Nothing, return_value, p_date, p_out_servicetax, p_out_edu_tax, p_out_he_tax, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_x_CalculationOfServiceTax(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef p_out_servicetax As Nullable(Of Decimal), ByRef p_out_edu_tax As Nullable(Of Decimal), ByRef p_out_he_tax As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction. The tax outputs are read back before the
        ' transaction ends, so they reflect uncommitted work.
        Return pr_x_CalculationOfServiceTax(transaction, return_value, p_date, p_out_servicetax, p_out_edu_tax, p_out_he_tax, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_CalculationOfServiceTax(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByRef p_out_servicetax As Nullable(Of Decimal), ByRef p_out_edu_tax As Nullable(Of Decimal), ByRef p_out_he_tax As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends a date and three decimal slots that the procedure fills, then copies each non-null
        ' slot back into the matching ByRef argument along with the return status and error text.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_CalculationOfServiceTax")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue = True Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput sends the caller's current amount in as well. A Nullable with no value is
        ' passed as is rather than replaced by DBNull as the inputs are.
        db.AddParameter(dbCommand, "@p_Out_ServiceTax", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_servicetax)
        ' Scale is set through IDbDataParameter, which exposes it. Six places allow amounts such
        ' as 12.345678 to come back without losing digits after the point.
        CType(dbCommand.Parameters("@p_Out_ServiceTax"), IDbDataParameter).Scale = 6
        db.AddParameter(dbCommand, "@p_Out_Edu_Tax", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_edu_tax)
        CType(dbCommand.Parameters("@p_Out_Edu_Tax"), IDbDataParameter).Scale = 6
        db.AddParameter(dbCommand, "@p_Out_HE_Tax", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_he_tax)
        CType(dbCommand.Parameters("@p_Out_HE_Tax"), IDbDataParameter).Scale = 6
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim savecode As DataSet
            If transaction Is Nothing Then
                savecode = db.ExecuteDataSet(dbCommand)
            Else
                savecode = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Read after the full execution, when every output slot has been filled.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' Each tax output is copied back only when non-null. If the caller passes 5.5 and the
            ' procedure leaves the slot NULL, p_out_servicetax stays 5.5.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_ServiceTax"))) Then
                p_out_servicetax = db.GetParameterValue(dbCommand, "@p_Out_ServiceTax")
            End If

            ' Same rule for the education tax slot. A NULL result keeps the caller's prior value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_Edu_Tax"))) Then
                p_out_edu_tax = db.GetParameterValue(dbCommand, "@p_Out_Edu_Tax")
            End If

            ' Same rule for the third tax slot.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_HE_Tax"))) Then
                p_out_he_tax = db.GetParameterValue(dbCommand, "@p_Out_HE_Tax")
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' The tax amounts travel through the ByRef arguments. The DataSet carries only the
            ' result sets the procedure selects.
            Return savecode

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: only a connection this call provided is closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This overload does the work for pr_x_CashExchangeTransaction. The denominations travel
    ''' as an XML string alongside the amount and date.
    ''' </summary>
    Public Shared Function pr_x_CashExchangeTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_exchangeamount As Nullable(Of Decimal), ByVal p_exchangedate As Nullable(Of Date), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends the exchange amount and date, the denomination XML, the org element id and the
        ' entered-by id. Writes back only the return status and error text.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_CashExchangeTransaction")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_exchangeamount.HasValue = True Then
            ' No precision or scale is set for this decimal input, so the provider takes them from
            ' the value itself.
            db.AddParameter(dbCommand, "@p_exchangeamount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_exchangeamount)
        Else
            db.AddParameter(dbCommand, "@p_exchangeamount", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_exchangedate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_exchangedate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_exchangedate)
        Else
            db.AddParameter(dbCommand, "@p_exchangedate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' As with the opening-balance XML, only Nothing becomes NULL. No Size is set here, so the
        ' length sent follows the string itself rather than an 8000-character bound.
        If p_denominationxml IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_denominationxml)
        Else
            db.AddParameter(dbCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Same timeout source as every procedure in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim savecode As DataSet
            If transaction Is Nothing Then
                ' Without a transaction the connection's lifetime is handled by this call and
                ' closed below if still open.
                savecode = db.ExecuteDataSet(dbCommand)
            Else
                savecode = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL @error leaves the caller's [error] text as it was.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return savecode

        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped when a transaction was passed, because that connection still serves the
            ' caller's transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' [pr_x_CashExchangeTransaction] Procedure Description
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_CashExchangeTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_exchangeamount As Nullable(Of Decimal), ByVal p_exchangedate As Nullable(Of Date), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Default connection, no transaction. It forwards to the full overload with the arguments
        ' in the same order.
        Return pr_x_CashExchangeTransaction(Nothing, return_value, p_exchangeamount, p_exchangedate, p_denominationxml, p_orgelementid, p_enteredby, [error], debug, Nothing)

    End Function
    Public Shared Function pr_x_CashExchangeTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_exchangeamount As Nullable(Of Decimal), ByVal p_exchangedate As Nullable(Of Date), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction, with a named connection that falls back to the default when Nothing or
        ' "".
        Return pr_x_CashExchangeTransaction(Nothing, return_value, p_exchangeamount, p_exchangedate, p_denominationxml, p_orgelementid, p_enteredby, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_x_CashExchangeTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_exchangeamount As Nullable(Of Decimal), ByVal p_exchangedate As Nullable(Of Date), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default connection name.
        Return pr_x_CashExchangeTransaction(transaction, return_value, p_exchangeamount, p_exchangedate, p_denominationxml, p_orgelementid, p_enteredby, [error], debug, Nothing)

    End Function


End Class
