Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Retrive Section"

    ''' <summary>
    ''' This method gets called by various overloaded methods
    ''' It executes the stored procedure
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">This variable will contain the value returned by the procedure.</param>
    ''' <param name="p_accountheadid">Any NUMBER value.</param>
    ''' <param name="p_parentsstring">Any NVARCHAR(4000) value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getAllParentsOfAccountHead(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef p_parentsstring As String, ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getAllParentsOfAccountHead and copies the return code and @p_ParentsString
        ' back into the ByRef arguments. The DataSet holds every result set the procedure returns.
        Dim db As Database = Nothing
        ' An empty or Nothing name selects the connection string named in ConfigManager. Every
        ' shorter overload passes Nothing here, so they always use that default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names below must match those the procedure declares, including the @ prefix.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getAllParentsOfAccountHead")
        ' The value given for a ReturnValue parameter is not sent to the server. It only reserves
        ' the slot that receives the procedure's RETURN code.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull, so the procedure receives an explicit SQL
        ' NULL rather than an unset parameter.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This parameter is InputOutput, so the caller's current string is sent in as well as read
        ' back. If the procedure leaves it NULL, the caller keeps the value it passed.
        db.AddParameter(cmd, "@p_ParentsString", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_parentsstring)
        ' A variable-length output parameter needs an explicit Size so the provider knows how much
        ' to read back. A longer value comes back cut to 4000 characters.
        cmd.Parameters("@p_ParentsString").Size = 4000

        Try
            ' The timeout is set inside the Try, so the Finally still runs if reading the
            ' configured value fails.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, the library opens a connection for this call alone. With one,
            ' the command runs on the transaction's connection, which must point to the same
            ' database as db, and commit or rollback stays with the caller.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set. The provider fills these values only once the results have been fully
            ' read.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' When the procedure returns NULL, the ByRef argument is left untouched, so the
                ' caller keeps its own earlier value rather than getting Nothing. This assignment
                ' converts from Object at run time and relies on Option Strict being Off.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_ParentsString")) Then
                p_parentsstring = db.GetParameterValue(cmd, "@p_ParentsString")
            End If
            ' The Finally block below still runs before this value reaches the caller.
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' A connection belonging to the caller's transaction is never closed here, because
                ' the caller still needs it to commit or roll back. The Nothing check covers a
                ' failure that happens before any connection was attached to the command.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' This methods retrieves values from the table tbgupBankMaster based on the corresponding arguments
    ''' </summary>
    ''' <param name="return_value">Returns the status of the execution of the stored procedure.</param>
    ''' <param name="p_bankcode">Any Int32 value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_bankcode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_g_getBankBranchList(Nothing, return_value, p_bankcode, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This methods retrieves values from the table tbgupBankMaster based on the corresponding arguments
    ''' </summary>
    ''' <param name="return_value">Returns the status of the execution of the stored procedure.</param>
    ''' <param name="p_bankcode">Any Int32 value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_bankcode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs with no transaction. An empty or Nothing name also falls back to the default
        ' connection string.
        Return pr_g_getBankBranchList(Nothing, return_value, p_bankcode, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This methods retrieves values from the table tbgupBankMaster based on the corresponding arguments
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the status of the execution of the stored procedure.</param>
    ''' <param name="p_bankcode">Any Int32 value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankBranchList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_bankcode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction on the default connection string, so the transaction must
        ' have been opened against that same database.
        Return pr_g_getBankBranchList(transaction, return_value, p_bankcode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This methods retrieves values from the table tbgupBankMaster based on the corresponding arguments
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the status of the execution of the stored procedure.</param>
    ''' <param name="p_bankcode">Any Int32 value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankBranchList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_bankcode As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getBankBranchList for one bank code and copies back the return code and
        ' @error.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getBankBranchList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A bank code of Nothing reaches the procedure as NULL. What it then returns is up to the
        ' procedure.
        If p_bankcode.HasValue Then
            db.AddParameter(cmd, "@p_bankCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankcode)
        Else
            db.AddParameter(cmd, "@p_bankCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's string goes in, and any non-NULL message from the
        ' procedure replaces it, up to 4000 characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' A debug value of Nothing is sent as NULL, leaving the default to the procedure.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's string as it was, so an unchanged value does not
            ' by itself show that the procedure ran without error.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' Only a connection opened for this call is closed, as in the method above.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of organizational level Bank for pivot technique
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankVariablePivot(ByRef return_value As Nullable(Of Integer)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_g_getBankVariablePivot(Nothing, return_value, Nothing)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of organizational level Bank for pivot technique
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankVariablePivot(ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' Runs with no transaction. An empty or Nothing name falls back to the default connection
        ' string.
        Return pr_g_getBankVariablePivot(Nothing, return_value, connectionStringName)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of organizational level Bank for pivot technique
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankVariablePivot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer)) As DataSet
        ' Joins the caller's transaction on the default connection string.
        Return pr_g_getBankVariablePivot(transaction, return_value, Nothing)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of organizational level Bank for pivot technique
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBankVariablePivot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getBankVariablePivot and copies back only the return code. The pivot data
        ' comes back in the DataSet.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getBankVariablePivot")
        ' This procedure takes no inputs, so the return code is its only output besides the result
        ' sets.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' Only a connection opened for this call is closed. A transaction's connection
                ' stays open for the caller.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of branch level  for pivot technique
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBranchVariablePivot(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_g_getBranchVariablePivot(Nothing, return_value, p_orgelementid, Nothing)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of branch level  for pivot technique
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBranchVariablePivot(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' Runs with no transaction. An empty or Nothing name falls back to the default connection
        ' string.
        Return pr_g_getBranchVariablePivot(Nothing, return_value, p_orgelementid, connectionStringName)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of branch level  for pivot technique
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBranchVariablePivot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer)) As DataSet
        ' Joins the caller's transaction on the default connection string.
        Return pr_g_getBranchVariablePivot(transaction, return_value, p_orgelementid, Nothing)
    End Function
    ''' <summary>
    ''' Description    : Populates the data dictionary of branch level  for pivot technique
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getBranchVariablePivot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getBranchVariablePivot for one organisational element and copies back only the
        ' return code.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getBranchVariablePivot")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An element id of Nothing is sent as NULL.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' Only a connection opened for this call is closed.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' This method retrieves the children of the originally passed account head
    ''' </summary>
    ''' <param name="return_value">This variable will contain the value returned by the procedure.</param>
    ''' <param name="p_parentaccountheadid">Any NUMBER value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getChildAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_g_getChildAccountHeads(Nothing, return_value, p_parentaccountheadid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This method retrieves the children of the originally passed account head
    ''' </summary>
    ''' <param name="return_value">This variable will contain the value returned by the procedure.</param>
    ''' <param name="p_parentaccountheadid">Any NUMBER value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getChildAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs with no transaction. An empty or Nothing name falls back to the default connection
        ' string.
        Return pr_g_getChildAccountHeads(Nothing, return_value, p_parentaccountheadid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This method retrieves the children of the originally passed account head
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">This variable will contain the value returned by the procedure.</param>
    ''' <param name="p_parentaccountheadid">Any NUMBER value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getChildAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction on the default connection string.
        Return pr_g_getChildAccountHeads(transaction, return_value, p_parentaccountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This method retrieves the children of the originally passed account head
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">This variable will contain the value returned by the procedure.</param>
    ''' <param name="p_parentaccountheadid">Any NUMBER value.</param>
    ''' <param name="error">Any String value.</param>
    ''' <param name="debug">Any Boolean value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getChildAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getChildAccountHeads for one parent account head and copies back the return
        ' code and @error.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getChildAccountHeads")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A parent id of Nothing is sent as NULL.
        If p_parentaccountheadid.HasValue Then
            db.AddParameter(cmd, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentaccountheadid)
        Else
            db.AddParameter(cmd, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' As with the branch list, the caller's @error string is sent in and is replaced only by a
        ' non-NULL message, up to 4000 characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's string unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' Only a connection opened for this call is closed.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Description : Get the current financial year. Also used to check date falls in the current financial year.
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="p_workingdate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearid">Any NUMBER value.</param>
    ''' <param name="p_out_startdate">Any DATETIME value.</param>
    ''' <param name="p_out_enddate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearname">Any NCHAR(50) value.</param>
    ''' <param name="p_out_cashbookstartdate">Any DATETIME value.</param>
    ''' <param name="p_out_yearcompletionflag">Any BOOLEAN value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getCurrentFinancialYear(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef p_out_startdate As Nullable(Of DateTime), ByRef p_out_enddate As Nullable(Of DateTime), ByRef p_out_financialyearname As String, ByRef p_out_cashbookstartdate As Nullable(Of DateTime), ByRef p_out_yearcompletionflag As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_g_getCurrentFinancialYear(Nothing, return_value, p_orgelementid, p_workingdate, p_out_financialyearid, p_out_startdate, p_out_enddate, p_out_financialyearname, p_out_cashbookstartdate, p_out_yearcompletionflag, debug, Nothing)
    End Function
    ''' <summary>
    ''' Description : Get the current financial year. Also used to check date falls in the current financial year.
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="p_workingdate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearid">Any NUMBER value.</param>
    ''' <param name="p_out_startdate">Any DATETIME value.</param>
    ''' <param name="p_out_enddate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearname">Any NCHAR(50) value.</param>
    ''' <param name="p_out_cashbookstartdate">Any DATETIME value.</param>
    ''' <param name="p_out_yearcompletionflag">Any BOOLEAN value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getCurrentFinancialYear(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef p_out_startdate As Nullable(Of DateTime), ByRef p_out_enddate As Nullable(Of DateTime), ByRef p_out_financialyearname As String, ByRef p_out_cashbookstartdate As Nullable(Of DateTime), ByRef p_out_yearcompletionflag As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs with no transaction. An empty or Nothing name falls back to the default connection
        ' string.
        Return pr_g_getCurrentFinancialYear(Nothing, return_value, p_orgelementid, p_workingdate, p_out_financialyearid, p_out_startdate, p_out_enddate, p_out_financialyearname, p_out_cashbookstartdate, p_out_yearcompletionflag, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Description : Get the current financial year. Also used to check date falls in the current financial year.
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="p_workingdate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearid">Any NUMBER value.</param>
    ''' <param name="p_out_startdate">Any DATETIME value.</param>
    ''' <param name="p_out_enddate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearname">Any NCHAR(50) value.</param>
    ''' <param name="p_out_cashbookstartdate">Any DATETIME value.</param>
    ''' <param name="p_out_yearcompletionflag">Any BOOLEAN value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getCurrentFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef p_out_startdate As Nullable(Of DateTime), ByRef p_out_enddate As Nullable(Of DateTime), ByRef p_out_financialyearname As String, ByRef p_out_cashbookstartdate As Nullable(Of DateTime), ByRef p_out_yearcompletionflag As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction on the default connection string.
        Return pr_g_getCurrentFinancialYear(transaction, return_value, p_orgelementid, p_workingdate, p_out_financialyearid, p_out_startdate, p_out_enddate, p_out_financialyearname, p_out_cashbookstartdate, p_out_yearcompletionflag, debug, Nothing)
    End Function

    ''' <summary>
    ''' Description : Get the current financial year. Also used to check date falls in the current financial year.
    ''' </summary>
    ''' <param name="transaction">the transaction object under which this procedure will run</param>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_orgelementid">Any NUMBER value.</param>
    ''' <param name="p_workingdate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearid">Any NUMBER value.</param>
    ''' <param name="p_out_startdate">Any DATETIME value.</param>
    ''' <param name="p_out_enddate">Any DATETIME value.</param>
    ''' <param name="p_out_financialyearname">Any NCHAR(50) value.</param>
    ''' <param name="p_out_cashbookstartdate">Any DATETIME value.</param>
    ''' <param name="p_out_yearcompletionflag">Any BOOLEAN value.</param>
    ''' <param name="connectionStringName">Name of the connection string that needs to be used while executing the procedure</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getCurrentFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of DateTime), ByRef p_out_financialyearid As Nullable(Of Integer), ByRef p_out_startdate As Nullable(Of DateTime), ByRef p_out_enddate As Nullable(Of DateTime), ByRef p_out_financialyearname As String, ByRef p_out_cashbookstartdate As Nullable(Of DateTime), ByRef p_out_yearcompletionflag As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs pr_g_getCurrentFinancialYear for one organisational element and working date. The
        ' year id, start and end dates, name, cash book start date and completion flag come back
        ' through the ByRef arguments.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_g_getCurrentFinancialYear")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A working date of Nothing is sent as NULL, leaving the choice of date to the procedure.
        If p_workingdate.HasValue Then
            db.AddParameter(cmd, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(cmd, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' These five are InputOutput, so whatever the caller holds is also sent in. Any that come
        ' back NULL keep the caller's value, so reset them before each call if a stale result must
        ' not survive.
        db.AddParameter(cmd, "@p_out_FinancialYearId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearid)
        db.AddParameter(cmd, "@p_out_StartDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_startdate)
        db.AddParameter(cmd, "@p_out_EndDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_enddate)
        db.AddParameter(cmd, "@p_out_FinancialYearName", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearname)
        ' Size 50 limits the returned year name to 50 characters. A longer name from the procedure
        ' is cut, not rejected.
        cmd.Parameters("@p_out_FinancialYearName").Size = 50
        db.AddParameter(cmd, "@p_out_CashBookStartDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_cashbookstartdate)
        ' The completion flag travels as a Boolean. A NULL result leaves the caller's flag as it
        ' was, including Nothing.
        db.AddParameter(cmd, "@p_out_YearCompletionFlag", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_yearcompletionflag)
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is copied only when non-NULL. If the procedure finds no year, for
            ' example, the caller's earlier values stay in place.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_FinancialYearId")) Then
                p_out_financialyearid = db.GetParameterValue(cmd, "@p_out_FinancialYearId")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_StartDate")) Then
                p_out_startdate = db.GetParameterValue(cmd, "@p_out_StartDate")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_EndDate")) Then
                p_out_enddate = db.GetParameterValue(cmd, "@p_out_EndDate")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_FinancialYearName")) Then
                p_out_financialyearname = db.GetParameterValue(cmd, "@p_out_FinancialYearName")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_CashBookStartDate")) Then
                p_out_cashbookstartdate = db.GetParameterValue(cmd, "@p_out_CashBookStartDate")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_YearCompletionFlag")) Then
                p_out_yearcompletionflag = db.GetParameterValue(cmd, "@p_out_YearCompletionFlag")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection close in case of non-transaction methods
            If transaction Is Nothing Then
                ' Only a connection opened for this call is closed. A transaction's connection
                ' stays open for the caller.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Used to get details of a GUI component
    ''' </summary>
    ''' <param name="return_value">Returns the state of the stored procedure execution.</param>
    ''' <param name="p_guicomponentid">Any NUMBER value.</param>
    ''' <param name="error">Any CHAR(50) value.</param>
    ''' <returns>If the stored procedure executes successfully this method returns the resulting dataset</returns>
    Public Shared Function pr_g_getGUIComponentDetails(ByRef return_value As Nullable(Of Integer), ByVal p_guicomponentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string. Both are passed as Nothing to
        ' the full overload.
        Return pr_g_getGUIComponentDetails(Nothing, return_value, p_guicomponentid, [error], debug, Nothing)
    End Function

#End Region

End Class
