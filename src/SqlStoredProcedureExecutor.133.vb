' Runs a set of stored procedures and returns each result as a DataSet. For every procedure, the
' shorter overloads fill in Nothing for the transaction, the connection string name or both, and
' forward to the fullest overload. That overload picks a Database from the given name or the
' configured default. It builds a stored-procedure command with a return-value slot, the inputs,
' an in-out @error string and @debug, and runs it inside or outside the caller's transaction. It
' then copies the return code and the @error text back through the ByRef arguments. A connection
' is closed here only when no transaction was given; when one was given, its connection stays
' under the caller's control.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DataAccessComponent
Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Name:pr_p_GetColumnHeading
    ''' Description:This Stored Procedure is used to Get heading for appraisal form
    ''' EXEC	@return_value = [dbo].[pr_p_GetColumnHeading]
    ''' @p_loanAnnexId = NULL,
    ''' @error = ,
    ''' @debug = 0
    ''' </summary>
    ''' <param name="p_loanannexid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetColumnHeading( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        p_loanannexid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        ' The Database is created afresh on every call rather than kept in a field. A
        ' connectionStringName that is Nothing or "" falls back to
        ' ConfigManager.ConnectionStringName, so passing an empty name behaves exactly like
        ' passing Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so the parameters added below are matched to the
        ' procedure by their name strings. Each string here must match the procedure's own
        ' parameter name; the VB argument names play no part.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetColumnHeading")

        ' Added first so it takes the return-value slot. ADO.NET sends no value for a ReturnValue
        ' parameter, so whatever the caller holds in return_value has no effect on the call; it is
        ' only overwritten afterwards.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing id is sent as DBNull, so the procedure receives an explicit NULL. Because the
        ' parameter is always supplied, any default declared for it in the procedure is not used.
        ' For example, p_loanannexid = Nothing sends NULL and p_loanannexid = 12 sends 12.
        If p_loanannexid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid)
        Else
            db.AddParameter(dbCommand, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Unlike the inputs above, there is no Nothing-to-DBNull switch here: [error] is handed to
        ' AddParameter as it is. Being in-out, the caller's current text goes in as well as the
        ' procedure's message coming back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set after the parameter exists, found by its name. For a variable-length
        ' output string the size bounds how much text comes back, so a longer message arrives cut
        ' to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' Follows the same Nothing-to-DBNull rule as the other inputs: debug = Nothing sends NULL,
        ' True sends bit 1 and False sends bit 0.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            ' The timeout is read from configuration on each call. It is set inside the Try, so
            ' the Finally block still runs if reading it fails.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction, the Database obtains a connection for this one call. With a
            ' transaction, the command runs on the transaction's connection, so it joins the
            ' caller's unit of work and sees that work's uncommitted changes.
            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' Outputs are read only after a successful execute. If the return slot comes back as
            ' DBNull, return_value keeps the value the caller passed in. Otherwise the Object is
            ' converted implicitly, e.g. a procedure RETURN 0 leaves return_value = 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The same guard applies to @error: a NULL message leaves the caller's [error] string
            ' exactly as it was before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' ExecuteDataSet fills one table per result set the procedure produces, in the order
            ' the procedure produces them.
            Return dataSetResult
        Catch ex As Exception
            ' A failure while executing or reading outputs reaches the caller from here. The
            ' copy-back happens earlier in the Try, so a failed call leaves return_value and
            ' [error] as the caller passed them.
            Throw ex
        Finally
            ' Closing is skipped when a transaction was passed, because that connection must stay
            ' open until the caller commits or rolls back. Otherwise, any connection still open on
            ' the command is closed here.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Name:pr_p_GetComMaxAppLimit
    ''' Description:This Stored Procedure is used to Get Approval Limit
    ''' EXEC	@return_value = [dbo].[pr_p_GetComMaxAppLimit]
    ''' @p_orgElementTypeId = 3,
    ''' @p_appraisalTypeCode = N'SE',
    ''' @error = ,
    ''' @debug = 1
    ''' </summary>
    ''' <param name="p_orgelementtypeid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetComMaxAppLimit( _
       ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementtypeid As System.Nullable(Of Integer), _
        p_appraisaltypecode As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet
        ' Shortest form: no transaction and the default connection string, so the call runs as its
        ' own unit of work against ConfigManager.ConnectionStringName.
        Return pr_p_GetComMaxAppLimit(Nothing, return_value, p_orgelementtypeid, p_appraisaltypecode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds a connection string name but still no transaction. Use it to reach a database other
    ''' than the configured default.
    ''' </summary>
    Public Shared Function pr_p_GetComMaxAppLimit( _
       ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementtypeid As System.Nullable(Of Integer), _
        p_appraisaltypecode As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Return pr_p_GetComMaxAppLimit(Nothing, return_value, p_orgelementtypeid, p_appraisaltypecode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while naming no connection string. The command actually runs
    ''' on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_p_GetComMaxAppLimit( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementtypeid As System.Nullable(Of Integer), _
        p_appraisaltypecode As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_p_GetComMaxAppLimit(transaction, return_value, p_orgelementtypeid, p_appraisaltypecode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Every other pr_p_GetComMaxAppLimit overload ends up here and passes its arguments by
    ''' position. Any change to the parameter list must keep the forwarding calls above in the same
    ''' order.
    ''' </summary>
    Public Shared Function pr_p_GetComMaxAppLimit( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementtypeid As System.Nullable(Of Integer), _
        p_appraisaltypecode As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is a plain string. A mismatch with the database object shows up only
        ' when the command executes, not at compile time.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetComMaxAppLimit")

        ' As in the other wrappers here, the return-value slot is added before any input.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The summary's sample passes 3 as the element type id; Nothing here becomes NULL.
        If p_orgelementtypeid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementtypeid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This is a reference check, not IsNullOrEmpty. Nothing is sent as NULL, while "" is sent
        ' as a zero-length string, so the procedure sees two different values.
        If p_appraisaltypecode IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisaltypecode)
        Else
            db.AddParameter(dbCommand, "@p_appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' AnsiString maps to non-Unicode text, and the size fixes the declared length at 50. The
        ' size is applied whether the value set above is a string or DBNull.
        dbCommand.Parameters("@p_appraisalTypeCode").Size = 50

        ' These two @error lines must stay in this order: the lookup by name on the next line
        ' throws if the parameter has not been added yet.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Passing a transaction is the only way to make this read part of a larger unit of
            ' work. The shorter overloads that take none always run it alone.
            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' return_value is ByRef, so the procedure's RETURN code reaches the caller here; e.g.
            ' RETURN 1 leaves return_value = 1 after the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' [error] is also ByRef. A procedure that sets @error hands that text back, while
            ' leaving it NULL keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return dataSetResult
        Catch ex As Exception
            Throw ex
        Finally
            ' The DataSet is already filled and disconnected by this point, so closing the
            ' connection does not affect the tables being returned.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Name:pr_p_GetCommittee
    ''' Description:This Stored Procedure is used to Get Committee
    ''' EXEC	@return_value = [dbo].[pr_p_GetCommittee]
    ''' @appTypeId = 1,
    ''' @LoanCaseId =NULL,
    ''' @OrgElementId = 27323,
    ''' @error = ,
    ''' @debug = 1
    ''' </summary>
    ''' <param name="apptypeid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetCommittee( _
       ByRef return_value As System.Nullable(Of Integer), _
        apptypeid As System.Nullable(Of Integer), _
        loancaseid As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        ' Each of the three ids is optional and sent as NULL when Nothing. The summary's sample
        ' sends apptypeid = 1, orgelementid = 27323 and a NULL loancaseid.
        Return pr_p_GetCommittee(Nothing, return_value, apptypeid, loancaseid, orgelementid, [error], debug, Nothing)

    End Function
    Public Shared Function pr_p_GetCommittee( _
       ByRef return_value As System.Nullable(Of Integer), _
        apptypeid As System.Nullable(Of Integer), _
        loancaseid As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        ' Keeps the default of no transaction but lets the caller pick the connection string.
        Return pr_p_GetCommittee(Nothing, return_value, apptypeid, loancaseid, orgelementid, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_p_GetCommittee( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        apptypeid As System.Nullable(Of Integer), _
        loancaseid As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction, with the connection string left to the configured
        ' default.
        Return pr_p_GetCommittee(transaction, return_value, apptypeid, loancaseid, orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This is where every pr_p_GetCommittee overload arrives. The ids are forwarded in the order
    ''' apptypeid, loancaseid, orgelementid.
    ''' </summary>
    Public Shared Function pr_p_GetCommittee( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        apptypeid As System.Nullable(Of Integer), _
        loancaseid As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names below use their own casing (@appTypeId, @LoanCaseId, @OrgElementId).
        ' These strings, not the VB argument names, are what the procedure matches.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetCommittee")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If apptypeid IsNot Nothing Then
            db.AddParameter(dbCommand, "@appTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, apptypeid)
        Else
            db.AddParameter(dbCommand, "@appTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Each id is handled on its own, so any mix of present and missing ids is sent. The method
        ' itself never rejects a call where all three are Nothing.
        If loancaseid IsNot Nothing Then
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Both branches return a freshly filled DataSet. Only the connection used differs, and
            ' with it whether uncommitted changes in the caller's transaction are visible.
            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' SqlClient makes return and output values available once every result set has been
            ' consumed. ExecuteDataSet does this by filling all tables before these reads run.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return dataSetResult
        Catch ex As Exception
            Throw ex
        Finally
            ' With a caller's transaction the connection is left open even after a failure, so the
            ' caller can still roll back.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Name:pr_p_GetCommitteeId
    ''' Description:This Stored Procedure is used to Get Committee Id
    ''' EXEC	@return_value = [dbo].[pr_p_GetCommitteeId]
    ''' @OrgElementId = 27323,
    ''' @appraisalType = N'SE',
    ''' @error = ,
    ''' @debug = 1
    ''' </summary>
    ''' <param name="orgelementid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetCommitteeId( _
       ByRef return_value As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        appraisaltype As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        ' Defaults to no transaction and the configured connection string, and forwards the values
        ' in the same order.
        Return pr_p_GetCommitteeId(Nothing, return_value, orgelementid, appraisaltype, [error], debug, Nothing)

    End Function
    Public Shared Function pr_p_GetCommitteeId( _
          ByRef return_value As System.Nullable(Of Integer), _
           orgelementid As System.Nullable(Of Integer), _
           appraisaltype As String, _
           ByRef [error] As String, _
           debug As System.Nullable(Of Boolean), _
       connectionStringName As String) As DataSet

        ' Supplies a connection string name and passes Nothing as the transaction.
        Return pr_p_GetCommitteeId(Nothing, return_value, orgelementid, appraisaltype, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_p_GetCommitteeId( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
        appraisaltype As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        ' Supplies the transaction and leaves the connection string to the configured default.
        Return pr_p_GetCommitteeId(transaction, return_value, orgelementid, appraisaltype, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' The full pr_p_GetCommitteeId overload that all the shorter forms call.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeId( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        orgelementid As System.Nullable(Of Integer), _
         appraisaltype As String, _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Results come back only through the DataSet, return_value and [error]. This call has no
        ' other output parameter.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetCommitteeId")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The code is sent as @appraisalType, a different name from pr_p_GetComMaxAppLimit's
        ' @p_appraisalTypeCode, though both are AnsiString with length 50.
        If appraisaltype IsNot Nothing Then
            db.AddParameter(dbCommand, "@appraisalType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltype)
        Else
            db.AddParameter(dbCommand, "@appraisalType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Set once after the If, so the 50-character length applies whether the value is the
        ' caller's string or DBNull.
        dbCommand.Parameters("@appraisalType").Size = 50

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' A NULL return slot leaves return_value as passed in, so a caller reusing a variable
            ' across calls can see a stale code.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return dataSetResult
        Catch ex As Exception
            Throw ex
        Finally
            ' Finally runs after the Return value has been computed, so the DataSet reaches the
            ' caller whether or not a connection is closed here.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Name:pr_p_GetCommitteeList
    ''' Description:This Stored Procedure is used to GetCommittee List
    ''' EXEC	@return_value = [dbo].[pr_p_GetCommitteeList]
    ''' @p_orgElementId = 1976,
    ''' @error = ,
    ''' @debug = 0
    ''' </summary>
    ''' <param name="p_orgelementid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetCommitteeList( _
        ByRef return_value As System.Nullable(Of Integer), _
         p_orgelementid As System.Nullable(Of Integer), _
         ByRef [error] As String, _
         debug As System.Nullable(Of Boolean)) As DataSet

        ' The summary's sample passes 1976 and debug = 0. Through this overload, debug = 0 means
        ' debug = False, sent as bit 0.
        Return pr_p_GetCommitteeList(Nothing, return_value, p_orgelementid, [error], debug, Nothing)

    End Function
    Public Shared Function pr_p_GetCommitteeList( _
     ByRef return_value As System.Nullable(Of Integer), _
      p_orgelementid As System.Nullable(Of Integer), _
      ByRef [error] As String, _
      debug As System.Nullable(Of Boolean), _
  connectionStringName As String) As DataSet

        ' Adds a connection string name but runs without a transaction.
        Return pr_p_GetCommitteeList(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_p_GetCommitteeList( _
       transaction As DbTransaction, _
       ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean)) As DataSet

        ' Uses the caller's transaction and the default connection string.
        Return pr_p_GetCommitteeList(transaction, return_value, p_orgelementid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' The full pr_p_GetCommitteeList overload, reached by the three forms above.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeList( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        p_orgelementid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetCommitteeList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' This is the only input, so a call with p_orgelementid = Nothing sends just NULL here,
        ' alongside @error and @debug.
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' The transaction decides which connection runs the command and, as the Finally block
            ' shows, who closes it.
            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' Reads the return slot a second time to assign it. Both reads see the same value,
            ' since the command has finished.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return dataSetResult
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call did not receive through a transaction.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Name:pr_p_GetCommitteeMemDet
    ''' Description:This Stored Procedure is used to Get Committee Member Details
    ''' EXEC	@return_value = [dbo].[pr_p_GetCommitteeMemDet]
    ''' @p_CommitteeId = NULL,
    ''' @error = ,
    ''' @debug = 0
    ''' </summary>
    ''' <param name="p_committeeid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetCommitteeMemDet( _
        ByRef return_value As System.Nullable(Of Integer), _
        p_committeeid As System.Nullable(Of Integer), _
         ByRef [error] As String, _
         debug As System.Nullable(Of Boolean)) As DataSet

        ' Defaults to no transaction and the configured connection string.
        Return pr_p_GetCommitteeMemDet(Nothing, return_value, p_committeeid, [error], debug, Nothing)

    End Function
    Public Shared Function pr_p_GetCommitteeMemDet( _
        ByRef return_value As System.Nullable(Of Integer), _
        p_committeeid As System.Nullable(Of Integer), _
         ByRef [error] As String, _
         debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' The connection string name sits on the same line as debug in this signature, but it is
        ' still the last argument forwarded.
        Return pr_p_GetCommitteeMemDet(Nothing, return_value, p_committeeid, [error], debug, connectionStringName)

    End Function
    Public Shared Function pr_p_GetCommitteeMemDet( _
           transaction As DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer), _
     p_committeeid As System.Nullable(Of Integer), _
     ByRef [error] As String, _
     debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction, with the default connection string.
        Return pr_p_GetCommitteeMemDet(transaction, return_value, p_committeeid, [error], debug, Nothing)

    End Function
    ''' <summary>
    ''' The full pr_p_GetCommitteeMemDet overload that the three forms above call.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeMemDet( _
        transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Integer), _
        p_committeeid As System.Nullable(Of Integer), _
        ByRef [error] As String, _
        debug As System.Nullable(Of Boolean), _
        connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetCommitteeMemDet")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The summary's sample passes NULL for @p_CommitteeId, which is what p_committeeid =
        ' Nothing produces here.
        If p_committeeid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
        Else
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSetResult As DataSet

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction, each call is independent: two calls in a row may use
            ' different connections.
            If transaction Is Nothing Then

                dataSetResult = db.ExecuteDataSet(dbCommand)

            Else

                dataSetResult = db.ExecuteDataSet(dbCommand, transaction)

            End If

            ' Skipping DBNull matters because the implicit conversion to Nullable(Of Integer) is
            ' applied only to a real value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return dataSetResult
        Catch ex As Exception
            Throw ex
        Finally
            ' The state check avoids calling Close on a connection that is already closed.
            If transaction Is Nothing _
                AndAlso dbCommand.Connection IsNot Nothing _
                AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Name:pr_p_GetCommitteeMemberAppraisal
    ''' Description:This Stored Procedure is used to Get Committee Member Details for appraisal form
    ''' EXEC	@return_value = [dbo].[pr_p_GetCommitteeMemberAppraisalGridData]
    '''   @p_CommitteeId = NULL,
    '''  @p_orgElementId = NULL,
    '''  @p_appraisalTypeCode = NULL
    ''' </summary>
    ''' <param name="committeeid"></param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetCommitteeMemberAppraisalGridData(ByRef return_value As System.Nullable(Of Integer), appraisaltypecode As String, committeeid As System.Nullable(Of Integer), orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' The arguments run appraisaltypecode, committeeid, orgelementid, unlike the order in the
        ' summary's sample. Being positional, they must follow the VB signature. Forwards with
        ' Nothing for both the transaction and the connection string.
        Return pr_p_GetCommitteeMemberAppraisalGridData(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same as the overload above, but passes the caller's connection string name while still
    ''' sending Nothing as the transaction.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeMemberAppraisalGridData(ByRef return_value As System.Nullable(Of Integer), appraisaltypecode As String, committeeid As System.Nullable(Of Integer), orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' The transaction-first overload runs the procedure once. The DataSet and the ByRef
        ' return_value and [error] all come from that single execution.
        Return pr_p_GetCommitteeMemberAppraisalGridData(Nothing, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, connectionStringName)
    End Function

End Class
