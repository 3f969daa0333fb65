Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer 

    ''' <summary>
    ''' Shared-only data access for the l_Item table. Each public Insert, Update and Delete overload
    ''' passes its arguments to one main method of the same name. That method resolves a Database
    ''' from a connection string name, builds command text with named parameters and runs it, either
    ''' on its own connection or inside a transaction the caller supplies. Retrieve reads rows back
    ''' into Model.l_Item objects through BuildList. Two reflection helpers convert between lists of
    ''' l_Item and a DataTable.
    ''' </summary>
    Public Class l_ItemDalc

#Region "Insert Overloads"

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item)
                ' Passing the literal Nothing for the ByRef Decimal gives the main method a
                ' temporary that starts at 0. The new identity is written into that temporary and
                ' then discarded; use an overload that takes ItemId to get it back. The empty
                ' connection string name makes the main method fall back to
                ' ConfigManager.ConnectionStringName.
                Insert(l_item, Nothing, String.Empty, Nothing)
                    
	End Sub

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal connectionStringName As String)
                ' Inserts through the named connection string. As in the simplest overload, the
                ' generated identity goes into a temporary and is not returned.
                Insert(l_item, Nothing, connectionStringName, Nothing)
                    
	End Sub
	
	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' <param name="ItemId"> identity parameter</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByRef ItemId As Decimal)
                ' ItemId is passed by reference straight through, so after a successful call it
                ' holds the identity the database assigned to the new row.
                Insert(l_item, Nothing, String.Empty, ItemId)
                    
	End Sub

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	 ''' <param name="ItemId"> identity parameter</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal connectionStringName As String, ByRef ItemId As Decimal)
                ' Combines a named connection string with returning the new identity through
                ' ItemId.
                Insert(l_item, Nothing, connectionStringName, ItemId)
                    
	End Sub

#End Region

#Region "Insert overloads with Transaction"

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' <param name="ItemId"> identity parameter</param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction, ByRef ItemId As Decimal)
                ' With a transaction, the insert runs on the transaction's connection, and the
                ' main method leaves that connection open. Commit, rollback and closing stay with
                ' the caller.
                Insert(l_item, transaction, String.Empty, ItemId)
                    
	End Sub

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
                ' The Database object is still created from the given name, but the command runs
                ' through the transaction. The identity is discarded.
                Insert(l_item, transaction, connectionStringName, Nothing)
                    
	End Sub

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction)
                ' Transaction with the default connection string name; the new identity is not
                ' returned.
                Insert(l_item, transaction, String.Empty, Nothing)
                    
	End Sub

#End Region

#Region "Insert Main Method"

	 ''' <summary>
	 ''' Inserts a record into the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be inserted</param>
	 ''' <param name="ItemId"> identity parameter</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Sub Insert(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ItemId As Decimal)

                ' Every main method resolves the connection the same way. A null or empty name
                ' uses ConfigManager.ConnectionStringName; any other value is looked up by
                ' DatabaseFactory.
                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim cmd As DbCommand
                ' tempValue is reused for every column. It holds either the property value or
                ' DBNull.Value, so a missing value reaches the database as SQL NULL instead of
                ' being left out of the column list.
                Dim tempValue As Object

                Dim query As StringBuilder = New StringBuilder()

                ' The column list and the VALUES list must stay in the same order and have the
                ' same count, 23 entries each. Adding a column means changing this list, the
                ' placeholders below and the parameter block. ItemId is absent because the
                ' database generates it.
                query.Append("insert into l_Item(")
		query.Append("[CategoryId], [AuthorId], [LanguageId], [ItemTypeId], [PublisheId], [Title], [Edition], [Price], [Binding], [NoOfQuantity], [MinimumQuantity], [Location1], [Location2], [Location3], [LibraryReferenceNo], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [ISBN], [DateOfPublication], [PlaceOfPublication], [PurchaseDate]")
		query.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix. The same call is made again
		' when each parameter is added, so the name in the text and the name on the command always
		' match.
		query.AppendFormat("{0}", db.BuildParameterName("CategoryId")) 
		query.AppendFormat(", {0}", db.BuildParameterName("AuthorId")) 
		query.AppendFormat(", {0}", db.BuildParameterName("LanguageId")) 
		query.AppendFormat(", {0}", db.BuildParameterName("ItemTypeId")) 
		query.AppendFormat(", {0}", db.BuildParameterName("PublisheId")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Title")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Edition")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Price")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Binding")) 
		query.AppendFormat(", {0}", db.BuildParameterName("NoOfQuantity")) 
		query.AppendFormat(", {0}", db.BuildParameterName("MinimumQuantity")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Location1")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Location2")) 
		query.AppendFormat(", {0}", db.BuildParameterName("Location3")) 
		query.AppendFormat(", {0}", db.BuildParameterName("LibraryReferenceNo")) 
		query.AppendFormat(", {0}", db.BuildParameterName("CreatedBy")) 
		query.AppendFormat(", {0}", db.BuildParameterName("CreatedOn")) 
		query.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy")) 
		query.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn")) 
		query.AppendFormat(", {0}", db.BuildParameterName("ISBN")) 
		query.AppendFormat(", {0}", db.BuildParameterName("DateOfPublication")) 
		query.AppendFormat(", {0}", db.BuildParameterName("PlaceOfPublication")) 
		query.AppendFormat(", {0}", db.BuildParameterName("PurchaseDate")) 
		query.Append(")")

                ' The trailing select makes the batch return the identity generated in this scope
                ' as a single value. ExecuteScalar reads that value back into ItemId. Without it
                ' there would be no result for ExecuteScalar to return.
                query.Append(" select scope_identity()")
                ' The text becomes a plain text command. The parameters added below follow the
                ' same order as the placeholders in the VALUES list.
                cmd = db.GetSqlStringCommand(query.ToString())

                ' A Nullable Decimal is sent as is when HasValue is true, otherwise as NULL.
                ' Unlike Update, Insert gives Decimal.MinValue no special meaning for these
                ' columns, so that value would be stored as a number.
                If l_item.CategoryId.HasValue Then
                    tempValue = l_item.CategoryId
                Else
                    tempValue = DBNull.Value
                End If
                ' The DbType decides how the value is bound: the id columns, Price and both
                ' quantity columns all go as Decimal.
                db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Decimal, tempValue)
                If l_item.AuthorId.HasValue Then
                    tempValue = l_item.AuthorId
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("AuthorId"), DbType.Decimal, tempValue)
                If l_item.LanguageId.HasValue Then
                    tempValue = l_item.LanguageId
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LanguageId"), DbType.Decimal, tempValue)
                If l_item.ItemTypeId.HasValue Then
                    tempValue = l_item.ItemTypeId
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("ItemTypeId"), DbType.Decimal, tempValue)
                If l_item.PublisheId.HasValue Then
                    tempValue = l_item.PublisheId
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("PublisheId"), DbType.Decimal, tempValue)
                ' Strings are tested for Nothing only. An empty string is stored as an empty
                ' string, not as NULL.
                If l_item.Title IsNot Nothing Then
                    tempValue = l_item.Title
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Title"), DbType.String, tempValue)
                If l_item.Edition IsNot Nothing Then
                    tempValue = l_item.Edition
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Edition"), DbType.String, tempValue)
                If l_item.Price.HasValue Then
                    tempValue = l_item.Price
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Price"), DbType.Decimal, tempValue)
                If l_item.Binding IsNot Nothing Then
                    tempValue = l_item.Binding
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Binding"), DbType.String, tempValue)
                If l_item.NoOfQuantity.HasValue Then
                    tempValue = l_item.NoOfQuantity
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("NoOfQuantity"), DbType.Decimal, tempValue)
                If l_item.MinimumQuantity.HasValue Then
                    tempValue = l_item.MinimumQuantity
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("MinimumQuantity"), DbType.Decimal, tempValue)
                If l_item.Location1 IsNot Nothing Then
                    tempValue = l_item.Location1
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Location1"), DbType.String, tempValue)
                If l_item.Location2 IsNot Nothing Then
                    tempValue = l_item.Location2
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Location2"), DbType.String, tempValue)
                If l_item.Location3 IsNot Nothing Then
                    tempValue = l_item.Location3
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("Location3"), DbType.String, tempValue)
                If l_item.LibraryReferenceNo IsNot Nothing Then
                    tempValue = l_item.LibraryReferenceNo
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LibraryReferenceNo"), DbType.String, tempValue)
                ' CreatedBy and LastModifyBy are Int32 properties, so they are bound as
                ' DbType.Int32, while the id columns above use DbType.Decimal.
                If l_item.CreatedBy.HasValue Then
                    tempValue = l_item.CreatedBy
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, tempValue)
                ' A date counts as absent both when the Nullable has no value and when it holds
                ' DateTime.MinValue. So a default-initialised date is stored as NULL, not as the
                ' year-one value. The same two-part test is used for every date column in this
                ' method.
                If l_item.CreatedOn.HasValue AndAlso l_item.CreatedOn.Value <> DateTime.MinValue Then
                    tempValue = l_item.CreatedOn
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempValue)
                If l_item.LastModifyBy.HasValue Then
                    tempValue = l_item.LastModifyBy
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, tempValue)
                If l_item.LastModifiedOn.HasValue AndAlso l_item.LastModifiedOn.Value <> DateTime.MinValue Then
                    tempValue = l_item.LastModifiedOn
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempValue)
                If l_item.ISBN IsNot Nothing Then
                    tempValue = l_item.ISBN
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("ISBN"), DbType.String, tempValue)
                If l_item.DateOfPublication.HasValue AndAlso l_item.DateOfPublication.Value <> DateTime.MinValue Then
                    tempValue = l_item.DateOfPublication
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("DateOfPublication"), DbType.DateTime, tempValue)
                If l_item.PlaceOfPublication IsNot Nothing Then
                    tempValue = l_item.PlaceOfPublication
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("PlaceOfPublication"), DbType.String, tempValue)
                If l_item.PurchaseDate.HasValue AndAlso l_item.PurchaseDate.Value <> DateTime.MinValue Then
                    tempValue = l_item.PurchaseDate
                Else
                    tempValue = DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, tempValue)
                ' Without a transaction, the Database opens and uses its own connection. With a
                ' transaction, the command runs on the transaction's connection.
                Try
                    If transaction Is Nothing Then

                        ' CDec turns the scalar from scope_identity, which SQL Server returns as a
                        ' numeric value, into the Decimal key. If the insert fails, an exception
                        ' is raised before this assignment, so ItemId keeps whatever value it had
                        ' on entry.
                        ItemId = CDec(db.ExecuteScalar(cmd))


                    Else

                        ItemId = CDec(db.ExecuteScalar(cmd, transaction))

                    End If

                Catch ex As Exception
                    ' Any failure is passed on to the caller; the Finally block runs as the
                    ' exception leaves the Try.
                    Throw ex
                Finally
                    ' Cleanup applies only without a transaction, because a transaction's
                    ' connection belongs to the caller and must stay open for its later commands
                    ' and the commit. The Connection and State checks skip the close when no
                    ' connection is attached or it is already closed.
                    If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End Try
	End Sub

