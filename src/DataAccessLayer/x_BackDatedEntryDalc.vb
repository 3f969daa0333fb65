Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access class for the x_BackDatedEntry table. Each public overload forwards to
    ''' one full method that builds SQL text with provider-specific parameter names. An empty
    ''' connection string name means the name from ConfigManager is used. A Nothing transaction
    ''' means the command runs on its own connection rather than on the caller's.
    ''' </summary>
    Public Class x_BackDatedEntryDalc

        ''' <summary>
        ''' Every Insert overload forwards to the four-argument Insert. Overloads without a ByRef id
        ''' pass a local variable, so the generated identity is computed but thrown away. Overloads
        ''' without a connection name pass String.Empty, which selects the configured default.
        ''' </summary>
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry)   
            Dim BackDatedEntryId as Integer = 0
            Insert(x_backdatedentry, nothing, string.Empty, BackDatedEntryId)
        End Sub 
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, connectionStringName as String)   
            Dim BackDatedEntryId as Integer = 0
            Insert(x_backdatedentry, nothing, connectionStringName, BackDatedEntryId)
        End Sub 
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, byRef BackDatedEntryId as Integer)   
            Insert(x_backdatedentry, nothing, string.Empty, BackDatedEntryId)
        End Sub 
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, connectionStringName as String, byRef BackDatedEntryId as Integer)   
            Insert(x_backdatedentry, nothing, connectionStringName, BackDatedEntryId)
        End Sub 
        ''' <summary>
        ''' With a transaction, the command joins the caller's connection and transaction, and the
        ''' new id is written back through the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction, byRef BackDatedEntryId as Integer)   
            Insert(x_backdatedentry, transaction, string.Empty, BackDatedEntryId)
        End Sub
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction, connectionStringName as String)   
             Dim BackDatedEntryId as Integer = 0
            Insert(x_backdatedentry, transaction, connectionStringName, BackDatedEntryId)
        End Sub
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction)   
             Dim BackDatedEntryId as Integer = 0
            Insert(x_backdatedentry, transaction, string.Empty, BackDatedEntryId)
        End Sub
        ''' <summary>
        ''' Writes all eleven data columns, leaving BackDatedEntryId to the database, and returns
        ''' the identity value that scope_identity() yields through the ByRef BackDatedEntryId.
        ''' Properties without a value become NULL, so no column is left out of the statement.
        ''' </summary>
        Public Shared Sub Insert(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction, connectionStringName as String, byRef BackDatedEntryId as Integer)        
            
            Dim db as Database
            ' The same connection-name rule appears in every full method: Nothing or "" falls back
            ' to ConfigManager.ConnectionStringName, and any other value must name a configured
            ' connection string for DatabaseFactory.
            If String.IsNullOrEmpty(connectionStringName) Then 
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else 
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand = Nothing
            Dim value as Object
            Dim sqlInsertCommand as StringBuilder= new StringBuilder()
            ' The column list and the values list below are positional, so the two must stay in
            ' exactly the same order. Adding a column means adding it here, adding a placeholder
            ' below, and adding a matching AddInParameter call.
            sqlInsertCommand.Append("insert into x_BackDatedEntry(")
            sqlInsertCommand.Append("[TransactionDate], [AccountHeadId], [Amount], [TransactionType], [TransactionDescriptionId], [Remarks], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlInsertCommand.Append(") values( ")
                ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "@"),
                ' so the placeholders in the text match the names given to AddInParameter later.
                sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("TransactionDate"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Amount"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDescriptionId"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
                sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlInsertCommand.Append(")")
            ' Appending "select scope_identity()" to the same batch returns the identity created
            ' by this insert's scope, so triggers inserting elsewhere do not change the id that
            ' ExecuteScalar reads back.
            sqlInsertCommand.Append(" select scope_identity()")
            
            
            ' The command is created from the finished text before any parameters are added. Each
            ' placeholder built above must get exactly one parameter below, or execution fails for
            ' the missing name.
            dbCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())
            
            ' DateTime.MinValue counts as "no date": a TransactionDate of either Nothing or
            ' DateTime.MinValue is sent as DBNull, so the row stores NULL rather than year 1.
            if x_backdatedentry.TransactionDate .HasValue AndAlso x_backdatedentry.TransactionDate.Value <> DateTime.MinValue Then
                value = x_backdatedentry.TransactionDate 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, value)

            ' For integer and decimal columns, HasValue alone decides between the value and NULL.
            ' Unlike Update, Insert does not treat Integer.MinValue or Decimal.MinValue as a
            ' request for NULL.
            if x_backdatedentry.AccountHeadId .HasValue Then
                value = x_backdatedentry.AccountHeadId 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

            if x_backdatedentry.Amount .HasValue Then
                value = x_backdatedentry.Amount 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, value)

            if x_backdatedentry.TransactionType .HasValue Then
                value = x_backdatedentry.TransactionType 
            Else
                value = System.DBNull.Value
            End If
            ' TransactionType is a Nullable Boolean sent as DbType.Boolean, so the column gets
            ' True, False or NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Boolean, value)

            if x_backdatedentry.TransactionDescriptionId .HasValue Then
                value = x_backdatedentry.TransactionDescriptionId 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, value)

            ' Only a Nothing Remarks becomes NULL. An empty string is stored as an empty string.
            if Not x_backdatedentry.Remarks  Is Nothing Then
                value = x_backdatedentry.Remarks 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, value)

            if x_backdatedentry.PassedBy .HasValue Then
                value = x_backdatedentry.PassedBy 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, value)

            if x_backdatedentry.CreatedBy .HasValue Then
                value = x_backdatedentry.CreatedBy 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            ' CreatedOn and LastModifiedOn follow the same MinValue-as-NULL rule as
            ' TransactionDate.
            if x_backdatedentry.CreatedOn .HasValue AndAlso x_backdatedentry.CreatedOn.Value <> DateTime.MinValue Then
                value = x_backdatedentry.CreatedOn 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            if x_backdatedentry.LastModifiedBy .HasValue Then
                value = x_backdatedentry.LastModifiedBy 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            if x_backdatedentry.LastModifiedOn .HasValue AndAlso x_backdatedentry.LastModifiedOn.Value <> DateTime.MinValue Then
                value = x_backdatedentry.LastModifiedOn 
            Else
                value = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            
            ' Without a transaction, the Database object opens and closes its own connection for
            ' the call. With one, the command runs on the transaction's connection. CInt converts
            ' the decimal that scope_identity() returns.
            Try
                If transaction Is Nothing Then
			    BackDatedEntryId = CInt(db.ExecuteScalar(dbCommand))
                Else
						BackDatedEntryId = CInt(db.ExecuteScalar(dbCommand,transaction))
						End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied, so a caller's
                ' transaction keeps its connection open for later commands.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub
        
        ''' <summary>
        ''' Every Update overload forwards to the four-argument Update. Overloads without a criteria
        ''' argument pass Nothing, which makes the statement match on the entity's BackDatedEntryId.
        ''' </summary>
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry) As Integer
            Return Update(x_backdatedentry, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, transaction as DbTransaction) As Integer
            Return Update(x_backdatedentry, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, transaction as DbTransaction, connectionStringName as String) As Integer
            Return Update(x_backdatedentry, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The criteria string becomes the WHERE clause as given, so it can update many rows with
        ''' the same SET values.
        ''' </summary>
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, criteria as String) As Integer
            Return Update(x_backdatedentry, criteria, Nothing, String.Empty)	
        End Function
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, criteria as String, connectionStringName as String) As Integer
            Return Update(x_backdatedentry, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, criteria as String, transaction as DbTransaction) As Integer
            Return Update(x_backdatedentry, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Builds a partial UPDATE in which only properties holding a value appear in the SET list,
        ''' and returns the number of affected rows. A property left as Nothing leaves its column
        ''' untouched. To write NULL, the caller sets the MinValue sentinel of the property's type
        ''' instead.
        ''' </summary>
        Public Shared Function Update(x_backdatedentry As x_BackDatedEntry, criteria as string, transaction as DbTransaction, connectionStringName as String) As Integer
            
            Dim db as Database
            If String.IsNullOrEmpty(connectionStringName) Then 
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else 
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand = Nothing
            Dim sqlQuery as StringBuilder = new StringBuilder()
            
            If x_backdatedentry.TransactionDate .HasValue Then
                ' A separator goes in only when something is already in the builder. For example,
                ' if only Amount and Remarks are set, the SET list reads "Amount = @Amount,
                ' Remarks = @Remarks" with no leading comma.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
        
            If x_backdatedentry.AccountHeadId .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
        
            If x_backdatedentry.Amount .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If
        
            If x_backdatedentry.TransactionType .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
            End If
        
            If x_backdatedentry.TransactionDescriptionId .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
            End If
        
            ' Remarks is tested for Nothing rather than HasValue because it is a String and not a
            ' Nullable type.
            If Not x_backdatedentry.Remarks  Is Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
        
            If x_backdatedentry.PassedBy .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
        
            If x_backdatedentry.CreatedBy .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
        
            If x_backdatedentry.CreatedOn .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
        
            If x_backdatedentry.LastModifiedBy .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
        
            If x_backdatedentry.LastModifiedOn .HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
        
            ' If no property is set, the method returns 0 without opening a connection, so callers
            ' cannot tell this case apart from an update that matched no rows.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' An empty criteria matches on the entity's own BackDatedEntryId. A non-empty criteria
            ' replaces that match completely, and the entity's key is then ignored.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  BackDatedEntryId = {0}", db.BuildParameterName("BackDatedEntryId"))
            Else
                ' The criteria is appended as raw SQL text. No parameters are added for it, so it
                ' must carry its own literal values.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            
             ' The "update ... set" prefix is inserted only after the SET list is built, which
             ' lets the emptiness check above look at the SET list alone.
             sqlQuery.Insert(0, "update x_BackDatedEntry set ")
            
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            
            ' The parameter conditions here must mirror the SET-list conditions above one for one,
            ' because a placeholder without a parameter, or a parameter without a placeholder,
            ' breaks the command.
            If x_backdatedentry.TransactionDate .HasValue Then
                ' The DateTime.MinValue sentinel turns into DBNull. Setting TransactionDate to
                ' DateTime.MinValue therefore produces "TransactionDate = @TransactionDate" bound
                ' to NULL, which clears the column.
                If x_backdatedentry.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_backdatedentry.TransactionDate )
                End If
            End If
        
            If x_backdatedentry.AccountHeadId .HasValue Then
                ' For integer columns the sentinel is Integer.MinValue: AccountHeadId =
                ' -2147483648 writes NULL, and any other value is written as is.
                If x_backdatedentry.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_backdatedentry.AccountHeadId )
                End If
            End If
        
            If x_backdatedentry.Amount .HasValue Then
                ' Amount uses Decimal.MinValue as its clear-to-NULL sentinel.
                If x_backdatedentry.Amount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_backdatedentry.Amount )
                End If
            End If
        
            ' TransactionType has no sentinel, so an update can set it to True or False but can
            ' never clear it to NULL.
            If x_backdatedentry.TransactionType .HasValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Boolean, x_backdatedentry.TransactionType )
            End If
        
            If x_backdatedentry.TransactionDescriptionId .HasValue Then
                If x_backdatedentry.TransactionDescriptionId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_backdatedentry.TransactionDescriptionId )
                End If
            End If
        
            ' Remarks has no sentinel either: any non-Nothing string, including an empty one, is
            ' written as given.
            If Not x_backdatedentry.Remarks  Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_backdatedentry.Remarks )
            End If
        
            If x_backdatedentry.PassedBy .HasValue Then
                If x_backdatedentry.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_backdatedentry.PassedBy )
                End If
            End If
        
            If x_backdatedentry.CreatedBy .HasValue Then
                If x_backdatedentry.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_backdatedentry.CreatedBy )
                End If
            End If
        
            If x_backdatedentry.CreatedOn .HasValue Then
                If x_backdatedentry.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_backdatedentry.CreatedOn )
                End If
            End If
        
            If x_backdatedentry.LastModifiedBy .HasValue Then
                If x_backdatedentry.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_backdatedentry.LastModifiedBy )
                End If
            End If
        
            If x_backdatedentry.LastModifiedOn .HasValue Then
                If x_backdatedentry.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_backdatedentry.LastModifiedOn )
                End If
            End If
        
            ' The key parameter is added only in the keyed case, matching the WHERE placeholder
            ' chosen at the same condition above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BackDatedEntryId"), DbType.Int32, x_backdatedentry.BackDatedEntryId)
            End If
            
            
            ' ExecuteNonQuery returns the affected-row count, and that count is the method's
            ' result. The Finally block follows the same close-only-without-transaction rule as
            ' Insert.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else 
                    Return db.ExecuteNonQuery(dbCommand,transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' Every Delete overload forwards to the four-argument Delete. Entity overloads pass
        ''' Nothing criteria and delete by key, and criteria overloads pass a Nothing entity.
        ''' </summary>
        Public Shared Function Delete(x_backdatedentry as x_BackDatedEntry) As Integer
            Return Delete(x_backdatedentry, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction) As Integer
            Return Delete(x_backdatedentry, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Delete(x_backdatedentry as x_BackDatedEntry, transaction as DbTransaction, connectionStringName as String) As Integer
            Return Delete(x_backdatedentry, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The entity is read only when criteria is empty, so these criteria-only overloads need a
        ''' non-empty criteria string.
        ''' </summary>
        Public Shared Function Delete(criteria as String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(criteria as String, connectionStringName as String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Delete(criteria as String, transaction as DbTransaction) As Integer
            Return Delete(Nothing, criteria,transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes either the one row whose BackDatedEntryId equals the entity's key, or every row
        ''' matching the raw criteria, and returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(x_backdatedentry as x_BackDatedEntry, criteria as String, transaction as DbTransaction, connectionStringName as String) As Integer
            
            Dim db as Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else 
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommand as StringBuilder = new StringBuilder()
            
            sqlCommand.AppendFormat("delete from x_BackDatedEntry")
            
            ' The choice of WHERE clause and the key-parameter step below use the same emptiness
            ' test, so the placeholder and its parameter appear together or not at all.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where BackDatedEntryId =  {0}", db.BuildParameterName("BackDatedEntryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            
            
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BackDatedEntryId"), DbType.Int32, x_backdatedentry.BackDatedEntryId)
            End If
            ' Execution and cleanup follow the same pattern as Update: the caller's transaction is
            ' used when given, and the connection is closed only when no transaction was supplied.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else 
                    Return db.ExecuteNonQuery(dbCommand,transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            
        End Function
        
        
        ''' <summary>
        ''' Runs "select * from x_BackDatedEntry", with " where " plus the criteria appended when
        ''' criteria is non-empty, and maps every row through BuildList. An empty criteria returns
        ''' the whole table.
        ''' </summary>
        Public Shared Function Retrieve(criteria as String, connectionStringName as String) As List(Of x_BackDatedEntry)
            
            Dim sqlCommand As String = "select * from x_BackDatedEntry"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand + " where " + criteria
            End If
            
            Dim db as Database
            If String.IsNullOrEmpty(connectionStringName) Then 
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else 
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = nothing
            Try
                ' No parameters are used. Any values must already be written into the criteria
                ' text as literals.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' BuildList reads every row into objects before returning, so the reader can be
                ' closed in Finally without losing data.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
           Finally 
                ' The reader is closed on both success and failure. The Nothing check covers a
                ' failure inside ExecuteReader, before any reader was assigned.
                if Not dataReader Is nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()	
            End Try
         
        End Function
        
        Public Shared Function Retrieve() As List(Of x_BackDatedEntry)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        
        Public Shared Function Retrieve(criteria as String) As List(Of x_BackDatedEntry)
            Return Retrieve(criteria, String.Empty)
        End Function
        		           
        ''' <summary>
        ''' Formats the integer key straight into the criteria (42 gives "BackDatedEntryId = 42")
        ''' and returns the first row found, or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(backdatedentryid as Integer, connectionStringName as String) As x_BackDatedEntry
            Dim resultList As List(Of x_BackDatedEntry) = Retrieve(String.Format("BackDatedEntryId = {0}", backdatedentryid), connectionStringName)
            If resultList.Count = 0 Then 
                Return Nothing
            End If
            Return resultList(0)
        End Function
       
        Public Shared Function RetrieveByKey(backdatedentryid as Integer) As x_BackDatedEntry
            Return RetrieveByKey(backdatedentryid, string.Empty)
        End Function
        
        
        ''' <summary>
        ''' Moves the reader forward row by row and builds one entity per row. Each column is read
        ''' by name, so the result must contain all twelve columns that select * supplies.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_BackDatedEntry)
            Dim x_backdatedentryList as List(Of x_BackDatedEntry) = new List(Of x_BackDatedEntry)
            Dim x_backdatedentry as x_BackDatedEntry
            Do While dataReader.Read()
                x_backdatedentry = new x_BackDatedEntry()
            					
                ' A NULL column leaves the matching property at the value a new x_BackDatedEntry
                ' starts with. A non-NULL value is converted with CInt, CDate, CDec, CBool or CStr
                ' to the property's type.
                If Not IsDBNull(dataReader("BackDatedEntryId")) Then 
                    x_backdatedentry.BackDatedEntryId = CInt(dataReader("BackDatedEntryId"))
                End If
                If Not IsDBNull(dataReader("TransactionDate")) Then 
                    x_backdatedentry.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then 
                    x_backdatedentry.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("Amount")) Then 
                    x_backdatedentry.Amount = CDec(dataReader("Amount"))
                End If
                If Not IsDBNull(dataReader("TransactionType")) Then 
                    x_backdatedentry.TransactionType = CBool(dataReader("TransactionType"))
                End If
                If Not IsDBNull(dataReader("TransactionDescriptionId")) Then 
                    x_backdatedentry.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then 
                    x_backdatedentry.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("PassedBy")) Then 
                    x_backdatedentry.PassedBy = CInt(dataReader("PassedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then 
                    x_backdatedentry.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then 
                    x_backdatedentry.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then 
                    x_backdatedentry.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then 
                    x_backdatedentry.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                x_backdatedentryList.Add(x_backdatedentry)
            Loop
            Return x_backdatedentryList        
        End Function        
        	    
        ''' <summary>
        ''' Maps a DataTable back to entities by reflection, matching each public property of
        ''' x_BackDatedEntry to a column of the same name. An empty table returns Nothing, not an
        ''' empty list, so callers must check for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_BackDatedEntry)            
            if dt.Rows.Count = 0 then            
                Return Nothing            
            End If            
            Dim x_backdatedentryList as List(Of x_BackDatedEntry) = new List(Of x_BackDatedEntry)            
            ' This first instance only provides the property list. A fresh instance is created for
            ' each row inside the loop.
            Dim x_backdatedentry as x_BackDatedEntry = new x_BackDatedEntry()            
            Dim properties As PropertyInfo() = x_backdatedentry.GetType().GetProperties()            
            For index As Integer = 0 To dt.Rows.Count - 1            
                Dim dr as DataRow = dt.Rows(index)
                x_backdatedentry = new x_BackDatedEntry()      
                For Each [property] As PropertyInfo in properties            
                    ' Every property name must exist as a column in the table, or the DataRow
                    ' lookup throws. DBNull becomes Nothing, and any other value is assigned as
                    ' is, so the column's type must match the property type.
                    If dr([property].Name) Is DBNull.Value Then  
                            [property].SetValue(x_backdatedentry, Nothing, Nothing)                                 
                        Else                            
                            [property].SetValue(x_backdatedentry, dr([property].Name), Nothing)                       
                    End If                
                Next            
                x_backdatedentryList.Add(x_backdatedentry)            
            Next            
            x_backdatedentry = Nothing            
            properties = Nothing            
            Return x_backdatedentryList            
        End Function            
        
        	    
        ''' <summary>
        ''' Builds a DataTable whose columns mirror the public properties of the first item's
        ''' runtime type, with one row per list item. An empty list returns Nothing instead of an
        ''' empty table.
        ''' </summary>
        Public Shared Function ToDataTable(x_backdatedentryList as List(Of x_BackDatedEntry)) As DataTable            
            if x_backdatedentryList.Count = 0 then            
                Return Nothing            
            End If            
            Dim dr As DataRow
            Dim properties As PropertyInfo() = x_backdatedentryList(0).GetType().GetProperties()            
            Dim dt as DataTable = New DataTable()            
            For index As Integer = 0 To properties.Length - 1            
                Dim [property] As PropertyInfo = properties(index)            
                ' DataColumn does not accept Nullable types, so the inner type is recovered from
                ' the type name. "System.Nullable`1[System.Int32]" is cut at "[" and stripped of
                ' brackets to give "System.Int32", which is then resolved case-insensitively
                ' without throwing.
                If [property].PropertyType.IsGenericType Then            
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))            
                Else            
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))            
                End If            
            Next            
            For index As Integer = 0 To x_backdatedentryList.Count - 1            
                Dim x_backdatedentry as x_BackDatedEntry = x_backdatedentryList(index)            
                dr = dt.NewRow()            
                For Each [property] As PropertyInfo In properties            
                    ' A Nothing property value is stored as DBNull.Value, which is how a DataRow
                    ' represents a missing value.
                    If [property].GetValue(x_backdatedentry, Nothing) Is Nothing Then            
                            dr([property].Name) = DBNull.Value            
                        Else  
                            dr([property].Name) = [property].GetValue(x_backdatedentry, Nothing)            
                    End If            
                Next            
                dt.Rows.Add(dr)            
            Next            
            dr = Nothing            
            properties = Nothing            
            Return dt            
        End Function   
        	
    End Class
End Namespace
