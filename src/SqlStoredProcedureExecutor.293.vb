' Runs a group of reporting stored procedures and returns each one's rows as a DataSet, along with
' the procedure's integer return code and an @error text that the procedure writes. Where a
' procedure has shorter overloads, they only supply Nothing for the transaction, the connection
' string name, or both, and then forward to the overload that takes both. That overload picks the
' database and builds the parameter list, sending DBNull for each Nullable that has no value. It
' runs the command inside the caller's transaction when one is given, then copies the output
' values back through the ByRef arguments. All calls share two settings from ConfigManager: the
' fallback connection string name and the command timeout.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetForm26Q"


    Public Overloads Shared Function pr_x_r_GetForm26Q(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_maxtdsamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so "" and
        ' Nothing both select the configured database, while any other text is looked up as a
        ' connection string name by DatabaseFactory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name must match the name on the server, and the parameters below are bound
        ' to it by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetForm26Q")
        ' Declared as a ReturnValue parameter, so the value passed in does not reach the
        ' procedure; only the value read back after execution is used.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so p_fromdate = Nothing reaches the
        ' procedure as NULL, and the procedure decides what an open start of the range means.
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The Decimal is sent as DbType.Currency; for example p_maxtdsamount = 1500.5 goes as
        ' 1500.5, while Nothing goes as NULL instead of 0.
        If (p_maxtdsamount.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_MaxTDSAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, p_maxtdsamount)
        Else
            db.AddParameter(dbCommand, "@p_MaxTDSAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current [error] text is sent in, and the
        ' procedure's message comes back in the same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size so the provider reserves room for the returned
        ' text; with 4000, a longer message comes back cut to its first 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration instead of the provider default, so every
            ' procedure in this class shares one setting.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' With no transaction, the Database object runs the command on a connection it
            ' supplies itself. With a transaction, the command runs on that transaction's
            ' connection, so the rows returned include the transaction's uncommitted changes.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned and the result sets
            ' have been loaded. A DBNull return code leaves return_value as the caller passed it.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' If @error comes back NULL, [error] keeps the caller's value instead of being set to
            ' Nothing.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            ' The exception goes to the caller, and return_value and [error] keep their input
            ' values, because the copy-back steps above run only after a successful execution.
            Throw ex
        Finally
            ' A caller's transaction owns its connection, which must stay open for the rest of
            ' that transaction. The connection is therefore closed here only when no transaction
            ' was given and the command still holds an open connection.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


#End Region

#Region "pr_x_r_GetForm26QA"


    ''' <summary>
    ''' Shortest form: it passes Nothing for both the transaction and the connection string name, so
    ''' the call runs on its own against the configured database.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QA(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_maxtdsamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QA(Nothing, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs without a transaction on the named database; an empty or Nothing name still falls back
    ''' to the configured one.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QA(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_maxtdsamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QA(Nothing, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, connectionStringName)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs inside the given transaction, with Nothing as the name, so the database object is built
    ''' from the configured connection string while the command itself executes on the transaction's
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QA(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_maxtdsamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QA(transaction, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Takes the same inputs and outputs as pr_x_r_GetForm26Q and differs only in the procedure it
    ''' names, so a change to one parameter list usually has to be mirrored in the other.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QA(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_maxtdsamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetForm26QA")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each end of the range is sent on its own; passing only p_todate gives @p_FromDate = NULL
        ' together with a real @p_ToDate.
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing becomes NULL here, which is not the same as an amount of 0; a caller passing 0
        ' sends a real zero.
        If (p_maxtdsamount.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_MaxTDSAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, p_maxtdsamount)
        Else
            db.AddParameter(dbCommand, "@p_MaxTDSAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without this size, the output buffer for the returned message has no length set; 4000 is
        ' the most text that can come back.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Choosing the overload of ExecuteDataSet decides which connection runs the command:
            ' one supplied by the Database object, or the transaction's own.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' GetParameterValue is read once for the test and once for the value; both reads
            ' return the same output after execution.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped while a transaction is in use, because closing its connection
            ' would end the transaction's ability to run further commands.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


#End Region

#Region "pr_x_r_GetForm26QAA"


    ''' <summary>
    ''' Shortest form: no transaction and the configured database, forwarded to the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QAA(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QAA(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs without a transaction against the named database; an empty name selects the configured
    ''' one.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QAA(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QAA(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs inside the given transaction, passing Nothing so the configured connection string name
    ''' is used.
    ''' </summary>
    Public Shared Function pr_x_r_GetForm26QAA(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetForm26QAA(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return returnvalue
    End Function


    Public Shared Function pr_x_r_GetForm26QAA(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetForm26QAA")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_fromdate = Nothing sends NULL; any set date is sent as DbType.DateTime.
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] goes in as the starting text, and whatever the procedure leaves in
        ' @error is what comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' When a transaction is passed, the command joins it, and a failure leaves the commit
            ' or rollback decision with the caller.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves [error] unchanged, so a caller reusing one variable across
            ' calls may still see an earlier message.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; a transaction's connection stays
            ' open for its owner.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


#End Region

#Region "pr_x_r_GetGenderWiseDistribution"


    ''' <summary>
    ''' Shortest form: no transaction and the configured database.
    ''' </summary>
    Public Shared Function pr_x_r_GetGenderWiseDistribution(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of Date), ByVal p_dividingvalue As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetGenderWiseDistribution(Nothing, return_value, p_asondate, p_dividingvalue, p_orgelementid, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs without a transaction against the named database, or the configured one when the name
    ''' is empty.
    ''' </summary>
    Public Shared Function pr_x_r_GetGenderWiseDistribution(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of Date), ByVal p_dividingvalue As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetGenderWiseDistribution(Nothing, return_value, p_asondate, p_dividingvalue, p_orgelementid, [error], debug, connectionStringName)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs inside the given transaction with the configured connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetGenderWiseDistribution(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of Date), ByVal p_dividingvalue As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetGenderWiseDistribution(transaction, return_value, p_asondate, p_dividingvalue, p_orgelementid, [error], debug, Nothing)
        Return returnvalue
    End Function


    Public Shared Function pr_x_r_GetGenderWiseDistribution(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of Date), ByVal p_dividingvalue As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetGenderWiseDistribution")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_asondate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only a Nullable without a value becomes NULL; p_dividingvalue = 0 is sent as a real 0,
        ' so the procedure sees a zero, not a missing value.
        If (p_dividingvalue.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_DividingValue", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_dividingvalue)
        Else
            db.AddParameter(dbCommand, "@p_DividingValue", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_orgelementid = Nothing sends NULL, and the procedure decides whether that means no
        ' filter.
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            ' Named @debug in lower case here, while the Form26Q procedures use @Debug; keep each
            ' spelling as it is when changing the list.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is copied back only when the procedure produced one; a DBNull result
            ' keeps the caller's value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The same rule as the other procedures: close only when no transaction was given and
            ' the connection is still open.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


#End Region

#Region "pr_x_r_GetIBCDayBook"


    ''' <summary>
    ''' Shortest form: no transaction and the configured database.
    ''' </summary>
    Public Shared Function pr_x_r_GetIBCDayBook(ByRef return_value As Nullable(Of Int32), ByVal p_dateofreceipt As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetIBCDayBook(Nothing, return_value, p_dateofreceipt, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs without a transaction against the named database, or the configured one when the name
    ''' is empty.
    ''' </summary>
    Public Shared Function pr_x_r_GetIBCDayBook(ByRef return_value As Nullable(Of Int32), ByVal p_dateofreceipt As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetIBCDayBook(Nothing, return_value, p_dateofreceipt, [error], debug, connectionStringName)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs inside the given transaction with the configured connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetIBCDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateofreceipt As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetIBCDayBook(transaction, return_value, p_dateofreceipt, [error], debug, Nothing)
        Return returnvalue
    End Function


    Public Shared Function pr_x_r_GetIBCDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateofreceipt As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetIBCDayBook")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The name starts with a capital P, as in @P_DateOfReceipt, unlike the @p_ names used
        ' elsewhere; the single date is the only filter, and Nothing sends NULL.
        If (p_dateofreceipt.HasValue = True) Then
            db.AddParameter(dbCommand, "@P_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateofreceipt)
        Else
            db.AddParameter(dbCommand, "@P_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' With no other filter inputs, @error follows the date directly, and the parameters are
        ' still bound by name.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' A Nothing transaction lets the Database object supply the connection for this one
            ' call.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value is set only from a non-DBNull return code, so the caller's earlier
            ' value stays after a NULL result.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when it was not borrowed from a caller's transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


#End Region

#Region "pr_x_r_GetInterestAdjustmentDayBook"


    ''' <summary>
    ''' Runs pr_x_r_GetInterestAdjustmentDayBook for an optional date and account head. An
    ''' empty value goes as NULL, and the procedure decides what that selects.
    ''' </summary>
    Public Shared Function pr_x_r_GetInterestAdjustmentDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' An empty or Nothing connection string name selects ConfigManager.ConnectionStringName.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command targets pr_x_r_GetInterestAdjustmentDayBook, and its parameters follow in
        ' the same order as the procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetInterestAdjustmentDayBook")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_date.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_accountheadid = 0 is sent as 0, while Nothing is sent as NULL.
        If (p_accountheadid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' With a transaction, the result includes that transaction's uncommitted work, and the
            ' connection is left open afterwards.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' [error] takes the procedure's message only when @error is not NULL.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is not closed while a caller's transaction is using it.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Declared after the full overload, which VB allows; the overload is chosen by the argument
    ''' list, not by the order of declaration.
    ''' </summary>
    Public Shared Function pr_x_r_GetInterestAdjustmentDayBook(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetInterestAdjustmentDayBook(Nothing, return_value, p_date, p_accountheadid, [error], debug, Nothing)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs without a transaction against the named database; an empty name selects the configured
    ''' one.
    ''' </summary>
    Public Shared Function pr_x_r_GetInterestAdjustmentDayBook(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetInterestAdjustmentDayBook(Nothing, return_value, p_date, p_accountheadid, [error], debug, connectionStringName)
        Return returnvalue
    End Function


    ''' <summary>
    ''' Runs inside the given transaction, passing Nothing so the configured connection string name
    ''' is used.
    ''' </summary>
    Public Shared Function pr_x_r_GetInterestAdjustmentDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of Date), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnvalue As DataSet = pr_x_r_GetInterestAdjustmentDayBook(transaction, return_value, p_date, p_accountheadid, [error], debug, Nothing)
        Return returnvalue
    End Function


#End Region

End Class
