Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the b_ApplicationConfig table through Enterprise Library's Database
''' object, mapping them to and from b_ApplicationConfig objects. Each public overload passes its
''' arguments to one full Insert, Update or Delete method. That method picks the database from the
''' given connection string name, or from ConfigManager's default name when that is empty. It then
''' builds parameterised SQL text and runs it either on its own or inside the caller's
''' DbTransaction. Retrieve and RetrieveByKey turn a SELECT into objects through BuildList, while
''' ToListOfObjects and ToDataTable convert between DataTables and lists by reflection; all members
''' are Shared and no state lives between calls.
''' </summary>
Public Class b_ApplicationConfigDalc

#Region "Insert"

	''' <summary>
	''' Uses the default database, no transaction, and passes a literal 0 for the ByRef id, so the
	''' generated identity is discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig)

		Insert(b_applicationconfig, Nothing, String.Empty, 0)

	End Sub

	''' <summary>
	''' Same as the plain overload but targets the named connection string; the new identity is
	''' again discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal connectionStringName As String)

		Insert(b_applicationconfig, Nothing, connectionStringName, 0)

	End Sub

	''' <summary>
	''' Default database, no transaction; the new identity is written back into the caller's
	''' ApplicationConfigId variable.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByRef ApplicationConfigId As Int32)

		Insert(b_applicationconfig, Nothing, String.Empty, ApplicationConfigId)

	End Sub

	''' <summary>
	''' Named database, no transaction, with the new identity returned through ApplicationConfigId.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal connectionStringName As String, ByRef ApplicationConfigId As Int32)

		Insert(b_applicationconfig, Nothing, connectionStringName, ApplicationConfigId)

	End Sub

	''' <summary>
	''' Runs on the caller's transaction against the default database and returns the new identity;
	''' the database chosen must be the one the transaction's connection belongs to.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction, ByRef ApplicationConfigId As Int32)

		Insert(b_applicationconfig, transaction, String.Empty, ApplicationConfigId)

	End Sub

	''' <summary>
	''' Transaction plus named database; the literal 0 means the identity is not returned to the
	''' caller.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

		Insert(b_applicationconfig, transaction, connectionStringName, 0)

	End Sub

	''' <summary>
	''' Transaction on the default database; the identity is discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction)

		Insert(b_applicationconfig, transaction, String.Empty, 0)

	End Sub

	''' <summary>
	''' Does the real insert for every other Insert overload: it writes all eight data columns and
	''' reads back the identity the database generated for the row.
	''' </summary>
	Public Shared Sub Insert(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ApplicationConfigId As Int32)


		Dim db As Database

		' An empty or Nothing name falls back to ConfigManager's default name, so callers can pass
		' String.Empty to mean "use the default".
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim commandBuilder As StringBuilder = New StringBuilder
		' The column list and the VALUES list must stay in the same order; each placeholder comes
		' from BuildParameterName so the prefix matches the provider, for example @OrgElementId on
		' SQL Server.
		commandBuilder.Append("insert into b_ApplicationConfig(")
		commandBuilder.Append("[OrgElementId], [ConnectionStringName], [ConnectionString], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifyOn], [DefaultBackupPath]")
		commandBuilder.Append(") values( ")
		commandBuilder.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("ConnectionStringName"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("ConnectionString"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifyOn"))
		commandBuilder.AppendFormat(",{0}", db.BuildParameterName("DefaultBackupPath"))
		commandBuilder.Append(")")

		' Batched after the INSERT so that ExecuteScalar returns the identity of the row just
		' added in this scope rather than a row count.
		commandBuilder.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(commandBuilder.ToString())

		Dim value As Object

		' A Nullable without a value is sent as DBNull so the column becomes NULL; an integer that
		' is present, even Int32.MinValue, is written as it is here.
		If b_applicationconfig.OrgElementId.HasValue Then
			value = b_applicationconfig.OrgElementId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, value)

		If b_applicationconfig.ConnectionStringName IsNot Nothing Then
			value = b_applicationconfig.ConnectionStringName
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ConnectionStringName"), DbType.String, value)

		If b_applicationconfig.ConnectionString IsNot Nothing Then
			value = b_applicationconfig.ConnectionString
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ConnectionString"), DbType.String, value)

		If b_applicationconfig.CreatedBy.HasValue Then
			value = b_applicationconfig.CreatedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

		' For dates, both a missing value and DateTime.MinValue are stored as NULL, so an object
		' whose date was never set does not write the minimum date.
		If b_applicationconfig.CreatedOn.HasValue AndAlso b_applicationconfig.CreatedOn.Value <> DateTime.MinValue Then
			value = b_applicationconfig.CreatedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

		If b_applicationconfig.LastModifyBy.HasValue Then
			value = b_applicationconfig.LastModifyBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, value)

		If b_applicationconfig.LastModifyOn.HasValue AndAlso b_applicationconfig.LastModifyOn.Value <> DateTime.MinValue Then
			value = b_applicationconfig.LastModifyOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, value)

		If b_applicationconfig.DefaultBackupPath IsNot Nothing Then
			value = b_applicationconfig.DefaultBackupPath
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("DefaultBackupPath"), DbType.String, value)

		Try
			' Without a transaction Enterprise Library opens and closes its own connection; with
			' one, the command joins the caller's connection and transaction.
			If (transaction Is Nothing) Then
				' scope_identity() returns a decimal, which CInt narrows to Int32; a NULL result
				' would make CInt fail.
				ApplicationConfigId = CInt(db.ExecuteScalar(dbCommand))
			Else
				ApplicationConfigId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
		' Possibly log this error
		Throw ex
		Finally
            ' The connection is closed only when no transaction was given, because with a
            ' transaction the connection belongs to the caller, who still needs it to commit or
            ' roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
		End Try

	End Sub

#End Region

#Region "Update"

	''' <summary>
	''' Updates the row whose key is the object's ApplicationConfigId, on the default database,
	''' without a transaction, and returns the number of rows affected.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig) As Integer

		Return Update(b_applicationconfig, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Key-based update inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Update(b_applicationconfig, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Key-based update inside the caller's transaction on the named database.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(b_applicationconfig, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Applies the object's set values to every row that matches the raw SQL condition in criteria,
	''' which is placed after WHERE unchanged.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal criteria As String) As Integer

		Return Update(b_applicationconfig, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Criteria-based update against the named database, without a transaction.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(b_applicationconfig, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Criteria-based update on the caller's transaction against the default database.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Update(b_applicationconfig, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Builds an UPDATE whose SET list holds only the properties that carry a value, so unset
	''' properties leave their columns untouched.
	''' </summary>
	Public Shared Function Update(ByVal b_applicationconfig As b_ApplicationConfig, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim commandBuilder As StringBuilder = New StringBuilder

		' Each clause is preceded by ", " only when something is already in the builder, so the
		' first clause has no leading comma; for example, with only ConnectionString and
		' LastModifyOn set the text becomes "ConnectionString = @ConnectionString, LastModifyOn =
		' @LastModifyOn".
		If b_applicationconfig.OrgElementId.HasValue Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If
		If b_applicationconfig.ConnectionStringName IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("ConnectionStringName = {0}", db.BuildParameterName("ConnectionStringName"))
		End If
		If b_applicationconfig.ConnectionString IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("ConnectionString = {0}", db.BuildParameterName("ConnectionString"))
		End If
		If b_applicationconfig.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If b_applicationconfig.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If b_applicationconfig.LastModifyBy.HasValue Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If b_applicationconfig.LastModifyOn.HasValue Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("LastModifyOn = {0}", db.BuildParameterName("LastModifyOn"))
		End If
		If b_applicationconfig.DefaultBackupPath IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandBuilder.ToString()) Then commandBuilder.Append(", ")
			commandBuilder.AppendFormat("DefaultBackupPath = {0}", db.BuildParameterName("DefaultBackupPath"))
		End If

		' When no property is set there is nothing to update, so the method returns 0 without
		' opening a connection.
		If commandBuilder.Length = 0 Then
			Return 0
		End If

		' With no criteria the key column decides the row, and ApplicationConfigId gets its own
		' parameter further down; with criteria, no key parameter is added.
		If String.IsNullOrEmpty(criteria) Then
			commandBuilder.AppendFormat("  where  ApplicationConfigId = {0}", db.BuildParameterName("ApplicationConfigId"))
		Else
			commandBuilder.AppendFormat(" where {0}", criteria)
		End If

		' The UPDATE prefix is inserted at the front only now, because the comma checks above rely
		' on the builder being empty before the first clause.
		commandBuilder.Insert(0, "update b_ApplicationConfig set ")
		dbCommand = db.GetSqlStringCommand(commandBuilder.ToString())

		' Parameters are added under exactly the same conditions as the SET clauses, so each
		' placeholder in the text has one matching parameter.
		If b_applicationconfig.OrgElementId.HasValue Then
			' In Update, Int32.MinValue acts as an explicit request to set the column to NULL,
			' since a Nullable with no value simply leaves the column unchanged.
			If b_applicationconfig.OrgElementId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_applicationconfig.OrgElementId)
			End If
		End If
		' Strings have no such marker: Nothing leaves the column unchanged, and any other string,
		' including an empty one, is written as is.
		If b_applicationconfig.ConnectionStringName IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ConnectionStringName"), DbType.String, b_applicationconfig.ConnectionStringName)
		End If
		If b_applicationconfig.ConnectionString IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ConnectionString"), DbType.String, b_applicationconfig.ConnectionString)
		End If
		If b_applicationconfig.CreatedBy.HasValue Then
			If b_applicationconfig.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_applicationconfig.CreatedBy)
			End If
		End If
		If b_applicationconfig.CreatedOn.HasValue Then
			' DateTime.MinValue likewise stores NULL, which is the only way to clear a date column
			' through this method.
			If b_applicationconfig.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_applicationconfig.CreatedOn)
			End If
		End If
		If b_applicationconfig.LastModifyBy.HasValue Then
			If b_applicationconfig.LastModifyBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_applicationconfig.LastModifyBy)
			End If
		End If
		If b_applicationconfig.LastModifyOn.HasValue Then
			If b_applicationconfig.LastModifyOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, b_applicationconfig.LastModifyOn)
			End If
		End If
		If b_applicationconfig.DefaultBackupPath IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("DefaultBackupPath"), DbType.String, b_applicationconfig.DefaultBackupPath)
		End If
		' Only the key-based form needs this parameter, and it reads ApplicationConfigId from the
		' object, so the object must carry the key of the row to change.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationConfigId"), DbType.Int32, b_applicationconfig.ApplicationConfigId)
		End If

		Dim returnValue As Integer

		Try
			If (transaction Is Nothing) Then
				' ExecuteNonQuery returns the number of rows affected, which is 0 when no row
				' matched the key or the criteria.
				returnValue = db.ExecuteNonQuery(dbCommand)
			Else
				returnValue = db.ExecuteNonQuery(dbCommand, transaction)
			End If

			Return returnValue
		Catch ex As Exception
		' Possibly log this error
		Throw ex
		Finally
            ' As in Insert, a connection that belongs to the caller's transaction is left open.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
		End Try

	End Function

#End Region

#Region "Delete"

	''' <summary>
	''' Deletes the row whose key equals the object's ApplicationConfigId, on the default database,
	''' without a transaction.
	''' </summary>
	Public Shared Function Delete(ByVal b_applicationconfig As b_ApplicationConfig) As Integer

		Return Delete(b_applicationconfig, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Key-based delete inside the caller's transaction on the default database.
	''' </summary>
	Public Shared Function Delete(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Delete(b_applicationconfig, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Key-based delete inside the caller's transaction on the named database.
	''' </summary>
	Public Shared Function Delete(ByVal b_applicationconfig As b_ApplicationConfig, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(b_applicationconfig, Nothing, transaction, connectionStringName)

	End Function


	''' <summary>
	''' Deletes every row matching the raw SQL condition; no object is needed because the key is not
	''' used.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Criteria-based delete against the named database.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Criteria-based delete on the caller's transaction and the default database.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' When criteria is empty the object supplies the key, so the object may be Nothing only when
	''' criteria is given.
	''' </summary>
	Public Shared Function Delete(ByVal b_applicationconfig As b_ApplicationConfig, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim commandBuilder As StringBuilder = New StringBuilder
		commandBuilder.AppendFormat("delete from b_ApplicationConfig")
		' An empty criteria never produces an unfiltered DELETE; it always falls back to matching
		' the key.
		If String.IsNullOrEmpty(criteria) Then
			commandBuilder.AppendFormat(" where ApplicationConfigId =  {0}", db.BuildParameterName("ApplicationConfigId"))
		Else
			commandBuilder.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(commandBuilder.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationConfigId"), DbType.Int32, b_applicationconfig.ApplicationConfigId)
		End If
		Dim returnValue As Integer

		Try
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteNonQuery(dbCommand)
			Else
				returnValue = db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
		' Possibly log this error
		Throw ex
		Finally
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
		End Try

		' Returns the row count reported by ExecuteNonQuery, for example 1 for a key that exists
		' and 0 for one that does not.
		Return returnValue

	End Function
#End Region

#Region "Retrieve"

	''' <summary>
	''' Selects every column of the table, with an optional raw SQL condition appended after WHERE,
	''' and maps each row to an object.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ApplicationConfig)

		Dim selectBuilder As String = "select * from b_ApplicationConfig"
		' With no criteria the whole table is returned.
		If Not String.IsNullOrEmpty(criteria) Then
			selectBuilder = selectBuilder + " where " + criteria
		End If

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing

		Try
			dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, selectBuilder), IDataReader)

			' BuildList consumes the reader fully before the Finally block closes it, so the
			' returned list does not depend on the open reader.
			Return BuildList(dataReader)

		Catch ex As Exception
		' Possibly log this error
		Throw ex
		Finally
			' The reader is closed here whether mapping succeeded or threw, which also releases
			' the connection the reader held.
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Returns all rows from the default database.
	''' </summary>
	Public Shared Function Retrieve() As List(Of b_ApplicationConfig)

		Return Retrieve(String.Empty, String.Empty)

	End Function

	''' <summary>
	''' Returns the rows matching the condition from the default database.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ApplicationConfig)

		Return Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' Formats the integer key straight into the condition, for example 42 gives
	''' "ApplicationConfigId = 42", then returns the first match.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal applicationconfigid As Int32, ByVal connectionStringName As String) As b_ApplicationConfig

		Dim list As List(Of b_ApplicationConfig) = Retrieve(String.Format("ApplicationConfigId = {0}", applicationconfigid), connectionStringName)

		' Returns Nothing rather than throwing when no row has that key.
		If list.Count = 0 Then Return Nothing

		Return list(0)

	End Function

	Public Shared Function RetrieveByKey(ByVal applicationconfigid As Int32) As b_ApplicationConfig

		Return RetrieveByKey(applicationconfigid, String.Empty)

	End Function

	''' <summary>
	''' Reads the reader forward to its end, producing one new object per row in the order the
	''' database returned them.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_ApplicationConfig)

		Dim b_applicationconfigList As List(Of b_ApplicationConfig) = New List(Of b_ApplicationConfig)

		Dim b_applicationconfig As b_ApplicationConfig

		While dataReader.Read()

			b_applicationconfig = New b_ApplicationConfig

			' Columns are read by name, so the SELECT must return each of these nine columns; a
			' NULL column leaves the property at its default, which is no value for the Nullable
			' ones.
			If Not IsDBNull(dataReader("ApplicationConfigId")) Then b_applicationconfig.ApplicationConfigId = CType(dataReader("ApplicationConfigId"), Int32)
			If Not IsDBNull(dataReader("OrgElementId")) Then b_applicationconfig.OrgElementId = CType(dataReader("OrgElementId"), Int32)
			If Not IsDBNull(dataReader("ConnectionStringName")) Then b_applicationconfig.ConnectionStringName = CType(dataReader("ConnectionStringName"), String)
			If Not IsDBNull(dataReader("ConnectionString")) Then b_applicationconfig.ConnectionString = CType(dataReader("ConnectionString"), String)
			If Not IsDBNull(dataReader("CreatedBy")) Then b_applicationconfig.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			If Not IsDBNull(dataReader("CreatedOn")) Then b_applicationconfig.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If Not IsDBNull(dataReader("LastModifyBy")) Then b_applicationconfig.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
			If Not IsDBNull(dataReader("LastModifyOn")) Then b_applicationconfig.LastModifyOn = CType(dataReader("LastModifyOn"), DateTime)
			If Not IsDBNull(dataReader("DefaultBackupPath")) Then b_applicationconfig.DefaultBackupPath = CType(dataReader("DefaultBackupPath"), String)

			b_applicationconfigList.Add(b_applicationconfig)

		End While

		Return b_applicationconfigList

	End Function

#End Region 

#Region "ToList / ToDataTable"

	''' <summary>
	''' Returns Nothing, not an empty list, for a table with no rows, so callers must check for
	''' Nothing.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ApplicationConfig)

		If dt.Rows.Count = 0 Then Return Nothing

		Dim list As List(Of b_ApplicationConfig) = New List(Of b_ApplicationConfig)

		Dim obj As b_ApplicationConfig = New b_ApplicationConfig

		' Takes the property list once from a throwaway instance and reuses it for every row.
		Dim props As System.Reflection.PropertyInfo() = obj.GetType().GetProperties()

		For Each dr As DataRow In dt.Rows

			obj = New b_ApplicationConfig

			For Each prop As System.Reflection.PropertyInfo In props

				' Every public property needs a column of the same name in the table, otherwise
				' the DataRow indexer throws; DBNull becomes Nothing.
				If dr(prop.Name) Is DBNull.Value Then
					prop.SetValue(obj, Nothing, Nothing)
				Else
					' The cell value is assigned as it is, so the column's type must match the
					' property's type.
					prop.SetValue(obj, dr(prop.Name), Nothing)
				End If

			Next

			list.Add(obj)

		Next

		obj = Nothing
		props = Nothing

		Return list

	End Function

	''' <summary>
	''' Function for converting List(Of b_applicationconfig) to DataTable.
	''' </summary>
	''' <param name="b_applicationconfigList">List(Of b_ApplicationConfig)</param>
	''' <returns>DataTable</returns>
	''' <remarks>datatable will return types value as base type not as Nullable type</remarks>
	Public Shared Function ToDataTable(ByVal b_applicationconfigList As List(Of b_ApplicationConfig)) As DataTable

		' An empty list gives Nothing rather than an empty table.
		If b_applicationconfigList.Count = 0 Then Return Nothing

		' Columns come from the runtime type of the first element, and every element is then read
		' with those same properties.
		Dim props As System.Reflection.PropertyInfo() = b_applicationconfigList(0).GetType().GetProperties()

		Dim dt As DataTable = New DataTable

		Dim row As DataRow

		Dim index As Integer = 0

		While index < props.Length

			Dim prop As System.Reflection.PropertyInfo = props(index)

			' DataTable columns cannot be Nullable, so the inner type is taken from the type's
			' name: "System.Nullable`1[System.Int32]" is cut from "[" and has its brackets
			' removed, leaving "System.Int32".
			If prop.PropertyType.IsGenericType Then

				' Type.GetType is called with throwOnError False and ignoreCase True, so a name it
				' cannot resolve yields Nothing instead of an exception.
				dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

			Else

				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))

			End If

			index += 1

		End While

		index = 0

		While index < b_applicationconfigList.Count

			Dim obj As b_ApplicationConfig = b_applicationconfigList(index)

			row = dt.NewRow

			For Each prop As System.Reflection.PropertyInfo In props

				' A property that returns Nothing, which includes a Nullable with no value, is
				' stored as DBNull so the typed column accepts it.
				If prop.GetValue(obj, Nothing) Is Nothing Then
					row(prop.Name) = DBNull.Value
				Else
					row(prop.Name) = prop.GetValue(obj, Nothing)
				End If

			Next

			' Rows are added in list order, so row i of the table matches element i of the list.
			dt.Rows.Add(row)

			index = index + 1

		End While

		row = Nothing
		props = Nothing

		Return dt

	End Function

#End Region

End Class
End Namespace
