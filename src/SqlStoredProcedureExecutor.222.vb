' Runs stored procedures as shared functions that return each procedure's result sets as a
' DataSet. Each procedure has convenience overloads that fill in a Nothing transaction and/or a
' Nothing connection string name, then forward to a full overload that does the work. The full
' overload gets a Database from DatabaseFactory and builds a stored-procedure command with typed
' parameters. It then runs the command on its own connection or inside the caller's DbTransaction,
' and copies return and output values back through ByRef arguments. Apart from reading
' ConfigManager settings, the methods keep no state between calls.
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data



Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetChargeForAverageMinimumBalanceHistory
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="return_query"></param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalanceHistory(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards with transaction Nothing, so the full overload runs on a connection of its own
        ' and closes it afterwards; a Nothing or empty connectionStringName falls back to the
        ' configured default name.
        Return SqlStoredProcedureExecutor.pr_x_GetChargeForAverageMinimumBalanceHistory(Nothing, _
         return_value, _
         return_query, [error], _
         debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the call inside the caller's transaction with the default connection string name; the
    ''' caller keeps ownership of the transaction and its connection, which this path never closes.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalanceHistory(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChargeForAverageMinimumBalanceHistory(transaction, return_value, _
         return_query, [error], _
         debug, _
         Nothing)
    End Function

    Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalanceHistory(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and an empty name alike, so both select
        ' ConfigManager.ConnectionStringName; any other value must be a name that DatabaseFactory
        ' can resolve from configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        ' GetStoredProcCommand sets the command type to StoredProcedure, so the text is just the
        ' procedure name and the parameters below are bound by name rather than by position.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetChargeForAverageMinimumBalanceHistory")

        ' For a ReturnValue parameter ADO.NET ignores the value supplied here; passing
        ' return_value only fills the argument, and the real value is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @Return_Query is InputOutput, so whatever text the caller puts in return_query is sent
        ' to the procedure and may be replaced by it.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Variable-length output parameters need an explicit Size so the provider can hold the
        ' returned text; output longer than 4000 characters comes back cut to that length.
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000-character limit applies to the error text returned through @error.
        dbCommand.Parameters("@error").Size = 4000
        ' A Nothing debug is sent as DBNull.Value because ADO.NET treats a parameter whose value
        ' is Nothing as not supplied, while DBNull.Value makes the procedure receive SQL NULL.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' DbCommand.CommandTimeout is in seconds and applies only to this command; because it
            ' is set inside the Try, a failure here still reaches the Finally block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction the Database opens a connection for this command; with one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are final here because ExecuteDataSet has already read every result
            ' set. A DBNull result leaves the ByRef variable as the caller passed it; for example,
            ' if @Return_Query comes back NULL, return_query keeps the caller's original text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from GetParameterValue converts directly into the nullable
                ' Int32; the value is read a second time instead of reusing the read in the check.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The DataSet is returned from inside the Try, so the Finally block still runs before
            ' the caller receives it.
            Return dataSetValue

        Catch ex As Exception
            Throw ex
        Finally
            ' If connection is not part of a transaction then close the connection.
            If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                ' The close is skipped when a transaction was passed because that connection
                ' belongs to the caller's transaction and later commands still need it; the
                ' Nothing and State checks cover a connection that was never attached or is
                ' already closed.
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

End Class

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetChargeForMinimumBalanceProvision
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="p_accountheadid">This parameter is of type Int and direction 'Input'</param>
    ''' <param name="p_accountid">This parameter is of type Int and direction 'Input'</param>
    ''' <param name="p_fromdate">This parameter is of type Date and direction 'Input'</param>
    ''' <param name="p_todate">This parameter is of type Date and direction 'Input'</param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Shared Function pr_x_GetChargeForMinimumBalanceProvision(ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_accountid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Passes Nothing for both the transaction and the connection string name, so the call uses
        ' the default Database and a connection of its own.
        Return SqlStoredProcedureExecutor.pr_x_GetChargeForMinimumBalanceProvision(Nothing, _
         return_value, _
         p_accountheadid, p_accountid, _
         p_fromdate, _
         p_todate, _
         [error], debug, _
         Nothing)
    End Function
    ''' <summary>
    ''' Uses a connection of its own but lets the caller choose the connection string name; an empty
    ''' name behaves like Nothing.
    ''' </summary>
    Public Shared Function pr_x_GetChargeForMinimumBalanceProvision(ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_accountid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChargeForMinimumBalanceProvision(Nothing, _
         return_value, _
         p_accountheadid, p_accountid, _
         p_fromdate, _
         p_todate, _
         [error], debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction; connectionStringName Nothing selects the default
    ''' Database, and the command executes on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_GetChargeForMinimumBalanceProvision(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_accountid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChargeForMinimumBalanceProvision(transaction, return_value, _
         p_accountheadid, p_accountid, _
         p_fromdate, _
         p_todate, _
         [error], debug, _
         Nothing)
    End Function

    Public Shared Function pr_x_GetChargeForMinimumBalanceProvision(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_accountid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetChargeForMinimumBalanceProvision")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows the same pattern: a value is sent as given, and Nothing
        ' becomes DBNull.Value so the procedure sees NULL rather than a missing parameter.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate IsNot Nothing Then
            ' DbType.DateTime carries both date and time, so a time part on p_fromdate or p_todate
            ' reaches the procedure unchanged.
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure has no @Return_Query; @error is its only string output, sized on the next
        ' line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The timeout from ConfigManager is applied per command, so each call reads the
            ' current setting.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the Database neither opens nor closes a connection; the
                ' transaction's connection must already be open when this runs.
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Only @RETURN_VALUE and @error are copied back; the four filters are ByVal inputs and
            ' the caller's values are untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue

        Catch ex As Exception
            Throw ex
        Finally
            ' If connection is not part of a transaction then close the connection.
            If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                ' Only a connection this call owns is closed; inside a transaction the connection
                ' is left open for the caller.
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

End Class

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetChartOfAccountForCheque
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="p_accountid">This parameter is of type Int and direction 'Input'</param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Shared Function pr_x_GetChartOfAccountForCheque(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and no connection string name, so the default Database is
        ' used and its connection is closed after the call.
        Return SqlStoredProcedureExecutor.pr_x_GetChartOfAccountForCheque(Nothing, _
         return_value, _
         p_accountid, _
         [error], _
         debug, _
         Nothing)
    End Function
    ''' <summary>
    ''' Own connection with a caller-chosen connection string name; Nothing or an empty name falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function pr_x_GetChartOfAccountForCheque(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartOfAccountForCheque(Nothing, _
         return_value, _
         p_accountid, _
         [error], _
         debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Enlists in the caller's transaction using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetChartOfAccountForCheque(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartOfAccountForCheque(transaction, return_value, _
         p_accountid, _
         [error], _
         debug, _
         Nothing)
    End Function

    ''' <summary>
    ''' Full overload for a single optional account id; the result sets become the returned DataSet,
    ''' while return_value and [error] carry the status outputs.
    ''' </summary>
    Public Shared Function pr_x_GetChartOfAccountForCheque(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetChartOfAccountForCheque")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing p_accountid becomes SQL NULL; a value such as 7 is sent as a 32-bit integer.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] goes in as the caller's current text and comes back replaced only if the
        ' procedure returns a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' The branch picks the ExecuteDataSet overload: without a transaction the Database
            ' manages the connection, and with one the command joins the caller's unit of work.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return value leaves return_value as the caller passed it, because the
            ' assignment runs only for non-DBNull results.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue

        Catch ex As Exception
            Throw ex
        Finally
            ' If connection is not part of a transaction then close the connection.
            If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                ' Outside a transaction this releases the connection the call used; inside one the
                ' connection stays open for the caller.
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

End Class

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetChartofAccountinDormantClosing
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Shared Function pr_x_GetChartofAccountinDormantClosing(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' This procedure takes no filters; only the status parameters and the debug flag are sent.
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantClosing(Nothing, _
         return_value, _
         [error], _
         debug, _
         Nothing)
    End Function
    ''' <summary>
    ''' Own connection, caller-chosen connection string name; an empty name falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_GetChartofAccountinDormantClosing(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantClosing(Nothing, _
         return_value, _
         [error], _
         debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetChartofAccountinDormantClosing(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantClosing(transaction, return_value, _
         [error], _
         debug, _
         Nothing)
    End Function

    Public Shared Function pr_x_GetChartofAccountinDormantClosing(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetChartofAccountinDormantClosing")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is InputOutput, so the caller's text is sent in; the size set on the next line is
        ' what allows text to come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The timeout applies only to this command and is in seconds.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are read after ExecuteDataSet has consumed every result set, so their values
            ' are complete.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue

        Catch ex As Exception
            Throw ex
        Finally
            ' If connection is not part of a transaction then close the connection.
            If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                ' A connection attached to a caller's transaction is never closed here; only a
                ' connection opened for this call is.
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

End Class

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetChartofAccountinDormantTransfer
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Shared Function pr_x_GetChartofAccountinDormantTransfer(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with transaction Nothing and connection name Nothing, so the default Database
        ' runs the procedure on a connection of its own.
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantTransfer(Nothing, _
         return_value, _
         [error], _
         debug, _
         Nothing)
    End Function
    ''' <summary>
    ''' Own connection; the given connection string name is used unless it is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_x_GetChartofAccountinDormantTransfer(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantTransfer(Nothing, _
         return_value, _
         [error], _
         debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetChartofAccountinDormantTransfer(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetChartofAccountinDormantTransfer(transaction, return_value, _
         [error], _
         debug, _
         Nothing)
    End Function

    Public Shared Function pr_x_GetChartofAccountinDormantTransfer(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetChartofAccountinDormantTransfer")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' A Nothing debug becomes SQL NULL, so the procedure receives NULL for @Debug.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction the Database opens the connection; with one, the caller's
            ' connection and transaction are used as they are.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If
            ' Error text longer than 4000 characters is cut to that length by the size set above.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue

        Catch ex As Exception
            Throw ex
        Finally
            ' If connection is not part of a transaction then close the connection.
            If transaction Is Nothing AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                ' The connection is closed only when no transaction was supplied and it is still
                ' open.
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

End Class

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' This function executes the stored procedure pr_x_GetCheckLedgerAgentClientDataExistOrNot
    ''' </summary>
    ''' <param name="return_value">This parameter is of type int32 and direction 'ReturnValue'</param>
    ''' <param name="p_agentaccountid">This parameter is of type Int and direction 'Input'</param>
    ''' <param name="p_transactiondate">This parameter is of type Date and direction 'Input'</param>
    ''' <param name="p_transactionnumber">This parameter is of type Int and direction 'Input'</param>
    ''' <param name="error">This parameter is of type string and direction 'InputOutput'</param>
    ''' <param name="debug"></param>
    Public Shared Function pr_x_GetCheckLedgerAgentClientDataExistOrNot(ByRef return_value As Int32?, ByVal p_agentaccountid As Int32?, ByVal p_transactiondate As DateTime?, ByVal p_transactionnumber As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with transaction Nothing and connection name Nothing to the overload that also
        ' takes a transaction and a connectionStringName, passing the agent account id,
        ' transaction date and transaction number through unchanged.
        Return SqlStoredProcedureExecutor.pr_x_GetCheckLedgerAgentClientDataExistOrNot(Nothing, _
         return_value, _
         p_agentaccountid, p_transactiondate, p_transactionnumber, _
         [error], _
         debug, _
         Nothing)
    End Function
    ''' <summary>
    ''' Uses a connection of its own with a caller-chosen connection string name; Nothing or an
    ''' empty name falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_GetCheckLedgerAgentClientDataExistOrNot(ByRef return_value As Int32?, ByVal p_agentaccountid As Int32?, ByVal p_transactiondate As DateTime?, ByVal p_transactionnumber As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetCheckLedgerAgentClientDataExistOrNot(Nothing, _
         return_value, _
         p_agentaccountid, p_transactiondate, p_transactionnumber, _
         [error], _
         debug, _
         connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction; connectionStringName Nothing selects the default
    ''' Database.
    ''' </summary>
    Public Shared Function pr_x_GetCheckLedgerAgentClientDataExistOrNot(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_agentaccountid As Int32?, ByVal p_transactiondate As DateTime?, ByVal p_transactionnumber As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_GetCheckLedgerAgentClientDataExistOrNot(transaction, return_value, _
         p_agentaccountid, p_transactiondate, p_transactionnumber, _
         [error], _
         debug, _
         Nothing)
    End Function

End Class
