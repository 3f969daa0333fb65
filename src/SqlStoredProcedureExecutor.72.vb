' Runs SQL Server stored procedures through the Enterprise Library Data block and returns each
' one's result sets as a DataSet. For every procedure, the shorter overloads supply Nothing for
' the transaction, the connection string name or both, then delegate to the longest overload. That
' overload picks a Database by connection string name and builds the command parameters in a fixed
' order. It then executes the command on its own connection or inside the caller's transaction,
' and copies the return code and the @error text back into the ByRef arguments. The default
' connection string name and the command timeout come from ConfigManager, which every method here
' shares.
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_c_NPACalculationCCOD "

''' <summary>
''' Forwards to the full overload with Nothing as the connection string name, so the database named
''' by ConfigManager.ConnectionStringName is used. The transaction passes through unchanged and may
''' itself be Nothing.
''' </summary>
Public Shared Function pr_c_NPACalculationCCOD(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flgsummary As System.Nullable(Of Boolean), ByVal p_flgcloseac As System.Nullable(Of Boolean), ByVal p_flgzerobal As System.Nullable(Of Boolean), ByVal p_flgcreditod As System.Nullable(Of Boolean), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationCCOD(transaction, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flgsummary, p_flgcloseac, p_flgzerobal, p_flgcreditod, p_odflag, [error], debug, Nothing)
End Function

''' <summary>
''' Full implementation for pr_c_NPACalculationCCOD. The result is the DataSet filled from the
''' procedure's result sets. return_value and [error] are changed in place only when execution
''' succeeds and the server sends back non-null values.
''' </summary>
Public Shared Function pr_c_NPACalculationCCOD(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flgsummary As System.Nullable(Of Boolean), ByVal p_flgcloseac As System.Nullable(Of Boolean), ByVal p_flgzerobal As System.Nullable(Of Boolean), ByVal p_flgcreditod As System.Nullable(Of Boolean), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    ' Nothing and "" both fall back to the configured default. Any other name must exist in the
    ' application's connection string configuration, or CreateDatabase throws before any command
    ' is built.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' GetStoredProcCommand sets the command type to StoredProcedure, so every parameter name added
    ' below has to match a name the procedure declares.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationCCOD")

    ' A ReturnValue parameter receives the integer from the procedure's RETURN statement. The
    ' server ignores the value passed in here, and the parameter is read back only after
    ' execution.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Each nullable input becomes DBNull.Value when it has no value, so SQL Server receives an
    ' explicit NULL. A parameter whose value is Nothing would instead be treated by SqlClient as
    ' not supplied. Example: p_accountheadid = Nothing sends @p_AccountHeadId = NULL, while 12
    ' sends 12.
    If p_accountheadid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The date is sent as DbType.DateTime, which SqlClient maps to SQL datetime, so that type's
    ' range and precision apply to p_todate.
    If p_todate IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
    Else
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_accountidfrom IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
    Else
      db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_accountidupto IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_accountIdUpTo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
    Else
      db.AddParameter(dbCommand, "@p_accountIdUpTo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The flag parameters follow the same Nothing-to-NULL rule. A Boolean reaches SQL Server as
    ' bit: 1 for True, 0 for False.
    If p_flgsummary IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flgSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flgsummary)
    Else
      db.AddParameter(dbCommand, "@p_flgSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flgcloseac IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flgCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flgcloseac)
    Else
      db.AddParameter(dbCommand, "@p_flgCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flgzerobal IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flgZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flgzerobal)
    Else
      db.AddParameter(dbCommand, "@p_flgZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flgcreditod IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flgCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flgcreditod)
    Else
      db.AddParameter(dbCommand, "@p_flgCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_odflag IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_odFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_odflag)
    Else
      db.AddParameter(dbCommand, "@p_odFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error travels both ways: the caller's current text is sent in, and whatever the procedure
    ' leaves in it comes back. DbType.AnsiString maps it to varchar rather than nvarchar.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The size must be set for a variable-length output parameter, because SqlClient rejects an
    ' output string whose size is 0. It also caps the returned message at 4000 characters; longer
    ' text is cut off.
    dbCommand.Parameters("@error").Size = 4000

    ' @debug follows the same Nothing-to-NULL rule as the other inputs; True or False is forwarded
    ' to the procedure unchanged.
    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' CommandTimeout is measured in seconds, and a value of 0 from ConfigManager means the
      ' command waits without limit. Because this line is inside the Try, a failure here still
      ' runs the Finally cleanup.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataSet As DataSet
      ' Without a transaction, ExecuteDataSet opens its own connection for this call. With one,
      ' the command runs on the transaction's connection and joins its unit of work, so commit or
      ' rollback stays with the caller.
      If transaction Is Nothing Then
        dataSet = db.ExecuteDataSet(dbCommand)
      Else
        dataSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Return and output parameter values are filled only after all result sets have been read,
      ' which ExecuteDataSet has done by this point. A DBNull here leaves return_value holding
      ' whatever the caller passed in.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      ' If the procedure sets @error to NULL, [error] keeps the caller's original text instead of
      ' becoming Nothing. For example, an incoming "" stays "" when the procedure sets the
      ' parameter to NULL.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataSet

    Catch ex As Exception
      ' When execution itself fails, the exception reaches the caller after the Finally block has
      ' run, and neither ByRef argument is updated.
      Throw ex
    Finally
      ' Only a connection this method acquired is closed. When a transaction was supplied, its
      ' connection belongs to the caller and must stay open for later commands and for the commit
      ' or rollback.
      If transaction Is Nothing Then
        ' Depending on how ExecuteDataSet managed it, the command's connection may be Nothing or
        ' already closed, so both cases are checked before Close.
        If dbCommand.Connection IsNot Nothing Then
          If dbCommand.Connection.State = ConnectionState.Open Then
            dbCommand.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

#End Region

#Region " pr_c_NPACalculationForEMI_V1 "

''' <summary>
''' Shortest overload for pr_c_NPACalculationForEMI_V1. It passes no transaction and uses the
''' default connection string, so the call runs outside any caller transaction.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V1(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V1(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

''' <summary>
''' Takes an explicit connection string name and still runs without a transaction; Nothing or ""
''' selects the configured default.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V1(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_c_NPACalculationForEMI_V1(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the given transaction against the default Database; the command uses the
''' transaction's connection.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V1(transaction, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

Public Shared Function pr_c_NPACalculationForEMI_V1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The procedure name is a fixed string, so a procedure renamed in the database needs this
    ' literal changed too.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForEMI_V1")

    ' As in the CCOD wrapper, the server ignores the incoming return_value; only the procedure's
    ' RETURN value is copied back.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Each input again maps Nothing to DBNull.Value. For example, p_fromaccountid = 100 with
    ' p_toaccountid = Nothing sends 100 and NULL, leaving the procedure to decide what a missing
    ' upper bound means.
    If p_accountheadid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_todate IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
    Else
      db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_fromaccountid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
    Else
      db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_toaccountid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
    Else
      db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagcloseac IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcloseac)
    Else
      db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagzerobal IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagzerobal)
    Else
      db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagcreditod IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcreditod)
    Else
      db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error is sent and received as varchar, exactly as in the CCOD wrapper, and its final text
    ' is what the caller gets back in [error].
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Without this size, SqlClient refuses to execute the command. With it, 4000 characters is the
    ' longest message that can come back.
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataSet As DataSet
      ' ExecuteDataSet loads each result set into its own DataTable, so callers index
      ' dataSet.Tables in the order the procedure emits them.
      If transaction Is Nothing Then
        dataSet = db.ExecuteDataSet(dbCommand)
      Else
        dataSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' SQL Server returns 0 from a procedure that has no explicit RETURN, so in that case
      ' return_value is set to 0 rather than left unchanged.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      ' The same NULL rule applies as for the return value: [error] is overwritten only when the
      ' procedure leaves a non-NULL string in the parameter.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataSet

    Catch ex As Exception
      Throw ex
    Finally
      ' Closing is skipped inside a transaction because the caller still needs the connection open
      ' to commit or roll back.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing Then
          If dbCommand.Connection.State = ConnectionState.Open Then
            dbCommand.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

#End Region

#Region " pr_c_NPACalculationForEMI_V2 "

''' <summary>
''' Shortest overload for pr_c_NPACalculationForEMI_V2. It takes the same arguments as the V1
''' version but binds the account range to differently named parameters.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V2(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V2(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

''' <summary>
''' Passes the connection string name through with Nothing as the transaction, so the call runs
''' outside any caller transaction.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V2(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_c_NPACalculationForEMI_V2(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, connectionStringName)
End Function

''' <summary>
''' Supplies Nothing as the connection string name, so ConfigManager's default selects the Database.
''' The command runs on the transaction's own connection.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V2(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V2(transaction, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

Public Shared Function pr_c_NPACalculationForEMI_V2(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForEMI_V2")

    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    If p_accountheadid IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_todate IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
    Else
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_accountidfrom IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
    Else
      db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_accountidupto IsNot Nothing Then
      ' The name ends in "Upto" here but "UpTo" in the CCOD wrapper. Each must match its own
      ' procedure's declaration, so neither should be changed to agree with the other.
      db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
    Else
      db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagcloseac IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcloseac)
    Else
      db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagzerobal IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagzerobal)
    Else
      db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_flagcreditod IsNot Nothing Then
      db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcreditod)
    Else
      db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' As in the other wrappers, @error carries the caller's text in and the procedure's message
    ' out, capped by the size set on the next line.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataSet As DataSet
      ' Without a transaction, the Database opens and closes its own connection around the call.
      ' Passing a transaction makes the command part of the caller's work instead.
      If transaction Is Nothing Then
        dataSet = db.ExecuteDataSet(dbCommand)
      Else
        dataSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' The cast to Nullable(Of Integer) unboxes the Int32 the server returned. For example,
      ' RETURN 1 in the procedure leaves return_value = 1.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      ' A NULL @error leaves [error] untouched, so a caller that tests it afterwards should set it
      ' to a known value before the call.
      If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataSet

    Catch ex As Exception
      Throw ex
    Finally
      ' The same ownership rule as the other wrappers applies: the connection is closed only when
      ' this call is not part of a caller's transaction.
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing Then
          If dbCommand.Connection.State = ConnectionState.Open Then
            dbCommand.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

#End Region

#Region " pr_c_NPACalculationForEMI_V3 "

''' <summary>
''' Shortest overload for pr_c_NPACalculationForEMI_V3, with the V2 argument list. It runs outside
''' any caller transaction against the configured default database.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V3(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V3(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

''' <summary>
''' Adds an explicit connection string name; Nothing or "" still means the ConfigManager default.
''' The transaction is Nothing, so the call runs on its own connection.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V3(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_c_NPACalculationForEMI_V3(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction and forwards Nothing as the connection string name, like
''' the matching overloads of the other procedures.
''' </summary>
Public Shared Function pr_c_NPACalculationForEMI_V3(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountidfrom As System.Nullable(Of Integer), ByVal p_accountidupto As System.Nullable(Of Integer), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_c_NPACalculationForEMI_V3(transaction, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
End Function

#End Region

End Class
