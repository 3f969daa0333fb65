' Runs named SQL Server stored procedures through the Enterprise Library Database abstraction and
' hands each result set back as a DataSet. Every procedure wrapper follows the same sequence. It
' picks the connection string, builds a stored-procedure command, and adds a return-value
' parameter, any typed inputs, an InputOutput @error text and an optional @debug flag. It then
' executes the command inside or outside a caller's transaction, copies the return code and @error
' text back through ByRef arguments, and closes the connection only if it opened that connection
' itself. The shorter overloads supply Nothing for the transaction, the connection-string name, or
' both, and delegate to the longest overload, which does the work.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
#Region "Methods"

#Region "pr_sh_GetCaste"
    ''' <Summary>
    ''' Gets the caste list.
    ''' </Summary>
    ''' <param name="transaction">Represents a Transact-SQL transaction to be made in a SQL Server database. This transaction can be rolled back or committed from SqlTransaction object in BankBuisiness class.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_sh_GetCaste(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A Nothing or empty connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Any other value is passed to
        ' DatabaseFactory.CreateDatabase as the name of a configured connection, so a name that is
        ' not configured fails here, before any command is built.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets CommandType to StoredProcedure, so the text must be exactly
        ' the procedure name and each parameter added below binds to that procedure's parameter of
        ' the same name.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetCaste")
        ' Because the direction is ReturnValue, the incoming return_value only seeds the
        ' parameter. The integer the procedure returns replaces it after execution. Callers read
        ' return_value afterwards rather than passing anything meaningful in.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error travels both ways: the caller's current text goes in, and whatever the procedure
        ' leaves in it comes back out through the ByRef [error] argument.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size must be fixed for a variable-length output parameter. Without it, the returned text
        ' would be limited to the length of the text sent in, so an empty string sent in could
        ' bring nothing back. 4000 caps the returned text at 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' A debug value that has a value is sent as a bit, so True becomes 1. A debug value of
        ' Nothing is sent as DBNull, so the procedure receives an explicit SQL NULL rather than
        ' omitting the parameter.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Every parameter is built before the Try, so a failure while creating the Database or the
        ' command happens before any connection exists and the Finally block does not run for it.
        Try
            ' CommandTimeout is in seconds. With a configured value of 30, a procedure still
            ' running after 30 seconds is cancelled and raises an exception. A value of 0 lets the
            ' call wait without limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, ExecuteDataSet obtains and manages its own connection. With a
            ' transaction, the command runs on that transaction's connection, so its reads and
            ' writes take part in work the caller will later commit or roll back.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are only populated once every result set has been consumed.
            ' Reading them after ExecuteDataSet has filled the DataSet guarantees they are
            ' available.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The boxed Int32 from the parameter unboxes directly into Nullable(Of Integer).
                ' When the value is DBNull, this assignment is skipped and return_value keeps
                ' whatever the caller passed in.
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' If the procedure leaves @error as NULL, the caller's original [error] text is kept
            ' unchanged rather than being replaced with Nothing.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            ' The DataSet holds one table per result set the procedure produced. It may contain no
            ' tables if the procedure selects nothing.
            Return ds
        Catch ex As System.Exception
            ' Any failure skips the ByRef assignments above, so after an exception return_value
            ' and [error] still hold the values the caller passed in.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. When a transaction was
            ' passed, the connection belongs to that transaction, and closing it would break the
            ' caller's later commands and its commit or rollback.
            If (transaction Is Nothing) Then
                ' The command's Connection may be Nothing or already closed after execution, so
                ' both checks guard the Close call from acting on a connection that is absent or
                ' already shut.
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetClassWiseDetailsReport"
    ''' <summary>
    ''' These four overloads form a chain: each shorter form substitutes a typed Nothing for the
    ''' missing transaction and/or connection-string name. The typed Nothing makes clear which
    ''' overload is meant, and every call ends in the six-argument version below.
    ''' </summary>
    Public Shared Function pr_sh_GetClassWiseDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_class As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetClassWiseDetailsReport(CType(Nothing, DbTransaction), return_value, p_class, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetClassWiseDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_class As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetClassWiseDetailsReport(CType(Nothing, DbTransaction), return_value, p_class, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_sh_GetClassWiseDetailsReport(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_class As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetClassWiseDetailsReport(transaction, return_value, p_class, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetClassWiseDetailsReport(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_class As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetClassWiseDetailsReport")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A p_class of 5 is sent as 5. A p_class of Nothing is sent as SQL NULL, and the procedure
        ' decides what a NULL class filter means.
        If (p_class.HasValue) Then
            db.AddParameter(dbCommand, "@p_class", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_class)
        Else
            db.AddParameter(dbCommand, "@p_class", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' As in every wrapper here, @error is added after the procedure-specific inputs and before
        ' @debug, with the same 4000-character output size.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The same ownership rule applies: only a connection opened without a caller's
            ' transaction is closed here.
            If (transaction Is Nothing) Then
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetCompanyProfile"
    Public Shared Function pr_sh_GetCompanyProfile(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetCompanyProfile(CType(Nothing, DbTransaction), return_value, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetCompanyProfile(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetCompanyProfile(CType(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_sh_GetCompanyProfile(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetCompanyProfile(transaction, return_value, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetCompanyProfile(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetCompanyProfile")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetDividend"
    ''' <summary>
    ''' These four overloads accept a start date, an end date and a whole-number dividend
    ''' percentage, and pass them unchanged down the chain to the eight-argument version.
    ''' </summary>
    Public Shared Function pr_sh_GetDividend(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividend(CType(Nothing, DbTransaction), return_value, p_startdate, p_enddate, p_dividendpercentage, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividend(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetDividend(CType(Nothing, DbTransaction), return_value, p_startdate, p_enddate, p_dividendpercentage, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_sh_GetDividend(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividend(transaction, return_value, p_startdate, p_enddate, p_dividendpercentage, [error], debug, CType(Nothing, String))
    End Function
    ''' <summary>
    ''' The three inputs are each sent as SQL NULL when they have no value, so callers can leave any
    ''' of them open and let the procedure apply its own handling.
    ''' </summary>
    Public Shared Function pr_sh_GetDividend(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetDividend")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' DbType.DateTime maps to the SQL datetime type, whose range begins in the year 1753. A
        ' date earlier than that, such as Date.MinValue, is rejected when the command executes
        ' rather than being sent.
        If (p_startdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The end date is handled independently of the start date: either one, both or neither may
        ' be NULL. The code does not check that the start date comes before the end date.
        If (p_enddate.HasValue) Then
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The percentage is an Int32, so only whole numbers travel. A caller holding 12.5 must
        ' round or truncate before calling, and 12 arrives at the procedure as 12.
        If (p_dividendpercentage.HasValue) Then
            db.AddParameter(dbCommand, "@p_dividendPercentage", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_dividendpercentage)
        Else
            db.AddParameter(dbCommand, "@p_dividendPercentage", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is added after all three dividend inputs, keeping the parameter list consistent
        ' with the other wrappers.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The same configured timeout applies here as in every other wrapper in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetDividendCalculationMethod"
    ''' <summary>
    ''' Like the company-profile wrapper, this one has no procedure-specific inputs. All four
    ''' overloads differ only in whether a transaction and connection name are supplied.
    ''' </summary>
    Public Shared Function pr_sh_GetDividendCalculationMethod(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendCalculationMethod(CType(Nothing, DbTransaction), return_value, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividendCalculationMethod(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetDividendCalculationMethod(CType(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_sh_GetDividendCalculationMethod(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendCalculationMethod(transaction, return_value, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividendCalculationMethod(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetDividendCalculationMethod")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetDividendPaid"
    Public Shared Function pr_sh_GetDividendPaid(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendPaid(CType(Nothing, DbTransaction), return_value, p_financialyearid, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividendPaid(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetDividendPaid(CType(Nothing, DbTransaction), return_value, p_financialyearid, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_sh_GetDividendPaid(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendPaid(transaction, return_value, p_financialyearid, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividendPaid(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetDividendPaid")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A p_financialyearid of Nothing becomes SQL NULL. Any integer, including 0 or a negative
        ' number, is forwarded as is, since no range check is made here.
        If (p_financialyearid.HasValue) Then
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Execution, output copying and connection cleanup match the other wrappers exactly, so
        ' changes to that shared sequence need to be repeated in each one.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not (dbCommand.Connection) Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region
#Region "pr_sh_GetDividendProRata"
    ''' <summary>
    ''' The pro-rata variant takes a start date and a percentage but no end date. These overloads
    ''' default the transaction and connection name, then delegate to the overload that accepts
    ''' both.
    ''' </summary>
    Public Shared Function pr_sh_GetDividendProRata(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendProRata(CType(Nothing, DbTransaction), return_value, p_startdate, p_dividendpercentage, [error], debug, CType(Nothing, String))
    End Function
    Public Shared Function pr_sh_GetDividendProRata(ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_sh_GetDividendProRata(CType(Nothing, DbTransaction), return_value, p_startdate, p_dividendpercentage, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This form keeps the caller's transaction, so the procedure runs on that transaction's
    ''' connection. It passes a typed Nothing for the connection name so that the default configured
    ''' connection is used.
    ''' </summary>
    Public Shared Function pr_sh_GetDividendProRata(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_dividendpercentage As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_sh_GetDividendProRata(transaction, return_value, p_startdate, p_dividendpercentage, [error], debug, CType(Nothing, String))
    End Function

#End Region


#End Region

End Class
