Imports System
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access routines for the oss_alm_SubGroupItemAccountHead table, with no instance
    ''' state. Every public overload funnels into one core Insert, Update or Delete method, or into
    ''' Retrieve. Each call opens its own Database object from a connection string name; when that
    ''' name is empty, it falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Class oss_alm_SubGroupItemAccountHeadDalc
    
        #Region "Insert Method"
        ''' <summary>
        ''' The Insert overloads differ only in which of transaction, connection string name and
        ''' output id they supply. Missing ones default to Nothing, String.Empty or a literal 0, so
        ''' these two overloads never report the new id back to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead)
            Insert(oss_alm_subgroupitemaccounthead,Nothing,String.Empty,0)
        End Sub
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead,ByVal connectionStringName As String)
            Insert(oss_alm_subgroupitemaccounthead,Nothing,connectionStringName,0)
        End Sub

        ''' <summary>
        ''' SubGroupItemAccountHeadId is ByRef all the way down to the core Insert, so the caller's
        ''' variable receives the identity value generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead,ByRef SubGroupItemAccountHeadId As Integer)
            Insert(oss_alm_subgroupitemaccounthead,Nothing,String.Empty,SubGroupItemAccountHeadId)
        End Sub
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead,ByVal connectionStringName As String,ByRef SubGroupItemAccountHeadId As Integer)
            Insert(oss_alm_subgroupitemaccounthead,Nothing,connectionStringName,SubGroupItemAccountHeadId)
        End Sub
        ''' <summary>
        ''' With a caller-supplied transaction, the insert runs inside it and the connection is left
        ''' open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction, ByRef SubGroupItemAccountHeadId As Integer)
            Insert(oss_alm_subgroupitemaccounthead,transaction,String.Empty,SubGroupItemAccountHeadId)
        End Sub
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(oss_alm_subgroupitemaccounthead,transaction,connectionStringName,0)
        End Sub
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction)
            Insert(oss_alm_subgroupitemaccounthead,transaction,String.Empty,0)
        End Sub
        ''' <summary>
        ''' Writes all seven non-key columns in one statement and reads back the generated key. The
        ''' key column is never written, so the database must generate it. Entity properties that
        ''' have no value are stored as DBNull.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupItemAccountHeadId As Integer)
            Dim db As Database
            ' An empty or Nothing name selects the default connection from ConfigManager. Any
            ' other name is passed unchanged to DatabaseFactory.CreateDatabase and must exist in
            ' configuration.
            If(String.IsNullOrEmpty(connectionStringName))Then
            db=DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder
            sqlQuery.Append("insert into oss_alm_SubGroupItemAccountHead(")
            sqlQuery.Append("[SubGroupItemId], [AccountHeadId], [Percentage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' Placeholders come from BuildParameterName so that the text uses the provider's
            ' parameter prefix. The same calls are repeated when the parameters are added, so the
            ' names in the SQL and in the parameter collection stay identical.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("SubGroupItemId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")") 
            ' Batching scope_identity after the insert makes the command return the identity
            ' created by this statement in this scope. This is why ExecuteScalar is used rather
            ' than ExecuteNonQuery.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each nullable property maps Nothing to DBNull. Unlike Update, Insert does not treat
            ' MinValue as null, so a property holding Integer.MinValue is inserted as that number.
            if oss_alm_subgroupitemaccounthead.SubGroupItemId.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.int32, oss_alm_subgroupitemaccounthead.SubGroupItemId)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.int32, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.AccountHeadId.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.int32, oss_alm_subgroupitemaccounthead.AccountHeadId)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.int32, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.Percentage.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.decimal, oss_alm_subgroupitemaccounthead.Percentage)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.decimal, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.CreatedBy.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.int32, oss_alm_subgroupitemaccounthead.CreatedBy)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.int32, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.CreatedOn.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.dateTime, oss_alm_subgroupitemaccounthead.CreatedOn)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.dateTime, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.LastModifiedBy.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.int32, oss_alm_subgroupitemaccounthead.LastModifiedBy)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.int32, dbNull.value)
            End If
            if oss_alm_subgroupitemaccounthead.LastModifiedOn.HasValue then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.dateTime, oss_alm_subgroupitemaccounthead.LastModifiedOn)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.dateTime, dbNull.value)
            End If
            Try 
            if transaction Is Nothing Then
             ' scope_identity returns a numeric value rather than an integer, so CInt converts it.
             ' For example, a returned 57 becomes the Integer 57 in the caller's ByRef variable.
             SubGroupItemAccountHeadId = CInt(db.ExecuteScalar(dbCommand))
            else
             SubGroupItemAccountHeadId = CInt(db.ExecuteScalar(dbCommand, transaction))
            end if
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when this method opened it, meaning no
                ' transaction was given. A transaction's connection belongs to the caller and must
                ' stay open until the caller commits or rolls back.
                If transaction Is Nothing Then
                if dbCommand.Connection IsNot Nothing AndAlso  dbCommand.Connection.State = ConnectionState.Open then
                    dbCommand.Connection.Close
                end if
                End If
            End Try
        End Sub
        #End Region
        
        #Region "Update Methods"
        ''' <summary>
        ''' The Update overloads default criteria to Nothing, which means "match by primary key".
        ''' They default transaction to Nothing and the connection name to String.Empty, which means
        ''' the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,Nothing,Nothing,String.Empty)
        End Function
        
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,Nothing,transaction,String.Empty)
        End Function 
        
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,Nothing,transaction,connectionStringName)
        End Function
        
        ''' <summary>
        ''' When criteria is given, it replaces the key match entirely, so one call can change many
        ''' rows. The entity's SubGroupItemAccountHeadId is then ignored.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal criteria As String) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,criteria,Nothing,String.Empty)
        End Function 
        
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,criteria,Nothing,connectionStringName)
        End Function 
        
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(oss_alm_subgroupitemaccounthead,criteria,transaction,String.Empty)
        End Function
        
        ''' <summary>
        ''' Builds a partial update from the entity. Only properties with a value appear in the SET
        ''' list, so Nothing means "leave this column unchanged". Integer.MinValue, Decimal.MinValue
        ''' or DateTime.MinValue mean "set this column to NULL". Returns the number of rows
        ''' affected.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If(String.IsNullOrEmpty(connectionStringName))Then
            db=DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            ' The builder first holds only the SET assignments. This lets the emptiness checks
            ' below tell whether a separator or any assignment exists at all; the "update ... set"
            ' prefix is inserted later.
            Dim sqlQuery As StringBuilder = New StringBuilder
            ' A comma is added before an assignment only when something already precedes it. For
            ' example, with only AccountHeadId and LastModifiedOn set, the list becomes
            ' "AccountHeadId = {p1}, LastModifiedOn = {p2}", with no leading or trailing comma.
            If oss_alm_subgroupitemaccounthead.SubGroupItemId.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SubGroupItemId = {0}", db.BuildParameterName("SubGroupItemId"))
            End If
            If oss_alm_subgroupitemaccounthead.AccountHeadId.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If oss_alm_subgroupitemaccounthead.Percentage.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
            End If
            If oss_alm_subgroupitemaccounthead.CreatedBy.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If oss_alm_subgroupitemaccounthead.CreatedOn.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If oss_alm_subgroupitemaccounthead.LastModifiedBy.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If oss_alm_subgroupitemaccounthead.LastModifiedOn.HasValue = True Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If no property has a value, there is nothing to set. The method returns 0 affected
            ' rows without opening a command, which also avoids producing "set  where", invalid
            ' SQL.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' An empty criteria matches the single row by its key through a parameter. A non-empty
            ' criteria is appended verbatim after "where" as raw SQL text, so the caller must
            ' write it in the table's column names.
            If String.IsNullOrEmpty(criteria) = true Then
            sqlQuery.AppendFormat("  where  SubGroupItemAccountHeadId = {0}", db.BuildParameterName("SubGroupItemAccountHeadId"))
            Else 
            sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' Inserting the prefix at position 0 completes the statement. For example, it reads
            ' "update oss_alm_SubGroupItemAccountHead set AccountHeadId = {p1}  where
            ' SubGroupItemAccountHeadId = {key}".
            sqlQuery.Insert(0, "update oss_alm_SubGroupItemAccountHead set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Parameters are added only for the same properties that produced SET assignments,
            ' keeping placeholders and parameters in step. A MinValue sentinel is sent as DBNull.
            ' For example, CreatedBy = Integer.MinValue clears the column, while CreatedBy =
            ' Nothing leaves it untouched.
            If oss_alm_subgroupitemaccounthead.SubGroupItemId.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.SubGroupItemId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.int32, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.int32, oss_alm_subgroupitemaccounthead.SubGroupItemId)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.AccountHeadId.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.int32, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.int32, oss_alm_subgroupitemaccounthead.AccountHeadId)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.Percentage.HasValue = True Then
                ' Decimal.MinValue plays the same role for Percentage, and DateTime.MinValue below
                ' does so for the two date columns.
                If oss_alm_subgroupitemaccounthead.Percentage.Value = decimal.MinValue Then       
                db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.decimal, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.decimal, oss_alm_subgroupitemaccounthead.Percentage)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.CreatedBy.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.int32, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.int32, oss_alm_subgroupitemaccounthead.CreatedBy)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.CreatedOn.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.CreatedOn.Value = datetime.MinValue Then       
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.dateTime, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.dateTime, oss_alm_subgroupitemaccounthead.CreatedOn)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.LastModifiedBy.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.int32, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.int32, oss_alm_subgroupitemaccounthead.LastModifiedBy)
                End If
            End If
            If oss_alm_subgroupitemaccounthead.LastModifiedOn.HasValue = True Then
                If oss_alm_subgroupitemaccounthead.LastModifiedOn.Value = datetime.MinValue Then       
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.dateTime, DbNull.Value)
                Else 
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.dateTime, oss_alm_subgroupitemaccounthead.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only on the key path, matching the where clause built
            ' above. With criteria, any parameters inside that text are not supplied by this
            ' method.
            If String.IsNullOrEmpty(criteria) = True Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemAccountHeadId"), DbType.Int32, oss_alm_subgroupitemaccounthead.SubGroupItemAccountHeadId)
            End If
            Try 
            if transaction Is Nothing Then
            ' ExecuteNonQuery's result is the row count reported by the database. It is 0 when the
            ' key matches no row, so callers can use it to detect a missing record.
            Return db.ExecuteNonQuery(dbCommand)
            else
            Return db.ExecuteNonQuery(dbCommand, transaction)
            end if
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection opened for this call is closed. A transaction's
                ' connection is left to its owner.
                If transaction Is Nothing Then
                if dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open then
                dbCommand.Connection.Close
                end if
                End If
            End Try
        End Function
        #End Region


        #Region "Delete Methods"
        ''' <summary>
        ''' These overloads delete by the entity's key. Only its SubGroupItemAccountHeadId is read;
        ''' the other properties play no part.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead) As Integer
            Return Delete(oss_alm_subgroupitemaccounthead,Nothing,Nothing,String.Empty)
        End Function
        
        Public Shared Function Delete(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction) As Integer
            Return Delete(oss_alm_subgroupitemaccounthead,Nothing,transaction,String.Empty)
        End Function        
        
        Public Shared Function Delete(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(oss_alm_subgroupitemaccounthead,Nothing,transaction,connectionStringName)
        End Function
        
        ''' <summary>
        ''' The criteria-only overloads pass no entity. Since the entity is read only when criteria
        ''' is empty, these overloads depend on a non-empty criteria string.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing,criteria,Nothing,String.Empty)
        End Function
        
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing,criteria,Nothing,connectionStringName)
        End Function
        
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing,criteria,transaction,String.Empty)
        End Function
        
        ''' <summary>
        ''' Deletes either the one row matching the entity's key or every row matching the raw
        ''' criteria text. It returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If(String.IsNullOrEmpty(connectionStringName))Then
            db=DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If            
            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder
                        sqlQuery.AppendFormat("delete from oss_alm_SubGroupItemAccountHead")
            ' The same criteria-or-key choice as Update. For example, Delete("AccountHeadId = 3")
            ' issues "delete from oss_alm_SubGroupItemAccountHead where AccountHeadId = 3" and may
            ' remove several rows.
            If String.IsNullOrEmpty(criteria) = true Then
            sqlQuery.AppendFormat(" where SubGroupItemAccountHeadId =  {0}", db.BuildParameterName("SubGroupItemAccountHeadId"))
            Else 
            sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' This condition must mirror the one that built the where clause. Otherwise the
            ' placeholder would have no parameter, or an unused parameter would be sent.
            If String.IsNullOrEmpty(criteria) = True Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemAccountHeadId"), DbType.Int32, oss_alm_subgroupitemaccounthead.SubGroupItemAccountHeadId)
            End If
            Try 
            if transaction Is Nothing Then
            Return db.ExecuteNonQuery(dbCommand)
            else
            Return db.ExecuteNonQuery(dbCommand, transaction)
            end if
            Catch ex As Exception
            Throw ex
            Finally
                ' Same rule as the other writers: close the connection only when no caller
                ' transaction owns it.
                If transaction Is Nothing Then
                if dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open then
                dbCommand.Connection.Close
                end if
                End If
        End Try
        End Function
        #End Region

        #Region "Select Methods"
        ''' <summary>
        ''' Reads every column of every matching row and maps the rows to entities through
        ''' BuildList. An empty criteria returns the whole table. This path takes no transaction, so
        ''' it runs on its own connection and cannot see uncommitted changes made through another
        ''' connection's transaction.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroupItemAccountHead)
            Dim sqlQuery As String = "select * from oss_alm_SubGroupItemAccountHead"
            ' The criteria is appended as raw SQL after "where", exactly as in Update and Delete.
            ' For example, "Percentage > 10" yields "select * from oss_alm_SubGroupItemAccountHead
            ' where Percentage > 10".
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery &= " where " & criteria
            End If
            Dim db As Database
            If(String.IsNullOrEmpty(connectionStringName))Then
            db=DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
   
            Try 
            ' The query text is sent as CommandType.Text with no parameters, so all values must
            ' already be inside the criteria string.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                                          
            ' BuildList consumes the whole reader before Return completes, and only then does the
            ' Finally block close the reader.
            Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally 
                ' The reader is closed only if ExecuteReader got as far as creating it and it is
                ' still open. A failure before assignment leaves dataReader as Nothing, and the
                ' check skips it.
                If (Not (dataReader) Is Nothing) AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Both shorthand overloads use the default connection. The parameterless one returns every
        ''' row of the table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of oss_alm_SubGroupItemAccountHead)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroupItemAccountHead)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into a criteria string. For example, 42 becomes
        ''' "SubGroupItemAccountHeadId = 42". It returns the first entity found, or Nothing when no
        ''' row matches rather than throwing.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal subgroupitemaccountheadid As Integer, ByVal connectionStringName As String)As oss_alm_SubGroupItemAccountHead
           Dim oss_alm_subgroupitemaccountheadList As List(Of oss_alm_SubGroupItemAccountHead) = Retrieve(String.Format("SubGroupItemAccountHeadId = {0}",subgroupitemaccountheadid), connectionStringName)
           ' A key lookup normally yields zero or one row, so an empty list is the only "not
           ' found" signal and is turned into Nothing.
           If oss_alm_subgroupitemaccountheadList.Count = 0 Then
            return Nothing
           
           Else
            Return oss_alm_subgroupitemaccountheadList(0)
           
           End If
        End Function
        
         Public Shared Function RetrieveByKey(ByVal subgroupitemaccountheadid As Integer)As oss_alm_SubGroupItemAccountHead
           Return RetrieveByKey(subgroupitemaccountheadid, String.Empty)
        End Function 
        
        ''' <summary>
        ''' Advances the reader row by row, creating a fresh entity for each row. The result has one
        ''' entry per row in reader order, and it is empty when the query returned no rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroupItemAccountHead)
            Dim oss_alm_subgroupitemaccountheadList As List(Of oss_alm_SubGroupItemAccountHead) = New List(Of oss_alm_SubGroupItemAccountHead)
            While dataReader.Read()
                Dim oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead = New oss_alm_SubGroupItemAccountHead
                                  ' Columns are read by name, so the query must return all eight
                                  ' named columns. A DBNull column is skipped, leaving that
                                  ' property at whatever value a new entity starts with.
                                  If Not IsDBNull(dataReader("SubGroupItemAccountHeadId")) Then 
                    oss_alm_subgroupitemaccounthead.SubGroupItemAccountHeadId = CType(dataReader("SubGroupItemAccountHeadId"), Integer)
                End If
                                               If Not IsDBNull(dataReader("SubGroupItemId")) Then 
                    oss_alm_subgroupitemaccounthead.SubGroupItemId = CType(dataReader("SubGroupItemId"), Integer)
                End If
                                               If Not IsDBNull(dataReader("AccountHeadId")) Then 
                    oss_alm_subgroupitemaccounthead.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
                End If
                                               If Not IsDBNull(dataReader("Percentage")) Then 
                    oss_alm_subgroupitemaccounthead.Percentage = CType(dataReader("Percentage"), Decimal)
                End If
                                               If Not IsDBNull(dataReader("CreatedBy")) Then 
                    oss_alm_subgroupitemaccounthead.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                                               If Not IsDBNull(dataReader("CreatedOn")) Then 
                    oss_alm_subgroupitemaccounthead.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                                               If Not IsDBNull(dataReader("LastModifiedBy")) Then 
                    oss_alm_subgroupitemaccounthead.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                                               If Not IsDBNull(dataReader("LastModifiedOn")) Then 
                    oss_alm_subgroupitemaccounthead.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                                
            oss_alm_subgroupitemaccountheadList.Add(oss_alm_subgroupitemaccounthead)                
            End While
            Return oss_alm_subgroupitemaccountheadList
        End Function
        #End Region
        
        #Region "ToList/ToTable Method"
        ''' <summary>
        ''' Copies each DataRow into a new entity by matching column names to property names through
        ''' reflection. Every property therefore needs a same-named column in the table, and each
        ''' value must already be of the property's type, since SetValue does no conversion.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_SubGroupItemAccountHead)
            ' An empty table yields Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If(dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim oss_alm_subgroupitemaccountheadList As List(Of oss_alm_SubGroupItemAccountHead) = New List(Of oss_alm_SubGroupItemAccountHead)             
            ' This first instance exists only to obtain the property list once. A new instance is
            ' created for every row inside the loop.
            Dim t As oss_alm_SubGroupItemAccountHead = new  oss_alm_SubGroupItemAccountHead()
            Dim props As System.Reflection.PropertyInfo() = t.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1            
                Dim dr As DataRow = dt.Rows(i)
                t = new  oss_alm_SubGroupItemAccountHead()
                
                For Each pi As System.Reflection.PropertyInfo In props
                    ' DBNull in a column becomes Nothing on the property. Any other value is
                    ' assigned as is.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(t, Nothing, Nothing)
                    Else
                        pi.SetValue(t, dr(pi.Name), Nothing)
                    End If
                Next
                oss_alm_subgroupitemaccountheadList.Add(t)
            Next
            t = Nothing
            props = Nothing
            Return oss_alm_subgroupitemaccountheadList
        End Function
        
        ''' <summary>
        ''' Does the reverse of ToListOfObjects: one column per property and one row per entity. An
        ''' empty list yields Nothing rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal oss_alm_subgroupitemaccountheadList As List(Of oss_alm_SubGroupItemAccountHead)) As DataTable
            If (oss_alm_subgroupitemaccountheadList.Count = 0) Then
                return Nothing
            End If
            ' Column layout is taken from the runtime type of the first element and reused for
            ' every element, so all elements are expected to share those properties.
            Dim props As System.Reflection.PropertyInfo() = oss_alm_subgroupitemaccountheadList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable
            For i As Integer = 0 To props.Length - 1
                Dim prop As System.Reflection.PropertyInfo = props(i)
                ' A DataColumn cannot be typed as Nullable(Of T), so the type argument is
                ' extracted from the type's name. For example, "System.Nullable`1[System.Int32]"
                ' is cut at "[" to "[System.Int32]", the brackets are removed to give
                ' "System.Int32", and Type.GetType resolves it without throwing and ignoring case.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else                
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next
            Dim dr As DataRow
            For i As Integer = 0 To oss_alm_subgroupitemaccountheadList.Count - 1
                Dim oss_alm_subgroupitemaccounthead As oss_alm_SubGroupItemAccountHead = oss_alm_subgroupitemaccountheadList(i)                
                dr = dt.NewRow()
                For Each prop As System.Reflection.PropertyInfo In props
                    ' A property holding Nothing is stored as DBNull, because DataRow columns
                    ' cannot hold Nothing. This includes nullable properties without a value.
                    If prop.GetValue(oss_alm_subgroupitemaccounthead,Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(oss_alm_subgroupitemaccounthead,Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            Return dt
        End Function
        #End Region        
    End Class
End Namespace
