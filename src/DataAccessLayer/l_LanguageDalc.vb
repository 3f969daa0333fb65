Imports System
Imports Pelravia.Bank.Model
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection


Namespace DataAccessLayer
	Public Class l_LanguageDalc

#Region "Insert Methods"

		''' <summary>
		''' Inserts a l_Language object with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		Public Shared Sub Insert(ByVal l_language As l_Language)
			Insert(l_language, Nothing, String.Empty, Nothing)
		End Sub

		''' <summary>
		''' Inserts a l_Language object using a connection string name with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal connectionStringName As String)
			Insert(l_language, Nothing, connectionStringName, Nothing)
		End Sub


		''' <summary>
		''' Inserts a l_Language object with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="LanguageId">Will be set to the LanguageId based on the insert value or newly created sequence value</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByRef LanguageId As Decimal)
			Insert(l_language, Nothing, String.Empty, LanguageId)
		End Sub

		''' <summary>
		''' Inserts a l_Language object using a connectionStringName with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="LanguageId">Will be set to the LanguageId based on the insert value or newly created sequence value</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal connectionStringName As String, ByRef LanguageId As Decimal)
			Insert(l_language, Nothing, connectionStringName, LanguageId)
		End Sub

		''' <summary>
		''' Inserts a l_Language object with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <param name="LanguageId">Will be set to the LanguageId based on the insert value or newly created sequence value</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal transaction As DbTransaction, ByRef LanguageId As Decimal)
			Insert(l_language, transaction, String.Empty, LanguageId)
		End Sub

		''' <summary>
		''' Inserts a l_Language object using a connectionStringName with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="transaction">Transaction to run the command under</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(l_language, transaction, connectionStringName, Nothing)
		End Sub

		''' <summary>
		''' Inserts a l_Language object with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="transaction">Transaction to run the command under</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal transaction As DbTransaction)
			Insert(l_language, transaction, String.Empty, Nothing)
		End Sub

		''' <summary>
		''' Inserts a l_Language object using a connectionStringName with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to insert</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <param name="LanguageId">Will be set to the LanguageId based on the insert value or newly created sequence value</param>
		Public Shared Sub Insert(ByVal l_language As l_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LanguageId As Decimal)

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim stringBuilder As StringBuilder = New StringBuilder
			stringBuilder.Append("insert into l_Language(")

			stringBuilder.Append("[Name], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			stringBuilder.Append(") values( ")

			stringBuilder.AppendFormat("{0}", db.BuildParameterName("Name"))

			stringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

			stringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

			stringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))

			stringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

			stringBuilder.Append(")")

			stringBuilder.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(stringBuilder.ToString())

			Dim param As Object
			If (l_language.Name IsNot Nothing) Then
				param = l_language.Name
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, param)

			If (l_language.CreatedBy.HasValue) Then
				param = l_language.CreatedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

			If (l_language.CreatedOn.HasValue AndAlso l_language.CreatedOn.Value <> DateTime.MinValue) Then
				param = l_language.CreatedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If (l_language.LastModifyBy.HasValue) Then
				param = l_language.LastModifyBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)

			If (l_language.LastModifiedOn.HasValue AndAlso l_language.LastModifiedOn.Value <> DateTime.MinValue) Then
				param = l_language.LastModifiedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)


			Try
				If (transaction Is Nothing) Then
					LanguageId = db.ExecuteScalar(dbCommand)
				Else
					LanguageId = db.ExecuteScalar(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Updates a record in the l_Language table
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		Public Shared Function Update(ByVal l_language As l_Language) As Integer

			Return Update(l_language, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Updates a record in the l_Language table using a transaction
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		''' <param name="transaction">Transaction to run the command under</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal transaction As DbTransaction) As Integer

			Return Update(l_language, Nothing, transaction, String.Empty)

		End Function


		''' <summary>
		''' Updates a record in the l_Language table using a connstr
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Update(l_language, Nothing, transaction, connectionStringName)

		End Function


		''' <summary>
		''' Updates a record in the l_Language table using a SQL WHERE clause with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal criteria As String) As Integer
			Return Update(l_language, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Updates a record in the l_Language table using a SQL WHERE clause with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <param name="connectionStringName">ConnectionStringName to run the command under</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(l_language, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' Updates a record in the l_Language table using a SQL WHERE clause with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <param name="transaction">Transaction to run the command under</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(l_language, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' Updates a record in the l_Language table using a SQL WHERE clause
		''' </summary>
		''' <param name="l_language">l_Language to update</param>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <param name="connectionStringName">ConnectionStringName to run the command under</param>
		Public Shared Function Update(ByVal l_language As l_Language, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim stringBuilder As StringBuilder = New StringBuilder
			If (l_language.Name IsNot Nothing) Then
				If (Not String.IsNullOrEmpty(stringBuilder.ToString())) Then
					stringBuilder.Append(", ")
				End If

				stringBuilder.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If (l_language.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(stringBuilder.ToString())) Then
					stringBuilder.Append(", ")
				End If

				stringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If (l_language.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(stringBuilder.ToString())) Then
					stringBuilder.Append(", ")
				End If

				stringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If (l_language.LastModifyBy.HasValue) Then
				If (Not String.IsNullOrEmpty(stringBuilder.ToString())) Then
					stringBuilder.Append(", ")
				End If

				stringBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If (l_language.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(stringBuilder.ToString())) Then
					stringBuilder.Append(", ")
				End If

				stringBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If


			If stringBuilder.Length = 0 Then
				Return 0
			End If

			If (String.IsNullOrEmpty(criteria)) Then
				stringBuilder.AppendFormat("  where  LanguageId = {0}", db.BuildParameterName("LanguageId"))
			Else
				stringBuilder.AppendFormat(" where {0}", criteria)
			End If

			stringBuilder.Insert(0, "update l_Language set ")


			dbCommand = db.GetSqlStringCommand(stringBuilder.ToString())

			If (l_language.Name IsNot Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, l_language.Name)
			End If

			If (l_language.CreatedBy.HasValue) Then
				If (l_language.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, l_language.CreatedBy)
				End If
			End If

			If (l_language.CreatedOn.HasValue) Then
				If (l_language.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, l_language.CreatedOn)
				End If
			End If

			If (l_language.LastModifyBy.HasValue) Then
				If (l_language.LastModifyBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, l_language.LastModifyBy)
				End If
			End If

			If (l_language.LastModifiedOn.HasValue) Then
				If (l_language.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_language.LastModifiedOn)
				End If
			End If


			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Decimal, l_language.LanguageId)
			End If

			Dim ret As Integer
			Try
				If (transaction Is Nothing) Then
					ret = db.ExecuteNonQuery(dbCommand)
				Else
					ret = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return ret

		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId
		''' </summary>
		''' <param name="l_language">l_Language to delete</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal l_language As l_Language) As Integer
			Return Delete(l_language, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId using a transaction
		''' </summary>
		''' <param name="l_language">l_Language to delete</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal l_language As l_Language, ByVal transaction As DbTransaction) As Integer
			Return Delete(l_language, Nothing, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId using a transaction
		''' </summary>
		''' <param name="l_language">l_Language to delete</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal l_language As l_Language, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(l_language, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId using a SQL WHERE clause
		''' </summary>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId using a SQL WHERE clause
		''' </summary>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a l_Language record with an overloaded LanguageId using a SQL WHERE clause with a transaction
		''' </summary>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes a l_Language record using a SQL WHERE clause
		''' </summary>
		''' <param name="l_language">l_Language to delete</param>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <param name="transaction">Transaction to run the command under</param>
		''' <returns>An integer containing the number of rows affected</returns>
		Public Shared Function Delete(ByVal l_language As l_Language, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim stringBuilder As StringBuilder = New StringBuilder
			stringBuilder.AppendFormat("delete from l_Language")


			If (String.IsNullOrEmpty(criteria)) Then
				stringBuilder.AppendFormat(" where LanguageId =  {0}", db.BuildParameterName("LanguageId"))
			Else
				stringBuilder.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(stringBuilder.ToString())

			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Decimal, l_language.LanguageId)
			End If
			Dim ret As Integer
			Try
				If (transaction Is Nothing) Then
					ret = db.ExecuteNonQuery(dbCommand)
				Else
					ret = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return ret
		End Function

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves the l_Language records matching a SQL WHERE clause
		''' </summary>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <returns>A List(Of l_Language) containing all the data</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of l_Language)

			Dim sqlQuery As String = "select * from l_Language"
			If (Not String.IsNullOrEmpty(criteria)) Then
				sqlQuery &= " where " & criteria
			End If
			Dim db As Database

			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves all the records in the l_Language table associated with an overloaded LanguageId
		''' </summary>
		''' <returns>A List(Of l_Language) containing all the data</returns>
		Public Shared Function Retrieve() As List(Of l_Language)

			Return Retrieve(String.Empty, String.Empty)

		End Function

		''' <summary>
		''' Retrieves all the records in the l_Language table associated with an overloaded LanguageId
		''' </summary>
		''' <param name="criteria">A string containing the SQL WHERE filter to execute against the table</param>
		''' <returns>A List(Of l_Language) containing all the data</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of l_Language)

			Return Retrieve(criteria, String.Empty)

		End Function


		''' <summary>
		''' Retrieves a single instance of a l_Language using its primary with an overloaded LanguageId
		''' </summary>
		''' <returns>A l_Language containing the row data</returns>
		Public Shared Function RetrieveByKey(ByVal languageid As Decimal, ByVal connectionStringName As String) As l_Language

			Dim list As List(Of l_Language) = Retrieve(String.Format("LanguageId = {0}", languageid), connectionStringName)

			If list.Count = 0 Then
				Return Nothing
			End If

			Return list(0)

		End Function

		''' <summary>
		''' Retrieves a single instance of a l_Language using its primary key
		''' </summary>
		''' <returns>A l_Language containing the row data</returns>
		Public Shared Function RetrieveByKey(ByVal languageid As Decimal) As l_Language
			Return RetrieveByKey(languageid, String.Empty)
		End Function

#End Region

#Region "Build List"

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of l_Language)
			Dim l_languageList As List(Of l_Language) = New List(Of l_Language)

			Dim l_language As l_Language
			While dataReader.Read()
				l_language = New l_Language()
				If (Not IsDBNull(dataReader("LanguageId"))) Then
					l_language.LanguageId = dataReader("LanguageId")
				End If
				If (Not IsDBNull(dataReader("Name"))) Then
					l_language.Name = dataReader("Name")
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					l_language.CreatedBy = dataReader("CreatedBy")
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					l_language.CreatedOn = dataReader("CreatedOn")
				End If
				If (Not IsDBNull(dataReader("LastModifyBy"))) Then
					l_language.LastModifyBy = dataReader("LastModifyBy")
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					l_language.LastModifiedOn = dataReader("LastModifiedOn")
				End If
				l_languageList.Add(l_language)
			End While

			Return l_languageList
		End Function

#End Region

#Region "To List of Objects"

		''' <summary>
		''' Creates a List(Of l_Language) from a DataTable
		''' </summary>
		''' <param name="dt">DataTable to create the objects from</param>
		''' <returns>List(Of l_Language)</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of l_Language)

			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If
			Dim objectList As List(Of l_Language) = New List(Of l_Language)
			Dim obj As l_Language = New l_Language()

			Dim props As PropertyInfo() = obj.[GetType]().GetProperties()

			For ctr As Integer = 0 To dt.Rows.Count - 1

				Dim dr As DataRow = dt.Rows(ctr)
				obj = New l_Language()

				For Each prp As PropertyInfo In props
					If dr(prp.Name) Is DBNull.Value Then
						prp.SetValue(obj, Nothing, Nothing)
					Else
						prp.SetValue(obj, dr(prp.Name), Nothing)
					End If
				Next
				objectList.Add(obj)
			Next
			obj = Nothing
			props = Nothing

			Return objectList
		End Function

