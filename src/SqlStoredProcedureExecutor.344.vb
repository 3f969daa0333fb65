' Each public shared function wraps a single stored procedure of the same name. The data flows in
' one direction for each call. Nullable arguments are bound as SQL parameters, with an empty value
' sent as DBNull. The command runs with ExecuteDataSet, either on its own connection or inside a
' caller's DbTransaction. Output and return values are then copied back into the ByRef arguments.
' The shorter pr_x_transAnyWhereSave_V1 and pr_x_transaction overloads only fill in Nothing for
' the transaction and/or connection name, so every path ends in a full overload that does the
' binding.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports AdDataAccessComponent
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


        Public Shared Function pr_x_siUpdate(ByVal transaction as System.Data.Common.DbTransaction,ByRef return_value As Nullable(Of Integer), ByVal p_standinginstructionid As Nullable(Of Integer), ByVal p_executiondate As Nullable(Of DateTime), ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' An empty or Nothing connection name falls back to the configured default, so callers can
        ' pass "" or Nothing interchangeably. Any other name must exist in configuration,
        ' otherwise the factory cannot create the Database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
        ' The procedure name must match the database object exactly, because GetStoredProcCommand
        ' makes a StoredProcedure command with this text.
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_siUpdate")
        ' The ReturnValue direction means the value supplied here is not sent. The procedure's
        ' RETURN status is read back from this parameter after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' An empty Nullable is mapped to DBNull.Value explicitly, so the procedure receives SQL
        ' NULL rather than treating the parameter as absent. The same pattern repeats for every
        ' nullable input below.
        If (p_standinginstructionid Is Nothing) Then 
                db.AddParameter(cmd, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionid)

        End If

        If (p_executiondate Is Nothing) Then 
                db.AddParameter(cmd, "@p_executionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_executionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_executiondate)

        End If

        If (p_enteredby Is Nothing) Then 
                db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)

        End If

        ' The InputOutput direction means the caller's current [error] text is sent in and the
        ' procedure's text comes back through the same parameter.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need a Size before execution. Any message longer than
        ' 4000 characters comes back cut to its first 4000.
        cmd.Parameters("@error").Size = 4000


        If (debug Is Nothing) Then 
                db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        End If

            ' Setting the timeout, executing and reading the outputs all happen inside the Try, so
            ' the Finally cleanup runs whether the procedure succeeds or throws.
            Try
                cmd.CommandTimeout = ConfigManager.CommandTimeOut

                Dim ds As DataSet

                ' Without a transaction, Enterprise Library opens and releases its own connection.
                ' With one, the command runs on the transaction's connection so it commits or
                ' rolls back together with the caller's other work.
                If transaction is Nothing Then
                    ds=db.ExecuteDataSet(cmd)
                Else
                    ds=db.ExecuteDataSet(cmd,transaction)
                End If

                    ' Output and return values are only readable after the results have been
                    ' consumed, which ExecuteDataSet has already done at this point. A DBNull
                    ' leaves the caller's existing return_value untouched instead of overwriting
                    ' it.
                    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                        return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"),Nullable(Of Integer))
                End If


                ' If the procedure sets @error to NULL, the [error] variable keeps the text the
                ' caller passed in. Callers that check for an error should therefore clear it
                ' before the call.
                If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                        [error] = CType(db.GetParameterValue(cmd, "@error"),String)
                End If


                Return ds
            Catch ex As Exception
                Throw ex
			Finally
            ' The cleanup is skipped when a transaction is supplied, because that connection
            ' belongs to the transaction and must stay open for its remaining commands and the
            ' final commit or rollback.
            If transaction is Nothing Then
               ' This guard only closes a connection that is still attached and open. It does
               ' nothing when the command never got a connection or the library already closed it.
               If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                  cmd.Connection.Close()
               End If
            End If
            End Try

    End Function


        ''' <summary>
        ''' Convenience overload that uses the default connection string and no transaction. It
        ''' forwards every argument unchanged, so the ByRef outputs are still filled in on return.
        ''' </summary>
        Public Shared Function pr_x_transAnyWhereSave_V1(  ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiondescriptionid As Nullable(Of Integer), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_instrumentno As String, ByVal p_remarks As String, ByVal p_enteredby As Nullable(Of Integer), ByVal p_ourorgelementid As Nullable(Of Integer), ByVal p_ourbranchremarks As String, ByVal p_tokenno As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_crorgelementid As Nullable(Of Integer), ByVal p_craccountheadid As Nullable(Of Integer), ByVal p_craccountid As Nullable(Of Integer), ByVal p_crtransdescid As Nullable(Of Integer), ByVal p_crremarks As String, ByVal p_craccnofordisplay As String, ByVal p_crcustname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
            Return pr_x_transAnyWhereSave_V1(Nothing,  return_value , p_orgelementid , p_accountheadid , p_accountid , p_transactiondate , p_transactiontype , p_transactionamount , p_transactiondescriptionid , p_instrumenttypeid , p_instrumentdate , p_instrumentno , p_remarks , p_enteredby , p_ourorgelementid , p_ourbranchremarks , p_tokenno , p_accnofordisplay , p_custname , p_transactionmode , p_crorgelementid , p_craccountheadid , p_craccountid , p_crtransdescid , p_crremarks , p_craccnofordisplay , p_crcustname , p_out_transactionid , warning , [error] , debug , Nothing)
        End Function
        ''' <summary>
        ''' Same as the default overload but with a named connection. The transaction is passed as
        ''' Nothing, so the command runs outside any transaction.
        ''' </summary>
        Public Shared Function pr_x_transAnyWhereSave_V1(  ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiondescriptionid As Nullable(Of Integer), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_instrumentno As String, ByVal p_remarks As String, ByVal p_enteredby As Nullable(Of Integer), ByVal p_ourorgelementid As Nullable(Of Integer), ByVal p_ourbranchremarks As String, ByVal p_tokenno As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_crorgelementid As Nullable(Of Integer), ByVal p_craccountheadid As Nullable(Of Integer), ByVal p_craccountid As Nullable(Of Integer), ByVal p_crtransdescid As Nullable(Of Integer), ByVal p_crremarks As String, ByVal p_craccnofordisplay As String, ByVal p_crcustname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Return pr_x_transAnyWhereSave_V1(Nothing,  return_value , p_orgelementid , p_accountheadid , p_accountid , p_transactiondate , p_transactiontype , p_transactionamount , p_transactiondescriptionid , p_instrumenttypeid , p_instrumentdate , p_instrumentno , p_remarks , p_enteredby , p_ourorgelementid , p_ourbranchremarks , p_tokenno , p_accnofordisplay , p_custname , p_transactionmode , p_crorgelementid , p_craccountheadid , p_craccountid , p_crtransdescid , p_crremarks , p_craccnofordisplay , p_crcustname , p_out_transactionid , warning , [error] , debug , connectionStringName)
        End Function
        ''' <summary>
        ''' Joins a caller-supplied transaction on the default connection string. The transaction's
        ''' connection stays open after this call returns.
        ''' </summary>
        Public Shared Function pr_x_transAnyWhereSave_V1(ByVal transaction as System.Data.Common.DbTransaction,  ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiondescriptionid As Nullable(Of Integer), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_instrumentno As String, ByVal p_remarks As String, ByVal p_enteredby As Nullable(Of Integer), ByVal p_ourorgelementid As Nullable(Of Integer), ByVal p_ourbranchremarks As String, ByVal p_tokenno As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_crorgelementid As Nullable(Of Integer), ByVal p_craccountheadid As Nullable(Of Integer), ByVal p_craccountid As Nullable(Of Integer), ByVal p_crtransdescid As Nullable(Of Integer), ByVal p_crremarks As String, ByVal p_craccnofordisplay As String, ByVal p_crcustname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
            Return pr_x_transAnyWhereSave_V1(transaction ,  return_value , p_orgelementid , p_accountheadid , p_accountid , p_transactiondate , p_transactiontype , p_transactionamount , p_transactiondescriptionid , p_instrumenttypeid , p_instrumentdate , p_instrumentno , p_remarks , p_enteredby , p_ourorgelementid , p_ourbranchremarks , p_tokenno , p_accnofordisplay , p_custname , p_transactionmode , p_crorgelementid , p_craccountheadid , p_craccountid , p_crtransdescid , p_crremarks , p_craccnofordisplay , p_crcustname , p_out_transactionid , warning , [error] , debug , Nothing)
        End Function
        Public Shared Function pr_x_transAnyWhereSave_V1(ByVal transaction as System.Data.Common.DbTransaction,  ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiondescriptionid As Nullable(Of Integer), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_instrumentno As String, ByVal p_remarks As String, ByVal p_enteredby As Nullable(Of Integer), ByVal p_ourorgelementid As Nullable(Of Integer), ByVal p_ourbranchremarks As String, ByVal p_tokenno As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_crorgelementid As Nullable(Of Integer), ByVal p_craccountheadid As Nullable(Of Integer), ByVal p_craccountid As Nullable(Of Integer), ByVal p_crtransdescid As Nullable(Of Integer), ByVal p_crremarks As String, ByVal p_craccnofordisplay As String, ByVal p_crcustname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' Connection resolution works as in pr_x_siUpdate: an empty name falls back to the
        ' configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_transAnyWhereSave_V1")
        ' The return status is collected here, separately from @p_out_transactionId, which carries
        ' its own output value.
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' Every nullable input from here down to @p_crCustName follows the same rule: no value
        ' means SQL NULL, and otherwise the value is bound with the DbType shown.
        If (p_orgelementid Is Nothing) Then 
                db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        End If

        If (p_accountheadid Is Nothing) Then 
                db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        End If

        If (p_accountid Is Nothing) Then 
                db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)

        End If

        If (p_transactiondate Is Nothing) Then 
                db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)

        End If

        If (p_transactiontype Is Nothing) Then 
                db.AddParameter(cmd, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)

        End If

        ' DbType.Currency maps to the SQL Server money type in SqlClient, so the Decimal amount is
        ' sent with that type and not as a generic decimal.
        If (p_transactionamount Is Nothing) Then 
                db.AddParameter(cmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)

        End If

        If (p_transactiondescriptionid Is Nothing) Then 
                db.AddParameter(cmd, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondescriptionid)

        End If

        If (p_instrumenttypeid Is Nothing) Then 
                db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)

        End If

        If (p_instrumentdate Is Nothing) Then 
                db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)

        End If

        If (p_instrumentno Is Nothing) Then 
                db.AddParameter(cmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)

        End If
                ' The size is applied after the If, so it covers both the DBNull and the value
                ' branch. A longer input string is truncated to this size. For example, a
                ' 20-character instrument number reaches the procedure as its first 15 characters.
                cmd.Parameters("@p_InstrumentNo").Size = 15

        If (p_remarks Is Nothing) Then 
                db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)

        End If
                ' The same truncation rule applies to remarks: anything past 100 characters is
                ' dropped before it reaches the database.
                cmd.Parameters("@p_Remarks").Size = 100

        If (p_enteredby Is Nothing) Then 
                db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)

        End If

        If (p_ourorgelementid Is Nothing) Then 
                db.AddParameter(cmd, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ourorgelementid)

        End If

        If (p_ourbranchremarks Is Nothing) Then 
                db.AddParameter(cmd, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ourbranchremarks)

        End If
                ' Branch remarks allow up to 500 characters, the widest input string in this
                ' procedure.
                cmd.Parameters("@p_ourBranchRemarks").Size = 500

        If (p_tokenno Is Nothing) Then 
                db.AddParameter(cmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)

        End If
                ' Token numbers longer than 12 characters are cut to 12. A caller relying on an
                ' exact match should validate the length beforehand.
                cmd.Parameters("@p_tokenNo").Size = 12

        If (p_accnofordisplay Is Nothing) Then 
                db.AddParameter(cmd, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accnofordisplay)

        End If
                ' The display account number shares the 15-character limit used for the instrument
                ' number.
                cmd.Parameters("@p_accNoForDisplay").Size = 15

        If (p_custname Is Nothing) Then 
                db.AddParameter(cmd, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_custname)

        End If
                ' Customer names over 100 characters are truncated, as with the remarks fields.
                cmd.Parameters("@p_custName").Size = 100

        If (p_transactionmode Is Nothing) Then 
                db.AddParameter(cmd, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionmode)

        End If

        ' This parameter begins the "cr" group, a second account identity bound with the same
        ' null-to-DBNull rule as the first.
        If (p_crorgelementid Is Nothing) Then 
                db.AddParameter(cmd, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_crorgelementid)

        End If

        If (p_craccountheadid Is Nothing) Then 
                db.AddParameter(cmd, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_craccountheadid)

        End If

        If (p_craccountid Is Nothing) Then 
                db.AddParameter(cmd, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_craccountid)

        End If

        If (p_crtransdescid Is Nothing) Then 
                db.AddParameter(cmd, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_crtransdescid)

        End If

        If (p_crremarks Is Nothing) Then 
                db.AddParameter(cmd, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_crremarks)

        End If
                ' The "cr" remarks use the same 100-character limit as @p_Remarks.
                cmd.Parameters("@p_crRemarks").Size = 100

        If (p_craccnofordisplay Is Nothing) Then 
                db.AddParameter(cmd, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_craccnofordisplay)

        End If
                ' The "cr" display account number uses the same 15-character limit as
                ' @p_accNoForDisplay.
                cmd.Parameters("@p_crAccNoForDisplay").Size = 15

        If (p_crcustname Is Nothing) Then 
                db.AddParameter(cmd, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_crcustname)

        End If
                ' The "cr" customer name uses the same 100-character limit as @p_custName.
                cmd.Parameters("@p_crCustName").Size = 100

        ' This parameter is InputOutput, so the caller's current p_out_transactionid is sent in,
        ' and the procedure's value replaces it after execution. An int needs no Size.
        db.AddParameter(cmd, "@p_out_transactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_transactionid)

        ' The warning text comes back through this parameter, and anything past 1000 characters is
        ' cut off. It is separate from @error, so a call can return both a warning and an error,
        ' or only one.
        db.AddParameter(cmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        cmd.Parameters("@warning").Size = 1000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        ' A debug value that is Nothing becomes NULL, which leaves the choice to the procedure.
        If (debug Is Nothing) Then 
                db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Else
                db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        End If

            Try
                cmd.CommandTimeout = ConfigManager.CommandTimeOut

                Dim ds As DataSet

                ' As in pr_x_siUpdate, a supplied transaction ties this command to the caller's
                ' connection and commit scope.
                If transaction is Nothing Then
                    ds=db.ExecuteDataSet(cmd)
                Else
                    ds=db.ExecuteDataSet(cmd,transaction)
                End If

                    ' Outputs are read only after ExecuteDataSet has consumed every result set,
                    ' when SqlClient makes them available. A NULL return status keeps the caller's
                    ' previous return_value.
                    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                        return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"),Nullable(Of Integer))
                End If


                    ' If the procedure leaves the transaction id NULL, for example when it fails
                    ' before assigning it, p_out_transactionid keeps whatever the caller passed
                    ' in.
                    If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_transactionId")) Then
                        p_out_transactionid = CType(db.GetParameterValue(cmd, "@p_out_transactionId"),Nullable(Of Integer))
                End If


                ' A NULL warning leaves the caller's warning variable as it was. Reset it before
                ' the call to tell a fresh warning from a stale one.
                If Not IsDBNull(db.GetParameterValue(cmd, "@warning")) Then
                        warning = CType(db.GetParameterValue(cmd, "@warning"),String)
                End If


                ' The error text follows the same NULL rule as the warning.
                If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                        [error] = CType(db.GetParameterValue(cmd, "@error"),String)
                End If


                Return ds
            Catch ex As Exception
                Throw ex
			Finally
            ' A caller-owned transaction's connection is never closed here. Closing it would break
            ' the caller's later commit or rollback.
            If transaction is Nothing Then
               If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                  cmd.Connection.Close()
               End If
            End If
            End Try

    End Function


        ''' <summary>
        ''' This overload takes no transaction or connection name and forwards every argument
        ''' unchanged, including the ByRef outputs for the return value, the new transaction
        ''' numbers, the warning and the error.
        ''' </summary>
        Public Shared Function pr_x_transaction(  ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_trno As Nullable(Of Integer), ByVal p_branchcode As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountnumber As Nullable(Of Integer), ByVal p_tokennumber As String, ByVal p_trdate As Nullable(Of DateTime), ByVal p_trtype As Nullable(Of Integer), ByVal p_mode As Nullable(Of Integer), ByVal p_description As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_username As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByVal p_chequedate As Nullable(Of DateTime), ByVal p_chequepaidto As String, ByVal p_tramount As Nullable(Of Decimal), ByVal p_source As Nullable(Of Integer), ByVal p_contratransno As Nullable(Of Integer), ByVal p_accountheadidtrf As Nullable(Of Integer), ByVal p_accountnumbertrf As Nullable(Of Integer), ByVal p_trtypetrf As Nullable(Of Integer), ByVal p_descriptiontrf As Nullable(Of Integer), ByVal p_remarkstrf As String, ByVal p_slipnumber As String, ByVal p_iscontraentry As Nullable(Of Boolean), ByVal p_docontraentry As Nullable(Of Boolean), ByVal p_dopass As Nullable(Of Boolean), ByRef p_out_newtransactionno As Nullable(Of Integer), ByRef p_out_newcontratransactionno As Nullable(Of Integer), ByVal isnestedcalling As Nullable(Of Boolean), ByVal p_banklistid As Nullable(Of Integer), ByVal p_branchlistid As Nullable(Of Integer), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentid As Nullable(Of Integer), ByVal p_otherreceivableid As Nullable(Of Integer), ByVal p_otherreceivableidtrf As Nullable(Of Integer), ByVal p_agentclientid As Nullable(Of Integer), ByVal p_chequenumbertrf As Nullable(Of Integer), ByVal p_chequedatetrf As Nullable(Of DateTime), ByVal p_currencycode As String, ByVal p_conversionfactor As Nullable(Of Decimal), ByVal p_guid As Nullable(Of System.Guid), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
            ' Nothing is passed for both the leading transaction and the trailing connection name.
            ' The call therefore runs outside any transaction and uses the configured default
            ' connection string.
            Return pr_x_transaction(Nothing,  return_value , p_batchnumber , p_trno , p_branchcode , p_accountheadid , p_accountnumber , p_tokennumber , p_trdate , p_trtype , p_mode , p_description , p_remarks , p_username , p_chequenumber , p_chequedate , p_chequepaidto , p_tramount , p_source , p_contratransno , p_accountheadidtrf , p_accountnumbertrf , p_trtypetrf , p_descriptiontrf , p_remarkstrf , p_slipnumber , p_iscontraentry , p_docontraentry , p_dopass , p_out_newtransactionno , p_out_newcontratransactionno , isnestedcalling , p_banklistid , p_branchlistid , p_instrumenttypeid , p_instrumentid , p_otherreceivableid , p_otherreceivableidtrf , p_agentclientid , p_chequenumbertrf , p_chequedatetrf , p_currencycode , p_conversionfactor , p_guid , warning , [error] , debug , Nothing)
        End Function

End Class
