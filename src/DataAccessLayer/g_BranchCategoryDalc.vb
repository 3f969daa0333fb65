Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.Common
Imports System.ComponentModel
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Framework.DataAccessLayer
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This object represents the properties and methods of a g_BranchCategory.
	''' </summary>
	Public Class g_BranchCategoryDalc
		''' <summary>
		''' Inserts a record into the g_BranchCategory table.
		''' </summary>
		Public Shared Sub Insert(ByVal g_branchcategory As g_BranchCategory)
			' An empty connection name makes the full overload fall back to
			' ConfigManager.ConnectionStringName, and a Nothing transaction makes it run on a
			' connection of its own.
			Insert(g_branchcategory, Nothing, String.Empty)
		End Sub

		Public Shared Sub Insert(ByVal g_branchcategory As g_BranchCategory, ByVal connectionStringName As String)
			Insert(g_branchcategory, Nothing, connectionStringName)
		End Sub

		''' <summary>
		''' Runs inside the caller's transaction against the default connection string, and leaves
		''' the transaction's connection open for the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction)
			Insert(g_branchcategory, transaction, String.Empty)
		End Sub

		''' <summary>
		''' Inserts a record into the g_BranchCategory table.
		''' </summary>
		Public Shared Sub Insert(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			' Picks the database from the named connection string, or from
			' ConfigManager.ConnectionStringName when the name is Nothing or empty; every full
			' overload in this class opens with the same choice.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase((connectionStringName))
			End If
			Dim command As DbCommand
			Dim sql As New StringBuilder
			' Builds a parameterised insert of all six columns. BuildParameterName adds the
			' provider's parameter prefix, so on a SQL Server database the values part reads
			' @BranchCategoryCode, @Description and so on.
			sql.Append("insert into g_BranchCategory(")
			sql.Append("[BranchCategoryCode], [Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", (db.BuildParameterName("BranchCategoryCode")))
			sql.AppendFormat(", {0}", (db.BuildParameterName("Description")))
			sql.AppendFormat(", {0}", (db.BuildParameterName("CreatedBy")))
			sql.AppendFormat(", {0}", (db.BuildParameterName("CreatedOn")))
			sql.AppendFormat(", {0}", (db.BuildParameterName("LastModifiedBy")))
			sql.AppendFormat(", {0}", (db.BuildParameterName("LastModifiedOn")))
			sql.Append(")")
			command = db.GetSqlStringCommand((sql.ToString))

			' An unset string or Nullable is sent as DBNull, so the column is always named in the
			' insert and gets NULL. Each parameter name must match the name built into the SQL
			' above.
			Dim paramValue As Object
			If Not g_branchcategory.BranchCategoryCode Is Nothing Then
				paramValue = g_branchcategory.BranchCategoryCode
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("BranchCategoryCode"), DbType.String, paramValue)
			If Not g_branchcategory.Description Is Nothing Then
				paramValue = g_branchcategory.Description
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, paramValue)
			If g_branchcategory.CreatedBy.HasValue = True Then
				paramValue = g_branchcategory.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
			' A date equal to DateTime.MinValue is also written as NULL, so callers can use it as
			' an empty date. CreatedBy and LastModifiedBy have no such sentinel here, so
			' Int32.MinValue is inserted as a number.
			If g_branchcategory.CreatedOn.HasValue = True AndAlso g_branchcategory.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = g_branchcategory.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
			If g_branchcategory.LastModifiedBy.HasValue = True Then
				paramValue = g_branchcategory.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
			If g_branchcategory.LastModifiedOn.HasValue = True AndAlso g_branchcategory.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = g_branchcategory.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
			' With no transaction the command runs on a connection the database object opens
			' itself; with one, it runs on the transaction's connection and the caller commits or
			' rolls back. The scalar result is not used.
			Try
				If transaction Is Nothing Then
					db.ExecuteScalar(command)
				Else
					db.ExecuteScalar(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Closes the connection only when this method owns it (no transaction) and it is
				' still open; a transaction's connection stays with the caller.
				If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' Updates a record in the g_BranchCategory table.
		''' </summary>
		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory) As Int32
			' A Nothing criteria makes the full overload match the row by BranchCategoryCode.
			Return Update(g_branchcategory, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction) As Int32
			Return Update(g_branchcategory, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(g_branchcategory, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal criteria As String) As Int32
			Return Update(g_branchcategory, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(g_branchcategory, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(g_branchcategory, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the g_BranchCategory table.
		''' </summary>
		Public Shared Function Update(ByVal g_branchcategory As g_BranchCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase((connectionStringName))
			End If
			Dim command As DbCommand
			' Builds the SET list only from fields that hold a value, so a Description of Nothing
			' or a Nullable without a value leaves that column unchanged. A comma is added only
			' once something has been written. BranchCategoryCode is never set, because it
			' identifies the row.
			Dim sql As New StringBuilder
			If Not g_branchcategory.Description Is Nothing Then
				If String.IsNullOrEmpty(sql.ToString) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Description = {0}", (db.BuildParameterName("Description")))
			End If
			If g_branchcategory.CreatedBy.HasValue = True Then
				If String.IsNullOrEmpty(sql.ToString) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", (db.BuildParameterName("CreatedBy")))
			End If
			If g_branchcategory.CreatedOn.HasValue = True Then
				If String.IsNullOrEmpty(sql.ToString) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", (db.BuildParameterName("CreatedOn")))
			End If
			If g_branchcategory.LastModifiedBy.HasValue = True Then
				If String.IsNullOrEmpty(sql.ToString) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", (db.BuildParameterName("LastModifiedBy")))
			End If
			If g_branchcategory.LastModifiedOn.HasValue = True Then
				If String.IsNullOrEmpty(sql.ToString) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", (db.BuildParameterName("LastModifiedOn")))
			End If
			' When there is nothing to set, returns 0 rows affected without calling the database.
			If String.IsNullOrEmpty(sql.ToString) Then
				Return 0
			End If
			' Example on SQL Server: Description 'Retail' and LastModifiedBy 5 with no criteria
			' give update g_BranchCategory set Description = @Description, LastModifiedBy =
			' @LastModifiedBy  where  BranchCategoryCode = @BranchCategoryCode. A criteria string
			' is appended as written, so it must be a complete condition with no parameters, and
			' it may match many rows.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  BranchCategoryCode = {0}", (db.BuildParameterName("BranchCategoryCode")))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' The SET list is built first so that its emptiness can be tested; the update keyword
			' is put in front only afterwards.
			sql.Insert(0, "update g_BranchCategory set ")
			command = db.GetSqlStringCommand((sql.ToString))
			' Parameters are added under the same tests that put their columns into the SET list,
			' so each placeholder gets exactly one value.
			If Not g_branchcategory.Description Is Nothing Then
				db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, g_branchcategory.Description)
			End If
			If g_branchcategory.CreatedBy.HasValue = True Then
				' Int32.MinValue here, and DateTime.MinValue for the dates, ask for the column to
				' be set to NULL, because a Nullable without a value already means leave
				' unchanged. Description has no such value, so Update can change it only to other
				' text.
				If g_branchcategory.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, g_branchcategory.CreatedBy)
				End If
			End If
			If g_branchcategory.CreatedOn.HasValue = True Then
				If g_branchcategory.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_branchcategory.CreatedOn)
				End If
			End If
			If g_branchcategory.LastModifiedBy.HasValue = True Then
				If g_branchcategory.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_branchcategory.LastModifiedBy)
				End If
			End If
			If g_branchcategory.LastModifiedOn.HasValue = True Then
				If g_branchcategory.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_branchcategory.LastModifiedOn)
				End If
			End If
			' The key parameter is needed only for the default WHERE clause; criteria text carries
			' its own values.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("BranchCategoryCode"), DbType.String, g_branchcategory.BranchCategoryCode)
			End If
			Dim returnValue As Int32
			Try
				If transaction Is Nothing Then
					' Returns the row count from ExecuteNonQuery, so 0 means no row matched the
					' key or the criteria.
					returnValue = db.ExecuteNonQuery(command)
				Else
					returnValue = db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
			Return returnValue
		End Function

		''' <summary>
		''' Deletes a record from the g_BranchCategory table by its primary key.
		''' </summary>
		Public Shared Function Delete(ByVal g_branchcategory As g_BranchCategory) As Int32
			' Deletes by key only; the object's other properties are ignored.
			Return Delete(g_branchcategory, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction) As Int32
			Return Delete(g_branchcategory, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal g_branchcategory As g_BranchCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(g_branchcategory, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes the records of the g_BranchCategory table that match the criteria.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			' criteria must not be empty here, because the full overload then reads the key from
			' the object, and none is passed.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the g_BranchCategory table by primary key or by criteria.
		''' </summary>
		Public Shared Function Delete(ByVal g_branchcategory As g_BranchCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase((connectionStringName))
			End If
			Dim command As DbCommand
			Dim sql As New StringBuilder
			sql.AppendFormat("delete from g_BranchCategory")
			' Without criteria, deletes only the row whose BranchCategoryCode matches the
			' object's. With criteria, the text is appended as written and every matching row is
			' removed, so a criteria of 1=1 empties the table.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where BranchCategoryCode =  {0}", (db.BuildParameterName("BranchCategoryCode")))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			command = db.GetSqlStringCommand((sql.ToString))
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("BranchCategoryCode"), DbType.String, g_branchcategory.BranchCategoryCode)
			End If
			Dim returnValue As Int32
			Try
				If transaction Is Nothing Then
					returnValue = db.ExecuteNonQuery(command)
				Else
					' The count covers only rows removed by this command; the caller's transaction
					' decides whether the delete is kept.
					returnValue = db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try
			Return returnValue
		End Function

		''' <summary>
		''' Selects records from the g_BranchCategory table.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_BranchCategory)
			' Reads every column with select *, which BuildList needs because it reads all six
			' columns by name. Criteria follows where as given, and an empty criteria returns the
			' whole table.
			Dim sql As String = "select * from g_BranchCategory"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase((connectionStringName))
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' The text runs without parameters, so any values in criteria must already be
				' written into it as SQL literals.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed even when BuildList throws; the IsClosed check avoids a
				' second close.
				If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Returns every row of the table, using the default connection string.
		''' </summary>
		Public Shared Function Retrieve() As List(Of g_BranchCategory)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_BranchCategory)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Selects a single record from the g_BranchCategory table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal branchcategorycode As String, ByVal connectionStringName As String) As g_BranchCategory
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase((connectionStringName))
			End If
			' Matches through a parameter, so the key needs no quoting. A Nothing key is sent as
			' an empty string rather than as NULL.
			Dim command As DbCommand = db.GetSqlStringCommand(String.Format("select * from g_BranchCategory where BranchCategoryCode = {0}", db.BuildParameterName("BranchCategoryCode")))
			db.AddInParameter(command, db.BuildParameterName("BranchCategoryCode"), DbType.String, If(branchcategorycode, String.Empty))
			Dim tempList As List(Of g_BranchCategory)
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(command), DbDataReader)
				tempList = BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try

			' Returns Nothing when no row matches; if several rows match, only the first one read
			' is returned.
			If tempList.Count = 0 Then
				Return Nothing
			Else
				Return tempList(0)
			End If
		End Function

		''' <summary>
		''' Uses the default connection string; the two-argument overload handles a Nothing key and
		''' a missing row.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal branchcategorycode As String) As g_BranchCategory
			Return RetrieveByKey(branchcategorycode, String.Empty)
		End Function

		''' <summary>
		''' Builds a collection of g_BranchCategory objects.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_BranchCategory)
			Dim g_branchcategoryList As List(Of g_BranchCategory) = New List(Of g_BranchCategory)
			Dim g_branchcategory As g_BranchCategory
			' Reads until the reader is used up, so an empty result gives an empty list, never
			' Nothing.
			Do While dataReader.Read
				g_branchcategory = New g_BranchCategory
				' A DBNull column leaves the property at its default of Nothing. Each of these six
				' column names must be in the result set, or the lookup throws.
				If Not IsDBNull(dataReader("BranchCategoryCode")) Then
					g_branchcategory.BranchCategoryCode = CType(dataReader("BranchCategoryCode"), String)
				End If
                If Not IsDBNull(dataReader("Description")) Then
                    g_branchcategory.Description = CType(dataReader("Description"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_branchcategory.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_branchcategory.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    g_branchcategory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_branchcategory.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                g_branchcategoryList.Add(g_branchcategory)
            Loop

			Return g_branchcategoryList

		End Function


#Region " ToObjectList overload "

#Region "Generic ToObjectList "
		''' <summary>
		''' Unlike BuildList, returns Nothing rather than an empty list when the table has no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_BranchCategory)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim objectList As New List(Of g_BranchCategory)
			' The first instance only supplies the property list; a new object is made for each
			' row.
			Dim dr As DataRow, obj As New g_BranchCategory
			Dim props() As PropertyInfo = obj.GetType.GetProperties
			Dim i As Integer
			Dim j As Integer
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                obj = New g_BranchCategory
                ' Fills every public property from the column of the same name, so the table needs
                ' a column for each property or the lookup throws. DBNull becomes Nothing, and
                ' other values must be of a type SetValue can assign, such as an Int32 into a
                ' Nullable(Of Integer) property.
                For j = 0 To props.Length - 1
                    With props(j)
                        If dr(.Name) Is DBNull.Value Then
                            .SetValue(obj, Nothing, Nothing)
                        Else
                            .SetValue(obj, dr(.Name), Nothing)
                        End If
                    End With
                Next
                objectList.Add(obj)
            Next
            obj = Nothing
            props = Nothing
            Return objectList
		End Function

#End Region

#End Region

#Region "ToDataTable"

		''' <summary>
		''' Returns Nothing for an empty list; the property list is taken from the first item.
		''' </summary>
		Public Shared Function ToDataTable(ByVal g_branchcategoryList As List(Of g_BranchCategory)) As DataTable
            If g_branchcategoryList.Count = 0 Then Return Nothing
            Dim row As DataRow
            Dim props() As PropertyInfo = g_branchcategoryList(0).GetType.GetProperties
            Dim table As New DataTable
            Dim index As Integer = 0
            While index < props.Length
                Dim prop As PropertyInfo = props(index)
                ' DataColumn can't take a Nullable type, so the inner type is recovered from the
                ' type's name. System.Nullable`1[System.Int32] is cut from its first bracket to
                ' [System.Int32], the brackets are removed, and Type.GetType finds System.Int32,
                ' ignoring case and returning Nothing instead of throwing.
                If prop.PropertyType.IsGenericType = True Then
                    table.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
                index += 1
            End While
            index = 0
            While index < g_branchcategoryList.Count
                Dim g_branchcategory As g_BranchCategory = g_branchcategoryList(index)
                row = table.NewRow
                For i As Integer = 0 To props.Length - 1
                    With props(i)
                        ' A Nullable property without a value reads back as Nothing, so it is
                        ' stored as DBNull, like an unset string.
                        If .GetValue(g_branchcategory, Nothing) Is Nothing Then
                            row(props(i).Name) = DBNull.Value
                        Else
                            row(props(i).Name) = .GetValue(g_branchcategory, Nothing)
                        End If
                    End With
                Next
                table.Rows.Add(row)
                index += 1
            End While
            row = Nothing
            props = Nothing
            Return table
        End Function

#End Region

    End Class

End Namespace
