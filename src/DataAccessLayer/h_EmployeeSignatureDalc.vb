Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	Public Class h_EmployeeSignatureDalc
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Dim EmployeeSignatureId As Integer = 0
			Insert(h_employeesignature, Nothing, String.Empty, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, connectionStringName As String)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Dim EmployeeSignatureId As Integer = 0
			Insert(h_employeesignature, Nothing, connectionStringName, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, ByRef EmployeeSignatureId As Integer)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Insert(h_employeesignature, Nothing, String.Empty, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, ByVal connectionStringName As String, ByRef EmployeeSignatureId As Integer)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Insert(h_employeesignature, Nothing, connectionStringName, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction, ByRef EmployeeSignatureId As Integer)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Insert(h_employeesignature, transaction, String.Empty, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Dim EmployeeSignatureId As Integer = 0
			Insert(h_employeesignature, transaction, connectionStringName, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction)
			' Execute the Insert method and indicate the output parameter, EmployeeSignatureId will be assigned to the Id variable.
			Dim EmployeeSignatureId As Integer = 0
			Insert(h_employeesignature, transaction, String.Empty, EmployeeSignatureId)
		End Sub
		''' <summary>
		''' Inserts a record into the h_EmployeeSignature table.
		''' </summary>
		Public Shared Sub Insert(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef EmployeeSignatureId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into h_EmployeeSignature(")

			sqlCommand.Append("[EmployeeId], [signatureFile], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("signatureFile"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			Dim paramValue As Object

			If h_employeesignature.EmployeeId Is Nothing Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.EmployeeId
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)

			If h_employeesignature.signatureFile Is Nothing Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.signatureFile
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("signatureFile"), DbType.Binary, paramValue)

			If h_employeesignature.CreatedBy Is Nothing Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.CreatedBy
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If h_employeesignature.CreatedOn Is Nothing OrElse h_employeesignature.CreatedOn.Value = DateTime.MinValue Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.CreatedOn
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If h_employeesignature.LastModifiedBy Is Nothing Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.LastModifiedBy
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If h_employeesignature.LastModifiedOn Is Nothing OrElse h_employeesignature.LastModifiedOn.Value = DateTime.MinValue Then
				paramValue = DBNull.Value
			Else
				paramValue = h_employeesignature.LastModifiedOn
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try
				If transaction Is Nothing Then
					EmployeeSignatureId = CInt(db.ExecuteScalar(dbCommand))
				Else
					EmployeeSignatureId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception

				Throw ex

			Finally
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature) As Integer
			Return Update(h_employeesignature, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(h_employeesignature, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Return Update(h_employeesignature, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, criteria As String) As Integer
			Return Update(h_employeesignature, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(h_employeesignature, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(h_employeesignature, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Update(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()
			' Create the SqlCommand
			If h_employeesignature.EmployeeId Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
			End If
			If h_employeesignature.signatureFile Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("signatureFile = {0}", db.BuildParameterName("signatureFile"))
			End If
			If h_employeesignature.CreatedBy Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If h_employeesignature.CreatedOn Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If h_employeesignature.LastModifiedBy Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If h_employeesignature.LastModifiedOn Is Nothing = False Then
				If String.IsNullOrEmpty(sqlCommand.ToString()) = False Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' if the where clause parameter is not specified then
			'  by default update based on primary key(s)
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  EmployeeSignatureId = {0}", db.BuildParameterName("EmployeeSignatureId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand.Insert(0, "update h_EmployeeSignature set ")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If h_employeesignature.EmployeeId Is Nothing = False Then
				If h_employeesignature.EmployeeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_employeesignature.EmployeeId)
				End If
			End If
			If h_employeesignature.signatureFile Is Nothing = False Then
				db.AddInParameter(dbCommand, db.BuildParameterName("signatureFile"), DbType.Binary, h_employeesignature.signatureFile)
			End If
			If h_employeesignature.CreatedBy Is Nothing = False Then
				If h_employeesignature.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_employeesignature.CreatedBy)
				End If
			End If
			If h_employeesignature.CreatedOn Is Nothing = False Then
				If h_employeesignature.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_employeesignature.CreatedOn)
				End If
			End If
			If h_employeesignature.LastModifiedBy Is Nothing = False Then
				If h_employeesignature.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_employeesignature.LastModifiedBy)
				End If
			End If
			If h_employeesignature.LastModifiedOn Is Nothing = False Then
				If h_employeesignature.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_employeesignature.LastModifiedOn)
				End If
			End If
			' if the where clause parameters not specified then
			'  by default update based on primary key(s)
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeSignatureId"), DbType.Int32, h_employeesignature.EmployeeSignatureId)
			End If

			Try
				If transaction Is Nothing Then
					' Execute the query through the database
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception

				Throw ex

			Finally
				' Close connection if transaction is null
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		''' <summary>
		''' Deletes a record from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature) As Integer
			Return Delete(h_employeesignature, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Deletes a record from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(h_employeesignature, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Deletes a record from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Return Delete(h_employeesignature, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Deletes records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Deletes records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' Deletes records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' Deletes records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Delete(h_employeesignature As Pelravia.Bank.Model.h_EmployeeSignature, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			' Create a new Database
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from h_EmployeeSignature")
			' if the where clause parameter is not specified then
			'  by default delete by primary key(s)
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where EmployeeSignatureId =  {0}", db.BuildParameterName("EmployeeSignatureId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			' if the where clause parameter is not specified then
			'  by default delete by primary key(s)
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeSignatureId"), DbType.Int32, h_employeesignature.EmployeeSignatureId)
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
				' Close connection if transaction is null
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		''' <summary>
		''' Selects records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim sqlQuery As String = "select * from h_EmployeeSignature"
			If String.IsNullOrEmpty(criteria) = False Then
				sqlQuery += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim list As List(Of Pelravia.Bank.Model.h_EmployeeSignature)

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				list = BuildList(dataReader)
				Return CType(list, List(Of Pelravia.Bank.Model.h_EmployeeSignature))
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try
		End Function
		''' <summary>
		''' Selects all records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim list As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			list = Retrieve(String.Empty, String.Empty)
			Return list
		End Function
		''' <summary>
		''' Selects records from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim list As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			list = Retrieve(criteria, String.Empty)
			Return list
		End Function
		''' <summary>
		''' Selects a single record from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal employeesignatureid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.h_EmployeeSignature
			Dim list As List(Of Pelravia.Bank.Model.h_EmployeeSignature) = Retrieve(String.Format("EmployeeSignatureId = {0}", employeesignatureid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			End If
			Return list(0)
		End Function
		''' <summary>
		''' Selects a single record from the h_EmployeeSignature table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal employeesignatureid As Integer) As Pelravia.Bank.Model.h_EmployeeSignature
			Return RetrieveByKey(employeesignatureid, String.Empty)
		End Function
		''' <summary>
		''' Creates a list of h_EmployeeSignature objects from a DbDataReader.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim collection As New List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim obj As Pelravia.Bank.Model.h_EmployeeSignature

			Do While dataReader.Read()
				obj = New Pelravia.Bank.Model.h_EmployeeSignature
				If IsDBNull(dataReader("EmployeeSignatureId")) = False Then
					obj.EmployeeSignatureId = CType(dataReader("EmployeeSignatureId"), Integer)
				End If
				If IsDBNull(dataReader("EmployeeId")) = False Then
					obj.EmployeeId = CType(dataReader("EmployeeId"), Integer)
				End If
				If IsDBNull(dataReader("signatureFile")) = False Then
					obj.signatureFile = CType(dataReader("signatureFile"), Byte())
				End If
				If IsDBNull(dataReader("CreatedBy")) = False Then
					obj.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If IsDBNull(dataReader("CreatedOn")) = False Then
					obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If IsDBNull(dataReader("LastModifiedBy")) = False Then
					obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If IsDBNull(dataReader("LastModifiedOn")) = False Then
					obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				collection.Add(obj)
			Loop

			Return collection
		End Function
		''' <summary>
		''' Converts the DataTable to List.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim collection As New List(Of Pelravia.Bank.Model.h_EmployeeSignature)
			Dim rowDataTableBase As DataRow
			Dim obj As New Pelravia.Bank.Model.h_EmployeeSignature
			Dim pInfoIModelObjects As System.Reflection.PropertyInfo() = obj.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				rowDataTableBase = dt.Rows(i)
				obj = New Pelravia.Bank.Model.h_EmployeeSignature
				For Each pInfo As Reflection.PropertyInfo In pInfoIModelObjects
					If rowDataTableBase(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(obj, Nothing, Nothing)
					Else
						pInfo.SetValue(obj, rowDataTableBase(pInfo.Name), Nothing)
					End If
				Next
				collection.Add(obj)
			Next
			obj = Nothing
			pInfoIModelObjects = Nothing
			Return collection
		End Function
		''' <summary>
		''' Converts the List to DataTable.
		''' </summary>
		Public Shared Function ToDataTable(h_employeesignatureList As List(Of Pelravia.Bank.Model.h_EmployeeSignature)) As DataTable
			If h_employeesignatureList.Count = 0 Then
				Return Nothing
			End If
			Dim pInfoIModelObjects As System.Reflection.PropertyInfo() = h_employeesignatureList.Item(0).GetType().GetProperties()

			Dim rowDataTableBase As DataRow
			Dim objModelBase As Pelravia.Bank.Model.h_EmployeeSignature
			Dim dataTableBase As New DataTable
			For j As Integer = 0 To pInfoIModelObjects.Length - 1
				Dim pInfo As Reflection.PropertyInfo = pInfoIModelObjects(j)
				If pInfo.PropertyType.IsGenericType = True Then
					dataTableBase.Columns.Add(New System.Data.DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTableBase.Columns.Add(New System.Data.DataColumn(pInfo.Name, pInfo.PropertyType))
				End If
			Next

			For i As Integer = 0 To h_employeesignatureList.Count - 1
				objModelBase = h_employeesignatureList(i)
				rowDataTableBase = dataTableBase.NewRow()
				For Each pInfoChild As Reflection.PropertyInfo In pInfoIModelObjects
					If pInfoChild.GetValue(objModelBase, Nothing) Is Nothing Then
						rowDataTableBase.Item(pInfoChild.Name) = DBNull.Value
					Else
						rowDataTableBase.Item(pInfoChild.Name) = pInfoChild.GetValue(objModelBase, Nothing)
					End If
				Next
				dataTableBase.Rows.Add(rowDataTableBase)
			Next

			rowDataTableBase = Nothing
			pInfoIModelObjects = Nothing
			Return dataTableBase
		End Function

	End Class
End Namespace
