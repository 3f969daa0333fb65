Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection


Imports Pelravia.Bank.Model


Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    
    ''' <summary>
    ''' Reads and writes rows of the g_GLOpeningBalance table through Enterprise Library's Database
    ''' abstraction. Each row maps to a g_GLOpeningBalance object with nine data columns plus the
    ''' GLOpeningBalanceId key. Every Insert, Update and Delete overload forwards to one full
    ''' overload that takes the object, a DbTransaction and a connection-string name. In it, an
    ''' empty name selects ConfigManager.ConnectionStringName, and a Nothing transaction lets the
    ''' Database run the command without the caller's connection. Update and Delete match on
    ''' GLOpeningBalanceId unless a criteria string is given, which is pasted after where as raw
    ''' SQL. Retrieve runs select * and hands the reader to BuildList, while ToListOfObjects and
    ''' ToDataTable convert between lists and DataTables by matching property names to column names.
    ''' </summary>
    Public Class g_GLOpeningBalanceDalc
    
        #Region "Insert Methods"
        
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance)
            ' Holds the generated key only so the full overload has a ByRef target; the value is
            ' dropped when this method returns.
            Dim GLOpeningBalanceId As Integer = 0
            Insert(g_glopeningbalance, CType(Nothing, DbTransaction), String.Empty, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table.
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal connectionStringName As String)
            Dim GLOpeningBalanceId As Integer = 0
            ' A non-empty connectionStringName picks that configured connection instead of the
            ' default one; the command still runs outside any transaction.
            Insert(g_glopeningbalance, CType(Nothing, DbTransaction), connectionStringName, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByRef GLOpeningBalanceId as Integer)
            ' GLOpeningBalanceId is passed ByRef through to the full overload, so after the call
            ' it holds the identity value the database produced for the new row.
            Insert(g_glopeningbalance, CType(Nothing, DbTransaction), String.Empty, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table.
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal connectionStringName As String, ByRef GLOpeningBalanceId as Integer)
            ' Runs outside any transaction on the named connection and writes the new identity
            ' back into GLOpeningBalanceId.
            Insert(g_glopeningbalance, CType(Nothing, DbTransaction), connectionStringName, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table. This overload takes a Dbtransaction object. 
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="transaction">Transaction to which this insert belongs.</param>
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction, ByRef GLOpeningBalanceId as Integer)
            ' String.Empty makes the full overload fall back to
            ' ConfigManager.ConnectionStringName, while the command itself is executed within the
            ' caller's transaction.
            Insert(g_glopeningbalance, transaction, String.Empty, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table. This overload takes a Dbtransaction object. 
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="transaction">Transaction to which this insert belongs.</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' The generated key is discarded here; the insert still joins the caller's transaction
            ' and commits or rolls back with it.
            Dim GLOpeningBalanceId As Integer = 0
            Insert(g_glopeningbalance, transaction, connectionStringName, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table. This overload takes a Dbtransaction object. 
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="transaction">Transaction to which this insert belongs.</param>
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction)
            Dim GLOpeningBalanceId As Integer = 0
            ' Joins the caller's transaction, resolves the database from the default connection
            ' name and drops the generated key.
            Insert(g_glopeningbalance, transaction, String.Empty, GLOpeningBalanceId)
        End Sub
        
        '**************************************************************************** 
        ' <summary>
        ' Inserts a new row in the g_GLOpeningBalance table.
        ' </summary>
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be inserted.</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Sub Insert(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GLOpeningBalanceId as Integer)
          ' Builds a parameterized insert covering all nine data columns, followed in the same
          ' batch by select scope_identity(), and runs it with ExecuteScalar so the single
          ' returned value is the key of the row just inserted. GLOpeningBalanceId is not in the
          ' column list; its value comes from the database and is reported by scope_identity().
          Dim db As Database
        
          ' A Nothing or empty name selects the application's default connection from
          ' ConfigManager; any other value must be a connection name known to the Enterprise
          ' Library configuration, or CreateDatabase fails.
          If String.IsNullOrEmpty(connectionStringName) Then
              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
          Else
              db = DatabaseFactory.CreateDatabase(connectionStringName)
          End If
             
         Dim sqlCommand As DbCommand
         Dim parameterValue As Object
        
          Dim sqlQuery As New StringBuilder
          sqlQuery.Append("insert into g_GLOpeningBalance(")
          ' The column order here must line up with the placeholders appended below, and each
          ' placeholder's name must match the name later given to AddInParameter, or the command
          ' fails on an undeclared parameter.
          sqlQuery.Append("[OpeningBalanceDate], [FinancialYearId], [AccountHeadId], [OpeningBalance], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
          sqlQuery.Append(") values( ")
          ' BuildParameterName adds the provider's prefix, so with SQL Server this yields
          ' @OpeningBalanceDate; the same call is repeated at AddInParameter so both sides agree.
          sqlQuery.AppendFormat("{0}", db.BuildParameterName("OpeningBalanceDate"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("FinancialYearId"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OpeningBalance"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
          sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
          sqlQuery.Append(")")
      
          ' Sending the select in the same batch keeps it in the insert's scope, so
          ' scope_identity() returns this row's key and not one produced by a trigger or another
          ' session.
          sqlQuery.Append(" select scope_identity()")
      
          ' GetSqlStringCommand wraps the text as a CommandType.Text command; no connection is
          ' involved until the command is executed.
          sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
          
            ' Unlike Update, every column is always bound: a field with no value is written as
            ' DBNull, so an object with nothing set still attempts a row whose nine columns are
            ' all null.
            If g_glopeningbalance.OpeningBalanceDate.HasValue= True Then
                parameterValue = g_glopeningbalance.OpeningBalanceDate
            Else
                parameterValue = DBNull.Value
            End If
        
          ' The value is bound under the same built name used in the SQL text, typed as
          ' DbType.DateTime, so the Nullable date's value is sent as a date.
          db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, parameterValue)
          
            If g_glopeningbalance.FinancialYearId.HasValue= True Then
                parameterValue = g_glopeningbalance.FinancialYearId
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, parameterValue)
          
            If g_glopeningbalance.AccountHeadId.HasValue= True Then
                parameterValue = g_glopeningbalance.AccountHeadId
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, parameterValue)
          
            ' Insert applies no sentinel mapping: an OpeningBalance of Decimal.MinValue, which
            ' Update turns into NULL, is sent here as that number.
            If g_glopeningbalance.OpeningBalance.HasValue= True Then
                parameterValue = g_glopeningbalance.OpeningBalance
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalance"), DbType.Decimal, parameterValue)
          
            If g_glopeningbalance.OrgElementId.HasValue= True Then
                parameterValue = g_glopeningbalance.OrgElementId
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)
          
            If g_glopeningbalance.CreatedBy.HasValue= True Then
                parameterValue = g_glopeningbalance.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
          
            If g_glopeningbalance.CreatedOn.HasValue= True Then
                parameterValue = g_glopeningbalance.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
          
            If g_glopeningbalance.LastModifiedBy.HasValue= True Then
                parameterValue = g_glopeningbalance.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
          
            If g_glopeningbalance.LastModifiedOn.HasValue= True Then
                parameterValue = g_glopeningbalance.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If
        
          db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        
          ' With no transaction the Database supplies a connection for this call; with one, the
          ' command runs on the transaction's connection so it commits or rolls back with the
          ' caller's other work.
          Try
            If transaction Is Nothing Then
              ' The scalar from scope_identity() arrives as a decimal; CInt converts it, so a key
              ' of 57 comes back as the Integer 57.
              GLOpeningBalanceId = CInt(db.ExecuteScalar(sqlCommand))
            Else
              GLOpeningBalanceId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
          Catch ex As Exception
            Throw ex
          Finally
          
          ' The connection is closed only when no transaction was passed, because a transaction's
          ' connection belongs to the caller and closing it would end that transaction for every
          ' later command.
          If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
            sqlCommand.Connection.Close()
          End If
          
          End Try
        End Sub
        #End Region
        
        #Region "Update Methods"
        
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates a record in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance) As Int32
            ' Passing Nothing as criteria makes the full overload match on the object's
            ' GLOpeningBalanceId.
            Return Update(g_glopeningbalance, Nothing, CType(Nothing, DbTransaction), String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates a record in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="transaction">Transaction Object</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction) As Int32
            ' Updates by key inside the caller's transaction, using the default connection name.
            Return Update(g_glopeningbalance, Nothing, transaction, String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates a record in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="transaction">Transaction Object</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(g_glopeningbalance, Nothing, transaction, connectionStringName)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates records in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal criteria As String) As Int32
            ' With criteria, the key on the object is ignored and every row the criteria selects
            ' receives the same assigned values.
            return Update(g_glopeningbalance, criteria, CType(Nothing, DbTransaction), String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates records in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            return Update(g_glopeningbalance, criteria, CType(Nothing, DbTransaction), connectionStringName)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates records in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="transaction">DbTransaction object</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            ' Runs the criteria update inside the caller's transaction, so it can be rolled back
            ' along with other statements.
            return Update(g_glopeningbalance, criteria, transaction, String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Updates records in the g_GLOpeningBalance table. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be updated</param> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="transaction">DbTransaction object</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '**************************************************************************** 
        Public Shared Function Update(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            ' Builds a set clause holding only the fields whose HasValue is True, so unset fields
            ' keep their stored values, then binds those same fields as parameters and returns the
            ' affected-row count. For example, an object with only OpeningBalance and
            ' LastModifiedOn set and no criteria gives update g_GLOpeningBalance set
            ' OpeningBalance = @OpeningBalance, LastModifiedOn = @LastModifiedOn  where
            ' GLOpeningBalanceId = @GLOpeningBalanceId on SQL Server.
            Dim db As Database
        
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
        
            Dim sqlCommand As DbCommand
            Dim sqlQuery As New StringBuilder
                        
            If g_glopeningbalance.OpeningBalanceDate.HasValue= True Then	
                ' A comma is added only once the builder already holds an assignment, so whichever
                ' field comes first has no leading separator.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OpeningBalanceDate = {0}", db.BuildParameterName("OpeningBalanceDate"))
            End If
                        
            If g_glopeningbalance.FinancialYearId.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
            End If
                        
            If g_glopeningbalance.AccountHeadId.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
                        
            If g_glopeningbalance.OpeningBalance.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OpeningBalance = {0}", db.BuildParameterName("OpeningBalance"))
            End If
                        
            If g_glopeningbalance.OrgElementId.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
                        
            If g_glopeningbalance.CreatedBy.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
                        
            If g_glopeningbalance.CreatedOn.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
                        
            If g_glopeningbalance.LastModifiedBy.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
                        
            If g_glopeningbalance.LastModifiedOn.HasValue= True Then	
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
                        
            ' If no field has a value there is nothing to set, so the method returns 0 without
            ' running any SQL and without using the criteria.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' An empty criteria means update by key; the key parameter is bound further down under
            ' the same built name.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  GLOpeningBalanceId = {0}", db.BuildParameterName("GLOpeningBalanceId"))
            Else
                ' Criteria is inserted as raw SQL text after where, so it must be a complete
                ' condition, and every row it matches is updated.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
                        
            ' The update prefix is inserted at position 0 only now, because the emptiness test
            ' above relies on the builder holding just the assignments.
            sqlQuery.Insert(0, "update g_GLOpeningBalance set ")
            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
                        
          ' These checks repeat the exact HasValue tests of the set clause, so every placeholder
          ' gets a parameter and none is extra; adding a column means changing both blocks
          ' together.
          If g_glopeningbalance.OpeningBalanceDate.HasValue = True Then
                ' A value equal to the DateTime default, which Nothing stands for in this
                ' comparison, is written as NULL; this is how a caller clears a date column, since
                ' an unset value leaves the column untouched.
                If g_glopeningbalance.OpeningBalanceDate.Value = Nothing Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, g_glopeningbalance.OpeningBalanceDate)
                End If
          End If
          If g_glopeningbalance.FinancialYearId.HasValue = True Then
                ' Integer.MinValue acts as an explicit request to store NULL, because a value
                ' without HasValue would have left FinancialYearId out of the set clause
                ' altogether.
                If g_glopeningbalance.FinancialYearId.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, g_glopeningbalance.FinancialYearId)
                End If
          End If
          If g_glopeningbalance.AccountHeadId.HasValue = True Then
                If g_glopeningbalance.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_glopeningbalance.AccountHeadId)
                End If
          End If
          If g_glopeningbalance.OpeningBalance.HasValue = True Then
                ' Likewise Decimal.MinValue becomes NULL; any other amount, including 0, is stored
                ' as given.
                If g_glopeningbalance.OpeningBalance.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OpeningBalance"), DbType.Decimal, g_glopeningbalance.OpeningBalance)
                End If
          End If
          If g_glopeningbalance.OrgElementId.HasValue = True Then
                If g_glopeningbalance.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_glopeningbalance.OrgElementId)
                End If
          End If
          If g_glopeningbalance.CreatedBy.HasValue = True Then
                If g_glopeningbalance.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_glopeningbalance.CreatedBy)
                End If
          End If
          If g_glopeningbalance.CreatedOn.HasValue = True Then
                If g_glopeningbalance.CreatedOn.Value = Nothing Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_glopeningbalance.CreatedOn)
                End If
          End If
          If g_glopeningbalance.LastModifiedBy.HasValue = True Then
                If g_glopeningbalance.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_glopeningbalance.LastModifiedBy)
                End If
          End If
          If g_glopeningbalance.LastModifiedOn.HasValue = True Then
                If g_glopeningbalance.LastModifiedOn.Value = Nothing Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_glopeningbalance.LastModifiedOn)
                End If
          End If
          ' The key parameter is bound only on the key path, matching the where clause chosen
          ' above; with criteria the command has no such parameter.
          If String.IsNullOrEmpty(criteria) Then
            ' GLOpeningBalanceId never appears in the set clause, so Update cannot change a row's
            ' key.
            db.AddInParameter(sqlCommand, db.BuildParameterName("GLOpeningBalanceId"), DbType.Int32, g_glopeningbalance.GLOpeningBalanceId)
          End If
        
           ' Returns the rows affected: 1 or 0 for a key update, depending on whether the key
           ' exists, and any count for a criteria update.
           Try
              If transaction Is Nothing Then
                  Return db.ExecuteNonQuery(sqlCommand)
              Else
                  Return db.ExecuteNonQuery(sqlCommand, transaction)
              End If
          Catch ex As Exception
             Throw ex
          Finally
             If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
               sqlCommand.Connection.Close()
             End If
          End Try
      End Function
        #End Region
        
        #Region "Delete Methods"
        
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes a record from the g_GLOpeningBalance table by its primary key. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be deleted.</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal g_glopeningbalance As g_GLOpeningBalance) As Int32
            ' Nothing as criteria routes to deletion by the object's GLOpeningBalanceId.
            Return Delete(g_glopeningbalance, Nothing, CType(Nothing, DbTransaction), String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes a record from the g_GLOpeningBalance table by its primary key. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be deleted.</param> 
        ' <param name="transaction">Transaction object</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction) As Int32
            ' Deletes by key inside the caller's transaction, so the row returns if that
            ' transaction is rolled back.
            Return Delete(g_glopeningbalance, Nothing, transaction, String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes a record from the g_GLOpeningBalance table by its primary key. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be deleted.</param> 
        ' <param name="transaction">Transaction object</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '****************************************************************************
                
        Public Shared Function Delete(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(g_glopeningbalance, Nothing, transaction, connectionStringName)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes records from the g_GLOpeningBalance table that match the criteria. 
        ' </summary> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal criteria As String) As Int32
            ' The object is Nothing here, so criteria must be non-empty; an empty one sends the
            ' full overload down the key path, which reads GLOpeningBalanceId from that Nothing
            ' object and raises a NullReferenceException.
            Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes records from the g_GLOpeningBalance table that match the criteria. 
        ' </summary> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), connectionStringName)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes records from the g_GLOpeningBalance table that match the criteria. 
        ' </summary> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="transaction">Transaction Object</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            ' Runs the criteria delete inside the caller's transaction on the default connection
            ' name.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        
        '**************************************************************************** 
        ' <summary> 
        ' Deletes records from the g_GLOpeningBalance table by primary key or by criteria. 
        ' </summary> 
        ' <param name="g_glopeningbalance">g_GLOpeningBalance object to be deleted.</param> 
        ' <param name="criteria">Criteria appended at end of where clause</param> 
        ' <param name="transaction">Transaction object</param> 
        ' <param name="connectionStringName">Name of connectionString inside web.config</param> 
        '****************************************************************************
        Public Shared Function Delete(ByVal g_glopeningbalance As g_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            ' Deletes either the one row whose GLOpeningBalanceId matches the object or, when
            ' criteria is given, every row the criteria selects, and returns the number of rows
            ' removed.
            Dim db As Database
        
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
	
            Dim sqlCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from g_GLOpeningBalance")
            
            ' With criteria empty the object is required; with criteria set the object is never
            ' read and may be Nothing.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where GLOpeningBalanceId =  {0}", db.BuildParameterName("GLOpeningBalanceId"))
            Else
                ' Criteria is pasted verbatim, so for example FinancialYearId = 3 removes every
                ' opening balance of that year in one statement.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            
            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
              
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("GLOpeningBalanceId"), DbType.Int32, g_glopeningbalance.GLOpeningBalanceId)
            End If
        
            ' Passing a transaction lets several deletes, inserts and updates be committed or
            ' rolled back together.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
                End If
            End Try
      End Function
        #End Region
        
        #Region "Select Methods"
        
        
        '**************************************************************************** 
        ' <summary>
        ' Selects records from the g_GLOpeningBalance table.
        ' </summary> 
        ' <param name="criteria">Criteria appended to the where clause</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param>
        ' <returns>List of g_GLOpeningBalance objects.</returns> 
        '**************************************************************************** 
    	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_GLOpeningBalance)
            ' select * returns every column, which BuildList needs because it reads all ten
            ' columns by name.
            Dim sqlQuery As String = "select * from g_GLOpeningBalance"
            If Not String.IsNullOrEmpty(criteria) Then
                ' Criteria becomes the whole where clause verbatim; for example AccountHeadId = 12
                ' gives select * from g_GLOpeningBalance where AccountHeadId = 12.
                sqlQuery &= " where " & criteria
            End If

            Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

            Dim dr As DbDataReader = Nothing
            Try
                ' ExecuteReader with CommandType.Text runs the string as is, without parameters;
                ' the reader stays open until BuildList has consumed it.
                dr = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

                ' BuildList reads every row before Return leaves the Try, so the Finally block
                ' closes the reader only after the list is complete.
                Return BuildList(dr)
            Catch ex As Exception
                Throw ex
			Finally
			   ' The reader is closed whether or not BuildList threw, and the Nothing test covers
			   ' a failure inside ExecuteReader before any reader existed.
			   If dr Is Nothing = False AndAlso dr.IsClosed = False Then
				        dr.Close()
			   End If
            End Try
        End Function
      
        '**************************************************************************** 
        ' <summary>
        ' Selects all records from the g_GLOpeningBalance table.
        ' </summary> 
        ' <returns>Collection of g_GLOpeningBalance objects.</returns> 
        '**************************************************************************** 
        
        Public Shared Function Retrieve() As List(Of g_GLOpeningBalance)
            ' Empty criteria and connection name give every row from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function
        
        '****************************************************************************
        ' <summary>
        ' Selects records from the g_GLOpeningBalance table.
        ' </summary> 
        ' <param name="criteria">Criteria appended to the where clause</param>
        '****************************************************************************
        
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_GLOpeningBalance)
            Return Retrieve(criteria, String.Empty)
        End Function
    
        '**************************************************************************** 
        ' <summary>
        ' Selects a single record from the g_GLOpeningBalance table.
        ' </summary> 
        ' <param name="glopeningbalanceid">GLOpeningBalanceId</param>
        ' <param name="connectionStringName">Name of connectionString inside web.config</param>
        ' <returns>g_GLOpeningBalance object.</returns> 
        '****************************************************************************
        Public Shared Function RetrieveByKey(ByVal glopeningbalanceid As Integer, ByVal connectionStringName As String) As g_GLOpeningBalance
            ' The key is formatted into criteria text, so 42 gives GLOpeningBalanceId = 42 and the
            ' lookup goes through the same select * path as Retrieve.
            Dim g_glopeningbalanceList As List(Of g_GLOpeningBalance) = Retrieve(String.Format("GLOpeningBalanceId = {0}", glopeningbalanceid), connectionStringName)
            ' No match yields Nothing rather than an empty object; if several rows came back, only
            ' the first would be returned.
            If g_glopeningbalanceList.Count = 0 Then
                Return Nothing
            Else
                Return g_glopeningbalanceList(0)
            End If
        End Function
        
        '**************************************************************************** 
        ' <summary>
        ' Selects a single record from the g_GLOpeningBalance table.
        ' </summary> 
        ' <param name="glopeningbalanceid">GLOpeningBalanceId</param>
        ' <returns>g_GLOpeningBalance object.</returns>
        '****************************************************************************
        Public Shared Function RetrieveByKey(ByVal glopeningbalanceid As Integer) As g_GLOpeningBalance
            Return RetrieveByKey(glopeningbalanceid, String.Empty)
        End Function
        #End Region
        
        
        '****************************************************************************
        ' <summary>
        ' Creates a list of g_GLOpeningBalance objects from a DbDataReader object.
        ' </summary>
        ' <param name="dataReader">DbDataReader object.</param>
        ' <returns>List of g_GLOpeningBalance  objects</returns>
        '****************************************************************************
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_GLOpeningBalance)
        ' One new object is created per row, so list entries never share state.
        Dim g_glopeningbalanceList As New List(Of g_GLOpeningBalance)
        Dim g_glopeningbalance As g_GLOpeningBalance = Nothing
        
        ' Read advances one row at a time and returns False after the last, so an empty result
        ' gives an empty list, not Nothing.
        While dataReader.Read()
            g_glopeningbalance = New g_GLOpeningBalance()
            
                ' Each column is read by name, so the reader must contain all ten columns; a
                ' DBNull value skips the assignment and leaves the property at the new object's
                ' default.
                If IsDBNull(dataReader("GLOpeningBalanceId")) = False Then _
                    g_glopeningbalance.GLOpeningBalanceId = Convert.ToInt32(dataReader("GLOpeningBalanceId"))
                ' Convert.ToDateTime and Convert.ToInt32 accept whatever compatible type the
                ' provider returns; for example a smallint column still converts to an Integer.
                If IsDBNull(dataReader("OpeningBalanceDate")) = False Then _
                    g_glopeningbalance.OpeningBalanceDate = Convert.ToDateTime(dataReader("OpeningBalanceDate"))
                If IsDBNull(dataReader("FinancialYearId")) = False Then _
                    g_glopeningbalance.FinancialYearId = Convert.ToInt32(dataReader("FinancialYearId"))
                If IsDBNull(dataReader("AccountHeadId")) = False Then _
                    g_glopeningbalance.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
                ' Convert.ToDecimal keeps the stored amount, so 1250.75 stays 1250.75.
                If IsDBNull(dataReader("OpeningBalance")) = False Then _
                    g_glopeningbalance.OpeningBalance = Convert.ToDecimal(dataReader("OpeningBalance"))
                If IsDBNull(dataReader("OrgElementId")) = False Then _
                    g_glopeningbalance.OrgElementId = Convert.ToInt32(dataReader("OrgElementId"))
                If IsDBNull(dataReader("CreatedBy")) = False Then _
                    g_glopeningbalance.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
                If IsDBNull(dataReader("CreatedOn")) = False Then _
                    g_glopeningbalance.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
                If IsDBNull(dataReader("LastModifiedBy")) = False Then _
                    g_glopeningbalance.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
                If IsDBNull(dataReader("LastModifiedOn")) = False Then _
                    g_glopeningbalance.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
                			
            g_glopeningbalanceList.Add(g_glopeningbalance)
        End While
        
        Return g_glopeningbalanceList
    End Function
        
        '****************************************************************************
        ' <summary>
        ' Creates a list of g_GLOpeningBalance objects from a DataTable object.
        ' </summary>
        ' <param name="dt">DataTable to be converted to list of g_GLOpeningBalance objects.</param>
        ' <returns>List of g_GLOpeningBalance  objects</returns>
        '****************************************************************************
             
    Public Shared Function ToListOfObjects(dt as DataTable) as List(Of g_GLOpeningBalance)
		' An empty table returns Nothing, not an empty list, so callers must test for Nothing
		' before using the result.
		If dt.Rows.Count =  0 then
			Return Nothing
		End If
			
		Dim g_glopeningbalanceList as List(Of g_GLOpeningBalance) = New List(Of g_GLOpeningBalance)()
		Dim g_glopeningbalance as g_GLOpeningBalance  = new g_GLOpeningBalance() 
		' Properties are read once from a throwaway instance and reused for every row; each public
		' property needs a DataTable column of the same name, or row(pi.Name) throws.
		Dim props AS PropertyInfo() = g_glopeningbalance.GetType().GetProperties()
		
		For rowIndex As Integer = 0 To dt.Rows.Count - 1
        
			Dim row As DataRow = dt.Rows(rowIndex)
			g_glopeningbalance = new g_GLOpeningBalance()

			 ' Values are assigned without conversion, so each column's type must already suit its
			 ' property; for example an Int32 column can fill a nullable Integer property, but an
			 ' Int64 column makes SetValue throw.
			 For Each pi As PropertyInfo In props
                ' DBNull becomes Nothing, which leaves a nullable property without a value and
                ' gives a non-nullable value-type property its type's default.
                If row(pi.Name) Is DBNull.Value then
                    pi.SetValue(g_glopeningbalance, Nothing, Nothing) 
                Else 
                    pi.SetValue(g_glopeningbalance, row(pi.Name), Nothing) 
                End If
			Next
							    
			g_glopeningbalanceList.Add(g_glopeningbalance)
		Next
            
		g_glopeningbalance = Nothing
		props = Nothing	            
            
		Return g_glopeningbalanceList    
    End Function
    
        '****************************************************************************
        ' <summary>
        ' Creates a DataTable from a list of g_GLOpeningBalance objects.
        ' </summary>
        ' <param name="g_glopeningbalanceList">List of g_GLOpeningBalance objects to be converted to DataTable.</param>
        ' <returns>DataTable created from the source object</returns>
        '****************************************************************************
        
    Public Shared Function ToDataTable(g_glopeningbalanceList As List(Of g_GLOpeningBalance)) As DataTable
		' An empty list returns Nothing, not an empty table, because the schema below is taken
		' from element 0.
		If g_glopeningbalanceList.Count =  0 then
			Return Nothing
		End If
		
        ' Columns come from the runtime type of the first element, so every element must be of
        ' that type for its properties to fill those columns.
        Dim props AS PropertyInfo() = g_glopeningbalanceList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        
        While i < props.Length
            Dim pi As PropertyInfo = props(i)         
            ' A DataColumn cannot have a Nullable(Of T) type, so generic property types are
            ' replaced by their type argument.
            If pi.PropertyType.IsGenericType Then
                ' The type argument is cut out of the type's name text:
                ' System.Nullable`1[System.Int32] loses everything before the first [ and then
                ' both brackets, leaving System.Int32. Type.GetType then resolves that name
                ' ignoring case, and returns Nothing instead of throwing when it cannot find the
                ' type.
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[","").Replace("]",""),false,true)))
            Else
                ' Non-generic property types such as String or Integer are used as the column type
                ' directly.
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If            
            i = i + 1
        End While
        
        i = 0
        While i < g_glopeningbalanceList.Count
            Dim g_glopeningbalance As g_GLOpeningBalance = g_glopeningbalanceList(i)
            dr = dt.NewRow()
            Dim x As Integer = 0
            
            While x < props.Length
                Dim pi As PropertyInfo = props(x)
                ' GetValue on a nullable property without a value gives Nothing, which is stored
                ' as DBNull; otherwise the boxed underlying value fills the column.
                If pi.GetValue(g_glopeningbalance, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(g_glopeningbalance, Nothing)
                End If
                x = x + 1
            End While
            ' Rows are added in list order, so row i of the table matches element i of the list.
            dt.Rows.Add(dr)
            i = i + 1
        End While
        
		dr = Nothing
		props  = Nothing        
 
        Return dt
    End Function
    End Class
    
    
End Namespace
