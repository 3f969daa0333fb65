#Region " Using "
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	Public Class g_TitleDalc

#Region " Insert Methods "

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		Public Shared Sub Insert(g_title As g_Title)
			Dim TitleId = 0

			Insert(g_title, Nothing, String.Empty, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="connectionStringName">The connection string.</param>
		Public Shared Sub Insert(g_title As g_Title, connectionStringName As [String])
			Dim TitleId = 0

			Insert(g_title, Nothing, connectionStringName, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="TitleId">The TitleId of the newly inserted g_Title.</param>
		Public Shared Sub Insert(g_title As g_Title, ByRef TitleId As Integer)
			Insert(g_title, Nothing, String.Empty, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <param name="TitleId">The TitleId of the newly inserted g_Title.</param>
		Public Shared Sub Insert(g_title As g_Title, connectionStringName As [String], ByRef TitleId As Integer)
			Insert(g_title, Nothing, connectionStringName, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="TitleId">The TitleId of the newly inserted g_Title.</param>
		Public Shared Sub Insert(g_title As g_Title, transaction As DbTransaction, ByRef TitleId As Integer)
			Insert(g_title, transaction, String.Empty, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		Public Shared Sub Insert(g_title As g_Title, transaction As DbTransaction, connectionStringName As [String])
			Dim TitleId = 0

			Insert(g_title, transaction, connectionStringName, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="transaction">The transaction the command should join</param>
		Public Shared Sub Insert(g_title As g_Title, transaction As DbTransaction)
			Dim TitleId = 0

			Insert(g_title, transaction, String.Empty, TitleId)
		End Sub

		''' <summary>
		''' Inserts a g_Title into the database.
		''' </summary>
		''' <param name="g_title">The g_title to insert.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <param name="TitleId">The TitleId of the newly inserted g_Title.</param>
		Public Shared Sub Insert(g_title As g_Title, transaction As DbTransaction, connectionStringName As [String], ByRef TitleId As Integer)
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim queryValue As Object
			Dim sqlStatement As New StringBuilder()

			'Begin building the SqlCommand object
			'(1) The InsertCommand Text
			sqlStatement.Append("insert into g_Title(")
			sqlStatement.Append("[Name], [ShortName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsSysEntry]")
			sqlStatement.Append(") values( ")
			sqlStatement.AppendFormat("{0}", database.BuildParameterName("Name"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("ShortName"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sqlStatement.AppendFormat(", {0}", database.BuildParameterName("IsSysEntry"))
			sqlStatement.Append(")")

			sqlStatement.Append(" select scope_identity()")

			dbCommand = database.GetSqlStringCommand(sqlStatement.ToString())

			' (2) The DbParameters for the InsertCommand

			If Not g_title.Name Is Nothing Then
				queryValue = g_title.Name
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.[String], queryValue)

			If Not g_title.ShortName Is Nothing Then
				queryValue = g_title.ShortName
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ShortName"), DbType.[String], queryValue)

			If Not g_title.CreatedBy Is Nothing Then
				queryValue = g_title.CreatedBy
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, queryValue)

			If Not g_title.CreatedOn Is Nothing AndAlso g_title.CreatedOn.Value <> DateTime.MinValue Then
				queryValue = g_title.CreatedOn
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, queryValue)

			If Not g_title.LastModifiedBy Is Nothing Then
				queryValue = g_title.LastModifiedBy
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, queryValue)

			If Not g_title.LastModifiedOn Is Nothing AndAlso g_title.LastModifiedOn.Value <> DateTime.MinValue Then
				queryValue = g_title.LastModifiedOn
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, queryValue)

			If Not g_title.IsSysEntry Is Nothing Then
				queryValue = g_title.IsSysEntry
			Else
				queryValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("IsSysEntry"), DbType.Boolean, queryValue)


			Try
				' execute the command
				If transaction Is Nothing Then
					TitleId = CInt(database.ExecuteScalar(dbCommand))
				Else
					TitleId = CInt(database.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex

			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub


#End Region

#Region " Update Methods"

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		Public Shared Function Update(g_title As g_Title) As Integer

			Dim numRowsAffected As Integer = Update(g_title, Nothing, Nothing, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="transaction">The transaction the command should join</param>
		Public Shared Function Update(g_title As g_Title, transaction As DbTransaction) As Integer

			Dim numRowsAffected As Integer = Update(g_title, Nothing, transaction, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		Public Shared Function Update(g_title As g_Title, transaction As DbTransaction, connectionStringName As [String]) As Integer

			Dim numRowsAffected As Integer = Update(g_title, Nothing, transaction, connectionStringName)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="criteria">The where clause criteria to apply to the update.</param>
		Public Shared Function Update(g_title As g_Title, criteria As [String]) As Integer

			Dim numRowsAffected As Integer = Update(g_title, criteria, Nothing, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="criteria">The where clause criteria to apply to the update.</param>
		''' <param name="connectionStringName">The connection string.</param>
		Public Shared Function Update(g_title As g_Title, criteria As [String], connectionStringName As [String]) As Integer

			Dim numRowsAffected As Integer = Update(g_title, criteria, Nothing, connectionStringName)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="criteria">The where clause criteria to apply to the update.</param>
		''' <param name="transaction">The transaction the command should join</param>
		Public Shared Function Update(g_title As g_Title, criteria As [String], transaction As DbTransaction) As Integer

			Dim numRowsAffected As Integer = Update(g_title, criteria, transaction, [String].Empty)

			Return numRowsAffected
		End Function


		''' <summary>
		''' Updates a record in the g_Title table.
		''' </summary>
		''' <param name="g_title">The g_title to update.</param>
		''' <param name="criteria">The where clause criteria to apply to the update.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		Public Shared Function Update(g_title As g_Title, criteria As [String], transaction As DbTransaction, connectionStringName As [String]) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlStatement As New StringBuilder()

			If Not g_title.Name Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
			End If
			If Not g_title.ShortName Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("ShortName = {0}", database.BuildParameterName("ShortName"))
			End If
			If Not g_title.CreatedBy Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If Not g_title.CreatedOn Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If Not g_title.LastModifiedBy Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If Not g_title.LastModifiedOn Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If
			If Not g_title.IsSysEntry Is Nothing Then
				If Not [String].IsNullOrEmpty(sqlStatement.ToString()) Then
					sqlStatement.Append(", ")
				End If
				sqlStatement.AppendFormat("IsSysEntry = {0}", database.BuildParameterName("IsSysEntry"))
			End If

			If sqlStatement.Length = 0 Then
				Return 0
			End If

			' If Criteria is not provided
			If [String].IsNullOrEmpty(criteria) Then
				sqlStatement.AppendFormat("  where  TitleId = {0}", database.BuildParameterName("TitleId"))
			Else
				sqlStatement.AppendFormat(" where {0}", criteria)
			End If

			sqlStatement.Insert(0, "update g_Title set ")

			dbCommand = database.GetSqlStringCommand(sqlStatement.ToString())


			If Not g_title.Name Is Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.[String], g_title.Name)
			End If

			If Not g_title.ShortName Is Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("ShortName"), DbType.[String], g_title.ShortName)
			End If

			If Not g_title.CreatedBy Is Nothing Then
				If g_title.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, g_title.CreatedBy)
				End If
			End If

			If Not g_title.CreatedOn Is Nothing Then
				If g_title.CreatedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_title.CreatedOn)
				End If
			End If

			If Not g_title.LastModifiedBy Is Nothing Then
				If g_title.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, g_title.LastModifiedBy)
				End If
			End If

			If Not g_title.LastModifiedOn Is Nothing Then
				If g_title.LastModifiedOn.Value = DateTime.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_title.LastModifiedOn)
				End If
			End If

			If Not g_title.IsSysEntry Is Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("IsSysEntry"), DbType.Boolean, g_title.IsSysEntry)
			End If

			If [String].IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TitleId"), DbType.Int32, g_title.TitleId)
			End If

			Dim results As Integer

			Try
				' execute the command
				If transaction Is Nothing Then
					results = database.ExecuteNonQuery(dbCommand)
				Else
					results = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex

			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return results

		End Function

#End Region

#Region " Delete Methods"

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="g_title">The g_title to delete.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(g_title As g_Title) As Integer
			Dim numRowsAffected As Integer = Delete(g_title, Nothing, Nothing, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="g_title">The g_title to delete.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(g_title As g_Title, transaction As DbTransaction) As Integer
			Dim numRowsAffected As Integer = Delete(g_title, Nothing, transaction, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="g_title">The g_title to delete.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(g_title As g_Title, transaction As DbTransaction, connectionStringName As [String]) As Integer
			Dim numRowsAffected As Integer = Delete(g_title, Nothing, transaction, connectionStringName)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="criteria">The criteria to apply to the delete.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(criteria As [String]) As Integer
			Dim numRowsAffected As Integer = Delete(Nothing, criteria, Nothing, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="criteria">The criteria to apply to the delete.</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(criteria As [String], connectionStringName As [String]) As Integer
			Dim numRowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

			Return numRowsAffected
		End Function


		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="criteria">The criteria to apply to the delete.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(criteria As [String], transaction As DbTransaction) As Integer
			Dim numRowsAffected As Integer = Delete(Nothing, criteria, transaction, [String].Empty)

			Return numRowsAffected
		End Function

		''' <summary>
		''' Deletes a record from the g_Title table by a composite primary key.
		''' </summary>
		''' <param name="g_title">The g_title to delete.</param>
		''' <param name="criteria">The criteria to apply to the delete.</param>
		''' <param name="transaction">The transaction the command should join</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function Delete(g_title As g_Title, criteria As [String], transaction As DbTransaction, connectionStringName As [String]) As Integer
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlStatement As New StringBuilder()

			sqlStatement.AppendFormat("delete from g_Title")

			' If Criteria is not provided
			If [String].IsNullOrEmpty(criteria) Then
				sqlStatement.AppendFormat(" where TitleId =  {0}", database.BuildParameterName("TitleId"))
			Else
				sqlStatement.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = database.GetSqlStringCommand(sqlStatement.ToString())

			'(2) The DbParameters for the DeleteCommand
			' If Criteria is not provided
			If [String].IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("TitleId"), DbType.Int32, g_title.TitleId)
			End If

			Dim results As Integer

			Try
				' execute the command
				If transaction Is Nothing Then
					results = database.ExecuteNonQuery(dbCommand)
				Else
					results = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex

			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return results

		End Function


#End Region

#Region " Select Methods "

		''' <summary>
		''' Retrieves a list of g_Titles.
		''' </summary>
		''' <returns>A list of g_Title objects.</returns>
		Public Shared Function Retrieve(criteria As [String], connectionStringName As [String]) As List(Of g_Title)
			Dim sqlStatement As [String] = "select * from g_Title"

			' If Criteria is provided
			If Not [String].IsNullOrEmpty(criteria) Then
				sqlStatement += " where " & criteria
			End If

			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim reader As DbDataReader = Nothing
			Try
				' open a datareader with the resulting values.
				reader = CType(database.ExecuteReader(CommandType.Text, sqlStatement), DbDataReader)

				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				' By putting the Close in the finally block we ensure that 
				' the datareader has successfully been closed. If there are errors
				' the finally statement will be triggered, cleaning up the 
				' the reader. Leaving it up to the garbage collector has the 
				' potential for failure. 
				If reader IsNot Nothing AndAlso Not reader.IsClosed Then
					reader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves a list of g_Titles.
		''' </summary>
		''' <returns>A list of g_Title objects.</returns>
		Public Shared Function Retrieve() As List(Of g_Title)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a list of g_Titles.
		''' </summary>
		''' <returns>A list of g_Title objects.</returns>
		Public Shared Function Retrieve(criteria As [String]) As List(Of g_Title)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a single instance of a g_Title.
		''' </summary>
		''' <returns>A g_Title object.</returns>
		Public Shared Function RetrieveByKey(titleid As Integer, connectionStringName As [String]) As g_Title
			Dim g_titleList As List(Of g_Title) = Retrieve([String].Format("TitleId = {0}", titleid), connectionStringName)


			If g_titleList.Count = 0 Then
				Return Nothing
			End If

			Return g_titleList(0)
		End Function

		''' <summary>
		''' Retrieves a single instance of a g_Title.
		''' </summary>
		''' <returns>A g_Title object.</returns>
		Public Shared Function RetrieveByKey(titleid As Integer) As g_Title
			Return RetrieveByKey(titleid, String.Empty)
		End Function

		''' <summary>
		''' Builds a List of g_Title objects from a supplied DataReader.
		''' </summary>
		''' <param name="dataReader">The datareader to build from.</param>
		''' <returns>List of g_Title objects.</returns>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of g_Title)
			Dim g_titleList As New List(Of g_Title)()

			While dataReader.Read()
				Dim g_title As New g_Title()

				If Not IsDBNull(dataReader("TitleId")) Then
					g_title.TitleId = CInt(dataReader("TitleId"))
				End If
				If Not IsDBNull(dataReader("Name")) Then
					g_title.Name = CStr(dataReader("Name"))
				End If
				If Not IsDBNull(dataReader("ShortName")) Then
					g_title.ShortName = CStr(dataReader("ShortName"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					g_title.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					g_title.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					g_title.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					g_title.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader("IsSysEntry")) Then
					g_title.IsSysEntry = CBool(dataReader("IsSysEntry"))
				End If


				g_titleList.Add(g_title)
			End While

			Return g_titleList
		End Function



		''' <summary>
		''' Retrieves List of object entity from DataTable
		''' </summary>
		''' <param name="dt">DataTable object which hold subset of g_Title.</param>
		''' <returns>List of Object , null when DataTable contains no rows</returns>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_Title)
			' Create List from DataTable
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim g_titleList As New List(Of g_Title)()
			Dim row As DataRow
			Dim g_title As New g_Title()

			Dim properties As PropertyInfo() = g_title.[GetType]().GetProperties()

			For rowIndex = 0 To dt.Rows.Count - 1
				row = dt.Rows(rowIndex)

				g_title = New g_Title()
				For Each [property] As PropertyInfo In properties
					If row([property].Name) Is DBNull.Value Then
						[property].SetValue(g_title, Nothing, Nothing)
					Else
						[property].SetValue(g_title, row([property].Name), Nothing)
					End If
				Next

				'End of adding custom code for sub objects
				g_titleList.Add(g_title)
			Next
			g_title = Nothing
			properties = Nothing

			Return g_titleList
		End Function

		''' <summary>
		''' Retrieves DataTable from List of object entity
		''' </summary>
		''' <param name="g_titleList">List of g_Title.</param>
		''' <returns>DataTable, null when List of object contains no records</returns>
		Public Shared Function ToDataTable(g_titleList As List(Of g_Title)) As DataTable
			If g_titleList.Count = 0 Then
				Return Nothing
			End If

			Dim row As DataRow
			Dim properties As PropertyInfo() = g_titleList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim columnIndex As Integer = 0

			While columnIndex < properties.Length
				Dim [property] As PropertyInfo = properties(columnIndex)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				columnIndex += 1
			End While

			columnIndex = 0
			While columnIndex < g_titleList.Count
				Dim g_title As g_Title = g_titleList(columnIndex)
				row = dt.NewRow()
				Dim property_Index As Integer = 0

				While property_Index < properties.Length
					Dim [property] As PropertyInfo = properties(property_Index)
					If [property].GetValue(g_title, Nothing) Is Nothing Then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(g_title, Nothing)
					End If

					property_Index += 1
				End While

				'Begin custom code for adding sub objects

				'End of adding custom code for sub objects

				dt.Rows.Add(row)
				columnIndex += 1
			End While

			row = Nothing
			properties = Nothing

			Return dt
		End Function

#End Region

	End Class
End Namespace