#End Region
	
#Region "Update Overloads"

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item) As Integer
                ' Every Update overload returns the affected-row count from the main method.
                ' Without criteria, the row is matched by l_item.ItemId.
                Dim count As Integer = Update(l_item, Nothing, Nothing, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction) As Integer
                ' Runs inside the caller's transaction on the default connection string; the
                ' connection is left open for the caller.
                Dim count As Integer = Update(l_item, Nothing, transaction, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                ' Transaction plus a named connection string; the row is still matched by
                ' l_item.ItemId.
                Dim count As Integer = Update(l_item, Nothing, transaction, connectionStringName)
                Return count
	End Function

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal criteria As String) As Integer
                ' criteria is a raw SQL condition placed after WHERE in place of the ItemId match.
                ' For example, "CategoryId = 3" applies the same assignments to every row in that
                ' category, so one call can change many rows.
                Dim count As Integer = Update(l_item, criteria, Nothing, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal criteria As String, ByVal connectionStringName As String) As Integer
               ' Criteria-based update against a named connection string.
               Dim count As Integer = Update(l_item, criteria, Nothing, connectionStringName)
                Return count
	End Function

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
                ' Criteria-based update inside the caller's transaction.
                Dim count As Integer = Update(l_item, criteria, transaction, String.Empty)
                Return count
	End Function

