Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic


Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetMiscChargesDetails] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetMiscChargesDetails:Declare @err_msg varchar(8000),
    '@tmpError varchar(8000),
    '@tmpCurrentRow varchar(8000)
    '
    'Select 
    '
    'MCTransactionM.MiscChargesName MiscChargesTitle
    '		,MCTransactionM.AppliedOnDate ApplicationDate 		
    '		,MCTransactionM.Remarks	
    '		,Customer.CustomerName AccountTitleContraCustomerName		
    '		,CustomerAccount.AccountNumber AccountCode		
    '		,ISNULL(Pr_x_GetVoucherCBAmount(MCTransactionM.VoucherId,CASE WHEN 0=AccountPeriodId%12 THEN 12 ELSE AccountPeriodId%12 END),0) Amount
    '		From 
    '		Common_Mst_tr_MiscCharges	MCTransactionM 
    '		INNER JOIN Mst_CustomerAccount CustomerAccount  ON MCTransactionM.AccountId = CustomerAccount.AccountID
    '		LEFT OUTER JOIN MST_Customer_Business_Association_Association CustomerAssociation ON CustomerAssociation.CustomerAccountAssociationID = CustomerAccount.CustomerAccountID
    '		LEFT OUTER JOIN Mst_Customer Customer ON CustomerAssociation.CustomerId = Customer.CustomerId
    '		WHERE MCTransactionM.MiscChargesId = @p_MiscChargesId	
    'END	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetMiscChargesDetails] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetMiscChargesDetails](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_miscchargesid As System.Nullable(Of Int32), _
            p_userid As System.Nullable(Of Int32), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs the procedure once and returns every result set it produces as tables of one
        ' DataSet. The return code and the @error text come back through the ByRef arguments. This
        ' procedure has only this overload, so callers always pass both the transaction and the
        ' connection name. Nothing is accepted for either.
        Dim db As Database = Nothing
        ' A Nothing or empty name falls back to the configured default connection. The shorter
        ' overloads rely on this when they pass Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Per the summary, Amount uses the month index AccountPeriodId % 12 with 0 mapped to 12.
        ' Period 24 gives month 12 and period 25 gives month 1. A missing voucher amount comes
        ' back as 0, and the customer name can be NULL because those joins are outer.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetMiscChargesDetails")
        ' With the ReturnValue direction, the value passed in is not sent. return_value is written
        ' only after the call, from the status the procedure returns.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_miscchargesid.HasValue Then
            ' The empty source column and the row version matter only when a DataAdapter updates
            ' from a DataRow. Here the value comes straight from the argument.
            db.AddParameter(cmd, "@p_MiscChargesId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_miscchargesid)
        Else
            ' An absent id is sent as an explicit SQL NULL, so any default declared in the
            ' procedure is not applied. Per the summary WHERE clause, equality with NULL matches
            ' no charge and the result table is empty.
            db.AddParameter(cmd, "@p_MiscChargesId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Because the direction is InputOutput, whatever the caller holds in [error] is sent to
        ' the procedure as well as read back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size must be set after AddParameter and under the same name, since the lookup is by
        ' name. It caps the text read back at 4000 characters, so longer messages from the
        ' procedure are cut there.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            ' A missing debug flag is sent as an explicit NULL, so the procedure sees NULL and not
            ' any default it declares.
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This stays Nothing only if execution throws, and then the exception propagates. A normal
        ' return always carries the DataSet from ExecuteDataSet.
        Dim retValue As DataSet = Nothing
        Try
            ' The configured timeout is set before the branch so that both execute paths use it.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the library opens a connection from db for this one call.
            ' With one, the command runs on the transaction's connection, so the caller's work and
            ' this read share one unit.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Return and output values are read only after ExecuteDataSet has filled the DataSet,
            ' because SQL Server sends them after all result sets. A NULL leaves the caller's
            ' ByRef value as it was instead of clearing it.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it. With a transaction, the
            ' connection belongs to the caller and must stay open until they commit or roll back,
            ' so closing it here would end their transaction. The null and state checks skip the
            ' close when there is no connection or it is no longer open.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColBatchNumber:Declare @Out_BatchNumber varchar(20)
    '		,@p_err varchar(MAX)
    '	EXECUTE [YesERP_Bank].[dbo].[Pr_x_GetNHFColBatchNumber] 24450,
    ' 
    ' 'Jan 15 2014 12:00AM'
    '		,@Out_BatchNumber OUTPUT
    '		,@p_err OUTPUT		
    '	
    '	PRINT @Out_BatchNumber
    '	PRINT @p_err 	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColBatchNumber](ByRef return_value As System.Nullable(Of Int32), _
            p_accountid As System.Nullable(Of Int32), _
            p_sheetdate As System.Nullable(Of Date), _
            ByRef p_out_batchnumber As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection, so the full overload opens and
        ' closes its own connection.
        Return [Pr_x_GetNHFColBatchNumber](Nothing, return_value, p_accountid, p_sheetdate, p_out_batchnumber, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColBatchNumber:Declare @Out_BatchNumber varchar(20)
    '		,@p_err varchar(MAX)
    '	EXECUTE [YesERP_Bank].[dbo].[Pr_x_GetNHFColBatchNumber] 24450,
    ' 
    ' 'Jan 15 2014 12:00AM'
    '		,@Out_BatchNumber OUTPUT
    '		,@p_err OUTPUT		
    '	
    '	PRINT @Out_BatchNumber
    '	PRINT @p_err 	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColBatchNumber](ByRef return_value As System.Nullable(Of Int32), _
            p_accountid As System.Nullable(Of Int32), _
            p_sheetdate As System.Nullable(Of Date), _
            ByRef p_out_batchnumber As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, so the named connection is opened and closed inside the
        ' call.
        Return [Pr_x_GetNHFColBatchNumber](Nothing, return_value, p_accountid, p_sheetdate, p_out_batchnumber, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColBatchNumber:Declare @Out_BatchNumber varchar(20)
    '		,@p_err varchar(MAX)
    '	EXECUTE [YesERP_Bank].[dbo].[Pr_x_GetNHFColBatchNumber] 24450,
    ' 
    ' 'Jan 15 2014 12:00AM'
    '		,@Out_BatchNumber OUTPUT
    '		,@p_err OUTPUT		
    '	
    '	PRINT @Out_BatchNumber
    '	PRINT @p_err 	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColBatchNumber](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_accountid As System.Nullable(Of Int32), _
            p_sheetdate As System.Nullable(Of Date), _
            ByRef p_out_batchnumber As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction and the default connection name. The connection
        ' stays open for the caller.
        Return [Pr_x_GetNHFColBatchNumber](transaction, return_value, p_accountid, p_sheetdate, p_out_batchnumber, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColBatchNumber:Declare @Out_BatchNumber varchar(20)
    '		,@p_err varchar(MAX)
    '	EXECUTE [YesERP_Bank].[dbo].[Pr_x_GetNHFColBatchNumber] 24450,
    ' 
    ' 'Jan 15 2014 12:00AM'
    '		,@Out_BatchNumber OUTPUT
    '		,@p_err OUTPUT		
    '	
    '	PRINT @Out_BatchNumber
    '	PRINT @p_err 	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColBatchNumber] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColBatchNumber](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_accountid As System.Nullable(Of Int32), _
            p_sheetdate As System.Nullable(Of Date), _
            ByRef p_out_batchnumber As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Same flow as the other executors, plus a string output for the batch number. No error
        ' text is returned by this one.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetNHFColBatchNumber")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_sheetdate.HasValue Then
            ' DbType.DateTime sends the time of day as well. A date-only value arrives as
            ' midnight, so callers comparing on the sheet date should pass dates without a time
            ' part.
            db.AddParameter(cmd, "@p_sheetDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sheetdate)
        Else
            db.AddParameter(cmd, "@p_sheetDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput, so the caller's current text is sent in. p_out_batchnumber is replaced only
        ' when the procedure sets a non-NULL value.
        db.AddParameter(cmd, "@p_Out_BatchNumber", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_batchnumber)
        ' Batch numbers longer than 100 characters are cut when read back. The summary declares
        ' the procedure-side variable as varchar(20), which fits within this size.
        cmd.Parameters("@p_Out_BatchNumber").Size = 100
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet = Nothing
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' If the procedure leaves the batch number NULL, the caller keeps whatever it passed
            ' in. Reset the variable first if a stale value would mislead.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_BatchNumber"))) Then
                p_out_batchnumber = CType(db.GetParameterValue(cmd, "@p_Out_BatchNumber"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as above: the connection is closed only when no transaction was
            ' supplied.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColDataFileMaxV:/*
    'Created On	:	Nov 14, 2011
    'Description	:	Get Maximum NHFColDataFileMaxV IDs
    'EXECUTE Pr_x_GetNHFColDataFileMaxV 5008,80	
    '*/
    'IF EXISTS(Select 1 From Common_Mst_tr_NHFColDataFileMaxV ColDataFile
    '				Where ColDataFile.AccountPeriodId = @p_AccountPeriodId)
    'BEGIN
    '	Select 
    '		ColDataFile.NHFColDataFileMaxVId
    '	From Common_Mst_tr_NHFColDataFileMaxV 	ColDataFile
    '		Where ColDataFile.AccountPeriodId = @p_AccountPeriodId
    'END			
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColDataFileMaxV](ByRef return_value As System.Nullable(Of Int32), _
            p_accountperiodid As System.Nullable(Of Int32), _
            ByRef p_out_maxid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection.
        Return [Pr_x_GetNHFColDataFileMaxV](Nothing, return_value, p_accountperiodid, p_out_maxid, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColDataFileMaxV:/*
    'Created On	:	Nov 14, 2011
    '	Description	:	Get Maximum NHFColDataFileMaxV IDs
    '	EXECUTE Pr_x_GetNHFColDataFileMaxV 5008,80	
    '*/
    'IF EXISTS(Select 1 From Common_Mst_tr_NHFColDataFileMaxV ColDataFile
    '				Where ColDataFile.AccountPeriodId = @p_AccountPeriodId)
    'BEGIN
    '	Select 
    '		ColDataFile.NHFColDataFileMaxVId
    '	From Common_Mst_tr_NHFColDataFileMaxV 	ColDataFile
    '		Where ColDataFile.AccountPeriodId = @p_AccountPeriodId
    'END			
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColDataFileMaxV](ByRef return_value As System.Nullable(Of Int32), _
            p_accountperiodid As System.Nullable(Of Int32), _
            ByRef p_out_maxid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, using the named connection.
        Return [Pr_x_GetNHFColDataFileMaxV](Nothing, return_value, p_accountperiodid, p_out_maxid, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColDataFileMaxV:/*
    'Created On	:	Nov 14, 2011
    '	Description	:	Get Maximum NHFColDataFileMaxV IDs
    '	EXECUTE Pr_x_GetNHFColDataFileMaxV 5008,80	
    '*/
    'IF EXISTS(Select 1 From Common_Mst_tr_NHFColDataFileMaxV ColDataFile
    '				Where ColDataFile.AccountPeriodId = @p_AccountPeriodId)
    'BEGIN
    '	Select 
    '		ColDataFile.NHFColDataFileMaxVId
    '	From Common_Mst_tr_NHFColDataFileMaxV 	ColDataFile
    '		Where ColDataFile.AccountPeriodId = @p_AccountPeriodId
    'END			
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColDataFileMaxV](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_accountperiodid As System.Nullable(Of Int32), _
            ByRef p_out_maxid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction. The connection is left open for them.
        Return [Pr_x_GetNHFColDataFileMaxV](transaction, return_value, p_accountperiodid, p_out_maxid, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetNHFColDataFileMaxV:/*
    'Created On	:	Nov 14, 2011
    '	Description	:	Get Maximum NHFColDataFileMaxV IDs
    '	EXECUTE Pr_x_GetNHFColDataFileMaxV 5008,80	
    '*/
    'IF EXISTS(Select 1 From Common_Mst_tr_NHFColDataFileMaxV ColDataFile
    '				Where ColDataFile.AccountPeriodId = @p_AccountPeriodId)
    'BEGIN
    '	Select 
    '		ColDataFile.NHFColDataFileMaxVId
    '	From Common_Mst_tr_NHFColDataFileMaxV 	ColDataFile
    '		Where ColDataFile.AccountPeriodId = @p_AccountPeriodId
    'END			
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetNHFColDataFileMaxV] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetNHFColDataFileMaxV](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_accountperiodid As System.Nullable(Of Int32), _
            ByRef p_out_maxid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The id comes back through p_out_maxid and any rows for the period through the DataSet.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetNHFColDataFileMaxV")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountperiodid.HasValue Then
            db.AddParameter(cmd, "@p_AccountPeriodId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountperiodid)
        Else
            db.AddParameter(cmd, "@p_AccountPeriodId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput, so the caller's current value is passed in as it stands. There is no
        ' HasValue branch here as there is for the input ids.
        db.AddParameter(cmd, "@p_Out_MaxId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maxid)
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet = Nothing
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ' Per the summary, the select runs only when a row exists for the period, so the
                ' DataSet can come back with no tables at all. Check Tables.Count before reading
                ' Tables(0).
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_MaxId"))) Then
                ' The id is overwritten only when the procedure returns a non-NULL value.
                ' Otherwise the previous value stays, so clear it before the call when a leftover
                ' id could be mistaken for a fresh one.
                p_out_maxid = db.GetParameterValue(cmd, "@p_Out_MaxId")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was passed, for the reason
            ' given on the first executor.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIAppAffrList:Select 
    '		PMIAppAffr.PMIAppAffrId
    '		,PMIAppAffr.CustomerAccountId
    '	From Common_Trn_Tr_PMIAppAffr	Pmiappaffr
    '	WHERE Pmiappaffr.PMIBatchId = @p_PMIBatchId
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIAppAffrList](ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection.
        Return [Pr_x_GetPMIAppAffrList](Nothing, return_value, p_pmibatchid, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIAppAffrList:Select 
    '		PMIAppAffr.PMIAppAffrId
    '		,PMIAppAffr.CustomerAccountId
    '	From Common_Trn_Tr_PMIAppAffr	Pmiappaffr
    '	WHERE Pmiappaffr.PMIBatchId = @p_PMIBatchId
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIAppAffrList](ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, using the named connection.
        Return [Pr_x_GetPMIAppAffrList](Nothing, return_value, p_pmibatchid, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIAppAffrList:Select 
    '		PMIAppAffr.PMIAppAffrId
    '		,PMIAppAffr.CustomerAccountId
    '	From Common_Trn_Tr_PMIAppAffr	Pmiappaffr
    '	WHERE Pmiappaffr.PMIBatchId = @p_PMIBatchId
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIAppAffrList](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction, so the connection stays open after the call.
        Return [Pr_x_GetPMIAppAffrList](transaction, return_value, p_pmibatchid, debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIAppAffrList:Select 
    '		PMIAppAffr.PMIAppAffrId
    '		,PMIAppAffr.CustomerAccountId
    '	From Common_Trn_Tr_PMIAppAffr	Pmiappaffr
    '	WHERE Pmiappaffr.PMIBatchId = @p_PMIBatchId
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIAppAffrList] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIAppAffrList](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Returns the affair rows of one batch and the return code. No error text is passed back,
        ' unlike the charge and pay-order executors.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetPMIAppAffrList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_pmibatchid.HasValue Then
            db.AddParameter(cmd, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pmibatchid)
        Else
            ' A NULL batch id matches no row under the summary's equality filter, so the result
            ' table is empty and is not a list of every batch.
            db.AddParameter(cmd, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If debug.HasValue Then
            ' This procedure's parameter is spelled @Debug, unlike @debug in the charge and
            ' batch-number executors. Keep the spelling as it is when editing.
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet = Nothing
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it, as in the other executors.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIBatchDetails:/*
    ' Created On:	Mar 4,2011
    ' Description:	This procedure returns the pmi batch details
    ' Exec Pr_x_GetPMITransaction 1242
    '*/
    '		
    'Select 
    '		PMIBatch.PMIBatchId
    '		,PMIBatch.BatchDate 
    '		,PMIBatch.AccountPeriodId
    '	From Common_Trn_Tr_PMIBatch PMIBatch	 	
    '	WHERE PMIBatch.PMIBatchId = @p_PMIBatchId	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIBatchDetails](ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32)) As DataSet
        ' Forwards with no transaction and the default connection. This procedure takes no debug
        ' flag.
        Return [Pr_x_GetPMIBatchDetails](Nothing, return_value, p_pmibatchid, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIBatchDetails:/*
    ' Created On:	Mar 4,2011
    ' Description:	This procedure returns the pmi batch details
    ' Exec Pr_x_GetPMITransaction 1242
    '*/
    '		
    'Select 
    '		PMIBatch.PMIBatchId
    '		,PMIBatch.BatchDate 
    '		,PMIBatch.AccountPeriodId
    '	From Common_Trn_Tr_PMIBatch PMIBatch	 	
    '	WHERE PMIBatch.PMIBatchId = @p_PMIBatchId	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIBatchDetails](ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, using the named connection.
        Return [Pr_x_GetPMIBatchDetails](Nothing, return_value, p_pmibatchid, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIBatchDetails:/*
    ' Created On:	Mar 4,2011
    ' Description:	This procedure returns the pmi batch details
    ' Exec Pr_x_GetPMITransaction 1242
    '*/
    '		
    'Select 
    '		PMIBatch.PMIBatchId
    '		,PMIBatch.BatchDate 
    '		,PMIBatch.AccountPeriodId
    '	From Common_Trn_Tr_PMIBatch PMIBatch	 	
    '	WHERE PMIBatch.PMIBatchId = @p_PMIBatchId	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIBatchDetails](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32)) As DataSet
        ' Forwards with the caller's transaction, so the connection is not closed here.
        Return [Pr_x_GetPMIBatchDetails](transaction, return_value, p_pmibatchid, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPMIBatchDetails:/*
    ' Created On:	Mar 4,2011
    ' Description:	This procedure returns the pmi batch details
    ' Exec Pr_x_GetPMITransaction 1242
    '*/
    '		
    'Select 
    '		PMIBatch.PMIBatchId
    '		,PMIBatch.BatchDate 
    '		,PMIBatch.AccountPeriodId
    '	From Common_Trn_Tr_PMIBatch PMIBatch	 	
    '	WHERE PMIBatch.PMIBatchId = @p_PMIBatchId	
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPMIBatchDetails] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPMIBatchDetails](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_pmibatchid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        ' Sends only the batch id and the return code: no debug flag and no error text. Per the
        ' summary, at most the rows matching the id come back, each with its date and account
        ' period.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetPMIBatchDetails")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_pmibatchid.HasValue Then
            db.AddParameter(cmd, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pmibatchid)
        Else
            ' A NULL id gives an empty table under the summary's equality filter.
            db.AddParameter(cmd, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet = Nothing
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction keeps its connection open; only a connection opened here is
            ' closed.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPayOrderListForStopPayment:/*
    'Created On		:	Jan 10, 2011
    'Description		:	Get list of cheque leafs having bank id as -1
    '*/
    'BEGIN	
    'Select
    '					PayOrder.PayOrderId 	
    '					,ChequeType.ChequeTypeId
    '					,ChequeType.Name ChequeTypeName
    '					,PayOrder.ChequeNumber
    '					,PayOrder.ChequeLeafId
    '					,CASE COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) WHEN 1 THEN Customer.CustomerName +'' NOC'' 	ELSE  Customer.CustomerName +'' AO'' END CustomerName
    '					,PayOrder.Amount
    '					,PayOrder.Remarks
    '					,PayOrder.ChequeDate				
    '					,CASE WHEN ISNULL(PayOrder.ChequeDate,'''')='''' THEN '''' ELSE 
    '				Substring(CAST(PayOrder.ChequeDate AS Varchar(20)),0,12) END As trasactionDateFiltered
    '				   ,COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) CustomerAssociatedCount
    '				   					
    '			FROM 
    '				Common_Trn_Tr_PayOrder PayOrder
    '				INNER JOIN Common_Trn_Tr_PayOrderCustomerAssociation PayCustAssn ON PayOrder.PayOrderId=PayCustAssn.PayOrderId AND PayOrder.IsActive=1	AND PayCustAssn.IsActive=1		
    '					AND  PayOrder.BankBranchId=-1 
    '				INNER JOIN Common_Trn_Tr_ChequeType ChequeType ON ChequeType.ChequeTypeId=PayOrder.ChequeTypeId AND ChequeType.IsActive=1
    '				INNER JOIN Mst_CustomerAccount CustomerAccount  ON PayCustAssn.CustomerAccountId = CustomerAccount.CustomerAccountId AND CustomerAccount.IsActive=1		
    '				INNER JOIN Mst_CustomerAccountType CustomerAccountType  ON CustomerAccount.CustomerAccountTypeId = CustomerAccountType.CustomerAccountTypeId AND CustomerAccountType.IsActive=1
    '				INNER JOIN MST_Customer_Business_Association_Association CustomerAssociation ON CustomerAccount.CustomerAccountId = CustomerAssociation.CustomerAccountAssociationID AND CustomerAssociation.IsActive=1
    '				INNER JOIN Mst_Customer Customer ON CustomerAssociation.CustomerID = Customer.CustomerId AND Customer.IsActive=1
    '				INNER JOIN Mst_AddressType AddressType ON Customer.AddressTypeId = AddressType.AddressTypeID AND AddressType.IsActive=1	 
    '				LEFT JOIN	Common_Trn_Map_CustomerAccountBalance GLBalance	ON CustomerAccount.CustomerAccountId = GLBalance.CustomerAccountId AND GLBalance.AccountPeriodId=dbo.Pr_x_GetCurrentAccountPeriodId()	
    '				LEFT JOIN	Common_Trn_Map_ContraPayorder ContraPayorder ON ContraPayorder.PayorderId=PayOrder.PayorderId AND ContraPayorder.IsActive=1		
    '				LEFT JOIN	Common_Trn_Tr_Contra Contra	ON Contra.ContraId=ContraPayorder.ContraId AND Contra.IsActive = 1				
    '				LEFT JOIN common_trn_tr_contratransactiondetails ContraTransactionDetails ON ContraTransactionDetails.ContraId = Contra.ContraId AND ContraTransactionDetails.IsActive=1				
    '				LEFT JOIN common_trn_tr_stoppay StopPayment ON StopPayment.PayOrderId=PayOrder.PayorderId AND StopPayment.IsActive=1 --For approved stopped cheques
    '				LEFT JOIN common_trn_tr_statusapproval ST ON ST.TransactionId=StopPayment.StopPayId AND ST.IsActive=1 AND ST.Status=2  -- 
    '		Where 
    '				(@p_ShowAll = 1) OR  
    '				(
    '					(@p_ShowAll=0) AND
    '	 				(StopPayment.PayOrderId IS NULL)   -- FOR ALL DEFAULT SHOWN ALL VALID CHEQUES   AND NOT DANGLING  AND ALSO NOT STOP PAYMENT APPROVED 
    '						AND
    '	 				(ContraTransactionDetails.ContraTransactionDetailId IS NOT NULL) -- FOR ALL DANGLING CHEQUES
    '						AND
    '					(--OR ( (ST.StatusApprovalId IS NULL) --AND StopPayment.PayOrderId IS NULL ) -- FOR ALL SHOW ALL REQUESTED CHEQUES INCLUDING DANGLING AND VOID CHEQUES
    '							CASE 
    '								WHEN DATEDIFF(month,ISNULL(PayOrder.ChequeDate,PayOrder.CreatedDate),dbo.Pr_x_GetSystemFrameworkDatetime())<=6 THEN 0-- STALE CHEQUES	
    '								WHEN ISNULL(GLBalance.Amount,0)<0  THEN 1								
    '								ELSE 0									 
    '								END
    '					)
    '				)
    '	END
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPayOrderListForStopPayment](ByRef return_value As System.Nullable(Of Int32), _
            p_showall As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection. A Nothing show-all flag yields
        ' an empty list, as noted on the full overload.
        Return [Pr_x_GetPayOrderListForStopPayment](Nothing, return_value, p_showall, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPayOrderListForStopPayment:/*
    'Created On		:	Jan 10, 2011
    'Description		:	Get list of cheque leafs having bank id as -1
    '*/
    'BEGIN	
    'Select
    '					PayOrder.PayOrderId 	
    '					,ChequeType.ChequeTypeId
    '					,ChequeType.Name ChequeTypeName
    '					,PayOrder.ChequeNumber
    '					,PayOrder.ChequeLeafId
    '					,CASE COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) WHEN 1 THEN Customer.CustomerName +'' NOC'' 	ELSE  Customer.CustomerName +'' AO'' END CustomerName
    '					,PayOrder.Amount
    '					,PayOrder.Remarks
    '					,PayOrder.ChequeDate				
    '					,CASE WHEN ISNULL(PayOrder.ChequeDate,'''')='''' THEN '''' ELSE 
    '				Substring(CAST(PayOrder.ChequeDate AS Varchar(20)),0,12) END As trasactionDateFiltered
    '				   ,COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) CustomerAssociatedCount
    '				   					
    '			FROM 
    '				Common_Trn_Tr_PayOrder PayOrder
    '				INNER JOIN Common_Trn_Tr_PayOrderCustomerAssociation PayCustAssn ON PayOrder.PayOrderId=PayCustAssn.PayOrderId AND PayOrder.IsActive=1	AND PayCustAssn.IsActive=1		
    '					AND  PayOrder.BankBranchId=-1 
    '				INNER JOIN Common_Trn_Tr_ChequeType ChequeType ON ChequeType.ChequeTypeId=PayOrder.ChequeTypeId AND ChequeType.IsActive=1
    '				INNER JOIN Mst_CustomerAccount CustomerAccount  ON PayCustAssn.CustomerAccountId = CustomerAccount.CustomerAccountId AND CustomerAccount.IsActive=1		
    '				INNER JOIN Mst_CustomerAccountType CustomerAccountType  ON CustomerAccount.CustomerAccountTypeId = CustomerAccountType.CustomerAccountTypeId AND CustomerAccountType.IsActive=1
    '				INNER JOIN MST_Customer_Business_Association_Association CustomerAssociation ON CustomerAccount.CustomerAccountId = CustomerAssociation.CustomerAccountAssociationID AND CustomerAssociation.IsActive=1
    '				INNER JOIN Mst_Customer Customer ON CustomerAssociation.CustomerID = Customer.CustomerId AND Customer.IsActive=1
    '				INNER JOIN Mst_AddressType AddressType ON Customer.AddressTypeId = AddressType.AddressTypeID AND AddressType.IsActive=1	 
    '				LEFT JOIN	Common_Trn_Map_CustomerAccountBalance GLBalance	ON CustomerAccount.CustomerAccountId = GLBalance.CustomerAccountId AND GLBalance.AccountPeriodId=dbo.Pr_x_GetCurrentAccountPeriodId()	
    '				LEFT JOIN	Common_Trn_Map_ContraPayorder ContraPayorder ON ContraPayorder.PayorderId=PayOrder.PayorderId AND ContraPayorder.IsActive=1		
    '				LEFT JOIN	Common_Trn_Tr_Contra Contra	ON Contra.ContraId=ContraPayorder.ContraId AND Contra.IsActive = 1				
    '				LEFT JOIN common_trn_tr_contratransactiondetails ContraTransactionDetails ON ContraTransactionDetails.ContraId = Contra.ContraId AND ContraTransactionDetails.IsActive=1				
    '				LEFT JOIN common_trn_tr_stoppay StopPayment ON StopPayment.PayOrderId=PayOrder.PayorderId AND StopPayment.IsActive=1 --For approved stopped cheques
    '				LEFT JOIN common_trn_tr_statusapproval ST ON ST.TransactionId=StopPayment.StopPayId AND ST.IsActive=1 AND ST.Status=2  -- 
    '		Where 
    '				(@p_ShowAll = 1) OR  
    '				(
    '					(@p_ShowAll=0) AND
    '	 				(StopPayment.PayOrderId IS NULL)   -- FOR ALL DEFAULT SHOWN ALL VALID CHEQUES   AND NOT DANGLING  AND ALSO NOT STOP PAYMENT APPROVED 
    '						AND
    '	 				(ContraTransactionDetails.ContraTransactionDetailId IS NOT NULL) -- FOR ALL DANGLING CHEQUES
    '						AND
    '					(--OR ( (ST.StatusApprovalId IS NULL) --AND StopPayment.PayOrderId IS NULL ) -- FOR ALL SHOW ALL REQUESTED CHEQUES INCLUDING DANGLING AND VOID CHEQUES
    '							CASE 
    '								WHEN DATEDIFF(month,ISNULL(PayOrder.ChequeDate,PayOrder.CreatedDate),dbo.Pr_x_GetSystemFrameworkDatetime())<=6 THEN 0-- STALE CHEQUES	
    '								WHEN ISNULL(GLBalance.Amount,0)<0  THEN 1								
    '								ELSE 0									 
    '								END
    '					)
    '				)
    '	END
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPayOrderListForStopPayment](ByRef return_value As System.Nullable(Of Int32), _
            p_showall As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction, using the named connection.
        Return [Pr_x_GetPayOrderListForStopPayment](Nothing, return_value, p_showall, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPayOrderListForStopPayment:/*
    'Created On		:	Jan 10, 2011
    'Description		:	Get list of cheque leafs having bank id as -1
    '*/
    'BEGIN	
    'Select
    '					PayOrder.PayOrderId 	
    '					,ChequeType.ChequeTypeId
    '					,ChequeType.Name ChequeTypeName
    '					,PayOrder.ChequeNumber
    '					,PayOrder.ChequeLeafId
    '					,CASE COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) WHEN 1 THEN Customer.CustomerName +'' NOC'' 	ELSE  Customer.CustomerName +'' AO'' END CustomerName
    '					,PayOrder.Amount
    '					,PayOrder.Remarks
    '					,PayOrder.ChequeDate				
    '					,CASE WHEN ISNULL(PayOrder.ChequeDate,'''')='''' THEN '''' ELSE 
    '				Substring(CAST(PayOrder.ChequeDate AS Varchar(20)),0,12) END As trasactionDateFiltered
    '				   ,COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) CustomerAssociatedCount
    '				   					
    '			FROM 
    '				Common_Trn_Tr_PayOrder PayOrder
    '				INNER JOIN Common_Trn_Tr_PayOrderCustomerAssociation PayCustAssn ON PayOrder.PayOrderId=PayCustAssn.PayOrderId AND PayOrder.IsActive=1	AND PayCustAssn.IsActive=1		
    '					AND  PayOrder.BankBranchId=-1 
    '				INNER JOIN Common_Trn_Tr_ChequeType ChequeType ON ChequeType.ChequeTypeId=PayOrder.ChequeTypeId AND ChequeType.IsActive=1
    '				INNER JOIN Mst_CustomerAccount CustomerAccount  ON PayCustAssn.CustomerAccountId = CustomerAccount.CustomerAccountId AND CustomerAccount.IsActive=1		
    '				INNER JOIN Mst_CustomerAccountType CustomerAccountType  ON CustomerAccount.CustomerAccountTypeId = CustomerAccountType.CustomerAccountTypeId AND CustomerAccountType.IsActive=1
    '				INNER JOIN MST_Customer_Business_Association_Association CustomerAssociation ON CustomerAccount.CustomerAccountId = CustomerAssociation.CustomerAccountAssociationID AND CustomerAssociation.IsActive=1
    '				INNER JOIN Mst_Customer Customer ON CustomerAssociation.CustomerID = Customer.CustomerId AND Customer.IsActive=1
    '				INNER JOIN Mst_AddressType AddressType ON Customer.AddressTypeId = AddressType.AddressTypeID AND AddressType.IsActive=1	 
    '				LEFT JOIN	Common_Trn_Map_CustomerAccountBalance GLBalance	ON CustomerAccount.CustomerAccountId = GLBalance.CustomerAccountId AND GLBalance.AccountPeriodId=dbo.Pr_x_GetCurrentAccountPeriodId()	
    '				LEFT JOIN	Common_Trn_Map_ContraPayorder ContraPayorder ON ContraPayorder.PayorderId=PayOrder.PayorderId AND ContraPayorder.IsActive=1		
    '				LEFT JOIN	Common_Trn_Tr_Contra Contra	ON Contra.ContraId=ContraPayorder.ContraId AND Contra.IsActive = 1				
    '				LEFT JOIN common_trn_tr_contratransactiondetails ContraTransactionDetails ON ContraTransactionDetails.ContraId = Contra.ContraId AND ContraTransactionDetails.IsActive=1				
    '				LEFT JOIN common_trn_tr_stoppay StopPayment ON StopPayment.PayOrderId=PayOrder.PayorderId AND StopPayment.IsActive=1 --For approved stopped cheques
    '				LEFT JOIN common_trn_tr_statusapproval ST ON ST.TransactionId=StopPayment.StopPayId AND ST.IsActive=1 AND ST.Status=2  -- 
    '		Where 
    '				(@p_ShowAll = 1) OR  
    '				(
    '					(@p_ShowAll=0) AND
    '	 				(StopPayment.PayOrderId IS NULL)   -- FOR ALL DEFAULT SHOWN ALL VALID CHEQUES   AND NOT DANGLING  AND ALSO NOT STOP PAYMENT APPROVED 
    '						AND
    '	 				(ContraTransactionDetails.ContraTransactionDetailId IS NOT NULL) -- FOR ALL DANGLING CHEQUES
    '						AND
    '					(--OR ( (ST.StatusApprovalId IS NULL) --AND StopPayment.PayOrderId IS NULL ) -- FOR ALL SHOW ALL REQUESTED CHEQUES INCLUDING DANGLING AND VOID CHEQUES
    '							CASE 
    '								WHEN DATEDIFF(month,ISNULL(PayOrder.ChequeDate,PayOrder.CreatedDate),dbo.Pr_x_GetSystemFrameworkDatetime())<=6 THEN 0-- STALE CHEQUES	
    '								WHEN ISNULL(GLBalance.Amount,0)<0  THEN 1								
    '								ELSE 0									 
    '								END
    '					)
    '				)
    '	END
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPayOrderListForStopPayment](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_showall As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction and the default connection name.
        Return [Pr_x_GetPayOrderListForStopPayment](transaction, return_value, p_showall, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPayOrderListForStopPayment:/*
    'Created On		:	Jan 10, 2011
    'Description		:	Get list of cheque leafs having bank id as -1
    '*/
    'BEGIN	
    'Select
    '					PayOrder.PayOrderId 	
    '					,ChequeType.ChequeTypeId
    '					,ChequeType.Name ChequeTypeName
    '					,PayOrder.ChequeNumber
    '					,PayOrder.ChequeLeafId
    '					,CASE COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) WHEN 1 THEN Customer.CustomerName +'' NOC'' 	ELSE  Customer.CustomerName +'' AO'' END CustomerName
    '					,PayOrder.Amount
    '					,PayOrder.Remarks
    '					,PayOrder.ChequeDate				
    '					,CASE WHEN ISNULL(PayOrder.ChequeDate,'''')='''' THEN '''' ELSE 
    '				Substring(CAST(PayOrder.ChequeDate AS Varchar(20)),0,12) END As trasactionDateFiltered
    '				   ,COUNT(1) OVER(PARTITION BY PayCustAssn.PayOrderId) CustomerAssociatedCount
    '				   					
    '			FROM 
    '				Common_Trn_Tr_PayOrder PayOrder
    '				INNER JOIN Common_Trn_Tr_PayOrderCustomerAssociation PayCustAssn ON PayOrder.PayOrderId=PayCustAssn.PayOrderId AND PayOrder.IsActive=1	AND PayCustAssn.IsActive=1		
    '					AND  PayOrder.BankBranchId=-1 
    '				INNER JOIN Common_Trn_Tr_ChequeType ChequeType ON ChequeType.ChequeTypeId=PayOrder.ChequeTypeId AND ChequeType.IsActive=1
    '				INNER JOIN Mst_CustomerAccount CustomerAccount  ON PayCustAssn.CustomerAccountId = CustomerAccount.CustomerAccountId AND CustomerAccount.IsActive=1		
    '				INNER JOIN Mst_CustomerAccountType CustomerAccountType  ON CustomerAccount.CustomerAccountTypeId = CustomerAccountType.CustomerAccountTypeId AND CustomerAccountType.IsActive=1
    '				INNER JOIN MST_Customer_Business_Association_Association CustomerAssociation ON CustomerAccount.CustomerAccountId = CustomerAssociation.CustomerAccountAssociationID AND CustomerAssociation.IsActive=1
    '				INNER JOIN Mst_Customer Customer ON CustomerAssociation.CustomerID = Customer.CustomerId AND Customer.IsActive=1
    '				INNER JOIN Mst_AddressType AddressType ON Customer.AddressTypeId = AddressType.AddressTypeID AND AddressType.IsActive=1	 
    '				LEFT JOIN	Common_Trn_Map_CustomerAccountBalance GLBalance	ON CustomerAccount.CustomerAccountId = GLBalance.CustomerAccountId AND GLBalance.AccountPeriodId=dbo.Pr_x_GetCurrentAccountPeriodId()	
    '				LEFT JOIN	Common_Trn_Map_ContraPayorder ContraPayorder ON ContraPayorder.PayorderId=PayOrder.PayorderId AND ContraPayorder.IsActive=1		
    '				LEFT JOIN	Common_Trn_Tr_Contra Contra	ON Contra.ContraId=ContraPayorder.ContraId AND Contra.IsActive = 1				
    '				LEFT JOIN common_trn_tr_contratransactiondetails ContraTransactionDetails ON ContraTransactionDetails.ContraId = Contra.ContraId AND ContraTransactionDetails.IsActive=1				
    '				LEFT JOIN common_trn_tr_stoppay StopPayment ON StopPayment.PayOrderId=PayOrder.PayorderId AND StopPayment.IsActive=1 --For approved stopped cheques
    '				LEFT JOIN common_trn_tr_statusapproval ST ON ST.TransactionId=StopPayment.StopPayId AND ST.IsActive=1 AND ST.Status=2  -- 
    '		Where 
    '				(@p_ShowAll = 1) OR  
    '				(
    '					(@p_ShowAll=0) AND
    '	 				(StopPayment.PayOrderId IS NULL)   -- FOR ALL DEFAULT SHOWN ALL VALID CHEQUES   AND NOT DANGLING  AND ALSO NOT STOP PAYMENT APPROVED 
    '						AND
    '	 				(ContraTransactionDetails.ContraTransactionDetailId IS NOT NULL) -- FOR ALL DANGLING CHEQUES
    '						AND
    '					(--OR ( (ST.StatusApprovalId IS NULL) --AND StopPayment.PayOrderId IS NULL ) -- FOR ALL SHOW ALL REQUESTED CHEQUES INCLUDING DANGLING AND VOID CHEQUES
    '							CASE 
    '								WHEN DATEDIFF(month,ISNULL(PayOrder.ChequeDate,PayOrder.CreatedDate),dbo.Pr_x_GetSystemFrameworkDatetime())<=6 THEN 0-- STALE CHEQUES	
    '								WHEN ISNULL(GLBalance.Amount,0)<0  THEN 1								
    '								ELSE 0									 
    '								END
    '					)
    '				)
    '	END
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPayOrderListForStopPayment] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPayOrderListForStopPayment](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_showall As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Sends the show-all flag and reads back the return code and @error text. The rows are the
        ' pay orders eligible for stop payment, as in the summary.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Per the summary, CustomerName gets " NOC" when the pay order has exactly one active
        ' customer association and " AO" when it has two or more. CustomerAssociatedCount carries
        ' that same count. Every row has BankBranchId -1, and a pay order with several
        ' associations appears once per association.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_GetPayOrderListForStopPayment")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_showall.HasValue Then
            ' True returns every active pay order with BankBranchId -1. False adds the
            ' stop-payment, contra and balance conditions from the summary.
            db.AddParameter(cmd, "@p_ShowAll", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showall)
        Else
            ' A missing flag is sent as SQL NULL. Per the summary query, neither @p_ShowAll = 1
            ' nor @p_ShowAll = 0 is then true, so the list comes back empty instead of falling
            ' back to either mode.
            db.AddParameter(cmd, "@p_ShowAll", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Error text longer than 4000 characters is cut when read back, the same cap as the charge
        ' executor.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet = Nothing
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL message leaves the caller's [error] string as it was. Clear it before the
            ' call if an old message could be taken for a new one.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when no transaction was supplied; the caller still owns a transactional
            ' connection.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPostInfoForYearEnd:/*
    'Created On	:	April 09, 2013
    'Description	:	Get Post Info Based On Post Id For New Finanial Year
    'EXECUTE [Pr_x_GetPostInfoForYearEnd] 2,-1
    '*/
    'Declare @GLCarriedForwardValue bit
    '			,@PFSummationPostedValue bit
    '			,@IsNewFinancialYearValue bit
    '			,@ResultSet bit
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPostInfoForYearEnd](ByRef return_value As System.Nullable(Of Int32), _
            p_financialyearid As System.Nullable(Of Int32), _
            ByRef p_out_isglcarriedforward As System.Nullable(Of Boolean), _
            ByRef p_out_ispfsummationposted As System.Nullable(Of Boolean), _
            ByRef p_out_isnewfinancialyear As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards every ByRef flag and the error text unchanged, with no transaction and the
        ' default connection. The three flags come back through the same arguments the caller
        ' passed.
        Return [Pr_x_GetPostInfoForYearEnd](Nothing, return_value, p_financialyearid, p_out_isglcarriedforward, p_out_ispfsummationposted, p_out_isnewfinancialyear, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPostInfoForYearEnd:/*
    'Created On	:	April 09, 2013
    'Description	:	Get Post Info Based On Post Id For New Finanial Year
    'EXECUTE [Pr_x_GetPostInfoForYearEnd] 2,-1
    '*/
    'Declare @GLCarriedForwardValue bit
    '			,@PFSummationPostedValue bit
    '			,@IsNewFinancialYearValue bit
    '			,@ResultSet bit
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPostInfoForYearEnd](ByRef return_value As System.Nullable(Of Int32), _
            p_financialyearid As System.Nullable(Of Int32), _
            ByRef p_out_isglcarriedforward As System.Nullable(Of Boolean), _
            ByRef p_out_ispfsummationposted As System.Nullable(Of Boolean), _
            ByRef p_out_isnewfinancialyear As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction and the named connection, passing the ByRef flags and the
        ' error text through.
        Return [Pr_x_GetPostInfoForYearEnd](Nothing, return_value, p_financialyearid, p_out_isglcarriedforward, p_out_ispfsummationposted, p_out_isnewfinancialyear, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    '''Summary of Pr_x_GetPostInfoForYearEnd:/*
    'Created On	:	April 09, 2013
    'Description	:	Get Post Info Based On Post Id For New Finanial Year
    'EXECUTE [Pr_x_GetPostInfoForYearEnd] 2,-1
    '*/
    'Declare @GLCarriedForwardValue bit
    '			,@PFSummationPostedValue bit
    '			,@IsNewFinancialYearValue bit
    '			,@ResultSet bit
    ''' </summary>
    ''' <remarks>
    ''' This method executes the database operation	[dbo].[Pr_x_GetPostInfoForYearEnd] against the connection referenced by the connectionStringName
    ''' </remarks>
    Public Shared Function [Pr_x_GetPostInfoForYearEnd](transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
            p_financialyearid As System.Nullable(Of Int32), _
            ByRef p_out_isglcarriedforward As System.Nullable(Of Boolean), _
            ByRef p_out_ispfsummationposted As System.Nullable(Of Boolean), _
            ByRef p_out_isnewfinancialyear As System.Nullable(Of Boolean), _
            ByRef [error] As String, _
            debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction and Nothing for the connection name, so the
        ' default connection is used and the caller keeps ownership of the transaction.
        Return [Pr_x_GetPostInfoForYearEnd](transaction, return_value, p_financialyearid, p_out_isglcarriedforward, p_out_ispfsummationposted, p_out_isnewfinancialyear, [error], debug, Nothing)
    End Function



End Class
