' Wraps several SQL Server stored procedures as shared methods. Each method returns the
' procedure's result sets as a DataSet and reports the procedure's integer return code through a
' ByRef argument. For each procedure, one full method takes an optional transaction and connection
' string name; any shorter overloads fill the missing arguments with Nothing and forward to it.
' The full method gets a Database from the Enterprise Library factory and builds a
' stored-procedure command: a return-value parameter first, then one input parameter per argument.
' It runs the command with ExecuteDataSet and copies the return code back. ConfigManager supplies
' the default connection string name and the command timeout used on every call.
Option Strict On
Option Explicit On
Option Infer Off

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data 

Partial Public Class SqlStoredProcedureExecutor

   #Region "Methods wrapping [sp_Crosstab]"

   ''' <summary>
   ''' Runs sp_Crosstab and returns every result set it produces. When transaction is Nothing,
   ''' ExecuteDataSet supplies its own connection; otherwise the command joins the caller's
   ''' transaction and connection, which this method leaves open. After a successful run,
   ''' return_value holds the procedure's return code, unless that code comes back as DBNull, in
   ''' which case the caller's value stays. A string argument of Nothing, or a nullable argument
   ''' without a value, is sent as SQL NULL.
   ''' </summary>
   Public Shared Function sp_Crosstab( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal dbfetch As String, _
      ByVal dbwhere As String, _
      ByVal dbpivot As String, _
      ByVal dbfield As String, _
      ByVal pcfield As String, _
      ByVal pcbuild As String, _
      ByVal pcadmin As String, _
      ByVal dbadmin As Integer?, _
      ByVal dbtable As String, _
      ByVal dbwrite As String, _
      ByVal dbultra As Boolean?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      
      
      ' The Database is resolved anew on each call and is not stored, so each call can target a
      ' different connection string.
      Dim db As Database 
      ' An empty name is treated like Nothing: both fall back to the name configured in
      ' ConfigManager.
      If (String.IsNullOrEmpty(connectionStringName)) Then 
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      ' The return-value parameter is added before any input and is read back later by the same
      ' name, so the two spellings must match. Its value argument does not reach the procedure,
      ' because a ReturnValue parameter carries data only out of the call.
      Dim command As DbCommand = db.GetStoredProcCommand("sp_Crosstab")
      ' Return value parameter (if any)  
      db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

      ' Every string argument follows this pattern. A value is sent as AnsiString (varchar rather
      ' than nvarchar). Nothing becomes DBNull.Value, so the parameter is sent as an explicit NULL
      ' instead of being treated as not supplied. An empty string is not Nothing and is sent as an
      ' empty value.
      If Not dbfetch Is Nothing Then 
         db.AddParameter(command, "@DBFetch", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbfetch)
      Else
         db.AddParameter(command, "@DBFetch", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' Size is set after either branch, so it also covers the NULL case. It caps the transmitted
      ' length at 4000 characters, and a longer string is truncated to that length rather than
      ' rejected. The lookup by name throws if the name does not match the one just added.
      command.Parameters("@DBFetch").Size = 4000
      
      If Not dbwhere Is Nothing Then 
         db.AddParameter(command, "@DBWhere", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbwhere)
      Else
         db.AddParameter(command, "@DBWhere", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' @DBWhere gets a smaller cap of 2000 characters, half that of @DBFetch and @DBPivot.
      command.Parameters("@DBWhere").Size = 2000
      
      If Not dbpivot Is Nothing Then 
         db.AddParameter(command, "@DBPivot", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbpivot)
      Else
         db.AddParameter(command, "@DBPivot", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@DBPivot").Size = 4000
      
      If Not dbfield Is Nothing Then 
         db.AddParameter(command, "@DBField", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbfield)
      Else
         db.AddParameter(command, "@DBField", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@DBField").Size = 100
      
      If Not pcfield Is Nothing Then 
         db.AddParameter(command, "@PCField", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, pcfield)
      Else
         db.AddParameter(command, "@PCField", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@PCField").Size = 100
      
      If Not pcbuild Is Nothing Then 
         db.AddParameter(command, "@PCBuild", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, pcbuild)
      Else
         db.AddParameter(command, "@PCBuild", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' @PCBuild and @PCAdmin are capped at 20 characters, so a 25-character value reaches the
      ' procedure as its first 20 characters. @DBField, @PCField and @DBTable allow 100.
      command.Parameters("@PCBuild").Size = 20
      
      If Not pcadmin Is Nothing Then 
         db.AddParameter(command, "@PCAdmin", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, pcadmin)
      Else
         db.AddParameter(command, "@PCAdmin", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@PCAdmin").Size = 20
      
      ' Nullable numbers and flags are tested with HasValue instead of a Nothing check. When a
      ' value is present, boxing the Integer? yields a plain Int32. No Size is set, since Int32
      ' has a fixed width.
      If ( dbadmin.HasValue ) Then 
         db.AddParameter(command, "@DBAdmin", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbadmin)
      Else
         db.AddParameter(command, "@DBAdmin", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If Not dbtable Is Nothing Then 
         db.AddParameter(command, "@DBTable", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbtable)
      Else
         db.AddParameter(command, "@DBTable", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@DBTable").Size = 100
      
      If Not dbwrite Is Nothing Then 
         db.AddParameter(command, "@DBWrite", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbwrite)
      Else
         db.AddParameter(command, "@DBWrite", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' @DBWrite allows 160 characters, the only cap of that length in this method.
      command.Parameters("@DBWrite").Size = 160
      
      ' @DBUltra gives the procedure three states: True, False, or NULL when dbultra has no value.
      If ( dbultra.HasValue ) Then 
         db.AddParameter(command, "@DBUltra", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbultra)
      Else
         db.AddParameter(command, "@DBUltra", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' Failures before this point, such as an unknown connection string name, occur outside the
      ' Try. No connection is attached to the command yet at that stage.
      Try
         ' The timeout is read from ConfigManager on every call, so all wrappers in this class
         ' share one setting.
         command.CommandTimeout = ConfigManager.CommandTimeOut
         Dim results As System.Data.DataSet
         ' With a transaction, the command runs on the transaction's connection, so it sees the
         ' caller's uncommitted work, and its effects commit or roll back with that transaction.
         If ( transaction Is Nothing ) Then 
            results = db.ExecuteDataSet(command)
         Else
            results = db.ExecuteDataSet(command, transaction)
         End If

         ' Retrieve output parameter values and return value (if any)   
         If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then 
            ' The return code is read only after ExecuteDataSet has consumed all result sets,
            ' which is when the value is available. CType is required under Option Strict because
            ' GetParameterValue returns Object. For example, if the caller passes 7 and the
            ' procedure returns 0, return_value becomes 0; if the value read is DBNull, the caller
            ' still sees 7.
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
         End If
         
         ' The DataSet holds one table per result set the procedure returns, in the order
         ' returned.
         Return results
      Catch e As System.Exception
         ' The exception reaches the caller after the Finally block has run. return_value is not
         ' updated on this path.
         Throw e
      Finally         
         ' Closes only a connection this method is responsible for. With a transaction, the
         ' connection belongs to the caller and must stay open for later commands and for the
         ' commit or rollback. The Nothing and State checks make this a no-op when ExecuteDataSet
         ' has already closed its own connection or never attached one to the command.
         If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then 
            command.Connection.Close()
         End If
      End Try
   End Function

   
   #End Region

   #Region "Methods wrapping [sp_ListObjects]"

   ''' <summary>
   ''' Convenience form: no transaction and the default connection string name from ConfigManager.
   ''' </summary>
   Public Shared Function sp_ListObjects( _
      ByRef return_value As Integer?, _
      ByVal dbintra As String, _
      ByVal dbextra As String, _
      ByVal dbultra As Boolean? _
      ) As System.Data.DataSet
      ' The cast gives Nothing the DbTransaction type, so the call binds to the transaction-first
      ' full form.
      Dim results As System.Data.DataSet = sp_ListObjects(CType(Nothing, DbTransaction), return_value, dbintra, dbextra, dbultra, Nothing)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs outside any transaction against the named connection string; Nothing or an empty name
   ''' falls back to the configured default.
   ''' </summary>
   Public Shared Function sp_ListObjects( _
      ByRef return_value As Integer?, _
      ByVal dbintra As String, _
      ByVal dbextra As String, _
      ByVal dbultra As Boolean?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_ListObjects(CType(Nothing, DbTransaction), return_value, dbintra, dbextra, dbultra, connectionStringName)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs inside the caller's transaction with the default connection string name. Passing Nothing
   ''' as the transaction behaves like the first overload.
   ''' </summary>
   Public Shared Function sp_ListObjects( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal dbintra As String, _
      ByVal dbextra As String, _
      ByVal dbultra As Boolean? _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_ListObjects(transaction, return_value, dbintra, dbextra, dbultra, Nothing)
      Return results
   End Function

   
   Public Shared Function sp_ListObjects( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal dbintra As String, _
      ByVal dbextra As String, _
      ByVal dbultra As Boolean?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim db As Database 
      If (String.IsNullOrEmpty(connectionStringName)) Then 
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      ' GetStoredProcCommand sets CommandType to StoredProcedure, so the name is sent as is and no
      ' EXEC text is built here.
      Dim command As DbCommand = db.GetStoredProcCommand("sp_ListObjects")
      ' Return value parameter (if any)  
      db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

      If Not dbintra Is Nothing Then 
         db.AddParameter(command, "@DBIntra", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbintra)
      Else
         db.AddParameter(command, "@DBIntra", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' Both names are capped at 100 characters. Because Nothing is sent as NULL and an empty
      ' string as an empty value, the procedure can tell the two apart.
      command.Parameters("@DBIntra").Size = 100
      
      If Not dbextra Is Nothing Then 
         db.AddParameter(command, "@DBExtra", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbextra)
      Else
         db.AddParameter(command, "@DBExtra", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@DBExtra").Size = 100
      
      If ( dbultra.HasValue ) Then 
         db.AddParameter(command, "@DBUltra", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dbultra)
      Else
         db.AddParameter(command, "@DBUltra", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' This is the same execution block as in every wrapper here: set the timeout, run with or
      ' without the transaction, copy back the return code, and close a connection only in the
      ' no-transaction case.
      Try
         command.CommandTimeout = ConfigManager.CommandTimeOut
         Dim results As System.Data.DataSet
         If ( transaction Is Nothing ) Then 
            results = db.ExecuteDataSet(command)
         Else
            results = db.ExecuteDataSet(command, transaction)
         End If

         ' Retrieve output parameter values and return value (if any)   
         If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then 
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
         End If
         
         Return results
      Catch e As System.Exception
         Throw e
      Finally         
         ' With a transaction, the connection stays open even when the procedure fails, leaving
         ' the caller free to roll back.
         If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then 
            command.Connection.Close()
         End If
      End Try
   End Function

   
   #End Region

   #Region "Methods wrapping [sp_SelectFromTable]"

   ''' <summary>
   ''' Convenience form: no transaction and the default connection string name.
   ''' </summary>
   Public Shared Function sp_SelectFromTable( _
      ByRef return_value As Integer?, _
      ByVal tbl As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_SelectFromTable(CType(Nothing, DbTransaction), return_value, tbl, Nothing)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs outside any transaction against the named connection string, or the default one when the
   ''' name is Nothing or empty.
   ''' </summary>
   Public Shared Function sp_SelectFromTable( _
      ByRef return_value As Integer?, _
      ByVal tbl As String, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_SelectFromTable(CType(Nothing, DbTransaction), return_value, tbl, connectionStringName)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs inside the caller's transaction with the default connection string name.
   ''' </summary>
   Public Shared Function sp_SelectFromTable( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal tbl As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_SelectFromTable(transaction, return_value, tbl, Nothing)
      Return results
   End Function

   
   Public Shared Function sp_SelectFromTable( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal tbl As String, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim db As Database 
      If (String.IsNullOrEmpty(connectionStringName)) Then 
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim command As DbCommand = db.GetStoredProcCommand("sp_SelectFromTable")
      ' Return value parameter (if any)  
      db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

      If Not tbl Is Nothing Then 
         db.AddParameter(command, "@tbl", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, tbl)
      Else
         db.AddParameter(command, "@tbl", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' @tbl is capped at 128 characters, so a longer name reaches the procedure truncated to its
      ' first 128 characters.
      command.Parameters("@tbl").Size = 128
      Try
         command.CommandTimeout = ConfigManager.CommandTimeOut
         Dim results As System.Data.DataSet
         If ( transaction Is Nothing ) Then 
            results = db.ExecuteDataSet(command)
         Else
            results = db.ExecuteDataSet(command, transaction)
         End If

         ' Retrieve output parameter values and return value (if any)   
         If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then 
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
         End If
         
         Return results
      Catch e As System.Exception
         Throw e
      Finally         
         If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then 
            command.Connection.Close()
         End If
      End Try
   End Function

   
   #End Region

   #Region "Methods wrapping [sp_fkeys_all]"

   ''' <summary>
   ''' Convenience form: no transaction and the default connection string name. sp_fkeys_all takes
   ''' no inputs, so return_value is the only argument besides those two.
   ''' </summary>
   Public Shared Function sp_fkeys_all( _
      ByRef return_value As Integer? _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_fkeys_all(CType(Nothing, DbTransaction), return_value, Nothing)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs outside any transaction against the named connection string, or the default one when the
   ''' name is Nothing or empty.
   ''' </summary>
   Public Shared Function sp_fkeys_all( _
      ByRef return_value As Integer?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_fkeys_all(CType(Nothing, DbTransaction), return_value, connectionStringName)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs inside the caller's transaction with the default connection string name.
   ''' </summary>
   Public Shared Function sp_fkeys_all( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer? _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_fkeys_all(transaction, return_value, Nothing)
      Return results
   End Function

   
   Public Shared Function sp_fkeys_all( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim db As Database 
      If (String.IsNullOrEmpty(connectionStringName)) Then 
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim command As DbCommand = db.GetStoredProcCommand("sp_fkeys_all")
      ' Return value parameter (if any)  
      db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
      ' Same execution, read-back and close steps as the other wrappers. The rows come back only
      ' through the DataSet.
      Try
         command.CommandTimeout = ConfigManager.CommandTimeOut
         Dim results As System.Data.DataSet
         If ( transaction Is Nothing ) Then 
            results = db.ExecuteDataSet(command)
         Else
            results = db.ExecuteDataSet(command, transaction)
         End If

         ' Retrieve output parameter values and return value (if any)   
         If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then 
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
         End If
         
         Return results
      Catch e As System.Exception
         Throw e
      Finally         
         If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then 
            command.Connection.Close()
         End If
      End Try
   End Function

   
   #End Region

   #Region "Methods wrapping [sp_generate_inserts]"

   ''' <summary>
   ''' Convenience form: no transaction and the default connection string name; every other argument
   ''' is forwarded unchanged.
   ''' </summary>
   Public Shared Function sp_generate_inserts( _
      ByRef return_value As Integer?, _
      ByVal table_name As String, _
      ByVal target_table As String, _
      ByVal include_column_list As Boolean?, _
      ByVal from As String, _
      ByVal include_timestamp As Boolean?, _
      ByVal debug_mode As Boolean?, _
      ByVal owner As String, _
      ByVal ommit_images As Boolean?, _
      ByVal ommit_identity As Boolean?, _
      ByVal top As Integer?, _
      ByVal cols_to_include As String, _
      ByVal cols_to_exclude As String, _
      ByVal disable_constraints As Boolean?, _
      ByVal ommit_computed_cols As Boolean? _
      ) As System.Data.DataSet
      ' Arguments are forwarded in declared order. Many of them share a type (several Boolean? and
      ' String), so swapping two in this list would still compile, and the order must match the
      ' full method's signature exactly.
      Dim results As System.Data.DataSet = sp_generate_inserts(CType(Nothing, DbTransaction), return_value, table_name, target_table, include_column_list, from, include_timestamp, debug_mode, owner, ommit_images, ommit_identity, top, cols_to_include, cols_to_exclude, disable_constraints, ommit_computed_cols, Nothing)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs outside any transaction against the named connection string, or the default one when the
   ''' name is Nothing or empty.
   ''' </summary>
   Public Shared Function sp_generate_inserts( _
      ByRef return_value As Integer?, _
      ByVal table_name As String, _
      ByVal target_table As String, _
      ByVal include_column_list As Boolean?, _
      ByVal from As String, _
      ByVal include_timestamp As Boolean?, _
      ByVal debug_mode As Boolean?, _
      ByVal owner As String, _
      ByVal ommit_images As Boolean?, _
      ByVal ommit_identity As Boolean?, _
      ByVal top As Integer?, _
      ByVal cols_to_include As String, _
      ByVal cols_to_exclude As String, _
      ByVal disable_constraints As Boolean?, _
      ByVal ommit_computed_cols As Boolean?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_generate_inserts(CType(Nothing, DbTransaction), return_value, table_name, target_table, include_column_list, from, include_timestamp, debug_mode, owner, ommit_images, ommit_identity, top, cols_to_include, cols_to_exclude, disable_constraints, ommit_computed_cols, connectionStringName)
      Return results
   End Function

   
   ''' <summary>
   ''' Runs inside the caller's transaction with the default connection string name.
   ''' </summary>
   Public Shared Function sp_generate_inserts( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal table_name As String, _
      ByVal target_table As String, _
      ByVal include_column_list As Boolean?, _
      ByVal from As String, _
      ByVal include_timestamp As Boolean?, _
      ByVal debug_mode As Boolean?, _
      ByVal owner As String, _
      ByVal ommit_images As Boolean?, _
      ByVal ommit_identity As Boolean?, _
      ByVal top As Integer?, _
      ByVal cols_to_include As String, _
      ByVal cols_to_exclude As String, _
      ByVal disable_constraints As Boolean?, _
      ByVal ommit_computed_cols As Boolean? _
      ) As System.Data.DataSet
      Dim results As System.Data.DataSet = sp_generate_inserts(transaction, return_value, table_name, target_table, include_column_list, from, include_timestamp, debug_mode, owner, ommit_images, ommit_identity, top, cols_to_include, cols_to_exclude, disable_constraints, ommit_computed_cols, Nothing)
      Return results
   End Function

   
   ''' <summary>
   ''' The full form behind the three sp_generate_inserts overloads. Every input is always added to
   ''' the command. An unset Boolean?, an unset top or a string of Nothing is sent as an explicit
   ''' NULL rather than omitted, so any default the procedure declares for that parameter is not
   ''' used.
   ''' </summary>
   Public Shared Function sp_generate_inserts( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Integer?, _
      ByVal table_name As String, _
      ByVal target_table As String, _
      ByVal include_column_list As Boolean?, _
      ByVal from As String, _
      ByVal include_timestamp As Boolean?, _
      ByVal debug_mode As Boolean?, _
      ByVal owner As String, _
      ByVal ommit_images As Boolean?, _
      ByVal ommit_identity As Boolean?, _
      ByVal top As Integer?, _
      ByVal cols_to_include As String, _
      ByVal cols_to_exclude As String, _
      ByVal disable_constraints As Boolean?, _
      ByVal ommit_computed_cols As Boolean?, _
      ByVal connectionStringName As String _
      ) As System.Data.DataSet
      Dim db As Database 
      If (String.IsNullOrEmpty(connectionStringName)) Then 
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      ' Parameter names are matched by name, so the order in which inputs are added below does not
      ' need to follow the procedure's declaration.
      Dim command As DbCommand = db.GetStoredProcCommand("sp_generate_inserts")
      ' Return value parameter (if any)  
      db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

      If Not table_name Is Nothing Then 
         db.AddParameter(command, "@table_name", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, table_name)
      Else
         db.AddParameter(command, "@table_name", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' @table_name and @target_table allow 776 characters, @from 800 and @owner 64. These caps
      ' only limit what is sent and are not checked here, so a longer string arrives truncated.
      command.Parameters("@table_name").Size = 776
      
      If Not target_table Is Nothing Then 
         db.AddParameter(command, "@target_table", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, target_table)
      Else
         db.AddParameter(command, "@target_table", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@target_table").Size = 776
      
      ' Each Boolean? is sent as a bit: True, False, or NULL when it has no value.
      If ( include_column_list.HasValue ) Then 
         db.AddParameter(command, "@include_column_list", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, include_column_list)
      Else
         db.AddParameter(command, "@include_column_list", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      ' "from" is an ordinary parameter name in Visual Basic, so it needs no brackets here.
      If Not from Is Nothing Then 
         db.AddParameter(command, "@from", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, from)
      Else
         db.AddParameter(command, "@from", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@from").Size = 800
      
      If ( include_timestamp.HasValue ) Then 
         db.AddParameter(command, "@include_timestamp", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, include_timestamp)
      Else
         db.AddParameter(command, "@include_timestamp", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If ( debug_mode.HasValue ) Then 
         db.AddParameter(command, "@debug_mode", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug_mode)
      Else
         db.AddParameter(command, "@debug_mode", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If Not owner Is Nothing Then 
         db.AddParameter(command, "@owner", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, owner)
      Else
         db.AddParameter(command, "@owner", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@owner").Size = 64
      
      If ( ommit_images.HasValue ) Then 
         db.AddParameter(command, "@ommit_images", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, ommit_images)
      Else
         db.AddParameter(command, "@ommit_images", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If ( ommit_identity.HasValue ) Then 
         db.AddParameter(command, "@ommit_identity", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, ommit_identity)
      Else
         db.AddParameter(command, "@ommit_identity", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      ' No range check is done on top. Zero or negative values are passed through unchanged, and a
      ' missing value becomes NULL.
      If ( top.HasValue ) Then 
         db.AddParameter(command, "@top", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, top)
      Else
         db.AddParameter(command, "@top", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If Not cols_to_include Is Nothing Then 
         db.AddParameter(command, "@cols_to_include", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, cols_to_include)
      Else
         db.AddParameter(command, "@cols_to_include", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' The column lists get 8000 characters, the largest cap in this class. A 9000-character list
      ' would be sent cut to 8000, possibly in the middle of a column name.
      command.Parameters("@cols_to_include").Size = 8000
      
      If Not cols_to_exclude Is Nothing Then 
         db.AddParameter(command, "@cols_to_exclude", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, cols_to_exclude)
      Else
         db.AddParameter(command, "@cols_to_exclude", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      command.Parameters("@cols_to_exclude").Size = 8000
      
      If ( disable_constraints.HasValue ) Then 
         db.AddParameter(command, "@disable_constraints", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, disable_constraints)
      Else
         db.AddParameter(command, "@disable_constraints", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      
      If ( ommit_computed_cols.HasValue ) Then 
         db.AddParameter(command, "@ommit_computed_cols", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, ommit_computed_cols)
      Else
         db.AddParameter(command, "@ommit_computed_cols", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
      End If
      ' The block matches the other wrappers: set the timeout, run the command, read back the
      ' return code, and close only a connection opened without a caller's transaction.
      Try
         command.CommandTimeout = ConfigManager.CommandTimeOut
         Dim results As System.Data.DataSet
         If ( transaction Is Nothing ) Then 
            results = db.ExecuteDataSet(command)
         Else
            results = db.ExecuteDataSet(command, transaction)
         End If

         ' Retrieve output parameter values and return value (if any)   
         If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then 
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
         End If
         
         ' The DataSet holds whatever result sets the procedure returns, so callers read the
         ' generated output from its tables.
         Return results
      Catch e As System.Exception
         Throw e
      Finally         
         ' With a transaction, this leaves the connection open so the caller can continue, commit
         ' or roll back.
         If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then 
            command.Connection.Close()
         End If
      End Try
   End Function

   
   #End Region

End Class
