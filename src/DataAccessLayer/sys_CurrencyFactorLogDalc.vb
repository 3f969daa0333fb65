Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class sys_CurrencyFactorLogDalc
    ''' <summary>
    ''' Insert overloads that take no ByRef id pass a throwaway local, so the generated key is
    ''' discarded. A Nothing transaction and an empty connection name make the worker use its
    ''' defaults.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog)
        Dim CurrencyFactorLogId = 0
        Insert(sys_currencyfactorlog, Nothing, String.empty, CurrencyFactorLogId)
    End Sub
    
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal connectionStringName As String)
        Dim CurrencyFactorLogId = 0
        Insert(sys_currencyfactorlog, Nothing, connectionStringName, CurrencyFactorLogId)
    End Sub
    
    ''' <summary>
    ''' The new identity comes back through CurrencyFactorLogId, using the default configured
    ''' connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByRef CurrencyFactorLogId As Integer)
        Insert(sys_currencyfactorlog, Nothing, String.empty, CurrencyFactorLogId)
    End Sub    
    
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal connectionStringName As String, ByRef CurrencyFactorLogId As Integer)
        Insert(sys_currencyfactorlog, Nothing, connectionStringName, CurrencyFactorLogId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction. The connection name is empty, so the default database
    ''' is resolved, but the command executes on the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction, ByRef CurrencyFactorLogId As Integer)
        Insert(sys_currencyfactorlog, transaction, String.empty, CurrencyFactorLogId)
    End Sub    
    
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim CurrencyFactorLogId = 0
        Insert(sys_currencyfactorlog, transaction, connectionStringName, CurrencyFactorLogId)
    End Sub
    
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction)
        Dim CurrencyFactorLogId = 0
        Insert(sys_currencyfactorlog, transaction, String.empty, CurrencyFactorLogId)
    End Sub    
        
    ''' <summary>
    ''' Worker for every Insert overload. It writes the five data columns and reads back the
    ''' generated key in the same round trip.
    ''' </summary>
    Public Shared Sub Insert(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CurrencyFactorLogId As Integer)
        Dim db As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. Every worker
        ' in this class resolves the database with this same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim columnValue As Object
             
        Dim sqlBuilder As New StringBuilder()
        
        
        ' The CurrencyFactorLogId column is left out because the database assigns it. The trailing
        ' "select scope_identity()" makes that new value the scalar result of the batch.
        sqlBuilder.Append("insert into sys_CurrencyFactorLog(")
        
        sqlBuilder.Append("[CurrencyCode], [FromDate], [ToDate], [depositFactor], [WithdrawlFactor]")
        
        sqlBuilder.Append(") values( ")
        
        ' BuildParameterName adds the provider's prefix, for example @CurrencyCode on SQL Server.
        ' The same call is repeated when each parameter is added, so the placeholder and the
        ' parameter names match.
        sqlBuilder.AppendFormat("{0}", db.BuildParameterName("CurrencyCode"))
        
        sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("FromDate"))
        
        sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("ToDate"))
        
        sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("depositFactor"))
        
        sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("WithdrawlFactor"))
        
        
        sqlBuilder.Append(")")
        sqlBuilder.Append(" select scope_identity()")
        
        sqlCommand = db.GetSqlStringCommand(sqlBuilder.ToString())
        
        ' A Nothing property is still sent, as DBNull.Value, so the column is stored as NULL.
        ' Leaving the parameter out would leave a placeholder in the SQL with no value behind it.
        If Not sys_currencyfactorlog.CurrencyCode Is Nothing Then
            columnValue = sys_currencyfactorlog.CurrencyCode
        Else
            columnValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CurrencyCode"), DbType.String, columnValue)
        
        
        ' A date equal to DateTime.MinValue is treated as "no date" and also stored as NULL, not
        ' as that minimum value.
        If Not sys_currencyfactorlog.FromDate Is Nothing AndAlso sys_currencyfactorlog.FromDate.Value <> DateTime.MinValue Then
            columnValue = sys_currencyfactorlog.FromDate
        Else
            columnValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, columnValue)
        
        
        If Not sys_currencyfactorlog.ToDate Is Nothing AndAlso sys_currencyfactorlog.ToDate.Value <> DateTime.MinValue Then
            columnValue = sys_currencyfactorlog.ToDate
        Else
            columnValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, columnValue)
        
        
        ' The factors are checked only for Nothing here. A Decimal.MinValue factor is therefore
        ' inserted as that number.
        If Not sys_currencyfactorlog.depositFactor Is Nothing Then
            columnValue = sys_currencyfactorlog.depositFactor
        Else
            columnValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("depositFactor"), DbType.Decimal, columnValue)
        
        
        If Not sys_currencyfactorlog.WithdrawlFactor Is Nothing Then
            columnValue = sys_currencyfactorlog.WithdrawlFactor
        Else
            columnValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, columnValue)
        
        
        ' ExecuteScalar returns the scope_identity value as an Object, and it is converted to
        ' Integer when assigned to the ByRef id. With a transaction, the command joins the
        ' caller's unit of work.
        Try
            If transaction Is Nothing Then
                CurrencyFactorLogId = db.ExecuteScalar(sqlCommand)
            Else
                CurrencyFactorLogId = db.ExecuteScalar(sqlCommand, transaction)
            End If
            
        Catch ex As Exception
            Throw ex
            
        Finally
            ' The command's connection is closed only when this method owns it, meaning no
            ' transaction was passed. With a transaction, the caller's connection stays open so
            ' the caller can run more commands and then commit or roll back.
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing Then
                If sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Update overloads without criteria change the single row whose CurrencyFactorLogId equals the
    ''' entity's key.
    ''' </summary>
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog) As Int32
        return Update(sys_currencyfactorlog, Nothing, Nothing, String.empty)
    End Function
    
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction) As Int32
        return Update(sys_currencyfactorlog, Nothing, transaction, String.empty)
    End Function
    
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction, ByVal connectionStringName as String) As Int32
        return Update(sys_currencyfactorlog, Nothing, transaction, connectionStringName)
    End Function    

    ''' <summary>
    ''' Update overloads with criteria apply the entity's non-Nothing values to every row matched by
    ''' that WHERE text. The entity's key is not used.
    ''' </summary>
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal criteria As String) As Int32
        return Update(sys_currencyfactorlog, criteria, Nothing, String.empty)
    End Function
    
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        return Update(sys_currencyfactorlog, criteria, Nothing, connectionStringName)
    End Function


    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        return Update(sys_currencyfactorlog, criteria, transaction, String.empty)
    End Function

    ''' <summary>
    ''' Worker for every Update overload. It returns the number of affected rows. It returns 0
    ''' without contacting the database when the entity has no values to set.
    ''' </summary>
    Public Shared Function Update(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim sqlCommand As DbCommand
        Dim updatedRows As Int32
        
        Dim sqlBuilder As New StringBuilder()

        ' Only properties that are not Nothing become SET assignments, so Nothing means "leave
        ' this column unchanged". A non-empty builder signals that a comma must come before the
        ' next assignment.
        If Not sys_currencyfactorlog.CurrencyCode Is Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            
            sqlBuilder.AppendFormat("CurrencyCode = {0}", db.BuildParameterName("CurrencyCode"))
        End If
        
        If Not sys_currencyfactorlog.FromDate Is Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            
            sqlBuilder.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If
        
        If Not sys_currencyfactorlog.ToDate Is Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            
            sqlBuilder.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If
        
        If Not sys_currencyfactorlog.depositFactor Is Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            
            sqlBuilder.AppendFormat("depositFactor = {0}", db.BuildParameterName("depositFactor"))
        End If
        
        If Not sys_currencyfactorlog.WithdrawlFactor Is Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            
            sqlBuilder.AppendFormat("WithdrawlFactor = {0}", db.BuildParameterName("WithdrawlFactor"))
        End If
        
        ' This check runs before the WHERE clause and the "update ... set" prefix are added. A
        ' length of zero therefore means no property was set, and no statement is sent.
        If sqlBuilder.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the WHERE clause uses the key parameter. Otherwise the criteria text
        ' is appended after "where" as raw SQL, so it must be a complete predicate written with
        ' this table's column names.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat("  where  CurrencyFactorLogId = {0}", db.BuildParameterName("CurrencyFactorLogId"))
        Else
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted last. For example, with only ToDate and depositFactor set and no
        ' criteria, the SQL Server text is "update sys_CurrencyFactorLog set ToDate = @ToDate,
        ' depositFactor = @depositFactor  where CurrencyFactorLogId = @CurrencyFactorLogId".
        sqlBuilder.Insert(0, "update sys_CurrencyFactorLog set ") 
        
        sqlCommand = db.GetSqlStringCommand(sqlBuilder.ToString())    
                    
        ' Parameters are added under the same Nothing checks as the SET list. This keeps
        ' placeholders and parameters paired one to one.
        If Not sys_currencyfactorlog.CurrencyCode Is Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("CurrencyCode"), DbType.String, sys_currencyfactorlog.CurrencyCode)
        End If
    
        ' Nothing already means "unchanged", so DateTime.MinValue is the way to set a date column
        ' to NULL through this method.
        If Not sys_currencyfactorlog.FromDate Is Nothing Then
            If sys_currencyfactorlog.FromDate = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)                        
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, sys_currencyfactorlog.FromDate)                        
            End If
        End If
    
        If Not sys_currencyfactorlog.ToDate Is Nothing Then
            If sys_currencyfactorlog.ToDate = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)                        
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, sys_currencyfactorlog.ToDate)                        
            End If
        End If
    
        ' In the same way, Decimal.MinValue writes NULL into a factor column instead of that
        ' number.
        If Not sys_currencyfactorlog.depositFactor Is Nothing Then
            If sys_currencyfactorlog.depositFactor = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("depositFactor"), DbType.Decimal, DBNull.Value)                        
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("depositFactor"), DbType.Decimal, sys_currencyfactorlog.depositFactor)                        
            End If
        End If
    
        If Not sys_currencyfactorlog.WithdrawlFactor Is Nothing Then
            If sys_currencyfactorlog.WithdrawlFactor = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, DBNull.Value)                        
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, sys_currencyfactorlog.WithdrawlFactor)                        
            End If
        End If
    
        ' The key parameter is added only when the key-based WHERE clause was built, so the
        ' command never carries an unused parameter.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("CurrencyFactorLogId"), DbType.Int32, sys_currencyfactorlog.CurrencyFactorLogId)
        End If
             
        ' Returns the count from ExecuteNonQuery. For example, it returns 0 when no row has the
        ' given key or no row matches the criteria.
        Try
            If transaction Is Nothing Then
                updatedRows = db.ExecuteNonQuery(sqlCommand)
            Else
                updatedRows = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
            
        Catch ex As Exception
            Throw ex
        
        Finally
            ' Same ownership rule as Insert: the connection is closed here only when no
            ' transaction was supplied.
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing Then
                If sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
        
        return updatedRows
        
    End Function
    
    ''' <summary>
    ''' Delete overloads that take an entity delete by its CurrencyFactorLogId. The entity must not
    ''' be Nothing on this path, because the worker reads its key.
    ''' </summary>
    Public Shared Function Delete(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog) As Int32
        return Delete(sys_currencyfactorlog, Nothing, Nothing, String.empty)
    End Function
    
    Public Shared Function Delete(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction) As Int32
        return Delete(sys_currencyfactorlog, Nothing, transaction, String.empty)
    End Function
    
    Public Shared Function Delete(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        return Delete(sys_currencyfactorlog, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Criteria overloads pass Nothing as the entity. The criteria must therefore be non-empty,
    ''' since only the key path reads from the entity.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        return Delete(Nothing, criteria, Nothing, String.empty)
    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        return Delete(Nothing, criteria, transaction, String.empty)
    End Function
    
    ''' <summary>
    ''' Worker for every Delete overload. It returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal sys_currencyfactorlog As sys_CurrencyFactorLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim sqlCommand As DbCommand
        Dim deletedRows As Int32
        
        Dim sqlBuilder As New StringBuilder()        
        
        sqlBuilder.AppendFormat("delete from sys_CurrencyFactorLog")
        
        ' Empty criteria deletes one row by key. Otherwise the criteria text is used as written
        ' after "where", so "CurrencyCode = 'USD'" would remove every row with that code.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat(" where CurrencyFactorLogId =  {0}", db.BuildParameterName("CurrencyFactorLogId"))    
        Else
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If       
        
        sqlCommand = db.GetSqlStringCommand(sqlBuilder.ToString())
        
        ' The key parameter exists only for the key-based form, matching the placeholder built
        ' above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("CurrencyFactorLogId"), DbType.Int32, sys_currencyfactorlog.CurrencyFactorLogId)
        End If
        
        ' With a transaction, the delete is undone if the caller later rolls that transaction
        ' back.
        Try
            If transaction Is Nothing Then
                deletedRows = db.ExecuteNonQuery(sqlCommand)
            Else
                deletedRows = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        
        Finally
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing Then
                If sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
        
        return deletedRows
    End Function

    
    
    ''' <summary>
    ''' Worker for Retrieve. It selects all columns and adds " where " plus the criteria only when
    ''' criteria is non-empty, so an empty string returns every row in the table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria as String, ByVal connectionStringName as String) As List(Of sys_CurrencyFactorLog)
        Dim sql As String = "select * from sys_CurrencyFactorLog"
        If not String.IsNullOrEmpty(criteria) Then                         
            sql += " where " & criteria
        End If
                    
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList reads the whole result before the method returns. The Finally block then
            ' closes the reader if it is still open.
            dataReader = db.ExecuteReader(CommandType.Text, sql)            
            Return BuildList(dataReader)            
        Catch ex As Exception
            Throw(ex)            
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function
    
    Public Shared Function Retrieve() As List(Of sys_CurrencyFactorLog)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of sys_CurrencyFactorLog)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the integer key into a criteria string: key 42 becomes "CurrencyFactorLogId = 42".
    ''' It returns the first entity found, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal currencyfactorlogid As Int32, ByVal connectionStringName as String) As sys_CurrencyFactorLog
        Dim li As List(of sys_CurrencyFactorLog) = Retrieve(String.Format("CurrencyFactorLogId = {0}", currencyfactorlogid), connectionStringName)
        If li.Count = 0 Then
            Return Nothing
        End If
        
        Return li(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal currencyfactorlogid As Int32) As sys_CurrencyFactorLog
        Return RetrieveByKey(currencyfactorlogid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each row, in reader order, to a new entity by reading its six columns by name. A NULL
    ''' column leaves that property as the new entity already had it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of sys_CurrencyFactorLog)
        Dim li As New List(Of sys_CurrencyFactorLog)
        Dim entity As sys_CurrencyFactorLog
        
        While dataReader.Read()
            entity = New sys_CurrencyFactorLog()
            
            If Not IsDBNull(dataReader("CurrencyFactorLogId")) Then 
                entity.CurrencyFactorLogId = CType(dataReader("CurrencyFactorLogId"), Integer)
            End If
            
            If Not IsDBNull(dataReader("CurrencyCode")) Then 
                entity.CurrencyCode = CType(dataReader("CurrencyCode"), String)
            End If
            
            If Not IsDBNull(dataReader("FromDate")) Then 
                entity.FromDate = CType(dataReader("FromDate"), DateTime)
            End If
            
            If Not IsDBNull(dataReader("ToDate")) Then 
                entity.ToDate = CType(dataReader("ToDate"), DateTime)
            End If
            
            If Not IsDBNull(dataReader("depositFactor")) Then 
                entity.depositFactor = CType(dataReader("depositFactor"), Decimal)
            End If
            
            If Not IsDBNull(dataReader("WithdrawlFactor")) Then 
                entity.WithdrawlFactor = CType(dataReader("WithdrawlFactor"), Decimal)
            End If
            
            li.Add(entity)
        End While
        
        Return li
    End Function
    
    ''' <summary>
    ''' Fills each public property of a new sys_CurrencyFactorLog from the column with the same
    ''' name, via reflection. The table needs a column for every property, and each value must be
    ''' assignable to that property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of sys_CurrencyFactorLog)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim sys_currencyfactorlogList As New List(Of sys_CurrencyFactorLog)
        Dim sys_currencyfactorlog1 As New sys_CurrencyFactorLog
        Dim count As Integer
        Dim ObjPropInfoList() As Reflection.PropertyInfo
        Dim dr As DataRow
        ' The property list is read once and reused for every row.
        ObjPropInfoList = sys_currencyfactorlog1.GetType().GetProperties
        For count = 0 To dt.Rows.Count - 1
            dr = dt.Rows(count)
            sys_currencyfactorlog1 = New sys_CurrencyFactorLog
            For Each pi As System.Reflection.PropertyInfo In ObjPropInfoList
            ' A DBNull cell sets the property to Nothing, so nullable properties end up without a
            ' value.
            If dr(pi.Name) Is DBNull.Value Then
                pi.SetValue(sys_currencyfactorlog1, Nothing, Nothing)
            Else
                pi.SetValue(sys_currencyfactorlog1, dr(pi.Name), Nothing)
            End If
            Next
            sys_currencyfactorlogList.Add(sys_currencyfactorlog1)
        Next
        sys_currencyfactorlog1 = Nothing
        ObjPropInfoList = Nothing
        Return sys_currencyfactorlogList
    End Function
    
    ''' <summary>
    ''' Builds one column per public property of the first item's runtime type and one row per list
    ''' item. An empty list returns Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(sys_currencyfactorlogList As List(Of sys_CurrencyFactorLog)) As DataTable
        If sys_currencyfactorlogList.Count = 0 Then Return Nothing
        Dim count As Integer
        Dim ObjPropInfoList() As System.Reflection.PropertyInfo
        ObjPropInfoList = sys_currencyfactorlogList(0).GetType().GetProperties()
        Dim oTable As New DataTable
        For count = 0 To ObjPropInfoList.Length - 1
        
            ' A DataColumn cannot have a Nullable type, so the underlying type is taken from the
            ' type's name. "System.Nullable`1[System.DateTime]" is cut at "[" and stripped of
            ' brackets to "System.DateTime". Type.GetType then loads it, ignoring case and without
            ' throwing.
            If ObjPropInfoList(count).PropertyType.IsGenericType Then
                'Nullable properties have this
                oTable.Columns.Add(New DataColumn(ObjPropInfoList(count).Name, Type.GetType(ObjPropInfoList(count).PropertyType.ToString.Substring( _
                    ObjPropInfoList(count).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                oTable.Columns.Add(New DataColumn(ObjPropInfoList(count).Name, ObjPropInfoList(count).PropertyType))
            End If
        Next
        Dim oRow As DataRow
        For count = 0 To sys_currencyfactorlogList.Count - 1
            oRow = oTable.NewRow()
            Dim item As sys_CurrencyFactorLog = sys_currencyfactorlogList(count)
            For Each pi As System.Reflection.PropertyInfo In ObjPropInfoList
            ' A Nothing property value is stored as DBNull.Value, the way a DataRow represents a
            ' missing value.
            If pi.GetValue(item, Nothing) Is Nothing Then
                oRow(pi.Name) = DBNull.Value
            Else
                oRow(pi.Name) = pi.GetValue(item, Nothing)
            End If
      Next
            oTable.Rows.Add(oRow)
        Next
        oRow = Nothing
        ObjPropInfoList = Nothing
        Return oTable
    End Function

End Class
End Namespace
