Imports System
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports System.Collections.Generic

Namespace DataAccessLayer
''' <summary>
''' Shared data-access helpers for b_DDPOPrintItems. A blank connection string name falls back to
''' ConfigManager.ConnectionStringName. The connection is closed here only when no transaction is
''' passed; with a transaction, the caller owns the connection.
''' </summary>
Public Class b_DDPOPrintItemsDalc

#Region "Public Methods"

#Region "Insert Method"

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems object of type b_DDPOPrintItems to be inserted.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems)
        ' Nothing is passed for the ByRef key, so VB writes the generated key into a temporary
        ' that is then dropped. Use an overload that takes DDPOPrintItemId to get the key back.
        Insert(b_ddpoprintitems, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be inserted.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal connectionStringName As String)
        Insert(b_ddpoprintitems, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be inserted.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByRef DDPOPrintItemId As Integer)
        Insert(b_ddpoprintitems, Nothing, String.Empty, DDPOPrintItemId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be inserted.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal connectionStringName As String, ByRef DDPOPrintItemId As Integer)
        Insert(b_ddpoprintitems, Nothing, connectionStringName, DDPOPrintItemId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be inserted.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction, ByRef DDPOPrintItemId As Integer)
        Insert(b_ddpoprintitems, transaction, String.Empty, DDPOPrintItemId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be inserted.</param>
    ''' <param name="transaction">A valid DbTransaction object to be used while inserting the record.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_ddpoprintitems, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be inserted.</param>
    ''' <param name="transaction">A valid DbTransaction object to be used while inserting the record.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction)
        Insert(b_ddpoprintitems, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be inserted.</param>
    ''' <param name="transaction">A valid DbTransaction object to be used while inserting the record.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    Public Overloads Shared Sub Insert(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DDPOPrintItemId As Integer)
        ' Inserts every column except the key. A Nothing property becomes NULL, and the key
        ' assigned by the database comes back through DDPOPrintItemId.
        Dim database As Database
        ' If connection string name is null or blank, default database instance will be created.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommandObj As DbCommand
        Dim paramValue As Object

        Dim strQuery As StringBuilder = New StringBuilder()
        strQuery.Append("insert into b_DDPOPrintItems(")
        ' The column order here must match the order of the placeholders in the VALUES list below,
        ' because the values are matched by position.
        strQuery.Append("[ItemName], [Type], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        strQuery.Append(") values( ")
        ' The same BuildParameterName call names both the placeholder and the parameter added
        ' below, so both carry the provider's prefix and stay equal.
        strQuery.AppendFormat("{0}", database.BuildParameterName("ItemName"))
        strQuery.AppendFormat(", {0}", database.BuildParameterName("Type"))
        strQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        strQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        strQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
        strQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
        strQuery.Append(")")

        ' This runs in the same batch, so ExecuteScalar returns the identity created by this
        ' insert in this scope. It arrives as a decimal, and CType throws OverflowException if it
        ' exceeds Int32.MaxValue.
        strQuery.Append(" select scope_identity()")
        sqlCommandObj = database.GetSqlStringCommand(strQuery.ToString())

        ' Nothing and DateTime.MinValue become NULL here. Unlike Update, Integer.MinValue is
        ' sent as an ordinary value.
        If (b_ddpoprintitems.ItemName IsNot Nothing) Then
            paramValue = b_ddpoprintitems.ItemName
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("ItemName"), System.Data.DbType.String, paramValue)

        If (b_ddpoprintitems.Type.HasValue) Then
            paramValue = b_ddpoprintitems.Type
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("Type"), System.Data.DbType.Int32, paramValue)

        If (b_ddpoprintitems.CreatedBy.HasValue) Then
            paramValue = b_ddpoprintitems.CreatedBy
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, paramValue)

        If (b_ddpoprintitems.CreatedOn.HasValue AndAlso b_ddpoprintitems.CreatedOn.Value <> DateTime.MinValue) Then
            paramValue = b_ddpoprintitems.CreatedOn
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, paramValue)

        If (b_ddpoprintitems.LastModifiedBy.HasValue) Then
            paramValue = b_ddpoprintitems.LastModifiedBy
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, paramValue)

        If (b_ddpoprintitems.LastModifiedOn.HasValue AndAlso b_ddpoprintitems.LastModifiedOn.Value <> DateTime.MinValue) Then
            paramValue = b_ddpoprintitems.LastModifiedOn
        Else
            paramValue = System.DBNull.Value
        End If
        database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, paramValue)
        Try
            ' With a transaction, the command runs on the transaction's connection; without one,
            ' the call opens its own.
            If transaction Is Nothing Then
                DDPOPrintItemId = CType(database.ExecuteScalar(sqlCommandObj), Integer)
            Else
                DDPOPrintItemId = CType(database.ExecuteScalar(sqlCommandObj, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. Closing it while a
            ' transaction is passed would end the caller's transaction.
            If transaction Is Nothing Then
                If Not sqlCommandObj.Connection Is Nothing AndAlso sqlCommandObj.Connection.State = ConnectionState.Open Then
                    sqlCommandObj.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be updated.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems) As Integer
        Return Update(b_ddpoprintitems, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction) As Integer
        Return Update(b_ddpoprintitems, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_ddpoprintitems, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="criteria">An SQL where clause based condition to update the records in the table.</param>
    ''' <returns>The number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal criteria As String) As Integer
        Return Update(b_ddpoprintitems, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="criteria">An SQL where clause based condition to update the records in the table.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    ''' <returns>The number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_ddpoprintitems, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="criteria">An SQL where clause based condition to update the records in the table.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <returns>The number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_ddpoprintitems, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">A b_DDPOPrintItems object of type b_DDPOPrintItems to be updated.</param>
    ''' <param name="criteria">An SQL where clause based condition to update the records in the table.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    ''' <returns>The number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' The SET list holds only fields that have a value, so Nothing means "leave this column
        ' unchanged". If every field is Nothing, the SET list is empty, no statement is sent and
        ' 0 is returned. ItemName has no way to be written as NULL here.
        Dim database As Database
        ' If connection string name is null or blank, default database instance will be created.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommandObj As DbCommand

        Dim strQuery As StringBuilder = New StringBuilder()

        If (b_ddpoprintitems.ItemName IsNot Nothing) Then
            ' The builder stays empty until the first assignment, because the update prefix is
            ' inserted only at the end; so a comma goes in only after an earlier assignment.
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("ItemName = {0}", database.BuildParameterName("ItemName"))
        End If

        If (b_ddpoprintitems.Type.HasValue) Then
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("Type = {0}", database.BuildParameterName("Type"))
        End If

        If (b_ddpoprintitems.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        If (b_ddpoprintitems.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If (b_ddpoprintitems.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If

        If (b_ddpoprintitems.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(strQuery.ToString()) Then
                strQuery.Append(", ")
            End If
            strQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        If strQuery.Length = 0 Then
            Return 0
        End If

        ' With blank criteria, only the row whose key equals DDPOPrintItemId is changed. Otherwise
        ' criteria is used as the whole WHERE clause, the key is ignored, and one call can change
        ' many rows.
        If String.IsNullOrEmpty(criteria) Then
            strQuery.AppendFormat("  where  DDPOPrintItemId = {0}", database.BuildParameterName("DDPOPrintItemId"))
        Else
            strQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added last so the emptiness checks above see only the SET list.
        strQuery.Insert(0, "update b_DDPOPrintItems set ")
        sqlCommandObj = database.GetSqlStringCommand(strQuery.ToString())

        ' A parameter is added under exactly the condition that added its placeholder above. Both
        ' lists must change together, or a placeholder is left without a value.
        If (b_ddpoprintitems.ItemName IsNot Nothing) Then
            database.AddInParameter(sqlCommandObj, database.BuildParameterName("ItemName"), DbType.String, b_ddpoprintitems.ItemName)
        End If

        ' Nothing already means "skip this column", so Integer.MinValue is the value that makes
        ' Update write NULL.
        If (b_ddpoprintitems.Type.HasValue) Then
            'Modified to insert a null value in the database.
            If (b_ddpoprintitems.Type.Value = Integer.MinValue) Then
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("Type"), DbType.Int32, System.DBNull.Value)
            Else
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("Type"), DbType.Int32, b_ddpoprintitems.Type)
            End If
        End If

        If (b_ddpoprintitems.CreatedBy.HasValue) Then
            'Modified to insert a null value in the database.
            If (b_ddpoprintitems.CreatedBy.Value = Integer.MinValue) Then
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
            Else
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedBy"), DbType.Int32, b_ddpoprintitems.CreatedBy)
            End If
        End If

        ' DateTime.MinValue plays the same role for the date columns.
        If (b_ddpoprintitems.CreatedOn.HasValue) Then
            'Modified to insert a null value in the database.
            If (b_ddpoprintitems.CreatedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_ddpoprintitems.CreatedOn)
            End If
        End If

        If (b_ddpoprintitems.LastModifiedBy.HasValue) Then
            'Modified to insert a null value in the database.
            If (b_ddpoprintitems.LastModifiedBy.Value = Integer.MinValue) Then
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
            Else
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_ddpoprintitems.LastModifiedBy)
            End If
        End If

        If (b_ddpoprintitems.LastModifiedOn.HasValue) Then
            'Modified to insert a null value in the database.
            If (b_ddpoprintitems.LastModifiedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                database.AddInParameter(sqlCommandObj, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_ddpoprintitems.LastModifiedOn)
            End If
        End If

        ' The key parameter exists only when the WHERE clause above uses it.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(sqlCommandObj, database.BuildParameterName("DDPOPrintItemId"), DbType.Int32, b_ddpoprintitems.DDPOPrintItemId)
        End If
        Try
            If transaction Is Nothing Then
                ' Returns the number of rows affected; 0 means no row matched.
                Return database.ExecuteNonQuery(sqlCommandObj)
            Else
                Return database.ExecuteNonQuery(sqlCommandObj, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not sqlCommandObj.Connection Is Nothing AndAlso sqlCommandObj.Connection.State = ConnectionState.Open Then
                    sqlCommandObj.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be deleted.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal b_ddpoprintitems As b_DDPOPrintItems) As Integer
        Return Delete(b_ddpoprintitems, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record from the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be deleted.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_ddpoprintitems, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record from the b_DDPOPrintItems table.
    ''' </summary>
    ''' <param name="b_ddpoprintitems">b_DDPOPrintItems of type b_DDPOPrintItems to be deleted.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_ddpoprintitems, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the b_DDPOPrintItems table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for the records to be deleted.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the b_DDPOPrintItems table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for the records to be deleted.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the b_DDPOPrintItems table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for the records to be deleted.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the b_DDPOPrintItems table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for the records to be deleted.</param>
    ''' <param name="transaction">A valid transaction object of type DbTransaction.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used for updating the table.</param>
    ''' <returns>The number of rows affected in a integer value.</returns>
    Public Overloads Shared Function Delete(ByVal b_ddpoprintitems As b_DDPOPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' The key is read from b_ddpoprintitems only when criteria is blank, so the item must not
        ' be Nothing then. The criteria overloads pass Nothing for the item, which is never read.
        Dim database As Database
        ' If connection string name is null or blank, default database instance will be created.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommandObj As DbCommand

        Dim strQuery As StringBuilder = New StringBuilder()
        strQuery.AppendFormat("delete from b_DDPOPrintItems")
        ' Non-blank criteria is the whole WHERE clause, so every matching row is deleted.
        If String.IsNullOrEmpty(criteria) Then
            strQuery.AppendFormat(" where DDPOPrintItemId =  {0}", database.BuildParameterName("DDPOPrintItemId"))
        Else
            strQuery.AppendFormat(" where {0}", criteria)
        End If
        sqlCommandObj = database.GetSqlStringCommand(strQuery.ToString())

        ' This condition must stay the same as the one that chose the key placeholder above.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(sqlCommandObj, database.BuildParameterName("DDPOPrintItemId"), DbType.Int32, b_ddpoprintitems.DDPOPrintItemId)
        End If
        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(sqlCommandObj)
            Else
                Return database.ExecuteNonQuery(sqlCommandObj, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, a connection opened by the call is closed here; a caller's transaction
            ' connection is left open.
            If transaction Is Nothing Then
                If Not sqlCommandObj.Connection Is Nothing AndAlso sqlCommandObj.Connection.State = ConnectionState.Open Then
                    sqlCommandObj.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' This method retrieves records from the b_DDPOPrintItems table as a b_DDPOPrintItems collection based on a where clause.
    ''' </summary>
    ''' <returns>b_DDPOPrintItems collection of type b_DDPOPrintItems.</returns>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DDPOPrintItems)
        ' Empty criteria returns every row. Otherwise criteria follows "where" unchanged, so it
        ' must be a valid condition over this table's columns.
        Dim strSQL As String = "select * from b_DDPOPrintItems"

        If Not String.IsNullOrEmpty(criteria) Then
            strSQL += " where " & criteria
        End If
        Dim database As Database
        ' If connection string name is blank or null, the default database instance will be created
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dataReader As DbDataReader = Nothing
        Try
            ' Without a transaction, the Enterprise Library reader closes the connection it opened
            ' when the reader is closed in Finally.
            dataReader = database.ExecuteReader(CommandType.Text, strSQL)

            ' The list is built inside Try so the reader stays open while rows are read and is
            ' still closed if mapping throws.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method retrieves records from the b_DDPOPrintItems table as a b_DDPOPrintItems collection based on a where clause.
    ''' </summary>
    ''' <returns>b_DDPOPrintItems collection of type b_DDPOPrintItems.</returns>
    Public Overloads Shared Function Retrieve() As List(Of b_DDPOPrintItems)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves records from the b_DDPOPrintItems table as a b_DDPOPrintItems collection based on a where clause.
    ''' </summary>
    ''' <param name="criteria">Criteria for records to be retrieved</param>
    ''' <returns>b_DDPOPrintItems collection of type b_DDPOPrintItems.</returns>
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_DDPOPrintItems)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves a record from the b_DDPOPrintItems table as a b_DDPOPrintItems collection based on a where clause.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal ddpoprintitemid As Integer, ByVal connectionStringName As String) As b_DDPOPrintItems
        ' The key is an Integer, so the formatted condition holds only a number. The result is
        ' Nothing when no row matches, and the first row in reader order when several do.
        Dim b_ddpoprintitemss As List(Of b_DDPOPrintItems) = Retrieve(String.Format("DDPOPrintItemId = {0}", ddpoprintitemid), connectionStringName)
        Dim b_ddpoprintitems As b_DDPOPrintItems
        If b_ddpoprintitemss.Count = 0 Then
            b_ddpoprintitems = Nothing
        Else
            b_ddpoprintitems = b_ddpoprintitemss(0)
        End If
        Return b_ddpoprintitems
    End Function

    ''' <summary>
    ''' This method retrieves a record from the b_DDPOPrintItems table as a b_DDPOPrintItems collection based on a where clause.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal ddpoprintitemid As Integer) As b_DDPOPrintItems
        Return RetrieveByKey(ddpoprintitemid, String.Empty)
    End Function

#End Region

#End Region

#Region "Private Members"

    ''' <summary>
    '''This private method builds a b_DDPOPrintItems collection from the passed DataReader object.
    ''' </summary>
    ''' <param name="dataReader">DataReader object to be used for building the b_DDPOPrintItems collection.</param>
    ''' <returns>b_DDPOPrintItems collection.</returns>
    Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DDPOPrintItems)
        ' Columns are read by name, so the result must contain all seven columns; "select *" gives
        ' that as long as the table has them. A DBNull column leaves its property Nothing. The
        ' plain assignments from the reader's Object values depend on late-bound conversion.
        Dim b_ddpoprintitemsList As List(Of b_DDPOPrintItems) = New List(Of b_DDPOPrintItems)()
        Dim b_ddpoprintitems As b_DDPOPrintItems

        While dataReader.Read()
            b_ddpoprintitems = New b_DDPOPrintItems

            If Not IsDBNull(dataReader("DDPOPrintItemId")) Then
                b_ddpoprintitems.DDPOPrintItemId = dataReader("DDPOPrintItemId")
            End If
            If Not IsDBNull(dataReader("ItemName")) Then
                b_ddpoprintitems.ItemName = dataReader("ItemName")
            End If
            If Not IsDBNull(dataReader("Type")) Then
                b_ddpoprintitems.Type = dataReader("Type")
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_ddpoprintitems.CreatedBy = dataReader("CreatedBy")
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_ddpoprintitems.CreatedOn = dataReader("CreatedOn")
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_ddpoprintitems.LastModifiedBy = dataReader("LastModifiedBy")
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_ddpoprintitems.LastModifiedOn = dataReader("LastModifiedOn")
            End If
            b_ddpoprintitemsList.Add(b_ddpoprintitems)
        End While

        BuildList = b_ddpoprintitemsList
    End Function

#End Region

#Region " To List Of Objects "

    ''' <summary>
    ''' Returns Nothing, not an empty list, when dt has no rows. Every public property needs a
    ''' column of the same name in dt, or the row lookup throws. SetValue does not convert, so each
    ''' value must already be the property's type or its underlying type; for example, an Int64
    ''' column for Type throws ArgumentException.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DDPOPrintItems)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim b_ddpoprintitemsList As List(Of b_DDPOPrintItems) = New List(Of b_DDPOPrintItems)()
        Dim b_ddpoprintitems As b_DDPOPrintItems
        ' This instance is used only to read the property list; each row gets its own new object
        ' below.
        b_ddpoprintitems = New b_DDPOPrintItems()

        Dim propertyInfo() As PropertyInfo = b_ddpoprintitems.GetType().GetProperties()
        Dim dr As DataRow

        For count As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(count)
            b_ddpoprintitems = New b_DDPOPrintItems()
            For Each pInfo As PropertyInfo In propertyInfo

                ' DBNull becomes Nothing, which leaves a Nullable property without a value and
                ' ItemName as Nothing.
                If dr(pInfo.Name) Is DBNull.Value Then
                    pInfo.SetValue(b_ddpoprintitems, Nothing, Nothing)
                Else
                    pInfo.SetValue(b_ddpoprintitems, dr(pInfo.Name), Nothing)
                End If

            Next
            b_ddpoprintitemsList.Add(b_ddpoprintitems)
        Next

        b_ddpoprintitems = Nothing
        propertyInfo = Nothing
        Return b_ddpoprintitemsList
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. There is one column per public property, in the order
    ''' GetProperties returns them.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_ddpoprintitemsList As List(Of b_DDPOPrintItems)) As DataTable
        If b_ddpoprintitemsList.Count = 0 Then
            Return Nothing
        End If

        ' The columns come from the runtime type of the first item, so every item must expose the
        ' same properties.
        Dim propertyInfo() As PropertyInfo = b_ddpoprintitemsList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        Dim b_ddpoprintitems As b_DDPOPrintItems

        For Each pInfo As PropertyInfo In propertyInfo
            If (pInfo.PropertyType.IsGenericType) Then
                ' For Nullable(Of T), the type name reads like "System.Nullable`1[System.Int32]".
                ' The text inside the brackets, "System.Int32", is resolved with Type.GetType
                ' (throwing on failure, ignoring case), so the column holds T and accepts DBNull.
                dt.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties such as ItemName keep their own type as the column type.
                dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
            End If
        Next

        For count As Integer = 0 To b_ddpoprintitemsList.Count - 1

            b_ddpoprintitems = b_ddpoprintitemsList(count)
            dr = dt.NewRow()

            For Each pInfo As PropertyInfo In propertyInfo
                ' An empty Nullable boxes to Nothing, so a field with no value is stored as DBNull
                ' in the row.
                If pInfo.GetValue(b_ddpoprintitems, Nothing) Is Nothing Then
                    dr(pInfo.Name) = DBNull.Value
                Else
                    dr(pInfo.Name) = pInfo.GetValue(b_ddpoprintitems, Nothing)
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
