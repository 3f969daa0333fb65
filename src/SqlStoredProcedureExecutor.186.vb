' Wraps database stored procedures in typed shared functions that return each procedure's result
' sets as a DataSet. The short overloads forward to a full overload, passing Nothing for the
' transaction and/or the connection string name. The full overload picks a database, binds each
' argument to a parameter (DBNull.Value when the argument has no value) and runs the command,
' inside the caller's transaction if one is given. After execution it copies the return value and
' output parameters back through the ByRef arguments. It closes the command's connection only when
' it opened that connection itself, that is, when no transaction was passed.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_s_SB_getRelief, optionally inside a transaction. The result rows come back as the
    ''' DataSet, and the return code and total row count come back through return_value and
    ''' p_out_totalrowcount.
    ''' </summary>
    Public Shared Function pr_s_SB_getRelief(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_description As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Retrieving Connection string.
        Dim db As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so every
        ' overload that passes Nothing uses that configured default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Creating Stored Procedure Command object.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_SB_getRelief")

        ' For a ReturnValue parameter the supplied value is not sent. The parameter only carries
        ' the procedure's RETURN code back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string is sent as DBNull.Value, so the procedure receives SQL NULL rather than
        ' an empty string.
        If (Not p_description Is Nothing) Then
            db.AddParameter(cmd, "@p_description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_description)
        Else
            db.AddParameter(cmd, "@p_description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The declared length of the description parameter is 50 characters, matching what is
        ' bound above.
        cmd.Parameters("@p_description").Size = 50

        ' A nullable Integer without a value becomes SQL NULL, the same way Nothing strings are
        ' handled.
        If (p_rowcount.HasValue) Then
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The total row count is bound as InputOutput, so the caller's current value is sent in
        ' and may be replaced by the procedure's value.
        db.AddParameter(cmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Criteria text is declared with a length of 1000 characters.
        cmd.Parameters("@p_criteria").Size = 1000

        ' The debug flag follows the same rule: no value means SQL NULL.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Executing the SQL statement and Retrieve values from returned Parameters.
        Try
            ' The timeout comes from ConfigManager for every call, whatever connection string name
            ' was passed.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet

            ' With no transaction, the Database object supplies the connection. Otherwise the
            ' command joins the caller's transaction and its connection.
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The output is copied back only when it is not DBNull, so the caller's variable keeps
            ' its prior value on NULL. For example, a p_out_totalrowcount of 5 stays 5 if the
            ' procedure leaves the output NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' GetParameterValue returns Object, which is assigned to the nullable Integer through
            ' Visual Basic's implicit conversion.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(cmd, "@p_out_totalRowCount")
            End If

            Return retVal
        Catch e As Exception
            Throw e
        Finally
            ' Closing only when no transaction was given leaves a transaction's connection open
            ' for later commands in the same transaction. The caller still owns committing or
            ' rolling it back.
            If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest form: uses the default connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_s_SB_getTaxRate(ByRef return_value As Integer?, ByVal p_taxrate As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_SB_getTaxRate(Nothing, return_value, p_taxrate, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection string but no transaction; an empty name still falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_s_SB_getTaxRate(ByRef return_value As Integer?, ByVal p_taxrate As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Return pr_s_SB_getTaxRate(Nothing, return_value, p_taxrate, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the given transaction using the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_SB_getTaxRate(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_taxrate As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_SB_getTaxRate(transaction, return_value, p_taxrate, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_s_SB_getTaxRate, filtered by an optional tax rate, row count and criteria. It fills
    ''' the DataSet, return_value and p_out_totalrowcount the same way as the relief lookup.
    ''' </summary>
    Public Shared Function pr_s_SB_getTaxRate(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_taxrate As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Retrieving Connection string.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Creating Stored Procedure Command object.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_SB_getTaxRate")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing tax rate is sent as NULL; what the procedure does with a NULL filter is
        ' decided in the procedure.
        If (p_taxrate.HasValue) Then
            db.AddParameter(cmd, "@p_TaxRate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_taxrate)
        Else
            db.AddParameter(cmd, "@p_TaxRate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_rowcount.HasValue) Then
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput: the caller's current row count goes in and the procedure's count may
        ' replace it afterwards.
        db.AddParameter(cmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        cmd.Parameters("@p_criteria").Size = 1000

        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Executing the SQL statement and Retrieve values from returned Parameters.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet

            ' The transaction choice decides who owns the connection; the Finally block below
            ' relies on this same test.
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' A NULL return code leaves return_value as the caller passed it in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' The total row count is copied back only when the procedure set a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(cmd, "@p_out_totalRowCount")
            End If

            Return retVal
        Catch e As Exception
            Throw e
        Finally
            ' This runs on success and after an exception alike, so a connection opened without a
            ' transaction is not left open.
            If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Calculates relief for one employee as of a date. The total comes back in p_out_totalrelif,
    ''' and any message in [error], through ByRef arguments.
    ''' </summary>
    Public Shared Function pr_s_calculateRelief(ByRef return_value As Integer?, ByVal p_witheffectfrom As DateTime?, ByVal p_employeeid As Integer?, ByVal p_typeofrelief As String, ByRef p_out_totalrelif As Decimal?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_calculateRelief(Nothing, return_value, p_witheffectfrom, p_employeeid, p_typeofrelief, p_out_totalrelif, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_calculateRelief(ByRef return_value As Integer?, ByVal p_witheffectfrom As DateTime?, ByVal p_employeeid As Integer?, ByVal p_typeofrelief As String, ByRef p_out_totalrelif As Decimal?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Return pr_s_calculateRelief(Nothing, return_value, p_witheffectfrom, p_employeeid, p_typeofrelief, p_out_totalrelif, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form that uses the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_calculateRelief(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_witheffectfrom As DateTime?, ByVal p_employeeid As Integer?, ByVal p_typeofrelief As String, ByRef p_out_totalrelif As Decimal?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_calculateRelief(transaction, return_value, p_witheffectfrom, p_employeeid, p_typeofrelief, p_out_totalrelif, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_s_calculateRelief: binds date, employee, relief type, the two
    ''' InputOutput values and debug, then executes. It copies the return code, total relief and
    ''' error text back when they are not NULL.
    ''' </summary>
    Public Shared Function pr_s_calculateRelief(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_witheffectfrom As DateTime?, ByVal p_employeeid As Integer?, ByVal p_typeofrelief As String, ByRef p_out_totalrelif As Decimal?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Retrieving Connection string.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Creating Stored Procedure Command object.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_calculateRelief")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing effective date is sent as SQL NULL rather than a default DateTime.
        If (p_witheffectfrom.HasValue) Then
            db.AddParameter(cmd, "@p_withEffectFrom", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_witheffectfrom)
        Else
            db.AddParameter(cmd, "@p_withEffectFrom", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_employeeid.HasValue) Then
            db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The relief type is a string; Nothing maps to NULL.
        If (Not p_typeofrelief Is Nothing) Then
            db.AddParameter(cmd, "@p_typeOfRelief", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_typeofrelief)
        Else
            db.AddParameter(cmd, "@p_typeOfRelief", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The relief type parameter is declared one character long, so the value is expected to be
        ' a single-character code.
        cmd.Parameters("@p_typeOfRelief").Size = 1

        ' DbType.Currency carries the Decimal total in both directions; the caller's value is sent
        ' in first.
        db.AddParameter(cmd, "@p_out_totalRelif", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrelif)

        ' [error] is InputOutput, so whatever text the caller holds is sent to the procedure along
        ' with the other inputs.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' An output string needs a size to receive its value; here it allows up to 4000 characters
        ' back.
        cmd.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Executing the SQL statement and Retrieve values from returned Parameters.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet

            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code is read only after ExecuteDataSet has finished, once output values
            ' are available.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL total leaves p_out_totalrelif unchanged, so callers should not assume it was
            ' reset.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_totalRelif")) Then
                p_out_totalrelif = db.GetParameterValue(cmd, "@p_out_totalRelif")
            End If

            ' Error text is copied back only when not NULL, so an earlier message in the caller's
            ' variable survives a NULL output.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retVal
        Catch e As Exception
            Throw e
        Finally
            ' The same close rule applies as in the other procedures: only without a transaction,
            ' and only if the connection is open.
            If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lists all allowance and deduction records with no filter arguments; only the return code and
    ''' error text come back besides the DataSet.
    ''' </summary>
    Public Shared Function pr_s_getAllAllowanceDeduction(ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllAllowanceDeduction(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getAllAllowanceDeduction(ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Return pr_s_getAllAllowanceDeduction(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_s_getAllAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllAllowanceDeduction(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_s_getAllAllowanceDeduction: it binds only the return value, [error] and
    ''' debug, then executes and copies outputs back.
    ''' </summary>
    Public Shared Function pr_s_getAllAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Retrieving Connection string.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Creating Stored Procedure Command object.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getAllAllowanceDeduction")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' [error] goes in with the caller's current text and may be replaced by the procedure's
        ' message.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        cmd.Parameters("@error").Size = 4000

        ' This procedure's flag is bound as @Debug; the name here must match the procedure's
        ' declared parameter.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Executing the SQL statement and Retrieve values from returned Parameters.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet

            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' A NULL return leaves the caller's return_value as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' The procedure's error text is copied out only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retVal
        Catch e As Exception
            Throw e
        Finally
            ' The connection is left open when a transaction was passed, because it belongs to
            ' that transaction.
            If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lists employees for one organisation element id, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_s_getAllEmployeeByOrgElement(ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllEmployeeByOrgElement(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getAllEmployeeByOrgElement(ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Return pr_s_getAllEmployeeByOrgElement(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_s_getAllEmployeeByOrgElement(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllEmployeeByOrgElement(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_s_getAllEmployeeByOrgElement: it sends the element id (or NULL),
    ''' [error] and debug, then fills the DataSet and the ByRef outputs.
    ''' </summary>
    Public Shared Function pr_s_getAllEmployeeByOrgElement(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Retrieving Connection string.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Creating Stored Procedure Command object.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_getAllEmployeeByOrgElement")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing organisation element id is sent as SQL NULL instead of zero.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error parameter is InputOutput with a 4000-character size, as in the other
        ' procedures.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        cmd.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Executing the SQL statement and Retrieve values from returned Parameters.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet

            ' Executes outside or inside the caller's transaction, depending on whether one was
            ' passed.
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' [error] keeps its incoming value when the procedure returns NULL for it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retVal
        Catch e As Exception
            Throw e
        Finally
            ' Only a connection used without a transaction is closed here.
            If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lists allowances and deductions using the default connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_s_getAllowDeducList(ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllowDeducList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the given connection string name without a transaction; an empty name falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_s_getAllowDeducList(ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Return pr_s_getAllowDeducList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name, forwarding
    ''' Nothing as the name.
    ''' </summary>
    Public Shared Function pr_s_getAllowDeducList(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

        Return pr_s_getAllowDeducList(transaction, return_value, [error], debug, Nothing)
    End Function

End Class