#End Region

#Region "Update Main Method"

	 ''' <summary>
	 ''' Updates a record in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="l_item">Model.l_Item object which is to be updated</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Update(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

                ' Same connection resolution as Insert: an empty name falls back to
                ' ConfigManager.ConnectionStringName.
                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim cmd As DbCommand

                ' query first collects only the SET assignments. The "update l_Item set " prefix
                ' is inserted at the front once the list is known, which lets the emptiness of the
                ' builder serve both as the comma test and as the nothing-to-update test.
                Dim query As StringBuilder = New StringBuilder()

                ' A column is written only when the model carries a value: HasValue for Nullable
                ' fields, IsNot Nothing for strings. A property left unset keeps the existing
                ' column value instead of overwriting it with NULL.
                If l_item.CategoryId.HasValue Then
                    ' A comma goes before every assignment except the first. The builder is still
                    ' empty before the first one, so checking its text is enough.
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("CategoryId = {0}", db.BuildParameterName("CategoryId")) 
                End If
                
                ' This pattern repeats for each column. The column name, the placeholder name and
                ' the tested property must stay in step with the matching parameter block further
                ' down.
                If l_item.AuthorId.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("AuthorId = {0}", db.BuildParameterName("AuthorId")) 
                End If
                
                If l_item.LanguageId.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("LanguageId = {0}", db.BuildParameterName("LanguageId")) 
                End If
                
                If l_item.ItemTypeId.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("ItemTypeId = {0}", db.BuildParameterName("ItemTypeId")) 
                End If
                
                If l_item.PublisheId.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("PublisheId = {0}", db.BuildParameterName("PublisheId")) 
                End If
                
                If l_item.Title IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Title = {0}", db.BuildParameterName("Title")) 
                End If
                
                If l_item.Edition IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Edition = {0}", db.BuildParameterName("Edition")) 
                End If
                
                If l_item.Price.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Price = {0}", db.BuildParameterName("Price")) 
                End If
                
                If l_item.Binding IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Binding = {0}", db.BuildParameterName("Binding")) 
                End If
                
                If l_item.NoOfQuantity.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("NoOfQuantity = {0}", db.BuildParameterName("NoOfQuantity")) 
                End If
                
                If l_item.MinimumQuantity.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("MinimumQuantity = {0}", db.BuildParameterName("MinimumQuantity")) 
                End If
                
                If l_item.Location1 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Location1 = {0}", db.BuildParameterName("Location1")) 
                End If
                
                If l_item.Location2 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Location2 = {0}", db.BuildParameterName("Location2")) 
                End If
                
                If l_item.Location3 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("Location3 = {0}", db.BuildParameterName("Location3")) 
                End If
                
                If l_item.LibraryReferenceNo IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("LibraryReferenceNo = {0}", db.BuildParameterName("LibraryReferenceNo")) 
                End If
                
                If l_item.CreatedBy.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy")) 
                End If
                
                ' Dates are included whenever HasValue is true, including Date.MinValue. That
                ' value is turned into NULL when the parameters are bound below.
                If l_item.CreatedOn.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn")) 
                End If
                
                If l_item.LastModifyBy.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy")) 
                End If
                
                If l_item.LastModifiedOn.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")) 
                End If
                
                If l_item.ISBN IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("ISBN = {0}", db.BuildParameterName("ISBN")) 
                End If
                
                If l_item.DateOfPublication.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("DateOfPublication = {0}", db.BuildParameterName("DateOfPublication")) 
                End If
                
                If l_item.PlaceOfPublication IsNot Nothing Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("PlaceOfPublication = {0}", db.BuildParameterName("PlaceOfPublication")) 
                End If
                
                If l_item.PurchaseDate.HasValue Then
                    If Not String.IsNullOrEmpty(query.ToString()) Then
                        query.Append(", ")
                    End If

                    query.AppendFormat("PurchaseDate = {0}", db.BuildParameterName("PurchaseDate")) 
                End If
                
                ' With no field to set there is no valid statement, so the method returns 0
                ' without opening a connection. That is the same count as an update that matched
                ' no row.
                If query.Length = 0 Then
                    Return 0
                End If

                ' Without criteria, the statement targets one row by its key. The ItemId parameter
                ' is added further down under the same condition.
                If String.IsNullOrEmpty(criteria) Then

                    query.AppendFormat("  where  ItemId = {0}", db.BuildParameterName("ItemId"))

                Else

                    ' criteria is appended verbatim. It must be a complete condition in the
                    ' server's SQL dialect, and no parameters are bound for it here.
                    query.AppendFormat(" where {0}", criteria)

                End If

                ' Worked example: with only Title and Price set and no criteria, the text becomes
                ' "update l_Item set Title = <p>Title, Price = <p>Price  where  ItemId =
                ' <p>ItemId". Here <p> is the prefix supplied by BuildParameterName.
                query.Insert(0, "update l_Item set ")

                cmd = db.GetSqlStringCommand(query.ToString())
                ' Parameters are added under exactly the same conditions as the assignments above,
                ' so every placeholder gets one value and no extra parameters exist. Changing one
                ' condition without the other breaks the command. For numeric fields,
                ' Decimal.MinValue is the sentinel that clears a column: it is sent as NULL
                ' instead of as a number.
                If l_item.CategoryId.HasValue Then
                    If l_item.CategoryId.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CategoryId"), DbType.Decimal, l_item.CategoryId)
                    End If
                End If
                If l_item.AuthorId.HasValue Then
                    If l_item.AuthorId.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("AuthorId"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("AuthorId"), DbType.Decimal, l_item.AuthorId)
                    End If
                End If
                If l_item.LanguageId.HasValue Then
                    If l_item.LanguageId.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LanguageId"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LanguageId"), DbType.Decimal, l_item.LanguageId)
                    End If
                End If
                If l_item.ItemTypeId.HasValue Then
                    If l_item.ItemTypeId.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("ItemTypeId"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("ItemTypeId"), DbType.Decimal, l_item.ItemTypeId)
                    End If
                End If
                If l_item.PublisheId.HasValue Then
                    If l_item.PublisheId.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("PublisheId"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("PublisheId"), DbType.Decimal, l_item.PublisheId)
                    End If
                End If
                ' Strings are bound as given with no sentinel. A text column can be set to any
                ' text, including an empty string, but cannot be set back to NULL through this
                ' method.
                If l_item.Title IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Title"), DbType.String, l_item.Title)
                End If
                If l_item.Edition IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Edition"), DbType.String, l_item.Edition)
                End If
                ' Price follows the same rule as the id columns: Decimal.MinValue writes NULL, and
                ' any other value is stored.
                If l_item.Price.HasValue Then
                    If l_item.Price.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("Price"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("Price"), DbType.Decimal, l_item.Price)
                    End If
                End If
                If l_item.Binding IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Binding"), DbType.String, l_item.Binding)
                End If
                If l_item.NoOfQuantity.HasValue Then
                    If l_item.NoOfQuantity.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("NoOfQuantity"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("NoOfQuantity"), DbType.Decimal, l_item.NoOfQuantity)
                    End If
                End If
                If l_item.MinimumQuantity.HasValue Then
                    If l_item.MinimumQuantity.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("MinimumQuantity"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("MinimumQuantity"), DbType.Decimal, l_item.MinimumQuantity)
                    End If
                End If
                If l_item.Location1 IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Location1"), DbType.String, l_item.Location1)
                End If
                If l_item.Location2 IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Location2"), DbType.String, l_item.Location2)
                End If
                If l_item.Location3 IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("Location3"), DbType.String, l_item.Location3)
                End If
                If l_item.LibraryReferenceNo IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("LibraryReferenceNo"), DbType.String, l_item.LibraryReferenceNo)
                End If
                ' Int32 fields use Int32.MinValue as their NULL sentinel, matching the
                ' Decimal.MinValue rule above.
                If l_item.CreatedBy.HasValue Then
                    If l_item.CreatedBy.Value = Int32.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, l_item.CreatedBy)
                    End If
                End If
                ' Date.MinValue clears the column to NULL; any other date is written as given.
                If l_item.CreatedOn.HasValue Then
                    If l_item.CreatedOn.Value = Date.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, l_item.CreatedOn)
                    End If
                End If
                If l_item.LastModifyBy.HasValue Then
                    If l_item.LastModifyBy.Value = Int32.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, l_item.LastModifyBy)
                    End If
                End If
                If l_item.LastModifiedOn.HasValue Then
                    If l_item.LastModifiedOn.Value = Date.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_item.LastModifiedOn)
                    End If
                End If
                If l_item.ISBN IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("ISBN"), DbType.String, l_item.ISBN)
                End If
                If l_item.DateOfPublication.HasValue Then
                    If l_item.DateOfPublication.Value = Date.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("DateOfPublication"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("DateOfPublication"), DbType.DateTime, l_item.DateOfPublication)
                    End If
                End If
                If l_item.PlaceOfPublication IsNot Nothing Then
                    db.AddInParameter(cmd, db.BuildParameterName("PlaceOfPublication"), DbType.String, l_item.PlaceOfPublication)
                End If
                If l_item.PurchaseDate.HasValue Then
                    If l_item.PurchaseDate.Value = Date.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, l_item.PurchaseDate)
                    End If
                End If

                ' The key parameter is needed only by the default WHERE clause. With criteria it
                ' is left off, so the command carries no unused parameter.
                If String.IsNullOrEmpty(criteria) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Decimal, l_item.ItemId)
                End If

                ' Returns the row count reported by ExecuteNonQuery; 0 means the key or the
                ' criteria matched nothing.
                Try
                    Dim count As Integer
                    If transaction Is Nothing Then
                        count = db.ExecuteNonQuery(cmd)
                    Else
                        count = db.ExecuteNonQuery(cmd, transaction)
                    End If
                    Return count
                Catch ex As Exception
                    Throw ex
                Finally
                    ' Same cleanup rule as Insert: close only a connection this call opened, never
                    ' the one behind a transaction.
                    If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End Try

        End Function

