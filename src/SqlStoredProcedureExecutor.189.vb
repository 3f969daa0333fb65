' Runs a group of named stored procedures through the Enterprise Library Database abstraction and
' returns each result as a DataSet. Each call also passes back the procedure's integer return
' value and an error text, both by reference. For each procedure, the public overloads differ only
' in whether a transaction and a connection string name are supplied. The shorter overloads fill
' the gaps with Nothing and forward to the full overload, which does all the work. The full
' overload picks the database, builds the command, turns each Nullable argument into a value or
' DBNull, runs inside or outside the caller's transaction, copies the output parameters back, and
' closes only a connection it opened outside a transaction. The shared ConfigManager supplies the
' default connection name and the command timeout for every call.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Sql

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Only overload for pr_s_getDeductions. Pass Nothing for transaction to run on a separate
    ''' connection, and Nothing or an empty string for connectionStringName to use the configured
    ''' default. return_value and [error] are both read in and written back, and each keeps the
    ''' caller's value when the procedure hands back NULL for it.
    ''' </summary>
    Public Shared Function pr_s_getDeductions(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' Null and empty are tested together, so passing an empty string behaves exactly like
        ' passing Nothing and selects the name held by ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            ' The name must be a connection entry known to the Enterprise Library configuration;
            ' an unknown name fails here, before any command is built.
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' The command text is the procedure name, and the parameter names added below must be ones
        ' that this procedure declares.
        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDeductions")


        ' The return-value slot sends no value to the server, because ReturnValue parameters only
        ' carry data back; it is read after execution.
        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' InputOutput means the caller's current text is sent to the procedure and may be replaced
        ' by whatever the procedure writes back.
        db.AddParameter(thisCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size. 4000 bounds the text the
        ' procedure can hand back, so a longer message returns cut to 4000 characters.
        thisCommand.Parameters("@error").Size = 4000

        ' The Nullable Boolean is unwrapped by hand: with no value the parameter carries
        ' DBNull.Value, so SQL NULL is sent; with a value such as True, that value is sent.
        If (debug.HasValue) Then
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            ' The timeout comes from shared configuration rather than the provider default, so
            ' every procedure in this class waits the same configured time.
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            ' Without a transaction, Enterprise Library supplies a connection for this one call.
            ' With a transaction, the command runs on the transaction's connection, and the caller
            ' stays responsible for committing, rolling back and closing it.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            ' Output parameters are read only after execution has finished and the rows are in the
            ' DataSet. A DBNull result leaves the caller's return_value as it was passed in;
            ' otherwise, for example a return of 0, the Object value is converted into the
            ' Nullable Int32.
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            ' Same rule for the error text: a NULL leaves the caller's string untouched, so a
            ' message seen afterwards may be the one the caller passed in rather than one the
            ' procedure wrote.
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@error"))
            End If

            ' Finally still runs after this Return, so the connection is closed only after the
            ' results have already been copied into the DataSet.
            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            ' Runs on success and on exception. Only a connection used without a transaction is
            ' closed, because closing a transaction's connection would end the caller's
            ' transaction. The Nothing check covers a command that never had a connection
            ' attached.
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDepartment: each supplies Nothing for whichever of
    ''' transaction and connectionStringName is absent and calls the six-argument version, which
    ''' holds all the behaviour.
    ''' </summary>
    Public Shared Function pr_s_getDepartment(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Nothing for both the transaction and the name means a separate connection to the
        ' configured default database.
        Return pr_s_getDepartment(Nothing, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDepartment(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDepartment(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_s_getDepartment(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' With a transaction but no name, the Database object still comes from the configured
        ' default name, while execution happens on the transaction's own connection.
        Return pr_s_getDepartment(transaction, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs pr_s_getDepartment under the same connection, execution and cleanup rules as
    ''' pr_s_getDeductions, with one optional Int32 input placed between the return value and the
    ''' error text.
    ''' </summary>
    Public Shared Function pr_s_getDepartment(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDepartment")


        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing sends NULL and leaves any handling of a missing id to the procedure; a value
        ' such as 7 is sent as 7.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(thisCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(thisCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(thisCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        thisCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@error"))
            End If

            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDesignation, which takes no filter arguments, only the
    ''' return value, error and debug parameters.
    ''' </summary>
    Public Shared Function pr_s_getDesignation(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignation(Nothing, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDesignation(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDesignation(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_s_getDesignation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignation(transaction, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload: apart from error and debug there are no inputs, so the rows returned depend
    ''' only on the procedure and on database state.
    ''' </summary>
    Public Shared Function pr_s_getDesignation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDesignation")


        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This procedure's error parameter is spelled "@Error". The size assignment and the
        ' read-back below use the same string, so renaming it means changing all of these lines
        ' together.
        db.AddParameter(thisCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        thisCommand.Parameters("@Error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@Error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@Error"))
            End If

            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDesignationList, with the same argument shape as
    ''' pr_s_getDesignation.
    ''' </summary>
    Public Shared Function pr_s_getDesignationList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationList(Nothing, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDesignationList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDesignationList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_s_getDesignationList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationList(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDesignationList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDesignationList")


        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(thisCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        thisCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            ' The debug parameter is sent with exactly this lower-case spelling, unlike the
            ' "@Debug" used by the procedures above.
            db.AddParameter(thisCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@error"))
            End If

            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDesignationStepWiseSlab. Here p_entrydate is a Nullable
    ''' Int32, not a date, and is passed on unchanged.
    ''' </summary>
    Public Shared Function pr_s_getDesignationStepWiseSlab(ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationStepWiseSlab(Nothing, return_value, p_entrydate, p_designationid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDesignationStepWiseSlab(ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDesignationStepWiseSlab(Nothing, return_value, p_entrydate, p_designationid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_s_getDesignationStepWiseSlab(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationStepWiseSlab(transaction, return_value, p_entrydate, p_designationid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload: two optional Int32 filters, entry date and then designation id, are added in
    ''' that order before the error parameter.
    ''' </summary>
    Public Shared Function pr_s_getDesignationStepWiseSlab(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDesignationStepWiseSlab")


        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each optional filter is unwrapped separately, so any mix works; for example, p_entrydate
        ' = Nothing with p_designationid = 3 sends NULL and 3.
        If (p_entrydate.HasValue) Then
            db.AddParameter(thisCommand, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
        Else
            db.AddParameter(thisCommand, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_designationid.HasValue) Then
            db.AddParameter(thisCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            db.AddParameter(thisCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(thisCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        thisCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@error"))
            End If

            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDesignationWiseAllowances, which takes the most filters in
    ''' this class: designation, entry date, organisation element and step.
    ''' </summary>
    Public Shared Function pr_s_getDesignationWiseAllowances(ByRef return_value As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_stepid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationWiseAllowances(Nothing, return_value, p_designationid, p_entrydate, p_orgelementid, p_stepid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_s_getDesignationWiseAllowances(ByRef return_value As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_stepid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDesignationWiseAllowances(Nothing, return_value, p_designationid, p_entrydate, p_orgelementid, p_stepid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_s_getDesignationWiseAllowances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_stepid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationWiseAllowances(transaction, return_value, p_designationid, p_entrydate, p_orgelementid, p_stepid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload: four optional filters are each mapped to a value or NULL, then the error and
    ''' debug parameters follow, as in the other procedures.
    ''' </summary>
    Public Shared Function pr_s_getDesignationWiseAllowances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of System.DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_stepid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            '' Access DB
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim thisCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDesignationWiseAllowances")


        db.AddParameter(thisCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_designationid.HasValue) Then
            db.AddParameter(thisCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            db.AddParameter(thisCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike in the slab procedures, the entry date here is a DateTime sent as
        ' DbType.DateTime; Nothing still becomes NULL.
        If (p_entrydate.HasValue) Then
            db.AddParameter(thisCommand, "@p_entryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
        Else
            db.AddParameter(thisCommand, "@p_entryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_orgelementid.HasValue) Then
            db.AddParameter(thisCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(thisCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_stepid.HasValue) Then
            db.AddParameter(thisCommand, "@p_stepid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_stepid)
        Else
            db.AddParameter(thisCommand, "@p_stepid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(thisCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        thisCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            ' The lower-case "@debug" spelling is used here, as for pr_s_getDesignationList.
            db.AddParameter(thisCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(thisCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            thisCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(thisCommand)
            Else
                returnDataSet = db.ExecuteDataSet(thisCommand, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(thisCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(thisCommand, "@error"))) Then
                [error] = CStr(db.GetParameterValue(thisCommand, "@error"))
            End If

            Return returnDataSet
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso (Not thisCommand.Connection Is Nothing) AndAlso thisCommand.Connection.State = ConnectionState.Open Then
                thisCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwarding overloads for pr_s_getDesignationWiseSlab, with the same argument shape as
    ''' pr_s_getDesignationStepWiseSlab: entry date as a Nullable Int32, then designation id.
    ''' </summary>
    Public Shared Function pr_s_getDesignationWiseSlab(ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationWiseSlab(Nothing, return_value, p_entrydate, p_designationid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Passes Nothing as the transaction, so the target overload runs on its own connection and
    ''' closes it afterwards.
    ''' </summary>
    Public Shared Function pr_s_getDesignationWiseSlab(ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_s_getDesignationWiseSlab(Nothing, return_value, p_entrydate, p_designationid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Keeps the caller's transaction and passes Nothing as the connection name, so the Database
    ''' object comes from the configured default while the command runs on the transaction's
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getDesignationWiseSlab(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_entrydate As System.Nullable(Of Int32), ByVal p_designationid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_s_getDesignationWiseSlab(transaction, return_value, p_entrydate, p_designationid, [error], debug, Nothing)

    End Function

End Class
