' Wraps a set of stored procedures in shared functions. Each function builds an Enterprise Library
' Database, adds one typed parameter per procedure argument, runs the procedure into a DataSet,
' and copies the return status and any output parameter back through ByRef arguments. A
' procedure's overloads differ only in whether a transaction and a connection string name are
' supplied; the shorter ones pass Nothing for what they lack and forward to a longer overload. The
' connection string comes from the given name, or from ConfigManager.ConnectionStringName when
' none is given, and the commands built here take their timeout from ConfigManager.CommandTimeOut.
' Without a transaction the function closes the command's connection itself; with one, the
' connection is left open for the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "Executer for CustOrdersOrders"
    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection. Both missing arguments
    ''' reach the full overload as Nothing, so the return status still comes back through
    ''' return_value.
    ''' </summary>
    Public Shared Function CustOrdersOrders(ByRef return_value As Nullable(Of Int32), _
                                             ByVal customerid As Object) As DataSet
        Return CustOrdersOrders(Nothing, return_value, customerid, Nothing)
    End Function

    ''' <summary>
    ''' Passing Nothing or "" as connectionStringName still selects the default connection, because
    ''' the full overload tests the name with String.IsNullOrEmpty rather than comparing it to
    ''' Nothing.
    ''' </summary>
    Public Shared Function CustOrdersOrders(ByRef return_value As Nullable(Of Int32), _
                                             ByVal customerid As Object, _
                                             ByVal connectionStringName As String) As DataSet
        Return CustOrdersOrders(Nothing, return_value, customerid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the procedure on the connection of the caller's transaction. The caller keeps ownership
    ''' of that transaction and must commit or roll it back after this returns.
    ''' </summary>
    Public Shared Function CustOrdersOrders(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal customerid As Object) As DataSet
        Return CustOrdersOrders(transaction, return_value, customerid, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every CustOrdersOrders overload. return_value is overwritten only when the
    ''' procedure reports a non-null status; otherwise it keeps whatever the caller passed in.
    ''' </summary>
    Public Shared Function CustOrdersOrders(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal customerid As Object, _
                                             ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' For example, "" and Nothing both lead to
        ' CreateDatabase(ConfigManager.ConnectionStringName), while "Archive" leads to
        ' CreateDatabase("Archive").
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command's text is the procedure name and its type is stored procedure, so the
        ' parameters added below are matched by name, not spliced into SQL text.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("CustOrdersOrders")

        ' A ReturnValue-direction parameter is filled by the server with the procedure's RETURN
        ' status; the value handed in here is not sent as input.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing customer id is sent as DBNull.Value, so the procedure sees SQL NULL. Any other
        ' object, including an empty string, goes through unchanged as Unicode fixed-length text,
        ' and no Size is set here.
        If Not (customerid Is Nothing) Then
            db.AddParameter(dbCommand, "@CustomerID", DbType.StringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, customerid)
        Else
            db.AddParameter(dbCommand, "@CustomerID", DbType.StringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execution sits inside Try so that the Finally block can release a connection this method
        ' opened, whether the call succeeds or throws.
        Try
            ' CommandTimeout is in seconds; a slow procedure fails with an exception once
            ' ConfigManager's limit is reached.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, Enterprise Library supplies and opens a connection for this
            ' one call. With a transaction, the command runs on that transaction's connection and
            ' joins its unit of work.
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return and output values only become readable after every result set has been
            ' consumed; ExecuteDataSet has already filled the whole DataSet by this point, so the
            ' read is safe to make here.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The boxed Int32 unboxes into Nullable(Of Int32). For example, a procedure ending
                ' in RETURN 0 leaves return_value = 0.
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return dataSetValue
        Catch ex As Exception
            ' The exception goes back to the caller after Finally has run; nothing is logged or
            ' swallowed here.
            Throw ex
        Finally
            ' Only a connection this method caused to be opened is closed. A caller's transaction
            ' needs its connection kept open for later commands and for the commit.
            If transaction Is Nothing Then
                ' These two checks skip commands with no connection attached and connections that
                ' are already closed, so Close is called only on an open one.
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Executer for InsertGenerator"
    ''' <summary>
    ''' Default connection with no transaction. A Nothing tablename becomes SQL NULL in the full
    ''' overload.
    ''' </summary>
    Public Shared Function InsertGenerator(ByRef return_value As Nullable(Of Int32), _
                                             ByVal tablename As String) As DataSet
        Return InsertGenerator(Nothing, return_value, tablename, Nothing)
    End Function

    ''' <summary>
    ''' Same as above, but lets the caller choose the connection string entry; an empty name falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function InsertGenerator(ByRef return_value As Nullable(Of Int32), _
                                             ByVal tablename As String, _
                                             ByVal connectionStringName As String) As DataSet
        Return InsertGenerator(Nothing, return_value, tablename, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string entry.
    ''' </summary>
    Public Shared Function InsertGenerator(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal tablename As String) As DataSet
        Return InsertGenerator(transaction, return_value, tablename, Nothing)
    End Function

    Public Shared Function InsertGenerator(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal tablename As String, _
                                             ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("InsertGenerator")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An empty string is not Nothing, so "" is sent as empty text; only Nothing turns into SQL
        ' NULL.
        If Not (tablename Is Nothing) Then
            db.AddParameter(dbCommand, "@tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, tablename)
        Else
            db.AddParameter(dbCommand, "@tableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size can only be set once AddParameter has put @tableName into the collection, because
        ' looking up a name that is not yet there fails. Here the declared length becomes 100
        ' characters.
        dbCommand.Parameters("@tableName").Size = 100


        Try
            ' The timeout is applied before either execution path, so it covers both transactional
            ' and standalone calls.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' With a Nothing transaction the call gets its own connection; otherwise it reuses the
            ' transaction's connection and leaves it open.
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The status is read only after the DataSet is fully filled, and it is copied back
            ' only when it is not DBNull.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule as above: a transaction means the caller owns the
            ' connection, so it is not closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Executer for PR_UTIL_EXECQUERYFORRECSEL"
    ''' <summary>
    ''' Default connection with no transaction. rowcount is Nullable, so leaving it without a value
    ''' sends SQL NULL instead of a number.
    ''' </summary>
    Public Shared Function PR_UTIL_EXECQUERYFORRECSEL(ByRef return_value As Nullable(Of Int32), _
                                             ByVal query As String, _
                                             ByVal columninfo As String, _
                                             ByVal criteria As String, _
                                             ByVal rowcount As Nullable(Of Int32)) As DataSet
        Return PR_UTIL_EXECQUERYFORRECSEL(Nothing, return_value, query, columninfo, criteria, rowcount, Nothing)
    End Function

    ''' <summary>
    ''' Adds a caller-chosen connection string name; Nothing or "" still selects ConfigManager's
    ''' default.
    ''' </summary>
    Public Shared Function PR_UTIL_EXECQUERYFORRECSEL(ByRef return_value As Nullable(Of Int32), _
                                             ByVal query As String, _
                                             ByVal columninfo As String, _
                                             ByVal criteria As String, _
                                             ByVal rowcount As Nullable(Of Int32), _
                                             ByVal connectionStringName As String) As DataSet
        Return PR_UTIL_EXECQUERYFORRECSEL(Nothing, return_value, query, columninfo, criteria, rowcount, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form; forwards Nothing as the connection string name to the full overload.
    ''' </summary>
    Public Shared Function PR_UTIL_EXECQUERYFORRECSEL(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal query As String, _
                                             ByVal columninfo As String, _
                                             ByVal criteria As String, _
                                             ByVal rowcount As Nullable(Of Int32)) As DataSet
        Return PR_UTIL_EXECQUERYFORRECSEL(transaction, return_value, query, columninfo, criteria, rowcount, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every PR_UTIL_EXECQUERYFORRECSEL overload. It builds three non-Unicode
    ''' string inputs sized 4000, 1000 and 1000, plus an Int32 row count. Each Nothing string, and a
    ''' rowcount without a value, is sent as SQL NULL.
    ''' </summary>
    Public Shared Function PR_UTIL_EXECQUERYFORRECSEL(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal query As String, _
                                             ByVal columninfo As String, _
                                             ByVal criteria As String, _
                                             ByVal rowcount As Nullable(Of Int32), _
                                             ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("PR_UTIL_EXECQUERYFORRECSEL")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The query text travels as a parameter value, not as command text; the command itself
        ' stays the stored procedure named above.
        If Not (query Is Nothing) Then
            db.AddParameter(dbCommand, "@query", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, query)
        Else
            db.AddParameter(dbCommand, "@query", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The declared length of @query is 4000 characters, four times that of the two parameters
        ' that follow.
        dbCommand.Parameters("@query").Size = 4000

        If Not (columninfo Is Nothing) Then
            db.AddParameter(dbCommand, "@columnInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, columninfo)
        Else
            db.AddParameter(dbCommand, "@columnInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Sizing follows the Add for the same reason as for @query: the named lookup needs the
        ' parameter to exist already.
        dbCommand.Parameters("@columnInfo").Size = 1000

        If Not (criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, criteria)
        Else
            db.AddParameter(dbCommand, "@criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @criteria gets the same 1000-character declared length as @columnInfo.
        dbCommand.Parameters("@criteria").Size = 1000

        ' HasValue picks the branch. For example, rowcount = 50 sends 50, and rowcount = Nothing
        ' sends DBNull; a value of 0 still has a value and is sent as 0.
        If rowcount.HasValue Then
            db.AddParameter(dbCommand, "@rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, rowcount)
        Else
            db.AddParameter(dbCommand, "@rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Everything from here on follows the same execution, status read-back and cleanup steps
        ' as the other procedures.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' If the procedure returns no status value, return_value keeps the value the caller
            ' passed in.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only on the non-transactional path, where this method
            ' owns it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Executer for Pr_BackupBankDatabase"
    ''' <summary>
    ''' Default connection with no transaction. All three arguments are strings, and Nothing in any
    ''' of them becomes SQL NULL.
    ''' </summary>
    Public Shared Function Pr_BackupBankDatabase(ByRef return_value As Nullable(Of Int32), _
                                             ByVal chvpath As String, _
                                             ByVal cdbname As String, _
                                             ByVal workdate As String) As DataSet
        Return Pr_BackupBankDatabase(Nothing, return_value, chvpath, cdbname, workdate, Nothing)
    End Function

    ''' <summary>
    ''' Adds a caller-chosen connection string name, which the full overload checks with
    ''' String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function Pr_BackupBankDatabase(ByRef return_value As Nullable(Of Int32), _
                                             ByVal chvpath As String, _
                                             ByVal cdbname As String, _
                                             ByVal workdate As String, _
                                             ByVal connectionStringName As String) As DataSet
        Return Pr_BackupBankDatabase(Nothing, return_value, chvpath, cdbname, workdate, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form. The procedure runs on the transaction's connection, which stays open
    ''' after the call.
    ''' </summary>
    Public Shared Function Pr_BackupBankDatabase(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal chvpath As String, _
                                             ByVal cdbname As String, _
                                             ByVal workdate As String) As DataSet
        Return Pr_BackupBankDatabase(transaction, return_value, chvpath, cdbname, workdate, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every Pr_BackupBankDatabase overload. It builds three non-Unicode
    ''' variable-length inputs with declared lengths of 100, 25 and 10.
    ''' </summary>
    Public Shared Function Pr_BackupBankDatabase(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal chvpath As String, _
                                             ByVal cdbname As String, _
                                             ByVal workdate As String, _
                                             ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_BackupBankDatabase")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' chvpath is passed through as given. Only Nothing is swapped for DBNull.Value; an empty
        ' path is sent as empty text.
        If Not (chvpath Is Nothing) Then
            db.AddParameter(dbCommand, "@chvPath", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, chvpath)
        Else
            db.AddParameter(dbCommand, "@chvPath", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Sets a declared length of 100 characters for @chvPath.
        dbCommand.Parameters("@chvPath").Size = 100

        If Not (cdbname Is Nothing) Then
            db.AddParameter(dbCommand, "@cDBName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, cdbname)
        Else
            db.AddParameter(dbCommand, "@cDBName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @cDBName is declared at 25 characters, the shortest of the three strings apart from
        ' @WorkDate.
        dbCommand.Parameters("@cDBName").Size = 25

        ' workdate is sent as text, not as a DateTime, so its format is whatever string the caller
        ' builds.
        If Not (workdate Is Nothing) Then
            db.AddParameter(dbCommand, "@WorkDate", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, workdate)
        Else
            db.AddParameter(dbCommand, "@WorkDate", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The 10-character declared length means a ten-character workdate fits exactly.
        dbCommand.Parameters("@WorkDate").Size = 10


        ' Same execution and cleanup steps as the other procedures, with the timeout from
        ' ConfigManager.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The status is copied into return_value only when the server supplied one.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open; only a self-owned connection is
            ' closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Executer for Pr_BankAddingHead"
    Public Shared Function Pr_BankAddingHead(ByRef return_value As Nullable(Of Int32), _
                                            ByVal accountcode As String, _
                                            ByVal accountname As String, _
                                            ByVal cashbookcode As String, _
                                            ByVal minwithcheque As Nullable(Of Decimal), _
                                            ByVal minwithoutcheque As Nullable(Of Decimal), _
                                            ByVal depositloan As String, _
                                            ByVal remarks As String, _
                                            ByVal chvac_type As String, _
                                            ByRef outcode As String) As DataSet
        Return Pr_BankAddingHead(Nothing, return_value, accountcode, accountname, cashbookcode, minwithcheque, minwithoutcheque, depositloan, remarks, chvac_type, outcode, Nothing)
    End Function

    ''' <summary>
    ''' Adds a caller-chosen connection string name; outcode is still passed by reference down the
    ''' chain.
    ''' </summary>
    Public Shared Function Pr_BankAddingHead(ByRef return_value As Nullable(Of Int32), _
                                            ByVal accountcode As String, _
                                            ByVal accountname As String, _
                                            ByVal cashbookcode As String, _
                                            ByVal minwithcheque As Nullable(Of Decimal), _
                                            ByVal minwithoutcheque As Nullable(Of Decimal), _
                                            ByVal depositloan As String, _
                                            ByVal remarks As String, _
                                            ByVal chvac_type As String, _
                                            ByRef outcode As String, _
                                            ByVal connectionStringName As String) As DataSet
        Return Pr_BankAddingHead(Nothing, return_value, accountcode, accountname, cashbookcode, minwithcheque, minwithoutcheque, depositloan, remarks, chvac_type, outcode, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form; the caller must commit for the procedure's changes to persist beyond the
    ''' transaction.
    ''' </summary>
    Public Shared Function Pr_BankAddingHead(ByVal transaction As DbTransaction, _
                                            ByRef return_value As Nullable(Of Int32), _
                                            ByVal accountcode As String, _
                                            ByVal accountname As String, _
                                            ByVal cashbookcode As String, _
                                            ByVal minwithcheque As Nullable(Of Decimal), _
                                            ByVal minwithoutcheque As Nullable(Of Decimal), _
                                            ByVal depositloan As String, _
                                            ByVal remarks As String, _
                                            ByVal chvac_type As String, _
                                            ByRef outcode As String) As DataSet
        Return Pr_BankAddingHead(transaction, return_value, accountcode, accountname, cashbookcode, minwithcheque, minwithoutcheque, depositloan, remarks, chvac_type, outcode, Nothing)
    End Function

    Public Shared Function Pr_BankAddingHead(ByVal transaction As DbTransaction, _
                                            ByRef return_value As Nullable(Of Int32), _
                                            ByVal accountcode As String, _
                                            ByVal accountname As String, _
                                            ByVal cashbookcode As String, _
                                            ByVal minwithcheque As Nullable(Of Decimal), _
                                            ByVal minwithoutcheque As Nullable(Of Decimal), _
                                            ByVal depositloan As String, _
                                            ByVal remarks As String, _
                                            ByVal chvac_type As String, _
                                            ByRef outcode As String, _
                                            ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_BankAddingHead")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @AccountCode is non-Unicode fixed-length. Nothing becomes SQL NULL, and any other
        ' string, including "", is sent as given.
        If Not (accountcode Is Nothing) Then
            db.AddParameter(dbCommand, "@AccountCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, accountcode)
        Else
            db.AddParameter(dbCommand, "@AccountCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The declared length of @AccountCode is 2 characters.
        dbCommand.Parameters("@AccountCode").Size = 2

        If Not (accountname Is Nothing) Then
            db.AddParameter(dbCommand, "@AccountName", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, accountname)
        Else
            db.AddParameter(dbCommand, "@AccountName", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @AccountName uses the same fixed-length type but a declared length of 100.
        dbCommand.Parameters("@AccountName").Size = 100

        If Not (cashbookcode Is Nothing) Then
            db.AddParameter(dbCommand, "@CashBookCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, cashbookcode)
        Else
            db.AddParameter(dbCommand, "@CashBookCode", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @CashBookCode is declared at 4 characters.
        dbCommand.Parameters("@CashBookCode").Size = 4

        ' Currency is chosen for the amount. For example, minwithcheque = 500D sends 500, while a
        ' Nullable with no value sends DBNull.
        If minwithcheque.HasValue Then
            db.AddParameter(dbCommand, "@minWithCheque", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, minwithcheque)
        Else
            db.AddParameter(dbCommand, "@minWithCheque", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The same HasValue rule applies as for @minWithCheque: an amount of 0 is sent as 0, not
        ' as NULL.
        If minwithoutcheque.HasValue Then
            db.AddParameter(dbCommand, "@minWithoutCheque", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, minwithoutcheque)
        Else
            db.AddParameter(dbCommand, "@minWithoutCheque", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not (depositloan Is Nothing) Then
            db.AddParameter(dbCommand, "@DepositLoan", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, depositloan)
        Else
            db.AddParameter(dbCommand, "@DepositLoan", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @DepositLoan has a declared length of 1, so it holds a single character.
        dbCommand.Parameters("@DepositLoan").Size = 1

        If Not (remarks Is Nothing) Then
            db.AddParameter(dbCommand, "@Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, remarks)
        Else
            db.AddParameter(dbCommand, "@Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @Remarks is the one variable-length string among these inputs, with a declared length of
        ' 50.
        dbCommand.Parameters("@Remarks").Size = 50

        If Not (chvac_type Is Nothing) Then
            db.AddParameter(dbCommand, "@ChvAc_Type", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, chvac_type)
        Else
            db.AddParameter(dbCommand, "@ChvAc_Type", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @ChvAc_Type is fixed-length with a declared length of 2.
        dbCommand.Parameters("@ChvAc_Type").Size = 2


        ' Unlike the inputs above, outcode gets no Nothing-to-DBNull substitution; its current
        ' value is handed to AddParameter as is.
        db.AddParameter(dbCommand, "@OutCode", DbType.AnsiStringFixedLength, ParameterDirection.InputOutput, "", DataRowVersion.Current, outcode)
        ' This declared length of 2 applies to @OutCode in both directions, the value sent and the
        ' value read back.
        dbCommand.Parameters("@OutCode").Size = 2


        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both the return status and @OutCode are read only after ExecuteDataSet has consumed
            ' every result set, which is when their values become available.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' outcode changes only when the procedure leaves @OutCode non-null. For example, a
            ' procedure setting @OutCode to 'A1' makes outcode "A1".
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@OutCode"))) Then
                outcode = CStr(db.GetParameterValue(dbCommand, "@OutCode"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup matches the other procedures: the connection is closed only when no
            ' transaction was supplied.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Executer for Pr_LoanRepaymentEMI"
    ''' <summary>
    ''' Takes eleven typed inputs, each Nullable so any of them can be left without a value. It
    ''' forwards to the overload that takes both a transaction and a connection string name, passing
    ''' Nothing for both.
    ''' </summary>
    Public Shared Function Pr_LoanRepaymentEMI(ByRef return_value As Nullable(Of Int32), _
                                             ByVal p_accountid As Nullable(Of Int32), _
                                             ByVal p_expirydate As Nullable(Of DateTime), _
                                             ByVal p_instappfreq As Nullable(Of Int16), _
                                             ByVal p_firstinstallmentdate As Nullable(Of DateTime), _
                                             ByVal p_loanamount As Nullable(Of Decimal), _
                                             ByVal p_installmentamount As Nullable(Of Decimal), _
                                             ByVal p_interestrate As Nullable(Of Decimal), _
                                             ByVal p_sanctiondate As Nullable(Of DateTime), _
                                             ByVal p_penalinterestrate As Nullable(Of Decimal), _
                                             ByVal p_noofinstallment As Nullable(Of Decimal), _
                                             ByVal p_execproc As Nullable(Of Boolean)) As DataSet
        ' Nothing as the transaction means the call will not join a caller's unit of work; Nothing
        ' as the name means the configured default connection.
        Return Pr_LoanRepaymentEMI(Nothing, return_value, p_accountid, p_expirydate, p_instappfreq, p_firstinstallmentdate, p_loanamount, p_installmentamount, p_interestrate, p_sanctiondate, p_penalinterestrate, p_noofinstallment, p_execproc, Nothing)
    End Function

    ''' <summary>
    ''' Adds a caller-chosen connection string name; the transaction is still passed on as Nothing.
    ''' </summary>
    Public Shared Function Pr_LoanRepaymentEMI(ByRef return_value As Nullable(Of Int32), _
                                             ByVal p_accountid As Nullable(Of Int32), _
                                             ByVal p_expirydate As Nullable(Of DateTime), _
                                             ByVal p_instappfreq As Nullable(Of Int16), _
                                             ByVal p_firstinstallmentdate As Nullable(Of DateTime), _
                                             ByVal p_loanamount As Nullable(Of Decimal), _
                                             ByVal p_installmentamount As Nullable(Of Decimal), _
                                             ByVal p_interestrate As Nullable(Of Decimal), _
                                             ByVal p_sanctiondate As Nullable(Of DateTime), _
                                             ByVal p_penalinterestrate As Nullable(Of Decimal), _
                                             ByVal p_noofinstallment As Nullable(Of Decimal), _
                                             ByVal p_execproc As Nullable(Of Boolean), _
                                             ByVal connectionStringName As String) As DataSet
        ' The caller's name is forwarded unchanged, so an empty string still reaches the longest
        ' overload as "".
        Return Pr_LoanRepaymentEMI(Nothing, return_value, p_accountid, p_expirydate, p_instappfreq, p_firstinstallmentdate, p_loanamount, p_installmentamount, p_interestrate, p_sanctiondate, p_penalinterestrate, p_noofinstallment, p_execproc, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form; the caller keeps ownership of the transaction and of its connection.
    ''' </summary>
    Public Shared Function Pr_LoanRepaymentEMI(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal p_accountid As Nullable(Of Int32), _
                                             ByVal p_expirydate As Nullable(Of DateTime), _
                                             ByVal p_instappfreq As Nullable(Of Int16), _
                                             ByVal p_firstinstallmentdate As Nullable(Of DateTime), _
                                             ByVal p_loanamount As Nullable(Of Decimal), _
                                             ByVal p_installmentamount As Nullable(Of Decimal), _
                                             ByVal p_interestrate As Nullable(Of Decimal), _
                                             ByVal p_sanctiondate As Nullable(Of DateTime), _
                                             ByVal p_penalinterestrate As Nullable(Of Decimal), _
                                             ByVal p_noofinstallment As Nullable(Of Decimal), _
                                             ByVal p_execproc As Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction, with Nothing as the connection string name.
        Return Pr_LoanRepaymentEMI(transaction, return_value, p_accountid, p_expirydate, p_instappfreq, p_firstinstallmentdate, p_loanamount, p_installmentamount, p_interestrate, p_sanctiondate, p_penalinterestrate, p_noofinstallment, p_execproc, Nothing)
    End Function

#End Region

End Class