#End Region

#Region "Delete Overloads"
	 ''' <summary>
	 ''' Deletes a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be deleted</param>
	Public Overloads Shared Function Delete(ByVal l_item As Pelravia.Bank.Model.l_Item) As Integer
                ' Deletes the row whose ItemId equals l_item.ItemId and returns the number of rows
                ' removed.
                Dim count As Integer = Delete(l_item, Nothing, Nothing, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Deletes a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be deleted</param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Function Delete(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction) As Integer
                ' Keyed delete inside the caller's transaction; the connection is left open for
                ' the caller.
                Dim count As Integer = Delete(l_item, Nothing, transaction, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Deletes a record in the l_Item table.
	 ''' </summary>
	 ''' <param name="l_item">Model.l_Item object which is to be deleted</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Delete(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                ' Keyed delete inside a transaction, with the Database resolved from the given
                ' name.
                Dim count As Integer = Delete(l_item, Nothing, transaction, connectionStringName)
                Return count
	End Function

	 ''' <summary>
	 ''' Deletes records in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
                ' The criteria-only overloads pass Nothing for the item. This works only because
                ' the main method reads l_item when criteria is empty. Here criteria therefore
                ' must not be empty, or the main method would dereference Nothing.
                Dim count As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
                Return count
	End Function

	 ''' <summary>
	 ''' Deletes records in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
                ' Criteria-based delete on a named connection string; l_item is Nothing, so
                ' criteria must be supplied.
                Dim count As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
                Return count
	End Function

	 ''' <summary>
	 ''' Deletes records in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' transaction object <param name="transaction"></param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
                ' Criteria-based delete inside the caller's transaction.
                Dim count As Integer = Delete(Nothing, criteria, transaction, String.Empty)
                Return count
	End Function

#End Region
	
#Region "Delete Main Method"

	 ''' <summary>
	 ''' Deletes a record in the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="l_item">Model.l_Item object which is to be deleted</param>
	 ''' transaction object <param name="transaction"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Delete(ByVal l_item As Pelravia.Bank.Model.l_Item, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim cmd As DbCommand

                Dim query As StringBuilder = New StringBuilder()
                ' Every statement built here has a WHERE clause, taken either from the key or from
                ' criteria. No call through this method deletes the whole table unless criteria
                ' itself matches every row.
                query.AppendFormat("delete from l_Item")
                
                If String.IsNullOrEmpty(criteria) Then

                    query.AppendFormat(" where ItemId =  {0}", db.BuildParameterName("ItemId"))

                Else

                    ' As in Update, criteria goes in as raw SQL. A condition such as "CategoryId =
                    ' 3" removes every matching row in one statement.
                    query.AppendFormat(" where {0}", criteria)

                End If

                cmd = db.GetSqlStringCommand(query.ToString())

                ' The key parameter is bound only on the keyed path, mirroring the text. This is
                ' the only place l_item is dereferenced, so l_item may be Nothing whenever
                ' criteria is supplied.
                If String.IsNullOrEmpty(criteria) Then

                    db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Decimal, l_item.ItemId)

                End If
                ' Returns the rows removed. As in the other main methods, the connection is closed
                ' afterwards only when no transaction was given.
                Try
                    Dim count As Integer
                    If transaction Is Nothing Then
                        count = db.ExecuteNonQuery(cmd)
                    Else
                        count = db.ExecuteNonQuery(cmd, transaction)
                    End If
                    Return count
                Catch ex As Exception
                    Throw ex
                Finally
                    If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End Try
	End Function

#End Region
	
#Region "Select Retrieve Method"

	 ''' <summary>
	 ''' Selects records from the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.l_Item)
                ' select * reads every column, and BuildList then picks columns by name. criteria,
                ' when given, is appended raw: "LanguageId = 2" produces "select * from l_Item
                ' where LanguageId = 2".
                Dim query As String = "select * from l_Item"

                If Not String.IsNullOrEmpty(criteria) Then
                    query &= " where " & criteria
                End If

                Dim db As Database

                ' Same fallback to ConfigManager.ConnectionStringName when no name is given.
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim dataReader As DbDataReader = Nothing

                Try

                    ' The query runs as plain text with no parameters. BuildList reads the reader
                    ' to the end before the Finally closes it, so the returned list no longer
                    ' depends on the reader.
                    dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                    Return BuildList(dataReader)

                Catch ex As Exception

                    Throw (ex)

                Finally

                    ' The reader is closed on both success and failure; the IsClosed check avoids
                    ' closing it twice.
                    If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If

                End Try
	End Function

	 ''' <summary>
	 ''' Selects all records from the l_Item table.
	 ''' </summary>
	Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.l_Item)
                ' No criteria and the default connection: returns every row of the table.
                Return l_itemDalc.Retrieve(String.Empty, String.Empty)
    End Function

	 ''' <summary>
	 ''' Selects records from the l_Item table.
	 ''' </summary>
	 ''' table <param name="Criteria"></param>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.l_Item)
                ' Filters by a raw criteria string on the default connection.
                Return l_itemDalc.Retrieve(criteria, String.Empty)
	End Function

	 ''' <summary>
	 ''' Selects a single record from the l_Item table.
	 ''' </summary>
	 ''' <param name="itemid">identity parameter</param>
	 ''' <param name="connectionStringName">name of the connection string that will be used for accessing data.</param>
	Public Overloads Shared Function RetrieveByKey(ByVal itemid As Decimal, ByVal connectionStringName As String) As Pelravia.Bank.Model.l_Item
        
            ' The key is formatted into a criteria string, for example 42 gives "ItemId = 42", and
            ' passed through Retrieve. Only the first row is returned, or Nothing when no row
            ' matches.
            Dim tempList As List(Of Pelravia.Bank.Model.l_Item) = Retrieve(String.Format("ItemId = {0}", itemid), connectionStringName)
            If tempList.Count=0 then
                Return Nothing
            Else
                Return tempList(0)
            End If
        
	End Function

	 ''' <summary>
	 ''' Selects a single record from the l_Item table.
	 ''' </summary>
	 ''' <param name="itemid">identity parameter</param>
	Public Overloads Shared Function RetrieveByKey(ByVal itemid As Decimal) As Pelravia.Bank.Model.l_Item
		' Keyed lookup on the default connection string.
		Return l_itemDalc.RetrieveByKey(itemid, String.Empty)
	End Function
#End Region

#Region "Build List"

	''' <summary>
	''' Builds a List of objects of Model.l_Item type from a DataReader object.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.l_Item)

		' When there are no rows, an empty list is returned, not Nothing. ToListOfObjects behaves
		' differently for an empty table.
		Dim retList As List(Of Pelravia.Bank.Model.l_Item) = New List(Of Pelravia.Bank.Model.l_Item)()

		' Each Read moves to the next row and one new entity is built per row, so the list keeps
		' the reader's row order.
		While dataReader.Read()
			Dim entity As Pelravia.Bank.Model.l_Item = New Pelravia.Bank.Model.l_Item()
			' Columns are looked up by name, so the result set must contain every column read here
			' or the indexer throws. A NULL column leaves the property at whatever value the
			' l_Item constructor gave it.
			if Not IsDBNull(dataReader("ItemId")) Then
                   			' CDec, CStr, CInt and CDate convert the boxed database value to the
                   			' property type. A value that cannot be converted stops the whole list
                   			' from being built.
                   			entity.ItemId = CDec(dataReader("ItemId"))
			End If
			if Not IsDBNull(dataReader("CategoryId")) Then
                   			entity.CategoryId = CDec(dataReader("CategoryId"))
			End If
			if Not IsDBNull(dataReader("AuthorId")) Then
                   			entity.AuthorId = CDec(dataReader("AuthorId"))
			End If
			if Not IsDBNull(dataReader("LanguageId")) Then
                   			entity.LanguageId = CDec(dataReader("LanguageId"))
			End If
			if Not IsDBNull(dataReader("ItemTypeId")) Then
                   			entity.ItemTypeId = CDec(dataReader("ItemTypeId"))
			End If
			if Not IsDBNull(dataReader("PublisheId")) Then
                   			entity.PublisheId = CDec(dataReader("PublisheId"))
			End If
			if Not IsDBNull(dataReader("Title")) Then
                   			entity.Title = CStr(dataReader("Title"))
			End If
			if Not IsDBNull(dataReader("Edition")) Then
                   			entity.Edition = CStr(dataReader("Edition"))
			End If
			if Not IsDBNull(dataReader("Price")) Then
                   			entity.Price = CDec(dataReader("Price"))
			End If
			if Not IsDBNull(dataReader("Binding")) Then
                   			entity.Binding = CStr(dataReader("Binding"))
			End If
			if Not IsDBNull(dataReader("NoOfQuantity")) Then
                   			entity.NoOfQuantity = CDec(dataReader("NoOfQuantity"))
			End If
			if Not IsDBNull(dataReader("MinimumQuantity")) Then
                   			entity.MinimumQuantity = CDec(dataReader("MinimumQuantity"))
			End If
			if Not IsDBNull(dataReader("Location1")) Then
                   			entity.Location1 = CStr(dataReader("Location1"))
			End If
			if Not IsDBNull(dataReader("Location2")) Then
                   			entity.Location2 = CStr(dataReader("Location2"))
			End If
			if Not IsDBNull(dataReader("Location3")) Then
                   			entity.Location3 = CStr(dataReader("Location3"))
			End If
			if Not IsDBNull(dataReader("LibraryReferenceNo")) Then
                   			entity.LibraryReferenceNo = CStr(dataReader("LibraryReferenceNo"))
			End If
			if Not IsDBNull(dataReader("CreatedBy")) Then
                   			entity.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			if Not IsDBNull(dataReader("CreatedOn")) Then
                   			entity.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			if Not IsDBNull(dataReader("LastModifyBy")) Then
                   			entity.LastModifyBy = CInt(dataReader("LastModifyBy"))
			End If
			if Not IsDBNull(dataReader("LastModifiedOn")) Then
                   			entity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			if Not IsDBNull(dataReader("ISBN")) Then
                   			entity.ISBN = CStr(dataReader("ISBN"))
			End If
			if Not IsDBNull(dataReader("DateOfPublication")) Then
                   			entity.DateOfPublication = CDate(dataReader("DateOfPublication"))
			End If
			if Not IsDBNull(dataReader("PlaceOfPublication")) Then
                   			entity.PlaceOfPublication = CStr(dataReader("PlaceOfPublication"))
			End If
			if Not IsDBNull(dataReader("PurchaseDate")) Then
                   			entity.PurchaseDate = CDate(dataReader("PurchaseDate"))
			End If
			' Every row is added, whether or not its columns were NULL.
			retList.Add(entity)
		End While

		' Returned once the reader is exhausted; Retrieve closes the reader afterwards.
		Return retList

    End Function

    ''' <summary>
    ''' Maps DataTable rows to l_Item by reflection, matching each public property of l_Item to the
    ''' column with the same name. An empty table gives Nothing, not an empty list, so callers must
    ''' handle both Nothing and a populated list.
    ''' </summary>
    Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.l_Item)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim PropertyInfoCollection As PropertyInfo()
        Dim entityList As List(Of Pelravia.Bank.Model.l_Item)
        Dim entity As Pelravia.Bank.Model.l_Item
        Dim dr As DataRow

        Dim i As Integer
        entityList = New List(Of Pelravia.Bank.Model.l_Item)

        entity = New Pelravia.Bank.Model.l_Item()
        ' The property array is read once from a template instance and reused for every row. The
        ' template is replaced by a fresh instance inside the loop.
        PropertyInfoCollection = entity.GetType().GetProperties()

        ' One new entity per row, so the list follows the table's row order.
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            entity = New Pelravia.Bank.Model.l_Item()
            ' The table needs a column for every public property of l_Item. A missing column name
            ' makes the DataRow indexer throw, and a property without a setter would fail at
            ' SetValue.
            For Each pInfo As PropertyInfo In PropertyInfoCollection

				If dr(pInfo.Name) Is DBNull.Value Then

					' DBNull is mapped to Nothing, which leaves a Nullable or reference property
					' empty.
					pInfo.SetValue(entity, Nothing, Nothing)

				Else

					' The raw cell value is assigned without conversion, so the column type must
					' already fit the property. A Decimal column suits a Nullable(Of Decimal)
					' property, while an Int64 column for an Int32 property would be rejected by
					' SetValue.
					pInfo.SetValue(entity, dr(pInfo.Name), Nothing)

				End If

            Next

            entityList.Add(entity)
        Next

        entity = Nothing
        PropertyInfoCollection = Nothing

        Return entityList


    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first list element and one row
    ''' per item, in list order. An empty list returns Nothing, and a Nothing list fails when Count
    ''' is read.
    ''' </summary>
    Public Overloads Shared Function ToDataTable(ByVal l_itemList As List(Of Pelravia.Bank.Model.l_Item)) As DataTable

        If l_itemList.Count = 0 Then
            Return Nothing
        End If

        Dim PropertyInfoCollection As PropertyInfo()
        Dim dt As DataTable
        Dim entity As Pelravia.Bank.Model.l_Item

        Dim i As Integer

        ' Columns come from the first element's runtime type, and the same PropertyInfo objects
        ' are used to read every entity, so all items must share that type.
        PropertyInfoCollection = l_itemList(0).GetType().GetProperties()

        dt = New DataTable()

        ' i starts at 0 because VB initialises Integer locals to 0. The loop adds one column per
        ' property.
        While i< PropertyInfoCollection.Length
	Dim pInfo As PropertyInfo = PropertyInfoCollection(i)

            ' DataColumn cannot take a Nullable type, so for a generic property type the inner
            ' type name is cut out of the type's text. "System.Nullable`1[System.Decimal]" becomes
            ' "[System.Decimal]" after the Substring from the first "[", and then "System.Decimal"
            ' once the brackets are removed. Type.GetType resolves that name case-insensitively
            ' and returns Nothing instead of throwing if it cannot.
            If pInfo.PropertyType.IsGenericType = True Then
                dt.Columns.Add(New DataColumn(pInfo.Name, System.Type.GetType(pInfo.PropertyType.ToString.Substring(pInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String are used directly as the column type.
                dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
            End If

            i=i+1
        End While
        ' i is reset so it can serve as the row index.
        i = 0

        Dim dr As DataRow
        While i< l_itemList.Count
	entity = l_itemList(i)
	dr = dt.NewRow()
            For Each pInfo As PropertyInfo In PropertyInfoCollection

				' Nothing values become DBNull.Value, the marker a DataRow cell uses for missing
				' data. GetValue is called a second time to store a non-null value.
				If pInfo.GetValue(entity, Nothing) Is Nothing Then

					dr(pInfo.Name) = DBNull.Value

				Else

					dr(pInfo.Name) = pInfo.GetValue(entity, Nothing)

				End If

            Next
            ' Rows are appended in list order.
            dt.Rows.Add(dr)
            i=i+1
        End While

        entity = Nothing
        dr = Nothing
        PropertyInfoCollection = Nothing

        Return dt

    End Function

#End Region
	
    End Class


End Namespace
