Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is Data Access Class for the table 'b_CustomizedReports'
	''' </summary>
	Public Class b_CustomizedReportsDalc

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports)
			Dim CustomizedReportId As Integer = Nothing
			Insert(b_customizedreports, Nothing, String.Empty, CustomizedReportId)
		End Sub
		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal connectionStringName As String)
			Dim CustomizedReportId As Integer = Nothing
			Insert(b_customizedreports, Nothing, connectionStringName, CustomizedReportId)
		End Sub

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="CustomizedReportId">Auto generated CustomizedReportId.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByRef CustomizedReportId As Integer)
			Insert(b_customizedreports, Nothing, String.Empty, CustomizedReportId)
		End Sub

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="CustomizedReportId">Auto generated CustomizedReportId.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal connectionStringName As String, ByRef CustomizedReportId As Integer)
			Insert(b_customizedreports, Nothing, connectionStringName, CustomizedReportId)
		End Sub

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="CustomizedReportId">Auto generated CustomizedReportId.</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction, ByRef CustomizedReportId As Integer)
			Insert(b_customizedreports, transaction, String.Empty, CustomizedReportId)
		End Sub

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim CustomizedReportId As Integer = Nothing
			Insert(b_customizedreports, transaction, connectionStringName, CustomizedReportId)
		End Sub
		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction)
			Dim CustomizedReportId As Integer = Nothing
			Insert(b_customizedreports, transaction, String.Empty, CustomizedReportId)
		End Sub

		''' <summary>
		''' Inserts a record into the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		''' <param name="connectionStringName">Specifies ConnectionStringName to execute  Sql Statement.</param>
		''' <param name="CustomizedReportId">Auto generated CustomizedReportId.</param>
		Public Shared Sub Insert(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustomizedReportId As Integer)
			' Create an instance of Databse class.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			' Create the SqlCommand object from the SQL INSERT Statement.
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into b_CustomizedReports(")
			sqlCommand.Append("[ReportTitle], [ReportNo], [CommandType], [CommandText], [ReportPath]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("ReportTitle"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ReportNo"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CommandType"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CommandText"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ReportPath"))
			sqlCommand.Append(")")

			sqlCommand.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			Dim value As Object
			If Not b_customizedreports.ReportTitle Is Nothing Then
				value = b_customizedreports.ReportTitle
			Else
				value = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ReportTitle"), DbType.String, value)

			If Not b_customizedreports.ReportNo Is Nothing Then
				value = b_customizedreports.ReportNo
			Else
				value = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ReportNo"), DbType.String, value)

			If b_customizedreports.CommandType.HasValue Then
				value = b_customizedreports.CommandType
			Else
				value = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CommandType"), DbType.Int32, value)

			If Not b_customizedreports.CommandText Is Nothing Then
				value = b_customizedreports.CommandText
			Else
				value = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CommandText"), DbType.String, value)

			If Not b_customizedreports.ReportPath Is Nothing Then
				value = b_customizedreports.ReportPath
			Else
				value = System.DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ReportPath"), DbType.String, value)

			' Execute the query and set CustomizedReportId with the newly generated identity.
			Try
				If transaction Is Nothing Then
					CustomizedReportId = CInt(db.ExecuteScalar(dbCommand))
				Else
					CustomizedReportId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports) As Integer
			Return Update(b_customizedreports, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction) As Integer
			Return Update(b_customizedreports, Nothing, transaction)
		End Function

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param> 
		''' <param name="connectionStringName">Specifies connection String Name to execute sql statement.</param> 
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(b_customizedreports, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports, ByVal criteria As String) As Integer
			Return Update(b_customizedreports, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(b_customizedreports, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Function Update(ByVal b_customizedreports As b_CustomizedReports, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(b_customizedreports, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the b_CustomizedReports table.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param> 
		''' <param name="connectionStringName">Specifies connection String Name to execute sql statement.</param> 
		Public Shared Function Update(ByVal b_customizedreports As B_CustomizedReports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' create a Database object
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' Create the SQL UPDATE statement.
			Dim sqlCommand As New StringBuilder()
			If Not b_customizedreports.ReportTitle Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ReportTitle = {0}", db.BuildParameterName("ReportTitle"))
			End If
			If Not b_customizedreports.ReportNo Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ReportNo = {0}", db.BuildParameterName("ReportNo"))
			End If
			If b_customizedreports.CommandType.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CommandType = {0}", db.BuildParameterName("CommandType"))
			End If
			If Not b_customizedreports.CommandText Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CommandText = {0}", db.BuildParameterName("CommandText"))
			End If
			If Not b_customizedreports.ReportPath Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ReportPath = {0}", db.BuildParameterName("ReportPath"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand.Insert(0, "update b_CustomizedReports set ")

			' Retrieve the SQL Command from SQL statement.
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If Not b_customizedreports.ReportTitle Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportTitle"), DbType.String, b_customizedreports.ReportTitle)
			End If

			If Not b_customizedreports.ReportNo Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportNo"), DbType.String, b_customizedreports.ReportNo)
			End If

			If b_customizedreports.CommandType.HasValue Then
				If b_customizedreports.CommandType.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CommandType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CommandType"), DbType.Int32, b_customizedreports.CommandType)
				End If
			End If

			If Not b_customizedreports.CommandText Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CommandText"), DbType.String, b_customizedreports.CommandText)
			End If

			If Not b_customizedreports.ReportPath Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportPath"), DbType.String, b_customizedreports.ReportPath)
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreports.CustomizedReportId)
			End If

			' Execute the query after assign value to CustomizedReports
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
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Deletes a record from the b_CustomizedReports table by a composite primary key.
		'''
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		Public Shared Function Delete(ByVal b_customizedreports As b_CustomizedReports) As Integer
			Return Delete(b_customizedreports, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_CustomizedReports table by a composite primary key.
		'''
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Function Delete(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction) As Integer
			Return Delete(b_customizedreports, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Deletes a record from the b_CustomizedReports table by a composite primary key.
		'''
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		''' <param name="connectionStringName">Specifies connection String Name to execute sql statement.</param>
		Public Shared Function Delete(ByVal b_customizedreports As b_CustomizedReports, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(b_customizedreports, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the b_CustomizedReports table that match the criteria.
		''' </summary>
		''' <param name="criteria">Filter expression for the where clause.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the b_CustomizedReports table that match the criteria.
		''' </summary>
		''' <param name="criteria">Filter expression for the where clause.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the b_CustomizedReports table that match the criteria.
		''' </summary>
		''' <param name="criteria">Filter expression for the where clause.</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the b_CustomizedReports table by a composite primary key.
		''' </summary>
		''' <param name="b_customizedreports">Entity instance</param>
		''' <param name="transaction">Specifies transaction to execute the sql statement.</param>
		''' <param name="connectionStringName">Specifies connection String Name to execute sql statement.</param>
		Public Shared Function Delete(ByVal b_customizedreports As b_CustomizedReports, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create a Database object.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' Create the Sql Delete statment.
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from b_CustomizedReports")

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where CustomizedReportId =  {0}", db.BuildParameterName("CustomizedReportId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			' Retrieve the SQL Command from SQL statement.
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreports.CustomizedReportId)
			End If

			Dim returnValue As Integer

			Try
				If transaction Is Nothing Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return returnValue
		End Function

		''' <summary>
		''' Retrieves records from the b_CustomizedReports table.
		''' </summary>
		''' <param name="criteria">Filter expression for the where clause.</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of B_CustomizedReports)
			Dim sql As String
			sql = "select * from b_CustomizedReports"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If

			'create instance of Database class.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing

			Try
				dataReader = db.ExecuteReader(CommandType.Text, sql)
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
		''' Retrieves all records from the b_CustomizedReports table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of B_CustomizedReports)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the b_CustomizedReports table.
		''' </summary>
		''' <param name="criteria">Filter expression for the where clause.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of B_CustomizedReports)
			Return Retrieve(criteria, String.Empty)
		End Function


		''' <summary>
		''' Retrieves a single row from the b_CustomizedReports table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal customizedreportid As Integer, ByVal connectionStringName As String) As b_CustomizedReports
			Dim q = b_CustomizedReportsDalc.Retrieve(String.Format("CustomizedReportId = {0}", customizedreportid), connectionStringName)
			If q.Count = 0 Then
				Return Nothing
			Else
				Return q(0)
			End If
		End Function
		''' <summary>
		''' Retrieves a single row from the b_CustomizedReports table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal customizedreportid As Integer) As b_CustomizedReports
			Return RetrieveByKey(customizedreportid, String.Empty)
		End Function

		''' <summary>
		''' Builds a B_CustomizedReports object from the given DbDataReader.
		'''
		''' </summary>
		''' <param name="dataReader">DbDataReader containig the b_CustomizedReports object.</param>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of B_CustomizedReports)
			Dim list As New List(Of B_CustomizedReports)()
			While dataReader.Read()
				Dim b_customizedreports As New B_CustomizedReports()
				If Not IsDBNull(dataReader("CustomizedReportId")) Then
					b_customizedreports.CustomizedReportId = CInt(dataReader("CustomizedReportId"))
				End If
				If Not IsDBNull(dataReader("ReportTitle")) Then
					b_customizedreports.ReportTitle = CStr(dataReader("ReportTitle"))
				End If
				If Not IsDBNull(dataReader("ReportNo")) Then
					b_customizedreports.ReportNo = CStr(dataReader("ReportNo"))
				End If
				If Not IsDBNull(dataReader("CommandType")) Then
					b_customizedreports.CommandType = CInt(dataReader("CommandType"))
				End If
				If Not IsDBNull(dataReader("CommandText")) Then
					b_customizedreports.CommandText = CStr(dataReader("CommandText"))
				End If
				If Not IsDBNull(dataReader("ReportPath")) Then
					b_customizedreports.ReportPath = CStr(dataReader("ReportPath"))
				End If
				list.Add(b_customizedreports)
			End While
			Return list
		End Function

		''' <summary>
		''' Returns List of Objects from DataTable. we need to ensure that DataTable returned from stored procedure should be exactly
		''' as Model class public proerties and their datatypes. 
		''' </summary>
		''' <param name="dt">DataTable to convert.</param>
		''' <returns>List of Objects</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of B_CustomizedReports)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim objectList = New List(Of B_CustomizedReports)()
			Dim obj = New B_CustomizedReports()

			Dim proparray() = obj.[GetType]().GetProperties()
			Dim dr As DataRow

			Dim i As Integer = 0
			Do While i < dt.Rows.Count
				dr = dt.Rows(i)
				obj = New B_CustomizedReports()

				Dim j = 0
				Do While j < proparray.Length
					Dim pi As System.Reflection.PropertyInfo = proparray(j)

					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(obj, Nothing, Nothing)
					Else
						pi.SetValue(obj, dr(pi.Name), Nothing)
					End If
					j += 1
				Loop

				objectList.Add(obj)
				i += 1
			Loop

			obj = Nothing
			proparray = Nothing

			Return objectList

		End Function

		Public Shared Function ToDataTable(ByVal b_customizedreportsList As List(Of B_CustomizedReports)) As DataTable
			If b_customizedreportsList.Count = 0 Then
				Return Nothing
			End If

			Dim properties() = b_customizedreportsList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()

			Dim i = 0

			Do While i < properties.Length
				Dim propInfo As System.Reflection.PropertyInfo = properties(i)

				If propInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propInfo.Name, Type.GetType(propInfo.PropertyType.ToString().Substring(propInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
				End If
				i += 1
			Loop

			Dim dr As DataRow
			i = 0

			Do While i < b_customizedreportsList.Count
				Dim b_customizedreports As B_CustomizedReports = b_customizedreportsList(i)
				dr = dt.NewRow()
				For Each propInfo In properties
					If propInfo.GetValue(b_customizedreports, Nothing) Is Nothing Then
						dr(propInfo.Name) = DBNull.Value
					Else
						dr(propInfo.Name) = propInfo.GetValue(b_customizedreports, Nothing)
					End If
				Next
				dt.Rows.Add(dr)

				i += 1
			Loop

			dr = Nothing
			properties = Nothing
			Return dt

		End Function
	End Class
End Namespace
