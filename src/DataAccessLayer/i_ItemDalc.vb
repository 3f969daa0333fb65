#Region "Namespace Reference"

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections.Generic
Imports System.Text
Imports System.Xml.XPath
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Data Access Class for i_Item
	''' </summary>
    Public Class i_ItemDalc
        #Region "Methods"
        
        ''' <summary>
		''' Inserts Data into i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
        Public Shared Sub Insert(ByVal i_item As i_Item)
			Dim retVal As Integer = 0
            Insert(i_item, Nothing, String.Empty, retVal)
        End Sub
        
        ''' <summary>
		''' Inserts Data into i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="connectionStringName">Connection string to be used for connecting with database</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByVal connectionStringName As String)
			Dim retVal As Integer = 0
            Insert(i_item, Nothing, connectionStringName, retVal)
        End Sub
        
        ''' <summary>
		''' Inserts Data into i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="ItemId">Value of type int, newly generated ItemId will be returned to calling program</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByRef ItemId As Integer)
            Insert(i_item, Nothing, String.Empty, ItemId)
        End Sub
        
        ''' <summary>
		''' Inserts Data into i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="connectionStringName">Connection string to be used for connecting with database</param>
		''' <param name="ItemId">Value of type int, newly generated ItemId will be returned to calling program</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByVal connectionStringName As String, ByRef ItemId As Integer)
            Insert(i_item, Nothing, connectionStringName, ItemId)
        End Sub
                
        ''' <summary>
		''' Inserts Data into table: i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="ItemId">Value of type int, newly generated ItemId will be returned to calling program</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByVal transaction As DbTransaction, ByRef ItemId As Integer)
            Insert(i_item, transaction, String.Empty, ItemId)
        End Sub
        
        ''' <summary>
		''' Inserts Data into table: i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection string to be used for connecting with database</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim retVal As Integer = 0
            Insert(i_item, transaction, connectionStringName, retVal)
        End Sub
        
        ''' <summary>
		''' Inserts Data into table: i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
        Public Shared Sub Insert(ByVal i_item As i_Item, ByVal transaction As DbTransaction)
            Dim retVal As Integer = 0
            Insert(i_item, transaction, String.Empty, retVal)
        End Sub
        
        ''' <summary>
		''' Inserts Data into table: i_Item
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection string to be used for connecting with database</param>
		''' <param name="ItemId">Value of type int, newly generated ItemId will be returned to calling program</param>
		Public Shared Sub Insert(ByVal i_item As i_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ItemId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
            Dim sqlCmd As New StringBuilder()
		    sqlCmd.Append("insert into i_Item(")
   			sqlCmd.Append("[Code], [Name], [UnitOfMeasurementId], [InventoryCategoryId], [Percentage], [SalvageValue], [LastDepriciationDate], [Type], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
   			sqlCmd.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("UnitOfMeasurementId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("InventoryCategoryId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("SalvageValue"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastDepriciationDate"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Type"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")
			sqlCmd.Append(" select scope_identity()")
			
			cmd = db.GetSqlStringCommand(sqlCmd.ToString())
   			Dim paramCode As Object
			If Not (i_item.Code Is Nothing) Then
				paramCode = i_item.Code
			Else
			    paramCode = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, paramCode)

			Dim paramName As Object
			If Not (i_item.Name Is Nothing) Then
				paramName = i_item.Name
			Else
			    paramName = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, paramName)

			Dim paramUnitOfMeasurementId As Object
			If Not (i_item.UnitOfMeasurementId Is Nothing) Then
				paramUnitOfMeasurementId = i_item.UnitOfMeasurementId
			Else
			    paramUnitOfMeasurementId = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("UnitOfMeasurementId"), DbType.Int32, paramUnitOfMeasurementId)

			Dim paramInventoryCategoryId As Object
			If Not (i_item.InventoryCategoryId Is Nothing) Then
				paramInventoryCategoryId = i_item.InventoryCategoryId
			Else
			    paramInventoryCategoryId = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, paramInventoryCategoryId)

			Dim paramPercentage As Object
			If Not (i_item.Percentage Is Nothing) Then
				paramPercentage = i_item.Percentage
			Else
			    paramPercentage = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, paramPercentage)

			Dim paramSalvageValue As Object
			If Not (i_item.SalvageValue Is Nothing) Then
				paramSalvageValue = i_item.SalvageValue
			Else
			    paramSalvageValue = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("SalvageValue"), DbType.Decimal, paramSalvageValue)

			Dim paramLastDepriciationDate As Object
			If Not (i_item.LastDepriciationDate Is Nothing) AndAlso i_item.LastDepriciationDate.Value <> DateTime.MinValue Then
				paramLastDepriciationDate = i_item.LastDepriciationDate
			Else
			    paramLastDepriciationDate = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("LastDepriciationDate"), DbType.DateTime, paramLastDepriciationDate)

			Dim paramType As Object
			If Not (i_item.Type Is Nothing) Then
				paramType = i_item.Type
			Else
			    paramType = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("Type"), DbType.Boolean, paramType)

			Dim paramCreatedBy As Object
			If Not (i_item.CreatedBy Is Nothing) Then
				paramCreatedBy = i_item.CreatedBy
			Else
			    paramCreatedBy = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy)

			Dim paramCreatedOn As Object
			If Not (i_item.CreatedOn Is Nothing) AndAlso i_item.CreatedOn.Value <> DateTime.MinValue Then
				paramCreatedOn = i_item.CreatedOn
			Else
			    paramCreatedOn = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn)

			Dim paramLastModifiedBy As Object
			If Not (i_item.LastModifiedBy Is Nothing) Then
				paramLastModifiedBy = i_item.LastModifiedBy
			Else
			    paramLastModifiedBy = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy)

			Dim paramLastModifiedOn As Object
			If Not (i_item.LastModifiedOn Is Nothing) AndAlso i_item.LastModifiedOn.Value <> DateTime.MinValue Then
				paramLastModifiedOn = i_item.LastModifiedOn
			Else
			    paramLastModifiedOn = DBNull.Value
			End If		
			
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn)
			
			Try
				If (transaction Is Nothing) Then        
                    ItemId = CInt(db.ExecuteScalar(cmd))
				Else
                    ItemId = CInt(db.ExecuteScalar(cmd, transaction))
                End If								

				Return
			Catch exp As Exception
				Throw exp
			Finally
				If (transaction Is Nothing) Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
        End Sub
		
		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <returns>int</returns>
		Public Shared Function  Update(ByVal i_item As i_Item) As Integer
		    Return Update(i_item, Nothing, Nothing,  String.Empty)		
		End Function    
        
		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <returns>int</returns>
		Public Shared Function  Update(ByVal i_item As i_Item, ByVal transaction As DbTransaction) As Integer
		    Return Update(i_item, Nothing, transaction,  String.Empty)		
		End Function    
		
		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>int</returns>
		''' <remarks>
		''' Only columns which are set in the i_item object would be updated.
		''' A where clause would be appended to the update query based on the
		''' key field(s) for the i_Item table.
		''' </remarks>
		Public Shared Function Update(ByVal i_item As i_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		    Return Update(i_item, Nothing, transaction, connectionStringName)
        End Function
        
		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <returns>int</returns>
		Public Shared Function Update(ByVal i_item As i_Item, ByVal criteria As String) As Integer
		    Return Update(i_item, criteria, Nothing, String.Empty)
		End Function    
		
		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>int</returns>
		Public Shared Function Update(ByVal i_item As i_Item, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		    Return Update(i_item, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the i_Item table.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <returns>int</returns>
		Public Shared Function Update(ByVal i_item As i_Item, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		    Return Update(i_item, criteria, transaction, String.Empty)
		End Function
				
		''' <summary>
		''' Updates a record in the i_Item table based on the given criteria.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>int</returns>
		''' <remarks>
		''' Only columns which are set in the i_item object would be updated.
		''' </remarks>
		Public Shared Function Update(ByVal i_item As i_Item, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		    Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
            Dim sqlCmd As New StringBuilder()
			If Not (i_item.Code Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If Not (i_item.Name Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If Not (i_item.UnitOfMeasurementId Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("UnitOfMeasurementId = {0}", db.BuildParameterName("UnitOfMeasurementId"))
			End If
			If Not (i_item.InventoryCategoryId Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
			End If
			If Not (i_item.Percentage Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
			End If
			If Not (i_item.SalvageValue Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("SalvageValue = {0}", db.BuildParameterName("SalvageValue"))
			End If
			If Not (i_item.LastDepriciationDate Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastDepriciationDate = {0}", db.BuildParameterName("LastDepriciationDate"))
			End If
			If Not (i_item.Type Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
			End If
			If Not (i_item.CreatedBy Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If Not (i_item.CreatedOn Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If Not (i_item.LastModifiedBy Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If Not (i_item.LastModifiedOn Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			
			If sqlCmd.Length = 0 Then
				Return 0
			End If

			If string.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat("  where  ItemId = {0}", db.BuildParameterName("ItemId"))
			Else		
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			
			sqlCmd.Insert(0, "update i_Item set ")
			
			cmd = db.GetSqlStringCommand(sqlCmd.ToString())

  			If Not (i_item.Code Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, i_item.Code)
			End If
			
			If Not (i_item.Name Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, i_item.Name)
			End If
			
			If Not (i_item.UnitOfMeasurementId Is Nothing) Then
				If (i_item.UnitOfMeasurementId.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("UnitOfMeasurementId"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("UnitOfMeasurementId"), DbType.Int32, i_item.UnitOfMeasurementId)
				End If
			End If
			
			If Not (i_item.InventoryCategoryId Is Nothing) Then
				If (i_item.InventoryCategoryId.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, i_item.InventoryCategoryId)
				End If
			End If
			
			If Not (i_item.Percentage Is Nothing) Then
				If (i_item.Percentage.Value = Decimal.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, i_item.Percentage)
				End If
			End If
			
			If Not (i_item.SalvageValue Is Nothing) Then
				If (i_item.SalvageValue.Value = Decimal.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("SalvageValue"), DbType.Decimal, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("SalvageValue"), DbType.Decimal, i_item.SalvageValue)
				End If
			End If
			
			If Not (i_item.LastDepriciationDate Is Nothing) Then
				If (i_item.LastDepriciationDate.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastDepriciationDate"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("LastDepriciationDate"), DbType.DateTime, i_item.LastDepriciationDate)
				End If
			End If
			
			If Not (i_item.Type Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("Type"), DbType.Boolean, i_item.Type)
			End If
			
			If Not (i_item.CreatedBy Is Nothing) Then
				If (i_item.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, i_item.CreatedBy)
				End If
			End If
			
			If Not (i_item.CreatedOn Is Nothing) Then
				If (i_item.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_item.CreatedOn)
				End If
			End If
			
			If Not (i_item.LastModifiedBy Is Nothing) Then
				If (i_item.LastModifiedBy.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_item.LastModifiedBy)
				End If
			End If
			
			If Not (i_item.LastModifiedOn Is Nothing) Then
				If (i_item.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_item.LastModifiedOn)
				End If
			End If
			
			If string.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, i_item.ItemId)
			End If

			Try
			    If (transaction Is Nothing)
				    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If
			Catch exp As Exception
				Throw exp
			Finally
				'close the connection, if we are not using a transaction
				If (transaction Is Nothing) Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Function


		''' <summary>
		''' Deletes a record from the i_Item table by primary key.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <returns>int</returns>
		Public Shared Function Delete(ByVal i_item As i_Item) As Integer
			Return Delete(i_item, Nothing, Nothing, String.Empty) 
		End Function
		
		''' <summary>
		''' Deletes a record from the i_Item table by primary key.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <returns>int</returns>
		Public Shared Function Delete(ByVal i_item As i_Item, ByVal transaction As DbTransaction) As Integer
			Return Delete(i_item, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the i_Item table by primary key.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>int</returns>
		''' <remarks>
		''' A where clause would be appended to the delete query based on the
		''' key field(s) for the i_Item table.
		''' </remarks>
		Public Shared Function Delete(ByVal i_item As i_Item, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(i_item, Nothing, transaction, connectionStringName)
        End Function
        
		''' <summary>
		''' Deletes record(s) from the i_Item table by the given criteria.
		''' </summary>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <returns>int</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes record(s) from the i_Item table by the given criteria.
		''' </summary>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>int</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        
		''' <summary>
		''' Deletes record(s) from the i_Item table by the given criteria.
		''' </summary>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <returns>int</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes record(s) from the i_Item table by a compound condition or by primary key.
		''' </summary>
		''' <param name="i_item">Entity of type i_Item</param>
		''' <param name="transaction">The DbTransaction object to be used</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		Public Shared Function Delete(ByVal i_item As i_Item, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
            Dim sqlCmd As New StringBuilder()
			sqlCmd.AppendFormat("delete from i_Item")
			If string.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat(" where ItemId =  {0}", db.BuildParameterName("ItemId"))
			Else		
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			
			cmd = db.GetSqlStringCommand(sqlCmd.ToString())
			
			If string.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, i_item.ItemId)
			End If
 
			Try
			    If (transaction Is Nothing)
				    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If
            Catch exp As Exception
				Throw exp
			Finally
				'close the connection, if we are not using a transaction
				If (transaction Is Nothing) Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Function
		
		''' <summary>
		''' Retrieves records from the i_Item table by the given criteria.
		''' </summary>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
		''' <param name="connectionStringName">Connection String Name to be used for connecting wih database This is optional if not passed connection string name mentioned in the configuration file will be used</param>
		''' <returns>List of Pelravia.Bank.Model.i_Item</returns>
        Public Shared Function Retrieve( ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_Item)
            
            Dim retSql As String = "select * from i_Item"

            If Not (String.IsNullOrEmpty(criteria)) Then
                retSql += " where " + criteria
			End If

			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
            Dim dataReader As DbDataReader = Nothing
            Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, retSql), DbDataReader)
                Return BuildList(dataReader)
            Catch exp As Exception
				Throw exp
            Finally
                If dataReader Is Nothing Then
                ElseIf dataReader.IsClosed Then
                Else
                    dataReader.Close()
                End If
			End Try
		End Function
		
        ''' <summary>
        ''' Retrieves all records from the i_Item table.
        ''' </summary>
        ''' <returns>List of Pelravia.Bank.Model.i_Item</returns>
        Public Shared Function Retrieve() As List(Of i_Item)
            Return Retrieve(String.Empty, String.Empty)
        End Function
		
        ''' <summary>
        ''' Retrieves records from the i_Item table by the given criteria.
        ''' </summary>
		''' <param name="criteria">A string representing criteria, formatted as a SQL WHERE clause (not including the WHERE itself)</param>
        ''' <returns>List of Pelravia.Bank.Model.i_Item</returns>
        Public Shared Function Retrieve(ByVal  criteria As String) As List(Of i_Item)
            Return Retrieve(criteria, String.Empty)
        End Function
           
        ''' <summary>
        ''' Retrieve a single record from the i_Item table based on the primary key
        ''' </summary>
		''' <param name="connectionStringName">Connection string to be used for connecting with database</param>
        ''' <returns>Pelravia.Bank.Model.i_Item</returns>
        Public Shared Function RetrieveByKey(ByVal itemid As Int32, ByVal connectionStringName As String) As i_Item
            Dim l As List(Of i_Item) = Retrieve(String.Format("ItemId = {0}", itemid), connectionStringName)
			If l.Count = 0 Then
                Return Nothing
            Else
                Return l(0)
            End If
        End Function
        
        ''' <summary>
        ''' Retrieve a single record from the i_Item table based on the primary key
        ''' </summary>
        ''' <returns>Pelravia.Bank.Model.i_Item</returns>
        Public Shared Function RetrieveByKey(ByVal itemid As Int32) As i_Item
            Return RetrieveByKey (itemid, String.Empty)
        End Function
        
		''' <summary>
		''' builds a collection of i_Item objects from the given dataReader
		''' </summary>
		''' <param name="dataReader">Datareader</param>
		''' <returns>List of of Pelravia.Bank.Model.i_Item</returns>
		''' <remarks>
		''' PRIVATE METHOD WHICH IS USED INTERNALLY.
        ''' </remarks>
        Private Shared Function BuildList( ByVal dataReader As DbDataReader) As List(Of i_Item)
			Dim tmpList As New List(Of i_Item)
            Dim tmp As i_Item
         
   			While dataReader.Read()
			    tmp = New i_Item()
   				If Not (IsDBNull(dataReader("ItemId"))) then 
					tmp.ItemId = CInt(dataReader("ItemId"))
				End If
				If Not (IsDBNull(dataReader("Code"))) then 
					tmp.Code = CStr(dataReader("Code"))
				End If
				If Not (IsDBNull(dataReader("Name"))) then 
					tmp.Name = CStr(dataReader("Name"))
				End If
				If Not (IsDBNull(dataReader("UnitOfMeasurementId"))) then 
					tmp.UnitOfMeasurementId = CInt(dataReader("UnitOfMeasurementId"))
				End If
				If Not (IsDBNull(dataReader("InventoryCategoryId"))) then 
					tmp.InventoryCategoryId = CInt(dataReader("InventoryCategoryId"))
				End If
				If Not (IsDBNull(dataReader("Percentage"))) then 
					tmp.Percentage = CDec(dataReader("Percentage"))
				End If
				If Not (IsDBNull(dataReader("SalvageValue"))) then 
					tmp.SalvageValue = CDec(dataReader("SalvageValue"))
				End If
				If Not (IsDBNull(dataReader("LastDepriciationDate"))) then 
					tmp.LastDepriciationDate = CDate(dataReader("LastDepriciationDate"))
				End If
				If Not (IsDBNull(dataReader("Type"))) then 
					tmp.Type = CBool(dataReader("Type"))
				End If
				If Not (IsDBNull(dataReader("CreatedBy"))) then 
					tmp.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not (IsDBNull(dataReader("CreatedOn"))) then 
					tmp.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not (IsDBNull(dataReader("LastModifiedBy"))) then 
					tmp.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not (IsDBNull(dataReader("LastModifiedOn"))) then 
					tmp.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				tmpList.Add(tmp)
			End While
			Return tmpList
        End function
        
		''' <summary>
		'''This method is used to map the retieved data from ado components to the list of i_Item objects
		''' </summary>
		''' <param name="dt">DataTable</param>
		''' <returns>List of of Pelravia.Bank.Model.i_Item</returns>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of i_Item)
            ' Return Null if DataTable contains zero records.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            
  			Dim tmpList As New List(Of i_Item)
			Dim tmp As i_Item = New i_Item()
			Dim dr as DataRow
			Dim properties As PropertyInfo() = tmp.GetType().GetProperties()
			Dim i as Integer = 0 
			Do While (i <> dt.Rows.Count)
				dr = dt.Rows(i)
				tmp = New i_Item()
				For Each [property] As PropertyInfo In properties
				    If (dr([property].Name) Is DBNull.Value) Then
					    [property].SetValue(tmp, Nothing, Nothing)
                    Else
                        [property].SetValue(tmp, dr([property].Name), Nothing)
                    End If
				Next
			    tmpList.Add(tmp)
			    i = i + 1
			Loop
			tmp = Nothing
			properties = nothing
			Return tmpList
		End Function	
		Public Shared Function ToDataTable(ByVal i_itemList As List(Of i_Item)) As DataTable
            ' Return Null if the list contains zero records.
            If i_itemList.Count = 0 Then
                Return Nothing
            End If

			Dim properties As PropertyInfo() = i_itemList(0).GetType().GetProperties()
			Dim dt as DataTable = new DataTable()
			Dim i as Integer = 0
			For i = 0 To properties.Length - 1
 				Dim [property] As PropertyInfo = properties(i)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")) _
							.Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			Next
			Dim dr as DataRow
			i = 0
			Do While (i <> i_itemList.Count)
				Dim tmpi_item As i_Item = (CType(i_itemList(i), i_Item))
				dr = dt.NewRow()
				For j As Integer = 0 To properties.Length - 1
				Dim [property] As PropertyInfo = properties(j)
				If [property].GetValue(tmpi_item, Nothing) Is Nothing Then
					dr([property].Name) = DBNull.Value
				Else
					dr([property].Name) = [property].GetValue(tmpi_item, Nothing)
				End If
				Next
					dt.Rows.Add(dr)
				i = i + 1
			Loop
			dr = Nothing
			properties = nothing
			Return dt
		End Function
			
		#End Region
		
	End Class
	
End namespace
