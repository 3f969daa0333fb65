' Wraps stored procedures in shared functions that bind each argument to a named command
' parameter, run the procedure and return its result sets as a DataSet. Each procedure has several
' overloads that differ only in whether a DbTransaction and a connection string name are supplied.
' The shorter overloads pass Nothing for whatever they lack and forward to the longest one. The
' three longest overloads shown pick a Database, add parameters with Nothing mapped to DBNull, and
' run the procedure inside or outside the caller's transaction. They then copy the return code and
' error text back through ByRef arguments, and close the connection only when no transaction was
' given.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_c_NPACalculationForNONEMI_V3"

    ''' <summary>
    ''' This entry takes a connection name but no transaction, and forwards with transaction
    ''' Nothing. The procedure therefore runs on a connection of its own, and the target's Finally
    ''' block closes that connection. The ByRef return_value and error are passed straight through,
    ''' so the caller sees whatever the target writes into them.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V3(ByRef return_value As Nullable(Of Int32), _
                                                          ByVal p_todate As Nullable(Of DateTime), _
                                                          ByVal p_accountheadid As Nullable(Of Int32), _
                                                          ByVal p_fromaccountid As Nullable(Of Int32), _
                                                          ByVal p_toaccountid As Nullable(Of Int32), _
                                                          ByRef [error] As String, _
                                                          ByVal debug As Nullable(Of Boolean), _
                                                           ByVal connectionStringName As String
                                                          ) As DataSet

        Return pr_c_NPACalculationForNONEMI_V3(Nothing, return_value, p_todate, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This is the transaction-bound entry. Passing connectionStringName as Nothing makes the
    ''' target fall back to ConfigManager.ConnectionStringName when it builds the Database. That
    ''' Database is used to create the command and read its parameters, while execution happens on
    ''' the connection of the transaction given here.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V3(ByVal transaction As DbTransaction, _
                                                           ByRef return_value As Nullable(Of Int32), _
                                                           ByVal p_todate As Nullable(Of DateTime), _
                                                           ByVal p_accountheadid As Nullable(Of Int32), _
                                                           ByVal p_fromaccountid As Nullable(Of Int32), _
                                                           ByVal p_toaccountid As Nullable(Of Int32), _
                                                           ByRef [error] As String, _
                                                           ByVal debug As Nullable(Of Boolean) _
                                                           ) As DataSet

        Return pr_c_NPACalculationForNONEMI_V3(transaction, return_value, p_todate, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This overload does the real work for the NONEMI procedure. It builds a new Database and a
    ''' new command on every call. Nothing is carried between calls except the values read from
    ''' ConfigManager.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V3(ByVal transaction As DbTransaction, _
                                                           ByRef return_value As Nullable(Of Int32), _
                                                           ByVal p_todate As Nullable(Of DateTime), _
                                                           ByVal p_accountheadid As Nullable(Of Int32), _
                                                           ByVal p_fromaccountid As Nullable(Of Int32), _
                                                           ByVal p_toaccountid As Nullable(Of Int32), _
                                                           ByRef [error] As String, _
                                                           ByVal debug As Nullable(Of Boolean), _
                                                           ByVal connectionStringName As String
                                                           ) As DataSet

        Dim db As Database
        ' A null name and an empty name both select the configured default. For example, a
        ' connectionStringName of Nothing leads to
        ' CreateDatabase(ConfigManager.ConnectionStringName), and any other name is passed to the
        ' factory unchanged.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForNONEMI_V3")

        ' This parameter is added with ReturnValue direction, so the value passed in is never sent
        ' to the server. The parameter only acts as the slot that receives the procedure's integer
        ' return code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DBType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Every nullable input uses this pattern. Nothing becomes DBNull.Value, so the parameter
        ' is still present but carries SQL NULL. For example, a p_todate of Nothing sends NULL,
        ' while a real date is sent as a DateTime, and the procedure decides what NULL means.
        If p_todate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ToDate", DBType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DBType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Zero and Nothing are different inputs here. A p_accountheadid of 0 sends the integer 0,
        ' while Nothing sends NULL. The same holds for the two account-range bounds below, which
        ' are sent independently with no check that the lower id is at most the upper one.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_fromaccountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_toaccountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_toAccountId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so whatever text the caller holds in error is sent into the
        ' procedure. The procedure's text then replaces it on return. The parameter is added even
        ' when error is Nothing.
        db.AddParameter(dbCommand, "@error", DBType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting the size fixes the returned string's maximum length at 4000 characters. Without
        ' it, the output size could be inferred from the input value, which would limit how long a
        ' message the procedure can send back.
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The timeout comes from ConfigManager and is set before either execution branch. A
        ' calculation that runs past it makes ExecuteDataSet throw, and the exception reaches the
        ' Catch below.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetReturnValue As DataSet
            ' With no transaction, the Database opens a connection for this call. With a
            ' transaction, the command runs on the transaction's connection, so the caller's
            ' commit or rollback decides the fate of whatever the procedure writes.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' because that is when ADO.NET fills return and output parameters. A DBNull leaves the
            ' caller's earlier return_value in place. For example, if the procedure ends with
            ' RETURN 0, return_value becomes 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and this assignment converts it implicitly to
                ' Nullable(Of Int32).
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL @error keeps the caller's incoming text. To tell a fresh message from an old
            ' one, the caller has to clear error before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            ' Any execution or conversion failure goes back to the caller. In that case
            ' return_value and error keep the values they had on entry, and the Finally block
            ' still runs.
            Throw ex
        Finally
            ' The connection is closed only when this call owns it. A transaction's connection
            ' belongs to the caller, who needs it open to commit or roll back, so it is left
            ' untouched. The Nothing test covers a command that never had a connection assigned.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_c_NpaCalculation"

    ''' <summary>
    ''' This entry uses neither a transaction nor a connection name. Its argument order puts
    ''' p_accountheadid before p_todate, the reverse of the NONEMI wrapper above, so positional
    ''' calls cannot simply be copied from one wrapper to the other.
    ''' </summary>
    Public Shared Function pr_c_NpaCalculation(ByRef return_value As Nullable(Of Int32), _
                                               ByVal p_accountheadid As Nullable(Of Int32), _
                                               ByVal p_todate As Nullable(Of DateTime), _
                                               ByVal p_accountidfrom As Nullable(Of Int32), _
                                               ByVal p_accountidupto As Nullable(Of Int32), _
                                               ByVal p_isconsiderclosedaccount As Nullable(Of Boolean), _
                                               ByVal p_isconsiderzerobalanceaccount As Nullable(Of Boolean), _
                                               ByVal p_flagcreditod As Nullable(Of Boolean), _
                                               ByVal p_checkforexistingrecords As Nullable(Of Boolean), _
                                               ByRef [error] As String, _
                                               ByVal debug As Nullable(Of Boolean) _
                                               ) As DataSet

        Return pr_c_NpaCalculation(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_isconsiderclosedaccount, p_isconsiderzerobalanceaccount, p_flagcreditod, p_checkforexistingrecords, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This variant adds only a connection name. It still passes transaction Nothing, so the
    ''' procedure runs on a connection that the target opens and closes itself.
    ''' </summary>
    Public Shared Function pr_c_NpaCalculation(ByRef return_value As Nullable(Of Int32), _
                                              ByVal p_accountheadid As Nullable(Of Int32), _
                                              ByVal p_todate As Nullable(Of DateTime), _
                                              ByVal p_accountidfrom As Nullable(Of Int32), _
                                              ByVal p_accountidupto As Nullable(Of Int32), _
                                              ByVal p_isconsiderclosedaccount As Nullable(Of Boolean), _
                                              ByVal p_isconsiderzerobalanceaccount As Nullable(Of Boolean), _
                                              ByVal p_flagcreditod As Nullable(Of Boolean), _
                                              ByVal p_checkforexistingrecords As Nullable(Of Boolean), _
                                              ByRef [error] As String, _
                                              ByVal debug As Nullable(Of Boolean), _
                                               ByVal connectionStringName As String
                                              ) As DataSet

        Return pr_c_NpaCalculation(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_isconsiderclosedaccount, p_isconsiderzerobalanceaccount, p_flagcreditod, p_checkforexistingrecords, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This variant runs inside the caller's transaction against the default configured database.
    ''' It forwards connectionStringName as Nothing so the target picks
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_c_NpaCalculation(ByVal transaction As DbTransaction, _
                                               ByRef return_value As Nullable(Of Int32), _
                                               ByVal p_accountheadid As Nullable(Of Int32), _
                                               ByVal p_todate As Nullable(Of DateTime), _
                                               ByVal p_accountidfrom As Nullable(Of Int32), _
                                               ByVal p_accountidupto As Nullable(Of Int32), _
                                               ByVal p_isconsiderclosedaccount As Nullable(Of Boolean), _
                                               ByVal p_isconsiderzerobalanceaccount As Nullable(Of Boolean), _
                                               ByVal p_flagcreditod As Nullable(Of Boolean), _
                                               ByVal p_checkforexistingrecords As Nullable(Of Boolean), _
                                               ByRef [error] As String, _
                                               ByVal debug As Nullable(Of Boolean) _
                                               ) As DataSet

        Return pr_c_NpaCalculation(transaction, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_isconsiderclosedaccount, p_isconsiderzerobalanceaccount, p_flagcreditod, p_checkforexistingrecords, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This is the full overload for pr_c_NpaCalculation. Its four Boolean options are each
    ''' three-valued. For example, a p_isconsiderclosedaccount of True sends 1, False sends 0, and
    ''' Nothing sends NULL, leaving the procedure to choose its own default for NULL.
    ''' </summary>
    Public Shared Function pr_c_NpaCalculation(ByVal transaction As DbTransaction, _
                                               ByRef return_value As Nullable(Of Int32), _
                                               ByVal p_accountheadid As Nullable(Of Int32), _
                                               ByVal p_todate As Nullable(Of DateTime), _
                                               ByVal p_accountidfrom As Nullable(Of Int32), _
                                               ByVal p_accountidupto As Nullable(Of Int32), _
                                               ByVal p_isconsiderclosedaccount As Nullable(Of Boolean), _
                                               ByVal p_isconsiderzerobalanceaccount As Nullable(Of Boolean), _
                                               ByVal p_flagcreditod As Nullable(Of Boolean), _
                                               ByVal p_checkforexistingrecords As Nullable(Of Boolean), _
                                               ByRef [error] As String, _
                                               ByVal debug As Nullable(Of Boolean), _
                                               ByVal connectionStringName As String
                                               ) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure is looked up by this exact name. The parameter names added below must
        ' match the procedure's declared parameters for the call to bind.
        Dim dbCommand = db.GetStoredProcCommand("pr_c_NpaCalculation")

        ' This is the return-code slot again. The value passed in is ignored, and only what the
        ' procedure returns is copied back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DBType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DBType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DBType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The account range is built from two independent bounds. Either one may be sent as NULL,
        ' and the values are passed as given. For example, a from value of 500 with an upto value
        ' of 100 reaches the procedure unchanged.
        If p_accountidfrom IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountIdFrom", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
        Else
            db.AddParameter(dbCommand, "@p_accountIdFrom", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountidupto IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountIdUpto", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
        Else
            db.AddParameter(dbCommand, "@p_accountIdUpto", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_isconsiderclosedaccount IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_IsConsiderClosedAccount", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isconsiderclosedaccount)
        Else
            db.AddParameter(dbCommand, "@p_IsConsiderClosedAccount", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_isconsiderzerobalanceaccount IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_IsConsiderZeroBalanceAccount", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isconsiderzerobalanceaccount)
        Else
            db.AddParameter(dbCommand, "@p_IsConsiderZeroBalanceAccount", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_flagcreditod IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_flagCreditOD", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcreditod)
        Else
            db.AddParameter(dbCommand, "@p_flagCreditOD", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This flag is sent like the other options, with Nothing becoming NULL and not False.
        If p_checkforexistingrecords IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_CheckForExistingRecords", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_checkforexistingrecords)
        Else
            db.AddParameter(dbCommand, "@p_CheckForExistingRecords", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text goes in, and the procedure's text comes back through the same
        ' parameter. The size set on the next line limits how much of it can be returned.
        db.AddParameter(dbCommand, "@error", DBType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The command timeout applies to both branches. A timeout or database error is rethrown
        ' below, before any ByRef argument is updated.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetReturnValue As DataSet
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' This runs only after the DataSet is complete, when the return code is available. A
            ' DBNull keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL error output leaves error as the caller passed it. A non-NULL value is
            ' converted with CType and replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction was given, the connection is left open because the caller still
            ' needs it.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_c_UpdateRepayment"

    ''' <summary>
    ''' This is the simplest entry for pr_c_UpdateRepayment. Both transaction and
    ''' connectionStringName go through as Nothing, so the default database is used on a connection
    ''' owned by the call.
    ''' </summary>
    Public Shared Function pr_c_UpdateRepayment(ByRef return_value As Nullable(Of Int32), _
                                                ByVal p_repaymentscheduleid As Nullable(Of Int32), _
                                                ByVal p_amount As Nullable(Of Decimal), _
                                                ByVal p_userid As Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As Nullable(Of Boolean) _
                                                ) As DataSet

        Return pr_c_UpdateRepayment(Nothing, return_value, p_repaymentscheduleid, p_amount, p_userid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This overload differs from the one above only by the connection name it forwards. A null or
    ''' empty name still falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_c_UpdateRepayment(ByRef return_value As Nullable(Of Int32), _
                                               ByVal p_repaymentscheduleid As Nullable(Of Int32), _
                                               ByVal p_amount As Nullable(Of Decimal), _
                                               ByVal p_userid As Nullable(Of Int32), _
                                               ByRef [error] As String, _
                                               ByVal debug As Nullable(Of Boolean), _
                                                ByVal connectionStringName As String
                                               ) As DataSet

        Return pr_c_UpdateRepayment(Nothing, return_value, p_repaymentscheduleid, p_amount, p_userid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This entry lets a caller run the repayment update inside its own transaction. Several calls
    ''' can then be committed or rolled back together, with the connection staying open after each
    ''' one.
    ''' </summary>
    Public Shared Function pr_c_UpdateRepayment(ByVal transaction As DbTransaction, _
                                                ByRef return_value As Nullable(Of Int32), _
                                                ByVal p_repaymentscheduleid As Nullable(Of Int32), _
                                                ByVal p_amount As Nullable(Of Decimal), _
                                                ByVal p_userid As Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As Nullable(Of Boolean) _
                                                ) As DataSet

        Return pr_c_UpdateRepayment(transaction, return_value, p_repaymentscheduleid, p_amount, p_userid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This is the full overload for pr_c_UpdateRepayment. It follows the same sequence as the
    ''' others: pick the Database, add the parameters, execute, read the outputs, then close the
    ''' connection only when this call owns it.
    ''' </summary>
    Public Shared Function pr_c_UpdateRepayment(ByVal transaction As DbTransaction, _
                                                ByRef return_value As Nullable(Of Int32), _
                                                ByVal p_repaymentscheduleid As Nullable(Of Int32), _
                                                ByVal p_amount As Nullable(Of Decimal), _
                                                ByVal p_userid As Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As Nullable(Of Boolean), _
                                                ByVal connectionStringName As String
                                                ) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand = db.GetStoredProcCommand("pr_c_UpdateRepayment")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DBType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_repaymentscheduleid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_repaymentScheduleId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_repaymentscheduleid)
        Else
            db.AddParameter(dbCommand, "@p_repaymentScheduleId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The Decimal amount is sent with DbType.Currency, so the provider maps it to its currency
        ' type. That type's precision, not Decimal's, decides how many fractional digits survive.
        ' Nothing sends NULL, and zero sends 0.
        If p_amount IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_Amount", DBType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_Amount", DBType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The user id is bound like the schedule id. An id of 0 is a real value here and is not
        ' the same as NULL.
        If p_userid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_userId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DBType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput with a maximum length of 4000. The procedure can overwrite error
        ' through it.
        db.AddParameter(dbCommand, "@error", DBType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DBType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Execution either joins the caller's transaction or opens a connection of its own. The
        ' DataSet returned holds whatever result sets the procedure produces.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetReturnValue As DataSet
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied back only when it is not DBNull, and only after the
            ' DataSet has been filled.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the non-transaction path. The state check avoids
            ' closing a connection that is not open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_c_getLoanSchemeSlabInterestRate"

    ''' <summary>
    ''' This entry takes neither a transaction nor a connection name. It forwards all thirteen
    ''' arguments, with transaction and connectionStringName as Nothing. The four p_out_ rate
    ''' arguments are declared ByRef and handed on unchanged, just like return_value and error.
    ''' </summary>
    Public Shared Function pr_c_getLoanSchemeSlabInterestRate(ByRef return_value As Nullable(Of Int32), _
                                                              ByVal p_loanschemeid As Nullable(Of Int32), _
                                                              ByVal p_sanctioneddate As Nullable(Of DateTime), _
                                                              ByVal p_sanctionedamount As Nullable(Of Decimal), _
                                                              ByVal p_loanperiod As Nullable(Of Int32), _
                                                              ByRef p_out_interestrate As Nullable(Of Decimal), _
                                                              ByRef p_out_penalinterestrate As Nullable(Of Decimal), _
                                                              ByRef p_out_penalinterestrateafterexpiry As Nullable(Of Decimal), _
                                                              ByRef p_out_unutilizedinterestrate As Nullable(Of Decimal), _
                                                              ByRef [error] As String, _
                                                              ByVal debug As Nullable(Of Boolean) _
                                                              ) As DataSet

        Return pr_c_getLoanSchemeSlabInterestRate(Nothing, return_value, p_loanschemeid, p_sanctioneddate, p_sanctionedamount, p_loanperiod, p_out_interestrate, p_out_penalinterestrate, p_out_penalinterestrateafterexpiry, p_out_unutilizedinterestrate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This variant forwards the given connection name with transaction Nothing. The inputs (scheme
    ''' id, sanctioned date, sanctioned amount and loan period) and the ByRef rate arguments keep
    ''' the same positions in the forwarded call.
    ''' </summary>
    Public Shared Function pr_c_getLoanSchemeSlabInterestRate(ByRef return_value As Nullable(Of Int32), _
                                                             ByVal p_loanschemeid As Nullable(Of Int32), _
                                                             ByVal p_sanctioneddate As Nullable(Of DateTime), _
                                                             ByVal p_sanctionedamount As Nullable(Of Decimal), _
                                                             ByVal p_loanperiod As Nullable(Of Int32), _
                                                             ByRef p_out_interestrate As Nullable(Of Decimal), _
                                                             ByRef p_out_penalinterestrate As Nullable(Of Decimal), _
                                                             ByRef p_out_penalinterestrateafterexpiry As Nullable(Of Decimal), _
                                                             ByRef p_out_unutilizedinterestrate As Nullable(Of Decimal), _
                                                             ByRef [error] As String, _
                                                             ByVal debug As Nullable(Of Boolean), _
                                                             ByVal connectionStringName As String
                                                             ) As DataSet
        Return pr_c_getLoanSchemeSlabInterestRate(Nothing, return_value, p_loanschemeid, p_sanctioneddate, p_sanctionedamount, p_loanperiod, p_out_interestrate, p_out_penalinterestrate, p_out_penalinterestrateafterexpiry, p_out_unutilizedinterestrate, [error], debug, connectionStringName)

    End Function
    ''' <summary>
    ''' This variant runs within the caller's transaction. It forwards connectionStringName as
    ''' Nothing, so the default configured database name applies.
    ''' </summary>
    Public Shared Function pr_c_getLoanSchemeSlabInterestRate(ByVal transaction As DbTransaction, _
                                                              ByRef return_value As Nullable(Of Int32), _
                                                              ByVal p_loanschemeid As Nullable(Of Int32), _
                                                              ByVal p_sanctioneddate As Nullable(Of DateTime), _
                                                              ByVal p_sanctionedamount As Nullable(Of Decimal), _
                                                              ByVal p_loanperiod As Nullable(Of Int32), _
                                                              ByRef p_out_interestrate As Nullable(Of Decimal), _
                                                              ByRef p_out_penalinterestrate As Nullable(Of Decimal), _
                                                              ByRef p_out_penalinterestrateafterexpiry As Nullable(Of Decimal), _
                                                              ByRef p_out_unutilizedinterestrate As Nullable(Of Decimal), _
                                                              ByRef [error] As String, _
                                                              ByVal debug As Nullable(Of Boolean) _
                                                              ) As DataSet
        Return pr_c_getLoanSchemeSlabInterestRate(transaction, return_value, p_loanschemeid, p_sanctioneddate, p_sanctionedamount, p_loanperiod, p_out_interestrate, p_out_penalinterestrate, p_out_penalinterestrateafterexpiry, p_out_unutilizedinterestrate, [error], debug, Nothing)

    End Function
#End Region

End Class
