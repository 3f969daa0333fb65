Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Text
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Linq

Namespace DataAccessLayer
	''' <summary>
	''' Holds only Shared members. Each public operation resolves a Database from a connection
	''' string name, builds SQL text, adds parameters and then runs the command either on its own
	''' connection or inside a transaction the caller passes in.
	''' </summary>
	Public Class x_BookBalATSettingDalc
	
#Region "Insert Overloads"
		''' <summary>
		''' Each convenience overload fills in the missing arguments and forwards to the
		''' four-argument Insert. Nothing means no transaction, String.Empty means the configured
		''' default connection, and a local variable receives the new key when the caller does not
		''' ask for it.
		''' </summary>
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting)
			Dim BookBalATSettingId As Integer
			Insert(x_bookbalatsetting, Nothing, String.Empty, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, connectionStringName As String)
			Dim BookBalATSettingId As Integer
			Insert(x_bookbalatsetting, Nothing, connectionStringName, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting,ByRef BookBalATSettingId As Integer)
			Insert(x_bookbalatsetting, Nothing, String.Empty, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, connectionStringName As String,ByRef BookBalATSettingId As Integer)
			Insert(x_bookbalatsetting, Nothing, connectionStringName, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction, ByRef BookBalATSettingId As Integer)
			Insert(x_bookbalatsetting, transaction, String.Empty, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction, connectionStringName As String)
			Dim BookBalATSettingId As Integer
			Insert(x_bookbalatsetting, transaction, connectionStringName, BookBalATSettingId)
		End Sub
		
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction)
			Dim BookBalATSettingId As Integer
			Insert(x_bookbalatsetting, transaction, String.Empty, BookBalATSettingId)
		End Sub
#End Region
		
		''' <summary>
		''' Inserts one row from the entity's five data columns and writes the key generated by the
		''' database back through BookBalATSettingId.
		''' </summary>
		Public Overloads Shared Sub Insert(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction, connectionStringName As String,ByRef BookBalATSettingId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to the connection string name held by
			' ConfigManager. Update, Delete and Retrieve resolve the database the same way.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim SqlStmt As String = String.Empty
			Dim sbSql As New StringBuilder
			
			
			sbSql.Append("insert into x_BookBalATSetting(")
			
			' BookBalATSettingId is not in the column list, so the entity's own key value is
			' ignored and the database supplies it.
			sbSql.Append("[CodeId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sbSql.Append(") values( ")
			
			
			sbSql.AppendFormat("{0}", db.BuildParameterName("CodeId"))
			sbSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sbSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sbSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sbSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sbSql.Append(")")			
			' The insert and the select run as one batch. ExecuteScalar returns the first column
			' of the first row, which is the identity just created, and CInt converts it to an
			' Integer.
			sbSql.Append(" select scope_identity()")
			SqlStmt = sbSql.ToString()
			
			Dim cmdWithSppc As DbCommand
			cmdWithSppc = db.GetSqlStringCommand(SqlStmt)
			
			Dim sqlParamValue As Object
			' A CodeId with no value is stored as NULL. The other integer columns below follow the
			' same rule.
			If (x_bookbalatsetting.CodeId.HasValue) Then
				sqlParamValue = x_bookbalatsetting.CodeId
			Else
				sqlParamValue = DBNull.Value
			End If
			db.AddInParameter(cmdWithSppc, db.BuildParameterName("CodeId"), DbType.Int32, sqlParamValue)
			
			If (x_bookbalatsetting.CreatedBy.HasValue) Then
				sqlParamValue = x_bookbalatsetting.CreatedBy
			Else
				sqlParamValue = DBNull.Value
			End If
			db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedBy"), DbType.Int32, sqlParamValue)
			
			' DateTime.MinValue is also sent as NULL, so a date that was never really set is not
			' stored. Insert has no such sentinel for the integer columns.
			If (x_bookbalatsetting.CreatedOn.HasValue AndAlso x_bookbalatsetting.CreatedOn.Value <> DateTime.MinValue) Then
				sqlParamValue = x_bookbalatsetting.CreatedOn
			Else
				sqlParamValue = DBNull.Value
			End If
			db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedOn"), DbType.DateTime, sqlParamValue)
			
			If (x_bookbalatsetting.LastModifiedBy.HasValue) Then
				sqlParamValue = x_bookbalatsetting.LastModifiedBy
			Else
				sqlParamValue = DBNull.Value
			End If
			db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedBy"), DbType.Int32, sqlParamValue)
			
			If (x_bookbalatsetting.LastModifiedOn.HasValue AndAlso x_bookbalatsetting.LastModifiedOn.Value <> DateTime.MinValue) Then
				sqlParamValue = x_bookbalatsetting.LastModifiedOn
			Else
				sqlParamValue = DBNull.Value
			End If
			db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, sqlParamValue)
			
			' With a transaction the command joins it and commits or rolls back with the caller's
			' work. If execution throws, the ByRef key is not assigned.
			Try  
				If transaction Is Nothing Then
					BookBalATSettingId = CInt(db.ExecuteScalar(cmdWithSppc))
				Else
					BookBalATSettingId = CInt(db.ExecuteScalar(cmdWithSppc, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no caller transaction is in use, because a
				' transaction's connection belongs to the caller and must stay open for its later
				' commands.
				If transaction Is Nothing AndAlso cmdWithSppc.Connection IsNot Nothing AndAlso cmdWithSppc.Connection.State = ConnectionState.Open Then
					cmdWithSppc.Connection.Close()
				End If
			End Try
		End Sub
		
#Region "Update Overloads"
		
		''' <summary>
		''' Overloads without criteria pass Nothing, which makes the main Update match the row by
		''' the entity's BookBalATSettingId.
		''' </summary>
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting) As Integer
			Update = Update(x_bookbalatsetting, Nothing, Nothing, String.Empty)
		End Function
		
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction) As Integer
			Update = Update(x_bookbalatsetting, Nothing, transaction, String.Empty)
		End Function
		
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction, connectionStringName As String) As Integer
			Update = Update(x_bookbalatsetting, Nothing, transaction, connectionStringName)
		End Function
		
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, criteria As String) As Integer
			Update = Update(x_bookbalatsetting, criteria, Nothing, String.Empty)
		End Function
		
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, criteria As String, connectionStringName As String) As Integer
			Update = Update(x_bookbalatsetting, criteria, Nothing, connectionStringName)
		End Function
		
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, criteria As String, transaction As DbTransaction) As Integer
			Update = Update(x_bookbalatsetting, criteria, transaction, String.Empty)
		End Function
#End Region
		
		''' <summary>
		''' Updates only the columns whose properties have a value and returns the affected row
		''' count, or 0 when there is nothing to set.
		''' </summary>
		Public Overloads Shared Function Update(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sbSql As New StringBuilder
			
			
			' The SET list is built column by column. Properties that are Nothing are left out, so
			' their stored values are not changed.
			If (x_bookbalatsetting.CodeId.HasValue) Then
				' A comma is added only when an earlier column is already in the builder, so the
				' list never starts with one.
				If (Not String.IsNullOrEmpty(sbSql.ToString())) Then
					sbSql.Append(", ")
				End If
				sbSql.AppendFormat("CodeId = {0}", db.BuildParameterName("CodeId"))	
			End If
			
			If (x_bookbalatsetting.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sbSql.ToString())) Then
					sbSql.Append(", ")
				End If
				sbSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))	
			End If
			
			If (x_bookbalatsetting.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sbSql.ToString())) Then
					sbSql.Append(", ")
				End If
				sbSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))	
			End If
			
			If (x_bookbalatsetting.LastModifiedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sbSql.ToString())) Then
					sbSql.Append(", ")
				End If
				sbSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))	
			End If
			
			If (x_bookbalatsetting.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sbSql.ToString())) Then
					sbSql.Append(", ")
				End If
				sbSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))	
			End If
			
			' When no property has a value, no SQL is run and 0 is returned, the same count as an
			' update that matched no rows.
			If sbSql.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sbSql.AppendFormat("  where  BookBalATSettingId = {0}", db.BuildParameterName("BookBalATSettingId"))
			Else
				' The criteria text is appended as given and may match many rows. The return value
				' then counts all of them.
				sbSql.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted only now because the emptiness and length
			' checks above rely on the builder holding nothing but the SET list.
			sbSql.Insert(0, "update x_BookBalATSetting set ")
			
			Dim cmdWithSppc As DbCommand
			cmdWithSppc = db.GetSqlStringCommand(sbSql.ToString())
			
			' The parameters follow the same HasValue tests as the SET list, so every placeholder
			' has exactly one value. Int32.MinValue, or DateTime.MinValue for dates, writes NULL.
			' For example, CodeId = Int32.MinValue produces "CodeId = " followed by a parameter
			' that carries DBNull.
			If (x_bookbalatsetting.CodeId.HasValue) Then
				If (x_bookbalatsetting.CodeId.Value = Int32.MinValue) Then
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CodeId"), DbType.Int32, DBNull.Value)
				Else
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CodeId"), DbType.Int32, x_bookbalatsetting.CodeId)
				End If
			End If
			
			If (x_bookbalatsetting.CreatedBy.HasValue) Then
				If (x_bookbalatsetting.CreatedBy.Value = Int32.MinValue) Then
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedBy"), DbType.Int32, x_bookbalatsetting.CreatedBy)
				End If
			End If
			
			If (x_bookbalatsetting.CreatedOn.HasValue) Then
				If (x_bookbalatsetting.CreatedOn.Value = DateTime.MinValue) Then
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_bookbalatsetting.CreatedOn)
				End If
			End If
			
			If (x_bookbalatsetting.LastModifiedBy.HasValue) Then
				If (x_bookbalatsetting.LastModifiedBy.Value = Int32.MinValue) Then
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_bookbalatsetting.LastModifiedBy)
				End If
			End If
			
			If (x_bookbalatsetting.LastModifiedOn.HasValue) Then
				If (x_bookbalatsetting.LastModifiedOn.Value = DateTime.MinValue) Then
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
				  db.AddInParameter(cmdWithSppc, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_bookbalatsetting.LastModifiedOn)
				End If
			End If
			
			' The key parameter is added only when the key placeholder was written, that is, when
			' no criteria were given.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmdWithSppc, db.BuildParameterName("BookBalATSettingId"),DbType.Int32, x_bookbalatsetting.BookBalATSettingId)
			End If
			
			Try  
				If transaction Is Nothing Then
					' Returns the row count reported by ExecuteNonQuery. The Finally block still
					' runs after this Return.
					Return db.ExecuteNonQuery(cmdWithSppc)
				Else
					Return db.ExecuteNonQuery(cmdWithSppc, transaction)
				End If  
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmdWithSppc.Connection IsNot Nothing AndAlso cmdWithSppc.Connection.State = ConnectionState.Open Then
					cmdWithSppc.Connection.Close()
				End If
			End Try
		End Function
		
#Region "Delete Overloads"
		
		''' <summary>
		''' The criteria-only overloads pass Nothing for the entity, so they depend on criteria
		''' being non-empty. Otherwise the main Delete reads the key from Nothing.
		''' </summary>
		Public Overloads Shared Function Delete(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting) As Integer
			Delete = Delete(x_bookbalatsetting, Nothing, Nothing, String.Empty)
		End Function
		
		Public Overloads Shared Function Delete(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction) As Integer
			Delete = Delete(x_bookbalatsetting, Nothing, transaction, String.Empty)
		End Function
		
		Public Overloads Shared Function Delete(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, transaction As DbTransaction, connectionStringName As String) As Integer
			Delete = Delete(x_bookbalatsetting, Nothing, transaction, connectionStringName)
		End Function
		
		Public Overloads Shared Function Delete(criteria As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		Public Overloads Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		Public Overloads Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function
#End Region
		
		''' <summary>
		''' Deletes the entity's row by key, or every row matching criteria, and returns the number
		''' of rows removed.
		''' </summary>
		Public Overloads Shared Function Delete(x_bookbalatsetting As Pelravia.Bank.Model.x_BookBalATSetting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sbSql As New StringBuilder
			sbSql.AppendFormat("delete from x_BookBalATSetting")
			' With no criteria, the statement targets a single key taken from the entity.
			If String.IsNullOrEmpty(criteria) Then
				sbSql.AppendFormat(" where BookBalATSettingId =  {0}", db.BuildParameterName("BookBalATSettingId"))
			Else
				sbSql.AppendFormat(" where {0}", criteria)
			End If
			
			Dim cmdWithSppc As DbCommand
			cmdWithSppc = db.GetSqlStringCommand(sbSql.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmdWithSppc, db.BuildParameterName("BookBalATSettingId"),DbType.Int32, x_bookbalatsetting.BookBalATSettingId)
			End If
			
			Try  
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmdWithSppc)
				Else
					Return db.ExecuteNonQuery(cmdWithSppc, transaction)
				End If  
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmdWithSppc.Connection IsNot Nothing AndAlso cmdWithSppc.Connection.State = ConnectionState.Open Then
					cmdWithSppc.Connection.Close()
				End If
			End Try
		End Function
	
	
#Region "Retrieve Functions"
		
#Region "Retrieve Overloads"
		
		''' <summary>
		''' Calling with no arguments returns every row of the table from the default connection.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			Return Retrieve(criteria, String.Empty)
		End Function
#End Region
		
		''' <summary>
		''' Loads every row matching the optional criteria text into new model objects.
		''' </summary>
		Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			Dim sqlCmd As String
			sqlCmd = "select * from x_BookBalATSetting"
			
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCmd = sqlCmd & " where " & criteria
			End If
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader As DbDataReader = Nothing
			
			Try
				' BuildList reads the reader to its end. The Finally block closes the reader even
				' if a conversion in BuildList throws.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader IsNot Nothing AndAlso Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
			
		End Function
		
		''' <summary>
		''' Looks up one row by key on the default connection.
		''' </summary>
		Public Overloads Shared Function RetrieveByKey(bookbalatsettingid As Integer) As Pelravia.Bank.Model.x_BookBalATSetting
			RetrieveByKey = RetrieveByKey(bookbalatsettingid, String.Empty)
		End Function
		
		Public Overloads Shared Function RetrieveByKey(bookbalatsettingid As Integer, connectionStringName As String) As Pelravia.Bank.Model.x_BookBalATSetting
			Dim x_bookbalatsettings As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			' The key is formatted into criteria text, so 42 becomes "BookBalATSettingId = 42".
			' The result is Nothing when no row matches, otherwise the first row returned.
			x_bookbalatsettings = Retrieve(String.Format("BookBalATSettingId = {0}", bookbalatsettingid), connectionStringName)
			If (x_bookbalatsettings.Count = 0) Then
				RetrieveByKey = Nothing
			Else
				RetrieveByKey = x_bookbalatsettings(0)
			End If
		End Function
#End Region

#Region "Data Reader Functions"
		''' <summary>
		''' Builds one new entity per row the reader yields and returns an empty list when there are
		''' no rows.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			Dim returnValue As List(Of Pelravia.Bank.Model.x_BookBalATSetting) = New List(Of Pelravia.Bank.Model.x_BookBalATSetting)()
			Dim newx_BookBalATSetting As Pelravia.Bank.Model.x_BookBalATSetting
			While dataReader.Read()
				newx_BookBalATSetting = New Pelravia.Bank.Model.x_BookBalATSetting()   
				
				' Columns are read by name, so the query must return all six. A NULL column leaves
				' its property at Nothing, the value a new entity starts with.
				If (Not Information.IsDBNull(dataReader("BookBalATSettingId"))) Then
					newx_BookBalATSetting.BookBalATSettingId = CInt(dataReader("BookBalATSettingId"))
				End If
				
				If (Not Information.IsDBNull(dataReader("CodeId"))) Then
					newx_BookBalATSetting.CodeId = CInt(dataReader("CodeId"))
				End If
				
				If (Not Information.IsDBNull(dataReader("CreatedBy"))) Then
					newx_BookBalATSetting.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				
				If (Not Information.IsDBNull(dataReader("CreatedOn"))) Then
					newx_BookBalATSetting.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				
				If (Not Information.IsDBNull(dataReader("LastModifiedBy"))) Then
					newx_BookBalATSetting.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				
				If (Not Information.IsDBNull(dataReader("LastModifiedOn"))) Then
					newx_BookBalATSetting.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				
                returnValue.Add(newx_BookBalATSetting)
			End While
			Return returnValue
		End Function
		
		''' <summary>
		''' Maps each DataTable row to an entity by matching column names to property names.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			' An empty table gives Nothing, not an empty list, so callers must check for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim x_BookBalATSettingList As List(Of Pelravia.Bank.Model.x_BookBalATSetting) = New List(Of Pelravia.Bank.Model.x_BookBalATSetting)
			Dim singleRow As DataRow
			Dim newx_BookBalATSetting As Pelravia.Bank.Model.x_BookBalATSetting = New Pelravia.Bank.Model.x_BookBalATSetting 
			' Property metadata is read once and reused for every row. The first instance exists
			' only to supply its type.
			Dim props() As PropertyInfo = newx_BookBalATSetting.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				singleRow = dt.Rows(i)
				newx_BookBalATSetting = New Pelravia.Bank.Model.x_BookBalATSetting
				For Each prop As PropertyInfo In props
					' Every property needs a column of the same name, or the row indexer throws.
					' The raw cell value is assigned directly, so the column type must fit the
					' property type, for example Int32 for Integer?.
					If singleRow(prop.Name) Is DBNull.Value Then
						prop.SetValue(newx_BookBalATSetting, Nothing, Nothing)
					Else
						prop.SetValue(newx_BookBalATSetting, singleRow(prop.Name), Nothing)
					End If
				Next
				x_BookBalATSettingList.Add(newx_BookBalATSetting)
			Next
			newx_BookBalATSetting = Nothing
			props = Nothing
            Return x_BookBalATSettingList
		End Function
		
		''' <summary>
		''' Builds a DataTable whose columns mirror the entity's properties and adds one row per
		''' entity.
		''' </summary>
		Public Shared Function ToDataTable(x_bookbalatsettingList As List(Of Pelravia.Bank.Model.x_BookBalATSetting)) As DataTable
			' An empty list gives Nothing, and the first entity's type defines the columns.
			If x_bookbalatsettingList.Count = 0 Then
				Return Nothing
			End If
			Dim props As PropertyInfo() = x_bookbalatsettingList(0).GetType().GetProperties()
			Dim dataTable As DataTable = New DataTable()
			Dim i As Integer = 0
			While i < props.Length
				Dim [prop] As PropertyInfo = props(i)
				' A DataColumn cannot hold Nullable types, so the underlying type name is cut out
				' of the type's text. For example, "System.Nullable`1[System.Int32]" becomes
				' "System.Int32", which is then looked up without throwing and ignoring case.
				If [prop].PropertyType.IsGenericType Then
					dataTable.Columns.Add(New DataColumn([prop].Name, System.Type.GetType([prop].PropertyType.ToString().Substring([prop].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTable.Columns.Add(New DataColumn([prop].Name, [prop].PropertyType))
				End If
				i += 1
			End While
			i = 0
            Dim row As DataRow
			Dim x_BookBalATSetting As Pelravia.Bank.Model.x_BookBalATSetting
			While i < x_bookbalatsettingList.Count
				x_BookBalATSetting = x_bookbalatsettingList(i)
				row = dataTable.NewRow()
				For Each [prop] As PropertyInfo In props
					' Property values of Nothing are stored as DBNull so the column accepts them.
					If ([prop].GetValue(x_BookBalATSetting, Nothing) Is Nothing) Then
						row([prop].Name) = DBNull.Value
					Else
						row([prop].Name) = [prop].GetValue(x_BookBalATSetting, Nothing)
					End If
				Next
				dataTable.Rows.Add(row)
				i += 1
			End While
			row = Nothing
			props = Nothing
			Return dataTable
		End Function
#End Region
		 
    End Class
End Namespace
