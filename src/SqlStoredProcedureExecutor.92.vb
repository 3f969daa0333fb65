' Wraps a set of stored procedures that share one calling pattern. Each takes a digit string, a
' nullable debug flag and two in-out strings, and returns a code, an output text, an error text
' and any result sets. The short overloads supply a null transaction and/or a null connection name
' and forward to the seven-argument form. That form picks the database, builds the parameters,
' runs the procedure inside or outside the caller's transaction, copies non-NULL outputs back into
' the ByRef arguments, and closes the connection only for calls made without a transaction.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_g_toWordsCrores"

    ''' <summary>
    ''' Runs pr_g_toWordsCrores and returns whatever result sets it produces as a DataSet.
    ''' return_value, p_out_rupeesincrores and [error] are ByRef so the procedure's outputs land
    ''' back in the caller's variables. Pass a transaction to enlist the call in it, or Nothing to
    ''' run on a connection the Database object manages.
    ''' </summary>
    Public Shared Function pr_g_toWordsCrores(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesincrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A Nothing name and an empty name both fall back to ConfigManager.ConnectionStringName,
        ' so callers can pass either to mean "use the default".
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_toWordsCrores")

        ' With ReturnValue direction the provider does not send return_value to the server. The
        ' argument only creates a typed slot that the procedure's RETURN code fills after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing string is mapped to DBNull so the procedure receives SQL NULL rather than a
        ' parameter that has no value at all.
        If (p_rupeesindigits IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size limits what is sent. A digit string such as "1234567890" (10 characters) goes
        ' through whole, while an 11-character string would reach the procedure cut to its first
        ' 10.
        dbCommand.Parameters("@p_rupeesInDigits").Size = 10

        ' InputOutput sends the caller's current p_out_rupeesincrores in as well as receiving the
        ' result. Unlike the digits input, no Nothing-to-DBNull mapping is done here.
        db.AddParameter(dbCommand, "@p_out_rupeesInCrores", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_rupeesincrores)
        ' Output text longer than 100 characters comes back truncated to 100.
        dbCommand.Parameters("@p_out_rupeesInCrores").Size = 100

        ' @error also travels both ways and can return up to 4000 characters from the procedure.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        ' A debug flag with a value is passed through, and an empty Nullable becomes DBNull, so
        ' the procedure sees either True/False or NULL.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet

        Try
            ' Set before execution so the single command run here uses the configured timeout
            ' instead of the provider default.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction, the Database object supplies the connection itself. With one,
            ' the command runs on the transaction's connection and can see its uncommitted work.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has filled the DataSet, because output
            ' and return values arrive once the procedure's results have been consumed. Each is
            ' copied only when not DBNull, so a NULL from the procedure leaves the caller's
            ' variable holding what it had going in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 return code converts directly into the Nullable(Of Int32).
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_rupeesInCrores")) Then
                ' Implicit Object-to-String conversion of the output parameter's value.
                p_out_rupeesincrores = db.GetParameterValue(dbCommand, "@p_out_rupeesInCrores")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

        Catch ex As Exception
            ' Errors propagate to the caller. If execution itself fails, no copy-back has
            ' happened, so the ByRef arguments keep their incoming values.
            Throw ex
        Finally
            ' Closing happens only for calls made without a transaction. With a transaction, the
            ' connection belongs to the caller, who still has to commit or roll back, so it is
            ' left open for later commands on the same transaction.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        ' Reached only when execution succeeded, because any exception leaves through the Throw
        ' above, so results is always set here.
        Return results
    End Function

#End Region

#Region "pr_g_toWordsHundreds"

    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsHundreds(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinhundreds As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsHundreds(Nothing, return_value, p_rupeesindigits, p_out_rupeesinhundreds, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' No transaction, but a named connection string. Nothing or an empty name falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_g_toWordsHundreds(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinhundreds As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsHundreds(Nothing, return_value, p_rupeesindigits, p_out_rupeesinhundreds, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Enlists in the caller's transaction while using the default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsHundreds(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinhundreds As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsHundreds(transaction, return_value, p_rupeesindigits, p_out_rupeesinhundreds, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same steps as the crores wrapper, but it runs pr_g_toWordsHundreds and carries its result in
    ''' p_out_rupeesinhundreds.
    ''' </summary>
    Public Shared Function pr_g_toWordsHundreds(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinhundreds As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Database selection follows the same rule: a null or empty name means the configured
        ' default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_toWordsHundreds")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing becomes DBNull so the procedure gets SQL NULL for a missing digit string.
        If (p_rupeesindigits IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Input is capped at 10 characters, so the procedure never sees more than the first 10
        ' characters of p_rupeesindigits.
        dbCommand.Parameters("@p_rupeesInDigits").Size = 10

        ' The caller's incoming value is sent in as well as receiving the output, and a longer
        ' result is cut to 100 characters.
        db.AddParameter(dbCommand, "@p_out_rupeesInHundreds", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_rupeesinhundreds)
        dbCommand.Parameters("@p_out_rupeesInHundreds").Size = 100

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If (transaction Is Nothing) Then
                ' No transaction: the command runs on its own connection, which the finally block
                ' closes if it is still open.
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' NULL results are skipped, so a caller that wants to detect "no output" should reset
            ' p_out_rupeesinhundreds before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_rupeesInHundreds")) Then
                p_out_rupeesinhundreds = db.GetParameterValue(dbCommand, "@p_out_rupeesInHundreds")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open for the caller to finish the transaction on.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return results
    End Function

#End Region

#Region "pr_g_toWordsLakhs"

    ''' <summary>
    ''' Default connection, no transaction; forwards to the full pr_g_toWordsLakhs form.
    ''' </summary>
    Public Shared Function pr_g_toWordsLakhs(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsLakhs(Nothing, return_value, p_rupeesindigits, p_out_rupeesinlakhs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_g_toWordsLakhs(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsLakhs(Nothing, return_value, p_rupeesindigits, p_out_rupeesinlakhs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the given transaction with the default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsLakhs(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsLakhs(transaction, return_value, p_rupeesindigits, p_out_rupeesinlakhs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_g_toWordsLakhs, returning its text through p_out_rupeesinlakhs with the
    ''' same NULL and sizing rules as the other wrappers.
    ''' </summary>
    Public Shared Function pr_g_toWordsLakhs(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_toWordsLakhs")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_rupeesindigits IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Input is trimmed to 10 characters, matching the other wrappers.
        dbCommand.Parameters("@p_rupeesInDigits").Size = 10

        db.AddParameter(dbCommand, "@p_out_rupeesInLakhs", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_rupeesinlakhs)
        ' Result text is capped at 100 characters.
        dbCommand.Parameters("@p_out_rupeesInLakhs").Size = 100

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' The branch decides connection ownership: the Database object's own connection
            ' without a transaction, the transaction's connection with one.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Copied back only when non-NULL, leaving the caller's prior value otherwise.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_rupeesInLakhs")) Then
                p_out_rupeesinlakhs = db.GetParameterValue(dbCommand, "@p_out_rupeesInLakhs")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran outside a transaction.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return results
    End Function

#End Region

#Region "pr_g_toWordsOnes"

    ''' <summary>
    ''' Default connection, no transaction; forwards to the full pr_g_toWordsOnes form.
    ''' </summary>
    Public Shared Function pr_g_toWordsOnes(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinones As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsOnes(Nothing, return_value, p_rupeesindigits, p_out_rupeesinones, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_g_toWordsOnes(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinones As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsOnes(Nothing, return_value, p_rupeesindigits, p_out_rupeesinones, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsOnes(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinones As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsOnes(transaction, return_value, p_rupeesindigits, p_out_rupeesinones, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_g_toWordsOnes, with the in-out result held in p_out_rupeesinones.
    ''' </summary>
    Public Shared Function pr_g_toWordsOnes(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesinones As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_toWordsOnes")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_rupeesindigits IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_rupeesInDigits").Size = 10

        db.AddParameter(dbCommand, "@p_out_rupeesInOnes", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_rupeesinones)
        ' Unlike the other result parameters in this class, this one is capped at 10 characters,
        ' so an output such as a 12-character text would come back as its first 10.
        dbCommand.Parameters("@p_out_rupeesInOnes").Size = 10

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet

        Try
            ' The configured timeout applies to this one execution.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Copied only when the procedure set a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_rupeesInOnes")) Then
                p_out_rupeesinones = db.GetParameterValue(dbCommand, "@p_out_rupeesInOnes")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

        Catch ex As Exception
            ' Outputs are not copied back when execution fails, and the finally block still closes
            ' a connection that is not tied to a transaction.
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return results
    End Function

#End Region

#Region "pr_g_toWordsTenCrores"

    ''' <summary>
    ''' Default connection, no transaction; forwards to the full pr_g_toWordsTenCrores form.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenCrores(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintencrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsTenCrores(Nothing, return_value, p_rupeesindigits, p_out_rupeesintencrores, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenCrores(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintencrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsTenCrores(Nothing, return_value, p_rupeesindigits, p_out_rupeesintencrores, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenCrores(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintencrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsTenCrores(transaction, return_value, p_rupeesindigits, p_out_rupeesintencrores, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_g_toWordsTenCrores, returning its text through p_out_rupeesintencrores.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenCrores(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintencrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_toWordsTenCrores")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_rupeesindigits IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Input is limited to 10 characters, as in the other wrappers.
        dbCommand.Parameters("@p_rupeesInDigits").Size = 10

        db.AddParameter(dbCommand, "@p_out_rupeesInTenCrores", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_rupeesintencrores)
        ' Result text is limited to 100 characters.
        dbCommand.Parameters("@p_out_rupeesInTenCrores").Size = 100

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is read after the DataSet is filled and stays unchanged if it came
            ' back NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' A NULL output leaves p_out_rupeesintencrores with its incoming value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_rupeesInTenCrores")) Then
                p_out_rupeesintencrores = db.GetParameterValue(dbCommand, "@p_out_rupeesInTenCrores")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies: only a connection not tied to a transaction is
            ' closed here.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return results
    End Function

#End Region

#Region "pr_g_toWordsTenLakhs"

    ''' <summary>
    ''' Default connection, no transaction; forwards with Nothing for both the transaction and the
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenLakhs(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintenlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsTenLakhs(Nothing, return_value, p_rupeesindigits, p_out_rupeesintenlakhs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the name is passed on unchanged, so Nothing or an
    ''' empty name behaves like the shorter overload.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenLakhs(ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintenlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsTenLakhs(Nothing, return_value, p_rupeesindigits, p_out_rupeesintenlakhs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_g_toWordsTenLakhs(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_rupeesindigits As String, ByRef p_out_rupeesintenlakhs As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsTenLakhs(transaction, return_value, p_rupeesindigits, p_out_rupeesintenlakhs, [error], debug, Nothing)
    End Function

#End Region

End Class
