#Region "Namespaces"
Imports System
Imports System.Collections.Generic
Imports System.Text

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Reflection
#End Region

Namespace DataAccessLayer

Public Class g_LGADalc
#Region "Insert Method"

	''' <summary>
	''' Inserts a record into the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA)
		Insert(g_lga, Nothing, String.Empty, 0)
	End Sub

	''' <summary>
	''' Inserts a record into the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal connectionStringName As String)
		Insert(g_lga, Nothing, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Inserts a record into the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="LGAId">The created LGAId</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByRef LGAId As Integer)
		Insert(g_lga, Nothing, String.Empty, LGAId)
	End Sub

	''' <summary>
	''' Inserts a record into the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="LGAId">The created LGAId</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal connectionStringName As String, ByRef LGAId As Integer)
		Insert(g_lga, Nothing, connectionStringName, LGAId)
	End Sub

	''' <summary>
	''' Inserts a record into the g_LGA table. The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="transaction">Transaction object to use</param>
	''' <param name="LGAId">The created LGAId</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction, ByRef LGAId As Integer)
		Insert(g_lga, transaction, String.Empty, LGAId)
	End Sub

	''' <summary>
	''' Inserts an object into table g_LGA  The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(g_lga, transaction, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Inserts an object into table g_LGA  The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction)
		Insert(g_lga, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' Inserts a record into the g_LGA table. The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to insert</param>
	''' <param name="transaction">Transaction object to use</param>
	''' <param name="LGAId">The created LGAId</param>
	Public Overloads Shared Sub Insert(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LGAId As Integer)
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCmd As String
		Dim sb As New StringBuilder()
		Dim fieldValue As Object

		sb.Append("insert into g_LGA(")

		sb.Append("[StateId], [LGAName], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sb.Append(") values( ")

		sb.AppendFormat("{0}", db.BuildParameterName("StateId"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LGAName"))
		sb.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sb.Append(")")
		sb.Append(" select scope_identity()")

		sqlCmd = sb.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCmd)

		fieldValue = If(g_lga.StateId IsNot Nothing, g_lga.StateId, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, fieldValue)


		fieldValue = If(g_lga.LGAName IsNot Nothing, g_lga.LGAName, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("LGAName"), DbType.String, fieldValue)


		fieldValue = If(g_lga.Remarks IsNot Nothing, g_lga.Remarks, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, fieldValue)


		fieldValue = If(g_lga.CreatedBy IsNot Nothing, g_lga.CreatedBy, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, fieldValue)


		fieldValue = If(g_lga.CreatedOn IsNot Nothing AndAlso g_lga.CreatedOn.Value <> DateTime.MinValue, g_lga.CreatedOn, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, fieldValue)


		fieldValue = If(g_lga.LastModifiedBy IsNot Nothing, g_lga.LastModifiedBy, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, fieldValue)


		fieldValue = If(g_lga.LastModifiedOn IsNot Nothing AndAlso g_lga.LastModifiedOn.Value <> DateTime.MinValue, g_lga.LastModifiedOn, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, fieldValue)

		Try
			If transaction Is Nothing Then
				LGAId = CInt(db.ExecuteScalar(dbCommand))
			Else
				LGAId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
		End Try

	End Sub
#End Region

#Region "Update Method"

	''' <summary>
	''' Updates a record in the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA) As Integer
		Dim rowsAffected As Integer = Update(g_lga, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the g_LGA table. The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(g_lga, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the g_LGA table. The object is transaction-aware, i.e., uses a database transaction sent as an argument.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(g_lga, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = Update(g_lga, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(g_lga, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	''' <param name="criteria">criteria to update</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(g_lga, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function


	''' <summary>
	''' Updates a record in the g_LGA table.
	''' </summary>
	''' <param name="g_lga">g_LGA to Update</param>
	''' <param name="criteria">criteria to update</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Update(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim database As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlCmd As String
		Dim sb As New StringBuilder()


		If g_lga.StateId Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("StateId = {0}", database.BuildParameterName("StateId"))
		End If

		If g_lga.LGAName Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("LGAName = {0}", database.BuildParameterName("LGAName"))
		End If

		If g_lga.Remarks Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
		End If

		If g_lga.CreatedBy Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
		End If

		If g_lga.CreatedOn Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
		End If

		If g_lga.LastModifiedBy Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
		End If

		If g_lga.LastModifiedOn Is Nothing = False Then
			If String.IsNullOrEmpty(sb.ToString()) = False Then
				sb.Append(", ")
			End If
			sb.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
		End If

		If sb.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat("  where  LGAId = {0}", database.BuildParameterName("LGAId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If
		sb.Insert(0, "update g_LGA set ")
		sqlCmd = sb.ToString()
		dbCommand = database.GetSqlStringCommand(sqlCmd)


		If g_lga.StateId Is Nothing = False Then
			If g_lga.StateId.Value = Integer.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("StateId"), DbType.Int32, System.DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("StateId"), DbType.Int32, g_lga.StateId)
			End If
		End If

		If g_lga.LGAName Is Nothing = False Then
			database.AddInParameter(dbCommand, database.BuildParameterName("LGAName"), DbType.String, g_lga.LGAName)
		End If

		If g_lga.Remarks Is Nothing = False Then
			database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, g_lga.Remarks)
		End If

		If g_lga.CreatedBy Is Nothing = False Then
			If g_lga.CreatedBy.Value = Integer.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, g_lga.CreatedBy)
			End If
		End If

		If g_lga.CreatedOn Is Nothing = False Then
			If g_lga.CreatedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_lga.CreatedOn)
			End If
		End If

		If g_lga.LastModifiedBy Is Nothing = False Then
			If g_lga.LastModifiedBy.Value = Integer.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, g_lga.LastModifiedBy)
			End If
		End If

		If g_lga.LastModifiedOn Is Nothing = False Then
			If g_lga.LastModifiedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_lga.LastModifiedOn)
			End If
		End If


		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("LGAId"), DbType.Int32, g_lga.LGAId)
		End If


		Try

			If transaction Is Nothing Then
				Return database.ExecuteNonQuery(dbCommand)
			Else
				Return database.ExecuteNonQuery(dbCommand, transaction)
			End If


		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
		End Try

	End Function

#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deletes a record from the g_LGA table by primary key.
	''' </summary>
	''' <param name="g_lga">g_LGA to Delete</param>
	Public Overloads Shared Function Delete(ByVal g_lga As Pelravia.Bank.Model.g_LGA) As Integer
		Dim rowsAffected As Integer = Delete(g_lga, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the g_LGA table by primary key.
	''' </summary>
	''' <param name="g_lga">g_LGA to Delete</param>
	Public Overloads Shared Function Delete(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(g_lga, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the g_LGA table by primary key.
	''' </summary>
	''' <param name="g_lga">g_LGA to Delete</param>
	Public Overloads Shared Function Delete(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(g_lga, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes the records from the g_LGA table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes the records from the g_LGA table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes the records from the g_LGA table that match the criteria.
	''' </summary>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function


	''' <summary>
	''' Deletes a record from the g_LGA table by primary key, or the records that match the criteria.
	''' </summary>
	''' <param name="g_lga">g_LGA to Delete</param>
	''' <param name="transaction">Transaction object to use</param>
	Public Overloads Shared Function Delete(ByVal g_lga As Pelravia.Bank.Model.g_LGA, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim database As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCmd As String
		Dim sb As New StringBuilder()

		sb.AppendFormat("delete from g_LGA")

		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat(" where LGAId =  {0}", database.BuildParameterName("LGAId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If
		sqlCmd = sb.ToString()
		dbCommand = database.GetSqlStringCommand(sqlCmd)

		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("LGAId"), DbType.Int32, g_lga.LGAId)
		End If

		Try
			If transaction Is Nothing Then
				Return database.ExecuteNonQuery(dbCommand)
			Else
				Return database.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
		End Try
	End Function

#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Retrieves the records from the g_LGA table that match the criteria
	''' </summary>
	''' <returns>returns a collection of g_LGA</returns>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.g_LGA)

		Dim database As Database
		Dim sqlCmd As String = "select * from g_LGA"

		If String.IsNullOrEmpty(criteria) = False Then
			sqlCmd = sqlCmd & " where " & criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader Is Nothing = False AndAlso dataReader.IsClosed = False Then dataReader.Close()
		End Try
	End Function

	''' <summary>
	''' Retrieves all records from the g_LGA table
	''' </summary>
	''' <returns>returns a collection of g_LGA</returns>
	Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.g_LGA)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves the records from the g_LGA table that match the criteria
	''' </summary>
	''' <returns>returns a collection of g_LGA</returns>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.g_LGA)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a single record from the g_LGA table by primary key
	''' </summary>
	''' <returns>returns an object</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal lgaid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_LGA
		Dim g_lgaList As List(Of Pelravia.Bank.Model.g_LGA) = Retrieve(String.Format("LGAId = {0}", lgaid), connectionStringName)
		If g_lgaList.Count = 0 Then
			Return Nothing
		Else
			Return g_lgaList(0)
		End If
	End Function

	''' <summary>
	''' Retrieves a single record from the g_LGA table by primary key
	''' </summary>
	''' <returns>returns an object</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal lgaid As Int32) As Pelravia.Bank.Model.g_LGA
		Return RetrieveByKey(lgaid, String.Empty)
	End Function

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.g_LGA)
		Dim g_lgaList As New List(Of Pelravia.Bank.Model.g_LGA)
		Dim g_lga As Pelravia.Bank.Model.g_LGA
		While dataReader.Read()
			g_lga = New Pelravia.Bank.Model.g_LGA()

			If Not IsDBNull(dataReader("LGAId")) Then g_lga.LGAId = CInt(dataReader("LGAId"))

			If Not IsDBNull(dataReader("StateId")) Then g_lga.StateId = CInt(dataReader("StateId"))

			If Not IsDBNull(dataReader("LGAName")) Then g_lga.LGAName = CStr(dataReader("LGAName"))

			If Not IsDBNull(dataReader("Remarks")) Then g_lga.Remarks = CStr(dataReader("Remarks"))

			If Not IsDBNull(dataReader("CreatedBy")) Then g_lga.CreatedBy = CInt(dataReader("CreatedBy"))

			If Not IsDBNull(dataReader("CreatedOn")) Then g_lga.CreatedOn = CDate(dataReader("CreatedOn"))

			If Not IsDBNull(dataReader("LastModifiedBy")) Then g_lga.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

			If Not IsDBNull(dataReader("LastModifiedOn")) Then g_lga.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

			g_lgaList.Add(g_lga)
		End While

		Return g_lgaList
	End Function


	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.g_LGA)
		If dt.Rows.Count() = 0 Then
			Return Nothing
		End If

		Dim g_lgaList As New List(Of Pelravia.Bank.Model.g_LGA)
		Dim g_lga As New Pelravia.Bank.Model.g_LGA
		Dim dr As DataRow
		Dim prop As PropertyInfo()

		prop = g_lga.GetType().GetProperties()

		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			g_lga = New Pelravia.Bank.Model.g_LGA()

			For Each fld In prop
				If dr(fld.Name) Is DBNull.Value Then
					fld.SetValue(g_lga, Nothing, Nothing)
				Else
					fld.SetValue(g_lga, dr(fld.Name), Nothing)
				End If
			Next
			g_lgaList.Add(g_lga)
		Next

		g_lga = Nothing
		prop = Nothing

		Return g_lgaList
	End Function

	Public Shared Function ToDataTable(ByVal g_lgaList As List(Of Pelravia.Bank.Model.g_LGA)) As DataTable
		If g_lgaList.Count() = 0 Then
			Return Nothing
		End If

		Dim prop As PropertyInfo() = g_lgaList(0).GetType().GetProperties()
		Dim dt As New DataTable()

		For i As Integer = 0 To prop.Length - 1
			Dim pt As PropertyInfo = prop(i)
			If pt.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pt.Name, System.Type.GetType(pt.PropertyType.ToString().Substring(pt.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pt.Name, pt.PropertyType))
			End If
		Next

		Dim dr As DataRow
		Dim g_lga As Pelravia.Bank.Model.g_LGA
		For i As Integer = 0 To g_lgaList.Count - 1
			g_lga = g_lgaList(i)
			dr = dt.NewRow()

			For j As Integer = 0 To prop.Length - 1
				Dim pt As PropertyInfo = prop(j)
				If pt.GetValue(g_lga, Nothing) Is Nothing Then
					dr(pt.Name) = DBNull.Value
				Else
					dr(pt.Name) = pt.GetValue(g_lga, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		prop = Nothing

		Return dt
	End Function

#End Region



End Class
End Namespace
