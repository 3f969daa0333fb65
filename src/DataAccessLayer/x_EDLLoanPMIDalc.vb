' Provides create, read, update and delete access to the x_EDLLoanPMI table for x_EDLLoanPMI
' entities, plus conversion between entity lists and DataTables. Each short overload fills in
' defaults and delegates to one full overload per operation. That overload picks a Database from
' the given connection string name or the configured default, builds parameterized SQL text, and
' runs it either on its own connection or inside a caller-supplied DbTransaction. Retrieve feeds a
' data reader into BuildList, and RetrieveByKey reuses Retrieve with a key criterion. Caller
' criteria strings are appended as written after "where".
Option Strict On

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
    ''' <summary>
    ''' Holds no state: every member is Shared, so each call creates its own Database object and
    ''' command, and calls do not depend on one another.
    ''' </summary>
    Public Class x_EDLLoanPMIDalc
    
    
#Region "Public Methods"
    
#Region "Insert Method"    
        ''' <summary>
        ''' Inserts on a new connection using the default connection string; the literal Nothing
        ''' passed for the ByRef key only binds to a temporary, so the generated key is not
        ''' returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI)
            Insert(x_edlloanpmi, Nothing, String.Empty, Nothing)
        End Sub
        
                
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal connectionStringName As String)
            Insert(x_edlloanpmi, Nothing, connectionStringName, Nothing)
        End Sub
        
                
        ''' <summary>
        ''' The generated key comes back through EDLLoanPMIId once the insert has run.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByRef EDLLoanPMIId As Integer)
            Insert(x_edlloanpmi, Nothing, String.Empty, EDLLoanPMIId)
        End Sub
        
                
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal connectionStringName As String, ByRef EDLLoanPMIId As Integer)
            Insert(x_edlloanpmi, Nothing, connectionStringName, EDLLoanPMIId)
        End Sub
        
                
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction, ByRef EDLLoanPMIId As Integer)
            Insert(x_edlloanpmi, transaction, String.Empty, EDLLoanPMIId)
        End Sub
        
                
        ''' <summary>
        ''' When a transaction is passed, the insert runs inside it and the connection stays open so
        ''' the caller can commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_edlloanpmi, transaction, connectionStringName, Nothing)
        End Sub
        
                
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction)
            Insert(x_edlloanpmi, transaction, String.Empty, Nothing)
        End Sub
        
                
        ''' <summary>
        ''' Builds one parameterized INSERT for the six non-key columns, followed by a SELECT of the
        ''' new identity. It then runs both through ExecuteScalar so that a single round trip yields
        ''' the generated EDLLoanPMIId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EDLLoanPMIId As Integer)
            
            Dim db As Database
            ' An empty or Nothing name falls back to the connection string name held by
            ' ConfigManager, so every overload without a name uses the application default.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder
            Dim paramValue As Object
            
            sqlQuery = new StringBuilder         
                        
            sqlQuery.Append("insert into x_EDLLoanPMI(")
            
            
            ' EDLLoanPMIId is left out of the column list because the database generates it; the
            ' value is read back by the trailing select.
            sqlQuery.Append("[EDLLoanId], [PMIId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
                    
            ' Placeholder names come from BuildParameterName, so they match the provider's prefix.
            ' With SQL Server the text becomes "insert into x_EDLLoanPMI([EDLLoanId], ...) values(
            ' @EDLLoanId,@PMIId,@CreatedBy,@CreatedOn,@LastModifiedBy,@LastModifiedOn) select
            ' scope_identity()".
            sqlQuery.AppendFormat("{0}",db.BuildParameterName("EDLLoanId"))
            sqlQuery.AppendFormat(",{0}",db.BuildParameterName("PMIId"))
            sqlQuery.AppendFormat(",{0}",db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(",{0}",db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(",{0}",db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(",{0}",db.BuildParameterName("LastModifiedOn"))
            
            sqlQuery.Append(")")
            
            ' SQL Server's scope_identity returns the identity created by this statement's own
            ' scope, so identities made by triggers on the table do not replace it.
            sqlQuery.Append(" select scope_identity()")
            
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
    
            ' A property without a value is sent as DBNull.Value so the column is stored as SQL
            ' NULL. The parameters are added in the same order and under the same names as the
            ' placeholders built above.
            If(x_edlloanpmi.EDLLoanId.HasValue) Then
                paramValue = x_edlloanpmi.EDLLoanId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, paramValue)
            If(x_edlloanpmi.PMIId.HasValue) Then
                paramValue = x_edlloanpmi.PMIId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, paramValue)
            If(x_edlloanpmi.CreatedBy.HasValue) Then
                paramValue = x_edlloanpmi.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            ' For dates, DateTime.MinValue counts as no value and is also stored as NULL. The
            ' integer columns have no such sentinel here, so Integer.MinValue would be inserted as
            ' written.
            If(x_edlloanpmi.CreatedOn.HasValue AndAlso x_edlloanpmi.CreatedOn.Value <> DateTime.MinValue) Then
                paramValue = x_edlloanpmi.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If(x_edlloanpmi.LastModifiedBy.HasValue) Then
                paramValue = x_edlloanpmi.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If(x_edlloanpmi.LastModifiedOn.HasValue AndAlso x_edlloanpmi.LastModifiedOn.Value <> DateTime.MinValue) Then
                paramValue = x_edlloanpmi.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
            
            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a numeric value, which CType narrows to Integer. If
                    ' the insert fails, the exception propagates and EDLLoanPMIId keeps whatever
                    ' value it had.
                    EDLLoanPMIId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    EDLLoanPMIId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
                
                
            Catch ex As Exception
                Throw ex
            Finally
                'Close the connection if there is no open transaction
                If transaction Is Nothing Then
                    ' A transaction's connection belongs to the caller and must stay open until it
                    ' commits or rolls back, so only a command run without one is closed here.
                    ' Connection is checked for Nothing in case the command never got one.
                    If Not (dbCommand.Connection Is Nothing) Then
                        If ConnectionState.Open = dbCommand.Connection.State Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
                
        End Sub
       
    
#End Region

    
    ' Uses all the properties of the entity.
    
#Region "Update Method"
        ''' <summary>
        ''' Updates the row whose EDLLoanPMIId equals the entity's key, on a new connection using
        ''' the default connection string.
        ''' </summary>
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI) As Integer
            Update = Update(x_edlloanpmi, Nothing, Nothing, String.Empty)
        End Function
        
                    
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_edlloanpmi, Nothing, transaction, String.Empty)
        End Function
        
                    
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(x_edlloanpmi, Nothing, transaction, connectionStringName)
        End Function
        
                    
        ''' <summary>
        ''' When criteria are given, every row they match receives the same SET values, and the
        ''' entity's EDLLoanPMIId is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal criteria As String) As Integer
            Update = Update(x_edlloanpmi, criteria, Nothing, String.Empty)
        End Function
        
                    
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal criteria As String, ByVal connectionStringName As String) As Integer    
            Update = Update(x_edlloanpmi, criteria, Nothing, connectionStringName)
        End Function
        
                    
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_edlloanpmi, criteria, transaction, String.Empty)
        End Function
        
                    
        ''' <summary>
        ''' Only properties that have a value appear in the SET list; Nothing leaves that column as
        ''' it is. Returns the number of rows affected, which is 0 when nothing matched or
        ''' no non-key property has a value (then no statement is sent).
        ''' </summary>
        Public Shared Function Update(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                    
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder                   
                             
            ' The SET list is built on its own first; the "update ... set" prefix is inserted at
            ' position 0 only after the emptiness check and the WHERE clause.
            sqlQuery = new StringBuilder
            
            ' IsNot Nothing on a Nullable tests HasValue, so a column joins the SET list only when
            ' its property has a value. The comma goes before every item except the first, judged
            ' by whether the builder is still empty.
            If x_edlloanpmi.EDLLoanId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EDLLoanId = {0}", db.BuildParameterName("EDLLoanId"))
            End If
            If x_edlloanpmi.PMIId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("PMIId = {0}", db.BuildParameterName("PMIId"))
            End If
            If x_edlloanpmi.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_edlloanpmi.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_edlloanpmi.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_edlloanpmi.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                        sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            
            ' This runs before the WHERE clause and prefix are added, so an empty builder means no
            ' property had a value; the method then returns without contacting the database.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            'Add primary key to where condition
            If String.IsNullOrEmpty(criteria) Then
                ' Example: with only EDLLoanId = 5 and LastModifiedBy = 7 set, the final text is
                ' "update x_EDLLoanPMI set EDLLoanId = @EDLLoanId, LastModifiedBy =
                ' @LastModifiedBy  where  EDLLoanPMIId = @EDLLoanPMIId".
                sqlQuery.AppendFormat("  where  EDLLoanPMIId = {0}", db.BuildParameterName("EDLLoanPMIId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            
            'Prepend the update clause to the statement
            sqlQuery.Insert(0, "update x_EDLLoanPMI set ")
                
            ' The command is created only after the whole statement text, prefix included, is
            ' complete.
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
                
            ' Because Nothing already means "leave unchanged", Integer.MinValue (or
            ' DateTime.MinValue for dates) is how a caller asks for SQL NULL. For example, PMIId =
            ' Integer.MinValue produces "PMIId = @PMIId" with a DBNull parameter. Parameters are
            ' added under the same conditions as the SET items, so every placeholder gets a value.
            If x_edlloanpmi.EDLLoanId IsNot Nothing Then
                        If x_edlloanpmi.EDLLoanId.Value = Integer.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, x_edlloanpmi.EDLLoanId)
                        End If
            End If
            If x_edlloanpmi.PMIId IsNot Nothing Then
                        If x_edlloanpmi.PMIId.Value = Integer.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, x_edlloanpmi.PMIId)
                        End If
            End If
            If x_edlloanpmi.CreatedBy IsNot Nothing Then
                        If x_edlloanpmi.CreatedBy.Value = Integer.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloanpmi.CreatedBy)
                        End If
            End If
            If x_edlloanpmi.CreatedOn IsNot Nothing Then
                        If x_edlloanpmi.CreatedOn.Value = DateTime.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloanpmi.CreatedOn)
                        End If
            End If
            If x_edlloanpmi.LastModifiedBy IsNot Nothing Then
                        If x_edlloanpmi.LastModifiedBy.Value = Integer.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloanpmi.LastModifiedBy)
                        End If
            End If
            If x_edlloanpmi.LastModifiedOn IsNot Nothing Then
                        If x_edlloanpmi.LastModifiedOn.Value = DateTime.MinValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                        Else
                            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloanpmi.LastModifiedOn)
                        End If
            End If
            
            'Add primary key to parameters
                
            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is added only when the WHERE clause uses it; caller criteria
                ' carry their own values, so no extra parameter is bound.
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanPMIId"), DbType.Int32, x_edlloanpmi.EDLLoanPMIId)
            End If
                
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected row count: 0 when the key matches
                    ' nothing, and possibly more than 1 when criteria match several rows.
                    Update = db.ExecuteNonQuery(dbCommand)
                Else
                    Update = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                
            Catch ex As Exception
                Throw ex
            Finally
                'Close the connection if there is no open transaction
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) Then
                        If ConnectionState.Open = dbCommand.Connection.State Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try            
        End Function
        
#End Region
    
    
#Region "Delete Method"
         
        ''' <summary>
        ''' Deletes the row whose EDLLoanPMIId equals the entity's key, on a new connection using
        ''' the default connection string.
        ''' </summary>
        Public Shared Function Delete(ByVal x_edlloanpmi As x_EDLLoanPMI) As Integer
            Delete = Delete(x_edlloanpmi, Nothing, Nothing, String.Empty)
        End Function
        
                     
        Public Shared Function Delete(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(x_edlloanpmi, Nothing, transaction, String.Empty)
        End Function
        
                     
        Public Shared Function Delete(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(x_edlloanpmi, Nothing, transaction, connectionStringName)
        End Function
        
                     
        ''' <summary>
        ''' Deletes every row matching criteria without needing an entity. The criteria must not be
        ''' empty, because an empty value falls through to the key path, which reads the key from
        ''' the Nothing entity passed here.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        
                     
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        
                     
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        
                     
        ''' <summary>
        ''' Builds a "delete from x_EDLLoanPMI" statement whose WHERE clause is either the key
        ''' parameter or the caller's criteria. It runs the statement on its own connection or the
        ''' given transaction and returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal x_edlloanpmi As x_EDLLoanPMI, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder
                
                       
            sqlQuery = new StringBuilder
            
            sqlQuery.AppendFormat("delete from x_EDLLoanPMI")
            
            
            If String.IsNullOrEmpty(criteria) Then      
                ' Example: with no criteria and an entity key of 12, the text is "delete from
                ' x_EDLLoanPMI where EDLLoanPMIId =  @EDLLoanPMIId", and 12 is bound below.
                sqlQuery.AppendFormat(" where EDLLoanPMIId =  {0}", db.BuildParameterName("EDLLoanPMIId"))
            Else                
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)        
                            
            If String.IsNullOrEmpty(criteria) Then
            
                    ' On this path the entity must not be Nothing, since its key supplies the only
                    ' parameter.
                    db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanPMIId"), DbType.Int32, x_edlloanpmi.EDLLoanPMIId)
                        
            End If
            
            Try 
                If transaction Is Nothing Then
                    ' Returns 0 when no row matched, which is not treated as an error.
                    Delete = db.ExecuteNonQuery(dbCommand)
                Else
                    Delete = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                        
            Catch ex As Exception
                Throw ex
            Finally
                'Close the connection if there is no open transaction
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) Then
                        If ConnectionState.Open = dbCommand.Connection.State Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
    
#End Region


#Region "Retrieve Methods"
        
        ''' <summary>
        ''' Runs "select *" with optional criteria and turns every row into an entity through
        ''' BuildList. Empty criteria return the whole table, and no matching rows give an empty
        ''' list rather than Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EDLLoanPMI)      
            
            Dim sqlQuery As String
            Dim db As Database
            Dim dataReader As IDataReader = Nothing
            
            sqlQuery = "select * from x_EDLLoanPMI" 
            
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = String.Concat(sqlQuery, " where ", criteria)
            End If
            
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            
            Try
                ' No transaction overload exists for reads, so the query always runs on a
                ' connection obtained by the Database object.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' The Finally block still runs after this Return, so the reader is closed once
                ' BuildList has consumed it, even if BuildList throws.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' dataReader stays Nothing when ExecuteReader itself fails, so there is nothing to
                ' close in that case.
                If Not (dataReader Is Nothing) Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
            
        End Function
        
        
        
        ''' <summary>
        ''' Returns every row in the table, using the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_EDLLoanPMI)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function
        
             
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EDLLoanPMI)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

#End Region


#Region "RetrieveByKey Methods"    
    
        ''' <summary>
        ''' The integer key is formatted into the criteria; for example, 42 produces "select * from
        ''' x_EDLLoanPMI where EDLLoanPMIId = 42".
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal edlloanpmiid As Integer, ByVal connectionStringName As String) As x_EDLLoanPMI
            Dim _x_edlloanpmiList As List(Of x_EDLLoanPMI) = Retrieve(String.Format("EDLLoanPMIId = {0}",edlloanpmiid), connectionStringName)
            
            ' Nothing signals that no row has this key. If several rows match, only the first one
            ' read is returned.
            If _x_edlloanpmiList.Count = 0 Then
                Return Nothing
            End If
                
            Return _x_edlloanpmiList(0)
        End Function
                        
              
        Public Shared Function RetrieveByKey(ByVal edlloanpmiid As Integer) As x_EDLLoanPMI
            Return RetrieveByKey(edlloanpmiid, String.Empty)
        End Function
    
    
