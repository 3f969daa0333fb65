' Runs the Pr_x_MiscChargesCalculation stored procedure and returns its result sets as a DataSet.
' The caller supplies the transaction type, fixed-amount mode, account head, date range, credit
' and debit percentages, fixed charge, remarks, user and a debug switch. The return code and an
' error text come back through ByRef arguments. Three overloads default the transaction, the
' connection string name or both to Nothing and forward to the fourth. The fourth chooses the
' database, builds every parameter, executes, copies outputs back and closes a connection it owns.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' No transaction and no connection string name, so the command runs on its own connection
    ''' against the default database. ByRef return_value and [error] are passed straight through, so
    ''' values written by the full overload reach the caller.
    ''' </summary>
    Public Shared Function Pr_x_MiscChargesCalculation(ByRef return_value As Nullable(Of Integer),
                                                        ByVal p_transactiontype As Nullable(Of Boolean),
                                                        ByVal p_isfixedamount As Nullable(Of Boolean),
                                                        ByVal p_accountheadid As Nullable(Of Integer),
                                                        ByVal p_fromdate As Nullable(Of DateTime),
                                                        ByVal p_todate As Nullable(Of DateTime),
                                                        ByVal p_creditper As Nullable(Of Decimal),
                                                        ByVal p_debitper As Nullable(Of Decimal),
                                                        ByVal p_isexculdeexistingcharges As Nullable(Of Boolean),
                                                        ByVal p_fixedcharge As Nullable(Of Decimal),
                                                        ByVal p_remarks As String,
                                                        ByVal p_userid As Nullable(Of Integer),
                                                        ByRef [error] As String, _
                                                        ByVal debug As Nullable(Of Boolean) _
 ) As DataSet
        Return Pr_x_MiscChargesCalculation(Nothing, return_value, p_transactiontype, p_isfixedamount, p_accountheadid, p_fromdate, p_todate, p_creditper, p_debitper, p_isexculdeexistingcharges, p_fixedcharge, p_remarks, p_userid, [error], debug, Nothing )
    End Function

    ''' <summary>
    ''' Named database without a transaction; a Nothing or empty connectionStringName behaves like
    ''' the first overload.
    ''' </summary>
    Public Shared Function Pr_x_MiscChargesCalculation(ByRef return_value As Nullable(Of Integer),
                                                            ByVal p_transactiontype As Nullable(Of Boolean),
                                                            ByVal p_isfixedamount As Nullable(Of Boolean),
                                                            ByVal p_accountheadid As Nullable(Of Integer),
                                                            ByVal p_fromdate As Nullable(Of DateTime),
                                                            ByVal p_todate As Nullable(Of DateTime),
                                                            ByVal p_creditper As Nullable(Of Decimal),
                                                            ByVal p_debitper As Nullable(Of Decimal),
                                                            ByVal p_isexculdeexistingcharges As Nullable(Of Boolean),
                                                            ByVal p_fixedcharge As Nullable(Of Decimal),
                                                            ByVal p_remarks As String,
                                                            ByVal p_userid As Nullable(Of Integer),
                                                            ByRef [error] As String,
                                                            ByVal debug As Nullable(Of Boolean) ,
                                                            ByVal connectionStringName As String _
 ) As DataSet
        Return Pr_x_MiscChargesCalculation(Nothing, return_value, p_transactiontype, p_isfixedamount, p_accountheadid, p_fromdate, p_todate, p_creditper, p_debitper, p_isexculdeexistingcharges, p_fixedcharge, p_remarks, p_userid, [error], debug, connectionStringName )
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database name; the transaction object is
    ''' forwarded as given and is never committed here.
    ''' </summary>
    Public Shared Function Pr_x_MiscChargesCalculation(ByVal transaction As DbTransaction,
                                                            ByRef return_value As Nullable(Of Integer),
                                                            ByVal p_transactiontype As Nullable(Of Boolean),
                                                            ByVal p_isfixedamount As Nullable(Of Boolean),
                                                            ByVal p_accountheadid As Nullable(Of Integer),
                                                            ByVal p_fromdate As Nullable(Of DateTime),
                                                            ByVal p_todate As Nullable(Of DateTime),
                                                            ByVal p_creditper As Nullable(Of Decimal),
                                                            ByVal p_debitper As Nullable(Of Decimal),
                                                            ByVal p_isexculdeexistingcharges As Nullable(Of Boolean),
                                                            ByVal p_fixedcharge As Nullable(Of Decimal),
                                                            ByVal p_remarks As String,
                                                            ByVal p_userid As Nullable(Of Integer),
                                                            ByRef [error] As String,
                                                            ByVal debug As Nullable(Of Boolean) _
 ) As DataSet
           Return Pr_x_MiscChargesCalculation(transaction, return_value, p_transactiontype, p_isfixedamount, p_accountheadid, p_fromdate, p_todate, p_creditper, p_debitper, p_isexculdeexistingcharges, p_fixedcharge, p_remarks, p_userid, [error], debug, Nothing )
    End Function

    ''' <summary>
    ''' Does the work for all four overloads, following the same steps as
    ''' Pr_x_IsChequeInStopPayment: choose the database, add parameters, execute, read outputs,
    ''' close an owned connection.
    ''' </summary>
    Public Shared Function Pr_x_MiscChargesCalculation(ByVal transaction As DbTransaction,
                                                            ByRef return_value As Nullable(Of Integer),
                                                            ByVal p_transactiontype As Nullable(Of Boolean),
                                                            ByVal p_isfixedamount As Nullable(Of Boolean),
                                                            ByVal p_accountheadid As Nullable(Of Integer),
                                                            ByVal p_fromdate As Nullable(Of DateTime),
                                                            ByVal p_todate As Nullable(Of DateTime),
                                                            ByVal p_creditper As Nullable(Of Decimal),
                                                            ByVal p_debitper As Nullable(Of Decimal),
                                                            ByVal p_isexculdeexistingcharges As Nullable(Of Boolean),
                                                            ByVal p_fixedcharge As Nullable(Of Decimal),
                                                            ByVal p_remarks As String,
                                                            ByVal p_userid As Nullable(Of Integer),
                                                            ByRef [error] As String,
                                                            ByVal debug As Nullable(Of Boolean) ,
                                                            ByVal connectionStringName As String _
 ) As DataSet
        Dim db As Database

        ' Nothing or an empty string selects ConfigManager.ConnectionStringName; any other value
        ' is handed to DatabaseFactory as the connection name to use.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("Pr_x_MiscChargesCalculation")
        ' ReturnValue direction means the incoming return_value is ignored; the slot only receives
        ' the procedure's integer status.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input without a value is sent as DBNull. For example, a Nothing p_fromdate
        ' gives @p_fromDate = NULL rather than any default date.
        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_isfixedamount.HasValue Then
            db.AddParameter(dbCommand, "@p_IsFixedAmount", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isfixedamount)
        Else
            db.AddParameter(dbCommand, "@p_IsFixedAmount", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_creditper.HasValue Then
            db.AddParameter(dbCommand, "@p_CreditPer", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_creditper)
        Else
            db.AddParameter(dbCommand, "@p_CreditPer", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Scale is set after the If/Else, so it applies whichever branch added @p_CreditPer,
        ' including the DBNull case; it declares two digits after the decimal point.
        CType(dbCommand.Parameters("@p_CreditPer"), IDbDataParameter).Scale = CByte(2)
        If p_debitper.HasValue Then
            db.AddParameter(dbCommand, "@p_DebitPer", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_debitper)
        Else
            db.AddParameter(dbCommand, "@p_DebitPer", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same two-digit scale for the debit percentage, again set after both branches so it
        ' covers the NULL case too.
        CType(dbCommand.Parameters("@p_DebitPer"), IDbDataParameter).Scale = CByte(2)
        If p_isexculdeexistingcharges.HasValue Then
            db.AddParameter(dbCommand, "@p_IsExculdeExistingCharges", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isexculdeexistingcharges)
        Else
            db.AddParameter(dbCommand, "@p_IsExculdeExistingCharges", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The fixed charge is sent as DbType.Currency, unlike the two percentages, which go as
        ' Decimal with scale 2.
        If p_fixedcharge.HasValue Then
            db.AddParameter(dbCommand, "@p_fixedCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_fixedcharge)
        Else
            db.AddParameter(dbCommand, "@p_fixedCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Only Nothing becomes NULL here; an empty string is sent as an empty string.
        If Not p_remarks Is Nothing Then
            db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Fixes the declared length of the AnsiString remarks parameter at 200, whichever branch
        ' created it.
        dbCommand.Parameters("@p_remarks").Size = 200
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput: the caller's current [error] text is sent in, and the procedure may replace
        ' it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size 4000 bounds how much error text the output parameter can carry back from the
        ' procedure.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug switch follows the same rule as the other inputs: a value is sent as given,
        ' and Nothing becomes NULL.
        If debug.HasValue Then
             db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
             db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try, so a failure from here on still reaches the
            ' Finally block that closes an owned connection.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

                 Dim ds As DataSet

                 ' Without a transaction the command runs on its own connection. With one, it runs
                 ' on the transaction's connection, and commit or rollback stays with the caller.
                 If transaction Is Nothing Then
                    ds = db.ExecuteDataSet(dbCommand)
                 Else
                    ds = db.ExecuteDataSet(dbCommand, transaction)
                 End If
                     ' Outputs are read only after execution has finished filling the DataSet; a
                     ' DBNull return value leaves the caller's return_value as it was.
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                            return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                     End If
                     ' If the procedure leaves @error NULL, [error] keeps the text the caller
                     ' passed in, so a caller that passed Nothing still sees Nothing.
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

                       Return ds

        Catch ex As Exception
             ' Any failure from execution or output reading propagates to the caller, and the
             ' Finally block still runs before it leaves the method.
             Throw ex
        Finally
            ' The connection of a caller's transaction is left open. Otherwise an attached
            ' connection that is still open is closed, whether the call returned or threw.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

End Class
