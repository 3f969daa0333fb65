Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_SB_getManyToManyTransaction"

    ''' <summary>
    '''     <para>This method shall be used to call Stored procedure.Suggested development environment is Visual studio 2008 and above.</para>
    ''' </summary>
    ''' <param name="transaction">
    '''		<para>Represents a Transact-SQL transaction to be made in a SQL Server database.
    '''     This class cannot be inherited.</para>
    '''	</param>
    ''' <param name="p_userselfauth">
    '''		<para>P_userselfauth->It is a logical column used to check whether authentication for that user is required or not.</para>
    ''' </param>
    ''' <param name="p_passcheck">
    '''		<para>P_passcheck->It is a logical column which is used for password change purpose.</para>
    ''' </param>
    ''' <param name="p_userid">
    '''		<para>P_userid->This column holds userid of user who is trying to login.</para>
    ''' </param>
    ''' <param name="p_source">
    '''		<para>P_source->Source column determines from where the actual transaction takes place i.e. from web(ibs) or gui(aml-fxbm).</para>
    ''' </param>
    ''' <param name="p_batchno">
    '''		<para>P_batchno->This column holds batch id of the login user.</para>
    ''' </param>
    ''' <param name="p_batchdate">
    '''		<para>P_batchdate->Batchdate column holds date when the batch was created.</para>
    ''' </param>
    ''' <param name="p_userlevelid">
    '''		<para>P_userlevelid->This column holds userlevelid of Current user.</para>
    ''' </param>
    ''' <param name="p_orgelementid">
    '''		<para>P_orgelementid->This id holds orgelementid of the current user.</para>
    ''' </param>
    ''' <param name="p_rowcount">
    '''		<para>P_rowcount->This value determine the no of rows required in ‘Display Result’ of transaction.</para>
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    '''		<para>P_out_totalRowCount->This is the output column which holds total count of rows of perticular set of data.</para>
    ''' </param>
    ''' <param name="p_criteria">
    '''		<para>P_criteria->This is a 1000 length varchar column which will hold criteria content.</para>
    ''' </param>
    ''' <param name="error">
    '''		<para>Error->This column would store the error message incase any error occur while running this SP.</para>
    ''' </param>
    ''' <param name="debug">
    '''		<para>Debug column.</para>
    ''' </param>
    ''' <param name="connectionStringName">This value will come from config file.Its an optional parameter.If no value passed then by default it will take the connection string name marked as default in congif file.</param>
    Public Shared Function pr_x_SB_getManyToManyTransaction(transaction As DbTransaction, ByRef return_value As Integer?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Integer?, p_source As String, p_batchno As Integer?, p_batchdate As DateTime?, p_userlevelid As Integer?, p_orgelementid As Integer?, p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, p_criteria As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Runs pr_x_SB_getManyToManyTransaction and returns its result sets. The return
        ' status, the total row count and the error text are written back through the ByRef
        ' arguments. Each argument becomes one procedure parameter, and its name must match
        ' the procedure's parameter name.
        Dim db As Database

        ' Both Nothing and an empty string fall back to the connection name in ConfigManager.
        ' An explicit name is used as given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd = db.GetStoredProcCommand("pr_x_SB_getManyToManyTransaction")
        ' A ReturnValue parameter ignores what is passed in. return_value is written only
        ' after execution and only when the procedure's return status is not NULL.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,
                        return_value)
        ' A missing value is sent as an explicit NULL rather than leaving the parameter out.
        ' The procedure therefore receives NULL, and any default declared on its parameter is
        ' not used.
        If p_userselfauth.HasValue Then
            db.AddParameter(cmd, "@p_userSelfAuth", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(cmd, "@p_userSelfAuth", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_passcheck.HasValue Then
            db.AddParameter(cmd, "@p_passCheck", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(cmd, "@p_passCheck", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing becomes NULL here. An empty string is sent as an empty varchar, which
        ' the procedure can treat differently from NULL.
        If p_source IsNot Nothing Then
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after AddParameter because this overload takes no size. SqlClient sends
        ' at most Size characters of an input string, so a source value of 150 characters
        ' reaches the procedure as its first 100.
        cmd.Parameters("@p_Source").Size = 100

        If p_batchno.HasValue Then
            db.AddParameter(cmd, "@p_batchNo", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_batchno)
        Else
            db.AddParameter(cmd, "@p_batchNo", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A missing batch date is sent as NULL. DbType.DateTime maps to SQL Server datetime,
        ' whose range starts at 1753, so an earlier DateTime value is rejected.
        If p_batchdate.HasValue Then
            db.AddParameter(cmd, "@p_batchDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_batchdate)
        Else
            db.AddParameter(cmd, "@p_batchDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userlevelid.HasValue Then
            db.AddParameter(cmd, "@p_UserLevelId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_userlevelid)
        Else
            db.AddParameter(cmd, "@p_UserLevelId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current,
                            DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current,
                            p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current,
                            DBNull.Value)
        End If
        ' A missing row count is sent as NULL, not as zero, so the procedure can tell the two
        ' apart.
        If p_rowcount.HasValue Then
            db.AddParameter(cmd, "@p_rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(cmd, "@p_rowCount", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Because the direction is InputOutput, the caller's current value of
        ' p_out_totalrowcount is also sent in, and there is no DBNull branch as there is for
        ' the plain inputs. After execution, a non-NULL count read back replaces the caller's
        ' value. A NULL count leaves it as it was, so a variable reused across calls can carry
        ' an old total.
        db.AddParameter(cmd, "@p_out_totalRowCount", DbType.[Int32], ParameterDirection.InputOutput, "",
                        DataRowVersion.Current, p_out_totalrowcount)
        If p_criteria IsNot Nothing Then
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            p_criteria)
        Else
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            DBNull.Value)
        End If
        ' Criteria longer than 1000 characters are cut to 1000 before sending. The procedure
        ' then sees a shortened filter without any error.
        cmd.Parameters("@p_criteria").Size = 1000

        ' [error] is InputOutput like the total count: the caller's text goes in, and the
        ' procedure's text replaces it only when the procedure returns non-NULL. Clear the
        ' variable before each call if an empty result must mean "no error".
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' SqlClient needs an explicit Size for a variable-length output parameter, and it
        ' truncates returned text to that size. An error message longer than 4000 characters
        ' comes back cut at 4000.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL, so the procedure's own default for it is not
        ' applied.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout is taken from configuration on every call, so changing it there
            ' affects every procedure run through this class.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' Without a transaction, the library takes a connection from the database object
            ' and the command runs on its own. With a transaction, the command joins the
            ' caller's connection and work. Commit, rollback and closing then stay with the
            ' caller.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output and return values can be read only after ExecuteDataSet has filled the
            ' DataSet and closed its reader, because SqlClient fills output parameters only
            ' then. When the procedure leaves a value NULL, the caller's ByRef variable is not
            ' touched and keeps whatever it held before the call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If

            ' The count arrives boxed as an Integer, so CType unboxes it into the nullable out
            ' argument.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = CType(db.GetParameterValue(cmd, "@p_out_totalRowCount"), Integer?)
            End If

            ' Read after execution, since output text is filled only once the reader is
            ' closed.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. With a caller's
            ' transaction the connection belongs to that transaction and must stay open for
            ' the caller's later commands, commit or rollback. The Nothing check covers a
            ' command that never received a connection.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_SB_getTranAnyWhere"

    ''' <summary>
    '''     <para>This method shall be used to call Stored procedure.Suggested development environment is Visual studio 2008 and above.</para>
    ''' </summary>
    ''' <param name="return_value">
    '''		<para>Return Value</para>
    '''	</param>
    ''' <param name="p_userid">
    '''		<para>p_userId->This column holds userid of user who is trying to login.</para>
    ''' </param>
    ''' <param name="p_transactiondesc">
    '''		<para>P_TransactionDesc->It holds Transaction Description value from that particular table.</para>
    ''' </param>
    ''' <param name="p_source">
    '''		<para>P_Source->Source column determines from where the actual transaction takes place i.e. from web(ibs) or gui(aml-fxbm).</para>
    ''' </param>
    ''' <param name="p_mode">
    '''		<para>P_Mode-> This parameter is use to determine on which mode stored procedure is running(i.e. security/maker).</para>
    ''' </param>
    ''' <param name="return_query">
    '''		<para>Return_Query->this column is holds the query which is framed in stored procedure.</para>
    ''' </param>
    ''' <param name="error">
    '''		<para>Error->This column would store the error message incase any error occur while running this SP.</para>
    ''' </param>
    ''' <param name="debug">
    '''		<para>Debug column.</para>
    ''' </param>
    Public Shared Function pr_x_SB_getTranAnyWhere(ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs with no shared transaction and the configured default connection, so this
        ' method opens and closes its own connection.
        Return pr_x_SB_getTranAnyWhere(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs with no shared transaction on the named connection. An empty or Nothing name falls
    ''' back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWhere(ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_SB_getTranAnyWhere(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the configured default connection. The caller
    ''' keeps ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWhere(transaction As DbTransaction, ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_SB_getTranAnyWhere(transaction, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form of pr_x_SB_getTranAnyWhere that all shorter overloads forward to. It returns
    ''' the result sets and fills return_value, return_query and [error] only when the procedure
    ''' gives non-NULL values.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWhere(transaction As DbTransaction, ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name must match the database exactly. Parameter names added below must
        ' match the procedure's own parameter names.
        Dim cmd = db.GetStoredProcCommand("pr_x_SB_getTranAnyWhere")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,
                        return_value)
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondesc IsNot Nothing Then
            db.AddParameter(cmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            p_transactiondesc)
        Else
            db.AddParameter(cmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            DBNull.Value)
        End If
        ' Descriptions longer than 200 characters are cut to 200 before the procedure sees
        ' them.
        cmd.Parameters("@p_TransactionDesc").Size = 200

        ' Only Nothing becomes NULL. An empty string is sent as an empty varchar, and values
        ' longer than 100 characters are cut to 100.
        If p_source IsNot Nothing Then
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        cmd.Parameters("@p_Source").Size = 100

        ' A missing mode is sent as NULL, not as zero, so the procedure can tell the two
        ' apart.
        If p_mode.HasValue Then
            db.AddParameter(cmd, "@p_Mode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(cmd, "@p_Mode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The query the procedure builds comes back here. The caller's value goes in first
        ' because the direction is InputOutput, and it is replaced only when the procedure
        ' returns non-NULL.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "",
                        DataRowVersion.Current, return_query)
        ' Query text longer than 4000 characters is returned cut at 4000. A shortened query
        ' can no longer be run or compared as the procedure built it.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' Set on every call from configuration, so all procedures in this class share one
            ' timeout.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If

            ' Return_Query is read only after execution, for the same reason as the return
            ' value above.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CStr(db.GetParameterValue(cmd, "@Return_Query"))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction owns it.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_SB_getTranAnyWherePass"

    ''' <summary>
    '''     <para>This method shall be used to call Stored procedure.Suggested development environment is Visual studio 2008 and above.</para>
    ''' </summary>
    ''' <param name="return_value">
    '''		<para>Return Value</para>
    '''	</param>
    ''' <param name="p_userid">
    '''		<para>p_userId->This column holds userid of user who is trying to login.</para>
    ''' </param>
    ''' <param name="p_transactiondesc">
    '''		<para>P_TransactionDesc->It holds Transaction Description value from that particular table.</para>
    ''' </param>
    ''' <param name="p_source">
    '''		<para>P_Source->Source column determines from where the actual transaction takes place i.e. from web(ibs) or gui(aml-fxbm).</para>
    ''' </param>
    ''' <param name="p_mode">
    '''		<para>P_Mode-> This parameter is use to determine on which mode stored procedure is running(i.e. security/maker).</para>
    ''' </param>
    ''' <param name="return_query">
    '''		<para>Return_Query->this column is holds the query which is framed in stored procedure.</para>
    ''' </param>
    ''' <param name="error">
    '''		<para>Error->This column would store the error message incase any error occur while running this SP.</para>
    ''' </param>
    ''' <param name="debug">
    '''		<para>Debug column.</para>
    ''' </param>
    Public Shared Function pr_x_SB_getTranAnyWherePass(ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs with no shared transaction and the configured default connection.
        Return pr_x_SB_getTranAnyWherePass(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs with no shared transaction on the named connection. An empty or Nothing name falls
    ''' back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWherePass(ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_SB_getTranAnyWherePass(Nothing, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the configured default connection.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWherePass(transaction As DbTransaction, ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_SB_getTranAnyWherePass(transaction, return_value, p_userid, p_transactiondesc, p_source, p_mode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same parameters, sizes and output handling as pr_x_SB_getTranAnyWhere, but it calls
    ''' pr_x_SB_getTranAnyWherePass. A change to one parameter list must be checked against both
    ''' procedures.
    ''' </summary>
    Public Shared Function pr_x_SB_getTranAnyWherePass(transaction As DbTransaction, ByRef return_value As Integer?, p_userid As Integer?, p_transactiondesc As String, p_source As String, p_mode As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name must match the database exactly. This is the only line that
        ' differs from the getTranAnyWhere body.
        Dim cmd = db.GetStoredProcCommand("pr_x_SB_getTranAnyWherePass")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,
                        return_value)
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondesc IsNot Nothing Then
            db.AddParameter(cmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            p_transactiondesc)
        Else
            db.AddParameter(cmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current,
                            DBNull.Value)
        End If
        ' Descriptions longer than 200 characters are cut to 200 before sending.
        cmd.Parameters("@p_TransactionDesc").Size = 200

        ' Only Nothing becomes NULL. An empty string is sent as an empty varchar, and values
        ' longer than 100 characters are cut to 100.
        If p_source IsNot Nothing Then
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        cmd.Parameters("@p_Source").Size = 100

        If p_mode.HasValue Then
            db.AddParameter(cmd, "@p_Mode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(cmd, "@p_Mode", DbType.[Int32], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "",
                        DataRowVersion.Current, return_query)
        ' Query text longer than 4000 characters comes back cut at 4000.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CStr(db.GetParameterValue(cmd, "@Return_Query"))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction owns it.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_SB_getTransaction"

    ''' <summary>
    '''     <para>This method shall be used to call Stored procedure.Suggested development environment is Visual studio 2008 and above.</para>
    ''' </summary>
    ''' <param name="return_value">
    '''		<para>Return Value</para>
    '''	</param>
    ''' <param name="p_userselfauth">
    '''		<para>p_userselfauth->It is a logical column used to check whether authentication for that user is required or not.</para>
    ''' </param>
    ''' <param name="p_passcheck">
    '''		<para>p_passcheck->It is a logical column which is used for password change purpose.</para>
    ''' </param>
    ''' <param name="p_userid">
    '''		<para>p_userid->This column holds userid of user who is trying to login.</para>
    ''' </param>
    ''' <param name="p_transactiondesc">
    '''		<para>p_transactiondesc->It holds Transaction Description value from that particular table.</para>
    ''' </param>
    ''' <param name="p_transactionsourceid">
    '''		<para>p_transactionsourceid->It holds Transaction Source Id value from that particular table.</para>
    ''' </param>
    ''' <param name="p_source">
    '''		<para>p_source->Source column determines from where the actual transaction takes place i.e. from web(ibs) or gui(aml-fxbm).</para>
    ''' </param>
    ''' <param name="p_transactionno">
    '''		<para>p_TransactionNo->Network is the network to which the transaction point corresponds.</para>
    ''' </param>
    ''' <param name="p_tokenno">
    '''		<para>p_tokenno->Token is the session value that identifies the connection a user has with one BPO.</para>
    ''' </param>
    ''' <param name="p_accountno">
    '''		<para>p_accountno->This column holds value of account number by which we can determine percentage of points to be distributed.</para>
    ''' </param>
    ''' <param name="p_chartofaccount">
    '''		<para>p_chartofaccount->This parameter indicates type of account.</para>
    ''' </param>
    ''' <param name="p_userlevelid">
    '''		<para>p_userlevelid->This column holds userlevelid of Current user.</para>
    ''' </param>
    ''' <param name="p_orgelementid">
    '''		<para>p_orgelementid->This id holds orgelementid of the current user.</para>
    ''' </param>
    ''' <param name="p_rowcount">
    '''		<para>p_rowcount->This value determine the no of rows required in ‘Display Result’ of transaction.</para>
    ''' </param>
    ''' <param name="p_out_totalrowcount">
    '''		<para>p_out_totalRowCount->This is the output column which holds total count of rows of perticular set of data.</para>
    ''' </param>
    ''' <param name="p_criteria">
    '''		<para>p_criteria->This is a 1000 length varchar column which will hold criteria content.</para>
    ''' </param>
    ''' <param name="error">
    '''		<para>Error->This column would store the error message incase any error occur while running this SP.</para>
    ''' </param>
    ''' <param name="debug">
    '''		<para>Debug column.</para>
    ''' </param>
    Public Shared Function pr_x_SB_getTransaction(ByRef return_value As Integer?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Integer?, p_transactiondesc As String, p_transactionsourceid As String, p_source As String, p_transactionno As Integer?, p_tokenno As Integer?, p_accountno As Integer?, p_chartofaccount As String, p_userlevelid As Integer?, p_orgelementid As Integer?, p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, p_criteria As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Convenience form with no shared transaction and no named connection.
        Return pr_x_SB_getTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_SB_getTransaction(ByRef return_value As Integer?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Integer?, p_transactiondesc As String, p_transactionsourceid As String, p_source As String, p_transactionno As Integer?, p_tokenno As Integer?, p_accountno As Integer?, p_chartofaccount As String, p_userlevelid As Integer?, p_orgelementid As Integer?, p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, p_criteria As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Convenience form with no shared transaction on the named connection.
        Return pr_x_SB_getTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_SB_getTransaction(transaction As DbTransaction, ByRef return_value As Integer?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Integer?, p_transactiondesc As String, p_transactionsourceid As String, p_source As String, p_transactionno As Integer?, p_tokenno As Integer?, p_accountno As Integer?, p_chartofaccount As String, p_userlevelid As Integer?, p_orgelementid As Integer?, p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, p_criteria As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Convenience form that runs inside the caller's transaction with no named connection.
        Return pr_x_SB_getTransaction(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
    End Function
#End Region

End Class
