Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions


Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    #Region "pr_ms_r_getFDCollateralAsSecurityInLoanAdvance"
    ''' <summary>
    ''' Get FD Collateral As Security In Loan Advance
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_orgelementid">IN Parameter: No Description </param>
    ''' <param name="p_date">IN Parameter: No Description </param>
    ''' <param name="p_accounthead">IN Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: No Description </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_ms_r_getFDCollateralAsSecurityInLoanAdvance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accounthead As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        ' An empty or missing connectionStringName falls back to the configured default name, so
        ' passing an empty string behaves the same as passing Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_getFDCollateralAsSecurityInLoanAdvance")
        ' With the ReturnValue direction the value passed in is never sent to the procedure; it
        ' only reserves the slot that receives the procedure's RETURN code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing nullable input is sent as DBNull.Value and reaches the procedure as an
        ' explicit NULL. That overrides any default the procedure declares for the parameter, so
        ' the procedure itself must handle NULL.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    
        If p_accounthead.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    
        ' The caller's current error text is sent in as input. After execution it is replaced only
        ' when the procedure returns a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size or the provider will not bind
        ' it. Text longer than 4000 characters coming back is cut to 4000.
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        ' Leaving debug without a value sends NULL rather than omitting the parameter, so the
        ' procedure's own default for it does not apply.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout covers the whole run, including reading every result set into
            ' the DataSet.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction the library opens and closes its own connection. With one, the
            ' command runs on the transaction's connection and inside that transaction.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values can only be read after all result sets have been consumed,
            ' and ExecuteDataSet has done that by this point. If a NULL comes back, the caller's
            ' previous value is left in place, so a value from an earlier call can survive.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and this assignment converts it to Int32
                ' implicitly.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            ' The DataSet is fully filled and disconnected, so closing the connection in Finally
            ' after this return does not affect it.
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' The connection is closed only when no transaction was passed. A caller's transaction
            ' owns its connection, which must stay open for later commands and for commit or
            ' rollback.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region
  
		 

	


