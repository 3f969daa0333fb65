' Maps rows of the i_InventoryRegisterDetail table to and from i_InventoryRegisterDetail objects
' with hand-built SQL run through Enterprise Library's Database. Insert, Update and Delete each
' have thin overloads that fill in defaults and call one full worker. That worker picks the
' Database from a connection string name and builds a parameterized command. It runs the command
' either on its own connection or inside a caller's DbTransaction. Retrieve runs a select,
' optionally filtered by a raw criteria string, and hands the open reader to BuildList, which
' copies every row into a list before the reader is closed. ToListOfObjects and ToDataTable
' convert between DataTables and lists by reflecting over the public properties of
' i_InventoryRegisterDetail.
#Region "Using namespaces."
Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Every member is Shared and the class holds no fields, so nothing carries over between calls;
	''' each call builds its own Database and command.
	''' </summary>
	Public Class i_InventoryRegisterDetailDalc
#Region "Insert Overloads."
        ''' <summary>
        ''' Every short overload forwards to the four-argument Insert. Overloads without an id
        ''' parameter pass Nothing for the ByRef integer, so the generated key is computed but the
        ''' caller never sees it.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail)
            Insert(i_inventoryregisterdetail, Nothing, String.Empty, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal connectionStringName As String)
            Insert(i_inventoryregisterdetail, Nothing, connectionStringName, Nothing)
        End Sub 
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByRef InventoryRegisterDetailId AS Integer)
            Insert(i_inventoryregisterdetail, Nothing, String.Empty, InventoryRegisterDetailId)
        End Sub
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal connectionStringName As String, ByRef InventoryRegisterDetailId AS Integer)
            Insert(i_inventoryregisterdetail, Nothing, connectionStringName, InventoryRegisterDetailId)
        End Sub
        
        ''' <summary>
        ''' The connection string name only chooses which Database object builds the command. When a
        ''' transaction is given, the command runs on that transaction's connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction, ByRef InventoryRegisterDetailId AS Integer)
            Insert(i_inventoryregisterdetail, transaction, String.Empty, InventoryRegisterDetailId)
        End Sub
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(i_inventoryregisterdetail, transaction, connectionStringName, Nothing)
        End Sub
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction)
            Insert(i_inventoryregisterdetail, transaction, String.Empty, Nothing)
        End Sub
        ''' <summary>
        ''' Builds one batch made of an INSERT over all nine data columns followed by a SELECT of
        ''' the new identity. It binds one parameter per column and stores the scalar result in
        ''' InventoryRegisterDetailId. The key column is never in the column list, so the database
        ''' must generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InventoryRegisterDetailId AS Integer)
            ' Get the Database object.
            Dim db As Database
            ' A Nothing or empty name falls back to the name from ConfigManager. The same rule is
            ' used in Update, Delete and Retrieve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand as DbCommand
            Dim objValue as Object
            
            Dim sql As New StringBuilder

            ' The column list and the placeholder list below must stay in the same order, because
            ' SQL pairs them by position, not by name.
            sql.Append("insert into i_InventoryRegisterDetail(")
            sql.Append("[InventoryRegisterId], [ItemId], [Quantity], [Rate], [Amount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.AppendFormat("{0}", db.BuildParameterName("InventoryRegisterId") )
            sql.AppendFormat(", {0}", db.BuildParameterName("ItemId") )
            sql.AppendFormat(", {0}", db.BuildParameterName("Quantity") )
            sql.AppendFormat(", {0}", db.BuildParameterName("Rate") )
            sql.AppendFormat(", {0}", db.BuildParameterName("Amount") )
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy") )
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn") )
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy") )
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn") )
            sql.Append(")")
            ' Running this in the same batch returns the identity produced by this INSERT in the
            ' current scope, not one produced by a trigger. The value comes back as a numeric, so
            ' CInt below turns, for example, 42.0 into 42.
            sql.Append(" select scope_identity()")

            ' Parameters are bound after the command exists. Each name passed to AddInParameter
            ' must be built with BuildParameterName exactly as in the SQL text, or the placeholder
            ' stays unbound.
            dbCommand = db.GetSqlStringCommand(sql.ToString())
		' Here a Nothing property is inserted as an explicit NULL, so a column default does not
		' apply. DateTime.MinValue is also
		' sent as NULL. Unlike Update, other MinValue values are stored as they are.
		If i_inventoryregisterdetail.InventoryRegisterId IsNot Nothing Then
                objValue = i_inventoryregisterdetail.InventoryRegisterId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterId"), DbType.Int32, objValue)

            If i_inventoryregisterdetail.ItemId IsNot Nothing Then
                objValue = i_inventoryregisterdetail.ItemId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, objValue)

            If i_inventoryregisterdetail.Quantity IsNot Nothing Then
                objValue = i_inventoryregisterdetail.Quantity
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Decimal, objValue)

            If i_inventoryregisterdetail.Rate IsNot Nothing Then
                objValue = i_inventoryregisterdetail.Rate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Decimal, objValue)

            If i_inventoryregisterdetail.Amount IsNot Nothing Then
                objValue = i_inventoryregisterdetail.Amount
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, objValue)

            If i_inventoryregisterdetail.CreatedBy IsNot Nothing Then
                objValue = i_inventoryregisterdetail.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            ' AndAlso short-circuits, so .Value is read only when the property is not Nothing. A
            ' set CreatedOn equal to DateTime.MinValue is sent as NULL.
            If i_inventoryregisterdetail.CreatedOn IsNot Nothing AndAlso i_inventoryregisterdetail.CreatedOn.Value <> DateTime.MinValue Then
                objValue = i_inventoryregisterdetail.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If i_inventoryregisterdetail.LastModifiedBy IsNot Nothing Then
                objValue = i_inventoryregisterdetail.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            If i_inventoryregisterdetail.LastModifiedOn IsNot Nothing AndAlso i_inventoryregisterdetail.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = i_inventoryregisterdetail.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            Try
                ' Without a transaction the Database opens a connection for this call. With one,
                ' the command joins the caller's transaction, and committing or rolling back is
                ' left to the caller.
                If transaction Is Nothing Then
                    ' Execute the command against the database.
                    InventoryRegisterDetailId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    InventoryRegisterDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

               
            Catch ex As Exception
                ' The exception is passed on unchanged in type, so callers still get the original
                ' error. The Finally block runs first either way.
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. A transaction's
                ' connection stays open so the caller can run more commands in it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Overloads."
        ''' <summary>
        ''' Overloads without criteria match the single row whose InventoryRegisterDetailId equals
        ''' the object's key. Those with criteria update every row that matches the criteria text.
        ''' </summary>
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail) As Integer
            Return Update(i_inventoryregisterdetail, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction) As Integer
            Return Update(i_inventoryregisterdetail, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(i_inventoryregisterdetail, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal criteria As String) As Integer
            Return Update(i_inventoryregisterdetail, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(i_inventoryregisterdetail, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(i_inventoryregisterdetail, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Builds a partial UPDATE: only properties that are not Nothing become SET clauses, so
        ''' unset properties leave their columns untouched. The return value is the number of rows
        ''' affected, or 0 when there was nothing to set.
        ''' </summary>
        Public Shared Function Update(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As New StringBuilder
            ' A comma goes in only when the builder already holds a clause, so the first SET
            ' clause has no leading separator. Each block below repeats this rule.
            If i_inventoryregisterdetail.InventoryRegisterId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("InventoryRegisterId = {0}", db.BuildParameterName("InventoryRegisterId"))
            End If

            If i_inventoryregisterdetail.ItemId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ItemId = {0}", db.BuildParameterName("ItemId"))
            End If

            If i_inventoryregisterdetail.Quantity IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
            End If

            If i_inventoryregisterdetail.Rate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Rate = {0}", db.BuildParameterName("Rate"))
            End If

            If i_inventoryregisterdetail.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If

            If i_inventoryregisterdetail.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If i_inventoryregisterdetail.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If i_inventoryregisterdetail.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If i_inventoryregisterdetail.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When every property is Nothing, the method returns 0 without opening a connection.
            ' The criteria and transaction are ignored in that case.
            If sql.Length = 0 Then
                Return 0
            End If

            ' The criteria string is appended verbatim as SQL after WHERE and replaces the key
            ' filter. Because of that, the key parameter is bound only in the empty-criteria case
            ' further down.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  InventoryRegisterDetailId = {0}", db.BuildParameterName("InventoryRegisterDetailId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
			' The UPDATE prefix is added last because the comma checks above assume the builder
			' holds only SET clauses. Example: with only Quantity and Amount set and no criteria,
			' the text becomes "update i_InventoryRegisterDetail set Quantity = @Quantity, Amount
			' = @Amount  where  InventoryRegisterDetailId = @InventoryRegisterDetailId" on SQL
			' Server.
			sql.Insert(0, "update i_InventoryRegisterDetail set ")

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

		' Each parameter is bound only under the same not-Nothing test that added its SET clause,
		' so clauses and parameters always match. A value equal to the type's MinValue is stored
		' as NULL, which is how a caller clears a column through Update. For example, ItemId =
		' Integer.MinValue produces "ItemId = @ItemId" bound to DBNull.
		If i_inventoryregisterdetail.InventoryRegisterId IsNot Nothing Then
                If i_inventoryregisterdetail.InventoryRegisterId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterId"), DbType.Int32, i_inventoryregisterdetail.InventoryRegisterId)
                End If
            End If
		
            If i_inventoryregisterdetail.ItemId IsNot Nothing Then
                If i_inventoryregisterdetail.ItemId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, i_inventoryregisterdetail.ItemId)
                End If
            End If
		
            If i_inventoryregisterdetail.Quantity IsNot Nothing Then
                If i_inventoryregisterdetail.Quantity.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Decimal, i_inventoryregisterdetail.Quantity)
                End If
            End If
		
            If i_inventoryregisterdetail.Rate IsNot Nothing Then
                If i_inventoryregisterdetail.Rate.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Decimal, i_inventoryregisterdetail.Rate)
                End If
            End If
		
            If i_inventoryregisterdetail.Amount IsNot Nothing Then
                If i_inventoryregisterdetail.Amount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, i_inventoryregisterdetail.Amount)
                End If
            End If
		
            If i_inventoryregisterdetail.CreatedBy IsNot Nothing Then
                If i_inventoryregisterdetail.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_inventoryregisterdetail.CreatedBy)
                End If
            End If
		
            ' DateTime values follow the same rule: DateTime.MinValue clears the column, and any
            ' other value is written as given.
            If i_inventoryregisterdetail.CreatedOn IsNot Nothing Then
                If i_inventoryregisterdetail.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_inventoryregisterdetail.CreatedOn)
                End If
            End If
		
            If i_inventoryregisterdetail.LastModifiedBy IsNot Nothing Then
                If i_inventoryregisterdetail.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_inventoryregisterdetail.LastModifiedBy)
                End If
            End If
		
            If i_inventoryregisterdetail.LastModifiedOn IsNot Nothing Then
                If i_inventoryregisterdetail.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_inventoryregisterdetail.LastModifiedOn)
                End If
            End If
		
            ' Without criteria the WHERE clause names the key parameter, so the object's key must
            ' be bound here. If the key matches no row, the call returns 0.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterDetailId"), DbType.Int32, i_inventoryregisterdetail.InventoryRegisterDetailId)
            End If
            
            Try
                If transaction Is Nothing Then
                    ' Execute the command against the database.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    ' The result is the provider's count of rows affected by the UPDATE.
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If         		
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    ' Close the connection.
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete Overloads."
        ''' <summary>
        ''' Entity-based overloads delete by the object's InventoryRegisterDetailId. Criteria-based
        ''' overloads pass Nothing for the entity and delete by the criteria text instead.
        ''' </summary>
        Public Shared Function Delete(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail) As Integer
            Return Delete(i_inventoryregisterdetail, Nothing, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction) As Integer
            Return Delete(i_inventoryregisterdetail, Nothing, transaction, String.Empty)
        End Function
        Public Shared Function Delete(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(i_inventoryregisterdetail, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' These overloads are for deleting by a condition. The entity argument is read only when
        ''' criteria is empty, so Nothing is acceptable here.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds "delete from i_InventoryRegisterDetail where ..." either on the key parameter or
        ''' on the raw criteria. It returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal i_inventoryregisterdetail As i_InventoryRegisterDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As New StringBuilder
            sql.AppendFormat("delete from i_InventoryRegisterDetail")

            ' With criteria, every matching row is deleted. For example, "InventoryRegisterId = 5"
            ' removes all detail rows of register 5 in one statement.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where InventoryRegisterDetailId =  {0}", db.BuildParameterName("InventoryRegisterDetailId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' This is reached only when criteria is empty, so the entity must not be Nothing
                ' on this path.
                db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterDetailId"), DbType.Int32, i_inventoryregisterdetail.InventoryRegisterDetailId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Execute the command against the database.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    ' Close the connection.
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Overloads."
        ''' <summary>
        ''' Selects all columns, adds " where " plus the criteria text when criteria is given, and
        ''' materialises the whole result through BuildList. An empty result gives an empty list,
        ''' not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_InventoryRegisterDetail)
            Dim db As Database
            Dim sql = "select * from i_InventoryRegisterDetail"
            Dim dataReader As DbDataReader

            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria is concatenated as raw SQL. Empty or Nothing criteria returns every
                ' row in the table.
                sql += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing

            Try
                ' The reader stays open only while BuildList copies its rows. The Finally block
                ' then closes it, so the returned list does not depend on the reader.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return i_InventoryRegisterDetailDalc.BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' With no criteria and the default connection, this returns every row in the table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of i_InventoryRegisterDetail)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_InventoryRegisterDetail)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into a criteria string and returns the first match, or Nothing
        ''' when no row exists. For example, 17 becomes "select * from i_InventoryRegisterDetail
        ''' where InventoryRegisterDetailId = 17".
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal inventoryregisterdetailid AS Integer, ByVal connectionStringName As String) As i_InventoryRegisterDetail
             Dim i_inventoryregisterdetails As List(Of i_InventoryRegisterDetail) = Retrieve(String.Format("InventoryRegisterDetailId = {0}", inventoryregisterdetailid), connectionStringName)
            If i_inventoryregisterdetails.Count = 0 Then
                Return Nothing
            End If
            Return i_inventoryregisterdetails(0)
        End Function
        Public Shared Function RetrieveByKey(ByVal inventoryregisterdetailid AS Integer) As i_InventoryRegisterDetail
            Return RetrieveByKey(inventoryregisterdetailid, String.Empty)
        End Function

#End Region

#Region "Build List using DataReader."
        ''' <summary>
        ''' Reads the reader forward to its end and creates one object per row. Columns are looked
        ''' up by name, so the select must return every column read here.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_InventoryRegisterDetail)
            Dim i_inventoryregisterdetails As List(Of i_InventoryRegisterDetail) = New List(Of i_InventoryRegisterDetail)()
            Dim i_inventoryregisterdetail As i_InventoryRegisterDetail
            While dataReader.Read()
                i_inventoryregisterdetail = New i_InventoryRegisterDetail()
                ' A NULL column leaves its property as the constructor left it. A database NULL is
                ' not written into the object explicitly.
                If Not IsDBNull(dataReader("InventoryRegisterDetailId")) Then
                    i_inventoryregisterdetail.InventoryRegisterDetailId =  CType(dataReader("InventoryRegisterDetailId"), Integer)
                End If
                If Not IsDBNull(dataReader("InventoryRegisterId")) Then
                    i_inventoryregisterdetail.InventoryRegisterId =  CType(dataReader("InventoryRegisterId"), Integer)
                End If
                If Not IsDBNull(dataReader("ItemId")) Then
                    i_inventoryregisterdetail.ItemId =  CType(dataReader("ItemId"), Integer)
                End If
                If Not IsDBNull(dataReader("Quantity")) Then
                    i_inventoryregisterdetail.Quantity =  CType(dataReader("Quantity"), Decimal)
                End If
                If Not IsDBNull(dataReader("Rate")) Then
                    i_inventoryregisterdetail.Rate =  CType(dataReader("Rate"), Decimal)
                End If
                If Not IsDBNull(dataReader("Amount")) Then
                    i_inventoryregisterdetail.Amount =  CType(dataReader("Amount"), Decimal)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    i_inventoryregisterdetail.CreatedBy =  CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    i_inventoryregisterdetail.CreatedOn =  CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    i_inventoryregisterdetail.LastModifiedBy =  CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    i_inventoryregisterdetail.LastModifiedOn =  CType(dataReader("LastModifiedOn"), DateTime)
                End If
                i_inventoryregisterdetails.Add(i_inventoryregisterdetail)
            End While
            Return i_inventoryregisterdetails
        End Function
#End Region

#Region "Build List of object using DataTable."
        ''' <summary>
        ''' Builds one object per DataTable row by matching each public property to a column of the
        ''' same name through reflection.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_InventoryRegisterDetail)
            ' An empty table returns Nothing rather than an empty list, so callers must check for
            ' Nothing before iterating.
            If(dt.Rows.Count = 0) then
                Return Nothing
            End If

            Dim properties() as System.Reflection.PropertyInfo
            Dim list as List(Of i_InventoryRegisterDetail) = new List(Of i_InventoryRegisterDetail)
            Dim row as DataRow
            Dim obj as i_InventoryRegisterDetail = new i_InventoryRegisterDetail()
            ' The property list is read once from a throwaway instance and reused for every row.
            properties = obj.GetType().GetProperties()
            for i as Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                obj = new i_InventoryRegisterDetail()
                for Each objProperty as System.Reflection.PropertyInfo In properties
                    ' Every public property needs a column with its name, or the DataRow indexer
                    ' throws ArgumentException. Non-null values are assigned as stored, so each
                    ' column's type must be assignable to its property.
                    if row(objProperty.Name) Is DBNull.Value then
                        objProperty.SetValue(obj, Nothing, Nothing)
                    else
                        objProperty.SetValue(obj, row(objProperty.Name), Nothing)
                    end if
                Next
                list.Add(obj)
            Next
            obj = Nothing
            properties = Nothing
            Return list
        End Function

#End Region

#Region "Convert List to DataTable."
        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item. It is
        ''' the reverse of ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal i_inventoryregisterdetailList As List(Of i_InventoryRegisterDetail)) As DataTable
            ' An empty list returns Nothing, not an empty table.
            If(i_inventoryregisterdetailList.Count = 0) then
                Return Nothing
            End If

            ' Columns come from the runtime type of the first element, and every later element is
            ' read with those same properties.
            Dim properties() as System.Reflection.PropertyInfo = i_inventoryregisterdetailList(0).GetType().GetProperties()
            Dim dt as DataTable = new DataTable()
            Dim row as DataRow
            dim i as Integer = 0

            do while i < properties.Length
                dim objProperty as System.Reflection.PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so the inner type is pulled out of the
                ' type's name. For example, "System.Nullable`1[System.Int32]" gives
                ' "[System.Int32]", then "System.Int32" once the brackets are removed.
                ' Type.GetType is called without throwing and ignoring case.
                If objProperty.PropertyType.IsGenericType Then
                    dt.Columns.Add(new DataColumn(objProperty.Name, Type.GetType(objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(new DataColumn(objProperty.Name, objProperty.PropertyType))
                End If
                i+=1
            Loop
               
            i = 0
            do while i < i_inventoryregisterdetailList.Count
                dim obj as i_InventoryRegisterDetail = i_inventoryregisterdetailList(i)
                row = dt.NewRow()
                for Each objProperty as System.Reflection.PropertyInfo In properties
                    ' A Nothing value becomes DBNull, so a Nullable property with no value fits in
                    ' a column typed as its inner type.
                    if objProperty.GetValue(obj, Nothing) is Nothing then
                        row(objProperty.Name) = DBNull.Value
                    else
                        row(objProperty.Name) = objProperty.GetValue(obj, Nothing)
                    end if
                Next
                ' Rows are added in list order, so row index i matches list index i.
                dt.Rows.Add(row)
                i+=1
            Loop
            row = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region
    End Class
End Namespace
