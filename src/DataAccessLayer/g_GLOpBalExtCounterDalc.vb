#Region " Namespace Reffrences "

Imports System
Imports System.Data
Imports System.Text
Imports System.Reflection
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
     ''' <summary>
     ''' Static data-access helpers for the g_GLOpBalExtCounter table: insert, update and delete a
     ''' row described by a g_GLOpBalExtCounter object, read rows back into objects, and convert
     ''' between object lists and DataTables. Every database call resolves its Database the same way
     ''' and can optionally join a caller's DbTransaction.
     ''' </summary>
     Public Class g_GLOpBalExtCounterDalc

#Region " Insert Methods "

     ''' <summary>
     ''' The Insert overloads fill in what the caller leaves out and all funnel into the
     ''' four-argument Insert at the end of this region. A missing transaction becomes Nothing, a
     ''' missing connection name becomes String.Empty (meaning the configured default), and when the
     ''' caller does not ask for the new key it is written into a throwaway local.
     ''' </summary>
     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter)
          Dim newId As Integer = 0
          Insert(g_glopbalextcounter, Nothing, String.Empty, newId)
     End Sub

     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal connectionStringName As String)
          Dim newId As Integer = 0
          Insert(g_glopbalextcounter, Nothing, connectionStringName, newId)
     End Sub

     ''' <summary>
     ''' GLOpBalExtCounterId is ByRef: after the call it holds the key the database generated for
     ''' the new row.
     ''' </summary>
     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByRef GLOpBalExtCounterId As Integer)
          Insert(g_glopbalextcounter, Nothing, String.Empty, GLOpBalExtCounterId)
     End Sub

     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal connectionStringName As String, ByRef GLOpBalExtCounterId As Integer)
          Insert(g_glopbalextcounter, Nothing, connectionStringName, GLOpBalExtCounterId)
     End Sub

     ''' <summary>
     ''' Passing a transaction runs the insert inside it, so it commits or rolls back with the
     ''' caller's other work, and the connection is left open for the caller.
     ''' </summary>
     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction, ByRef GLOpBalExtCounterId As Integer)
          Insert(g_glopbalextcounter, transaction, String.Empty, GLOpBalExtCounterId)
     End Sub

     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
          Dim newId As Integer = 0
          Insert(g_glopbalextcounter, transaction, connectionStringName, newId)
     End Sub

     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction)
          Dim newId As Integer = 0
          Insert(g_glopbalextcounter, transaction, String.Empty, newId)
     End Sub

     ''' <summary>
     ''' Builds a parameterised INSERT over ten columns, binds each property or NULL, and runs it
     ''' with ExecuteScalar so the generated key comes back in the same round trip.
     ''' GLOpBalExtCounterId is not in the column list, so the database supplies it.
     ''' </summary>
     Public Shared Sub Insert(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GLOpBalExtCounterId As Integer)

          Dim database As Database

          ' An empty or Nothing connection name falls back to ConfigManager.ConnectionStringName;
          ' any other value is used as the name passed to DatabaseFactory.CreateDatabase. Update,
          ' Delete and Retrieve use this same rule.
          If String.IsNullOrEmpty(connectionStringName) Then
               database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
               database = DatabaseFactory.CreateDatabase(connectionStringName)
          End If

          Dim cmd As DbCommand

          ' The column list and the values list must stay in the same order, because values are
          ' matched to columns by position. Each value is a named parameter from
          ' BuildParameterName, so the provider's parameter prefix is applied rather than
          ' hard-coded.
          Dim insertCommand As New StringBuilder
          insertCommand.Append("insert into g_GLOpBalExtCounter(")
          insertCommand.Append("[ExtCounterId], [OpeningBalanceDate], [FinancialYearId], [AccountHeadId], [OpeningBalance], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
          insertCommand.Append(") values( ")
          insertCommand.AppendFormat("{0}", database.BuildParameterName("ExtCounterId"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("OpeningBalanceDate"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("FinancialYearId"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("AccountHeadId"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("OpeningBalance"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("OrgElementId"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
          insertCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
          insertCommand.Append(")")
          ' Appending "select scope_identity()" makes the batch return the identity value created
          ' by this insert. ExecuteScalar reads that value as the first column of the first row,
          ' and CInt narrows it to Integer.
          insertCommand.Append(" select scope_identity()")
          cmd = database.GetSqlStringCommand(insertCommand.ToString())

          Dim paramValue As Object

          ' A property left as Nothing is sent as DBNull.Value, so the column is stored as NULL
          ' rather than being skipped. Here insert behaves differently from Update, which leaves
          ' Nothing properties out entirely.
          If g_glopbalextcounter.ExtCounterId IsNot Nothing Then
               paramValue = g_glopbalextcounter.ExtCounterId
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("ExtCounterId"), DbType.Int32, paramValue)

          ' For the date columns, DateTime.MinValue is treated like Nothing and stored as NULL.
          ' The integer and decimal properties get no such check on insert, so Integer.MinValue is
          ' written as a real value here.
          If g_glopbalextcounter.OpeningBalanceDate IsNot Nothing AndAlso g_glopbalextcounter.OpeningBalanceDate.Value <> DateTime.MinValue Then
               paramValue = g_glopbalextcounter.OpeningBalanceDate
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, paramValue)

          If g_glopbalextcounter.FinancialYearId IsNot Nothing Then
               paramValue = g_glopbalextcounter.FinancialYearId
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("FinancialYearId"), DbType.Int32, paramValue)

          If g_glopbalextcounter.AccountHeadId IsNot Nothing Then
               paramValue = g_glopbalextcounter.AccountHeadId
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

          If g_glopbalextcounter.OpeningBalance IsNot Nothing Then
               paramValue = g_glopbalextcounter.OpeningBalance
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("OpeningBalance"), DbType.Decimal, paramValue)

          If g_glopbalextcounter.OrgElementId IsNot Nothing Then
               paramValue = g_glopbalextcounter.OrgElementId
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)

          If g_glopbalextcounter.CreatedBy IsNot Nothing Then
               paramValue = g_glopbalextcounter.CreatedBy
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

          If g_glopbalextcounter.CreatedOn IsNot Nothing AndAlso g_glopbalextcounter.CreatedOn.Value <> DateTime.MinValue Then
               paramValue = g_glopbalextcounter.CreatedOn
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

          If g_glopbalextcounter.LastModifiedBy IsNot Nothing Then
               paramValue = g_glopbalextcounter.LastModifiedBy
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

          If g_glopbalextcounter.LastModifiedOn IsNot Nothing AndAlso g_glopbalextcounter.LastModifiedOn.Value <> DateTime.MinValue Then
               paramValue = g_glopbalextcounter.LastModifiedOn
          Else
               paramValue = DBNull.Value
          End If
          database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

          'Execute the query
          Try
               ' Without a transaction, the Database object manages its own connection for the
               ' call. With one, the command runs on the transaction's connection.
               If transaction Is Nothing Then
                    GLOpBalExtCounterId = CInt(database.ExecuteScalar(cmd))
               Else
                    GLOpBalExtCounterId = CInt(database.ExecuteScalar(cmd, transaction))
               End If
          Catch ex As Exception
               ' Any failure is rethrown to the caller after the Finally block runs;
               ' GLOpBalExtCounterId is then left unchanged.
               Throw ex
          Finally
               ' The connection is only closed when no transaction was supplied. A transaction's
               ' connection belongs to the caller and must stay open until they commit or roll
               ' back.
               If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                         If cmd.Connection.State = ConnectionState.Open Then
                              cmd.Connection.Close()
                         End If
                    End If
               End If
          End Try

     End Sub

#End Region

#Region " Update Methods "

     ''' <summary>
     ''' The Update overloads default the criteria to Nothing (update by key), the transaction to
     ''' Nothing and the connection name to String.Empty, then defer to the four-argument Update.
     ''' Each returns the number of rows the statement changed.
     ''' </summary>
     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, Nothing, Nothing, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, Nothing, transaction, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, Nothing, transaction, connectionStringName)

          Return returnValue
     End Function

     ''' <summary>
     ''' With criteria, the text after WHERE is supplied verbatim by the caller instead of matching
     ''' on GLOpBalExtCounterId. One object's values can then be applied to every row that matches.
     ''' </summary>
     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal criteria As String) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, criteria, Nothing, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal criteria As String, ByVal connectionStringName As String) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, criteria, Nothing, connectionStringName)

          Return returnValue
     End Function

     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
          Dim returnValue As Integer = Update(g_glopbalextcounter, criteria, transaction, String.Empty)

          Return returnValue
     End Function

     ''' <summary>
     ''' Builds an UPDATE whose SET list contains only the properties that are not Nothing. A
     ''' property left as Nothing keeps its current value in the database, while the type's MinValue
     ''' (Integer, Decimal or DateTime) writes NULL.
     ''' </summary>
     Public Shared Function Update(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

          Dim database As Database

          If String.IsNullOrEmpty(connectionStringName) Then
               database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
               database = DatabaseFactory.CreateDatabase(connectionStringName)
          End If

          Dim cmd As DbCommand

          Dim updateCommand As New StringBuilder

          ' Each block adds ", " only when the builder already holds an assignment, so the first
          ' assignment has no leading comma. For example, with only OpeningBalance and
          ' LastModifiedOn set, the text becomes "OpeningBalance = @OpeningBalance, LastModifiedOn
          ' = @LastModifiedOn" for a provider that prefixes parameters with @.
          If g_glopbalextcounter.ExtCounterId IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("ExtCounterId = {0}", database.BuildParameterName("ExtCounterId"))
          End If
          If g_glopbalextcounter.OpeningBalanceDate IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("OpeningBalanceDate = {0}", database.BuildParameterName("OpeningBalanceDate"))
          End If
          If g_glopbalextcounter.FinancialYearId IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("FinancialYearId = {0}", database.BuildParameterName("FinancialYearId"))
          End If
          If g_glopbalextcounter.AccountHeadId IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
          End If
          If g_glopbalextcounter.OpeningBalance IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("OpeningBalance = {0}", database.BuildParameterName("OpeningBalance"))
          End If
          If g_glopbalextcounter.OrgElementId IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
          End If
          If g_glopbalextcounter.CreatedBy IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
          End If
          If g_glopbalextcounter.CreatedOn IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
          End If
          If g_glopbalextcounter.LastModifiedBy IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
          End If
          If g_glopbalextcounter.LastModifiedOn IsNot Nothing Then
               If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
                    updateCommand.Append(", ")
               End If
               updateCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
          End If

          ' If every property is Nothing there is nothing to set, so the method returns 0 without
          ' opening a connection or checking the key.
          If updateCommand.Length = 0 Then
              Return 0
          End If

          ' With no criteria the row is chosen by GLOpBalExtCounterId, whose parameter is bound
          ' further down. With criteria, the caller's text is appended as-is and no key parameter
          ' is added, so the criteria must identify the rows on its own.
          If String.IsNullOrEmpty(criteria) Then
               updateCommand.AppendFormat("  where  GLOpBalExtCounterId = {0}", database.BuildParameterName("GLOpBalExtCounterId"))
          Else
               updateCommand.AppendFormat(" where {0}", criteria)
          End If

          ' The "update ... set" prefix is inserted at position 0 only after the SET list and
          ' WHERE are built. The comma logic above tests whether the builder is empty, which would
          ' never be true if the prefix were already there.
          updateCommand.Insert(0, "update g_GLOpBalExtCounter set ")
          cmd = database.GetSqlStringCommand(updateCommand.ToString())

          ' Parameters are bound under exactly the same conditions that added their assignments,
          ' so each placeholder in the SQL has one matching parameter. The MinValue test turns
          ' that sentinel into DBNull.Value, so the column is set to NULL instead of the extreme
          ' value.
          If g_glopbalextcounter.ExtCounterId IsNot Nothing Then
               If g_glopbalextcounter.ExtCounterId.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("ExtCounterId"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("ExtCounterId"), DbType.Int32, g_glopbalextcounter.ExtCounterId)
               End If
          End If
          If g_glopbalextcounter.OpeningBalanceDate IsNot Nothing Then
               If g_glopbalextcounter.OpeningBalanceDate.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, g_glopbalextcounter.OpeningBalanceDate)
               End If
          End If
          If g_glopbalextcounter.FinancialYearId IsNot Nothing Then
               If g_glopbalextcounter.FinancialYearId.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("FinancialYearId"), DbType.Int32, g_glopbalextcounter.FinancialYearId)
               End If
          End If
          If g_glopbalextcounter.AccountHeadId IsNot Nothing Then
               If g_glopbalextcounter.AccountHeadId.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, g_glopbalextcounter.AccountHeadId)
               End If
          End If
          ' Decimal.MinValue is the NULL sentinel for OpeningBalance, matching the
          ' Integer.MinValue convention used for the id columns.
          If g_glopbalextcounter.OpeningBalance IsNot Nothing Then
               If g_glopbalextcounter.OpeningBalance.Value = Decimal.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("OpeningBalance"), DbType.Decimal, g_glopbalextcounter.OpeningBalance)
               End If
          End If
          If g_glopbalextcounter.OrgElementId IsNot Nothing Then
               If g_glopbalextcounter.OrgElementId.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, g_glopbalextcounter.OrgElementId)
               End If
          End If
          If g_glopbalextcounter.CreatedBy IsNot Nothing Then
               If g_glopbalextcounter.CreatedBy.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, g_glopbalextcounter.CreatedBy)
               End If
          End If
          If g_glopbalextcounter.CreatedOn IsNot Nothing Then
               If g_glopbalextcounter.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_glopbalextcounter.CreatedOn)
               End If
          End If
          If g_glopbalextcounter.LastModifiedBy IsNot Nothing Then
               If g_glopbalextcounter.LastModifiedBy.Value = Integer.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, g_glopbalextcounter.LastModifiedBy)
               End If
          End If
          If g_glopbalextcounter.LastModifiedOn IsNot Nothing Then
               If g_glopbalextcounter.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
               Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_glopbalextcounter.LastModifiedOn)
               End If
          End If

          ' The key parameter is added only in by-key mode, mirroring the WHERE choice above. In
          ' criteria mode the object's GLOpBalExtCounterId is ignored.
          If String.IsNullOrEmpty(criteria) Then
               database.AddInParameter(cmd, database.BuildParameterName("GLOpBalExtCounterId"), DbType.Int32, g_glopbalextcounter.GLOpBalExtCounterId)
          End If

          'Execute the query
          Dim rowsAffected As Integer
          ' A rows-affected count of 0 means no row matched the key or criteria; the method does
          ' not treat that as an error.
          Try
               If transaction Is Nothing Then
                    rowsAffected = database.ExecuteNonQuery(cmd)
               Else
                    rowsAffected = database.ExecuteNonQuery(cmd, transaction)
               End If
          Catch ex As Exception
               Throw ex
          Finally
               ' As in Insert, only a connection this method obtained for itself is closed. Under
               ' a caller's transaction it stays open.
               If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                         If cmd.Connection.State = ConnectionState.Open Then
                              cmd.Connection.Close()
                         End If
                    End If
               End If
          End Try

          Return rowsAffected
     End Function

#End Region

#Region " Delete Methods "

     ''' <summary>
     ''' The delete-by-object overloads remove the row whose GLOpBalExtCounterId matches the
     ''' object's key, so the object must not be Nothing and its key must be set.
     ''' </summary>
     Public Shared Function Delete(ByVal g_glopbalextcounter As g_GLOpBalExtCounter) As Integer
          Dim returnValue As Integer = Delete(g_glopbalextcounter, Nothing, Nothing, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Delete(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction) As Integer
          Dim returnValue As Integer = Delete(g_glopbalextcounter, Nothing, transaction, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Delete(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
          Dim returnValue As Integer = Delete(g_glopbalextcounter, Nothing, transaction, connectionStringName)

          Return returnValue
     End Function

     ''' <summary>
     ''' The delete-by-criteria overloads pass Nothing for the object. This works because the full
     ''' Delete reads the object only when criteria is empty; empty criteria here would dereference
     ''' Nothing.
     ''' </summary>
     Public Shared Function Delete(ByVal criteria As String) As Integer
          Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
          Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

          Return returnValue
     End Function

     Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
          Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)

          Return returnValue
     End Function

     ''' <summary>
     ''' Deletes by key when criteria is empty and by the caller's WHERE text otherwise, returning
     ''' the number of rows removed. The transaction and connection handling matches Insert and
     ''' Update.
     ''' </summary>
     Public Shared Function Delete(ByVal g_glopbalextcounter As g_GLOpBalExtCounter, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

          Dim database As Database

          If String.IsNullOrEmpty(connectionStringName) Then
               database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
               database = DatabaseFactory.CreateDatabase(connectionStringName)
          End If

          Dim deleteCommand As New StringBuilder
          deleteCommand.AppendFormat("delete from g_GLOpBalExtCounter")
          ' The WHERE clause is always present. For example, RetrieveByKey-style criteria such as
          ' "GLOpBalExtCounterId = 7" become "delete from g_GLOpBalExtCounter where
          ' GLOpBalExtCounterId = 7".
          If String.IsNullOrEmpty(criteria) Then
               deleteCommand.AppendFormat(" where GLOpBalExtCounterId =  {0}", database.BuildParameterName("GLOpBalExtCounterId"))
          Else
               deleteCommand.AppendFormat(" where {0}", criteria)
          End If

          Dim cmd As DbCommand = database.GetSqlStringCommand(deleteCommand.ToString())

          ' The key is bound only in by-key mode, so a Nothing object is acceptable when criteria
          ' are given.
          If String.IsNullOrEmpty(criteria) Then
               database.AddInParameter(cmd, database.BuildParameterName("GLOpBalExtCounterId"), DbType.Int32, g_glopbalextcounter.GLOpBalExtCounterId)
          End If

          'Execute the query
          Dim rowsAffected As Integer
          Try
               If transaction Is Nothing Then
                    rowsAffected = database.ExecuteNonQuery(cmd)
               Else
                    rowsAffected = database.ExecuteNonQuery(cmd, transaction)
               End If
          Catch ex As Exception
               Throw ex
          Finally
               ' The connection is closed only when no transaction was passed; a transaction's
               ' connection stays with its owner.
               If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                         If cmd.Connection.State = ConnectionState.Open Then
                              cmd.Connection.Close()
                         End If
                    End If
               End If
          End Try

          Return rowsAffected
     End Function

#End Region

#Region " Retrieve Methods "

     ''' <summary>
     ''' Reads every column of the matching rows and maps them through BuildList. Empty or Nothing
     ''' criteria return the whole table, and an empty result gives an empty list rather than
     ''' Nothing.
     ''' </summary>
     Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_GLOpBalExtCounter)
          Dim sql As String = "select * from g_GLOpBalExtCounter"

          ' The criteria text follows " where " verbatim, so it must be a complete SQL condition
          ' using this table's column names.
          If Not String.IsNullOrEmpty(criteria) Then
               sql += " where " & criteria
          End If

          Dim database As Database

          If String.IsNullOrEmpty(connectionStringName) Then
               database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
               database = DatabaseFactory.CreateDatabase(connectionStringName)
          End If

          Dim dataReader As IDataReader = Nothing
          Try
               ' The reader is consumed fully by BuildList before Return, so the list is complete
               ' before the Finally block closes the reader.
               dataReader = CType(database.ExecuteReader(CommandType.Text, sql), IDataReader)
               Return BuildList(dataReader)
          Catch ex As Exception
               Throw ex
          Finally
               ' The reader is closed whether BuildList finishes or throws, so it is not left open
               ' on failure.
               If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
               End If
          End Try

     End Function

     ''' <summary>
     ''' This overload and the next both use the default connection; the parameterless one has no
     ''' criteria and returns all rows.
     ''' </summary>
     Public Shared Function Retrieve() As List(Of g_GLOpBalExtCounter)
          Dim returnValue As List(Of g_GLOpBalExtCounter) = Retrieve(String.Empty, String.Empty)

          Return returnValue
     End Function

     Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_GLOpBalExtCounter)
          Dim returnValue As List(Of g_GLOpBalExtCounter) = Retrieve(criteria, String.Empty)

          Return returnValue
     End Function

     ''' <summary>
     ''' The integer key is formatted into the criteria, e.g. 42 gives "GLOpBalExtCounterId = 42".
     ''' The first matching row is returned, or Nothing when there is none.
     ''' </summary>
     Public Shared Function RetrieveByKey(ByVal glopbalextcounterid As Integer, ByVal connectionStringName As String) As g_GLOpBalExtCounter
          Dim glopbalextcounterList As List(Of g_GLOpBalExtCounter) = Retrieve(String.Format("GLOpBalExtCounterId = {0}", glopbalextcounterid), connectionStringName)

          If glopbalextcounterList.Count = 0 Then
               Return Nothing
          Else
               Return glopbalextcounterList(0)
          End If
     End Function

     Public Shared Function RetrieveByKey(ByVal glopbalextcounterid As Integer) As g_GLOpBalExtCounter
          Dim returnValue As g_GLOpBalExtCounter = RetrieveByKey(glopbalextcounterid, String.Empty)

          Return returnValue
     End Function

     ''' <summary>
     ''' Turns each reader row into a new g_GLOpBalExtCounter, copying the eleven columns by name.
     ''' Every name read here must exist in the result set, which "select *" in Retrieve provides.
     ''' </summary>
     Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_GLOpBalExtCounter)
          Dim glopbalextcounterList As New List(Of g_GLOpBalExtCounter)
          Dim g_glopbalextcounter As g_GLOpBalExtCounter

          While dataReader.Read()
               g_glopbalextcounter = New g_GLOpBalExtCounter

               ' A DBNull column leaves its property unassigned instead of converting it, so NULL
               ' columns never reach CInt, CDec or CDate. CInt, CDec and CDate convert whatever
               ' numeric or date type the provider returns.
               If Not IsDBNull(dataReader("GLOpBalExtCounterId")) Then
                    g_glopbalextcounter.GLOpBalExtCounterId = CInt(dataReader("GLOpBalExtCounterId"))
               End If
               If Not IsDBNull(dataReader("ExtCounterId")) Then
                    g_glopbalextcounter.ExtCounterId = CInt(dataReader("ExtCounterId"))
               End If
               If Not IsDBNull(dataReader("OpeningBalanceDate")) Then
                    g_glopbalextcounter.OpeningBalanceDate = CDate(dataReader("OpeningBalanceDate"))
               End If
               If Not IsDBNull(dataReader("FinancialYearId")) Then
                    g_glopbalextcounter.FinancialYearId = CInt(dataReader("FinancialYearId"))
               End If
               If Not IsDBNull(dataReader("AccountHeadId")) Then
                    g_glopbalextcounter.AccountHeadId = CInt(dataReader("AccountHeadId"))
               End If
               If Not IsDBNull(dataReader("OpeningBalance")) Then
                    g_glopbalextcounter.OpeningBalance = CDec(dataReader("OpeningBalance"))
               End If
               If Not IsDBNull(dataReader("OrgElementId")) Then
                    g_glopbalextcounter.OrgElementId = CInt(dataReader("OrgElementId"))
               End If
               If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_glopbalextcounter.CreatedBy = CInt(dataReader("CreatedBy"))
               End If
               If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_glopbalextcounter.CreatedOn = CDate(dataReader("CreatedOn"))
               End If
               If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    g_glopbalextcounter.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
               End If
               If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_glopbalextcounter.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
               End If

               glopbalextcounterList.Add(g_glopbalextcounter)
          End While

          Return glopbalextcounterList
     End Function

     ''' <summary>
     ''' Copies each DataTable row into a new object by reflection, matching every public property
     ''' of g_GLOpBalExtCounter to a column of the same name. An empty table returns Nothing, not an
     ''' empty list.
     ''' </summary>
     Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_GLOpBalExtCounter)
          If dt.Rows.Count = 0 Then
               Return Nothing
          End If

          Dim g_glopbalextcounterList As New List(Of g_GLOpBalExtCounter)
          Dim g_glopbalextcounter As New g_GLOpBalExtCounter

          ' The property list is read once from a scratch instance and reused for every row.
          Dim properties() As PropertyInfo = g_glopbalextcounter.GetType().GetProperties()
          Dim dr As DataRow
          For i As Integer = 0 To dt.Rows.Count - 1
               dr = dt.Rows(i)
               g_glopbalextcounter = New g_GLOpBalExtCounter
               For Each [property] As PropertyInfo In properties
                    ' The DataRow indexer requires a column for every property name. DBNull
                    ' becomes Nothing, and any other value is assigned as-is, so the column's type
                    ' must be assignable to the property's type.
                    If dr([property].Name) Is DBNull.Value Then
                         [property].SetValue(g_glopbalextcounter, Nothing, Nothing)
                    Else
                         [property].SetValue(g_glopbalextcounter, dr([property].Name), Nothing)
                    End If
               Next
               g_glopbalextcounterList.Add(g_glopbalextcounter)
          Next
          g_glopbalextcounter = Nothing
          properties = Nothing

          Return g_glopbalextcounterList
     End Function

     ''' <summary>
     ''' Builds a DataTable with one column per public property and one row per object, the reverse
     ''' of ToListOfObjects. An empty list returns Nothing.
     ''' </summary>
     Public Shared Function ToDataTable(ByVal g_glopbalextcounterList As List(Of g_GLOpBalExtCounter)) As DataTable
          If g_glopbalextcounterList.Count = 0 Then
               Return Nothing
          End If

          ' The column set comes from the first item's runtime type, so all items are expected to
          ' share that type's properties.
          Dim properties() As PropertyInfo = g_glopbalextcounterList(0).GetType().GetProperties()
          Dim dataTable As New DataTable()
          For Each [property] As PropertyInfo In properties
               If [property].PropertyType.IsGenericType Then
                    ' DataColumn does not accept Nullable types, so a generic property type is
                    ' unwrapped from its name. For example, "System.Nullable`1[System.Int32]" is
                    ' cut from "[" to "[System.Int32]", then stripped of brackets to
                    ' "System.Int32" and resolved by Type.GetType without throwing and ignoring
                    ' case.
                    dataTable.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
               Else
                    dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
               End If

          Next

          Dim g_glopbalextcounter As g_GLOpBalExtCounter
          Dim dr As DataRow
          For i As Integer = 0 To g_glopbalextcounterList.Count - 1
               g_glopbalextcounter = g_glopbalextcounterList(i)
               dr = dataTable.NewRow()
               For Each [property] As PropertyInfo In properties
                    ' A property that is Nothing is stored as DBNull.Value, which DataRow uses for
                    ' a missing value; other values are copied unchanged into the unwrapped column
                    ' type.
                    If [property].GetValue(g_glopbalextcounter, Nothing) Is Nothing Then
                         dr([property].Name) = DBNull.Value
                    Else
                         dr([property].Name) = [property].GetValue(g_glopbalextcounter, Nothing)
                    End If

               Next
               dataTable.Rows.Add(dr)

          Next
          dr = Nothing
          properties = Nothing

          Return dataTable
     End Function

#End Region

     End Class
End Namespace
