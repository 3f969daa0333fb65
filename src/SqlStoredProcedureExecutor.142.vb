' Runs named SQL Server stored procedures through the Enterprise Library Data block and returns
' each procedure's result sets as a DataSet. Every procedure has one full function that picks the
' database, builds the command, executes it and copies output values back. Shorter overloads
' forward to it with Nothing for the transaction and/or the connection string name. Each call
' moves through the same stages: choose the connection string, add parameters in the procedure's
' order, run the command either alone or inside the caller's transaction, then write the return
' code and the @error text back through ByRef arguments. Connections are closed only when the
' method did not receive a transaction.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Partial Public Class SqlStoredProcedureExecutor

#Region " VBCG Execute Procedure: pr_p_GetMaxApprovallimit with transaction"
       ''' <summary>
       ''' Full form of the call. It takes an optional transaction and an optional connection string
       ''' name. return_value and [error] are ByRef so the procedure's return code and error text
       ''' reach the caller. Each Nothing input is sent as SQL NULL. The DataSet holds every result
       ''' set the procedure produces.
       ''' </summary>
       Public Shared Function pr_p_GetMaxApprovallimit( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               orgelementtypeid As Nullable(Of Int32), _
               appraisaltype As String, _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           ' An empty or Nothing connectionStringName falls back to the configured default. For
           ' example, "" uses ConfigManager.ConnectionStringName, while a name like "Reporting"
           ' uses that named entry. A name that is not in configuration fails here, before any
           ' command is built.
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' The command is built as a stored procedure call, so only parameters are added below
           ' and no SQL text is written.
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetMaxApprovallimit")
           ' The value passed for a ReturnValue parameter is never sent; only the procedure's
           ' RETURN result is read back from it after execution.
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' A Nullable that is Nothing is turned into DBNull explicitly. ADO.NET treats a
           ' parameter whose Value is null as not supplied, not as SQL NULL.
           If orgelementtypeid Is Nothing Then
               db.AddParameter(dbCmd, "@orgElementtypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@orgElementtypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
           End If
           If appraisaltype Is Nothing Then
               db.AddParameter(dbCmd, "@appraisaltype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@appraisaltype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltype)
           End If
           ' With SQL Server's provider, an input string longer than Size is cut to that length. A
           ' 12-character appraisaltype would therefore arrive as its first 10 characters.
           dbCmd.Parameters("@appraisaltype").Size = 10
           ' @error is InputOutput, so the caller's current text goes in and the procedure may
           ' replace it. Passing Nothing leaves the input unset.
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           ' An output string parameter needs a fixed Size to receive data. Returned error text
           ' longer than 4000 characters is cut to 4000.
           dbCmd.Parameters("@error").Size = 4000
           ' debug follows the same null rule as the other inputs. Nothing sends NULL, and True or
           ' False sends a bit value.
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               ' CommandTimeout is in seconds and comes from shared configuration, so every
               ' procedure in this class shares one limit.
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               ' Without a transaction the library manages its own connection. With one, the
               ' command joins the transaction's connection so its work commits or rolls back
               ' together with the caller's other statements.
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' Output values are read only after ExecuteDataSet has consumed all result sets,
               ' which is when the provider fills them in. If the value is DBNull the caller's
               ' variable keeps whatever it held before the call. If the caller passed 5 and the
               ' procedure returned 0, return_value becomes 0.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               ' The same rule applies to the error text: a NULL @error leaves the caller's string
               ' unchanged. Callers that test [error] afterwards should clear it before calling.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               ' Failures are rethrown to the caller. Because the copy-back steps come after
               ' execution, return_value and [error] are not updated when an exception occurs.
               Throw ex
           Finally
               ' The connection is closed only when no transaction was given. A caller-owned
               ' transaction must keep its connection open for later commands and for its commit
               ' or rollback. The null and State checks keep this step from failing when no
               ' connection was opened.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetNoOfLAPC "
       ''' <summary>
       ''' Convenience form with neither a transaction nor a connection string name. It forwards
       ''' Nothing for both, so the call runs on its own connection against the default database.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfLAPC( _
                ByRef return_value As Nullable(Of Int32), _
                p_loanannexid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           ' return_value and [error] are passed ByRef again, so values written by the full
           ' overload reach this method's caller.
           Return pr_p_GetNoOfLAPC(Nothing, return_value, p_loanannexid, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Forms without a transaction that target a named connection string. An empty name behaves
       ''' like the shortest overload.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfLAPC( _
                ByRef return_value As Nullable(Of Int32), _
                p_loanannexid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetNoOfLAPC(Nothing, return_value, p_loanannexid, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetNoOfLAPC with transaction"
       ''' <summary>
       ''' Runs inside the caller's transaction against the default database. The connection is left
       ''' open afterwards because the transaction owns it.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfLAPC( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               p_loanannexid As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetNoOfLAPC(transaction, return_value, p_loanannexid, [error], debug, Nothing)
       End Function

       Public Shared Function pr_p_GetNoOfLAPC( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               p_loanannexid As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetNoOfLAPC")
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' A missing p_loanannexid goes to the procedure as NULL rather than being left out. The
           ' procedure then receives an explicit NULL instead of its declared default.
           If p_loanannexid Is Nothing Then
               db.AddParameter(dbCmd, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid)
           End If
           ' @error is added after the procedure-specific inputs and before @debug, keeping the
           ' same parameter order as the other procedures in this class.
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCmd.Parameters("@error").Size = 4000
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               ' When a transaction is passed, it must belong to the same database as the one
               ' chosen above. The command uses the transaction's connection, not a new one.
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' Output values are copied back only after the DataSet has been filled, and only
               ' when they are not DBNull.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               Throw ex
           Finally
               ' This method closes only a connection that it opened itself, never one that
               ' belongs to a caller's transaction.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetNoOfPC "
       ''' <summary>
       ''' Shortest overload for pr_p_GetNoOfPC. It has no transaction and uses the default
       ''' connection string.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfPC( _
                ByRef return_value As Nullable(Of Int32), _
                p_period As Nullable(Of Int32), _
                p_scheduletype As String, _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           Return pr_p_GetNoOfPC(Nothing, return_value, p_period, p_scheduletype, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Lets the caller target another configured database while still running outside any
       ''' transaction.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfPC( _
                ByRef return_value As Nullable(Of Int32), _
                p_period As Nullable(Of Int32), _
                p_scheduletype As String, _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetNoOfPC(Nothing, return_value, p_period, p_scheduletype, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetNoOfPC with transaction"
       ''' <summary>
       ''' Uses the default database but enlists in the caller's transaction, so the caller must
       ''' still commit or roll it back.
       ''' </summary>
       Public Shared Function pr_p_GetNoOfPC( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               p_period As Nullable(Of Int32), _
               p_scheduletype As String, _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetNoOfPC(transaction, return_value, p_period, p_scheduletype, [error], debug, Nothing)
       End Function

       Public Shared Function pr_p_GetNoOfPC( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               p_period As Nullable(Of Int32), _
               p_scheduletype As String, _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetNoOfPC")
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' p_period follows the usual Nothing-to-NULL mapping. A value of 0 is sent as 0, not as
           ' NULL.
           If p_period Is Nothing Then
               db.AddParameter(dbCmd, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
           End If
           If p_scheduletype Is Nothing Then
               db.AddParameter(dbCmd, "@p_scheduletype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@p_scheduletype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_scheduletype)
           End If
           ' The schedule type is capped at 50 characters. A longer string is cut before it is
           ' sent, so 60 characters arrive as the first 50.
           dbCmd.Parameters("@p_scheduletype").Size = 50
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCmd.Parameters("@error").Size = 4000
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' The return code is copied back to the caller only when it is not DBNull.
               ' Otherwise the caller's prior value stays in place.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               Throw ex
           Finally
               ' Connection cleanup is skipped under a transaction, as in the other full
               ' overloads.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOnColumnFormula "
       ''' <summary>
       ''' pr_p_GetOnColumnFormula takes no business inputs. Its calls differ only in the
       ''' transaction and connection string they use.
       ''' </summary>
       Public Shared Function pr_p_GetOnColumnFormula( _
                ByRef return_value As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           Return pr_p_GetOnColumnFormula(Nothing, return_value, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Forwards a named connection string and no transaction.
       ''' </summary>
       Public Shared Function pr_p_GetOnColumnFormula( _
                ByRef return_value As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetOnColumnFormula(Nothing, return_value, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOnColumnFormula with transaction"
       ''' <summary>
       ''' Forwards the caller's transaction with the default connection string.
       ''' </summary>
       Public Shared Function pr_p_GetOnColumnFormula( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetOnColumnFormula(transaction, return_value, [error], debug, Nothing)
       End Function

       Public Shared Function pr_p_GetOnColumnFormula( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOnColumnFormula")
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' With no other inputs, @error follows directly after @RETURN_VALUE.
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCmd.Parameters("@error").Size = 4000
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' The DataSet is the main output here. return_value and [error] are updated only
               ' when the procedure sets them to non-NULL values.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               Throw ex
           Finally
               ' The connection is closed only when no transaction was given.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOperatorId "
       ''' <summary>
       ''' pr_p_GetOperatorId also takes no business inputs. This shortest form runs on the default
       ''' database without a transaction.
       ''' </summary>
       Public Shared Function pr_p_GetOperatorId( _
                ByRef return_value As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           Return pr_p_GetOperatorId(Nothing, return_value, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Runs outside any transaction, using a caller-chosen connection string.
       ''' </summary>
       Public Shared Function pr_p_GetOperatorId( _
                ByRef return_value As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetOperatorId(Nothing, return_value, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOperatorId with transaction"
       ''' <summary>
       ''' Runs inside the caller's transaction, using the default connection string.
       ''' </summary>
       Public Shared Function pr_p_GetOperatorId( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetOperatorId(transaction, return_value, [error], debug, Nothing)
       End Function

       Public Shared Function pr_p_GetOperatorId( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' The procedure name here must match the database object exactly, because the command
           ' is resolved by that name at execution.
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOperatorId")
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCmd.Parameters("@error").Size = 4000
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' As elsewhere, the caller's return_value and [error] are overwritten only by
               ' non-NULL outputs.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               Throw ex
           Finally
               ' Closing is limited to connections this method opened itself.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOrgElementParentOrgElementTypeId "
       ''' <summary>
       ''' pr_p_GetOrgElementParentOrgElementTypeId, shortest form: default database and no
       ''' transaction.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementParentOrgElementTypeId( _
                ByRef return_value As Nullable(Of Int32), _
                orgelementid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           Return pr_p_GetOrgElementParentOrgElementTypeId(Nothing, return_value, orgelementid, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Named connection string, no transaction.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementParentOrgElementTypeId( _
                ByRef return_value As Nullable(Of Int32), _
                orgelementid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetOrgElementParentOrgElementTypeId(Nothing, return_value, orgelementid, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOrgElementParentOrgElementTypeId with transaction"
       ''' <summary>
       ''' Caller's transaction, default connection string.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementParentOrgElementTypeId( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               orgelementid As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetOrgElementParentOrgElementTypeId(transaction, return_value, orgelementid, [error], debug, Nothing)
       End Function

       Public Shared Function pr_p_GetOrgElementParentOrgElementTypeId( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               orgelementid As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean), _
               connectionStringName As String _
               ) As DataSet
           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOrgElementParentOrgElementTypeId")
           db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' A missing orgelementid becomes SQL NULL, which the procedure receives explicitly.
           If orgelementid Is Nothing Then
               db.AddParameter(dbCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
           End If
           db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCmd.Parameters("@error").Size = 4000
           If debug Is Nothing Then
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
           Else
               db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           End If

           Try
               dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
               Dim returnValue As DataSet
               If (transaction Is Nothing) Then
                   returnValue = db.ExecuteDataSet(dbCmd)
               Else
                   returnValue = db.ExecuteDataSet(dbCmd, transaction)
               End If
               ' The caller's variables change only when the procedure returns non-NULL values. A
               ' NULL output leaves the earlier contents in place.
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                   return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
               End If
               If Not (IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                   [error] = db.GetParameterValue(dbCmd, "@error")
               End If
               Return returnValue
           Catch ex As Exception
               Throw ex
           Finally
               ' The transaction, when given, keeps its connection open.
               If transaction Is Nothing AndAlso Not (dbCmd.Connection Is Nothing) AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                   dbCmd.Connection.Close()
               End If
           End Try
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOrgElementType "
       ''' <summary>
       ''' pr_p_GetOrgElementType, shortest form. The argument keeps the name orgelemetid and is
       ''' forwarded as the third value.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementType( _
                ByRef return_value As Nullable(Of Int32), _
                orgelemetid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean) _
                ) As DataSet
           Return pr_p_GetOrgElementType(Nothing, return_value, orgelemetid, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Forwards a named connection string with no transaction.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementType( _
                ByRef return_value As Nullable(Of Int32), _
                orgelemetid As Nullable(Of Int32), _
                ByRef [error] As String, _
                debug As Nullable(Of Boolean), _
                connectionStringName As String _
                ) As DataSet
           Return pr_p_GetOrgElementType(Nothing, return_value, orgelemetid, [error], debug, connectionStringName)
       End Function

#End Region
#Region " VBCG Execute Procedure: pr_p_GetOrgElementType with transaction"
       ''' <summary>
       ''' Forwards the caller's transaction and passes Nothing as the connection string name. This
       ''' leaves the choice of database to the overload it calls.
       ''' </summary>
       Public Shared Function pr_p_GetOrgElementType( _
               transaction As DbTransaction, _
               ByRef return_value As Nullable(Of Int32), _
               orgelemetid As Nullable(Of Int32), _
               ByRef [error] As String, _
               debug As Nullable(Of Boolean) _
               ) As DataSet
           Return pr_p_GetOrgElementType(transaction, return_value, orgelemetid, [error], debug, Nothing)
       End Function

#End Region
   End Class