#End Region

#Region "To DataTable"

		''' <summary>
		''' Creates a DataTable from a List(Of l_Language)
		''' </summary>
		''' <param name="l_languageList">List(Of l_Language) to create the DataTable from</param>
		''' <returns>DataTable created from the List(Of l_Language)</returns>
		Public Shared Function ToDataTable(ByVal l_languageList As List(Of l_Language)) As DataTable

			If l_languageList.Count = 0 Then
				Return Nothing
			End If

			Dim dr As DataRow
			Dim props As PropertyInfo() = l_languageList(0).[GetType]().GetProperties()
			Dim dt As DataTable = New DataTable()

			For ctr As Integer = 0 To props.Length - 1
				Dim prp As PropertyInfo = props(ctr)
				If prp.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(prp.Name, Type.[GetType](prp.PropertyType.ToString().Substring(prp.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prp.Name, prp.PropertyType))
				End If
			Next

			For ctr As Integer = 0 To l_languageList.Count - 1
				Dim obj As l_Language = l_languageList(ctr)
				dr = dt.NewRow()
				For Each prp As PropertyInfo In props
					If prp.GetValue(obj, Nothing) Is Nothing Then
						dr(prp.Name) = DBNull.Value
					Else
						dr(prp.Name) = prp.GetValue(obj, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			props = Nothing

			Return dt
		End Function

#End Region

	End Class
End Namespace
