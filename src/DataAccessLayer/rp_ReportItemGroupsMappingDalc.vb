Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Text

Namespace DataAccessLayer
Public Class rp_ReportItemGroupsMappingDalc

	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping)
		Insert(rp_reportitemgroupsmapping, Nothing, String.Empty)
	End Sub

	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal connectionStringName As String)
		Insert(rp_reportitemgroupsmapping, Nothing, connectionStringName)
	End Sub

	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByRef ReportItemsGroupId As Int32)
		Insert(rp_reportitemgroupsmapping, Nothing, String.Empty, ReportItemsGroupId)
	End Sub
  
	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal connectionStringName As String, ByRef ReportItemsGroupId As Int32)
		Insert(rp_reportitemgroupsmapping, Nothing, connectionStringName, ReportItemsGroupId)
	End Sub
  
	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction, ByRef ReportItemsGroupId As Int32)
		Insert(rp_reportitemgroupsmapping, transaction, String.Empty, ReportItemsGroupId)
	End Sub

	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(rp_reportitemgroupsmapping, transaction, connectionStringName, Nothing)
	End Sub

	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction)
		Insert(rp_reportitemgroupsmapping, transaction, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' Builds a parameterized INSERT for the six data columns and runs it with ExecuteScalar, so
	''' the trailing select returns the identity generated for this insert. That value is stored in
	''' ReportItemsGroupId. The entity's own ReportItemsGroupId is never sent, because the database
	''' assigns the key.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportItemsGroupId As Int32)
		Dim db As Database
		
		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; any other
		' name is passed to DatabaseFactory unchanged.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As String = String.Empty
		Dim dbCommand As DbCommand

		Dim builder As StringBuilder = New StringBuilder()

       builder.Append("insert into rp_ReportItemGroupsMapping(")
     builder.Append("[ReportId], [GroupId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
     builder.Append(") values( ")
	 
	' BuildParameterName adds the provider's parameter prefix. The same calls are repeated in
	' AddInParameter below, so the placeholders in the text and the parameter names match.
	builder.AppendFormat("{0}", db.BuildParameterName("ReportId"))
	builder.AppendFormat(", {0}", db.BuildParameterName("GroupId"))
	builder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
	builder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
	builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
	builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
     builder.Append(")")

      ' Appended to the same batch so that ExecuteScalar returns the new identity value instead of
      ' a row count; scope_identity limits it to the insert made in this scope.
      builder.Append(" select scope_identity()")

    sqlCommand = builder.ToString()
    dbCommand = db.GetSqlStringCommand(sqlCommand)
	
   
	
	' Each nullable property without a value is sent as DBNull.Value, so its column is stored as
	' NULL.
	Dim ReportId As Object
	If rp_reportitemgroupsmapping.ReportId.HasValue Then
		ReportId = rp_reportitemgroupsmapping.ReportId
	Else
		ReportId = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, ReportId)
	
	Dim GroupId As Object
	If rp_reportitemgroupsmapping.GroupId.HasValue Then
		GroupId = rp_reportitemgroupsmapping.GroupId
	Else
		GroupId = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, GroupId)
	
	Dim CreatedBy As Object
	If rp_reportitemgroupsmapping.CreatedBy.HasValue Then
		CreatedBy = rp_reportitemgroupsmapping.CreatedBy
	Else
		CreatedBy = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedBy)
	
	Dim CreatedOn As Object
	' Dates also treat DateTime.MinValue as unset and store NULL, so a default Date never reaches
	' the column. The integer fields have no such sentinel here, so an Int32.MinValue is inserted
	' as it stands.
	If rp_reportitemgroupsmapping.CreatedOn.HasValue AndAlso rp_reportitemgroupsmapping.CreatedOn.Value <> DateTime.MinValue Then
		CreatedOn = rp_reportitemgroupsmapping.CreatedOn
	Else
		CreatedOn = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOn)
	
	Dim LastModifiedBy As Object
	If rp_reportitemgroupsmapping.LastModifiedBy.HasValue Then
		LastModifiedBy = rp_reportitemgroupsmapping.LastModifiedBy
	Else
		LastModifiedBy = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedBy)
	
	Dim LastModifiedOn As Object
	If rp_reportitemgroupsmapping.LastModifiedOn.HasValue AndAlso rp_reportitemgroupsmapping.LastModifiedOn.Value <> DateTime.MinValue Then
		LastModifiedOn = rp_reportitemgroupsmapping.LastModifiedOn
	Else
		LastModifiedOn = DBNull.Value
	End If
	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOn)
	
		' With a transaction, the command joins the caller's connection and transaction; without
		' one, the database object runs it on its own connection.
		Try
		    If transaction Is Nothing Then
				' scope_identity comes back as a decimal, which CType converts to Int32; for
				' example, a new key of 17 arrives as 17D and is stored as 17.
				ReportItemsGroupId = CType(db.ExecuteScalar(dbCommand), Int32)	
			Else
		        ReportItemsGroupId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it; under a transaction it stays
			' open with the caller.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
   
	End Sub
  
	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping) As Integer
		Return Update(rp_reportitemgroupsmapping, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction) As Integer
		Return Update(rp_reportitemgroupsmapping, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(rp_reportitemgroupsmapping, Nothing, transaction, connectionStringName)
	End Function

  Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal criteria As String) As Integer
    Return Update(rp_reportitemgroupsmapping, criteria, Nothing, String.Empty)
  End Function

	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(rp_reportitemgroupsmapping, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(rp_reportitemgroupsmapping, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Builds an UPDATE that sets only the properties that have a value and leaves the column of
	''' every Nothing property untouched, then returns the affected row count from ExecuteNonQuery.
	''' For example, an entity with only ReportId = 5 and ReportItemsGroupId = 9 produces "update
	''' rp_ReportItemGroupsMapping set ReportId = &lt;ReportId parameter&gt; where
	''' ReportItemsGroupId = &lt;key parameter&gt;", which targets the row whose key is 9.
	''' </summary>
	Public Shared Function Update(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
  
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
  
		Dim sqlCommand As String = String.Empty
		Dim dbCommand As DbCommand
  
		Dim builder As StringBuilder = New StringBuilder()
  
		
	If rp_reportitemgroupsmapping.ReportId.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
	End If
	If rp_reportitemgroupsmapping.GroupId.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
	End If
	If rp_reportitemgroupsmapping.CreatedBy.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
	End If
	If rp_reportitemgroupsmapping.CreatedOn.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
	End If
	If rp_reportitemgroupsmapping.LastModifiedBy.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
	End If
	If rp_reportitemgroupsmapping.LastModifiedOn.HasValue Then
		If (Not String.IsNullOrEmpty(builder.ToString())) Then
			builder.Append(", ")
		End If
		builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
	End If

    ' When no property has a value there is nothing to set, so the method returns 0 without
    ' running any command.
    If builder.Length = 0 Then
        Return 0
    End If

    ' An empty criteria targets the entity's ReportItemsGroupId. A non-empty criteria is appended
    ' verbatim after "where" and replaces the key filter, so it can match many rows or none.
    If String.IsNullOrEmpty(criteria) Then
      builder.AppendFormat("  where  ReportItemsGroupId = {0}", db.BuildParameterName("ReportItemsGroupId")) 
    Else
      builder.AppendFormat(" where {0}", criteria)
    End If

    builder.Insert(0, "update rp_ReportItemGroupsMapping set ")
    sqlCommand = builder.ToString()
    dbCommand = db.GetSqlStringCommand(sqlCommand)
    
	
	' These HasValue tests must stay in step with the ones that built the SET list, so that each
	' placeholder in the text gets exactly one parameter. Int32.MinValue or DateTime.MinValue in a
	' property means "set this column to NULL", because Nothing already means "leave it
	' unchanged".
	If rp_reportitemgroupsmapping.ReportId.HasValue Then
	If rp_reportitemgroupsmapping.ReportId.Value = Int32.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_reportitemgroupsmapping.ReportId)
	End If
	End If
	If rp_reportitemgroupsmapping.GroupId.HasValue Then
	If rp_reportitemgroupsmapping.GroupId.Value = Int32.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_reportitemgroupsmapping.GroupId)
	End If
	End If
	If rp_reportitemgroupsmapping.CreatedBy.HasValue Then
	If rp_reportitemgroupsmapping.CreatedBy.Value = Int32.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_reportitemgroupsmapping.CreatedBy)
	End If
	End If
	If rp_reportitemgroupsmapping.CreatedOn.HasValue Then
	If rp_reportitemgroupsmapping.CreatedOn.Value = DateTime.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_reportitemgroupsmapping.CreatedOn)
	End If
	End If
	If rp_reportitemgroupsmapping.LastModifiedBy.HasValue Then
	If rp_reportitemgroupsmapping.LastModifiedBy.Value = Int32.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_reportitemgroupsmapping.LastModifiedBy)
	End If
	End If
	If rp_reportitemgroupsmapping.LastModifiedOn.HasValue Then
	If rp_reportitemgroupsmapping.LastModifiedOn.Value = DateTime.MinValue Then
    	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
	Else
    	db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_reportitemgroupsmapping.LastModifiedOn)
	End If
	End If
    ' The key parameter is added only for the default where clause, so text passed in criteria
    ' cannot refer to it.
    If String.IsNullOrEmpty(criteria) Then     
    db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemsGroupId"), DbType.Int32, rp_reportitemgroupsmapping.ReportItemsGroupId)
    End If

    ' Connection handling matches Insert: a caller-supplied transaction keeps its connection open;
    ' otherwise an open connection left on the command is closed.
    Try
      If transaction Is Nothing Then
        Return db.ExecuteNonQuery(dbCommand)
      Else
        Return db.ExecuteNonQuery(dbCommand, transaction)
      End If
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function

	''' <summary>
	''' The first three overloads delete by the entity's key. The three criteria overloads pass
	''' Nothing for the entity, so they depend on a non-empty criteria.
	''' </summary>
	Public Shared Function Delete(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping) As Integer
		Return Delete(rp_reportitemgroupsmapping, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction) As Integer
		Return Delete(rp_reportitemgroupsmapping, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(rp_reportitemgroupsmapping, Nothing, transaction, connectionStringName)
	End Function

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
	''' Deletes by ReportItemsGroupId when criteria is empty, or otherwise by the criteria text
	''' placed after "where", and returns the number of rows removed. The entity is read only in the
	''' empty-criteria case; there, a Nothing entity raises a NullReferenceException at the key
	''' lookup.
	''' </summary>
	Public Shared Function Delete(ByVal rp_reportitemgroupsmapping As rp_ReportItemGroupsMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
  
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
  
		Dim sqlCommand As String = String.Empty
		Dim dbCommand As DbCommand
  
		Dim builder As StringBuilder = New StringBuilder()
  
		builder.AppendFormat("delete from rp_ReportItemGroupsMapping")
    If String.IsNullOrEmpty(criteria) Then
      builder.AppendFormat(" where ReportItemsGroupId =  {0}", db.BuildParameterName("ReportItemsGroupId")) 
    Else
      builder.AppendFormat(" where {0}", criteria)
    End If

    sqlCommand = builder.ToString()
    dbCommand = db.GetSqlStringCommand(sqlCommand)

	
    If String.IsNullOrEmpty(criteria) Then     
    db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemsGroupId"), DbType.Int32, rp_reportitemgroupsmapping.ReportItemsGroupId)
    End If

    Try
      If transaction Is Nothing Then
        Return db.ExecuteNonQuery(dbCommand)
      Else
        Return db.ExecuteNonQuery(dbCommand, transaction)
      End If
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing Then
        If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
          dbCommand.Connection.Close()
        End If
      End If
    End Try
  End Function

  ''' <summary>
  ''' Selects every column of the table, optionally filtered by criteria appended verbatim after
  ''' "where", and maps the rows through BuildList. The reader is closed in Finally whether the
  ''' mapping succeeds or throws.
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_ReportItemGroupsMapping)
    Dim sqlCommand As String = "select * from rp_ReportItemGroupsMapping"

    If Not String.IsNullOrEmpty(criteria) Then sqlCommand &= " where " & criteria
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dataReader As DbDataReader = Nothing
    Try
      dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
      Return BuildList(dataReader)
    Catch ex As Exception
      Throw ex
    Finally
      If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
        dataReader.Close()
      End If
    End Try
  End Function

	Public Shared Function Retrieve() As List(Of rp_ReportItemGroupsMapping)
		Return Retrieve(String.Empty, String.Empty)
	End Function

  Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_ReportItemGroupsMapping)
    Return Retrieve(criteria, String.Empty)
  End Function

  ''' <summary>
  ''' Formats the key into a criteria string and returns the first match, or Nothing when no row has
  ''' that key. For example, 42 gives "select * from rp_ReportItemGroupsMapping where
  ''' ReportItemsGroupId = 42".
  ''' </summary>
  Public Shared Function RetrieveByKey(ByVal reportitemsgroupid As Int32, ByVal connectionStringName As String) As rp_ReportItemGroupsMapping
	  Dim rp_reportitemgroupsmappingList As List(Of rp_ReportItemGroupsMapping) = Retrieve(String.Format("ReportItemsGroupId = {0}", reportitemsgroupid), connectionStringName)

    If rp_reportitemgroupsmappingList.Count = 0 Then
      Return Nothing
    Else
      Return rp_reportitemgroupsmappingList(0)
    End If

  End Function

  Public Shared Function RetrieveByKey(ByVal reportitemsgroupid As Int32) As rp_ReportItemGroupsMapping
	  Return RetrieveByKey(reportitemsgroupid, String.Empty)
  End Function

	''' <summary>
	''' Creates one entity per row, and a NULL column leaves its property as Nothing. Columns are
	''' read by name, so the result set must contain all seven columns named here, in any order.
	''' </summary>
	Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_ReportItemGroupsMapping)
		Dim rp_reportitemgroupsmappingList As List(Of rp_ReportItemGroupsMapping) = New List(Of rp_ReportItemGroupsMapping)()
   
		While dataReader.Read()
			Dim item As rp_ReportItemGroupsMapping  = New rp_ReportItemGroupsMapping()
        
			If Not IsDBNull(dataReader("ReportItemsGroupId")) = True Then item.ReportItemsGroupId = CType(dataReader("ReportItemsGroupId"), Int32)
			If Not IsDBNull(dataReader("ReportId")) = True Then item.ReportId = CType(dataReader("ReportId"), Int32)
			If Not IsDBNull(dataReader("GroupId")) = True Then item.GroupId = CType(dataReader("GroupId"), Int32)
			If Not IsDBNull(dataReader("CreatedBy")) = True Then item.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			If Not IsDBNull(dataReader("CreatedOn")) = True Then item.CreatedOn = CType(dataReader("CreatedOn"), Date)
			If Not IsDBNull(dataReader("LastModifiedBy")) = True Then item.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
			If Not IsDBNull(dataReader("LastModifiedOn")) = True Then item.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
        
			rp_reportitemgroupsmappingList.Add(item)
		End While

		Return rp_reportitemgroupsmappingList
	End Function
	
	''' <summary>
	''' Maps a DataTable to entities by reflection, so every public property of the entity must
	''' exist as a column of the same name or the row indexer throws. A table with no rows gives
	''' Nothing rather than an empty list, so callers must check for Nothing.
	''' </summary>
	Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_ReportItemGroupsMapping)
        
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim rp_reportitemgroupsmappingList As List(Of rp_ReportItemGroupsMapping) = New List(Of rp_ReportItemGroupsMapping)()
     
		Dim item As rp_ReportItemGroupsMapping = New rp_ReportItemGroupsMapping()
		Dim fieldInfos() As System.Reflection.PropertyInfo = item.GetType.GetProperties()
     
       
		Dim dr As DataRow        
		For i As Integer = 0 To dt.Rows.Count - 1
            
			dr = dt.Rows(i)

			item = New rp_ReportItemGroupsMapping()
			For Each fieldInfo As System.Reflection.PropertyInfo In fieldInfos
				If dr(fieldInfo.Name) Is DBNull.Value Then
					fieldInfo.SetValue(item, Nothing, Nothing)
				Else
					' The cell value is assigned directly, so the column's type must fit the
					' property's type, for example an Int32 cell into a Nullable(Of Int32)
					' property.
					fieldInfo.SetValue(item, dr(fieldInfo.Name), Nothing)
				End If
			Next

			rp_reportitemgroupsmappingList.Add(item)
		Next

		item = Nothing
		fieldInfos = Nothing
		
		Return rp_reportitemgroupsmappingList
	End Function
	
	''' <summary>
	''' Builds one column per public property and one row per entity, writing DBNull for Nothing
	''' values. An empty list returns Nothing. The property list is taken from the first item, so
	''' all items must share its type.
	''' </summary>
	Public Overloads Shared Function ToDataTable(ByVal rp_reportitemgroupsmappingList As List(Of rp_ReportItemGroupsMapping)) As DataTable
		
		If rp_reportitemgroupsmappingList.Count = 0 Then
			Return Nothing
		End If

		Dim fieldInfos() As System.Reflection.PropertyInfo = rp_reportitemgroupsmappingList(0).GetType.GetProperties()
		
		Dim dt As DataTable = New DataTable()
		
		For i As Integer = 0 To fieldInfos.Length - 1
			Dim fieldInfo As System.Reflection.PropertyInfo = fieldInfos(i)

			' For Nullable(Of T), the column type is the underlying T, recovered from the type
			' name. For example, "System.Nullable`1[System.Int32]" is cut from the first "[" to
			' "[System.Int32]", stripped of its brackets to "System.Int32", and looked up
			' case-insensitively without throwing.
			If fieldInfo.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(fieldInfo.Name, System.Type.GetType(fieldInfo.PropertyType.ToString().Substring(fieldInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(fieldInfo.Name, fieldInfo.PropertyType))
			End If
		Next

		Dim dr As DataRow
		Dim item As rp_ReportItemGroupsMapping
		For i As Integer = 0 To rp_reportitemgroupsmappingList.Count - 1
			item = rp_reportitemgroupsmappingList(i)
			dr = dt.NewRow()

			For j As Integer = 0 To fieldInfos.Length - 1
				Dim fieldInfo As System.Reflection.PropertyInfo = fieldInfos(j)
				If fieldInfo.GetValue(item, Nothing) Is Nothing Then
					dr(fieldInfo.Name) = DBNull.Value
				Else
					dr(fieldInfo.Name) = fieldInfo.GetValue(item, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next

		dr = Nothing
		fieldInfos = Nothing
		Return dt
	End Function
End Class
End Namespace
