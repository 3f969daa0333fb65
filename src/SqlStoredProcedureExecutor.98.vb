' Wraps stored procedures for purchase, budget, transaction-month, unit-of-measurement and stock
' reports, each as a group of shared overloads that return a DataSet. The shorter overloads only
' fill in a missing transaction or connection string name and forward to a fuller overload. The
' full overload resolves a Database from configuration, builds the stored procedure command and
' sends Nothing arguments as DBNull. It then runs the command, optionally inside the caller's
' transaction, and copies the return code and error text back through ByRef arguments. Calls share
' no state apart from the settings read through ConfigManager.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Methods "

#Region " pr_i_GetPurchaseReportData Method "
    'Purpose:Gets purchase data for a report
    'Returns:DataSet

    ''' <summary>
    ''' Purpose:Gets Purchase for Report
    ''' </summary>
    ''' <param name="p_purchaseid"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks>Gets Purchase for Report</remarks>
    Public Shared Function pr_i_GetPurchaseReportData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_purchaseid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes Nothing as the connection string name, so the full overload below falls back to
        ' the configured default connection. The caller's transaction, which may itself be
        ' Nothing, is passed through unchanged.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetPurchaseReportData(transaction, return_value, p_purchaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The return code and the error text come back only through the ByRef arguments; the DataSet
    ''' holds the result sets. Either ByRef argument keeps the caller's value when the procedure
    ''' leaves that output as NULL, so callers should reset them before the call if they test them
    ''' afterwards.
    ''' </summary>
    Public Shared Function pr_i_GetPurchaseReportData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_purchaseid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim sqlConnection As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Both Nothing and "" count as no name here, so an empty string can never select a named
        ' connection. Either case uses ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            sqlConnection = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            sqlConnection = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Every parameter below must match a parameter the stored procedure declares. The names
        ' used here are also the keys that GetParameterValue reads after execution, so renaming
        ' one means changing it in both places.
        Dim cmd As DbCommand = sqlConnection.GetStoredProcCommand("pr_i_GetPurchaseReportData")

        ' For a ReturnValue parameter, the value supplied here is not sent to the server. Whatever
        ' the caller had in return_value is ignored until the procedure's return code replaces it.
        sqlConnection.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable without a value is sent as DBNull.Value rather than as Nothing. For example,
        ' p_purchaseid = Nothing reaches the procedure as SQL NULL, while p_purchaseid = 42 sends
        ' 42.
        If p_purchaseid.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_purchaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_purchaseid)
        Else
            sqlConnection.AddParameter(cmd, "@p_purchaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current text is sent in and may be overwritten by
        ' the procedure. Passing Nothing sends no text in, and the value read back after execution
        ' decides what the caller sees.
        sqlConnection.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixes the capacity of the returned error text at 4000 characters, instead of letting it
        ' be sized from whatever string the caller passed in. Text longer than that cannot come
        ' back whole.
        cmd.Parameters("@error").Size = 4000
        ' debug follows the same null mapping as the other inputs. When the caller gives no value,
        ' the procedure receives NULL rather than False.
        If debug.HasValue Then
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execute the query.
        Try
            ' The timeout comes from shared configuration rather than from the caller, so every
            ' procedure in this class waits the same length of time. It is set before either
            ' execution branch so that both use it.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the Database object runs the command on its own connection.
            ' With a transaction, the command is run on that transaction's connection, so its work
            ' commits or rolls back with the caller's other work.
            If transaction Is Nothing Then
                ds = sqlConnection.ExecuteDataSet(cmd)
            Else
                ds = sqlConnection.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed the
            ' results. A NULL return code leaves return_value as the caller had it, instead of
            ' failing the CType conversion.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Same guard for the error text. If the procedure leaves @error as NULL, the caller's
            ' original [error] value survives the call.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(sqlConnection.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. Inside a caller's
            ' transaction, closing it would break the transaction's later commands, so it is left
            ' open for the caller.
            If (transaction Is Nothing) Then
                ' Checks both for a missing connection and for the Open state, so the Finally
                ' block does nothing when no connection is attached or it is already closed. It
                ' runs whether execution succeeded or threw.
                If (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_i_GetSupplementaryBudgetGridData Method "
    'Purpose:Gets supplementary budget grid data.
    'Returns:DataSet

    ''' <summary>
    ''' Purpose:Gets supplementary budget grid data
    ''' </summary>
    ''' <param name="financialyearid"></param>
    ''' <remarks></remarks>
    Public Shared Function pr_i_GetSupplementaryBudgetGridData(ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal budgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' The typed Nothing makes the call bind to the overload that takes a transaction as its
        ' first argument. The full overload then runs without a transaction and closes its own
        ' connection. A Nothing connection string name selects the default connection.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetSupplementaryBudgetGridData(CType(Nothing, System.Data.Common.DbTransaction), return_value, financialyearid, budgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above, but the caller names the connection entry. A Nothing or empty name still
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_i_GetSupplementaryBudgetGridData(ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal budgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetSupplementaryBudgetGridData(CType(Nothing, System.Data.Common.DbTransaction), return_value, financialyearid, budgetcategoryid, orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction against the default connection; the caller keeps
    ''' ownership of the transaction and its connection. Passing Nothing as the transaction behaves
    ''' like the overloads without one.
    ''' </summary>
    Public Shared Function pr_i_GetSupplementaryBudgetGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal budgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetSupplementaryBudgetGridData(transaction, return_value, financialyearid, budgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' All three filters are optional Int32 inputs. Any filter without a value is sent as NULL, and
    ''' what NULL means for the grid is decided by the procedure.
    ''' </summary>
    Public Shared Function pr_i_GetSupplementaryBudgetGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal budgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim sqlConnection As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Connection selection: Nothing or "" uses the configured default, and any other string is
        ' looked up as a named entry.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            sqlConnection = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            sqlConnection = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name, so the parameters added below must stay in step
        ' with the procedure's declared parameters.
        Dim cmd As DbCommand = sqlConnection.GetStoredProcCommand("pr_i_GetSupplementaryBudgetGridData")

        sqlConnection.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Worked case: with financialyearid = 3, budgetcategoryid = Nothing and orgelementid = 7,
        ' the procedure receives 3, NULL and 7.
        If financialyearid.HasValue Then
            sqlConnection.AddParameter(cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)
        Else
            sqlConnection.AddParameter(cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If budgetcategoryid.HasValue Then
            sqlConnection.AddParameter(cmd, "@budgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, budgetcategoryid)
        Else
            sqlConnection.AddParameter(cmd, "@budgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If orgelementid.HasValue Then
            sqlConnection.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            sqlConnection.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike pr_i_GetTransactionMonths, this procedure's parameters are spelled @error and
        ' @debug in lower case. The lookup on the next line and the GetParameterValue calls below
        ' use the same spelling.
        sqlConnection.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlConnection.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlConnection.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execute the query.
        Try
            ' The configured timeout applies to both the transactional and the non-transactional
            ' path.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction argument decides both which ExecuteDataSet overload runs and, in
            ' Finally, whether the connection is closed here.
            If transaction Is Nothing Then
                ds = sqlConnection.ExecuteDataSet(cmd)
            Else
                ds = sqlConnection.ExecuteDataSet(cmd, transaction)
            End If
            ' A non-NULL return code overwrites the caller's return_value; a NULL one leaves it
            ' untouched.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' The returned error text is capped at the 4000-character size set above. It replaces
            ' the caller's [error] only when it is not NULL.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(sqlConnection.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open after this call so that it
            ' can still be committed or rolled back.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_i_GetTransactionMonths Method "
    'Purpose:Gets the transaction months for a date range.
    'Returns:DataSet

    ''' <summary>
    ''' Purpose:Gets the transaction months for a date range.
    ''' </summary>
    ''' <param name="startdate"></param>
    ''' <param name="enddate"></param>
    ''' <param name="categorytype"></param>
    ''' <remarks></remarks>
    Public Shared Function pr_i_GetTransactionMonths(ByRef return_value As Nullable(Of Integer), ByVal startdate As Nullable(Of Date), ByVal enddate As Nullable(Of Date), ByVal categorytype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and the default connection; the start date, end date and
        ' category type pass through unchanged.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetTransactionMonths(CType(Nothing, System.Data.Common.DbTransaction), return_value, startdate, enddate, categorytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload, but the caller chooses the connection entry by name.
    ''' </summary>
    Public Shared Function pr_i_GetTransactionMonths(ByRef return_value As Nullable(Of Integer), ByVal startdate As Nullable(Of Date), ByVal enddate As Nullable(Of Date), ByVal categorytype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetTransactionMonths(CType(Nothing, System.Data.Common.DbTransaction), return_value, startdate, enddate, categorytype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Same as above, but the procedure runs inside the caller's transaction on the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_i_GetTransactionMonths(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal startdate As Nullable(Of Date), ByVal enddate As Nullable(Of Date), ByVal categorytype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetTransactionMonths(transaction, return_value, startdate, enddate, categorytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The dates are sent as DbType.DateTime and the category type as Int32. The method never
    ''' compares startdate with enddate, so a reversed range reaches the procedure as given.
    ''' </summary>
    Public Shared Function pr_i_GetTransactionMonths(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal startdate As Nullable(Of Date), ByVal enddate As Nullable(Of Date), ByVal categorytype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim sqlConnection As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            sqlConnection = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            sqlConnection = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameters below use the spellings @StartDate, @EndDate, @CategoryType, @Error and
        ' @Debug. Later lookups must use the same spelling.
        Dim cmd As DbCommand = sqlConnection.GetStoredProcCommand("pr_i_GetTransactionMonths")

        sqlConnection.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing start date is sent as NULL, not as Date.MinValue. For example, startdate =
        ' Nothing and enddate = a real date gives the procedure an open-ended start.
        If startdate.HasValue Then
            sqlConnection.AddParameter(cmd, "@StartDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, startdate)
        Else
            sqlConnection.AddParameter(cmd, "@StartDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If enddate.HasValue Then
            sqlConnection.AddParameter(cmd, "@EndDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, enddate)
        Else
            sqlConnection.AddParameter(cmd, "@EndDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' categorytype is optional, like the dates, and goes to the procedure as NULL when it has
        ' no value.
        If categorytype.HasValue Then
            sqlConnection.AddParameter(cmd, "@CategoryType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, categorytype)
        Else
            sqlConnection.AddParameter(cmd, "@CategoryType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Here the parameter is named @Error. The Size lookup on the next line and the read-back
        ' after execution use the same casing.
        sqlConnection.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execute the query.
        Try
            ' The timeout is set inside the Try, so a failure while reading the setting still
            ' reaches the Finally block. At that point no connection is open, and Finally closes
            ' nothing.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = sqlConnection.ExecuteDataSet(cmd)
            Else
                ds = sqlConnection.ExecuteDataSet(cmd, transaction)
            End If
            ' Copies the procedure's return code back only when it is not NULL, converting it to
            ' Nullable(Of Integer).
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Reads @Error with the same name used when it was added, and overwrites [error] only
            ' for non-NULL text.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@Error")))) Then
                [error] = CType(sqlConnection.GetParameterValue(cmd, "@Error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed here; a transaction's connection is
            ' left to the caller.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_i_GetUnitOfMeasurement Method "
    'Purpose:Gets the unit of measurement of an item
    'Returns:ds

    ''' <summary>
    ''' Purpose:Gets the unit of measurement of an item
    ''' </summary>
    ''' <param name="p_itemid"></param>
    ''' <remarks>Gets the unit of measurement of an item</remarks>
    Public Shared Function pr_i_GetUnitOfMeasurement(ByRef return_value As Nullable(Of Integer), ByVal p_itemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and the default connection, passing p_itemid through as
        ' given.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetUnitOfMeasurement(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_itemid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_i_GetUnitOfMeasurement(ByRef return_value As Nullable(Of Integer), ByVal p_itemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Uses the named connection entry. Nothing or "" still resolves to
        ' ConfigManager.ConnectionStringName in the full overload.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetUnitOfMeasurement(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_itemid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_i_GetUnitOfMeasurement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_itemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction and uses the default connection.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_GetUnitOfMeasurement(transaction, return_value, p_itemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' There is a single input, the item id. The result comes back as a DataSet rather than a
    ''' scalar, so callers read the unit from its tables.
    ''' </summary>
    Public Shared Function pr_i_GetUnitOfMeasurement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_itemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim sqlConnection As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            sqlConnection = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            sqlConnection = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names for this procedure are @p_itemId, @Error and @Debug.
        Dim cmd As DbCommand = sqlConnection.GetStoredProcCommand("pr_i_GetUnitOfMeasurement")

        sqlConnection.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' p_itemid = Nothing sends NULL; any integer value, including 0 or a negative number, is
        ' sent as is.
        If p_itemid.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_itemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_itemid)
        Else
            sqlConnection.AddParameter(cmd, "@p_itemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] text is sent in and may come back replaced, up to 4000 characters.
        sqlConnection.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlConnection.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execute the query.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the command runs on a connection the Database object obtains
            ' for this call.
            If transaction Is Nothing Then
                ds = sqlConnection.ExecuteDataSet(cmd)
            Else
                ds = sqlConnection.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is read after the DataSet is filled, so the output values are
            ' available by then.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' A NULL @Error leaves the caller's string as it was before the call.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@Error")))) Then
                [error] = CType(sqlConnection.GetParameterValue(cmd, "@Error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped inside a transaction, so the caller's later commands on that
            ' transaction can still run.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_i_ItemwiseStock Method "
    ''' <summary>
    ''' Purpose:Gets item-wise stock information
    ''' </summary>
    ''' <param name="p_itemtype"></param>
    ''' <param name="p_inventorycategoryid"></param>
    ''' <param name="p_branchid"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks>Gets item-wise stock information</remarks>
    Public Shared Function pr_i_ItemwiseStock(ByRef return_value As Nullable(Of Integer), ByVal p_itemtype As Nullable(Of Boolean), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards all six filters unchanged, with no transaction and the default connection.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_ItemwiseStock(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_itemtype, p_inventorycategoryid, p_branchid, p_fromdate, p_todate, p_depriciationmonths, [error], debug, Nothing)
    End Function

    Public Shared Function pr_i_ItemwiseStock(ByRef return_value As Nullable(Of Integer), ByVal p_itemtype As Nullable(Of Boolean), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same forwarding, but with a caller-chosen connection entry.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_ItemwiseStock(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_itemtype, p_inventorycategoryid, p_branchid, p_fromdate, p_todate, p_depriciationmonths, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_i_ItemwiseStock(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_itemtype As Nullable(Of Boolean), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Same forwarding, but inside the caller's transaction.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_ItemwiseStock(transaction, return_value, p_itemtype, p_inventorycategoryid, p_branchid, p_fromdate, p_todate, p_depriciationmonths, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' p_itemtype is a Nullable Boolean sent as DbType.Boolean, so the procedure receives 1, 0 or
    ''' NULL. The other filters are Int32 ids, two DateTime bounds and a month count.
    ''' </summary>
    Public Shared Function pr_i_ItemwiseStock(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_itemtype As Nullable(Of Boolean), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim sqlConnection As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            sqlConnection = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            sqlConnection = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This procedure takes the largest parameter set in the class. All of its input names
        ' carry the p_ prefix, while @error and @debug do not.
        Dim cmd As DbCommand = sqlConnection.GetStoredProcCommand("pr_i_ItemwiseStock")

        sqlConnection.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Worked case: p_itemtype = True, p_branchid = Nothing and p_depriciationmonths = 12 send
        ' 1, NULL and 12 respectively.
        If p_itemtype.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_ItemType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_itemtype)
        Else
            sqlConnection.AddParameter(cmd, "@p_ItemType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_inventorycategoryid.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_InventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inventorycategoryid)
        Else
            sqlConnection.AddParameter(cmd, "@p_InventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_branchid.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
            sqlConnection.AddParameter(cmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Neither date bound is checked against the other here; each is sent as given or as NULL.
        If p_fromdate.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            sqlConnection.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            sqlConnection.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' The month count is passed through without any range check, so zero or negative values
        ' reach the procedure unchanged.
        If p_depriciationmonths.HasValue Then
            sqlConnection.AddParameter(cmd, "@p_DepriciationMonths", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationmonths)
        Else
            sqlConnection.AddParameter(cmd, "@p_DepriciationMonths", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The lower-case @error name must match the Size lookup and the read-back below.
        sqlConnection.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlConnection.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlConnection.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execute the query.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The choice between the two ExecuteDataSet calls depends only on whether a
            ' transaction was supplied.
            If transaction Is Nothing Then
                ds = sqlConnection.ExecuteDataSet(cmd)
            Else
                ds = sqlConnection.ExecuteDataSet(cmd, transaction)
            End If
            ' Return code handling matches the other procedures: NULL leaves return_value
            ' unchanged.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(sqlConnection.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Error text handling matches the other procedures: it is copied back only when not
            ' NULL.
            If (Not (IsDBNull(sqlConnection.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(sqlConnection.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only for calls made without a transaction, whether
            ' execution succeeded or threw.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_i_NotewiseBudgetReport Method "
    'Purpose:Gets the note-wise budget report.
    'Returns:DataSet

    ''' <summary>
    ''' Purpose:Gets the note-wise budget report
    ''' </summary>
    ''' <param name="financialyearid"></param>
    ''' <remarks></remarks>
    Public Shared Function pr_i_NotewiseBudgetReport(ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwards the year, month, parent category and org element filters with no transaction
        ' and the default connection.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_NotewiseBudgetReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, financialyearid, month, parentbudgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_i_NotewiseBudgetReport(ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same forwarding, but with a caller-chosen connection entry; Nothing or "" still selects
        ' the default wherever the name is resolved.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_NotewiseBudgetReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, financialyearid, month, parentbudgetcategoryid, orgelementid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_i_NotewiseBudgetReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal financialyearid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction and passes Nothing as the connection string name,
        ' so the default connection entry applies.
        Return Pelravia.Bank.SqlStoredProcedureExecutor.pr_i_NotewiseBudgetReport(transaction, return_value, financialyearid, month, parentbudgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function
#End Region

#End Region

End Class
