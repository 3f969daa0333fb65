' Wraps a set of stored procedures behind shared methods that each build a command, bind its
' parameters, run it and return the whole result as a DataSet. For each procedure, the shorter
' overloads fill in Nothing for the transaction, the connection-string name or both, then forward
' to the longest form, which does the work. That form picks a Database from the given
' connection-string name or from ConfigManager's default. It then adds the return-value, input,
' error and debug parameters and executes, with or without the caller's transaction. Afterwards it
' copies the return status and error text back through the ByRef arguments. Inputs without a value
' are sent as NULL, and the connection is closed afterwards only when no transaction was passed
' in.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_a_UserRightsRetrive with a free-text condition. Only this full form is offered, so
    ''' callers pass the transaction (or Nothing) and the connection-string name (or Nothing for the
    ''' default) themselves. The ByRef return_value and error are overwritten with what the
    ''' procedure sends back, unless that comes back as NULL.
    ''' </summary>
    Public Shared Function pr_a_UserRightsRetrive(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_condition As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        ' Nothing and a zero-length name both select the configured default, so only a non-empty
        ' name switches to another configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Each parameter below is added by name, and the same name is used again to resize it and
        ' to read outputs back, so a rename must be made in every one of those places.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_UserRightsRetrive")

        ' The caller's incoming return_value is only the starting value; with ReturnValue
        ' direction, the procedure's RETURN status replaces it after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Only a Nothing reference becomes NULL here; any string instance is sent as text, so a
        ' caller that wants NULL must pass Nothing.
        If (Not (p_condition) Is Nothing) Then
            db.AddParameter(command, "@p_Condition", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_condition)
        Else
            db.AddParameter(command, "@p_Condition", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after AddParameter by looking the parameter up by name, which works only
        ' if it matches the spelling used when adding it.
        command.Parameters("@p_Condition").Size = 4000


        ' InputOutput direction: the caller's current error text goes in, and whatever the
        ' procedure leaves in the parameter is read back after execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The declared size of 4000 bounds the text going in and the room given to the value
        ' written back by the procedure.
        command.Parameters("@error").Size = 4000


        ' A debug flag with no value is sent as NULL rather than False, so the procedure receives
        ' "not given" instead of an explicit False.
        If (debug.HasValue = True) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager in every full form in this file, so changing it
            ' there affects all of these procedure calls at once.
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            ' Without a transaction, the library runs the command on a connection of its own. With
            ' one, the command runs on the transaction's connection and takes part in the caller's
            ' uncommitted work.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                ' Outputs are read only after ExecuteDataSet has filled every result set, which is
                ' when return and output values are available. A NULL leaves the caller's value as
                ' it was: a caller that passed 5 still holds 5, but holds 0 if the procedure
                ' returns 0.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@error")))) Then
                ' The error text follows the same rule: a NULL keeps the caller's text, and any
                ' other value replaces it.
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes the connection only when this method owns it; with a caller's transaction,
            ' the connection must stay open so the caller can commit or roll back. AndAlso ensures
            ' State is read only after Connection is known not to be Nothing.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs outside any transaction on the default database; it forwards to the full form, so
    ''' return_value and error are updated exactly as there.
    ''' </summary>
    Public Shared Function pr_a_getActiveModules(ByRef return_value As System.Nullable(Of Integer), p_isactive As System.Nullable(Of Boolean), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getActiveModules(Nothing, return_value, p_isactive, p_userid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Uses a chosen connection-string name with no transaction; Nothing or an empty name still
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_a_getActiveModules(ByRef return_value As System.Nullable(Of Integer), p_isactive As System.Nullable(Of Boolean), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getActiveModules(Nothing, return_value, p_isactive, p_userid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; the caller keeps ownership of
    ''' the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_a_getActiveModules(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_isactive As System.Nullable(Of Boolean), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getActiveModules(transaction, return_value, p_isactive, p_userid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_a_getActiveModules. It sends two optional filters plus the error and debug
    ''' parameters, then returns every result set the procedure produces in one DataSet.
    ''' </summary>
    Public Shared Function pr_a_getActiveModules(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_isactive As System.Nullable(Of Boolean), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_getActiveModules")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Each filter is tested separately. For example, p_isactive = Nothing with p_userid = 7
        ' sends @p_IsActive as NULL and @p_UserID as 7.
        If (p_isactive.HasValue = True) Then
            db.AddParameter(command, "@p_IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isactive)
        Else
            db.AddParameter(command, "@p_IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        If (p_userid.HasValue = True) Then
            db.AddParameter(command, "@p_UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' This flag is spelled @debug here but @Debug in pr_a_UserRightsRetrive; the spelling
        ' differs between methods, so copy it carefully when editing.
        If (debug.HasValue = True) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                ' Same read-back as in the other full forms: a non-NULL status overwrites the
                ' caller's return_value, and a NULL keeps it.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@error")))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed here only for calls made without a transaction;
            ' transactional calls leave the connection to its owner.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default database, no transaction; forwards both ids unchanged to the full form.
    ''' </summary>
    Public Shared Function pr_a_getAdditionalUserRightsPopulateMenus(ByRef return_value As System.Nullable(Of Integer), p_moduleid As System.Nullable(Of Integer), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getAdditionalUserRightsPopulateMenus(Nothing, return_value, p_moduleid, p_userid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Chosen connection-string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_getAdditionalUserRightsPopulateMenus(ByRef return_value As System.Nullable(Of Integer), p_moduleid As System.Nullable(Of Integer), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getAdditionalUserRightsPopulateMenus(Nothing, return_value, p_moduleid, p_userid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Caller's transaction on the default database.
    ''' </summary>
    Public Shared Function pr_a_getAdditionalUserRightsPopulateMenus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_moduleid As System.Nullable(Of Integer), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getAdditionalUserRightsPopulateMenus(transaction, return_value, p_moduleid, p_userid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_a_getAdditionalUserRightsPopulateMenus. Either id may be Nothing and is
    ''' then sent as NULL; the DataSet holds whatever result sets the procedure returns.
    ''' </summary>
    Public Shared Function pr_a_getAdditionalUserRightsPopulateMenus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_moduleid As System.Nullable(Of Integer), p_userid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_getAdditionalUserRightsPopulateMenus")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' For example, p_moduleid = 4 with p_userid = Nothing sends @p_moduleId as 4 and @p_userId
        ' as NULL.
        If (p_moduleid.HasValue = True) Then
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        If (p_userid.HasValue = True) Then
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The lower-case @error name is reused by the Size line and by the read-back after
        ' execution, so all three must stay in step.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                ' Converted to Integer? only when not NULL, since casting DBNull to a number would
                ' throw.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@error")))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller, and closes it otherwise.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' No filters; default database, no transaction.
    ''' </summary>
    Public Shared Function pr_a_getAllMenus(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getAllMenus(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' No filters, chosen connection-string name.
    ''' </summary>
    Public Shared Function pr_a_getAllMenus(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getAllMenus(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' No filters, caller's transaction.
    ''' </summary>
    Public Shared Function pr_a_getAllMenus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getAllMenus(transaction, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_a_getAllMenus. Only the error text and debug flag are sent, so the result
    ''' depends solely on the procedure and the data it reads.
    ''' </summary>
    Public Shared Function pr_a_getAllMenus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_getAllMenus")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Even with no input filters, error is still InputOutput, so the caller's text reaches the
        ' procedure and may be replaced afterwards.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                ' The transactional path lets these rows reflect changes the caller has made but
                ' not yet committed.
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@error")))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The same ownership test as in the other full forms decides whether this method
            ' closes the connection.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default database, no transaction; forwards both inputs unchanged.
    ''' </summary>
    Public Shared Function pr_a_getCashierLimitAmount(ByRef return_value As System.Nullable(Of Integer), p_transactiontype As System.Nullable(Of Integer), p_cashierid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getCashierLimitAmount(Nothing, return_value, p_transactiontype, p_cashierid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Chosen connection-string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_getCashierLimitAmount(ByRef return_value As System.Nullable(Of Integer), p_transactiontype As System.Nullable(Of Integer), p_cashierid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getCashierLimitAmount(Nothing, return_value, p_transactiontype, p_cashierid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Caller's transaction on the default database.
    ''' </summary>
    Public Shared Function pr_a_getCashierLimitAmount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_transactiontype As System.Nullable(Of Integer), p_cashierid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getCashierLimitAmount(transaction, return_value, p_transactiontype, p_cashierid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_a_getCashierLimitAmount, taking an optional transaction type and cashier
    ''' id.
    ''' </summary>
    Public Shared Function pr_a_getCashierLimitAmount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_transactiontype As System.Nullable(Of Integer), p_cashierid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_getCashierLimitAmount")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' For example, p_transactiontype = 2 with p_cashierid = Nothing sends @p_transactionType
        ' as 2 and @p_cashierId as NULL.
        If (p_transactiontype.HasValue = True) Then
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        If (p_cashierid.HasValue = True) Then
            db.AddParameter(command, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
        Else
            db.AddParameter(command, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Here the error parameter is spelled @Error with a capital letter. The Size lookup below
        ' and the read-back after execution use that spelling too, so all three must change
        ' together.
        db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout is applied before execution starts; setting it after
            ' ExecuteDataSet would have no effect on this call.
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@Error")))) Then
                ' The read uses the capitalised name added above; a lower-case name would not
                ' match the parameter this method created.
                [error] = CType(db.GetParameterValue(command, "@Error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was supplied and it is still open.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Default database, no transaction; forwards both ids unchanged.
    ''' </summary>
    Public Shared Function pr_a_getDesignation(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_designationid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getDesignation(Nothing, return_value, p_orgelementid, p_designationid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Chosen connection-string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_getDesignation(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_designationid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getDesignation(Nothing, return_value, p_orgelementid, p_designationid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Caller's transaction on the default database.
    ''' </summary>
    Public Shared Function pr_a_getDesignation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_designationid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getDesignation(transaction, return_value, p_orgelementid, p_designationid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_a_getDesignation. With p_orgelementid = 3 and p_designationid = Nothing,
    ''' the procedure receives 3 and NULL.
    ''' </summary>
    Public Shared Function pr_a_getDesignation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), p_designationid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_a_getDesignation")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A missing org element id becomes NULL instead of 0, so the procedure receives no value
        ' rather than the id 0.
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        If (p_designationid.HasValue = True) Then
            db.AddParameter(command, "@p_DesignationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            db.AddParameter(command, "@p_DesignationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives the error text a declared size of 4000 characters, as in the other methods here.
        command.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut


            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                ' The caller's transaction must belong to the same database as the one chosen
                ' above, since the command runs on the transaction's connection.
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Command has completed. So set output Parameter to their respective Variable                         

            If (Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")))) Then
                ' The return status replaces the caller's value only when it is not NULL.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If

            If (Not (IsDBNull(db.GetParameterValue(command, "@error")))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A transaction's connection stays open for its owner; otherwise an open connection is
            ' closed here.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection-string name, so the
    ''' default database is used outside any transaction.
    ''' </summary>
    Public Overloads Shared Function pr_a_getEmployeeByOrgElement(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getEmployeeByOrgElement(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Passes the chosen connection-string name on, with no transaction; an empty name still
    ''' selects the default.
    ''' </summary>
    Public Overloads Shared Function pr_a_getEmployeeByOrgElement(ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_a_getEmployeeByOrgElement(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs in the caller's transaction with the default connection-string name; the ByRef
    ''' return_value and error are passed through so the callee's updates reach the caller.
    ''' </summary>
    Public Overloads Shared Function pr_a_getEmployeeByOrgElement(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_a_getEmployeeByOrgElement(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function


End Class
