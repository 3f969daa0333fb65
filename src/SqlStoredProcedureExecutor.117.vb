' Wraps several reporting stored procedures as shared functions of a partial class. Each returns
' the procedure's result sets as a DataSet and passes scalar results back through ByRef arguments.
' For the first four procedures, three shorter overloads forward to one full overload, filling in
' Nothing for the transaction, the connection string name, or both. The full overload picks a
' database through the Enterprise Library DatabaseFactory and builds a stored-procedure command,
' sending SQL NULL for any absent optional input. It then runs the command, inside the caller's
' transaction if one is given, and copies each non-null output back into its ByRef argument. The
' default connection name and the command timeout come from ConfigManager.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlTypes

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory"

    ''' <summary>
    ''' Shortest entry point for the classification call. It forwards Nothing as the transaction, so
    ''' the full overload runs on its own connection, and Nothing as the connection string name, so
    ''' the configured default database is used. The ByRef outputs are passed straight through, so
    ''' the caller's variables receive the results.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
     ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
    , ByVal p_accounthead As Integer? _
    , ByVal p_date As DateTime? _
    , ByRef p_out_presentbalance As Decimal? _
    , ByRef p_out_overdueifany As Decimal? _
    , ByRef p_out_noofac As Integer? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet

        Return pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
         Nothing _
         , return_value _
        , p_orgelementid _
        , p_accounthead _
        , p_date _
        , p_out_presentbalance _
        , p_out_overdueifany _
        , p_out_noofac _
        , [error] _
        , debug _
        , Nothing)

    End Function

    ''' <summary>
    ''' Same as the overload above, but the caller chooses a named connection string. An empty or
    ''' Nothing name still falls back to the configured default in the full overload.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
     ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
    , ByVal p_accounthead As Integer? _
    , ByVal p_date As DateTime? _
    , ByRef p_out_presentbalance As Decimal? _
    , ByRef p_out_overdueifany As Decimal? _
    , ByRef p_out_noofac As Integer? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
    , ByVal connectionStringName As String) As DataSet

        Return pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
         Nothing _
         , return_value _
        , p_orgelementid _
        , p_accounthead _
        , p_date _
        , p_out_presentbalance _
        , p_out_overdueifany _
        , p_out_noofac _
        , [error] _
        , debug _
        , connectionStringName)

    End Function

    ''' <summary>
    ''' Runs under the caller's transaction with the default connection string. The full overload
    ''' leaves the transaction's connection open afterwards, so the caller can keep working in it
    ''' and then commit or roll back.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
    , ByVal p_accounthead As Integer? _
    , ByVal p_date As DateTime? _
    , ByRef p_out_presentbalance As Decimal? _
    , ByRef p_out_overdueifany As Decimal? _
    , ByRef p_out_noofac As Integer? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet

        Return pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
         transaction _
         , return_value _
        , p_orgelementid _
        , p_accounthead _
        , p_date _
        , p_out_presentbalance _
        , p_out_overdueifany _
        , p_out_noofac _
        , [error] _
        , debug _
        , Nothing)
    End Function

    ''' <summary>
    ''' Full overload that does the work. The ByRef arguments act as both inputs and outputs:
    ''' return_value, the three p_out_ values and [error] are read back from the command after it
    ''' runs, while the ByVal inputs are only sent. The returned DataSet holds whatever result sets
    ''' the procedure selects.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
    , ByVal p_accounthead As Integer? _
    , ByVal p_date As DateTime? _
    , ByRef p_out_presentbalance As Decimal? _
    , ByRef p_out_overdueifany As Decimal? _
    , ByRef p_out_noofac As Integer? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats both Nothing and "" as no name given, so either one selects
        ' ConfigManager.ConnectionStringName. Any other string is looked up as a configured
        ' connection name by CreateDatabase.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' replace isnull then dbnull
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetClassificationOfLoansAndAdvancesUnderSpecialCategory")
        ' A ReturnValue-direction parameter is not sent to the server, so the incoming
        ' return_value only seeds the parameter object. The procedure's RETURN status replaces it
        ' after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each optional input becomes DBNull when the nullable has no value, so the procedure
        ' receives an explicit SQL NULL rather than an omitted argument; with a value, the boxed
        ' number is sent. Example: p_orgelementid = Nothing sends @p_orgElementId = NULL, while 12
        ' sends 12.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accounthead.HasValue Then
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The three p_out_ parameters are InputOutput, so the caller's current values go in as
        ' inputs and are also where the procedure's results arrive. The two balances travel as
        ' DbType.Currency and the account count as Int32.
        db.AddParameter(cmd, "@p_out_PresentBalance", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_presentbalance)
        db.AddParameter(cmd, "@p_out_OverdueIfAny", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_overdueifany)
        db.AddParameter(cmd, "@p_out_NoOfAc", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_noofac)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size. Without one, the provider would
        ' size the buffer from the incoming [error] text, or reject a zero size, so a longer
        ' message from the procedure would be cut short. 4000 lets the procedure return up to 4000
        ' characters.
        cmd.Parameters("@error").Size = 4000
        ' debug is optional like the other inputs; Nothing sends NULL, and the procedure decides
        ' how to treat it.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration rather than the provider default. It is set
            ' before execution because it applies to the next run of the command.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction, Enterprise Library opens and manages its own connection for
            ' this call. With one, the command runs on the transaction's connection, so the
            ' procedure sees that transaction's uncommitted work.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values can only be read once ExecuteDataSet has filled the DataSet and closed
            ' its reader, which is why they are collected here and not earlier. A DBNull output
            ' leaves the caller's variable unchanged instead of clearing it.
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' Example of the DBNull rule: if p_out_presentbalance held 100.50 on entry and the
            ' procedure sets @p_out_PresentBalance to NULL, the caller still sees 100.50
            ' afterwards. If the procedure sets 250.00, the caller gets 250.00. The CType unboxes
            ' the returned Decimal into the nullable.
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@p_out_PresentBalance")))) Then
                p_out_presentbalance = CType(db.GetParameterValue(cmd, "@p_out_PresentBalance"), Decimal?)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@p_out_OverdueIfAny")))) Then
                p_out_overdueifany = CType(db.GetParameterValue(cmd, "@p_out_OverdueIfAny"), Decimal?)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@p_out_NoOfAc")))) Then
                p_out_noofac = CType(db.GetParameterValue(cmd, "@p_out_NoOfAc"), Integer?)
            End If
            ' Because @error is InputOutput and DBNull is skipped, a message passed in comes back
            ' unchanged unless the procedure writes a non-null one. A caller reusing one variable
            ' across calls must clear it first to tell a fresh message from an old one.
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If


            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block runs after the Return as well as after an exception. It closes
            ' only a connection this call manages itself; with a transaction, the connection
            ' belongs to the caller and must stay open until they commit or roll back. The Nothing
            ' and Open checks skip a connection that was never attached or is already closed.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function

#End Region

#Region "pr_ms_r_GetComparativeProfitabilityPosition"

    ''' <summary>
    ''' Comparative profitability entry point with no transaction and the default connection. Here
    ''' p_date comes before p_accounthead, unlike in the classification call, so callers passing
    ''' arguments by position must follow this signature.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetComparativeProfitabilityPosition( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
    , ByVal p_date As DateTime? _
    , ByVal p_accounthead As Integer? _
    , ByRef currentcolumnheading As String _
    , ByRef previouscolumnheading As String _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet


        Return pr_ms_r_GetComparativeProfitabilityPosition( _
         Nothing _
         , return_value _
         , p_orgelementid _
        , p_date _
        , p_accounthead _
        , currentcolumnheading _
        , previouscolumnheading _
        , [error] _
        , debug _
        , Nothing)

    End Function

    ''' <summary>
    ''' Adds a connection string name; Nothing or "" still means the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetComparativeProfitabilityPosition( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
    , ByVal p_date As DateTime? _
    , ByVal p_accounthead As Integer? _
    , ByRef currentcolumnheading As String _
    , ByRef previouscolumnheading As String _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
   , ByVal connectionStringName As String) As DataSet


        Return pr_ms_r_GetComparativeProfitabilityPosition( _
         Nothing _
         , return_value _
         , p_orgelementid _
        , p_date _
        , p_accounthead _
        , currentcolumnheading _
        , previouscolumnheading _
        , [error] _
        , debug _
        , connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the full overload leaves
    ''' that connection open.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetComparativeProfitabilityPosition( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
      , ByVal p_date As DateTime? _
      , ByVal p_accounthead As Integer? _
      , ByRef currentcolumnheading As String _
    , ByRef previouscolumnheading As String _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
    ) As DataSet

        Return pr_ms_r_GetComparativeProfitabilityPosition( _
         transaction _
         , return_value _
         , p_orgelementid _
        , p_date _
        , p_accounthead _
        , currentcolumnheading _
        , previouscolumnheading _
        , [error] _
        , debug _
        , Nothing)
    End Function

    ''' <summary>
    ''' Full overload for the profitability report. Besides return_value and [error], it returns two
    ''' heading strings through ByRef arguments, which the procedure can fill in alongside the
    ''' DataSet.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetComparativeProfitabilityPosition( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
   , ByVal p_orgelementid As Integer? _
      , ByVal p_date As DateTime? _
      , ByVal p_accounthead As Integer? _
      , ByRef currentcolumnheading As String _
       , ByRef previouscolumnheading As String _
       , ByRef [error] As String _
       , ByVal debug As Boolean? _
   , ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' replace isnull then dbnull
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetComparativeProfitabilityPosition")
        ' Seeds the ReturnValue parameter as in the other full overloads; the value read back at
        ' the end is the procedure's RETURN status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accounthead.HasValue Then
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Both heading parameters are InputOutput strings with a fixed Size of 500. The procedure
        ' can therefore return headings of up to 500 characters, however long the strings the
        ' caller passed in were. The Size is set after AddParameter by looking the parameter up by
        ' name in the command's collection.
        db.AddParameter(cmd, "@currentColumnHeading", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, currentcolumnheading)
        cmd.Parameters("@currentColumnHeading").Size = 500
        db.AddParameter(cmd, "@previousColumnHeading", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, previouscolumnheading)
        cmd.Parameters("@previousColumnHeading").Size = 500
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' A heading comes back only when it is non-null. A NULL heading leaves the caller's
            ' string as it was before the call, which may be Nothing.
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@currentColumnHeading")))) Then
                currentcolumnheading = CStr(db.GetParameterValue(cmd, "@currentColumnHeading"))
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@previousColumnHeading")))) Then
                previouscolumnheading = CStr(db.GetParameterValue(cmd, "@previousColumnHeading"))
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If


            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other full overloads: only a self-managed connection is
            ' closed here.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function

#End Region

#Region "pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts"

    ''' <summary>
    ''' Debit balance report entry point. It takes inputs only plus return_value and [error], and
    ''' forwards with no transaction and the default connection.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
    , ByVal p_accounthead As Integer? _
     , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet


        Return pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
         Nothing _
         , return_value _
         , p_orgelementid _
        , p_date _
         , p_accounthead _
        , [error] _
        , debug _
        , Nothing)

    End Function
    Public Overloads Shared Function pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
    , ByVal p_accounthead As Integer? _
     , ByRef [error] As String _
    , ByVal debug As Boolean? _
    , ByVal connectionStringName As String) As DataSet


        Return pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
         Nothing _
         , return_value _
         , p_orgelementid _
        , p_date _
         , p_accounthead _
        , [error] _
        , debug _
        , connectionStringName)

    End Function

    ''' <summary>
    ''' Transaction variant; it leaves the connection string name Nothing, so the default name is
    ''' used.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
     , ByVal p_accounthead As Integer? _
      , ByRef [error] As String _
    , ByVal debug As Boolean? _
    ) As DataSet

        Return pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
         transaction _
         , return_value _
        , p_orgelementid _
        , p_date _
         , p_accounthead _
       , [error] _
        , debug _
        , Nothing)
    End Function

    ''' <summary>
    ''' Full overload for the debit balance report. It has no report-specific outputs, so the
    ''' DataSet is the only data channel, and return_value and [error] carry status.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
    , ByVal p_date As DateTime? _
      , ByVal p_accounthead As Integer? _
      , ByRef [error] As String _
       , ByVal debug As Boolean? _
  , ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' replace isnull then dbnull
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetDetailsOfDebitBalanceInSavingsAndCurrentAccounts")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A missing date is also sent as NULL; which period the procedure then reports on is
        ' decided by the procedure.
        If p_date.HasValue Then
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accounthead.HasValue Then
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' [error] is the only output string here and keeps the same 4000-character Size used
        ' throughout this class.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Only two outputs are collected. The ReturnValue parameter was added above, so
            ' reading it by name always finds it.
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If


            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function

#End Region
#Region "pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances"

    ''' <summary>
    ''' MP-wise classification entry point with no transaction and the default connection. Its
    ''' parameters match the debit balance call exactly.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
     , ByVal p_accounthead As Integer? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet


        Return pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
         Nothing _
         , return_value _
         , p_orgelementid _
         , p_date _
         , p_accounthead _
        , [error] _
        , debug _
        , Nothing)

    End Function
    Public Overloads Shared Function pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
     , ByVal p_accounthead As Integer? _
     , ByRef [error] As String _
    , ByVal debug As Boolean? _
    , ByVal connectionStringName As String) As DataSet


        Return pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
         Nothing _
         , return_value _
         , p_orgelementid _
         , p_date _
         , p_accounthead _
        , [error] _
        , debug _
        , connectionStringName)

    End Function

    ''' <summary>
    ''' Transaction variant; it passes Nothing for the connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
    , ByVal p_date As DateTime? _
    , ByVal p_accounthead As Integer? _
      , ByRef [error] As String _
    , ByVal debug As Boolean? _
    ) As DataSet

        Return pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
         transaction _
         , return_value _
         , p_orgelementid _
        , p_date _
        , p_accounthead _
       , [error] _
        , debug _
        , Nothing)
    End Function

    ''' <summary>
    ''' Full overload whose body differs from the debit balance full overload only in the procedure
    ''' name. A change to shared behaviour, such as the timeout, the NULL mapping or connection
    ''' closing, has to be repeated in each of these full overloads.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances( _
     ByVal transaction As System.Data.Common.DbTransaction _
   , ByRef return_value As Integer? _
    , ByVal p_orgelementid As Integer? _
      , ByVal p_date As DateTime? _
     , ByVal p_accounthead As Integer? _
      , ByRef [error] As String _
       , ByVal debug As Boolean? _
  , ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' replace isnull then dbnull
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetMPWiseClassificationOfDepositsAndLoanAdvances")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accounthead.HasValue Then
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(cmd, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not (IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If


            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the connection stays open for the caller, as in the other full
            ' overloads.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function

#End Region

#Region "pr_ms_r_GetStaffPosition"

    ''' <summary>
    ''' Staff position report entry point, taking only p_orgelementid and p_date as inputs, with
    ''' return_value and [error] as outputs.
    ''' </summary>
    Public Overloads Shared Function pr_ms_r_GetStaffPosition( _
     ByRef return_value As Integer? _
     , ByVal p_orgelementid As Integer? _
     , ByVal p_date As DateTime? _
    , ByRef [error] As String _
    , ByVal debug As Boolean? _
     ) As DataSet


        ' Forwards in the same shape as the other regions' short overloads: Nothing ahead of
        ' return_value in the transaction position, so execution starts with no transaction, and
        ' Nothing after debug.
        Return pr_ms_r_GetStaffPosition( _
         Nothing _
         , return_value _
         , p_orgelementid _
         , p_date _
        , [error] _
        , debug _
        , Nothing)

    End Function
#End Region
End Class
