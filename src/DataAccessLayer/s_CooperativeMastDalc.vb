Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
	''' <summary>
	''' Every database method here has the same shape. It picks a Database from the named connection
	''' string, or from ConfigManager.ConnectionStringName when the name is empty. It builds a
	''' parameterised SQL command for s_CooperativeMast and runs it either on its own connection or
	''' inside the caller's transaction.
	''' </summary>
	Public Class s_CooperativeMastDalc
	
		''' <summary>
		''' The Insert overloads without a ByRef id pass a literal 0, so the new identity is read
		''' back but thrown away. Call an overload that takes CoopertiveID to receive it.
		''' </summary>
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast)
			Insert(s_cooperativemast, Nothing, String.Empty, 0)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, connectionStringName As string)
			Insert(s_cooperativemast, Nothing, connectionStringName, 0)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, ByRef CoopertiveID As Integer)
			Insert(s_cooperativemast, Nothing, String.Empty, CoopertiveID)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, connectionStringName As string, ByRef CoopertiveID As Integer)
			Insert(s_cooperativemast, Nothing, connectionStringName, CoopertiveID)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTRansaction, ByRef CoopertiveID As Integer)
			Insert(s_cooperativemast, transaction, String.Empty, CoopertiveID)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTRansaction, connectionStringName As string)
			Insert(s_cooperativemast, transaction, connectionStringName, 0)
		End Sub
	
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTRansaction)
			Insert(s_cooperativemast, transaction, String.Empty, 0)
		End Sub
	
		''' <summary>
		''' This is the overload all others forward to. Nothing for the transaction means the
		''' command runs on its own connection. An empty connectionStringName means the configured
		''' default. On return, CoopertiveID holds the identity the database generated.
		''' </summary>
		Public Shared Sub Insert(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTRansaction, connectionStringName As string, ByRef CoopertiveID As Integer)		
	
			Dim db As Database
			' The same selection appears in Update, Delete and Retrieve, so a change to how the
			' Database is chosen has to be made in all four.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sql As New StringBuilder
			Dim cmd As DbCommand
			Dim paramValue As Object
			' CoopertiveID is left out of the column list because the database generates it. Any
			' value already in the entity's CoopertiveID is ignored by the insert.
			sql.Append("insert into s_CooperativeMast(")
			sql.Append("[CoopertiveDescription], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", db.BuildParameterName("CoopertiveDescription"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.Append(")")
			
			' The trailing select runs in the same batch, so ExecuteScalar returns the identity of
			' the row just inserted rather than a row count. The conversion to Integer below
			' depends on this.
			sql.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sql.ToString())
			' Each value is turned into DBNull.Value when the property is Nothing, so unset fields
			' become database nulls. Int32.MinValue is not treated as null here, unlike in Update.
			If s_cooperativemast.CoopertiveDescription IsNot Nothing Then
				paramValue = s_cooperativemast.CoopertiveDescription
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CoopertiveDescription"), DbType.String, paramValue)
	

			If s_cooperativemast.CreatedBy IsNot Nothing Then
				paramValue = s_cooperativemast.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
	

			' For the two date fields, Nothing and DateTime.MinValue both become DBNull.Value.
			' This keeps the unset-date sentinel out of the datetime column.
			If s_cooperativemast.CreatedOn IsNot Nothing AndAlso s_cooperativemast.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = s_cooperativemast.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
	

			If s_cooperativemast.LastModifyBy IsNot Nothing Then
				paramValue = s_cooperativemast.LastModifyBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
	

			If s_cooperativemast.LastModifiedOn IsNot Nothing AndAlso s_cooperativemast.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = s_cooperativemast.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
			
			' The CType conversion turns the scalar result into an Integer. For example, if
			' scope_identity yields 42, CoopertiveID becomes 42.
			Try
				If transaction Is Nothing Then
					CoopertiveID = CType(db.ExecuteScalar(cmd),Integer)
				Else
					CoopertiveID = CType(db.ExecuteScalar(cmd, transaction),Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. With a transaction,
				' the caller owns the connection and must commit or roll back and close it.
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
				
				
	
		End Sub
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast) As Int32
			Return Update(s_cooperativemast, Nothing, Nothing, String.Empty)
		End Function
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast, ByVal transaction As DbTransaction) As Int32
			Return Update(s_cooperativemast, Nothing, transaction, String.Empty)
		End Function
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast, ByVal transaction As DbTransaction, connectionStringName As string) As Int32
			Return Update(s_cooperativemast, Nothing, transaction, connectionStringName)
		End Function
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast, ByVal criteria As string) As Int32
			Return Update(s_cooperativemast, criteria, Nothing, String.Empty)
		End Function
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast, ByVal criteria As string, connectionStringName As string) As Int32
			Return Update(s_cooperativemast, criteria, Nothing, connectionStringName)
		End Function
	
		Public Shared Function Update(ByVal s_cooperativemast As s_CooperativeMast, ByVal criteria As string, ByVal transaction As DbTRansaction) As Int32
			Return Update(s_cooperativemast, criteria, transaction, String.Empty)
		End Function
	

		''' <summary>
		''' Only properties that are not Nothing are written, so Nothing means "leave this column
		''' unchanged". To store a null, set CreatedBy or LastModifyBy to Int32.MinValue, or a date
		''' to DateTime.MinValue. The result is the number of rows affected.
		''' </summary>
		Public Shared Function Update(ByVal s_cooperativemast as s_CooperativeMast, ByVal criteria As String, ByVal transaction As dbTransaction, connectionStringName As string) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim sql As New StringBuilder		
			If s_cooperativemast.CoopertiveDescription IsNot Nothing Then
				' A comma is added only when the SET list already has text. For example, with only
				' CoopertiveDescription and LastModifiedOn set, the list becomes
				' "CoopertiveDescription = p1, LastModifiedOn = p2".
				If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CoopertiveDescription = {0}", db.BuildParameterName("CoopertiveDescription"))
			end if 
			
			If s_cooperativemast.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			end if 
			
			If s_cooperativemast.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			end if 
			
			If s_cooperativemast.LastModifyBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			end if 
			
			If s_cooperativemast.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			end if 
			
			' If every property is Nothing, there is nothing to set, so 0 is returned without
			' touching the database.
			If sql.Length = 0 Then
				Return 0
			End If

			' With no criteria, the row is matched on the entity's CoopertiveID. Otherwise the
			' criteria text is used as the whole WHERE clause, and CoopertiveID is neither matched
			' nor bound.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  CoopertiveID = {0}", db.BuildParameterName("CoopertiveID"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' The command prefix is inserted at position 0 only after the SET list is complete.
			' The emptiness checks above therefore see only assignments and never the prefix.
			sql.Insert(0, "update s_CooperativeMast set ")
			cmd = db.GetSqlStringCommand(sql.ToString())
	
			' Parameters are added under the same conditions that added their placeholders, so
			' every placeholder in the SQL has exactly one bound value.
			If s_cooperativemast.CoopertiveDescription IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("CoopertiveDescription"), DbType.String, s_cooperativemast.CoopertiveDescription)
			End If
	
			' A sentinel of Int32.MinValue is sent as DBNull.Value. Any other value is sent as it
			' is.
			If s_cooperativemast.CreatedBy IsNot Nothing Then
				If CType(s_cooperativemast.CreatedBy, Integer) = Int32.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, s_cooperativemast.CreatedBy)
				End If
			End If
	
			If s_cooperativemast.CreatedOn IsNot Nothing Then
				If CType(s_cooperativemast.CreatedOn, DateTime) = DateTime.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_cooperativemast.CreatedOn)
				End If
			End If
	
			If s_cooperativemast.LastModifyBy IsNot Nothing Then
				If CType(s_cooperativemast.LastModifyBy, Integer) = Int32.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_cooperativemast.LastModifyBy)
				End If
			End If
	
			If s_cooperativemast.LastModifiedOn IsNot Nothing Then
				If CType(s_cooperativemast.LastModifiedOn, DateTime) = DateTime.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_cooperativemast.LastModifiedOn)
				End If
			End If
			' The key parameter is bound only on the key path, matching the WHERE clause chosen
			' above.
			If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("CoopertiveID"), DbType.Int32, s_cooperativemast.CoopertiveID)
			End If
			Try
				If transaction Is Nothing Then
					return db.ExecuteNonQuery(cmd)
				Else
					return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
	
		''' <summary>
		''' These overloads delete by the entity's key, so the entity passed in needs a
		''' CoopertiveID.
		''' </summary>
		Public Shared Function Delete(ByVal s_cooperativemast as s_CooperativeMast) As Int32
			return Delete(s_cooperativemast, Nothing, Nothing, String.Empty)
		End Function
	
		Public Shared Function Delete(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTransaction) As Int32
			return Delete(s_cooperativemast, Nothing, transaction, String.Empty)
		End Function
	
		Public Shared Function Delete(ByVal s_cooperativemast as s_CooperativeMast, ByVal transaction As DbTransaction, connectionStringName As string) As Int32
			return Delete(s_cooperativemast, Nothing, transaction, connectionStringName)
		End Function
	
		''' <summary>
		''' The criteria-only overloads pass Nothing as the entity. They therefore need non-empty
		''' criteria, because the key path reads CoopertiveID from the entity.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
	
		Public Shared Function Delete(ByVal criteria As string, connectionStringName As string) As Int32
			return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
	
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTRansaction) As Int32
			return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
	
		''' <summary>
		''' This deletes the rows matched either by the entity's key or by the given criteria, and
		''' returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal s_cooperativemast As s_CooperativeMast, ByVal criteria As String, ByVal transaction As DbTransaction, connectionStringName As string) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If		
			
			Dim sql As New StringBuilder		
			sql.AppendFormat("delete from s_CooperativeMast")
			
			' Criteria replace the key match entirely. For example, "CoopertiveID > 10" deletes
			' every row above 10, whatever entity was passed.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where CoopertiveID =  {0}", db.BuildParameterName("CoopertiveID"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			
			Dim cmd As DbCommand = db.GetSqlStringCommand(sql.ToString())
			
			' The key value is bound only when the WHERE clause uses the key placeholder.
			If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("CoopertiveID"), DbType.Int32, s_cooperativemast.CoopertiveID)
			End If
			
			Try
				If transaction Is Nothing Then
					return db.ExecuteNonQuery(cmd)
				Else
					return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
	
		''' <summary>
		''' The criteria string is appended as raw SQL after "where". Empty criteria return every
		''' row in the table. The result is never Nothing, though it may be an empty list.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, connectionStringName As string) As List(Of s_CooperativeMast)
		
			Dim sql As String = "select * from s_CooperativeMast"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' ExecuteReader runs on a connection the reader holds open. Closing the reader in
				' Finally releases it, even when BuildList throws.
				dataReader =  db.ExecuteReader(System.Data.CommandType.Text, sql)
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
	
		Public Shared Function Retrieve() As List(Of s_CooperativeMast)
			Return Retrieve(String.Empty, String.Empty)
		End Function
	
		Public Shared Function Retrieve(ByVal criteria As string) As List(Of s_CooperativeMast)
			Return Retrieve(criteria, String.Empty)
		End Function
	
		''' <summary>
		''' The key is formatted straight into the criteria. For example, 7 gives "CoopertiveID =
		''' 7". The first matching row is returned, or Nothing when there is none.
		''' </summary>
		Public Shared Function RetrieveByKey( coopertiveid As Integer,connectionStringName As string) As s_CooperativeMast
			Dim ListCol As List(Of s_CooperativeMast) = Retrieve(String.Format("CoopertiveID = {0}", coopertiveid), connectionStringName)
			If ListCol.Count = 0 Then
				Return Nothing
			Else
				Return ListCol(0)
			End If
		End Function
	
		Public Shared Function RetrieveByKey( coopertiveid As Integer) As s_CooperativeMast
			Return RetrieveByKey(coopertiveid,String.Empty)
		End Function
	
		''' <summary>
		''' The reader's rows are mapped to new objects by column name. A DB null leaves the
		''' property as Nothing. A missing column makes the indexer throw.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_CooperativeMast)
			Dim returnList As New List(Of s_CooperativeMast)
			While dataReader.Read()
				Dim s_cooperativemast As s_CooperativeMast = New s_CooperativeMast()
				If Not IsDBNull(dataReader("CoopertiveID")) Then s_cooperativemast.CoopertiveID = CType(dataReader("CoopertiveID"), Integer)
				If Not IsDBNull(dataReader("CoopertiveDescription")) Then s_cooperativemast.CoopertiveDescription = CType(dataReader("CoopertiveDescription"), String)
				If Not IsDBNull(dataReader("CreatedBy")) Then s_cooperativemast.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedOn")) Then s_cooperativemast.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifyBy")) Then s_cooperativemast.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then s_cooperativemast.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			   returnList.Add(s_cooperativemast)
			End While
			Return returnList
		End Function
		
		
		
		
		''' <summary>
		''' To Convert DataTable to List of s_CooperativeMast
		''' </summary>
		''' <param name="dt">Datatable  to be passed to convert</param>
		''' <returns>List of s_CooperativeMast</returns>
		''' <remarks></remarks>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of s_CooperativeMast)
			' An empty table gives Nothing rather than an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
		
			Dim objectList As List(Of s_CooperativeMast) = New List(Of s_CooperativeMast)()
			
			Dim s_cooperativemast As s_CooperativeMast = New s_CooperativeMast()
			
			' The property list is read once and reused for every row. Each public property name
			' must exist as a column in dt, or the row indexer throws.
			Dim propInfo As System.Reflection.PropertyInfo() = s_cooperativemast.[GetType]().GetProperties()
		
			For Each dr As DataRow In dt.Rows
				
				s_cooperativemast = New s_CooperativeMast()
				
				For Each info As System.Reflection.PropertyInfo In propInfo
					' Values are assigned through reflection without conversion. Each column's
					' type must therefore match the property's type, for example Int32 for a
					' Nullable(Of Integer) property.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(s_cooperativemast, Nothing, Nothing)
					Else
						info.SetValue(s_cooperativemast, dr(info.Name), Nothing)
					End If
				Next
				objectList.Add(s_cooperativemast)
			
			Next
		
			s_cooperativemast = Nothing
			propInfo = Nothing
		
			Return objectList
		End Function
		
		''' <summary>
		''' To Convert List of s_CooperativeMast  to Datatable
		''' </summary>
		''' <param name="s_cooperativemastList">List of s_CooperativeMast to Pass</param>
		''' <returns>DataTable</returns>
		''' <remarks></remarks>
		Public Shared Function ToDataTable(ByVal s_cooperativemastList As List(Of s_CooperativeMast)) As DataTable
			' An empty list gives Nothing rather than an empty table.
			If s_cooperativemastList.Count = 0 Then
				Return Nothing
			End If
			' The columns are taken from the runtime type of the first item. Every other item must
			' have the same properties.
			Dim propInfo As System.Reflection.PropertyInfo() = s_cooperativemastList(0).[GetType]().GetProperties()
		
			Dim dt As DataTable = New DataTable()
			Dim dr As DataRow
			For i As Integer = 0 To propInfo.Length - 1
				If propInfo(i).PropertyType.IsGenericType Then
					' A Nullable property is unwrapped to its inner type, because a DataColumn
					' cannot be Nullable. For example, "System.Nullable`1[System.Int32]" is cut at
					' "[" and stripped of its brackets to give "System.Int32". Type.GetType then
					' resolves it without throwing and ignoring case.
					dt.Columns.Add(New DataColumn(propInfo(i).Name, Type.GetType(propInfo(i).PropertyType.ToString().Substring(propInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[","").Replace("]",""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propInfo(i).Name, propInfo(i).PropertyType))
				End If
			
			Next

			For Each item As s_CooperativeMast In s_cooperativemastList
				dr = dt.NewRow()
				For i As Integer = 0 To propInfo.Length - 1
					
					' A property that is Nothing becomes DBNull.Value, since a DataRow cell cannot
					' hold Nothing.
					If propInfo(i).GetValue(item, Nothing) Is Nothing Then
						dr(propInfo(i).Name) = DBNull.Value
					Else
						dr(propInfo(i).Name) = propInfo(i).GetValue(item, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			propInfo = Nothing
		
			Return dt
		End Function
	
	End Class
End Namespace
