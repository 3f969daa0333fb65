Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the rp_ReportGroupMapping table through Enterprise Library Database
''' objects, mapping each row to an rp_ReportGroupMapping model and back. Each operation has a chain
''' of overloads that fill in defaults and end in one full method. That method picks the database by
''' connection string name, builds SQL text with named parameters, and runs it either on its own
''' connection or on a transaction the caller supplies. Retrieve methods turn a data reader into a
''' list through BuildList. ToListOfObjects and ToDataTable convert between model lists and
''' DataTables by reflecting over the model's public properties. The class keeps no state between
''' calls.
''' </summary>
Public Class rp_ReportGroupMappingDalc
#Region "Insert Method"
	''' <summary>
	''' The overloads in this region pass Nothing for no transaction and String.Empty for the
	''' default connection string. Where no id variable is given they pass a literal 0, so those
	''' callers never see the generated key.
	''' </summary>
	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping)
		Insert(rp_reportgroupmapping, Nothing, String.Empty, 0)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, connectionStringName As String)
		Insert(rp_reportgroupmapping, Nothing, connectionStringName, 0)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, ByRef ReportGroupMappingId As Integer)
		Insert(rp_reportgroupmapping, Nothing, String.Empty, ReportGroupMappingId)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, connectionStringName As String, ByRef ReportGroupMappingId As Integer)
		Insert(rp_reportgroupmapping, Nothing, connectionStringName, ReportGroupMappingId)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction, ByRef ReportGroupMappingId As Integer)
		Insert(rp_reportgroupmapping, transaction, String.Empty, ReportGroupMappingId)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction, connectionStringName As String)
		Insert(rp_reportgroupmapping, transaction, connectionStringName, 0)
	End Sub

	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction)
		Insert(rp_reportgroupmapping, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' Full insert: builds an insert statement that returns the new identity, binds each model
	''' property as a parameter, and writes the new key back through ReportGroupMappingId. With a
	''' transaction the command runs on that transaction's connection, and the connection is left
	''' open for the caller.
	''' </summary>
	Public Shared Sub Insert(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction, connectionStringName As String, ByRef ReportGroupMappingId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to the default name from ConfigManager; every full
		' method in this class uses this same rule.
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The column list and the values list must stay in the same order. Parameter names come
		' from BuildParameterName so they carry the provider's prefix, for example "@ReportId" on
		' SQL Server.
		Dim sbSqlQuery As New StringBuilder()
		sbSqlQuery.Append("insert into rp_ReportGroupMapping(")
		sbSqlQuery.Append("[ReportId], [GroupId], [SequenceNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sbSqlQuery.Append(") values( ")
		sbSqlQuery.Append(String.Format("{0}", db.BuildParameterName("ReportId")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("GroupId")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("SequenceNo")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
		sbSqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
		sbSqlQuery.Append(")")
		' Putting select scope_identity() in the same batch makes ExecuteScalar return the
		' identity created by this insert in this scope, not one produced by triggers or other
		' sessions.
		sbSqlQuery.Append(" select scope_identity()")

		Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())
		Dim parameterValue As Object

		' A property left as Nothing is sent as DBNull, so the column takes SQL NULL. Integer
		' properties are sent as they are, so an Int32.MinValue is stored as a number here rather
		' than turned into NULL as Update does.
		If rp_reportgroupmapping.ReportId IsNot Nothing Then
			parameterValue = rp_reportgroupmapping.ReportId
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, parameterValue)

		If rp_reportgroupmapping.GroupId IsNot Nothing Then
			parameterValue = rp_reportgroupmapping.GroupId
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, parameterValue)

		If rp_reportgroupmapping.SequenceNo IsNot Nothing Then
			parameterValue = rp_reportgroupmapping.SequenceNo
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, parameterValue)

		If rp_reportgroupmapping.CreatedBy IsNot Nothing Then
			parameterValue = rp_reportgroupmapping.CreatedBy
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

		' For dates, DateTime.MinValue counts as unset just like Nothing, so an uninitialised date
		' is stored as NULL rather than as a value outside the range of the SQL datetime type.
		If rp_reportgroupmapping.CreatedOn IsNot Nothing AndAlso rp_reportgroupmapping.CreatedOn.Value <> DateTime.MinValue Then
			parameterValue = rp_reportgroupmapping.CreatedOn
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

		If rp_reportgroupmapping.LastModifiedBy IsNot Nothing Then
			parameterValue = rp_reportgroupmapping.LastModifiedBy
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

		If rp_reportgroupmapping.LastModifiedOn IsNot Nothing AndAlso rp_reportgroupmapping.LastModifiedOn.Value <> DateTime.MinValue Then
			parameterValue = rp_reportgroupmapping.LastModifiedOn
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

		Try
			If transaction Is Nothing Then
				' scope_identity() comes back as a numeric value, which CInt converts; for
				' example, an identity of 42 arrives as a Decimal 42 and is stored as 42 in the
				' ByRef argument.
				ReportGroupMappingId = CInt(db.ExecuteScalar(dbCommand))
			Else
				ReportGroupMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method opened itself is closed here. A connection that
			' belongs to a transaction must stay open until the caller commits or rolls back.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Sub
#End Region

#Region "Update Method"
	''' <summary>
	''' The overloads in this region pass Nothing as criteria to update by primary key, Nothing for
	''' no transaction, and String.Empty for the default connection.
	''' </summary>
	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping) As Integer
		Return Update(rp_reportgroupmapping, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction) As Integer
		Return Update(rp_reportgroupmapping, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(rp_reportgroupmapping, Nothing, transaction, connectionStringName)
	End Function

	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, criteria As String) As Integer
		Return Update(rp_reportgroupmapping, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, criteria As String, connectionStringName As String) As Integer
		Return Update(rp_reportgroupmapping, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, criteria As String, transaction As DbTransaction) As Integer
		Return Update(rp_reportgroupmapping, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Full update: the set list holds only the properties that are not Nothing, so a partly filled
	''' model changes just those columns. Int32.MinValue or DateTime.MinValue in a property means
	''' write NULL to that column. Returns the row count reported by ExecuteNonQuery.
	''' </summary>
	Public Shared Function Update(rp_reportgroupmapping As rp_ReportGroupMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sbSqlQuery As New StringBuilder()

		If rp_reportgroupmapping.ReportId IsNot Nothing Then
			' A separator goes in before every assignment except the first; for example, with only
			' GroupId and SequenceNo set, the text becomes "GroupId = @GroupId, SequenceNo =
			' @SequenceNo".
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
		End If
		If rp_reportgroupmapping.GroupId IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
		End If
		If rp_reportgroupmapping.SequenceNo IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
		End If
		If rp_reportgroupmapping.CreatedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If rp_reportgroupmapping.CreatedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If rp_reportgroupmapping.LastModifiedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If rp_reportgroupmapping.LastModifiedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If
			sbSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

        ' With no property set there is nothing to assign, so the method returns 0 rows without
        ' building a where clause or running any command.
        If sbSqlQuery.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is found by the model's ReportGroupMappingId. With criteria,
        ' that raw SQL text is the whole where clause and the key property is ignored, so one call
        ' can change many rows.
        If [String].IsNullOrEmpty(criteria) Then
            sbSqlQuery.AppendFormat("  where  ReportGroupMappingId = {0}", db.BuildParameterName("ReportGroupMappingId"))
        Else
            sbSqlQuery.AppendFormat(" where {0}", criteria)
        End If
		' The update prefix is inserted last because the set list had to be built first to tell
		' whether it was empty.
		sbSqlQuery.Insert(0, "update rp_ReportGroupMapping set ")

		Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

		' These parameter bindings mirror the set-list checks above one for one, so a parameter is
		' bound exactly when its name appears in the statement text.
		If rp_reportgroupmapping.ReportId IsNot Nothing Then
			' Int32.MinValue marks a column to clear: the assignment stays in the set list, but
			' the bound value is DBNull.
			If rp_reportgroupmapping.ReportId = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_reportgroupmapping.ReportId)
			End If
		End If
		If rp_reportgroupmapping.GroupId IsNot Nothing Then
			If rp_reportgroupmapping.GroupId = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_reportgroupmapping.GroupId)
			End If
		End If
		If rp_reportgroupmapping.SequenceNo IsNot Nothing Then
			If rp_reportgroupmapping.SequenceNo = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, rp_reportgroupmapping.SequenceNo)
			End If
		End If
		If rp_reportgroupmapping.CreatedBy IsNot Nothing Then
			If rp_reportgroupmapping.CreatedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_reportgroupmapping.CreatedBy)
			End If
		End If
		If rp_reportgroupmapping.CreatedOn IsNot Nothing Then
			' DateTime.MinValue plays the same clearing role for the date columns.
			If rp_reportgroupmapping.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_reportgroupmapping.CreatedOn)
			End If
		End If
		If rp_reportgroupmapping.LastModifiedBy IsNot Nothing Then
			If rp_reportgroupmapping.LastModifiedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_reportgroupmapping.LastModifiedBy)
			End If
		End If
		If rp_reportgroupmapping.LastModifiedOn IsNot Nothing Then
			If rp_reportgroupmapping.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_reportgroupmapping.LastModifiedOn)
			End If
		End If
        ' The key parameter is bound only when the default where clause that refers to it was
        ' used.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ReportGroupMappingId"), DbType.Int32, rp_reportgroupmapping.ReportGroupMappingId)
        End If

		Try
			If transaction Is Nothing Then
				Return CInt(db.ExecuteNonQuery(dbCommand))
			Else
				Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert, the connection is closed only when no transaction owns it.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "Delete Method"
	''' <summary>
	''' Delete overloads either take a model and delete by its ReportGroupMappingId, or take
	''' criteria text and pass no model.
	''' </summary>
	Public Shared Function Delete(rp_reportgroupmapping As rp_ReportGroupMapping) As Integer
		Return Delete(rp_reportgroupmapping, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction) As Integer
		Return Delete(rp_reportgroupmapping, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(rp_reportgroupmapping As rp_ReportGroupMapping, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Delete(rp_reportgroupmapping, Nothing, transaction, connectionStringName)
	End Function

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
	''' Full delete: with empty criteria it deletes the single row whose key matches the model's
	''' ReportGroupMappingId, so a model must be supplied in that case. With criteria, the text is
	''' used as the where clause as given and the model is never read. Returns the number of rows
	''' removed.
	''' </summary>
	Public Shared Function Delete(rp_reportgroupmapping As rp_ReportGroupMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sbSqlQuery As New StringBuilder()
		sbSqlQuery.AppendFormat("delete from rp_ReportGroupMapping")
		If [String].IsNullOrEmpty(criteria) Then
			sbSqlQuery.AppendFormat(" where ReportGroupMappingId =  {0}", db.BuildParameterName("ReportGroupMappingId"))
		Else
			sbSqlQuery.AppendFormat(" where {0}", criteria)
		End If

		Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ReportGroupMappingId"), DbType.Int32, rp_reportgroupmapping.ReportGroupMappingId)
		End If

		Try
			If transaction Is Nothing Then
				Return CInt(db.ExecuteNonQuery(dbCommand))
			Else
				Return CInt(db.ExecuteNonQuery(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method opened it, never when it belongs to a
			' caller's transaction.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "Retrieve Methods"
	''' <summary>
	''' Full retrieve: selects every column, adds the criteria as raw SQL after "where" when given,
	''' and maps each row through BuildList. Empty criteria returns the whole table; no matching
	''' rows gives an empty list, not Nothing.
	''' </summary>
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of rp_ReportGroupMapping)
		Dim sqlQuery As String = "select * from rp_ReportGroupMapping"

		If Not [String].IsNullOrEmpty(criteria) Then
			sqlQuery += " where " & criteria
		End If

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
            ' This ExecuteReader overload opens its own connection. Closing the reader in the
            ' Finally block releases that connection, whether BuildList finishes or throws.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
		End Try
	End Function

	''' <summary>
	''' Returns every row, using the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of rp_ReportGroupMapping)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(criteria As String) As List(Of rp_ReportGroupMapping)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' The key is formatted straight into the criteria, so 15 becomes "ReportGroupMappingId = 15".
	''' An empty result returns Nothing; otherwise the first row is returned.
	''' </summary>
	Public Shared Function RetrieveByKey(reportgroupmappingid As Integer, connectionStringName As String) As rp_ReportGroupMapping
		Dim rp_reportgroupmapping As List(Of rp_ReportGroupMapping) = Retrieve([String].Format("ReportGroupMappingId = {0}", reportgroupmappingid), connectionStringName)
		If rp_reportgroupmapping.Count = 0 Then
			Return Nothing
		End If

		Return rp_reportgroupmapping(0)
	End Function

	''' <summary>
	''' Looks up by key on the default connection.
	''' </summary>
	Public Shared Function RetrieveByKey(reportgroupmappingid As Integer) As rp_ReportGroupMapping
		Return RetrieveByKey(reportgroupmappingid, String.Empty)
	End Function

	''' <summary>
	''' Reads forward through the reader once, building one model per row and reading each column by
	''' name. A NULL column leaves that property unassigned. The caller owns the reader and closes
	''' it afterwards.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of rp_ReportGroupMapping)

		Dim ReportGroupMappingList As New List(Of rp_ReportGroupMapping)()

		While dataReader.Read()
            Dim rp_reportgroupmapping As New rp_ReportGroupMapping()

            If Not IsDBNull(dataReader("ReportGroupMappingId")) Then
                rp_reportgroupmapping.ReportGroupMappingId = CInt(dataReader("ReportGroupMappingId"))
            End If
            If Not IsDBNull(dataReader("ReportId")) Then
                rp_reportgroupmapping.ReportId = CInt(dataReader("ReportId"))
            End If
            If Not IsDBNull(dataReader("GroupId")) Then
                rp_reportgroupmapping.GroupId = CInt(dataReader("GroupId"))
            End If
            If Not IsDBNull(dataReader("SequenceNo")) Then
                rp_reportgroupmapping.SequenceNo = CInt(dataReader("SequenceNo"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                rp_reportgroupmapping.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                rp_reportgroupmapping.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                rp_reportgroupmapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                rp_reportgroupmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            ReportGroupMappingList.Add(rp_reportgroupmapping)
		End While
		Return ReportGroupMappingList
	End Function

	''' <summary>
	''' Maps each DataTable row to a model by setting every public property from the column of the
	''' same name. The table therefore needs a column for every property, or the row indexer throws.
	''' DBNull becomes Nothing, and an empty table returns Nothing rather than an empty list, so
	''' callers must check for Nothing.
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of rp_ReportGroupMapping)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim rp_reportgroupmappingList As New List(Of rp_ReportGroupMapping)
		Dim rp_reportgroupmapping As New rp_ReportGroupMapping()

		' Property metadata is read once, from a throwaway instance, and reused for every row.
		Dim propertyInfo As PropertyInfo() = rp_reportgroupmapping.[GetType]().GetProperties()

		Dim dr As DataRow
		Dim i As Integer = 0
		Do While i < dt.Rows.Count
			dr = dt.Rows(i)
			rp_reportgroupmapping = New rp_ReportGroupMapping()

			For Each pi As PropertyInfo In propertyInfo
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(rp_reportgroupmapping, Nothing, Nothing)
				Else
					' SetValue takes the column value unconverted, so each column's data type must
					' be assignable to the matching property's type.
					pi.SetValue(rp_reportgroupmapping, dr(pi.Name), Nothing)
				End If
			Next
			rp_reportgroupmappingList.Add(rp_reportgroupmapping)
			i += 1
		Loop
		rp_reportgroupmapping = Nothing
		propertyInfo = Nothing

		Return rp_reportgroupmappingList
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first item and one row per
	''' item in list order. An empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(rp_reportgroupmappingList As List(Of rp_ReportGroupMapping)) As DataTable
		If rp_reportgroupmappingList.Count = 0 Then
			Return Nothing
		End If

		Dim propertyInfo As PropertyInfo() = rp_reportgroupmappingList(0).[GetType]().GetProperties()

		Dim table As New DataTable()
		Dim dr As DataRow

		Dim i As Integer = 0
		Do While i < propertyInfo.Length
			Dim pi As PropertyInfo = propertyInfo(i)

			' DataColumn does not accept Nullable types, so the inner type name is taken from the
			' generic name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
			' stripped of brackets to "System.Int32". That name is then resolved ignoring case and
			' without throwing.
			If pi.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				table.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
			i += 1
		Loop

		Dim rp_reportgroupmapping As rp_ReportGroupMapping
		i = 0
		Do While i < rp_reportgroupmappingList.Count
			rp_reportgroupmapping = rp_reportgroupmappingList(i)
			dr = table.NewRow()
			For Each pi As PropertyInfo In propertyInfo
				' An empty Nullable property reads back as Nothing and is stored as DBNull, so the
				' cell reads as NULL.
				If pi.GetValue(rp_reportgroupmapping, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(rp_reportgroupmapping, Nothing)
				End If
			Next
			table.Rows.Add(dr)
			i += 1
		Loop
		dr = Nothing
		propertyInfo = Nothing

		Return table
	End Function
#End Region

End Class
End Namespace
