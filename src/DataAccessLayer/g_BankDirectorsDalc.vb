#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the g_BankDirectors table through the Enterprise Library Database API,
''' mapping them to and from g_BankDirectors objects. Each operation has short overloads that fill
''' in defaults and pass everything to one full method: that method picks the database by connection
''' string name, falling back to ConfigManager.ConnectionStringName when the name is empty. It then
''' builds parameterized SQL and runs it, inside the caller's transaction when one is given.
''' Retrieve turns reader rows into objects through BuildList, while ToListOfObjects and ToDataTable
''' convert between lists and DataTables by reflection over the model's public properties. The class
''' holds no state, so calls need no particular order.
''' </summary>
Public Class g_BankDirectorsDalc


#Region " Insert Method "

	''' <summary>
	''' Runs with no transaction and the default connection. The literal 0 given for the ByRef id
	''' means the generated key is not returned to the caller.
	''' </summary>
	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors)

		Insert(g_bankdirectors, Nothing, String.Empty, 0)

	End Sub

	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal connectionStringName As String)

		Insert(g_bankdirectors, Nothing, connectionStringName, 0)

	End Sub

	''' <summary>
	''' Passes the caller's variable through ByRef, so it holds the new BankDirectorId once the
	''' insert succeeds.
	''' </summary>
	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByRef BankDirectorId As Integer)

		Insert(g_bankdirectors, Nothing, String.Empty, BankDirectorId)

	End Sub

	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal connectionStringName As String, ByRef BankDirectorId As Integer)

		Insert(g_bankdirectors, Nothing, connectionStringName, BankDirectorId)

	End Sub

	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction, ByRef BankDirectorId As Integer)

		Insert(g_bankdirectors, transaction, String.Empty, BankDirectorId)

	End Sub

	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Insert(g_bankdirectors, transaction, connectionStringName, 0)

	End Sub

	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction)

		Insert(g_bankdirectors, transaction, String.Empty, 0)

	End Sub

	''' <summary>
	''' Full insert. The new row's identity is returned through BankDirectorId, read from the scalar
	''' result of the batch. Every one of the nine columns is always sent, with Nothing sent as
	''' NULL, so the object's current values become the whole row.
	''' </summary>
	Public Shared Sub Insert(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BankDirectorId As Integer)

		Dim db As Database
		' A Nothing or empty name selects the configured default connection string, in every
		' method of this class.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder
		' BankDirectorId is not in the column list; the database supplies it, and the trailing
		' select scope_identity() returns it in the same batch. The column order here must match
		' the order of the placeholders appended below.
		sqlQuery.Append("insert into g_BankDirectors(")
		sqlQuery.Append("[Code], [Name], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [WorkPeriodStartDate], [WorkPeriodEndDate]")
		sqlQuery.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, so the same name is used both
		' in the SQL text and when binding the value.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("Code"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("WorkPeriodStartDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("WorkPeriodEndDate"))
		sqlQuery.Append(")")
		sqlQuery.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sqlQuery.ToString)
		Dim code As Object

		' Nothing is turned into DBNull.Value because ADO.NET sends SQL NULL only for DBNull; a
		' parameter whose value is Nothing counts as not supplied.
		If Not (g_bankdirectors.Code Is Nothing) Then
			code = g_bankdirectors.Code
		Else
			code = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, code)
		Dim name As Object

		If Not (g_bankdirectors.Name Is Nothing) Then
			name = g_bankdirectors.Name
		Else
			name = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, name)
		Dim addressid As Object

		' Integer fields are checked only for Nothing here; unlike in Update, Int32.MinValue is
		' inserted as an ordinary number.
		If Not (g_bankdirectors.AddressId Is Nothing) Then
			addressid = g_bankdirectors.AddressId
		Else
			addressid = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, addressid)
		Dim createdby As Object

		If Not (g_bankdirectors.CreatedBy Is Nothing) Then
			createdby = g_bankdirectors.CreatedBy
		Else
			createdby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, createdby)
		Dim createdon As Object

		' For the date columns, both Nothing and the default DateTime.MinValue are stored as NULL,
		' so a date property left at its default leaves the column empty.
		If Not (g_bankdirectors.CreatedOn Is Nothing) AndAlso g_bankdirectors.CreatedOn.Value <> DateTime.MinValue Then
			createdon = g_bankdirectors.CreatedOn
		Else
			createdon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, createdon)
		Dim lastmodifiedby As Object

		If Not (g_bankdirectors.LastModifiedBy Is Nothing) Then
			lastmodifiedby = g_bankdirectors.LastModifiedBy
		Else
			lastmodifiedby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, lastmodifiedby)
		Dim lastmodifiedon As Object

		If Not (g_bankdirectors.LastModifiedOn Is Nothing) AndAlso g_bankdirectors.LastModifiedOn.Value <> DateTime.MinValue Then
			lastmodifiedon = g_bankdirectors.LastModifiedOn
		Else
			lastmodifiedon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lastmodifiedon)
		Dim workperiodstartdate As Object

		If Not (g_bankdirectors.WorkPeriodStartDate Is Nothing) AndAlso g_bankdirectors.WorkPeriodStartDate.Value <> DateTime.MinValue Then
			workperiodstartdate = g_bankdirectors.WorkPeriodStartDate
		Else
			workperiodstartdate = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodStartDate"), DbType.DateTime, workperiodstartdate)
		Dim workperiodenddate As Object

		If Not (g_bankdirectors.WorkPeriodEndDate Is Nothing) AndAlso g_bankdirectors.WorkPeriodEndDate.Value <> DateTime.MinValue Then
			workperiodenddate = g_bankdirectors.WorkPeriodEndDate
		Else
			workperiodenddate = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodEndDate"), DbType.DateTime, workperiodenddate)

		' ExecuteScalar returns the scope_identity() value, and CType converts it to Integer. With
		' a transaction, the command runs on that transaction's connection.
		Try
			If transaction Is Nothing Then
				BankDirectorId = CType(db.ExecuteScalar(cmd), Integer)
			Else
				BankDirectorId = CType(db.ExecuteScalar(cmd, transaction), Integer)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed. A transaction's
			' connection belongs to the caller and must stay open for later commands and the
			' commit or rollback.
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If

		End Try

	End Sub

#End Region

#Region " Update Methods "

	''' <summary>
	''' Overloads without criteria pass Nothing for it, so the full Update targets the single row
	''' whose BankDirectorId matches the object.
	''' </summary>
	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors) As Integer

		Return Update(g_bankdirectors, Nothing, Nothing, String.Empty)

	End Function

	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction) As Integer

		Return Update(g_bankdirectors, Nothing, transaction, String.Empty)

	End Function

	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(g_bankdirectors, Nothing, transaction, connectionStringName)

	End Function

	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal criteria As String) As Integer

		Return Update(g_bankdirectors, criteria, Nothing, String.Empty)

	End Function

	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(g_bankdirectors, criteria, Nothing, connectionStringName)

	End Function

	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(g_bankdirectors, criteria, transaction, String.Empty)

	End Function


	Public Shared Function Update(ByVal g_bankdirectors As g_BankDirectors, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder
		If Not (g_bankdirectors.Code Is Nothing) Then
			' A comma is added only when an earlier assignment is already in the builder, so the
			' list never starts with a separator.
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			' String columns have no sentinel value: an empty string is written as an empty
			' string, and this method cannot set Code or Name to NULL.
			sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
		End If

		If Not (g_bankdirectors.Name Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
		End If

		If Not (g_bankdirectors.AddressId Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
		End If

		If Not (g_bankdirectors.CreatedBy Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If Not (g_bankdirectors.CreatedOn Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If Not (g_bankdirectors.LastModifiedBy Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If Not (g_bankdirectors.LastModifiedOn Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If Not (g_bankdirectors.WorkPeriodStartDate Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("WorkPeriodStartDate = {0}", db.BuildParameterName("WorkPeriodStartDate"))
		End If

		If Not (g_bankdirectors.WorkPeriodEndDate Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If

			sqlQuery.AppendFormat("WorkPeriodEndDate = {0}", db.BuildParameterName("WorkPeriodEndDate"))
		End If

		' When no property is set there is nothing to update, so 0 is returned before any command
		' is built or any connection is opened.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' Criteria text is placed after "where" exactly as given, and no parameters are bound for
		' it. Any values it compares against must be written into the text itself.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  BankDirectorId = {0}", db.BuildParameterName("BankDirectorId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is added last because the emptiness check above needs the
		' builder to hold only the SET list.
		sqlQuery.Insert(0, "update g_BankDirectors set ")

		cmd = db.GetSqlStringCommand(sqlQuery.ToString)

		' Parameters are added in a second pass that repeats the same Nothing tests as the SET
		' list, so every placeholder in the SQL gets exactly one value. The two passes must be
		' kept in step when columns change.
		If Not (g_bankdirectors.Code Is Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, g_bankdirectors.Code)
		End If

		If Not (g_bankdirectors.Name Is Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, g_bankdirectors.Name)
		End If

		If Not (g_bankdirectors.AddressId Is Nothing) Then
			' Int32.MinValue works as the "clear this column" marker and is bound as DBNull.
			If g_bankdirectors.AddressId.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, g_bankdirectors.AddressId)
			End If
		End If

		If Not (g_bankdirectors.CreatedBy Is Nothing) Then
			If g_bankdirectors.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_bankdirectors.CreatedBy)
			End If
		End If

		If Not (g_bankdirectors.CreatedOn Is Nothing) Then
			' DateTime.MinValue works as the "clear this column" marker for dates and is bound as
			' DBNull.
			If g_bankdirectors.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_bankdirectors.CreatedOn)
			End If
		End If

		If Not (g_bankdirectors.LastModifiedBy Is Nothing) Then
			If g_bankdirectors.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_bankdirectors.LastModifiedBy)
			End If
		End If

		If Not (g_bankdirectors.LastModifiedOn Is Nothing) Then
			If g_bankdirectors.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_bankdirectors.LastModifiedOn)
			End If
		End If

		If Not (g_bankdirectors.WorkPeriodStartDate Is Nothing) Then
			If g_bankdirectors.WorkPeriodStartDate.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodStartDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodStartDate"), DbType.DateTime, g_bankdirectors.WorkPeriodStartDate)
			End If
		End If

		If Not (g_bankdirectors.WorkPeriodEndDate Is Nothing) Then
			If g_bankdirectors.WorkPeriodEndDate.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodEndDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("WorkPeriodEndDate"), DbType.DateTime, g_bankdirectors.WorkPeriodEndDate)
			End If
		End If

		' The key parameter is bound only when the where clause uses the key placeholder. With
		' criteria given, the object's BankDirectorId is ignored.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("BankDirectorId"), DbType.Int32, g_bankdirectors.BankDirectorId)
		End If


		' ExecuteNonQuery returns the row count reported by the database, which becomes the
		' function's result.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert, a caller-supplied transaction keeps its connection open.
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If

		End Try

	End Function

#End Region

#Region " Delete Methods "

	Public Shared Function Delete(ByVal g_bankdirectors As g_BankDirectors) As Integer

		Return Delete(g_bankdirectors, Nothing, Nothing, String.Empty)

	End Function

	Public Shared Function Delete(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction) As Integer

		Return Delete(g_bankdirectors, Nothing, transaction, String.Empty)

	End Function

	Public Shared Function Delete(ByVal g_bankdirectors As g_BankDirectors, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(g_bankdirectors, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Criteria-only overloads pass Nothing for the object. They need non-empty criteria, because
	''' with empty criteria the full Delete reads the object's BankDirectorId.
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
	''' Full delete. It removes either the row matching the object's BankDirectorId or every row
	''' matching the raw criteria text, and returns the number of rows deleted.
	''' </summary>
	Public Shared Function Delete(ByVal g_bankdirectors As g_BankDirectors, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand


		Dim sqlQuery As StringBuilder = New StringBuilder
		sqlQuery.AppendFormat("delete from g_BankDirectors")

		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where BankDirectorId =  {0}", db.BuildParameterName("BankDirectorId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sqlQuery.ToString)
		' The key is bound only on the key path, which is the only place the object is
		' dereferenced.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("BankDirectorId"), DbType.Int32, g_bankdirectors.BankDirectorId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when the command did not run inside the caller's
			' transaction.
			If transaction Is Nothing Then
				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If

		End Try

	End Function

#End Region

#Region " Retrieve Methods "


	''' <summary>
	''' Builds "select * from g_BankDirectors", adding " where " plus the raw criteria when criteria
	''' are given. Empty criteria return every row. No transaction overload exists, so reads run on
	''' their own connection.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_BankDirectors)

		Dim query As String = "select * from g_BankDirectors"

		If Not (String.IsNullOrEmpty(criteria)) Then
			query = query & " where " & criteria
		End If

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
			' The reader is materialized into a list before the Finally block closes it, so the
			' returned objects do not depend on the open reader.
			dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
			Return g_BankDirectorsDalc.BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed even when BuildList throws partway through the rows.
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try


	End Function

	Public Shared Function Retrieve() As List(Of g_BankDirectors)

		Return g_BankDirectorsDalc.Retrieve(String.Empty, String.Empty)

	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_BankDirectors)

		Return g_BankDirectorsDalc.Retrieve(criteria, String.Empty)

	End Function

	Public Shared Function RetrieveByKey(ByVal bankdirectorid As Integer, ByVal connectionStringName As String) As g_BankDirectors

		' The integer key is formatted into the criteria text, e.g. 42 becomes "BankDirectorId =
		' 42". The first matching row is returned, or Nothing when none match.
		Dim listOfObjects As List(Of g_BankDirectors) = g_BankDirectorsDalc.Retrieve(String.Format("BankDirectorId = {0}", bankdirectorid), connectionStringName)
		If listOfObjects.Count = 0 Then
			Return Nothing
		Else
			Return listOfObjects.Item(0)
		End If

	End Function

	Public Shared Function RetrieveByKey(ByVal bankdirectorid As Integer) As g_BankDirectors

		Return g_BankDirectorsDalc.RetrieveByKey(bankdirectorid, String.Empty)

	End Function

	''' <summary>
	''' Creates one object per reader row, reading ten columns by name, so column order in select *
	''' does not matter. Each column must exist, though. A DBNull column skips its assignment,
	''' leaving the property as the new object sets it.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_BankDirectors)

		Dim temp As List(Of g_BankDirectors) = New List(Of g_BankDirectors)
		Dim obj As g_BankDirectors
		While dataReader.Read()
			obj = New g_BankDirectors()
			If Not IsDBNull(dataReader("BankDirectorId")) Then obj.BankDirectorId = CType(dataReader("BankDirectorId"), Int32)
			If Not IsDBNull(dataReader("Code")) Then obj.Code = CType(dataReader("Code"), String)
			If Not IsDBNull(dataReader("Name")) Then obj.Name = CType(dataReader("Name"), String)
			If Not IsDBNull(dataReader("AddressId")) Then obj.AddressId = CType(dataReader("AddressId"), Int32)
			If Not IsDBNull(dataReader("CreatedBy")) Then obj.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			If Not IsDBNull(dataReader("CreatedOn")) Then obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If Not IsDBNull(dataReader("LastModifiedBy")) Then obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			If Not IsDBNull(dataReader("WorkPeriodStartDate")) Then obj.WorkPeriodStartDate = CType(dataReader("WorkPeriodStartDate"), DateTime)
			If Not IsDBNull(dataReader("WorkPeriodEndDate")) Then obj.WorkPeriodEndDate = CType(dataReader("WorkPeriodEndDate"), DateTime)
			temp.Add(obj)
		End While

		Return temp

	End Function

	''' <summary>
	''' Returns Nothing, not an empty list, for a table with no rows. Every public property of
	''' g_BankDirectors must have a same-named column in dt, or the row lookup throws.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_BankDirectors)
		Dim row As DataRow

		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim g_bankdirectorsList As List(Of g_BankDirectors) = New List(Of g_BankDirectors)
			Dim obj As New g_BankDirectors
			' The property list is read once and reused for every row. Each property must be
			' writable, and each non-null cell must already hold a value assignable to the
			' property's type, since no conversion is done.
			Dim myProperties() As System.Reflection.PropertyInfo = obj.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				obj = New g_BankDirectors
				For Each pi As Reflection.PropertyInfo In myProperties
					If row(pi.Name) Is DBNull.Value Then
						pi.SetValue(obj, Nothing, Nothing)
					Else
						pi.SetValue(obj, row(pi.Name), Nothing)
					End If
				Next

				g_bankdirectorsList.Add(obj)
			Next
			obj = Nothing
			myProperties = Nothing
			Return g_bankdirectorsList
		End If

	End Function

	''' <summary>
	''' Returns Nothing for an empty list. Columns come from the public properties of the first
	''' item's runtime type, one column per property.
	''' </summary>
	Public Shared Function ToDataTable(ByVal g_bankdirectorsList As List(Of g_BankDirectors)) As DataTable

		If g_bankdirectorsList.Count = 0 Then
			Return Nothing
		Else
			Dim myProperties() As System.Reflection.PropertyInfo = g_bankdirectorsList.Item(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable
			For i As Integer = 0 To myProperties.Length - 1 Step 1
				' DataColumn cannot use a Nullable type, so the type argument is taken from the
				' type's name. "System.Nullable`1[System.Int32]" is cut at "[" and stripped of
				' brackets to "System.Int32", then resolved case-insensitively without throwing.
				If myProperties(i).PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(myProperties(i).Name, Type.GetType(myProperties(i).PropertyType.ToString.Substring(myProperties(i).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(myProperties(i).Name, myProperties(i).PropertyType))
				End If
			Next

			Dim obj As g_BankDirectors
			Dim row As DataRow
			For i As Integer = 0 To g_bankdirectorsList.Count - 1 Step 1
				obj = g_bankdirectorsList.Item(i)
				row = dt.NewRow()
				For Each pi As Reflection.PropertyInfo In myProperties
					' Nothing property values are stored as DBNull.Value, the value a DataRow uses
					' for a missing cell.
					If pi.GetValue(obj, Nothing) Is Nothing Then
						row(pi.Name) = DBNull.Value
					Else
						row(pi.Name) = pi.GetValue(obj, Nothing)
					End If

				Next

				dt.Rows.Add(row)
			Next
			row = Nothing
			myProperties = Nothing
			Return dt
		End If

	End Function

#End Region

End Class
End Namespace
