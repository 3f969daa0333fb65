' Wraps SQL Server stored procedures so callers can run them through Enterprise Library and get
' each result back as a DataSet. Most procedures have several overloads: the shorter ones pass
' Nothing for the transaction and/or the connection string name and forward to the longest
' overload, which does the work. That overload picks a Database, builds a stored-procedure command
' with a return-value parameter plus one parameter per argument, and runs it into a DataSet. It
' then copies the return value and any output values back through ByRef arguments. ConfigManager
' supplies the default connection string name and the command timeout shared by every call.
#Region " Imports "

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region " Generated Code "

    ''' <summary>
    ''' Has only this one signature, so every caller supplies the transaction, the ByRef return
    ''' slot, the database name and the connection string name, passing Nothing where none applies.
    ''' </summary>
    Public Shared Function clearDBUsers(transaction As DbTransaction, ByRef return_value As Int32?, dbname As String, connectionStringName As String) As DataSet

        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so a blank name
        ' from configuration or UI selects the default database rather than failing in
        ' CreateDatabase.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name string must match the server-side procedure exactly; it is sent as
        ' the command text with CommandType StoredProcedure.
        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("clearDBUsers")
        ' With ParameterDirection.ReturnValue the server fills this parameter, so the caller's
        ' incoming return_value is not an input to the procedure; it is only written back after
        ' execution.
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing string is sent as an explicit SQL NULL via DBNull.Value, while an empty string
        ' is not Nothing and is sent as an empty string.
        If dbname IsNot Nothing Then
            db.AddParameter(dbCommandWrapper, "@dbName", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, dbname)
        Else
            db.AddParameter(dbCommandWrapper, "@dbName", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set by looking the parameter up by name after either branch has added it, so
        ' this name must stay identical to the one used in both AddParameter calls above.
        dbCommandWrapper.Parameters("@dbName").Size = 128

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            ' Without a transaction, ExecuteDataSet obtains and manages its own connection from
            ' db. With one, the command runs on the transaction's connection, so the transaction
            ' must have been started on the same database that db resolves to.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            ' Return and output values are read only after the DataSet is filled, because SQL
            ' Server delivers them once the result sets have been consumed. A DBNull result leaves
            ' the caller's return_value unchanged rather than setting it to Nothing.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a transaction. A
            ' caller-supplied transaction owns its connection, and that connection must stay open
            ' for the caller to commit or roll back. The Nothing and state checks make this a
            ' no-op when the command has no open connection.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Passes Nothing for both the transaction and the connection string name, so the call runs on
    ''' its own connection against the default database from ConfigManager.
    ''' </summary>
    Public Shared Function pXXXXX(ByRef return_value As Int32?, p_accountheadcode As String, p_rowcount As Int32?) As DataSet
        Return pXXXXX(Nothing, return_value, p_accountheadcode, p_rowcount, Nothing)
    End Function

    ''' <summary>
    ''' Runs without a transaction against the named connection string. An empty or Nothing name
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function pXXXXX(ByRef return_value As Int32?, p_accountheadcode As String, p_rowcount As Int32?, connectionStringName As String) As DataSet
        Return pXXXXX(Nothing, return_value, p_accountheadcode, p_rowcount, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default database; the connection is left open
    ''' afterwards for the caller to finish the transaction.
    ''' </summary>
    Public Shared Function pXXXXX(transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadcode As String, p_rowcount As Int32?) As DataSet
        Return pXXXXX(transaction, return_value, p_accountheadcode, p_rowcount, Nothing)
    End Function

    ''' <summary>
    ''' Performs the pXXXXX call; the overloads above all end here. The ByRef return_value is
    ''' updated only when the procedure returns a non-null value.
    ''' </summary>
    Public Shared Function pXXXXX(transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadcode As String, p_rowcount As Int32?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pXXXXX")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' AnsiString maps to a non-Unicode varchar parameter; a Nothing code is sent as NULL
        ' rather than an empty string.
        If p_accountheadcode IsNot Nothing Then
            db.AddParameter(dbCommandWrapper, "@p_AccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadcode)
        Else
            db.AddParameter(dbCommandWrapper, "@p_AccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Declares the code parameter with a length of 10 characters, applied whichever branch
        ' above added it.
        dbCommandWrapper.Parameters("@p_AccountHeadCode").Size = 10

        ' Only a Nothing row count becomes NULL; a value of 0 has HasValue True and is sent as 0.
        If p_rowcount.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommandWrapper, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            ' Leaves return_value as the caller passed it when the procedure returns NULL.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' The ByRef [error] argument is both sent to the procedure and overwritten with its output, so
    ''' callers should pass a variable whose starting value they are prepared to send.
    ''' </summary>
    Public Shared Function p_x_GetServiceTaxAccountHeadMapping(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return p_x_GetServiceTaxAccountHeadMapping(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call without a transaction but with an explicit connection string name; an empty name
    ''' still means the configured default.
    ''' </summary>
    Public Shared Function p_x_GetServiceTaxAccountHeadMapping(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return p_x_GetServiceTaxAccountHeadMapping(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Same call inside the caller's transaction on the default database.
    ''' </summary>
    Public Shared Function p_x_GetServiceTaxAccountHeadMapping(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return p_x_GetServiceTaxAccountHeadMapping(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function p_x_GetServiceTaxAccountHeadMapping(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("p_x_GetServiceTaxAccountHeadMapping")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' As an InputOutput parameter, @error carries the caller's current [error] value in.
        ' Unlike the plain input strings, no Nothing-to-DBNull branch is applied to it.
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A size of 4000 sets how many characters of the message can travel in either direction.
        dbCommandWrapper.Parameters("@error").Size = 4000

        ' A Nothing debug flag is sent as NULL; False is sent as a real false value, so NULL and
        ' False reach the procedure as different inputs.
        If debug.HasValue Then
            db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If
            ' [error] is replaced only when the procedure leaves a non-null value; otherwise the
            ' caller's original string survives the call.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) = False Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' The card fields are passed in the order the full overload expects; the return_value slot
    ''' comes before cardno in every overload, so positional callers must keep that order.
    ''' </summary>
    Public Shared Function pr_CardInfo_Insert(ByRef return_value As Int32?, cardno As String, accountid As Int32?, issuedate As DateTime?, validupto As DateTime?, cardtype As String, isactive As Boolean?, enteredby As Int32?, createdby As Int32?, createdon As DateTime?) As DataSet
        Return pr_CardInfo_Insert(Nothing, return_value, cardno, accountid, issuedate, validupto, cardtype, isactive, enteredby, createdby, createdon, Nothing)
    End Function

    Public Shared Function pr_CardInfo_Insert(ByRef return_value As Int32?, cardno As String, accountid As Int32?, issuedate As DateTime?, validupto As DateTime?, cardtype As String, isactive As Boolean?, enteredby As Int32?, createdby As Int32?, createdon As DateTime?, connectionStringName As String) As DataSet
        Return pr_CardInfo_Insert(Nothing, return_value, cardno, accountid, issuedate, validupto, cardtype, isactive, enteredby, createdby, createdon, connectionStringName)
    End Function

    ''' <summary>
    ''' Inserts within the caller's transaction, which lets this insert be committed or rolled back
    ''' together with other work on the same connection.
    ''' </summary>
    Public Shared Function pr_CardInfo_Insert(transaction As DbTransaction, ByRef return_value As Int32?, cardno As String, accountid As Int32?, issuedate As DateTime?, validupto As DateTime?, cardtype As String, isactive As Boolean?, enteredby As Int32?, createdby As Int32?, createdon As DateTime?) As DataSet
        Return pr_CardInfo_Insert(transaction, return_value, cardno, accountid, issuedate, validupto, cardtype, isactive, enteredby, createdby, createdon, Nothing)
    End Function

    ''' <summary>
    ''' Performs the card insert call. Every nullable argument follows the same rule: Nothing or no
    ''' value becomes SQL NULL, and anything else is sent as given.
    ''' </summary>
    Public Shared Function pr_CardInfo_Insert(transaction As DbTransaction, ByRef return_value As Int32?, cardno As String, accountid As Int32?, issuedate As DateTime?, validupto As DateTime?, cardtype As String, isactive As Boolean?, enteredby As Int32?, createdby As Int32?, createdon As DateTime?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_CardInfo_Insert")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, cardno "" is sent as an empty string while cardno Nothing is sent as NULL.
        If cardno IsNot Nothing Then
            db.AddParameter(dbCommandWrapper, "@CardNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, cardno)
        Else
            db.AddParameter(dbCommandWrapper, "@CardNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Fixes the card number parameter's declared length at 40 characters.
        dbCommandWrapper.Parameters("@CardNo").Size = 40

        If accountid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommandWrapper, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Issue date and valid-up-to are independent: either may be NULL without the other, and no
        ' ordering between them is checked here.
        If issuedate.HasValue Then
            db.AddParameter(dbCommandWrapper, "@IssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, issuedate)
        Else
            db.AddParameter(dbCommandWrapper, "@IssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If validupto.HasValue Then
            db.AddParameter(dbCommandWrapper, "@ValidUpTo", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, validupto)
        Else
            db.AddParameter(dbCommandWrapper, "@ValidUpTo", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If cardtype IsNot Nothing Then
            db.AddParameter(dbCommandWrapper, "@CardType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, cardtype)
        Else
            db.AddParameter(dbCommandWrapper, "@CardType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Fixes the card type parameter's declared length at 100 characters.
        dbCommandWrapper.Parameters("@CardType").Size = 100

        ' isactive False is sent as false, not NULL; only an empty Boolean? becomes NULL.
        If isactive.HasValue Then
            db.AddParameter(dbCommandWrapper, "@IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isactive)
        Else
            db.AddParameter(dbCommandWrapper, "@IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' EnteredBy and CreatedBy are separate inputs; each becomes NULL on its own when it has no
        ' value.
        If enteredby.HasValue Then
            db.AddParameter(dbCommandWrapper, "@EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, enteredby)
        Else
            db.AddParameter(dbCommandWrapper, "@EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If createdby.HasValue Then
            db.AddParameter(dbCommandWrapper, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(dbCommandWrapper, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' CreatedOn is passed through as supplied; this method does not substitute the current
        ' time when it is Nothing.
        If createdon.HasValue Then
            db.AddParameter(dbCommandWrapper, "@CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, createdon)
        Else
            db.AddParameter(dbCommandWrapper, "@CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            ' The DataSet carries any rows the insert procedure selects, and the return value
            ' arrives separately through return_value.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Follows the same return_value, [error] and debug pattern as the service tax mapping call but
    ''' targets a different procedure.
    ''' </summary>
    Public Shared Function pr_GetFDSchemeForRecknor(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_GetFDSchemeForRecknor(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_GetFDSchemeForRecknor(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_GetFDSchemeForRecknor(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_GetFDSchemeForRecknor(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_GetFDSchemeForRecknor(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Performs the FD scheme call; the resolve, build, execute, read-back and close sequence
    ''' matches the other full overloads.
    ''' </summary>
    Public Shared Function pr_GetFDSchemeForRecknor(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_GetFDSchemeForRecknor")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's [error] value is sent in and can be replaced by the procedure's output, up
        ' to the 4000-character size set next.
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' This procedure's flag parameter is named @Debug, which differs in case from the
            ' @debug name used by the mapping procedure, so the exact names must be kept when
            ' editing either method.
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If
            ' Output @error is copied back only when non-null, so a caller that passed a message
            ' in gets it back unchanged if the procedure clears nothing.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) = False Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Takes a single committee id besides the return slot; the overloads again differ only in
    ''' transaction and connection name.
    ''' </summary>
    Public Shared Function pr_P_AssignCommitteeMember(ByRef return_value As Int32?, committeeid As Int32?) As DataSet
        Return pr_P_AssignCommitteeMember(Nothing, return_value, committeeid, Nothing)
    End Function

    Public Shared Function pr_P_AssignCommitteeMember(ByRef return_value As Int32?, committeeid As Int32?, connectionStringName As String) As DataSet
        Return pr_P_AssignCommitteeMember(Nothing, return_value, committeeid, connectionStringName)
    End Function

    Public Shared Function pr_P_AssignCommitteeMember(transaction As DbTransaction, ByRef return_value As Int32?, committeeid As Int32?) As DataSet
        Return pr_P_AssignCommitteeMember(transaction, return_value, committeeid, Nothing)
    End Function

    ''' <summary>
    ''' Performs the committee assignment call; no output parameters apart from the return value are
    ''' read back.
    ''' </summary>
    Public Shared Function pr_P_AssignCommitteeMember(transaction As DbTransaction, ByRef return_value As Int32?, committeeid As Int32?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_P_AssignCommitteeMember")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing committee id is sent as NULL, and it is left to the procedure to handle that
        ' case.
        If committeeid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            db.AddParameter(dbCommandWrapper, "@committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet

            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                retValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            ' A NULL return leaves the caller's return_value as it was before the call.
            If IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False Then
                return_value = CType(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"), Int32?)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' No connection is closed when a transaction was passed, so the caller's transaction
            ' and its connection stay usable after this call.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection Is Nothing = False Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then

                        dbCommandWrapper.Connection.Close()

                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards Nothing for the transaction and the connection string name, along with the
    ''' appraisal type code, committee id and loan case id, to the six-argument overload.
    ''' </summary>
    Public Shared Function pr_P_CommitteeMember(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, loancaseid As Int32?) As DataSet
        Return pr_P_CommitteeMember(Nothing, return_value, appraisaltypecode, committeeid, loancaseid, Nothing)
    End Function

    ''' <summary>
    ''' Runs without a transaction against the named connection string; an empty or Nothing name
    ''' selects the configured default.
    ''' </summary>
    Public Shared Function pr_P_CommitteeMember(ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, loancaseid As Int32?, connectionStringName As String) As DataSet
        Return pr_P_CommitteeMember(Nothing, return_value, appraisaltypecode, committeeid, loancaseid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database and forwards Nothing as the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_P_CommitteeMember(transaction As DbTransaction, ByRef return_value As Int32?, appraisaltypecode As String, committeeid As Int32?, loancaseid As Int32?) As DataSet
        Return pr_P_CommitteeMember(transaction, return_value, appraisaltypecode, committeeid, loancaseid, Nothing)
    End Function

#End Region

End Class
