' Wraps stored procedures as shared functions. Each one builds a command, binds typed parameters,
' runs it into a DataSet and copies output values back through ByRef arguments. For each
' procedure, shorter overloads fill in Nothing for the transaction, the connection string name or
' both, then forward to the longest overload, which does all the work. That overload picks a
' Database from the given name or the configured default and adds parameters in a fixed order,
' sending any Nullable or string argument without a value as DBNull. It then executes with or
' without the caller's transaction and reads back @RETURN_VALUE and, where bound, @error. The
' Finally block closes the connection only when no transaction was passed, because a transaction's
' connection stays with the caller.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.VisualBasic

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_b_CashBook with an optional as-on date and returns every result set the procedure
    ''' produces. Callers pass the transaction and connection string name directly; Nothing for
    ''' either gives the non-transactional path or the configured default connection.
    ''' </summary>
    Public Shared Function pr_b_CashBook _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_asondate As Nullable(Of DateTime), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Dim db As Database
        ' A null or empty name falls back to ConfigManager.ConnectionStringName, so "" behaves
        ' exactly like Nothing; any other text must name a configured connection string.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets the command type to stored procedure, so the parameters added
        ' below are matched to the procedure by their names, and each name must match the
        ' procedure's own parameter name.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_CashBook")

        ' A ReturnValue parameter receives the procedure's RETURN code; the value that counts is
        ' the one read back after execution, not the return_value passed in.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Is Nothing on a Nullable tests for no value, and the comparison with False turns it into
        ' "has a value". For example, p_asondate = Nothing binds DBNull, while a set date binds
        ' that DateTime.
        If p_asondate Is Nothing _
            = False Then
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current text is sent in, and the procedure may
        ' replace it with a message.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a nonzero Size before execution, and 4000 also
        ' caps how many characters of the returned message reach the caller.
        command.Parameters("@error").Size = 4000

        ' @debug follows the same rule as the other inputs: a Boolean when set, DBNull when the
        ' Nullable is empty.
        If debug Is Nothing _
            = False Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' ConfigManager.CommandTimeOut applies to every full overload in this file alike; it
            ' is the DbCommand timeout in seconds, not the connection timeout.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ReturnDataSet As DataSet
            ' Without a transaction the Database supplies and opens a connection itself. With one,
            ' the command runs on the transaction's connection and becomes part of its unit of
            ' work, so a later rollback by the caller also undoes this call.
            If transaction Is Nothing Then
                ReturnDataSet = db.ExecuteDataSet(command)
            Else
                ReturnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Return and output values are read only after ExecuteDataSet has consumed all result
            ' sets, which is when the provider has filled them. A DBNull here leaves the caller's
            ' ByRef value as it was instead of clearing it.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                ' The Object from GetParameterValue is converted implicitly to Nullable(Of Int32);
                ' for example, a procedure ending with RETURN 0 sets return_value to 0.
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' If @error comes back DBNull, [error] keeps whatever string the caller passed in, so
            ' callers should not treat a leftover value as a new message.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return ReturnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call obtained is closed. When a transaction was passed, its
            ' connection belongs to the caller, who must commit or roll back and close it. The
            ' check runs on success and on exception alike.
            If transaction Is Nothing Then
                ' The command may have no connection if execution failed before one was attached,
                ' so Connection is tested for Nothing before its State is read.
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience overload with the default connection and no transaction; it forwards every
    ''' argument unchanged to the full overload.
    ''' </summary>
    Public Shared Function pr_b_CategorySave _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_codeid As Nullable(Of Int32), _
    ByVal p_description As String, _
    ByVal p_ismessers As Nullable(Of Boolean), _
    ByVal p_enteredby As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_CategorySave(Nothing, return_value, p_codeid, p_description, p_ismessers, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overload for a named connection string without a transaction; an empty name still falls back
    ''' to the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_b_CategorySave _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_codeid As Nullable(Of Int32), _
    ByVal p_description As String, _
    ByVal p_ismessers As Nullable(Of Boolean), _
    ByVal p_enteredby As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Return pr_b_CategorySave(Nothing, return_value, p_codeid, p_description, p_ismessers, p_enteredby, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload that runs inside the caller's transaction and passes Nothing as the connection
    ''' string name, so the Database object comes from the configured default.
    ''' </summary>
    Public Shared Function pr_b_CategorySave _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_codeid As Nullable(Of Int32), _
    ByVal p_description As String, _
    ByVal p_ismessers As Nullable(Of Boolean), _
    ByVal p_enteredby As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_CategorySave(transaction, return_value, p_codeid, p_description, p_ismessers, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Does the work for all four pr_b_CategorySave overloads. It binds code id, description,
    ''' IsMessers flag and entered-by, runs the procedure, and returns its result sets with
    ''' return_value and [error] updated from the output parameters.
    ''' </summary>
    Public Shared Function pr_b_CategorySave _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_codeid As Nullable(Of Int32), _
    ByVal p_description As String, _
    ByVal p_ismessers As Nullable(Of Boolean), _
    ByVal p_enteredby As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Dim db As Database
        ' Same fallback as pr_b_CashBook: Nothing or "" selects
        ' ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_CategorySave")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, p_codeid = 5 binds @p_CodeId = 5, and p_codeid = Nothing binds DBNull; the
        ' procedure decides what a missing id means.
        If p_codeid Is Nothing _
            = False Then
            db.AddParameter(command, "@p_CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_codeid)
        Else
            db.AddParameter(command, "@p_CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings use a plain reference test: Nothing binds DBNull, but an empty string is still
        ' sent as an empty value, not as DBNull.
        If p_description Is Nothing _
            = False Then
            ' AnsiString maps to a non-Unicode string type on SQL Server, so characters outside
            ' the database code page may not survive the round trip.
            db.AddParameter(command, "@p_Description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_description)
        Else
            db.AddParameter(command, "@p_Description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch, so the limit holds whether text or DBNull was bound; a
        ' description longer than 75 characters is cut to that length when sent.
        command.Parameters("@p_Description").Size = 75
        If p_ismessers Is Nothing _
            = False Then
            db.AddParameter(command, "@p_IsMessers", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ismessers)
        Else
            db.AddParameter(command, "@p_IsMessers", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby Is Nothing _
            = False Then
            db.AddParameter(command, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same 4000-character InputOutput @error contract as pr_b_CashBook, read back after
        ' execution only when not DBNull.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing _
            = False Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout is set inside the Try, so a failure here still reaches the Finally block
            ' that closes a connection this call owns.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ReturnDataSet As DataSet
            If transaction Is Nothing Then
                ReturnDataSet = db.ExecuteDataSet(command)
            Else
                ReturnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return ReturnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' A connection that came with the caller's transaction is left open here; this method
            ' closes only a connection it obtained itself.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience overload for pr_b_ChequePrint with the default connection and no transaction.
    ''' </summary>
    Public Shared Function pr_b_ChequePrint _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_formatid As Nullable(Of Int32), _
    ByVal p_accountid As Nullable(Of Int32), _
    ByVal p_chequefrom As Nullable(Of Int32), _
    ByVal p_chequeto As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_ChequePrint(Nothing, return_value, p_formatid, p_accountid, p_chequefrom, p_chequeto, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overload for a named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_b_ChequePrint _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_formatid As Nullable(Of Int32), _
    ByVal p_accountid As Nullable(Of Int32), _
    ByVal p_chequefrom As Nullable(Of Int32), _
    ByVal p_chequeto As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Return pr_b_ChequePrint(Nothing, return_value, p_formatid, p_accountid, p_chequefrom, p_chequeto, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload that runs inside the caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function pr_b_ChequePrint _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_formatid As Nullable(Of Int32), _
    ByVal p_accountid As Nullable(Of Int32), _
    ByVal p_chequefrom As Nullable(Of Int32), _
    ByVal p_chequeto As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_ChequePrint(transaction, return_value, p_formatid, p_accountid, p_chequefrom, p_chequeto, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_ChequePrint. It binds format id, account id and a from/to cheque
    ''' range as Int32 values and passes the range through unchanged; the method itself does not
    ''' compare the two bounds.
    ''' </summary>
    Public Shared Function pr_b_ChequePrint _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal p_formatid As Nullable(Of Int32), _
    ByVal p_accountid As Nullable(Of Int32), _
    ByVal p_chequefrom As Nullable(Of Int32), _
    ByVal p_chequeto As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_ChequePrint")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each of the four inputs is bound independently, so any subset can be DBNull. For
        ' example, p_chequefrom = 100 with p_chequeto = Nothing sends 100 and DBNull.
        If p_formatid Is Nothing _
            = False Then
            db.AddParameter(command, "@p_formatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_formatid)
        Else
            db.AddParameter(command, "@p_formatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid Is Nothing _
            = False Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_chequefrom Is Nothing _
            = False Then
            db.AddParameter(command, "@p_chequeFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequefrom)
        Else
            db.AddParameter(command, "@p_chequeFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_chequeto Is Nothing _
            = False Then
            db.AddParameter(command, "@p_chequeTo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequeto)
        Else
            db.AddParameter(command, "@p_chequeTo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is bound after the four inputs and before @debug, the same order as in the other
        ' procedures that take these two parameters.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug Is Nothing _
            = False Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ReturnDataSet As DataSet
            ' The same DbCommand object is used on both branches, so the return and output
            ' parameters are read the same way afterwards.
            If transaction Is Nothing Then
                ReturnDataSet = db.ExecuteDataSet(command)
            Else
                ReturnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied before the result is returned, so the caller sees both
            ' together once the call returns.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return ReturnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience overload for pr_b_Code_select with the default connection and no transaction.
    ''' </summary>
    Public Shared Function pr_b_Code_select _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String _
) As DataSet

        Return pr_b_Code_select(Nothing, return_value, codeid, select_criteria, Nothing)

    End Function

    ''' <summary>
    ''' Overload for a named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_b_Code_select _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String, _
    ByVal connectionStringName As String _
) As DataSet

        Return pr_b_Code_select(Nothing, return_value, codeid, select_criteria, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload that joins the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_b_Code_select _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String _
) As DataSet

        Return pr_b_Code_select(transaction, return_value, codeid, select_criteria, Nothing)

    End Function

    Public Shared Function pr_b_Code_select _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String, _
    ByVal connectionStringName As String _
) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_Code_select")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter name here is @CodeId without the p_ prefix used by pr_b_CategorySave, so
        ' names cannot be copied between wrappers without checking the procedure.
        If codeid Is Nothing _
            = False Then
            db.AddParameter(command, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, codeid)
        Else
            db.AddParameter(command, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' select_criteria is passed to the procedure as text; this method does not build or check
        ' it.
        If select_criteria Is Nothing _
            = False Then
            db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, select_criteria)
        Else
            db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Set after either branch; criteria longer than 1000 characters are cut when sent, which
        ' can change what the procedure receives.
        command.Parameters("@select_criteria").Size = 1000

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ReturnDataSet As DataSet
            If transaction Is Nothing Then
                ReturnDataSet = db.ExecuteDataSet(command)
            Else
                ReturnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' With no @error, a failure inside the procedure shows up here only through the return
            ' code or an exception from ExecuteDataSet.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            Return ReturnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: only a connection obtained without a transaction is closed.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Same parameters and flow as pr_b_Code_select, but it runs the separate procedure
    ''' pr_b_Code_select1.
    ''' </summary>
    Public Shared Function pr_b_Code_select1 _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String _
) As DataSet

        Return pr_b_Code_select1(Nothing, return_value, codeid, select_criteria, Nothing)

    End Function

    ''' <summary>
    ''' Overload for a named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_b_Code_select1 _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String, _
    ByVal connectionStringName As String _
) As DataSet

        Return pr_b_Code_select1(Nothing, return_value, codeid, select_criteria, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload that joins the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_b_Code_select1 _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String _
) As DataSet

        Return pr_b_Code_select1(transaction, return_value, codeid, select_criteria, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_Code_select1; its binding, execution and cleanup match
    ''' pr_b_Code_select step for step, and only the procedure name differs.
    ''' </summary>
    Public Shared Function pr_b_Code_select1 _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal codeid As Nullable(Of Int32), _
    ByVal select_criteria As String, _
    ByVal connectionStringName As String _
) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is the only difference from pr_b_Code_select, so a change to
        ' parameters in one wrapper must be made in the other by hand.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_Code_select1")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If codeid Is Nothing _
            = False Then
            db.AddParameter(command, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, codeid)
        Else
            db.AddParameter(command, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If select_criteria Is Nothing _
            = False Then
            db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, select_criteria)
        Else
            db.AddParameter(command, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same 1000-character limit on the criteria as pr_b_Code_select.
        command.Parameters("@select_criteria").Size = 1000

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ReturnDataSet As DataSet
            If transaction Is Nothing Then
                ReturnDataSet = db.ExecuteDataSet(command)
            Else
                ReturnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            Return ReturnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction passed by the caller keeps its connection open after this call, for
            ' the caller to finish.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' ddponumbersid is a String while the other ids are Nullable(Of Int32). This overload passes
    ''' Nothing for both the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_b_DDPOPrintSetting _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddponumbersid As String, _
    ByVal isdd As Nullable(Of Int32), _
    ByVal p_passbookformatid As Nullable(Of Int32), _
    ByVal demanddraftid As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_DDPOPrintSetting(Nothing, return_value, ddponumbersid, isdd, p_passbookformatid, demanddraftid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overload for a named connection string; it passes Nothing as the transaction.
    ''' </summary>
    Public Shared Function pr_b_DDPOPrintSetting _
( _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddponumbersid As String, _
    ByVal isdd As Nullable(Of Int32), _
    ByVal p_passbookformatid As Nullable(Of Int32), _
    ByVal demanddraftid As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String _
) As DataSet

        Return pr_b_DDPOPrintSetting(Nothing, return_value, ddponumbersid, isdd, p_passbookformatid, demanddraftid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload taking the caller's transaction; it passes Nothing as the connection string name.
    ''' </summary>
    Public Shared Function pr_b_DDPOPrintSetting _
( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Int32), _
    ByVal ddponumbersid As String, _
    ByVal isdd As Nullable(Of Int32), _
    ByVal p_passbookformatid As Nullable(Of Int32), _
    ByVal demanddraftid As Nullable(Of Int32), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean) _
) As DataSet

        Return pr_b_DDPOPrintSetting(transaction, return_value, ddponumbersid, isdd, p_passbookformatid, demanddraftid, [error], debug, Nothing)

    End Function

End Class
