' Wraps stored procedures as shared functions that build a command, run it, and hand back both the
' result sets and the procedure's output values. For each procedure, the shorter overloads supply
' Nothing for the transaction, the connection string name or both, and pass everything to the
' overload that takes both; that overload does all the work. There it picks a database, binds each
' argument, and runs the command inside the caller's transaction or on its own connection. It
' copies the return status and the @error text back into the caller's ByRef variables. The caller
' must inspect those variables as well as the DataSet.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_p_CreateAnnex(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A null or empty name falls back to ConfigManager.ConnectionStringName, so passing
        ' Nothing and passing "" both select the configured default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command only names the procedure. Parameters are added by name below, so each name
        ' must match the procedure's declared parameter exactly.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CreateAnnex")


        ' Because the direction is ReturnValue, this slot receives the procedure's RETURN status
        ' after execution; the incoming return_value plays no part in the call.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable that holds a value is bound as that integer. For example, schemepurposeid = 7
        ' sends 7 and schemepurposeid = Nothing sends DBNull.Value, so the procedure sees an
        ' explicit SQL NULL rather than a missing argument.
        If schemepurposeid IsNot Nothing Then
            db.AddParameter(cmd, "@SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If createdby IsNot Nothing Then
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current [error] text is sent in and may be
        ' overwritten by the procedure's message after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size for the provider to bind the
        ' returned text. 4000 is the longest message that can come back.
        cmd.Parameters("@error").Size = 4000

        ' An unset debug flag is sent as SQL NULL, the same as the other nullable inputs, leaving
        ' the choice of behaviour to the procedure.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            ' The timeout comes from configuration and is set inside the Try, so a failure reading
            ' it still runs the Finally block below.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' Without a transaction the library supplies the connection. With one, the command
            ' runs on the transaction's connection, so its work commits or rolls back with the
            ' caller's other statements.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are readable only after execution. A NULL status leaves return_value
            ' as the caller passed it, so callers cannot tell "no status" from an unchanged prior
            ' value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The same rule applies here as to the return status: a NULL @error keeps the caller's
            ' original string. If the procedure sets a message such as a validation text, it
            ' replaces [error].
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return retVal
        Catch ex As Exception
            ' The exception goes on to the caller unchanged in type. The Finally block still runs
            ' first, so a standalone connection is not left open after a failure.
            Throw ex
        Finally
            ' Only connections this method owns are closed. A transaction's connection belongs to
            ' the caller, and closing it here would break its later commands and its commit.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience form with no transaction and the default connection string; both are passed as
    ''' Nothing to the full overload.
    ''' </summary>
    Public Shared Function pr_p_CreateCoefficientHeads(ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateCoefficientHeads(Nothing, return_value, fromannexid, schemepurposeid, coefficientheadid, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Uses a named connection string but no transaction. An empty name still falls back to the
    ''' configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_p_CreateCoefficientHeads(ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim retVal As DataSet = pr_p_CreateCoefficientHeads(Nothing, return_value, fromannexid, schemepurposeid, coefficientheadid, createdby, [error], debug, connectionStringName)
        Return retVal
    End Function


    ''' <summary>
    ''' Joins the caller's transaction while resolving the database from the configured default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_p_CreateCoefficientHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateCoefficientHeads(transaction, return_value, fromannexid, schemepurposeid, coefficientheadid, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    Public Shared Function pr_p_CreateCoefficientHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CreateCoefficientHeads")


        ' Receives the procedure's RETURN status once the command has run; it is read back into
        ' return_value only when it is not NULL.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter is spelled @FromannexId here, while pr_p_CreateColHeads uses @FromAnnexId.
        ' Keep each spelling as it is when editing, since each must match its own procedure's
        ' declaration.
        If fromannexid IsNot Nothing Then
            db.AddParameter(cmd, "@FromannexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, fromannexid)
        Else
            db.AddParameter(cmd, "@FromannexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If schemepurposeid IsNot Nothing Then
            db.AddParameter(cmd, "@SchemepurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@SchemepurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If coefficientheadid IsNot Nothing Then
            db.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientheadid)
        Else
            db.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If createdby IsNot Nothing Then
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] is sent in and replaced after the call by any non-null message. The
        ' Size below lets up to 4000 characters come back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' The choice between a standalone run and a transactional run decides who owns the
            ' connection; the Finally block depends on the same test.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value is updated only when the procedure produced a status. For example, a
            ' RETURN 0 sets it to 0, while a NULL status leaves the caller's value in place.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The condition matches the one in pr_p_CreateAnnex: close only a connection that
            ' exists, is open and was not supplied through a transaction.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default database, no transaction. Both are passed as Nothing to the full pr_p_CreateColHeads
    ''' overload.
    ''' </summary>
    Public Shared Function pr_p_CreateColHeads(ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateColHeads(Nothing, return_value, fromannexid, schemepurposeid, colheadingid, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Named database, no transaction; a null or empty name still resolves to
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_p_CreateColHeads(ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim retVal As DataSet = pr_p_CreateColHeads(Nothing, return_value, fromannexid, schemepurposeid, colheadingid, createdby, [error], debug, connectionStringName)
        Return retVal
    End Function


    ''' <summary>
    ''' Transactional form on the default database. The transaction must come from a connection to
    ''' that same database for the command to run in it.
    ''' </summary>
    Public Shared Function pr_p_CreateColHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateColHeads(transaction, return_value, fromannexid, schemepurposeid, colheadingid, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    Public Shared Function pr_p_CreateColHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal fromannexid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CreateColHeads")


        ' Binding the return slot before the inputs has no effect on name-based binding, but its
        ' name must stay @RETURN_VALUE because the read-back below looks it up by that name.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each optional identifier follows one rule: a value is sent as Int32, and Nothing is sent
        ' as DBNull.Value so the procedure receives NULL.
        If fromannexid IsNot Nothing Then
            db.AddParameter(cmd, "@FromAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, fromannexid)
        Else
            db.AddParameter(cmd, "@FromAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If schemepurposeid IsNot Nothing Then
            db.AddParameter(cmd, "@SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If colheadingid IsNot Nothing Then
            db.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            db.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If createdby IsNot Nothing Then
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is declared as DbType.AnsiString, a non-Unicode string, so the procedure's
        ' message is bound with that type.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' A Nothing transaction means the library opens a connection for this call; a
            ' non-Nothing one reuses the transaction's open connection.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaving a transaction's connection open lets the caller issue more commands and then
            ' commit or roll back.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    Public Shared Function pr_p_CreateCommittee(ByRef return_value As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateCommittee(Nothing, return_value, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the name is passed on unchanged and resolved in the
    ''' full overload.
    ''' </summary>
    Public Shared Function pr_p_CreateCommittee(ByRef return_value As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim retVal As DataSet = pr_p_CreateCommittee(Nothing, return_value, createdby, [error], debug, connectionStringName)
        Return retVal
    End Function


    ''' <summary>
    ''' Transactional form using the configured default database.
    ''' </summary>
    Public Shared Function pr_p_CreateCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_CreateCommittee(transaction, return_value, createdby, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Runs pr_p_CreateCommittee with the smallest parameter set in this file. The choice of
    ''' database, execution mode, read-back and connection cleanup match the other full overloads.
    ''' </summary>
    Public Shared Function pr_p_CreateCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_CreateCommittee")


        ' The RETURN status from pr_p_CreateCommittee lands here and is copied to return_value
        ' after execution when it is not NULL.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' createdby = Nothing binds SQL NULL. A value such as 42 binds 42 as Int32.
        If createdby IsNot Nothing Then
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(cmd, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's current [error] is sent as the input half of this InputOutput parameter.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' ExecuteDataSet gathers every result set the procedure returns into one DataSet,
            ' which may contain no tables if the procedure selects nothing.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' A non-null @error replaces the caller's string; otherwise [error] stays as it was
            ' passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' No connection is closed when a transaction was supplied, so the caller stays
            ' responsible for that connection's lifetime.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default database, no transaction, for pr_p_DeleteAnnexCoefficient.
    ''' </summary>
    Public Shared Function pr_p_DeleteAnnexCoefficient(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal coefficientitemid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_DeleteAnnexCoefficient(Nothing, return_value, annexid, coefficientheadid, coefficientitemid, colheadingid, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Named database, no transaction. Nothing or "" as the name selects the configured default.
    ''' </summary>
    Public Shared Function pr_p_DeleteAnnexCoefficient(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal coefficientitemid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim retVal As DataSet = pr_p_DeleteAnnexCoefficient(Nothing, return_value, annexid, coefficientheadid, coefficientitemid, colheadingid, [error], debug, connectionStringName)
        Return retVal
    End Function


    ''' <summary>
    ''' Transactional form on the default database, so the delete can be rolled back with the
    ''' caller's other work.
    ''' </summary>
    Public Shared Function pr_p_DeleteAnnexCoefficient(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal coefficientitemid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_DeleteAnnexCoefficient(transaction, return_value, annexid, coefficientheadid, coefficientitemid, colheadingid, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Runs pr_p_DeleteAnnexCoefficient with annex, coefficient-head, coefficient-item and
    ''' column-heading identifiers. Any of these can be NULL, and how the procedure treats a NULL is
    ''' up to the procedure.
    ''' </summary>
    Public Shared Function pr_p_DeleteAnnexCoefficient(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal coefficientitemid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_DeleteAnnexCoefficient")


        ' The procedure's RETURN status is collected here and copied back only when non-null.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' annexid = Nothing sends NULL rather than omitting @AnnexId; the same holds for the three
        ' identifiers that follow.
        If annexid IsNot Nothing Then
            db.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            db.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If coefficientheadid IsNot Nothing Then
            db.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientheadid)
        Else
            db.AddParameter(cmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If coefficientitemid IsNot Nothing Then
            db.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientitemid)
        Else
            db.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If colheadingid IsNot Nothing Then
            db.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            db.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The Size of 4000 set on the next line bounds the text the procedure can write back into
        ' [error].
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' Transactional and standalone runs produce the same DataSet and output handling; only
            ' the connection ownership differs.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed. A shared transaction connection
            ' stays open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default database, no transaction, for pr_p_DeleteLinkedCoefficientItem. Unlike the other
    ''' procedures, the coefficient head and column heading are passed as strings rather than
    ''' identifiers.
    ''' </summary>
    Public Shared Function pr_p_DeleteLinkedCoefficientItem(ByRef return_value As Nullable(Of Integer), ByVal coefficienthead As String, ByVal schemepurposeid As Nullable(Of Integer), ByVal colheading As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_DeleteLinkedCoefficientItem(Nothing, return_value, coefficienthead, schemepurposeid, colheading, [error], debug, Nothing)
        Return retVal
    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the arguments go unchanged to the overload that
    ''' takes a transaction and a connection string name.
    ''' </summary>
    Public Shared Function pr_p_DeleteLinkedCoefficientItem(ByRef return_value As Nullable(Of Integer), ByVal coefficienthead As String, ByVal schemepurposeid As Nullable(Of Integer), ByVal colheading As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim retVal As DataSet = pr_p_DeleteLinkedCoefficientItem(Nothing, return_value, coefficienthead, schemepurposeid, colheading, [error], debug, connectionStringName)
        Return retVal
    End Function


    ''' <summary>
    ''' Transactional form that passes Nothing as the connection string name, so the configured
    ''' default database is used.
    ''' </summary>
    Public Shared Function pr_p_DeleteLinkedCoefficientItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal coefficienthead As String, ByVal schemepurposeid As Nullable(Of Integer), ByVal colheading As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim retVal As DataSet = pr_p_DeleteLinkedCoefficientItem(transaction, return_value, coefficienthead, schemepurposeid, colheading, [error], debug, Nothing)
        Return retVal
    End Function

End Class
