Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class rp_GroupAccountHeadMappingDalc

	#Region "Insert Method "

	''' <summary>
	''' Overloads without a transaction or connection-string name fall through to the four-argument
	''' Insert with Nothing and String.Empty, and String.Empty selects the configured default
	''' connection. The literal 0 passed for the ByRef key is held in a temporary, so callers of
	''' this overload never see the new id.
	''' </summary>
	Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping)
		Insert(rp_groupaccountheadmapping, Nothing, String.Empty, 0)
	End Sub

	Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, connectionStringName As String)
		Insert(rp_groupaccountheadmapping, Nothing, connectionStringName, 0)
	End Sub

    ''' <summary>
    ''' Through ByRef, GroupAccountHeadMappingId receives the key of the inserted row. Callers that
    ''' need the new key use this overload or another that has this parameter.
    ''' </summary>
    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, ByRef GroupAccountHeadMappingId As Int32)
        Insert(rp_groupaccountheadmapping, Nothing, String.Empty, GroupAccountHeadMappingId)
    End Sub

    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, connectionStringName As String, ByRef GroupAccountHeadMappingId As Int32)
        Insert(rp_groupaccountheadmapping, Nothing, connectionStringName, GroupAccountHeadMappingId)
    End Sub

    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction, ByRef GroupAccountHeadMappingId As Int32)
        Insert(rp_groupaccountheadmapping, transaction, String.Empty, GroupAccountHeadMappingId)
    End Sub

    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction, connectionStringName As String)
        ' Nothing passed for the ByRef Int32 becomes 0 in a temporary, so the generated key is
        ' discarded here.
        Insert(rp_groupaccountheadmapping, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction)
        Insert(rp_groupaccountheadmapping, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds a parameterised INSERT for the six non-key columns and follows it with select
    ''' scope_identity(), so one ExecuteScalar both inserts the row and returns its new key. An
    ''' empty or null connectionStringName falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Sub Insert(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction, connectionStringName As String, ByRef GroupAccountHeadMappingId As Int32)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim o As Object
        Dim sql As New StringBuilder()

        sql.Append("insert into rp_GroupAccountHeadMapping(")

        ' The column list and the placeholder list below must stay in the same order. Adding a
        ' column means appending it in both places and adding a matching AddInParameter.
        sql.Append("[GroupId], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, so the same name given here and
        ' to AddInParameter binds each placeholder to its value.
        sql.AppendFormat("{0}", db.BuildParameterName("GroupId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' scope_identity() returns the identity value created in the same scope, which is the row
        ' just inserted. That value is the single result ExecuteScalar hands back.
        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Every column gets a parameter even when the property is unset, because each placeholder
        ' above needs a value. An unset property is sent as DBNull, so the column is stored as
        ' NULL.
        If rp_groupaccountheadmapping.GroupId.HasValue Then
            o = rp_groupaccountheadmapping.GroupId : db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, o)
        End If

        If rp_groupaccountheadmapping.AccountHeadId.HasValue Then
            o = rp_groupaccountheadmapping.AccountHeadId : db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)
        End If

        If rp_groupaccountheadmapping.CreatedBy.HasValue Then
            o = rp_groupaccountheadmapping.CreatedBy : db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
        End If

        ' DateTime.MinValue is treated the same as no value and stored as NULL, so a
        ' default-initialised date is never written.
        If rp_groupaccountheadmapping.CreatedOn.HasValue AndAlso rp_groupaccountheadmapping.CreatedOn.Value <> DateTime.MinValue Then
            o = rp_groupaccountheadmapping.CreatedOn : db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
        End If

        If rp_groupaccountheadmapping.LastModifiedBy.HasValue Then
            o = rp_groupaccountheadmapping.LastModifiedBy : db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
        End If

        If rp_groupaccountheadmapping.LastModifiedOn.HasValue AndAlso rp_groupaccountheadmapping.LastModifiedOn.Value <> DateTime.MinValue Then
            o = rp_groupaccountheadmapping.LastModifiedOn : db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
        Else
            o = DBNull.Value : db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
        End If

        ' With a transaction, the command runs on the caller's connection, and the caller handles
        ' commit, rollback and closing. Without one, the Finally below closes the command's
        ' connection if it is still open.
        Try
            If (transaction Is Nothing) Then
                ' CInt converts the scope_identity result, which SQL Server returns as a decimal,
                ' to the Int32 key assigned back to the caller.
                GroupAccountHeadMappingId = CInt(db.ExecuteScalar(cmd))
            Else
                GroupAccountHeadMappingId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

	#End Region   'End Insert Method

	#Region "Update Method"

	''' <summary>
	''' Overloads without criteria update the one row whose GroupAccountHeadMappingId equals the
	''' object's key.
	''' </summary>
	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping) As Integer
		Return Update(rp_groupaccountheadmapping, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction) As Integer
		Return Update(rp_groupaccountheadmapping, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(rp_groupaccountheadmapping, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Criteria text is appended verbatim after where and replaces the key match, so every row it
	''' selects receives the same values.
	''' </summary>
	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, criteria As String) As Integer
		Return Update(rp_groupaccountheadmapping, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, criteria As String, connectionStringName As String) As Integer
		Return Update(rp_groupaccountheadmapping, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, criteria As String, transaction As DbTransaction) As Integer
		Return Update(rp_groupaccountheadmapping, criteria, transaction, String.Empty)
	End Function

	Public Shared Function Update(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As New StringBuilder()

		If rp_groupaccountheadmapping.GroupId.HasValue Then
			' A comma goes before every assignment except the first, so the SET list has no
			' leading or trailing separator.
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
		End If

		If rp_groupaccountheadmapping.AccountHeadId.HasValue Then
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If

		If rp_groupaccountheadmapping.CreatedBy.HasValue Then
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If rp_groupaccountheadmapping.CreatedOn.HasValue Then
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If rp_groupaccountheadmapping.LastModifiedBy.HasValue Then
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If rp_groupaccountheadmapping.LastModifiedOn.HasValue Then
			If (Not String.IsNullOrEmpty(sql.ToString())) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' When no property has a value there is nothing to set, so the method returns 0 rows
		' affected without running any command.
		If sql.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  GroupAccountHeadMappingId = {0}", db.BuildParameterName("GroupAccountHeadMappingId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		' The update prefix is inserted at position 0 only after the length check above, which
		' needs sql to hold the SET list alone.
		sql.Insert(0, "update rp_GroupAccountHeadMapping set ")
		cmd = db.GetSqlStringCommand(sql.ToString())

		' Parameters are added under the same HasValue tests that produced the placeholders, so
		' each placeholder in the text has exactly one matching parameter.
		If rp_groupaccountheadmapping.GroupId.HasValue Then
			' Int32.MinValue is the marker for storing NULL in this column.
			If rp_groupaccountheadmapping.GroupId.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, rp_groupaccountheadmapping.GroupId)
			End If
		End If

		If rp_groupaccountheadmapping.AccountHeadId.HasValue Then
			If rp_groupaccountheadmapping.AccountHeadId.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, rp_groupaccountheadmapping.AccountHeadId)
			End If
		End If

		If rp_groupaccountheadmapping.CreatedBy.HasValue Then
			If rp_groupaccountheadmapping.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_groupaccountheadmapping.CreatedBy)
			End If
		End If

		If rp_groupaccountheadmapping.CreatedOn.HasValue Then
			If rp_groupaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_groupaccountheadmapping.CreatedOn)
			End If
		End If

		If rp_groupaccountheadmapping.LastModifiedBy.HasValue Then
			If rp_groupaccountheadmapping.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_groupaccountheadmapping.LastModifiedBy)
			End If
		End If

		If rp_groupaccountheadmapping.LastModifiedOn.HasValue Then
			If rp_groupaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_groupaccountheadmapping.LastModifiedOn)
			End If
		End If

		' The key parameter is added only when the default where clause was used, because caller
		' criteria contain no placeholder for it.
		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(cmd, db.BuildParameterName("GroupAccountHeadMappingId"), DbType.Int32, rp_groupaccountheadmapping.GroupAccountHeadMappingId)
		End If

		Try
			If (transaction Is Nothing) Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	#End Region

	#Region "Delete Methods"

	''' <summary>
	''' Object-based overloads delete by the object's GroupAccountHeadMappingId, so the object must
	''' not be Nothing.
	''' </summary>
	Public Shared Function Delete(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping) As Integer

		Return Delete(rp_groupaccountheadmapping, Nothing, Nothing, String.Empty)

	End Function

	Public Shared Function Delete(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction) As Integer

		Return Delete(rp_groupaccountheadmapping, Nothing, transaction, String.Empty)

	End Function

	Public Shared Function Delete(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, transaction As DbTransaction, connectionStringName As String) As Integer

		Return Delete(rp_groupaccountheadmapping, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Criteria-based overloads pass Nothing for the object. This is allowed because the main
	''' Delete reads the object only when criteria is empty.
	''' </summary>
	Public Shared Function Delete(criteria As String) As Integer

		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes either the single row matching the object's key or every row matching the criteria
	''' text, and returns the affected count. With a transaction, the caller's connection is used
	''' and left open.
	''' </summary>
	Public Shared Function Delete(rp_groupaccountheadmapping As rp_GroupAccountHeadMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As New StringBuilder()
		sql.AppendFormat("delete from rp_GroupAccountHeadMapping")

		' Empty criteria means delete by key, and the key value is bound as a parameter further
		' down.
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where GroupAccountHeadMappingId =  {0}", db.BuildParameterName("GroupAccountHeadMappingId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("GroupAccountHeadMappingId"), DbType.Int32, rp_groupaccountheadmapping.GroupAccountHeadMappingId)
		End If

		Try
			If (transaction Is Nothing) Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

	#End Region

	#Region "Retrieve Methods "

	''' <summary>
	''' Appends criteria after where only when it is given, so empty criteria returns every row. The
	''' reader is passed to BuildList, and the Finally closes it if it was opened, whether mapping
	''' succeeds or throws.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_GroupAccountHeadMapping)

		Dim strSQL As String = "select * from rp_GroupAccountHeadMapping"

		If (Not String.IsNullOrEmpty(criteria)) Then
			strSQL = strSQL & " where " & criteria
		End If

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
			dataReader = CType(db.ExecuteReader(CommandType.Text, strSQL), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	Public Shared Function Retrieve() As List(Of rp_GroupAccountHeadMapping)

		Dim rp_groupaccountheadmappingList As List(Of rp_GroupAccountHeadMapping) = Retrieve(String.Empty, String.Empty)
		Return rp_groupaccountheadmappingList

	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_GroupAccountHeadMapping)

		Dim rp_groupaccountheadmappingList As List(Of rp_GroupAccountHeadMapping) = Retrieve(criteria, String.Empty)
		Return rp_groupaccountheadmappingList

	End Function

	''' <summary>
	''' Formats the integer key into criteria text and reuses Retrieve. For example, key 7 yields
	''' where GroupAccountHeadMappingId = 7. Returns Nothing when no row matches, otherwise the
	''' first row.
	''' </summary>
	Public Shared Function RetrieveByKey(groupaccountheadmappingid As Int32, connectionStringName As String) As rp_GroupAccountHeadMapping

		Dim rp_groupaccountheadmappingList As List(Of rp_GroupAccountHeadMapping) = Retrieve(String.Format("GroupAccountHeadMappingId = {0}", groupaccountheadmappingid), connectionStringName)

		If rp_groupaccountheadmappingList.Count = 0 Then
			Return Nothing
		End If

		Return rp_groupaccountheadmappingList(0)

	End Function

	Public Shared Function RetrieveByKey(groupaccountheadmappingid As Int32) As rp_GroupAccountHeadMapping

		Dim rp_groupaccountheadmapping As rp_GroupAccountHeadMapping = RetrieveByKey(groupaccountheadmappingid, String.Empty)
		Return rp_groupaccountheadmapping

	End Function

	#End Region

	#Region "Build List Method"

	''' <summary>
	''' Reads the reader to its end and creates one object per row. A NULL column is skipped,
	''' leaving that property at the new object's default. Each column named below must be present
	''' in the result set, which select * on this table supplies.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_GroupAccountHeadMapping)

		Dim rp_groupaccountheadmappingList As New List(Of rp_GroupAccountHeadMapping)

		While dataReader.Read()

			Dim rp_groupaccountheadmapping As New rp_GroupAccountHeadMapping

			If Not IsDBNull(dataReader("GroupAccountHeadMappingId")) Then
				rp_groupaccountheadmapping.GroupAccountHeadMappingId = CInt(dataReader("GroupAccountHeadMappingId"))
			End If

			If Not IsDBNull(dataReader("GroupId")) Then
				rp_groupaccountheadmapping.GroupId = CInt(dataReader("GroupId"))
			End If

			If Not IsDBNull(dataReader("AccountHeadId")) Then
				rp_groupaccountheadmapping.AccountHeadId = CInt(dataReader("AccountHeadId"))
			End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				rp_groupaccountheadmapping.CreatedBy = CInt(dataReader("CreatedBy"))
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				rp_groupaccountheadmapping.CreatedOn = CDate(dataReader("CreatedOn"))
			End If

			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				rp_groupaccountheadmapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				rp_groupaccountheadmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			rp_groupaccountheadmappingList.Add(rp_groupaccountheadmapping)

		End While

		Return rp_groupaccountheadmappingList

	End Function

	#End Region

	#Region "To List Of Objects"

	''' <summary>
	''' Maps a DataTable to objects by reflection, filling each public property from the column with
	''' the same name. The table must therefore have a column for every property, or the DataRow
	''' indexer throws. Unlike BuildList, a table with no rows yields Nothing rather than an empty
	''' list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_GroupAccountHeadMapping)

        ' code for convert datatable to list of rp_GroupAccountHeadMapping objects
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim rp_groupaccountheadmappingList As List(Of rp_GroupAccountHeadMapping) = New List(Of rp_GroupAccountHeadMapping)()

        Dim rp_groupaccountheadmapping As rp_GroupAccountHeadMapping = New rp_GroupAccountHeadMapping()
        Dim rowCounter As Integer
        Dim columnName As String
        Dim columnValue As Object
        Dim dr As DataRow
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim properties As System.Reflection.PropertyInfo() = rp_groupaccountheadmapping.[GetType]().GetProperties()

        For rowCounter = 0 To dt.Rows.Count - 1
            dr = dt.Rows(rowCounter)
            rp_groupaccountheadmapping = New rp_GroupAccountHeadMapping()

            For Each pInfo As System.Reflection.PropertyInfo In properties
                columnName = pInfo.Name
                columnValue = dr(columnName)

                If columnValue Is DBNull.Value Then
                    ' DBNull becomes Nothing, which a nullable property stores as no value.
                    pInfo.SetValue(rp_groupaccountheadmapping, Nothing, Nothing)
                Else
                    ' The raw column value is assigned directly, so its runtime type must be
                    ' assignable to the property's type; a boxed Int32 fits a Nullable(Of Int32)
                    ' property.
                    pInfo.SetValue(rp_groupaccountheadmapping, dr(columnName), Nothing)
                End If

            Next 'For pInfo 

            rp_groupaccountheadmappingList.Add(rp_groupaccountheadmapping)

        Next 'For rowCounter 

        rp_groupaccountheadmapping = Nothing
        properties = Nothing
        Return rp_groupaccountheadmappingList

    End Function

	#End Region

	#Region "To DataTable Method"

	''' <summary>
	''' Does the reverse of ToListOfObjects: one column per public property of the first item's
	''' runtime type, and one row per item. An empty list yields Nothing rather than an empty table.
	''' </summary>
	Public Shared Function ToDataTable(ByVal rp_groupaccountheadmappingList As List(Of rp_GroupAccountHeadMapping)) As DataTable

		' code for convert List Of rp_GroupAccountHeadMapping to datatable
		If rp_groupaccountheadmappingList.Count = 0 Then
			Return Nothing
		End If

		Dim dr As DataRow
		Dim columnName As String
		Dim rowCounter As Integer
		Dim properties As System.Reflection.PropertyInfo() = rp_groupaccountheadmappingList(0).[GetType]().GetProperties()
		Dim dt As DataTable = New DataTable()
		rowCounter = 0

		While rowCounter < properties.Length
			Dim pInfo As System.Reflection.PropertyInfo = properties(rowCounter)
			columnName = pInfo.Name

			' DataColumn does not accept Nullable types, so the underlying type is recovered from
			' the type name. Nullable(Of Int32).ToString() gives System.Nullable`1[System.Int32];
			' the part from [ is [System.Int32], and removing the brackets leaves System.Int32.
			' Type.GetType resolves that name case-insensitively and returns Nothing instead of
			' throwing if it cannot.
			If pInfo.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(columnName, System.Type.[GetType](pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(columnName, pInfo.PropertyType))
			End If

			rowCounter = rowCounter + 1
		End While

		'Filling data table rows from rp_GroupAccountHeadMapping objects
		rowCounter = 0

		While rowCounter < rp_groupaccountheadmappingList.Count
			Dim rp_groupaccountheadmapping As rp_GroupAccountHeadMapping = rp_groupaccountheadmappingList(rowCounter)
			dr = dt.NewRow()
			Dim propertyCounter As Integer = 0

			While propertyCounter < properties.Length
				Dim pInfo As System.Reflection.PropertyInfo = properties(propertyCounter)
				columnName = pInfo.Name

				' A property value of Nothing, including a nullable with no value, is written as
				' DBNull so the row stores a database null.
				If pInfo.GetValue(rp_groupaccountheadmapping, Nothing) Is Nothing Then
					dr(columnName) = DBNull.Value
				Else
					dr(columnName) = pInfo.GetValue(rp_groupaccountheadmapping, Nothing)
				End If

				propertyCounter = propertyCounter + 1
			End While

			dt.Rows.Add(dr)
			rowCounter = rowCounter + 1
		End While

		dr = Nothing
		properties = Nothing
		Return dt

	End Function

	#End Region

End Class
End Namespace
