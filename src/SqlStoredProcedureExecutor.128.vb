' Wraps database stored procedures as shared functions that return a DataSet and pass scalar
' results back through ByRef arguments. Most procedures get short overloads that fill in a Nothing
' transaction or connection-string name and forward to the overload that does the work. That
' overload picks a Database from the named or default connection string and builds a
' stored-procedure command with a return value, the procedure's inputs, an @error text and a debug
' flag. It runs the command inside the caller's transaction when one is given, copies non-null
' outputs back to the ByRef arguments, and closes the connection only when no transaction owns it.
' Option Strict Off is what lets the Object results of GetParameterValue be assigned straight to
' Nullable(Of Int32) and String variables.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_p_DeleteLinkedCoefficientItem"

    '<param name="coefficienthead" type="string" DBType="AnsiString" size="100"  ></param>
    '<param name="schemepurposeid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>
    '<param name="colheading" type="string" DBType="AnsiString" size="100"  ></param>

    Public Shared Function pr_p_DeleteLinkedCoefficientItem(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal coefficienthead As String, ByVal schemepurposeid As Nullable(Of Int32), ByVal colheading As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Takes the transaction and connection-string name directly, with no shorter forwarding
        ' overloads. With no transaction the command runs on its own connection. With one, it
        ' joins the caller's unit of work.
        Dim db As Database
        ' Nothing and "" both count as absent, so a caller passing "" gets
        ' ConfigManager.ConnectionStringName rather than a lookup of an empty name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so parameters bind by name, and each name added
        ' below must match the procedure's declared parameter as spelled.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_DeleteLinkedCoefficientItem")
        ' As a ReturnValue parameter its incoming value is not sent to the server. The slot exists
        ' so the procedure's return status can be read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string is replaced by DBNull.Value so the procedure receives SQL NULL instead
        ' of a missing argument.
        If Not coefficienthead Is Nothing Then
            db.AddParameter(dbCommand, "@CoefficientHead", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, coefficienthead)
        Else
            db.AddParameter(dbCommand, "@CoefficientHead", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size is set after the parameter is added, looked up by the same name. The value 100
        ' matches the declared AnsiString size of @CoefficientHead.
        dbCommand.Parameters("@CoefficientHead").Size = 100
        ' Only a Nullable holding a value is passed through. For example, schemepurposeid =
        ' Nothing reaches the procedure as NULL, not 0.
        If schemepurposeid.HasValue Then
            db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If Not colheading Is Nothing Then
            db.AddParameter(dbCommand, "@ColHeading", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, colheading)
        Else
            db.AddParameter(dbCommand, "@ColHeading", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @ColHeading is bounded to 100 characters in the same way.
        dbCommand.Parameters("@ColHeading").Size = 100
        ' InputOutput sends the caller's current [error] text in and lets the procedure's final
        ' @error value be read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs a nonzero Size to carry text back; 4000 bounds how
        ' much error text the procedure can return.
        dbCommand.Parameters("@error").Size = 4000
        ' debug = Nothing sends NULL, leaving the procedure to decide how an unspecified flag
        ' behaves.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try, so a failure reading ConfigManager.CommandTimeOut
            ' still passes through the Finally block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, ExecuteDataSet uses a connection of its own. Passing the
            ' transaction runs the command on that transaction's connection, so the work commits
            ' or rolls back with the caller's other commands.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has consumed the results, when the
            ' provider has filled them. A DBNull result is skipped, so return_value keeps whatever
            ' the caller passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' When @error comes back NULL, [error] keeps its incoming value rather than becoming
            ' Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            ' Any failure reaches the caller after the Finally block runs, and the ByRef outputs
            ' stay unchanged because they are assigned only on the success path.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller, and closing it would cut off the caller's later
            ' commands in that transaction. The Nothing and State checks skip Close when there is
            ' no open connection to close.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_DeleteLoanAnnex"

    '<param name="loancaseid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>

    Public Shared Function pr_p_DeleteLoanAnnex(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Shortest form: no transaction and the default connection string, since Nothing passes
        ' the String.IsNullOrEmpty test in the full overload.
        Return pr_p_DeleteLoanAnnex(Nothing, return_value, loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Names a connection string but runs outside any transaction, so the full overload closes its
    ''' own connection afterwards.
    ''' </summary>
    Public Shared Function pr_p_DeleteLoanAnnex(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_DeleteLoanAnnex(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction with the default connection string. This call neither commits
    ''' nor closes that transaction, which stays the caller's to finish.
    ''' </summary>
    Public Shared Function pr_p_DeleteLoanAnnex(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_DeleteLoanAnnex(transaction, return_value, loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_DeleteLoanAnnex(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_DeleteLoanAnnex")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A loancaseid with no value goes out as NULL; how a NULL id is treated is decided by the
        ' procedure.
        If loancaseid.HasValue Then
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' If the procedure sets @error to a message, that message replaces the caller's [error] at
        ' the end, capped at 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The same configured timeout applies whether or not the command joins a transaction.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' @RETURN_VALUE is read from the command's parameter collection, so this works the
            ' same for both execution paths above.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the connection stays open for the caller; without one, it is
            ' closed here even though the DataSet has already been filled.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_DeleteLoanDocRate"

    '<param name="p_loancaseid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>
    '<param name="p_committeeid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>

    Public Shared Function pr_p_DeleteLoanDocRate(ByRef return_value As Nullable(Of Int32), ByVal p_loancaseid As Nullable(Of Int32), ByVal p_committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection string.
        Return pr_p_DeleteLoanDocRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_DeleteLoanDocRate(ByRef return_value As Nullable(Of Int32), ByVal p_loancaseid As Nullable(Of Int32), ByVal p_committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a named connection string and no transaction.
        Return pr_p_DeleteLoanDocRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_DeleteLoanDocRate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loancaseid As Nullable(Of Int32), ByVal p_committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards inside the caller's transaction with the default connection string.
        Return pr_p_DeleteLoanDocRate(transaction, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_DeleteLoanDocRate(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loancaseid As Nullable(Of Int32), ByVal p_committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_DeleteLoanDocRate")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_loancaseid = 12 and p_committeeid = Nothing send @p_LoanCaseId = 12 and
        ' @p_CommitteeId = NULL.
        If p_loancaseid.HasValue Then
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_committeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
        Else
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' Here the flag is spelled @Debug, and it is passed as written, so it must match this
            ' procedure's own parameter name.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The transaction choice decides both which connection runs the command and whether
            ' the Finally block closes it.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The ByRef outputs are assigned only after a successful run; on an exception, the
            ' caller's values stay as they were.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped inside a transaction so later commands in the same transaction
            ' can still use the connection.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_FormulaVerification"

    '<param name="formula" type="string" DBType="AnsiString" size="255"  ></param>

    Public Shared Function pr_p_FormulaVerification(ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection string.
        Return pr_p_FormulaVerification(Nothing, return_value, formula, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_FormulaVerification(ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a named connection string, outside any transaction.
        Return pr_p_FormulaVerification(Nothing, return_value, formula, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_FormulaVerification(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards inside the caller's transaction, using the default connection string.
        Return pr_p_FormulaVerification(transaction, return_value, formula, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_FormulaVerification(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_FormulaVerification")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing is turned into NULL. An empty string "" is still sent as a value, so the
        ' procedure sees '' rather than NULL.
        If Not formula Is Nothing Then
            db.AddParameter(dbCommand, "@Formula", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, formula)
        Else
            db.AddParameter(dbCommand, "@Formula", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The 255 limit matches the declared AnsiString size of @Formula.
        dbCommand.Parameters("@Formula").Size = 255
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                ' The DataSet holds whatever result sets the procedure selects, one table per
                ' result set in order.
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A non-null @error replaces the caller's [error]; a NULL one leaves it as passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the path that opened it without a transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_FormulaVerification1"

    '<param name="formula" type="string" DBType="AnsiString" size="255"  ></param>

    Public Shared Function pr_p_FormulaVerification1(ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection string.
        Return pr_p_FormulaVerification1(Nothing, return_value, formula, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_FormulaVerification1(ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a named connection string, outside any transaction.
        Return pr_p_FormulaVerification1(Nothing, return_value, formula, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_FormulaVerification1(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards inside the caller's transaction with the default connection string.
        Return pr_p_FormulaVerification1(transaction, return_value, formula, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Apart from the procedure name, the parameters, sizes and output handling match
    ''' pr_p_FormulaVerification. The two are separate copies, so a change to one does not reach the
    ''' other.
    ''' </summary>
    Public Shared Function pr_p_FormulaVerification1(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal formula As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This is the only line in the method that distinguishes it from the
        ' pr_p_FormulaVerification wrapper.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_FormulaVerification1")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing formula is sent as NULL, while "" is sent as an empty value.
        If Not formula Is Nothing Then
            db.AddParameter(dbCommand, "@Formula", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, formula)
        Else
            db.AddParameter(dbCommand, "@Formula", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This @Formula is capped at 255 characters, like its counterpart.
        dbCommand.Parameters("@Formula").Size = 255
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager, so changing it affects every call made through
            ' these wrappers.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A DBNull return status leaves return_value holding the caller's original value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction was supplied, the caller keeps ownership of its connection, and
            ' it is not closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetAnnexColQuery"

    '<param name="p_level" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>
    '<param name="p_annexid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>
    '<param name="p_coltypeid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>
    '<param name="p_notincolid" type="System.Nullable`1[System.Int32]" DBType="Int32"  ></param>

    Public Shared Function pr_p_GetAnnexColQuery(ByRef return_value As Nullable(Of Int32), ByVal p_level As Nullable(Of Int32), ByVal p_annexid As Nullable(Of Int32), ByVal p_coltypeid As Nullable(Of Int32), ByVal p_notincolid As Nullable(Of Int32), ByRef returnquery As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection string. Besides the four
        ' nullable ints, returnquery is passed on by reference, so a value written by the target
        ' overload reaches the caller just as [error] does.
        Return pr_p_GetAnnexColQuery(Nothing, return_value, p_level, p_annexid, p_coltypeid, p_notincolid, returnquery, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetAnnexColQuery(ByRef return_value As Nullable(Of Int32), ByVal p_level As Nullable(Of Int32), ByVal p_annexid As Nullable(Of Int32), ByVal p_coltypeid As Nullable(Of Int32), ByVal p_notincolid As Nullable(Of Int32), ByRef returnquery As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a named connection string and no transaction, passing returnquery and
        ' [error] through by reference.
        Return pr_p_GetAnnexColQuery(Nothing, return_value, p_level, p_annexid, p_coltypeid, p_notincolid, returnquery, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetAnnexColQuery(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_level As Nullable(Of Int32), ByVal p_annexid As Nullable(Of Int32), ByVal p_coltypeid As Nullable(Of Int32), ByVal p_notincolid As Nullable(Of Int32), ByRef returnquery As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards inside the caller's transaction with the default connection string; returnquery
        ' and [error] stay ByRef through the call.
        Return pr_p_GetAnnexColQuery(transaction, return_value, p_level, p_annexid, p_coltypeid, p_notincolid, returnquery, [error], debug, Nothing)
    End Function

#End Region

End Class
