' Wraps several stored procedures as shared functions that return each procedure's result sets as
' a DataSet. Each function also hands back the procedure's return code and its @error text through
' ByRef arguments. For each procedure, the shorter overloads only supply Nothing for the
' transaction, the connection string name or both, and forward to the full overload, which does
' all the work. The full overload picks a Database, builds the command's parameters, runs it
' either on its own connection or inside the caller's DbTransaction, and then copies the output
' parameters back. Output values are read only after ExecuteDataSet returns, so when execution
' throws the ByRef arguments keep exactly what the caller passed in.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    
''' <summary>
''' Runs outside any caller transaction on the named connection string; a Nothing or zero-length
''' name makes the full overload fall back to ConfigManager.ConnectionStringName.
''' </summary>
Public Shared Function pr_x_r_getBillHundiInformation(ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getBillHundiInformation(Nothing, return_value, p_billcollectionid, [error], debug, connectionStringName)
End Function

''' <summary>
''' Joins the caller's transaction while leaving the connection string name as Nothing, so the
''' Database is built from the configured default but the command executes on the transaction's
''' connection.
''' </summary>
Public Shared Function pr_x_r_getBillHundiInformation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getBillHundiInformation(transaction, return_value, p_billcollectionid, [error], debug, Nothing)
End Function

''' <summary>
''' Full overload that the others forward to; the parameter names added below must match the
''' procedure's declared parameters, because they are bound by name.
''' </summary>
Public Shared Function pr_x_r_getBillHundiInformation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    
        Dim db As Database
        ' IsNullOrEmpty sends both Nothing and a zero-length name to the configured default, so
        ' callers never need to know the default name themselves.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getBillHundiInformation")
    
    ' A ReturnValue parameter is filled by the procedure's RETURN statement; the caller's incoming
    ' return_value is only the starting Value and is replaced after execution when the server
    ' sends a non-null code.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
    ' A Nothing Nullable is swapped for DBNull.Value so the procedure receives an explicit SQL
    ' NULL; a parameter whose Value is Nothing is treated by ADO.NET as not supplied.
    If p_billcollectionid IsNot Nothing Then
        db.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
    Else
        db.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    ' @error is InputOutput: the caller's current text goes in, and whatever the procedure leaves
    ' in it is copied back into [error] after execution.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    Dim aparam As DbParameter = command.Parameters("@error")
    ' Variable-length output parameters need an explicit Size for the provider to allocate a
    ' return buffer; text longer than 4000 characters comes back cut to that length.
    aparam.Size = 4000
    
    ' debug follows the same rule as the other inputs: Nothing becomes SQL NULL, otherwise True or
    ' False is sent as a bit.
    If debug IsNot Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

        
    
    Try
        ' The timeout is taken from ConfigManager on each call, so changing it there affects every
        ' procedure wrapped here at once.
        command.CommandTimeout = ConfigManager.CommandTimeOut

        Dim retVal As DataSet

        ' Without a transaction, ExecuteDataSet opens and closes its own connection; with one, the
        ' command runs on the transaction's connection, so its effects commit or roll back
        ' together with the caller's other statements.
        If transaction Is Nothing Then
            retVal = db.ExecuteDataSet(command)
        Else
            retVal = db.ExecuteDataSet(command, transaction)
        End If

        ' Output parameters are only readable after execution. A DBNull code leaves return_value
        ' as the caller passed it: a caller that passed 5 still sees 5 when no code comes back.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
        End If
        ' [error] is overwritten only by non-null text. If the procedure sets @error to NULL, the
        ' caller keeps the string it sent in.
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), string)
        End If

        ' Each result set the procedure produces becomes one DataTable in the returned DataSet, in
        ' the order they are produced.
        Return retVal
    
    Catch ex As Exception
        Throw ex
    Finally
        ' Closes only a connection that this call owns. When a transaction was supplied, its
        ' connection stays open so the caller can keep working, then commit or roll back.
        If transaction Is Nothing AndAlso Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try

End Function

    
''' <summary>
''' Simplest entry point, running with no transaction on the configured default connection string.
''' </summary>
Public Shared Function pr_x_r_getBillNo(ByRef return_value As System.Nullable(Of Int32), ByVal p_ibcobcflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getBillNo(Nothing, return_value, p_ibcobcflag, [error], debug, Nothing)
End Function

''' <summary>
''' Same as the simplest form but on the named connection string, where a Nothing or zero-length
''' name still means the default.
''' </summary>
Public Shared Function pr_x_r_getBillNo(ByRef return_value As System.Nullable(Of Int32), ByVal p_ibcobcflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getBillNo(Nothing, return_value, p_ibcobcflag, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction and leaves the connection string name as Nothing.
''' </summary>
Public Shared Function pr_x_r_getBillNo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_ibcobcflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getBillNo(transaction, return_value, p_ibcobcflag, [error], debug, Nothing)
End Function

''' <summary>
''' Same flow as the full pr_x_r_getBillHundiInformation overload, with one Boolean input in place
''' of the Int32 id.
''' </summary>
Public Shared Function pr_x_r_getBillNo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_ibcobcflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    
        Dim db As Database
        ' Connection selection works as in the functions above: a Nothing or zero-length name
        ' falls back to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getBillNo")
    
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
    ' The flag travels as a bit, so the procedure can see three states: True, False, or NULL when
    ' the caller passes Nothing.
    If p_ibcobcflag IsNot Nothing Then
        db.AddParameter(command, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ibcobcflag)
    Else
        db.AddParameter(command, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    ' Same InputOutput pairing as above; the caller's [error] text is sent in and replaced only by
    ' a non-null result.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    Dim aparam As DbParameter = command.Parameters("@error")
    ' Without this Size, the provider cannot return the @error text; the limit is 4000 characters.
    aparam.Size = 4000
    
    If debug IsNot Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

        
    
    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut

        Dim retVal As DataSet

        ' A supplied transaction ties this read to the caller's unit of work and its isolation
        ' level.
        If transaction Is Nothing Then
            retVal = db.ExecuteDataSet(command)
        Else
            retVal = db.ExecuteDataSet(command, transaction)
        End If

        ' Both ByRef outputs are refreshed here, and only on success, because an exception from
        ' ExecuteDataSet skips these lines.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), string)
        End If

        Return retVal
    
    Catch ex As Exception
        Throw ex
    Finally
        ' The connection is closed only on the no-transaction path, and only if it is still open,
        ' so a second Close is never attempted.
        If transaction Is Nothing AndAlso Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try

End Function

    
''' <summary>
''' Forwards with no transaction and the default connection string; the only input is the bill
''' collection id.
''' </summary>
Public Shared Function pr_x_r_getBillRealisationInfo(ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getBillRealisationInfo(Nothing, return_value, p_billcollectionid, [error], debug, Nothing)
End Function

''' <summary>
''' Forwards to the full overload with the caller's connection string name and no transaction.
''' </summary>
Public Shared Function pr_x_r_getBillRealisationInfo(ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getBillRealisationInfo(Nothing, return_value, p_billcollectionid, [error], debug, connectionStringName)
End Function

''' <summary>
''' Forwards with the caller's transaction and the default connection string name.
''' </summary>
Public Shared Function pr_x_r_getBillRealisationInfo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getBillRealisationInfo(transaction, return_value, p_billcollectionid, [error], debug, Nothing)
End Function

Public Shared Function pr_x_r_getBillRealisationInfo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_billcollectionid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getBillRealisationInfo")
    
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
    ' A Nothing id is sent as SQL NULL rather than left out, so the procedure decides what a
    ' missing id means.
    If p_billcollectionid IsNot Nothing Then
        db.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
    Else
        db.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    Dim aparam As DbParameter = command.Parameters("@error")
    ' Output text beyond 4000 characters is cut to that length.
    aparam.Size = 4000
    
    If debug IsNot Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

        
    
    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut

        Dim retVal As DataSet

        ' No transaction means the Enterprise Library Database manages the connection for this
        ' single call.
        If transaction Is Nothing Then
            retVal = db.ExecuteDataSet(command)
        Else
            retVal = db.ExecuteDataSet(command, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            ' The boxed Int32 from the parameter converts directly to Nullable(Of Int32); a DBNull
            ' never reaches this cast because of the check above.
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), string)
        End If

        Return retVal
    
    Catch ex As Exception
        Throw ex
    Finally
        ' A caller-supplied transaction keeps its connection open here; ending the transaction is
        ' left to the caller.
        If transaction Is Nothing AndAlso Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try

End Function

    
''' <summary>
''' Forwards with no transaction and the default connection string; every input is Nullable, and any
''' Nothing reaches the procedure as NULL.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseClassificationofDeposits(ByRef return_value As System.Nullable(Of Int32), ByVal p_lastinspdate As System.Nullable(Of DateTime), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_denominator As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getCategoryWiseClassificationofDeposits(Nothing, return_value, p_lastinspdate, p_asondate, p_denominator, p_orgelementid, [error], debug, Nothing)
End Function

''' <summary>
''' Same as the simplest form but on the named connection string.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseClassificationofDeposits(ByRef return_value As System.Nullable(Of Int32), ByVal p_lastinspdate As System.Nullable(Of DateTime), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_denominator As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getCategoryWiseClassificationofDeposits(Nothing, return_value, p_lastinspdate, p_asondate, p_denominator, p_orgelementid, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs in the caller's transaction on the default connection string name.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseClassificationofDeposits(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_lastinspdate As System.Nullable(Of DateTime), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_denominator As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getCategoryWiseClassificationofDeposits(transaction, return_value, p_lastinspdate, p_asondate, p_denominator, p_orgelementid, [error], debug, Nothing)
End Function

Public Shared Function pr_x_r_getCategoryWiseClassificationofDeposits(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_lastinspdate As System.Nullable(Of DateTime), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_denominator As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getCategoryWiseClassificationofDeposits")
    
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
    ' Both dates go out as DbType.DateTime, so any time-of-day part of the caller's DateTime is
    ' passed through unchanged.
    If p_lastinspdate IsNot Nothing Then
        db.AddParameter(command, "@p_lastInspDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_lastinspdate)
    Else
        db.AddParameter(command, "@p_lastInspDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    If p_asondate IsNot Nothing Then
        db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
    Else
        db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    ' p_denominator is sent as an Int32 exactly as given; a Nothing value reaches the procedure as
    ' NULL.
    If p_denominator IsNot Nothing Then
        db.AddParameter(command, "@p_denominator", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_denominator)
    Else
        db.AddParameter(command, "@p_denominator", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    ' p_orgelementid follows the same Nothing-to-NULL rule as the other inputs.
    If p_orgelementid IsNot Nothing Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    Dim aparam As DbParameter = command.Parameters("@error")
    ' Same 4000-character output buffer as in the functions above.
    aparam.Size = 4000
    
    If debug IsNot Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

        
    
    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut

        Dim retVal As DataSet

        ' The transaction, when given, must belong to a connection for the same database, since
        ' the command runs on that connection.
        If transaction Is Nothing Then
            retVal = db.ExecuteDataSet(command)
        Else
            retVal = db.ExecuteDataSet(command, transaction)
        End If

        ' A non-null return code replaces the caller's return_value; otherwise the caller's value
        ' is left as passed.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), string)
        End If

        Return retVal
    
    Catch ex As Exception
        Throw ex
    Finally
        ' Same ownership rule as above: only a connection opened for this call is closed.
        If transaction Is Nothing AndAlso Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try

End Function

    
''' <summary>
''' Forwards with no transaction and the default connection string; account head id, category id and
''' date are all optional.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseDeposit(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getCategoryWiseDeposit(Nothing, return_value, p_accountheadid, p_categoryid, p_asondate, [error], debug, Nothing)
End Function

''' <summary>
''' Same as the simplest form but on the named connection string.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseDeposit(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getCategoryWiseDeposit(Nothing, return_value, p_accountheadid, p_categoryid, p_asondate, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction with the default connection string name.
''' </summary>
Public Shared Function pr_x_r_getCategoryWiseDeposit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getCategoryWiseDeposit(transaction, return_value, p_accountheadid, p_categoryid, p_asondate, [error], debug, Nothing)
End Function

Public Shared Function pr_x_r_getCategoryWiseDeposit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getCategoryWiseDeposit")
    
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    
    ' Each of the three inputs independently becomes SQL NULL when Nothing, so any combination of
    ' them may be omitted.
    If p_accountheadid IsNot Nothing Then
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    If p_categoryid IsNot Nothing Then
        db.AddParameter(command, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
    Else
        db.AddParameter(command, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    ' p_asondate is sent as a full DateTime, time part included.
    If p_asondate IsNot Nothing Then
        db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
    Else
        db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    Dim aparam As DbParameter = command.Parameters("@error")
    ' Text returned in @error is limited to 4000 characters by this Size.
    aparam.Size = 4000
    
    If debug IsNot Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

        
    
    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut

        Dim retVal As DataSet

        ' Choosing the overload with a transaction decides whether this call shares the caller's
        ' connection.
        If transaction Is Nothing Then
            retVal = db.ExecuteDataSet(command)
        Else
            retVal = db.ExecuteDataSet(command, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            ' The string cast runs only for non-null values, so a NULL @error never turns [error]
            ' into Nothing.
            [error] = CType(db.GetParameterValue(command, "@error"), string)
        End If

        Return retVal
    
    Catch ex As Exception
        Throw ex
    Finally
        ' Leaves a transaction's connection open for the caller, and closes any other connection
        ' that is still open.
        If transaction Is Nothing AndAlso Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try

End Function

    
''' <summary>
''' Forwards with no transaction and the default connection string; the only input is the as-on
''' date.
''' </summary>
Public Shared Function pr_x_r_getChangedIntRatesPaidOnDeposits(ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getChangedIntRatesPaidOnDeposits(Nothing, return_value, p_asondate, [error], debug, Nothing)
End Function

''' <summary>
''' Same as the simplest form but on the named connection string, where a Nothing or zero-length
''' name means the default.
''' </summary>
Public Shared Function pr_x_r_getChangedIntRatesPaidOnDeposits(ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
    Return pr_x_r_getChangedIntRatesPaidOnDeposits(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction, passing Nothing for the connection string so the
''' configured default builds the Database.
''' </summary>
Public Shared Function pr_x_r_getChangedIntRatesPaidOnDeposits(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
    Return pr_x_r_getChangedIntRatesPaidOnDeposits(transaction, return_value, p_asondate, [error], debug, Nothing)
End Function

End Class
