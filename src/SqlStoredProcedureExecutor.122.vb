' Wraps SQL Server stored procedures as shared functions. The full overloads build a
' stored-procedure command, bind the nullable arguments, run it through Enterprise Library's
' Database into a DataSet, and copy any non-null output values back into the caller's ByRef
' arguments. Shorter overloads fill in Nothing for the transaction, the connection string name or
' both, and forward to a fuller overload. The full overloads use the named connection string, or
' ConfigManager.ConnectionStringName when none is given, and always take the command timeout from
' ConfigManager.CommandTimeOut. The methods keep no state between calls; an optional caller-owned
' transaction is the only thing that ties several calls to one connection.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Practices.EnterpriseLibrary.Data.Odbc
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor 

   #Region " Generated Code " 

   #Region "pr_oss_alm_GetSubGroupItemAccountHead"
   Public Overloads Shared Function pr_oss_alm_GetSubGroupItemAccountHead(transaction As DbTransaction, ByRef return_value As Integer?, subgroupitemid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         ' Nothing and "" both fall back to the configured default connection string name, so
         ' callers can pass either to mean "use the default".
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      ' The command is built fresh on each call and is not shared, so parameters added below never
      ' leak between calls.
      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_oss_alm_GetSubGroupItemAccountHead")

      ' A ReturnValue parameter ignores the value passed in; return_value is bound here only so
      ' the parameter exists and can be read back after execution.
      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      ' Each nullable argument is sent as DBNull.Value when it has no value. A Nothing parameter
      ' value would tell ADO.NET to omit the parameter entirely, so the procedure would fall back
      ' to its default or fail, instead of receiving SQL NULL.
      If subgroupitemid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, subgroupitemid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      ' @error is InputOutput, so the caller's current [error] text is sent in as well as read
      ' back afterwards.
      oDatabase.AddParameter(oDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
      ' Variable-length output parameters need a non-zero Size or the provider rejects them when
      ' the input is Nothing. 4000 also limits how much text can come back, so longer messages are
      ' cut to 4000 characters.
      oDbCommand.Parameters("@error").Size = 4000
      If debug.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
      Else 
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 


      Dim ds As DataSet
      Try
         ' The timeout is applied on each call, so a change to ConfigManager.CommandTimeOut takes
         ' effect on the next call without rebuilding anything.
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             ' Without a transaction, Enterprise Library opens a connection for this command and
             ' closes it when the DataSet is filled. With one, the command runs on the
             ' transaction's connection and leaves it open.
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         ' Output values can be read only after ExecuteDataSet has consumed every result set. The
         ' DBNull check leaves the caller's variable unchanged when the procedure returns NULL;
         ' for example, a caller passing 5 keeps 5 rather than getting Nothing.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If
         ' Same rule for @error: a caller passing "" still holds "" if the procedure leaves @error
         ' NULL, so callers should not read an unchanged value as proof that no message was set.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@error")) Then
            [error] = oDatabase.GetParameterValue(oDbCommand, "@error")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' Only a call without a transaction owns its connection, so only then is a still-open
             ' connection closed. With a transaction, closing it would end the caller's
             ' transaction, so the connection is left to the caller.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If
         End Try

   End Function

#End Region

#Region "pr_oss_alm_GetSubGroupItemForItemFormula"
   ''' <summary>
   ''' Uses the default connection string and no transaction.
   ''' </summary>
   Public Overloads Shared Function pr_oss_alm_GetSubGroupItemForItemFormula(ByRef return_value As Integer?, p_subgroupid As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemForItemFormula(Nothing, return_value, p_subgroupid, p_subgroupitemid, return_query, [error], debug, Nothing)
     End Function

     ''' <summary>
     ''' Uses the named connection string with no transaction; Nothing or "" falls back to the
     ''' configured default.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemForItemFormula(ByRef return_value As Integer?, p_subgroupid As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Return pr_oss_alm_GetSubGroupItemForItemFormula(Nothing, return_value, p_subgroupid, p_subgroupitemid, return_query, [error], debug, connectionStringName)
     End Function

     ''' <summary>
     ''' Enlists in the caller's transaction on the default connection string. The transaction's
     ''' connection should match the database the default name points to.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemForItemFormula(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemForItemFormula(transaction, return_value, p_subgroupid, p_subgroupitemid, return_query, [error], debug, Nothing)
     End Function

     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemForItemFormula(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      ' The procedure name is a literal that must match the database object exactly; renaming the
      ' procedure means editing this string.
      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_oss_alm_GetSubGroupItemForItemFormula")

      ' The parameter names below must match the procedure's declared parameter names, because
      ' SqlClient binds stored-procedure parameters by name and not by position.
      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      If p_subgroupid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      If p_subgroupitemid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupitemid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      ' @Return_Query is InputOutput, so whatever return_query holds on entry is also passed to
      ' the procedure.
      oDatabase.AddParameter(oDbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
      ' Like @error, @Return_Query is sized 4000, so query text longer than 4000 characters comes
      ' back cut off.
      oDbCommand.Parameters("@Return_Query").Size = 4000
      oDatabase.AddParameter(oDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
      oDbCommand.Parameters("@error").Size = 4000
      If debug.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
      Else 
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 


      Dim ds As DataSet
      Try
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If
         ' If the procedure leaves @Return_Query NULL, return_query keeps the value the caller
         ' passed in rather than becoming Nothing.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@Return_Query")) Then
            return_query = oDatabase.GetParameterValue(oDbCommand, "@Return_Query")
         End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@error")) Then
            [error] = oDatabase.GetParameterValue(oDbCommand, "@error")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' The cleanup runs whether execution succeeded or threw, so a failed call without a
             ' transaction does not leave a connection open.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If
         End Try

   End Function

#End Region

#Region "pr_oss_alm_GetSubGroupItemFormulaParameter"
   ''' <summary>
   ''' Uses the default connection string and no transaction.
   ''' </summary>
   Public Overloads Shared Function pr_oss_alm_GetSubGroupItemFormulaParameter(ByRef return_value As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemFormulaParameter(Nothing, return_value, p_subgroupitemid, return_query, [error], debug, Nothing)
     End Function

     ''' <summary>
     ''' Uses the named connection string with no transaction.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemFormulaParameter(ByRef return_value As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Return pr_oss_alm_GetSubGroupItemFormulaParameter(Nothing, return_value, p_subgroupitemid, return_query, [error], debug, connectionStringName)
     End Function


     ''' <summary>
     ''' Enlists in the caller's transaction on the default connection string.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemFormulaParameter(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemFormulaParameter(transaction, return_value, p_subgroupitemid, return_query, [error], debug, Nothing)
     End Function

     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemFormulaParameter(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupitemid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_oss_alm_GetSubGroupItemFormulaParameter")

      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      ' A Nothing id is sent as SQL NULL rather than omitted, so the procedure always receives
      ' @p_SubGroupItemId.
      If p_subgroupitemid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupitemid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      ' @Return_Query and @error are bound with the same 4000-character limit, so both outputs are
      ' capped at that length.
      oDatabase.AddParameter(oDbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
      oDbCommand.Parameters("@Return_Query").Size = 4000
      oDatabase.AddParameter(oDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
      oDbCommand.Parameters("@error").Size = 4000
      ' A Nothing debug flag is sent as SQL NULL, which leaves the procedure to decide how to
      ' treat an unset flag.
      If debug.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
      Else 
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 


      Dim ds As DataSet
      Try
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If
         ' Outputs are read in order only after the DataSet is filled, which is when the provider
         ' has filled the output parameters.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@Return_Query")) Then
            return_query = oDatabase.GetParameterValue(oDbCommand, "@Return_Query")
         End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@error")) Then
            [error] = oDatabase.GetParameterValue(oDbCommand, "@error")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' A caller who passes a transaction must commit or roll it back and close its
             ' connection; this method does neither.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If
         End Try

   End Function

#End Region

#Region "pr_oss_alm_GetSubGroupItemParentList"
     ''' <summary>
     ''' Uses the default connection string and no transaction.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemParentList(ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemParentList(Nothing, return_value, p_subgroupid, return_query, [error], debug, Nothing)
     End Function

     ''' <summary>
     ''' Uses the named connection string with no transaction.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemParentList(ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Return pr_oss_alm_GetSubGroupItemParentList(Nothing, return_value, p_subgroupid, return_query, [error], debug, connectionStringName)
     End Function

     ''' <summary>
     ''' Enlists in the caller's transaction on the default connection string.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemParentList(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemParentList(transaction, return_value, p_subgroupid, return_query, [error], debug, Nothing)
     End Function

     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemParentList(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      ' Each call creates a new Database from the factory, so different calls may use different
      ' connection strings without affecting each other.
      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_oss_alm_GetSubGroupItemParentList")

      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      If p_subgroupid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      ' The InputOutput string parameters need their Size set right after they are added.
      ' Execution would fail without it if the caller passed Nothing.
      oDatabase.AddParameter(oDbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
      oDbCommand.Parameters("@Return_Query").Size = 4000
      oDatabase.AddParameter(oDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
      oDbCommand.Parameters("@error").Size = 4000
      If debug.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
      Else 
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 


      Dim ds As DataSet
      Try
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If
         ' With Option Strict off, the Object returned by GetParameterValue is converted to String
         ' implicitly on assignment.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@Return_Query")) Then
            return_query = oDatabase.GetParameterValue(oDbCommand, "@Return_Query")
         End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@error")) Then
            [error] = oDatabase.GetParameterValue(oDbCommand, "@error")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' On the no-transaction path the command's connection is normally already closed by
             ' ExecuteDataSet, so this is a guard for a connection left open.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If
         End Try

   End Function

#End Region

#Region "pr_oss_alm_GetSubGroupItemTreeView"
   Public Overloads Shared Function pr_oss_alm_GetSubGroupItemTreeView(ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemTreeView(Nothing, return_value, p_subgroupid, [error], debug, Nothing)
     End Function

     ''' <summary>
     ''' Uses the named connection string with no transaction.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemTreeView(ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Return pr_oss_alm_GetSubGroupItemTreeView(Nothing, return_value, p_subgroupid, [error], debug, connectionStringName)
     End Function

     ''' <summary>
     ''' Enlists in the caller's transaction on the default connection string.
     ''' </summary>
     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemTreeView(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
         Return pr_oss_alm_GetSubGroupItemTreeView(transaction, return_value, p_subgroupid, [error], debug, Nothing)
     End Function

     Public Overloads Shared Function pr_oss_alm_GetSubGroupItemTreeView(transaction As DbTransaction, ByRef return_value As Integer?, p_subgroupid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_oss_alm_GetSubGroupItemTreeView")

      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      If p_subgroupid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      ' @error is the only string output here; it has the same 4000-character Size and is also
      ' sent in as input.
      oDatabase.AddParameter(oDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
      oDbCommand.Parameters("@error").Size = 4000
      If debug.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
      Else 
         oDatabase.AddParameter(oDbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 


      Dim ds As DataSet
      Try
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         ' The return code is converted implicitly from Object to Integer?; a NULL return leaves
         ' the caller's value as it was.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@error")) Then
            [error] = oDatabase.GetParameterValue(oDbCommand, "@error")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' Connection ownership follows the transaction argument: closed here only when this
             ' call opened it.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If
         End Try

   End Function

#End Region

#Region "pr_p_AnnexCoefficient"
   ''' <summary>
   ''' Uses the default connection string and no transaction. This procedure takes only an annex id
   ''' and reports back only a return code, so no [error], debug or query outputs exist.
   ''' </summary>
   Public Overloads Shared Function pr_p_AnnexCoefficient(ByRef return_value As Integer?, annexid As Integer?) As DataSet
      Return pr_p_AnnexCoefficient(Nothing, return_value, annexid, Nothing)
   End Function

   ''' <summary>
   ''' Uses the named connection string with no transaction.
   ''' </summary>
   Public Overloads Shared Function pr_p_AnnexCoefficient(ByRef return_value As Integer?, annexid As Integer?, connectionStringName As String) As DataSet
         Return pr_p_AnnexCoefficient(Nothing, return_value, annexid, connectionStringName)
   End Function

   ''' <summary>
   ''' Enlists in the caller's transaction on the default connection string.
   ''' </summary>
   Public Overloads Shared Function pr_p_AnnexCoefficient(transaction As DbTransaction, ByRef return_value As Integer?, annexid As Integer?) As DataSet
         Return pr_p_AnnexCoefficient(transaction, return_value, annexid, Nothing)
   End Function

   ''' <summary>
   ''' Runs pr_p_AnnexCoefficient for one annex id and returns its result sets. return_value is the
   ''' only value written back to the caller, and only when the procedure's return code is not NULL.
   ''' </summary>
   Public Overloads Shared Function pr_p_AnnexCoefficient(transaction As DbTransaction, ByRef return_value As Integer?, annexid As Integer?, connectionStringName As String) As DataSet
         Dim oDatabase As Database
         If (String.IsNullOrEmpty(connectionStringName)) Then
             oDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
             oDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

      Dim oDbCommand As DbCommand = oDatabase.GetStoredProcCommand("pr_p_AnnexCoefficient")

      ' Only two parameters are bound, the return code and @AnnexId, so there is no Size to set
      ' and no string output to read back.
      oDatabase.AddParameter(oDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
      ' A Nothing annexid is sent as SQL NULL, so the procedure always receives @AnnexId.
      If annexid.HasValue = True Then
         oDatabase.AddParameter(oDbCommand, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
      Else 
         oDatabase.AddParameter(oDbCommand, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
      End If 

      Dim ds As DataSet
      Try
         oDbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             If (transaction Is Nothing) Then
                 ds = oDatabase.ExecuteDataSet(oDbCommand)
             Else
                 ds = oDatabase.ExecuteDataSet(oDbCommand, transaction)
             End If
         ' If execution throws, this line is never reached and the caller's return_value keeps
         ' whatever it held before the call.
         If Not IsDBNull(oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")) Then
            return_value = oDatabase.GetParameterValue(oDbCommand, "@RETURN_VALUE")
         End If


         Return ds
      Catch ex As Exception
         Throw ex
      Finally
             ' As in the other procedures, a connection is closed here only when no transaction
             ' was given.
             If (transaction Is Nothing) Then

                 If oDbCommand.Connection IsNot Nothing AndAlso oDbCommand.Connection.State = ConnectionState.Open Then
                     oDbCommand.Connection.Close()
                 End If

             End If

         End Try

   End Function

#End Region

#Region "pr_p_AnnexColFormula"
     ''' <summary>
     ''' Forwards to the overload that takes a transaction and a connection string name, passing
     ''' Nothing for both, so the call uses the default connection without a transaction. Each id
     ''' may be Nothing.
     ''' </summary>
     Public Overloads Shared Function pr_p_AnnexColFormula(ByRef return_value As Integer?, annexid As Integer?, schemecontributorid As Integer?, colheadingid As Integer?) As DataSet
         Return pr_p_AnnexColFormula(Nothing, return_value, annexid, schemecontributorid, colheadingid, Nothing)
     End Function

     ''' <summary>
     ''' Forwards with no transaction and the given connection string name; Nothing or "" is passed
     ''' through unchanged.
     ''' </summary>
     Public Overloads Shared Function pr_p_AnnexColFormula(ByRef return_value As Integer?, annexid As Integer?, schemecontributorid As Integer?, colheadingid As Integer?, connectionStringName As String) As DataSet
         Return pr_p_AnnexColFormula(Nothing, return_value, annexid, schemecontributorid, colheadingid, connectionStringName)
     End Function


#End Region

#End Region

End Class		