#End Region

    
#End Region

#Region "Public Transforer Methods"

    ''' <summary>
    ''' Reads the reader forward to its end, creating one new entity per row. Columns are looked up
    ''' by name, so the result set must contain all seven columns or the lookup throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_EDLLoanPMI)
            
            Dim _x_edlloanpmilist As New List(Of x_EDLLoanPMI)
            
            Dim _x_edlloanpmi As x_EDLLoanPMI
            
            While dataReader.Read()                
                _x_edlloanpmi = New x_EDLLoanPMI
                
                ' A NULL column is skipped and leaves the property at Nothing from the new entity.
                ' Otherwise the boxed value is converted to the matching Nullable type.
                If Not IsDBNull(dataReader.Item("EDLLoanPMIId")) Then _x_edlloanpmi.EDLLoanPMIId = CType(dataReader.Item("EDLLoanPMIId"), System.Nullable(Of Integer))
                If Not IsDBNull(dataReader.Item("EDLLoanId")) Then _x_edlloanpmi.EDLLoanId = CType(dataReader.Item("EDLLoanId"), System.Nullable(Of Integer))
                If Not IsDBNull(dataReader.Item("PMIId")) Then _x_edlloanpmi.PMIId = CType(dataReader.Item("PMIId"), System.Nullable(Of Integer))
                If Not IsDBNull(dataReader.Item("CreatedBy")) Then _x_edlloanpmi.CreatedBy = CType(dataReader.Item("CreatedBy"), System.Nullable(Of Integer))
                If Not IsDBNull(dataReader.Item("CreatedOn")) Then _x_edlloanpmi.CreatedOn = CType(dataReader.Item("CreatedOn"), System.Nullable(Of DateTime))
                If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then _x_edlloanpmi.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), System.Nullable(Of Integer))
                If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then _x_edlloanpmi.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), System.Nullable(Of DateTime))
                _x_edlloanpmilist.Add(_x_edlloanpmi)
            End While
            
            Return _x_edlloanpmilist
            
    End Function
    

    ''' <summary>
    ''' Maps each DataRow to an entity through reflection, matching every public property to a
    ''' column of the same name.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EDLLoanPMI)
            
            ' A table with no rows gives Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing            
            Dim _x_edlloanpmilist As New List(Of x_EDLLoanPMI)           
            Dim row As DataRow
            Dim _x_edlloanpmi As New x_EDLLoanPMI()       
            ' The property array is read once from a spare instance and reused for every row,
            ' since all entities share the same type.
            Dim propertyInfo As PropertyInfo() = _x_edlloanpmi.[GetType]().GetProperties()
                
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                _x_edlloanpmi = New x_EDLLoanPMI()
            
            ' Every public property the entity type exposes, including any inherited from
            ' AdEntity, needs a column of that name in dt, or row(name) throws. Each value must
            ' also be assignable to the property's type.
            For Each _propertyInfo As PropertyInfo In propertyInfo
                ' DBNull is mapped to Nothing, because SetValue cannot store DBNull into a
                ' Nullable property.
                If row(_propertyInfo.Name) Is DBNull.Value Then
                    _propertyInfo.SetValue(_x_edlloanpmi, Nothing, Nothing)
                Else
                    _propertyInfo.SetValue(_x_edlloanpmi, row(_propertyInfo.Name), Nothing)
                End If
            Next
            
            _x_edlloanpmilist.Add(_x_edlloanpmi)
            
            Next
            
            _x_edlloanpmi = Nothing
            propertyInfo = Nothing            
            Return _x_edlloanpmilist
            
        End Function
    
        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type and one
        ''' row per item. An empty list gives Nothing, and the list itself must not be Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_edlloanpmiList As List(Of x_EDLLoanPMI)) As DataTable      
            
            If x_edlloanpmiList.Count = 0 Then Return Nothing
            
            Dim propertyInfo As PropertyInfo() = x_edlloanpmiList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            For i As Integer = 0 To propertyInfo.Length - 1               
                ' DataColumn does not accept System.Nullable types, so the underlying type is
                ' taken from the type name. For example, "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]" after Substring and "System.Int32" once the brackets are
                ' removed; that name is then resolved with GetType, which neither throws nor minds
                ' case.
                If propertyInfo(i).PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, System.Type.GetType(propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
            Next
                
            ' Rows are appended in list order, with values copied property by property into the
            ' columns created above.
            For i As Integer = 0 To x_edlloanpmiList.Count - 1            
                Dim _x_edlloanpmi As x_EDLLoanPMI = x_edlloanpmiList(i)
                dr = dt.NewRow()
                For j As Integer = 0 To propertyInfo.Length - 1                    
                    ' A property that is Nothing, including a Nullable without a value, is written
                    ' as DBNull.Value, the DataTable's marker for a missing value.
                    If propertyInfo(j).GetValue(_x_edlloanpmi,Nothing) Is Nothing Then
                        dr(propertyInfo(j).Name) = DBNull.Value
                    Else
                        dr(propertyInfo(j).Name) = propertyInfo(j).GetValue(_x_edlloanpmi,Nothing)
                    End If
                Next              
                dt.Rows.Add(dr)                
            Next
                
            dr = Nothing
            propertyInfo = Nothing
            Return dt
                
        End Function
    
    
#End Region


    End Class
    
End Namespace
