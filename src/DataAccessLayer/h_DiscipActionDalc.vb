Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' This class is used to perfrom various CRUD operation on table "h_DiscipAction".
''' </summary>
Public Class h_DiscipActionDalc

#Region "Public methods."

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction)

		Dim DiscipActionId As Integer = 0
		Insert(h_discipaction, Nothing, String.Empty, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal connectionStringName As String)

		Dim DiscipActionId As Integer = 0
		Insert(h_discipaction, Nothing, connectionStringName, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="DiscipActionId">DiscipActionId of inserted record.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByRef DiscipActionId As Integer)

		Insert(h_discipaction, Nothing, String.Empty, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	''' <param name="DiscipActionId">DiscipActionId of inserted record.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal connectionStringName As String, ByRef DiscipActionId As Integer)

		Insert(h_discipaction, Nothing, connectionStringName, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="DiscipActionId">DiscipActionId of inserted record.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction, ByRef DiscipActionId As Integer)

		Insert(h_discipaction, transaction, String.Empty, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim DiscipActionId As Integer = 0
		Insert(h_discipaction, transaction, connectionStringName, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction)

		Dim DiscipActionId As Integer = 0
		Insert(h_discipaction, transaction, String.Empty, DiscipActionId)

	End Sub

	''' <summary>
	''' Enters a record into the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be insert.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	''' <param name="DiscipActionId">DiscipActionId of inserted record.</param>
	Public Shared Sub Insert(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DiscipActionId As Integer)

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim dbParamValue As Object

		Dim sqlClause As New StringBuilder()

		sqlClause.Append("insert into h_DiscipAction(")
		sqlClause.Append("[Name], [CreatedBy], [CreatedOn], [LastModfiedBy], [LastModifiedOn]")
		sqlClause.Append(") values( ")
		sqlClause.AppendFormat("{0}", database.BuildParameterName("Name"))
		sqlClause.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
		sqlClause.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
		sqlClause.AppendFormat(", {0}", database.BuildParameterName("LastModfiedBy"))
		sqlClause.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
		sqlClause.Append(")")
		sqlClause.Append(" select scope_identity()")

		dbCommand = database.GetSqlStringCommand(sqlClause.ToString())

		If h_discipaction.Name IsNot Nothing Then
			dbParamValue = h_discipaction.Name
		Else
			dbParamValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, dbParamValue)

		If h_discipaction.CreatedBy.HasValue Then
			dbParamValue = h_discipaction.CreatedBy
		Else
			dbParamValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, dbParamValue)

		If h_discipaction.CreatedOn.HasValue AndAlso h_discipaction.CreatedOn.Value <> DateTime.MinValue Then
			dbParamValue = h_discipaction.CreatedOn
		Else
			dbParamValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamValue)

		If h_discipaction.LastModfiedBy.HasValue Then
			dbParamValue = h_discipaction.LastModfiedBy
		Else
			dbParamValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModfiedBy"), DbType.Int32, dbParamValue)

		If h_discipaction.LastModifiedOn.HasValue AndAlso h_discipaction.LastModifiedOn.Value <> DateTime.MinValue Then
			dbParamValue = h_discipaction.LastModifiedOn
		Else
			dbParamValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamValue)

		Try
			If transaction Is Nothing Then
				DiscipActionId = CInt(database.ExecuteScalar(dbCommand))
			Else
				DiscipActionId = CInt(database.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Sub

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction) As Integer

		Return Update(h_discipaction, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="transaction">transaction object.</param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction) As Integer

		Return Update(h_discipaction, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="transaction">transaction object.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(h_discipaction, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="criteria">A formatted string that represent condition for update.</param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal criteria As String) As Integer

		Return Update(h_discipaction, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="criteria">A formatted string that represent condition for update.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(h_discipaction, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="criteria">A formatted string that represent condition for update.</param>
	''' <param name="transaction">transaction object.</param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(h_discipaction, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be updated.</param>
	''' <param name="criteria">A formatted string that represent condition for update.</param>
	''' <param name="transaction">transaction object.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Update(ByVal h_discipaction As h_DiscipAction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim updateQuery As New StringBuilder()

		If h_discipaction.Name IsNot Nothing Then
			If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
				updateQuery.Append(", ")
			End If
			updateQuery.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
		End If
		If h_discipaction.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
				updateQuery.Append(", ")
			End If
			updateQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
		End If
		If h_discipaction.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
				updateQuery.Append(", ")
			End If
			updateQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
		End If
		If h_discipaction.LastModfiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
				updateQuery.Append(", ")
			End If
			updateQuery.AppendFormat("LastModfiedBy = {0}", database.BuildParameterName("LastModfiedBy"))
		End If
		If h_discipaction.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
				updateQuery.Append(", ")
			End If
			updateQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
		End If

		If String.IsNullOrEmpty(updateQuery.ToString()) Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			updateQuery.AppendFormat("  where  DiscipActionId = {0}", database.BuildParameterName("DiscipActionId"))
		Else
			updateQuery.AppendFormat(" where {0}", criteria)
		End If

		updateQuery.Insert(0, "update h_DiscipAction set ")

		dbCommand = database.GetSqlStringCommand(updateQuery.ToString())

		If h_discipaction.Name IsNot Nothing Then
			database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, h_discipaction.Name)
		End If
		If h_discipaction.CreatedBy IsNot Nothing Then
			If h_discipaction.CreatedBy.Value = Int32.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, h_discipaction.CreatedBy)
			End If
		End If
		If h_discipaction.CreatedOn IsNot Nothing Then
			If h_discipaction.CreatedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, h_discipaction.CreatedOn)
			End If
		End If
		If h_discipaction.LastModfiedBy IsNot Nothing Then
			If h_discipaction.LastModfiedBy.Value = Int32.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModfiedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModfiedBy"), DbType.Int32, h_discipaction.LastModfiedBy)
			End If
		End If
		If h_discipaction.LastModifiedOn IsNot Nothing Then
			If h_discipaction.LastModifiedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_discipaction.LastModifiedOn)
			End If
		End If
		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("DiscipActionId"), DbType.Int32, h_discipaction.DiscipActionId)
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
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' Deletes a record from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be deleted.</param>
	Public Shared Function Delete(ByVal h_discipaction As h_DiscipAction) As Integer

		Return Delete(h_discipaction, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Deletes a record from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be deleted.</param>
	''' <param name="transaction">transaction object.</param>
	Public Shared Function Delete(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction) As Integer

		Return Delete(h_discipaction, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes a record from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be deleted.</param>
	''' <param name="transaction">transaction object.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Delete(ByVal h_discipaction As h_DiscipAction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(h_discipaction, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Deletes records from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="criteria">A formatted string that represent condition for delete.</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Deletes records from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="criteria">A formatted string that represent condition for delete.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Deletes records from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="criteria">A formatted string that represent condition for delete.</param>
	''' <param name="transaction">transaction object.</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes records from the "h_DiscipAction" table.
	''' </summary>
	''' <param name="h_discipaction">Entity that needs to be deleted.</param>
	''' <param name="criteria">A formatted string that represent condition for delete.</param>
	''' <param name="transaction">transaction object.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Delete(ByVal h_discipaction As h_DiscipAction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlClause As New StringBuilder()
		sqlClause.AppendFormat("delete from h_DiscipAction")
		If String.IsNullOrEmpty(criteria) Then
			sqlClause.AppendFormat(" where DiscipActionId =  {0}", database.BuildParameterName("DiscipActionId"))
		Else
			sqlClause.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = database.GetSqlStringCommand(sqlClause.ToString())

		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("DiscipActionId"), DbType.Int32, h_discipaction.DiscipActionId)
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
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves records from the "h_DiscipAction" table on the basis of condition specified as argument.
	''' </summary>
	''' <param name="criteria">A formatted string that represent condition for retrieve data.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_DiscipAction)

		Dim sqlClause As String = "select * from h_DiscipAction"

		If Not String.IsNullOrEmpty(criteria) Then
			sqlClause += " where " + criteria
		End If

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
			dataReader = CType(database.ExecuteReader(CommandType.Text, sqlClause), DbDataReader)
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
	''' Retrieves records from the "h_DiscipAction" table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of h_DiscipAction)

		Return Retrieve(String.Empty, String.Empty)

	End Function

	''' <summary>
	''' Retrieves records from the "h_DiscipAction" table on the basis of condition specified as argument.
	''' </summary>
	''' <param name="criteria">A formatted string that represent condition for retrieve data.</param>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_DiscipAction)

		Return Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' Retrieves a record from the "h_DiscipAction" table on the basis of the primary key.
	''' </summary>
	''' <param name="discipactionid">DiscipActionId of the record to be retrieved.</param>
	''' <param name="connectionStringName"> name of connectionString in .config file </param>
	Public Shared Function RetrieveByKey(ByVal discipactionid As Integer, ByVal connectionStringName As String) As h_DiscipAction

		Dim returnList As List(Of h_DiscipAction) = Retrieve(String.Format("DiscipActionId = {0}", discipactionid), connectionStringName)
		If returnList.Count = 0 Then
			Return Nothing
		End If
		Return returnList(0)

	End Function

	''' <summary>
	''' Retrieves a record from the "h_DiscipAction" table on the basis of the primary key.
	''' </summary>
	''' <param name="discipactionid">DiscipActionId of the record to be retrieved.</param>
	Public Shared Function RetrieveByKey(ByVal discipactionid As Integer) As h_DiscipAction

		Dim returnValue As h_DiscipAction = RetrieveByKey(discipactionid, String.Empty)

		Return returnValue

	End Function

#End Region

#Region "Private methods."

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_DiscipAction)

		Dim tempList As New List(Of h_DiscipAction)
		Dim tempEntity As h_DiscipAction

		While dataReader.Read()

			tempEntity = New h_DiscipAction()
			If Not IsDBNull(dataReader("DiscipActionId")) Then
				tempEntity.DiscipActionId = CInt(dataReader("DiscipActionId"))
			End If
			If Not IsDBNull(dataReader("Name")) Then
				tempEntity.Name = CStr(dataReader("Name"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				tempEntity.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				tempEntity.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModfiedBy")) Then
				tempEntity.LastModfiedBy = CInt(dataReader("LastModfiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				tempEntity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			tempList.Add(tempEntity)
		End While

		Return tempList

	End Function

#End Region

#Region "Helper Methods"

	''' <summary>
	''' Creates a list of h_DiscipAction capacity class from the DataTable.
	''' </summary>
	''' <param name="dt">DataTable containing data.</param>
	''' <returns>A list of h_DiscipAction capacity class.</returns>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_DiscipAction)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim h_DiscipActionList As New List(Of h_DiscipAction)
		Dim h_discipaction As New h_DiscipAction()

		Dim properties() As PropertyInfo = h_discipaction.[GetType]().GetProperties()
		Dim dr As DataRow

		For iCtr As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(iCtr)
			h_discipaction = New h_DiscipAction()
			For Each pi As PropertyInfo In properties

				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(h_discipaction, Nothing, Nothing)
				Else
					pi.SetValue(h_discipaction, dr(pi.Name), Nothing)
				End If

			Next
			h_DiscipActionList.Add(h_discipaction)
		Next
		h_discipaction = Nothing
		properties = Nothing
		Return h_DiscipActionList
	End Function

	''' <summary>
	''' Creates a DataTable from the list of h_DiscipAction Entity.
	''' </summary>
	''' <param name="h_discipactionList">List of entity objects.</param>
	''' <returns>DataTable containing data.</returns>
	Public Shared Function ToDataTable(ByVal h_discipactionList As List(Of h_DiscipAction)) As DataTable

		If h_discipactionList.Count = 0 Then
			Return Nothing
		End If

		Dim properties() As PropertyInfo = h_discipactionList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()
		Dim iCtr As Integer = 0
		While iCtr < properties.Length
			Dim pi As PropertyInfo = properties(iCtr)
			If pi.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pi.Name, System.Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
			iCtr += 1
		End While

		Dim dr As DataRow
		iCtr = 0
		While iCtr < h_discipactionList.Count

			Dim obj As h_DiscipAction = h_discipactionList(iCtr)
			dr = dt.NewRow()

			For Each pi As PropertyInfo In properties

				If pi.GetValue(obj, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(obj, Nothing)
				End If

			Next
			dt.Rows.Add(dr)
			iCtr += 1
		End While

		dr = Nothing
		properties = Nothing
		Return dt
	End Function

#End Region

End Class
End Namespace