#Region "pr_oss_alm_GetAccountHeadList"
    ''' <summary>
    ''' Get Account Head List
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetAccountHeadList(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction, on the default connection string.
        Return pr_oss_alm_GetAccountHeadList(Nothing, return_value, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Get Account Head List
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetAccountHeadList(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction. An empty or Nothing name still falls back to the default
        ' connection string.
        Return pr_oss_alm_GetAccountHeadList(Nothing, return_value, return_query, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Get Account Head List
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetAccountHeadList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the name selects the default connection string for the Database
        ' object. The command itself runs on the transaction's connection.
        Return pr_oss_alm_GetAccountHeadList(transaction, return_value, return_query, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Get Account Head List
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetAccountHeadList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        ' An empty or missing name uses the configured default connection string.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This procedure takes no filter inputs; besides the return code it has only the query and
        ' error text and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_oss_alm_GetAccountHeadList")
        ' The value passed here is ignored; this slot only receives the RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The caller's return_query text is sent in and may be replaced by the procedure. It
        ' follows the same 4000-character cap as @error.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Without this size the output string cannot be bound, and returned text longer than 4000
        ' characters is truncated.
        CType(dbCommand.Parameters("@Return_Query"), DbParameter).Size = 4000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        ' A missing debug value is sent as explicit NULL, which overrides a declared default in
        ' the procedure.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

      
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' A supplied transaction decides the connection; otherwise the library manages its
            ' own.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' These values are only valid once ExecuteDataSet has read every result set. A NULL
            ' for any of them leaves the caller's variable unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' Only a connection this method opened for itself is closed here; a transaction's
            ' connection is left open for its owner.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region

  
		 

	


#Region "pr_oss_alm_GetGroup"
    ''' <summary>
    ''' Get Group
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetGroup(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction, on the default connection string.
        Return pr_oss_alm_GetGroup(Nothing, return_value, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Get Group
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetGroup(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction. An empty or Nothing name falls back to the default.
        Return pr_oss_alm_GetGroup(Nothing, return_value, return_query, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Get Group
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetGroup(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the name picks the default connection string. The transaction's
        ' connection is what the command runs on.
        Return pr_oss_alm_GetGroup(transaction, return_value, return_query, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Get Group
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetGroup(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Like the account head list, this procedure takes no filter inputs.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_oss_alm_GetGroup")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The query text goes in and comes back and is capped at 4000 characters on return.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        CType(dbCommand.Parameters("@Return_Query"), DbParameter).Size = 4000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        ' NULL is sent explicitly when debug has no value, so the procedure's default does not
        ' apply.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

      
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' These are read after every result set has been consumed. A NULL leaves the caller's
            ' earlier value in place.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' Left open when a transaction was supplied, because that connection belongs to the
            ' caller.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region

  
		 

	


#Region "pr_oss_alm_GetStatement"
    ''' <summary>
    ''' Get Statement
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="p_date">IN Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetStatement(ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction, on the default connection string.
        Return pr_oss_alm_GetStatement(Nothing, return_value, p_subgroupid, p_date, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Get Statement
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="p_date">IN Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetStatement(ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction. An empty or Nothing name falls back to the default.
        Return pr_oss_alm_GetStatement(Nothing, return_value, p_subgroupid, p_date, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Get Statement
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="p_date">IN Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetStatement(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the name picks the default connection string; the command runs on the
        ' transaction's connection.
        Return pr_oss_alm_GetStatement(transaction, return_value, p_subgroupid, p_date, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Get Statement
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="p_date">IN Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetStatement(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Unlike the other alm procedures, this one has no @Return_Query slot, only the sub-group,
        ' the date, the error text and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_oss_alm_GetStatement")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing sub-group id is sent as explicit NULL, and the procedure decides what NULL
        ' selects.
        If p_subgroupid.HasValue Then
            db.AddParameter(dbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            db.AddParameter(dbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    
        ' A missing date is sent as explicit NULL as well, overriding any default the procedure
        ' declares.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Error text returned beyond 4000 characters is truncated.
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

      
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL here leaves the caller's return_value unchanged, so an earlier code can
            ' remain.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' Closed only when no transaction was passed; a supplied transaction keeps its
            ' connection open.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region

  
		 

	


#Region "pr_oss_alm_GetSubGroup"
    ''' <summary>
    ''' Get Sub Group
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_groupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroup(ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction, on the default connection string.
        Return pr_oss_alm_GetSubGroup(Nothing, return_value, p_groupid, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Get Sub Group
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_groupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroup(ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction. An empty or Nothing name falls back to the default.
        Return pr_oss_alm_GetSubGroup(Nothing, return_value, p_groupid, return_query, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Get Sub Group
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_groupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroup(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the name picks the default connection string; the command runs on the
        ' transaction's connection.
        Return pr_oss_alm_GetSubGroup(transaction, return_value, p_groupid, return_query, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Get Sub Group
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_groupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroup(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_oss_alm_GetSubGroup")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing group id reaches the procedure as explicit NULL rather than as its declared
        ' default.
        If p_groupid.HasValue Then
            db.AddParameter(dbCommand, "@p_GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_groupid)
        Else
            db.AddParameter(dbCommand, "@p_GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    

        ' The query text goes in and comes back and is capped at 4000 characters on return.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        CType(dbCommand.Parameters("@Return_Query"), DbParameter).Size = 4000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

      
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' These are read only after all result sets are consumed. A NULL keeps the caller's
            ' previous value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' The connection is kept open when it belongs to a caller's transaction.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region

  
		 

	


#Region "pr_oss_alm_GetSubGroupColumn"
    ''' <summary>
    ''' Get Sub Group Column
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupColumn(ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction, on the default connection string.
        Return pr_oss_alm_GetSubGroupColumn(Nothing, return_value, p_subgroupid, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Get Sub Group Column
    ''' </summary>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupColumn(ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction. An empty or Nothing name falls back to the default.
        Return pr_oss_alm_GetSubGroupColumn(Nothing, return_value, p_subgroupid, return_query, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Get Sub Group Column
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupColumn(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the name picks the default connection string; the command runs on the
        ' transaction's connection.
        Return pr_oss_alm_GetSubGroupColumn(transaction, return_value, p_subgroupid, return_query, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Get Sub Group Column
    ''' </summary>
    ''' <param name="transaction">Current Transaction : System.Data.Common.DbTransaction.</param>
    ''' <param name="return_value">OUT Parameter: No Description </param>
    ''' <param name="p_subgroupid">IN Parameter: No Description </param>
    ''' <param name="return_query">INOUT Parameter: No Description </param>
    ''' <param name="error">INOUT Parameter: No Description </param>
    ''' <param name="debug">IN Parameter: for Bug </param>
    ''' <param name="connectionStringName">ConnectionString Name</param>
    ''' <returns>: No Description </returns>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupColumn(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_subgroupid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_oss_alm_GetSubGroupColumn")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing sub-group id reaches the procedure as explicit NULL rather than as its
        ' declared default.
        If p_subgroupid.HasValue Then
            db.AddParameter(dbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            db.AddParameter(dbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
    

        ' The query text goes in and comes back and is capped at 4000 characters on return.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        CType(dbCommand.Parameters("@Return_Query"), DbParameter).Size = 4000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        CType(dbCommand.Parameters("@error"), DbParameter).Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

      
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' These are read only after all result sets are consumed. A NULL keeps the caller's
            ' previous value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
          
            Return returnDataSet
          
        Catch e As Exception
            Throw e

        Finally
            ' The connection is kept open when it belongs to a caller's transaction.
            If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                dbCommand.Connection.Close()
            End If
        End Try 

    End Function


#End Region

  
		 

	


End Class
