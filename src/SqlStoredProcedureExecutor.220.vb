' Wraps six database stored procedures as shared functions that return a DataSet, plus two entry
' points for a seventh. Each procedure has a family of overloads that differ only in whether a
' DbTransaction and a connection-string name are supplied. The shorter forms fill the gaps with
' Nothing and forward to the full form. The full form resolves the Database from configuration and
' builds a stored-procedure command whose parameter names must match the procedure's, sending
' absent nullable arguments as DBNull. It runs the command with the configured timeout, inside or
' outside the given transaction, then copies the return code and, where declared, the error text
' back through ByRef arguments.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor



    ''' <summary>
    ''' Shortest form. It uses the default connection string and no transaction, so the connection
    ''' is opened and released entirely within this call.
    ''' </summary>
    Public Shared Function pr_x_GetBranchListInOutwardClearing( _
                             ByRef return_value As Int32?, _
             ByVal p_banklistid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetBranchListInOutwardClearing(Nothing, return_value, p_banklistid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller choose a named connection string. An empty or Nothing name still lands on
    ''' the configured default, because the full overload tests it with String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_x_GetBranchListInOutwardClearing( _
                             ByRef return_value As Int32?, _
             ByVal p_banklistid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetBranchListInOutwardClearing(Nothing, return_value, p_banklistid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the procedure inside the caller's transaction against the default database. The caller
    ''' keeps ownership of that transaction's connection, and the full overload deliberately leaves
    ''' it open.
    ''' </summary>
    Public Shared Function pr_x_GetBranchListInOutwardClearing( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
             ByVal p_banklistid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetBranchListInOutwardClearing(transaction, return_value, p_banklistid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetBranchListInOutwardClearing( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
             ByVal p_banklistid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        ' Nothing and "" both select ConfigManager.ConnectionStringName. Any other text is passed
        ' to DatabaseFactory unchanged and must match a configured connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetBranchListInOutwardClearing"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing id is still sent, as DBNull.Value, so the procedure always receives the
        ' parameter and sees SQL NULL. For example, Nothing becomes @p_BankListId = NULL, while 12
        ' is sent as 12.
        If p_banklistid.HasValue Then


            obj_db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)

        Else


            obj_db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @Error is InputOutput: the caller's current [error] text goes in, and the procedure may
        ' overwrite it in the same parameter. AnsiString maps to a non-Unicode string type.
        obj_db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size so the provider reserves room
        ' for the text written back. This sets room for 4000 characters. The size is set right
        ' after AddParameter, while the parameter can still be found by name.
        cmd.Parameters("@Error").Size = 4000
        ' Same null rule as the ids: Debug = Nothing is sent as NULL instead of being dropped.
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            ' Without a transaction, the Database object opens its own connection for this one
            ' call. With a transaction, the command runs on the transaction's connection and so
            ' sees, and becomes part of, its uncommitted work.
            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code and output parameters are read only after ExecuteDataSet has
            ' consumed every result set, which is when the provider fills them in. A DBNull return
            ' value leaves return_value as the caller passed it.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            ' If the procedure leaves @Error as NULL, [error] keeps whatever the caller passed in
            ' rather than becoming Nothing. A caller that tests [error] afterwards should clear it
            ' first.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(obj_db.GetParameterValue(cmd, "@Error"), String)
            End If

            ' The DataSet is fully loaded and disconnected, so it stays usable after Finally
            ' closes the connection.
            Return reader

        Catch ex As Exception

            ' Any failure from the factory, the command or the provider propagates to the caller.
            ' The return_value and [error] assignments above are then skipped.
            Throw ex
        Finally
            ' The connection is closed only when this method chose it, that is, with no
            ' transaction. Closing a transaction's connection would break the caller's later
            ' commands and its commit or rollback. AndAlso short-circuits, so a command with no
            ' connection is never dereferenced.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' pr_x_GetBranchesforBudget takes no filter arguments. Its four overloads follow the same
    ''' defaulting as the procedure above: Nothing stands for "no transaction" and "default
    ''' connection string".
    ''' </summary>
    Public Shared Function pr_x_GetBranchesforBudget( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetBranchesforBudget(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form. An empty name behaves exactly like the shortest overload.
    ''' </summary>
    Public Shared Function pr_x_GetBranchesforBudget( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetBranchesforBudget(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form on the default database. The caller must commit or roll back and close the
    ''' connection itself.
    ''' </summary>
    Public Shared Function pr_x_GetBranchesforBudget( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetBranchesforBudget(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetBranchesforBudget( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        ' The connection string is chosen the same way as above: empty or Nothing falls back to
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetBranchesforBudget"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's [error] value is sent in and may come back replaced, because the parameter
        ' is InputOutput rather than Output.
        obj_db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives the output text room for 4000 characters. Without a size, the provider has no
        ' buffer length for the returned string.
        cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            ' Choosing ExecuteDataSet with or without the transaction decides who owns the
            ' connection, and that choice governs the close in Finally.
            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read only after execution, and only when the value is not DBNull. Otherwise
            ' return_value stays as passed.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            ' A NULL @Error leaves the caller's string untouched instead of clearing it.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(obj_db.GetParameterValue(cmd, "@Error"), String)
            End If

            Return reader

        Catch ex As Exception

            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller. Otherwise it closes any
            ' connection still open after the fill.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    Public Shared Function pr_x_GetBudgetCategory( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetBudgetCategory(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetBudgetCategory( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetBudgetCategory(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. The command joins the caller's transaction, and its connection is not
    ''' closed here.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetCategory( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetBudgetCategory(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form. Every shorter overload ends here with Nothing in place of any argument it lacks.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetCategory( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetBudgetCategory"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        obj_db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@Error").Size = 4000
        ' When Debug is Nothing, NULL is sent, so any default the procedure declares for @Debug is
        ' not used.
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            ' Both branches return a detached DataSet. Only the connection handling differs.
            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is taken only after the fill, since the provider sets it once the
            ' procedure has finished.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(obj_db.GetParameterValue(cmd, "@Error"), String)
            End If

            Return reader

        Catch ex As Exception

            Throw ex
        Finally
            ' No transaction means this call owns the connection, so any connection still open is
            ' closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' pr_x_GetBudgetCreatedDate takes four optional ids that filter the procedure's result. Each
    ''' id is independently nullable, and any of them may be left as Nothing.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetCreatedDate( _
                             ByRef return_value As Int32?, _
             ByVal orgelementtypeid As Int32?, _
             ByVal financialyearid As Int32?, _
             ByVal budgetcategoryid As Int32?, _
             ByVal orgelementid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetBudgetCreatedDate(Nothing, return_value, orgelementtypeid, financialyearid, budgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetBudgetCreatedDate( _
                             ByRef return_value As Int32?, _
             ByVal orgelementtypeid As Int32?, _
             ByVal financialyearid As Int32?, _
             ByVal budgetcategoryid As Int32?, _
             ByVal orgelementid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetBudgetCreatedDate(Nothing, return_value, orgelementtypeid, financialyearid, budgetcategoryid, orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. The caller's transaction must stay open until this call returns the
    ''' DataSet.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetCreatedDate( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
             ByVal orgelementtypeid As Int32?, _
             ByVal financialyearid As Int32?, _
             ByVal budgetcategoryid As Int32?, _
             ByVal orgelementid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetBudgetCreatedDate(transaction, return_value, orgelementtypeid, financialyearid, budgetcategoryid, orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form. The four ids are each sent as a value or as NULL, and the DataSet plus the ByRef
    ''' return code and error text come back.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetCreatedDate( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
             ByVal orgelementtypeid As Int32?, _
             ByVal financialyearid As Int32?, _
             ByVal budgetcategoryid As Int32?, _
             ByVal orgelementid As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetBudgetCreatedDate"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each id is mapped on its own. For example, orgelementtypeid = 3 with the other three ids
        ' Nothing sends @orgElementTypeId = 3 and NULL for @FinancialYearId, @BudgetCategoryId and
        ' @OrgElementId.
        If orgelementtypeid.HasValue Then


            obj_db.AddParameter(cmd, "@orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)

        Else


            obj_db.AddParameter(cmd, "@orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The financial year is sent as NULL when absent, never as 0. The procedure therefore
        ' receives NULL, not a real id of 0.
        If financialyearid.HasValue Then


            obj_db.AddParameter(cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)

        Else


            obj_db.AddParameter(cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Same rule for the budget category id: Nothing becomes DBNull.Value.
        If budgetcategoryid.HasValue Then


            obj_db.AddParameter(cmd, "@BudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, budgetcategoryid)

        Else


            obj_db.AddParameter(cmd, "@BudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The organisation element id follows the same pattern. Names such as "@OrgElementId" must
        ' match the procedure's parameter names, because the values are bound by name.
        If orgelementid.HasValue Then


            obj_db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)

        Else


            obj_db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' InputOutput text parameter: the caller's [error] goes in and may be replaced on return.
        obj_db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Reserves 4000 characters for the returned error text. It must follow AddParameter,
        ' because the lookup by name needs the parameter to exist.
        cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            ' With no transaction, the Database object handles opening the connection. With one,
            ' the command runs on the transaction's connection.
            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when it is not DBNull, after every result set
            ' has been read.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            ' The error text is copied back only when the procedure set it to something other than
            ' NULL.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(obj_db.GetParameterValue(cmd, "@Error"), String)
            End If

            Return reader

        Catch ex As Exception

            Throw ex
        Finally
            ' Closes the connection only when no caller transaction is involved, so a transaction
            ' can keep running further commands after this one.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' pr_x_GetBudgetTypeforTransaction has the same parameter shape as pr_x_GetBudgetCategory and
    ''' the same four overload forms.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetTypeforTransaction( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetBudgetTypeforTransaction(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetBudgetTypeforTransaction( _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetBudgetTypeforTransaction(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. The caller owns the connection and its lifetime.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetTypeforTransaction( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetBudgetTypeforTransaction(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form: resolve the Database, build the command, execute, and copy back the return code
    ''' and error text.
    ''' </summary>
    Public Shared Function pr_x_GetBudgetTypeforTransaction( _
                           ByVal transaction As DbTransaction, _
                             ByRef return_value As Int32?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetBudgetTypeforTransaction"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The procedure can overwrite the caller's [error] through this InputOutput parameter.
        obj_db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sets the 4000-character buffer the provider uses for the returned text.
        cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            ' The transaction, when given, decides the connection the command runs on.
            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            ' If @Error comes back NULL, [error] keeps its incoming value.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(obj_db.GetParameterValue(cmd, "@Error"), String)
            End If

            Return reader

        Catch ex As Exception

            Throw ex
        Finally
            ' Only a connection this call opened for itself is closed. A transaction's connection
            ' stays open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    Public Shared Function pr_x_GetCalcFDIntShow( _
             ByRef return_value As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_interestrate As Decimal?, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetCalcFDIntShow(Nothing, return_value, p_accountid, p_interestrate, debug, Nothing)
    End Function

    Public Shared Function pr_x_GetCalcFDIntShow( _
             ByRef return_value As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_interestrate As Decimal?, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetCalcFDIntShow(Nothing, return_value, p_accountid, p_interestrate, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. As elsewhere, the connection is left open for the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_GetCalcFDIntShow( _
                           ByVal transaction As DbTransaction, _
             ByRef return_value As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_interestrate As Decimal?, _
                           ByVal debug As Boolean? _
                          ) As DataSet

        Return pr_x_GetCalcFDIntShow(transaction, return_value, p_accountid, p_interestrate, debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form. The account id and interest rate are the only inputs besides debug, and the
    ''' DataSet plus return_value are the outputs.
    ''' </summary>
    Public Shared Function pr_x_GetCalcFDIntShow( _
                           ByVal transaction As DbTransaction, _
             ByRef return_value As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_interestrate As Decimal?, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet

        ' create the database object 

        Dim obj_db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            obj_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            obj_db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'create the DbCommand object

        Dim cmd As DbCommand = DirectCast(obj_db.GetStoredProcCommand("pr_x_GetCalcFDIntShow"), DbCommand)


        ' add your parameters to the database object

        obj_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing account id is sent as NULL rather than left out.
        If p_accountid.HasValue Then


            obj_db.AddParameter(cmd, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)

        Else


            obj_db.AddParameter(cmd, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The rate is sent as DbType.Decimal, or as NULL when p_interestrate is Nothing.
        If p_interestrate.HasValue Then


            obj_db.AddParameter(cmd, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)

        Else


            obj_db.AddParameter(cmd, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Sets scale 2 on the rate parameter after either branch, so it applies whether a value or
        ' NULL was added. For example, a rate of 7.5 is declared to the provider with two decimal
        ' places, as 7.50.
        CType(cmd.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2
        ' The name here is lowercase "@debug", unlike "@Debug" in the other procedures. Parameters
        ' are bound by name, so it must match this procedure's declaration.
        If debug.HasValue Then

            obj_db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else

            obj_db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' execute the command 

        Try
            ' command timeout specified in the configuration file
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' run the command and return results
            Dim reader As DataSet

            If transaction Is Nothing Then
                reader = obj_db.ExecuteDataSet(cmd)
            Else
                reader = obj_db.ExecuteDataSet(cmd, transaction)
            End If
            ' This is the only value copied back. No @Error parameter exists on this command, so
            ' there is no error text to read.
            If Not [Information].IsDBNull(obj_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(obj_db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If

            Return reader

        Catch ex As Exception

            Throw ex
        Finally
            ' With no transaction, any connection still open after the fill is closed. A
            ' transaction's connection is never closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Shortest pr_x_GetCalculatedFDInterest form. It takes an account head, account, date range,
    ''' deposit scheme and posted-only flag, and forwards with Nothing for both the transaction and
    ''' the connection name.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetCalculatedFDInterest( _
                             ByRef return_value As Int32?, _
             ByVal p_accountheadid As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_fromdate As DateTime?, _
             ByVal p_todate As DateTime?, _
             ByVal p_depositschemeid As Int32?, _
             ByVal p_isshowposted As Boolean?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean? _
                          ) As DataSet
        Return pr_x_GetCalculatedFDInterest(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_depositschemeid, p_isshowposted, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the form above but with a named connection string. Only the transaction argument is
    ''' filled with Nothing before forwarding.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetCalculatedFDInterest( _
                             ByRef return_value As Int32?, _
             ByVal p_accountheadid As Int32?, _
             ByVal p_accountid As Int32?, _
             ByVal p_fromdate As DateTime?, _
             ByVal p_todate As DateTime?, _
             ByVal p_depositschemeid As Int32?, _
             ByVal p_isshowposted As Boolean?, _
            ByRef [error] As String, _
                           ByVal debug As Boolean?, _
                           ByVal connectionStringName As String _
                          ) As DataSet
        Return pr_x_GetCalculatedFDInterest(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_depositschemeid, p_isshowposted, [error], debug, connectionStringName)
    End Function

End Class
