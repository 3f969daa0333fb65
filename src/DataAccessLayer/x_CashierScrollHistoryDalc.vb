Imports System.Text
Imports System.Data.Common
Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' This class is designed to do the database operation for the table : x_CashierScrollHistory
''' </summary>
Public Class x_CashierScrollHistoryDalc

#Region "Public Method : Insert, Updaet, Delete, Insert, Insert(Overloaded), Update(Overloaded), Delete(Overloaded)"

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory)
        ' The literal 0 is passed to the ByRef id, so the new id is discarded. Use an overload
        ' that takes CashierScrollHistoryId to receive it.
        Insert(x_cashierscrollhistory, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="connectionStringName"></param>
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, connectionStringName As String)
        Insert(x_cashierscrollhistory, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="CashierScrollHistoryId"></param>
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, ByRef CashierScrollHistoryId As Int32)
        Insert(x_cashierscrollhistory, Nothing, String.Empty, CashierScrollHistoryId)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="connectionStringName"></param>
    ''' <param name="CashierScrollHistoryId"></param>
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, connectionStringName As String, ByRef CashierScrollHistoryId As Int32)
        Insert(x_cashierscrollhistory, Nothing, connectionStringName, CashierScrollHistoryId)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="CashierScrollHistoryId"></param>
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction, ByRef CashierScrollHistoryId As Int32)
        Insert(x_cashierscrollhistory, transaction, String.Empty, CashierScrollHistoryId)
    End Sub


    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="connectionStringName"></param> 
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction, connectionStringName As String)
        ' The new id is discarded here. Use the overload with a ByRef CashierScrollHistoryId to
        ' get it back.
        Insert(x_cashierscrollhistory, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction)
        Insert(x_cashierscrollhistory, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert the data into the database
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="connectionStringName"></param>
    ''' <param name="CashierScrollHistoryId"></param>
    Public Shared Sub Insert(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction, connectionStringName As String, ByRef CashierScrollHistoryId As Int32)
        'Create Instance of Database
        Dim db As Database
        ' An empty or Nothing name falls back to the connection string name held by ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create Command
        Dim dbCommand As DbCommand
        Dim obj As Object
        Dim sbInsertSQL As New StringBuilder()

        'Generate Insert SQL
        sbInsertSQL.Append("insert into x_CashierScrollHistory(")
        ' All eight columns are always written. Properties without a value become NULL, unlike
        ' Update, which skips them.
        sbInsertSQL.Append("[OrgElementId], [CashierId], [TransactionNumber], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sbInsertSQL.Append(") values( ")
        sbInsertSQL.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("CashierId"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("TransactionNumber"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sbInsertSQL.Append(")")
        ' Appending scope_identity() in the same batch makes ExecuteScalar return the identity
        ' created by this insert, not one created by triggers in another scope. The value comes
        ' back as a decimal and is narrowed to Int32 below.
        sbInsertSQL.Append(" select scope_identity()")


        dbCommand = db.GetSqlStringCommand(sbInsertSQL.ToString())

        'Add dbCommand Parameters 
        If x_cashierscrollhistory.OrgElementId.HasValue Then
            obj = x_cashierscrollhistory.OrgElementId
        Else
            obj = DBNull.Value
        End If
        ' The parameter name comes from the same BuildParameterName call used in the SQL text, so
        ' the placeholder and the parameter always match.
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, obj)
        If x_cashierscrollhistory.CashierId.HasValue Then
            obj = x_cashierscrollhistory.CashierId
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, obj)
        If x_cashierscrollhistory.TransactionNumber.HasValue Then
            obj = x_cashierscrollhistory.TransactionNumber
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, obj)
        If x_cashierscrollhistory.TransactionDate.HasValue AndAlso x_cashierscrollhistory.TransactionDate.Value <> DateTime.MinValue Then
            obj = x_cashierscrollhistory.TransactionDate
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, obj)
        If x_cashierscrollhistory.CreatedBy.HasValue Then
            obj = x_cashierscrollhistory.CreatedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
        If x_cashierscrollhistory.CreatedOn.HasValue AndAlso x_cashierscrollhistory.CreatedOn.Value <> DateTime.MinValue Then
            obj = x_cashierscrollhistory.CreatedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
        If x_cashierscrollhistory.LastModifiedBy.HasValue Then
            obj = x_cashierscrollhistory.LastModifiedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
        If x_cashierscrollhistory.LastModifiedOn.HasValue AndAlso x_cashierscrollhistory.LastModifiedOn.Value <> DateTime.MinValue Then
            obj = x_cashierscrollhistory.LastModifiedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

        'Execute Query
        Try
            ' Without a transaction the command runs on its own connection. With one, it runs on
            ' the transaction's connection.
            If transaction Is Nothing Then
                'Execute the command
                CashierScrollHistoryId = CType(db.ExecuteScalar(dbCommand), Int32)
            Else
                'Execute the command within the transaction
                CashierScrollHistoryId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was supplied. A
            ' caller-supplied transaction owns its connection, which must stay open until that
            ' caller commits or rolls back.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory) As Int32
        Return Update(x_cashierscrollhistory, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction) As Int32
        Return Update(x_cashierscrollhistory, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction, connectionStringName As String) As Int32
        Return Update(x_cashierscrollhistory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="criteria">The parameter contains the condition for update the table</param>
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, criteria As String) As Int32
        Return Update(x_cashierscrollhistory, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="criteria">The parameter contains the condition for update the table</param>
    ''' <param name="connectionStringName"></param>
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, criteria As String, connectionStringName As String) As Int32
        Return Update(x_cashierscrollhistory, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="criteria">The parameter contains the condition for update the table</param>
    ''' <param name="transaction">An OPTIONAL parameter that allows the client to specify an existing transaction</param>
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, criteria As String, transaction As DbTransaction) As Int32
        Return Update(x_cashierscrollhistory, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to update x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="criteria">The parameter contains the condition for update the table</param>
    ''' <param name="transaction">An OPTIONAL parameter that allows the client to specify an existing transaction</param>
    ''' <param name="connectionStringName"></param>
    Public Shared Function Update(x_cashierscrollhistory As x_CashierScrollHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
        'Create Instance of Database
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create Command
        Dim dbCommand As DbCommand
        Dim sbUpdateSQL As New StringBuilder()


        'Generate Update SQL
        If x_cashierscrollhistory.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If x_cashierscrollhistory.CashierId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("CashierId = {0}", db.BuildParameterName("CashierId"))
        End If
        If x_cashierscrollhistory.TransactionNumber IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("TransactionNumber = {0}", db.BuildParameterName("TransactionNumber"))
        End If
        If x_cashierscrollhistory.TransactionDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If
        If x_cashierscrollhistory.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_cashierscrollhistory.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_cashierscrollhistory.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_cashierscrollhistory.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                sbUpdateSQL.Append(", ")
            End If
            sbUpdateSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sbUpdateSQL.Length = 0 Then
            Return 0
        End If

        ' With no criteria the row is chosen by the entity's CashierScrollHistoryId. With
        ' criteria, that text is placed into the SQL as given, and the entity's key is ignored.
        If String.IsNullOrEmpty(criteria) Then
            sbUpdateSQL.AppendFormat("  where  CashierScrollHistoryId = {0}", db.BuildParameterName("CashierScrollHistoryId"))
        Else
            sbUpdateSQL.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set " prefix is inserted at position 0 only after the set list is built.
        ' The comma checks above treat a non-empty builder as meaning a column is already listed,
        ' so adding the prefix first would put a comma before the first column.
        sbUpdateSQL.Insert(0, "update x_CashierScrollHistory set ")

        dbCommand = db.GetSqlStringCommand(sbUpdateSQL.ToString())

        'Add dbCommand Parameters 
        If x_cashierscrollhistory.OrgElementId IsNot Nothing Then
            ' Int32.MinValue is the marker for "set this column to NULL". Nothing means "leave the
            ' column out of the update". Any other value is written as given.
            If x_cashierscrollhistory.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_cashierscrollhistory.OrgElementId)
            End If
        End If
        If x_cashierscrollhistory.CashierId IsNot Nothing Then
            If x_cashierscrollhistory.CashierId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierId"), DbType.Int32, x_cashierscrollhistory.CashierId)
            End If
        End If
        If x_cashierscrollhistory.TransactionNumber IsNot Nothing Then
            If x_cashierscrollhistory.TransactionNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, x_cashierscrollhistory.TransactionNumber)
            End If
        End If
        If x_cashierscrollhistory.TransactionDate IsNot Nothing Then
            ' DateTime.MinValue is the marker for writing NULL into a date column, matching the
            ' Int32.MinValue rule for the integer columns.
            If x_cashierscrollhistory.TransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_cashierscrollhistory.TransactionDate)
            End If
        End If
        If x_cashierscrollhistory.CreatedBy IsNot Nothing Then
            If x_cashierscrollhistory.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashierscrollhistory.CreatedBy)
            End If
        End If
        If x_cashierscrollhistory.CreatedOn IsNot Nothing Then
            If x_cashierscrollhistory.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashierscrollhistory.CreatedOn)
            End If
        End If
        If x_cashierscrollhistory.LastModifiedBy IsNot Nothing Then
            If x_cashierscrollhistory.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashierscrollhistory.LastModifiedBy)
            End If
        End If
        If x_cashierscrollhistory.LastModifiedOn IsNot Nothing Then
            If x_cashierscrollhistory.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashierscrollhistory.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the where clause above refers to it. Both checks
        ' must stay on the same condition.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollHistoryId"), DbType.Int32, x_cashierscrollhistory.CashierScrollHistoryId)
        End If


        Dim RowsAffected As Int32
        'Execute Query
        Try
            If transaction Is Nothing Then
                'Execute the command
                RowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                'Execute the command within the transaction
                RowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction is supplied, its connection is left open so the caller can go on
            ' using the transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        ' This is the number of rows changed. It is 0 when the key or criteria matched no row.
        Return RowsAffected

    End Function


    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Delete(x_cashierscrollhistory As x_CashierScrollHistory) As Int32
        Return Delete(x_cashierscrollhistory, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Delete(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction) As Int32
        Return Delete(x_cashierscrollhistory, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    Public Shared Function Delete(x_cashierscrollhistory As x_CashierScrollHistory, transaction As DbTransaction, connectionStringName As String) As Int32
        Return Delete(x_cashierscrollhistory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="criteria">The parameter contains the condition for delete from the table</param>
    Public Shared Function Delete(criteria As String) As Int32
        ' No entity is passed, so criteria must be non-empty. An empty value falls through to the
        ' key path and dereferences Nothing.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="criteria">The parameter contains the condition for delete from the table</param>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Int32
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="criteria">The parameter contains the condition for delete from the table</param>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Int32
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to delete x_CashierScrollHistory
    ''' </summary>
    ''' <param name="x_cashierscrollhistory">The x_cashierscrollhistory parameter contains the values of x_cashierscrollhistory</param> 
    ''' <param name="criteria">The parameter contains the condition for delete from the table</param>
    Public Shared Function Delete(x_cashierscrollhistory As x_CashierScrollHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
        'Create Instance of Database
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create Command
        Dim dbCommand As DbCommand
        Dim RowsAffected As Int32
        Dim sbDeleteSQL As New StringBuilder()

        'Generate Delete SQL
        sbDeleteSQL.AppendFormat("delete from x_CashierScrollHistory")
        ' Without criteria the entity supplies the key, so it must not be Nothing. The
        ' criteria-only overloads pass Nothing for the entity, so they need non-empty criteria.
        If String.IsNullOrEmpty(criteria) Then

            sbDeleteSQL.AppendFormat(" where CashierScrollHistoryId =  {0}", db.BuildParameterName("CashierScrollHistoryId"))
        Else
            ' The criteria text becomes the whole where clause. It must be a complete condition
            ' written with the table's column names.
            sbDeleteSQL.AppendFormat(" where {0}", criteria)
        End If


        dbCommand = db.GetSqlStringCommand(sbDeleteSQL.ToString())

        If String.IsNullOrEmpty(criteria) Then

            ' This reads the entity, so a Nothing entity with empty criteria fails here before any
            ' SQL runs.
            db.AddInParameter(dbCommand, db.BuildParameterName("CashierScrollHistoryId"), DbType.Int32, x_cashierscrollhistory.CashierScrollHistoryId)
        End If

        'Execute Query
        Try
            If transaction Is Nothing Then
                'Execute the command
                RowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                'Execute the command within the transaction
                RowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction is supplied, its connection is left open for the caller to commit
            ' or roll back.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        ' This is the number of rows removed. It is 0 when nothing matched.
        Return RowsAffected

    End Function

#End Region

#Region "Reterive Method"

    ''' <summary>
    ''' This method is used to retrieve x_CashierScrollHistory
    ''' </summary>
    ''' <param name="criteria">The parameter contains the condition for retrieve the table</param>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_CashierScrollHistory)
        Dim db As Database
        Dim dataReader As DbDataReader

        Dim sqlCommand As String = "select * from x_CashierScrollHistory"
        ' Empty or Nothing criteria returns every row of the table.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        'Create Instance of Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Execute Query
        dataReader = Nothing
        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

            'Build the x_CashierScrollHistory collection
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed here even when BuildList throws, so it is never left open.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method is used to retrieve x_CashierScrollHistory
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_CashierScrollHistory)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method is used to retrieve x_CashierScrollHistory
    ''' </summary>
    ''' <param name="criteria">The parameter contains the condition for retrieve the table</param>
    Public Shared Function Retrieve(criteria As String) As List(Of x_CashierScrollHistory)
        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to Retrieve x_CashierScrollHistory
    ''' </summary>
    ''' <param name="cashierscrollhistoryid"></param>
    Public Shared Function RetrieveByKey(cashierscrollhistoryid As Int32, connectionStringName As String) As x_CashierScrollHistory
        ' The key is an Int32 formatted into the condition text. For example, 42 gives
        ' "CashierScrollHistoryId = 42".
        Dim x_cashierscrollhistoryList As List(Of x_CashierScrollHistory) = Retrieve(String.Format("CashierScrollHistoryId = {0}", cashierscrollhistoryid), connectionStringName)
        ' A key that matches no row returns Nothing. If several rows match, only the first one
        ' read is returned.
        If x_cashierscrollhistoryList.Count = 0 Then
            Return Nothing
        Else
            Return x_cashierscrollhistoryList(0)
        End If
    End Function
    ''' <summary>
    ''' This method is used to Retrieve x_CashierScrollHistory
    ''' </summary>
    ''' <param name="cashierscrollhistoryid"></param>
    Public Shared Function RetrieveByKey(cashierscrollhistoryid As Int32) As x_CashierScrollHistory
        Return RetrieveByKey(cashierscrollhistoryid, String.Empty)
    End Function


    ''' <summary>
    ''' This method is used to Retrieve x_CashierScrollHistory
    ''' </summary>
    ''' <param name="dataReader">The This parameter passed the value of type DbDataReader into BuildList function to fill the collection</param>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_CashierScrollHistory)
        Dim x_cashierscrollhistoryList As New List(Of x_CashierScrollHistory)()
        While dataReader.Read()
            'Create the Object of x_CashierScrollHistory
            Dim cashierScrollHistory As New x_CashierScrollHistory()

            ' A NULL column leaves the property at its default. Every column named here must exist
            ' in the select * result, or the name lookup throws.
            If Not IsDBNull(dataReader("CashierScrollHistoryId")) Then
                cashierScrollHistory.CashierScrollHistoryId = CInt(dataReader("CashierScrollHistoryId"))
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                cashierScrollHistory.OrgElementId = CInt(dataReader("OrgElementId"))
            End If
            If Not IsDBNull(dataReader("CashierId")) Then
                cashierScrollHistory.CashierId = CInt(dataReader("CashierId"))
            End If
            If Not IsDBNull(dataReader("TransactionNumber")) Then
                cashierScrollHistory.TransactionNumber = CInt(dataReader("TransactionNumber"))
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                cashierScrollHistory.TransactionDate = CDate(dataReader("TransactionDate"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                cashierScrollHistory.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                cashierScrollHistory.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                cashierScrollHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                cashierScrollHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            'Add the Object into the Collection
            x_cashierscrollhistoryList.Add(cashierScrollHistory)
        End While
        Return x_cashierscrollhistoryList
    End Function
    ''' <summary>
    ''' This method is used to convert DataTable object to collection of Entity
    ''' </summary>
    ''' <param name="dt">DataTable object </param>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_CashierScrollHistory)

        ' An empty table returns Nothing, not an empty list, so callers must test for Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim dr As DataRow
        Dim x_cashierscrollhistoryList As New List(Of x_CashierScrollHistory)
        Dim cashierScrollHistory As New x_CashierScrollHistory
        ' The property list is read once and reused for every row. Each public property needs a
        ' column of the same name in the table.
        Dim propertyInfos As PropertyInfo() = cashierScrollHistory.[GetType]().GetProperties()

        For iRecordsCount As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(iRecordsCount)
            ' A new entity is created for each row so the list never holds the same instance
            ' twice.
            cashierScrollHistory = New x_CashierScrollHistory

            For Each info As PropertyInfo In propertyInfos
                ' DBNull becomes Nothing on the property. Other values are assigned as stored, so
                ' the column type must be assignable to the property type or SetValue throws.
                If dr(info.Name) Is DBNull.Value Then
                    info.SetValue(cashierScrollHistory, Nothing, Nothing)
                Else
                    info.SetValue(cashierScrollHistory, dr(info.Name), Nothing)
                End If
            Next
            x_cashierscrollhistoryList.Add(cashierScrollHistory)
        Next


        cashierScrollHistory = Nothing
        propertyInfos = Nothing
        Return x_cashierscrollhistoryList

    End Function

    ''' <summary>
    ''' This method is used to convert collection of Entity to DataTable object
    ''' </summary>
    ''' <param name="x_cashierscrollhistoryList">list of the collection Entity</param>

    Public Shared Function ToDataTable(x_cashierscrollhistoryList As List(Of x_CashierScrollHistory)) As DataTable
        'return null if the collection have no records
        If x_cashierscrollhistoryList.Count = 0 Then
            Return Nothing
        End If

        ' Column names and types are taken from the first item's runtime type and then applied to
        ' every item.
        Dim propertyInfos As PropertyInfo() = x_cashierscrollhistoryList.Item(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim intCount As Integer = 0
        While intCount < propertyInfos.Length
            Dim propertyInfo As PropertyInfo = propertyInfos(intCount)
            If propertyInfo.PropertyType.IsGenericType Then
                ' Nullable property types cannot be used as DataColumn types, so the underlying
                ' type name is cut out of the type's text. For example,
                ' "System.Nullable`1[System.Int32]" becomes "System.Int32", which is then looked
                ' up with throwOnError off and case ignored.
                dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.[GetType](propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
            intCount += 1
        End While

        intCount = 0

        While intCount < x_cashierscrollhistoryList.Count
            Dim cashierScrollHistory As x_CashierScrollHistory = x_cashierscrollhistoryList(intCount)
            dr = dt.NewRow()
            Dim intColumnCount As Integer = 0
            While intColumnCount < propertyInfos.Length
                Dim propertyInfo As PropertyInfo = propertyInfos(intColumnCount)
                ' Nothing property values are stored as DBNull, because a DataRow field cannot
                ' hold Nothing.
                If propertyInfo.GetValue(cashierScrollHistory, Nothing) Is Nothing Then
                    dr(propertyInfo.Name) = DBNull.Value
                Else
                    dr(propertyInfo.Name) = propertyInfo.GetValue(cashierScrollHistory, Nothing)
                End If
                intColumnCount += 1
            End While
            dt.Rows.Add(dr)
            intCount += 1
        End While
        dr = Nothing
        propertyInfos = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
