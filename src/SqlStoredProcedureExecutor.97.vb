' Wraps SQL Server stored procedures in shared functions that build an Enterprise Library Database
' command, bind typed parameters and return the procedure's result sets as a DataSet. The shorter
' overloads pass Nothing for a missing transaction or connection-string name and forward to the
' longest overload of the same procedure. The full implementations resolve a Database from a named
' connection string or the configured default, and send SQL NULL for absent Nullable arguments.
' They run the command inside or outside a caller's transaction, copy the return code and @Error
' text back into ByRef arguments, and close the command's connection when no transaction was
' given. No state is kept between calls apart from the settings read from ConfigManager.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient


Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.OleDb

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_i_GetDepriciationRecord"

    ''' <summary>
    ''' Runs pr_i_GetDepriciationRecord for a branch, financial year, inventory category and month,
    ''' and returns the result sets it produces. Any of the four filters may be Nothing, and the
    ''' procedure then receives NULL for it. return_value and [error] are both inputs and outputs.
    ''' They are overwritten only when the procedure hands back a non-NULL value, so the caller's
    ''' prior values survive otherwise.
    ''' </summary>
    Public Shared Function pr_i_GetDepriciationRecord(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_branchid As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), p_inventorycategoryid As Nullable(Of Integer), p_depreciationmonth As Nullable(Of Date), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                ' A null or empty name falls back to ConfigManager.ConnectionStringName, so
                ' passing "" behaves exactly like passing Nothing. Any other name must exist in
                ' configuration, or DatabaseFactory throws before a command is built.
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The command text is the procedure name and the command type is StoredProcedure,
                ' so the parameters below are matched to the procedure's parameters by name rather
                ' than by position.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetDepriciationRecord")

                ' With the ReturnValue direction, the value passed in here is not sent to the
                ' server. This slot only receives the integer from the procedure's RETURN
                ' statement after execution.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            ' An empty Nullable is replaced by DBNull.Value because the provider needs DBNull to
            ' send SQL NULL. For example, p_branchid = 12 binds 12, while Nothing binds NULL.
            If p_branchid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
         db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            If p_financialyearid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
         db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            If p_inventorycategoryid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_inventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inventorycategoryid)
        Else
         db.AddParameter(dbCommand, "@p_inventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            ' DbType.DateTime sends the full date and time, so a value carrying a day and a time
            ' of day is passed unchanged. Any narrowing to a whole month is not done here.
            If p_depreciationmonth IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_DepreciationMonth", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depreciationmonth)
        Else
         db.AddParameter(dbCommand, "@p_DepreciationMonth", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            ' InputOutput sends the caller's current [error] text to the procedure and lets the
            ' procedure write a message back. AnsiString binds it as non-Unicode text.
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' A variable-length output parameter needs an explicit size. With 4000, the procedure
            ' can return up to 4000 characters, rather than being limited to the length of the
            ' string the caller passed in.
            dbCommand.Parameters("@Error").Size = 4000
            ' Debug follows the same Nothing-to-NULL rule as the filters, so a caller that passes
            ' Nothing sends NULL for @Debug.
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 ' The timeout comes from shared configuration, so every full implementation here
                 ' waits the same number of seconds. It is set before execution because the
                 ' command reads it when it runs.
                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' Without a transaction, the Database object opens a connection for this one call.
                ' With a transaction, the command runs on the transaction's connection, so it sees
                ' that transaction's uncommitted work.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' Return and output values are only filled in once every result set has been read,
                ' which ExecuteDataSet has done by this point, so these reads must stay after the
                ' execute call. A NULL leaves return_value as passed in. Otherwise the Object is
                ' converted to Integer, so a RETURN 0 yields return_value = 0.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                ' If the procedure leaves @Error NULL, the caller's string is kept. Because the
                ' parameter is InputOutput, a procedure that never assigns @Error hands back the
                ' text it was given, so a caller passing "x" gets "x" back.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                ' The DataSet holds one DataTable per result set, in the order the procedure
                ' emitted them.
                Return dataSetReturnValue

            Catch ex As Exception
                ' Failures during execution propagate to the caller. Outputs are assigned only
                ' after a successful execute, so return_value and [error] then keep their incoming
                ' values.
                Throw ex

            Finally
                ' The connection is closed only when no transaction was supplied, because the
                ' transaction's connection must stay open for the caller to commit or roll back.
                ' The null and state checks cover a command that never got a connection or whose
                ' connection is already closed.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetEstimateDetails"

    ''' <summary>
    ''' Uses no transaction and the default connection string, forwarding Nothing for both to the
    ''' full overload.
    ''' </summary>
    Public Shared Function pr_i_GetEstimateDetails(ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), p_branchid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetEstimateDetails(Nothing, return_value, p_financialyearid, p_branchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds an explicit connection-string name. Nothing or "" still resolves to the configured
    ''' default in the full overload.
    ''' </summary>
    Public Shared Function pr_i_GetEstimateDetails(ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), p_branchid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetEstimateDetails(Nothing, return_value, p_financialyearid, p_branchid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and forwards Nothing for the connection name, so the
    ''' configured default is used to create the Database.
    ''' </summary>
    Public Shared Function pr_i_GetEstimateDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), p_branchid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetEstimateDetails(transaction, return_value, p_financialyearid, p_branchid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_i_GetEstimateDetails filtered by financial year and branch, using the same binding,
    ''' execution and cleanup sequence as pr_i_GetDepriciationRecord. Either filter may be Nothing
    ''' to send NULL.
    ''' </summary>
    Public Shared Function pr_i_GetEstimateDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), p_branchid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                ' Only a non-empty name overrides the configured default connection string.
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The name passed here must match the procedure on the server, or execution fails
                ' when ExecuteDataSet runs.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetEstimateDetails")

                ' Receives the procedure's RETURN code only. The caller's incoming return_value is
                ' not sent.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            If p_financialyearid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
         db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            If p_branchid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
         db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            ' The caller's [error] goes in and the procedure's message comes back through this one
            ' parameter.
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Setting the size after AddParameter still takes effect, because the parameter object
            ' is looked up by name in the same collection.
            dbCommand.Parameters("@Error").Size = 4000
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' A supplied transaction keeps this read on the caller's connection. Otherwise the
                ' Database manages the connection for this call.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' Read only after execution, when the provider has filled in the return slot. A
                ' NULL keeps the caller's value.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                ' A NULL @Error keeps whatever string the caller passed in.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                Return dataSetReturnValue

            Catch ex As Exception
                Throw ex

            Finally
                ' The caller keeps ownership of a transaction's connection, so it is closed here
                ' only for calls made without one.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetInventoryRegisterData"

    ''' <summary>
    ''' Runs with no transaction and the default connection string by forwarding Nothing for both.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterData(ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetInventoryRegisterData(Nothing, return_value, p_inventoryregisterid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes the caller's connection-string name through, with no transaction.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterData(ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetInventoryRegisterData(Nothing, return_value, p_inventoryregisterid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterData(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetInventoryRegisterData(transaction, return_value, p_inventoryregisterid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_i_GetInventoryRegisterData for one register id, or for NULL when
    ''' p_inventoryregisterid is Nothing. It follows the same parameter, timeout, output and cleanup
    ''' steps as the other full implementations.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterData(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The command is built before the Try, so a failure to create it skips the Finally
                ' block, and no connection is involved yet.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetInventoryRegisterData")

                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            ' For example, an id of 7 binds 7 to @p_inventoryRegisterId, while Nothing binds NULL.
            If p_inventoryregisterid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_inventoryRegisterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inventoryregisterid)
        Else
         db.AddParameter(dbCommand, "@p_inventoryRegisterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            ' The @Error round trip is the same as in the other procedures: in with the caller's
            ' text, out with the procedure's text, up to 4000 characters.
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            dbCommand.Parameters("@Error").Size = 4000
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' ExecuteDataSet fills every result set before returning, which is what makes the
                ' output reads below valid.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' Both output reads happen only on the success path, so a thrown exception leaves
                ' the ByRef arguments untouched.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                Return dataSetReturnValue

            Catch ex As Exception
                Throw ex

            Finally
                ' This cleanup runs on both success and failure, but only for calls that did not
                ' pass a transaction.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetInventoryRegisterDetails"

    ''' <summary>
    ''' Convenience form with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterDetails(ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetInventoryRegisterDetails(Nothing, return_value, p_inventoryregisterid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Convenience form with a named connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterDetails(ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetInventoryRegisterDetails(Nothing, return_value, p_inventoryregisterid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction, with the connection name left to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetInventoryRegisterDetails(transaction, return_value, p_inventoryregisterid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_i_GetInventoryRegisterDetails for one register id and returns its result sets. The
    ''' ByRef return code and error text are filled in only when the procedure returns non-NULL
    ''' values.
    ''' </summary>
    Public Shared Function pr_i_GetInventoryRegisterDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_inventoryregisterid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The stored procedure name passed here must match the procedure on the server.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetInventoryRegisterDetails")

                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            ' The parameter is bound under the exact name @p_inventoryRegisterID. Absent ids are
            ' sent as NULL.
            If p_inventoryregisterid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_inventoryRegisterID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inventoryregisterid)
        Else
         db.AddParameter(dbCommand, "@p_inventoryRegisterID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            ' The caller's [error] text is both sent to and returned from the procedure through
            ' @Error.
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            dbCommand.Parameters("@Error").Size = 4000
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 ' The timeout is applied inside the Try, so a configuration error here still
                 ' passes through the Finally block.
                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' The branch chooses between a call-scoped connection and the caller's transaction
                ' connection.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' A non-NULL return code replaces the caller's value. A NULL return code leaves it
                ' unchanged.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                Return dataSetReturnValue

            Catch ex As Exception
                Throw ex

            Finally
                ' The command's connection is closed only when no transaction was given.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetItemPurchaseDetails"

    ''' <summary>
    ''' Calls the full overload with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_i_GetItemPurchaseDetails(ByRef return_value As Nullable(Of Integer), p_itempurchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetItemPurchaseDetails(Nothing, return_value, p_itempurchaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Calls the full overload with the given connection-string name and no transaction.
    ''' </summary>
    Public Shared Function pr_i_GetItemPurchaseDetails(ByRef return_value As Nullable(Of Integer), p_itempurchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetItemPurchaseDetails(Nothing, return_value, p_itempurchaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Calls the full overload inside the caller's transaction, using the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_i_GetItemPurchaseDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_itempurchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetItemPurchaseDetails(transaction, return_value, p_itempurchaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_i_GetItemPurchaseDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_itempurchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The command is created from the Database chosen above, so it uses that
                ' database's provider and connection string.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetItemPurchaseDetails")

                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            ' Only the Nullable's presence is tested, so an id of 0 is still sent as 0, not NULL.
            If p_itempurchaseid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_itemPurchaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_itempurchaseid)
        Else
         db.AddParameter(dbCommand, "@p_itemPurchaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            dbCommand.Parameters("@Error").Size = 4000
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' Within a transaction, this query's reads take part in the caller's unit of work.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' Outputs are copied back only after the DataSet is fully filled.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                Return dataSetReturnValue

            Catch ex As Exception
                Throw ex

            Finally
                ' A transaction's connection stays open for the caller, while other connections
                ' are closed here.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetObjectDetails"

    ''' <summary>
    ''' Uses no transaction and the default connection for pr_i_GetObjectDetails.
    ''' </summary>
    Public Shared Function pr_i_GetObjectDetails(ByRef return_value As Nullable(Of Integer), p_itemid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetObjectDetails(Nothing, return_value, p_itemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses a named connection and no transaction.
    ''' </summary>
    Public Shared Function pr_i_GetObjectDetails(ByRef return_value As Nullable(Of Integer), p_itemid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetObjectDetails(Nothing, return_value, p_itemid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses the caller's transaction and the default connection name.
    ''' </summary>
    Public Shared Function pr_i_GetObjectDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_itemid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetObjectDetails(transaction, return_value, p_itemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_i_GetObjectDetails for one item id, or NULL when p_itemid is Nothing. It follows the
    ''' same steps as the other full implementations.
    ''' </summary>
    Public Shared Function pr_i_GetObjectDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_itemid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The parameters that follow are bound by name to this procedure.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_GetObjectDetails")

                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

            ' For example, p_itemid = 3 sends 3, while Nothing sends NULL.
            If p_itemid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_itemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_itemid)
        Else
         db.AddParameter(dbCommand, "@p_itemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
            db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            dbCommand.Parameters("@Error").Size = 4000
            If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
         db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

            Try

                 dbCommand.CommandTimeout = ConfigManager.CommandTimeOut 

                Dim dataSetReturnValue As DataSet
                ' The result sets are read on the caller's transaction connection when one is
                ' given, and otherwise on a connection the Database manages for this call.
                If transaction Is Nothing Then
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetReturnValue = db.ExecuteDataSet(dbCommand, transaction)
                End If

                ' A NULL return code keeps the caller's value. Otherwise it is converted to
                ' Integer.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@Error")
                End If

                Return dataSetReturnValue

            Catch ex As Exception
                Throw ex

            Finally
                ' The command's connection is closed only when no transaction was supplied.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
    End Function


#End Region

#Region "pr_i_GetPurchaseReportData"

    ''' <summary>
    ''' Uses no transaction and the default connection string, forwarding Nothing for both to the
    ''' transaction-taking overload with the purchase id, error text and debug flag.
    ''' </summary>
    Public Shared Function pr_i_GetPurchaseReportData(ByRef return_value As Nullable(Of Integer), p_purchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_GetPurchaseReportData(Nothing, return_value, p_purchaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards the given connection-string name with no transaction. Nothing or "" leaves the
    ''' choice of connection to the called overload.
    ''' </summary>
    Public Shared Function pr_i_GetPurchaseReportData(ByRef return_value As Nullable(Of Integer), p_purchaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_i_GetPurchaseReportData(Nothing, return_value, p_purchaseid, [error], debug, connectionStringName)
    End Function

#End Region

End Class
