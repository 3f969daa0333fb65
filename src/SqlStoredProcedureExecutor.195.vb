' Provides shared wrappers that each run one stored procedure through the Enterprise Library data
' block and return every result set as a DataSet. Each procedure has shorter overloads that pass
' Nothing for the transaction and/or the connection string name and forward to the seven- or
' six-argument overload that does the work. That overload picks a Database, builds a
' stored-procedure command, and adds a return-value parameter, the typed inputs, an InputOutput
' @error string and a debug flag. It then runs the command inside or outside the given transaction
' and copies @RETURN_VALUE and @error back into the caller's ByRef variables. With no transaction,
' it closes the command's connection afterwards.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor      
      
#Region "pr_s_getSalary"

      ''' <summary>
      ''' Runs pr_s_getSalary for a year and an org element. The DataSet holds whatever result sets
      ''' the procedure selects, in order. return_value and [error] are outputs. They change only
      ''' when the call succeeds and the procedure sets them to something other than NULL.
      ''' </summary>
      Public Shared Function pr_s_getSalary(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_salaryforyear As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         Dim db As Database
         ' A null or empty name falls back to the default name held by ConfigManager. Any other
         ' name must match a connection string the factory can resolve, or CreateDatabase throws
         ' before any command is built.
         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If
         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalary")
         ' The value passed for a ReturnValue parameter is not sent to the procedure. The caller's
         ' return_value only matters as the fallback kept when the procedure returns NULL.
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         ' A Nullable without a value is sent as DBNull.Value, so the procedure receives SQL NULL
         ' for this argument. For example, passing Nothing for p_salaryforyear makes
         ' @p_salaryForYear NULL rather than a default date.
         If p_salaryforyear.HasValue Then
            db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
         Else
            db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
         Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' @error is InputOutput, so whatever text the caller holds in [error] is sent in. The
         ' procedure's final value of @error is then read back after execution.
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         ' String output parameters need an explicit size for the provider to allocate the
         ' returned value. 4000 caps the text the procedure can hand back through @error.
         command.Parameters("@error").Size = 4000
         ' Debug follows the same rule as the other inputs: HasValue sends True or False, and
         ' Nothing sends SQL NULL.
         If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         Try
            ' The timeout must be set before execution to take effect. It comes from
            ' ConfigManager, so every wrapper uses the same limit regardless of the connection
            ' chosen.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction, the data block opens its own connection for this one call.
            ' With a transaction, the command runs on the transaction's connection, so it sees and
            ' joins that transaction's uncommitted work.
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            ' Output parameters are only populated after ExecuteDataSet has read all result sets,
            ' so this must follow the execute call. A NULL return leaves the caller's return_value
            ' as it was.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' If the procedure leaves @error NULL, the caller keeps the string it passed in. If
            ' the procedure writes text, that text replaces it.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            ' With a transaction, the connection belongs to whoever opened the transaction and
            ' must stay open for its commit or rollback. Only the no-transaction path closes the
            ' command's connection, and only when it is still open.
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function

#End Region

#Region "pr_s_getSalaryDetail"

      Public Shared Function pr_s_getSalaryDetail(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetail(Nothing, return_value, p_orgelementid, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Same as above but against a named connection. Passing Nothing or an empty string here
      ''' still selects the default connection.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetail(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryDetail(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Runs inside the caller's transaction on the default connection name. The caller keeps
      ''' ownership of the transaction and its connection.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetail(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetail(transaction, return_value, p_orgelementid, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Full overload for pr_s_getSalaryDetail, filtered by one org element. Every shorter
      ''' overload ends here, so changes to parameters or connection handling belong in this method.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetail(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Dim db As Database

         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryDetail")
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         
         ' A missing org element id is sent as SQL NULL. How the procedure treats NULL is up to
         ' the procedure.
         If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
         Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' As in the other wrappers, the caller's [error] text is sent in and replaced only by a
         ' non-NULL value returned by the procedure.
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         command.Parameters("@error").Size = 4000
         If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' The execute, copy-back and close steps match the other wrappers. The DataSet is
         ' returned only after both ByRef outputs have been updated.
         Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            ' The connection is closed here only when this method owned it, that is, when no
            ' transaction was supplied.
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function


#End Region

#Region "pr_s_getSalaryDetailDepartment"

      ''' <summary>
      ''' Overload with no transaction and the default connection name. It forwards both ids
      ''' unchanged, so either may be Nothing and is then sent as NULL.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailDepartment(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_departmentid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetailDepartment(Nothing, return_value, p_orgelementid, p_departmentid, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Named-connection overload without a transaction. An empty name behaves like Nothing and
      ''' picks the default connection.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailDepartment(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_departmentid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryDetailDepartment(Nothing, return_value, p_orgelementid, p_departmentid, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Transaction overload on the default connection name. The transaction is passed through
      ''' untouched, and this call does not commit or roll it back.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_departmentid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetailDepartment(transaction, return_value, p_orgelementid, p_departmentid, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Full overload for pr_s_getSalaryDetailDepartment, which narrows the detail by both an org
      ''' element and a department.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_departmentid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Dim db As Database

         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryDetailDepartment")
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         
         If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
         Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' The department id is independent of the org element id. Each is sent as its value or as
         ' NULL on its own, so any of the four combinations can reach the procedure.
         If p_departmentid.HasValue Then
            db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_departmentid)
         Else
            db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         command.Parameters("@error").Size = 4000
         If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' Execution follows the shared pattern: set the timeout, run with or without the
         ' transaction, then copy back @RETURN_VALUE and @error.
         Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function


#End Region
      
#Region "pr_s_getSalaryDetailWithoutBranch"

      Public Shared Function pr_s_getSalaryDetailWithoutBranch(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetailWithoutBranch(Nothing, return_value, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Named-connection overload. It forwards Nothing as the transaction, so this method's
      ''' finally block closes the connection.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailWithoutBranch(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryDetailWithoutBranch(Nothing, return_value, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Transaction overload on the default connection name. It forwards Nothing as the connection
      ''' string name.
      ''' </summary>
      Public Shared Function pr_s_getSalaryDetailWithoutBranch(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryDetailWithoutBranch(transaction, return_value, [error], debug, Nothing)

      End Function

      Public Shared Function pr_s_getSalaryDetailWithoutBranch(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Dim db As Database

         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryDetailWithoutBranch")
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         
         ' @error is the first parameter after the return value here, because this procedure takes
         ' no filter values.
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         command.Parameters("@error").Size = 4000
         If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' The timeout, execute, copy-back and close steps are the same as in the other wrappers.
         Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function


#End Region

#Region "pr_s_getSalaryJournal"

      ''' <summary>
      ''' Overload for pr_s_getSalaryJournal with no transaction and the default connection. It
      ''' takes an org element and a salary date, either of which may be Nothing.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournal(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournal(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Named-connection overload. It forwards Nothing as the transaction.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournal(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryJournal(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Transaction overload on the default connection name.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournal(transaction, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

      Public Shared Function pr_s_getSalaryJournal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Dim db As Database

         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryJournal")
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         
         If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
         Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' The date is sent as DbType.DateTime when present. Nothing becomes SQL NULL rather than
         ' DateTime.MinValue.
         If p_salarydate.HasValue Then
            db.AddParameter(command, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
         Else
            db.AddParameter(command, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         command.Parameters("@error").Size = 4000
         If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' Same execution and cleanup sequence as the other wrappers. The result holds every table
         ' the journal procedure selects.
         Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function


#End Region

#Region "pr_s_getSalaryJournalAllowances"

      ''' <summary>
      ''' Overload for pr_s_getSalaryJournalAllowances with no transaction and the default
      ''' connection. Its arguments match the journal wrapper's.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalAllowances(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournalAllowances(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Named-connection overload. It forwards Nothing as the transaction.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalAllowances(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryJournalAllowances(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Transaction overload on the default connection name.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalAllowances(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournalAllowances(transaction, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Full overload for pr_s_getSalaryJournalAllowances. It builds the same parameter set as
      ''' pr_s_getSalaryJournal, and only the procedure name differs.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalAllowances(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Dim db As Database

         If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getSalaryJournalAllowances")
         db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
         
         If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
         Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' Nothing for the salary date is sent as SQL NULL, exactly as in the journal wrapper.
         If p_salarydate.HasValue Then
            db.AddParameter(command, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
         Else
            db.AddParameter(command, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
         command.Parameters("@error").Size = 4000
         If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
         Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
         End If
         ' Runs, copies back the ByRef outputs and closes the connection only when no transaction
         ' was supplied, as in the other wrappers.
         Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
               result = db.ExecuteDataSet(command)
            Else
               result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
               return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
               [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
         Catch ex As Exception
            Throw ex
         Finally
            If transaction Is Nothing Then
               If command.Connection IsNot Nothing Then
                  If command.Connection.State = ConnectionState.Open Then
                     command.Connection.Close()
                  End If
               End If
            End If
         End Try
      End Function


#End Region

#Region "pr_s_getSalaryJournalDeductions"

      ''' <summary>
      ''' Overload for pr_s_getSalaryJournalDeductions with no transaction and the default
      ''' connection. It forwards to the seven-argument overload of the same name.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalDeductions(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournalDeductions(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

      ''' <summary>
      ''' Named-connection overload. It forwards Nothing as the transaction, so the connection is
      ''' not tied to any caller transaction.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalDeductions(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

         Return pr_s_getSalaryJournalDeductions(Nothing, return_value, p_orgelementid, p_salarydate, [error], debug, connectionStringName)

      End Function

      ''' <summary>
      ''' Transaction overload. It forwards Nothing as the connection string name, so the default
      ''' connection name from ConfigManager is used.
      ''' </summary>
      Public Shared Function pr_s_getSalaryJournalDeductions(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_salarydate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

         Return pr_s_getSalaryJournalDeductions(transaction, return_value, p_orgelementid, p_salarydate, [error], debug, Nothing)

      End Function

#End Region
         
End Class
