Imports System
Imports System.Data
#If Not REMOTING_SERVER Then
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End If
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Text
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class a_ResponsibilityRightsDalc

	#Region "Insert Methods"
''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights)
			Dim ResponsibilityRightsId As Decimal = Nothing
			Insert(a_responsibilityrights, DirectCast(Nothing, DbTransaction), String.Empty, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="connectionStringName">String name of connectionstring to be used</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal connectionStringName As String)
			Dim ResponsibilityRightsId As Decimal = Nothing
			Insert(a_responsibilityrights, DirectCast(Nothing, DbTransaction), connectionStringName, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="ResponsibilityRightsId">Decimal</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByRef ResponsibilityRightsId As Decimal)
			Insert(a_responsibilityrights, DirectCast(Nothing, DbTransaction), String.Empty, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="connectionStringName">String name of connectionstring to be used</param>
''' <param name="ResponsibilityRightsId">Decimal</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal connectionStringName As String, ByRef ResponsibilityRightsId As Decimal)
			Insert(a_responsibilityrights, DirectCast(Nothing, DbTransaction), connectionStringName, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="transaction">Transaction object</param>
''' <param name="ResponsibilityRightsId">Decimal</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction, ByRef ResponsibilityRightsId As Decimal)
			Insert(a_responsibilityrights, transaction, String.Empty, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring name to be used</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ResponsibilityRightsId As Decimal = Nothing
			Insert(a_responsibilityrights, transaction, connectionStringName, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="transaction">Transaction object</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction)
			Dim ResponsibilityRightsId As Decimal = Nothing
			Insert(a_responsibilityrights, transaction, String.Empty, ResponsibilityRightsId)
		End Sub

''' <summary>
''' Inserts a Bank.Model object into the database.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be inserted.</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <param name="ResponsibilityRightsId">Decimal</param>
		Public Shared Sub Insert(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ResponsibilityRightsId As Decimal)

			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand = Nothing
			Dim sqlCmd As New StringBuilder
			Dim value As Object
			sqlCmd.Append("insert into a_ResponsibilityRights(")
			sqlCmd.Append("[MenuId], [ResponsibilityId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
			sqlCmd.AppendFormat("{0}", db.BuildParameterName("MenuId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("ResponsibilityId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")
			sqlCmd.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sqlCmd.ToString())
			If a_responsibilityrights.MenuId.HasValue Then
				value = a_responsibilityrights.MenuId
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Decimal, value)
			If a_responsibilityrights.ResponsibilityId.HasValue Then
				value = a_responsibilityrights.ResponsibilityId
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, value)
			If a_responsibilityrights.CreatedBy.HasValue Then
				value = a_responsibilityrights.CreatedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
			If a_responsibilityrights.CreatedOn.HasValue AndAlso a_responsibilityrights.CreatedOn.Value <> DateTime.MinValue Then
				value = a_responsibilityrights.CreatedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
			If a_responsibilityrights.LastModifyBy.HasValue Then
				value = a_responsibilityrights.LastModifyBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, value)
			If a_responsibilityrights.LastModifiedOn.HasValue AndAlso a_responsibilityrights.LastModifiedOn.Value <> DateTime.MinValue Then
				value = a_responsibilityrights.LastModifiedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

			Try
				If (transaction Is Nothing) Then
					ResponsibilityRightsId = CDec(db.ExecuteScalar(cmd))
				Else
					ResponsibilityRightsId = CDec(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Sub

	#End Region

	#Region "Update Methods"

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights) As Integer
				Update = Update(a_responsibilityrights, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="transaction">Transaction object</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction) As Integer
				Update = Update(a_responsibilityrights, DirectCast(Nothing, String), transaction, String.Empty)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Update = Update(a_responsibilityrights, DirectCast(Nothing, String), transaction, connectionStringName)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="criteria">The criteria to be satisfied for updating a record</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal criteria As String) As Integer
				Update = Update(a_responsibilityrights, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="criteria">The criteria to be satisfied for updating a record</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal criteria As String, ByVal connectionStringName As String) As Integer
				Update = Update(a_responsibilityrights, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="criteria">The criteria to be satisfied for updating a record</param>
''' <param name="transaction">Transaction object</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
				Update = Update(a_responsibilityrights, criteria, transaction, String.Empty)
		End Function

''' <summary>
''' Updates a record in the a_ResponsibilityRights table.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be updated.</param>
''' <param name="criteria">The criteria to be satisfied for updating a record</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Update(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand = Nothing
			Dim sqlCmd As New StringBuilder

			If a_responsibilityrights.MenuId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
			End If
			If a_responsibilityrights.ResponsibilityId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("ResponsibilityId = {0}", db.BuildParameterName("ResponsibilityId"))
			End If
			If a_responsibilityrights.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If a_responsibilityrights.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If a_responsibilityrights.LastModifyBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If a_responsibilityrights.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCmd.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat("  where  ResponsibilityRightsId = {0}",  db.BuildParameterName("ResponsibilityRightsId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If
			sqlCmd.Insert(0, "update a_ResponsibilityRights set ")

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())
			If a_responsibilityrights.MenuId.HasValue Then
			If (a_responsibilityrights.MenuId.Value = Decimal.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Decimal, a_responsibilityrights.MenuId)
			End If
			End If
			If a_responsibilityrights.ResponsibilityId.HasValue Then
			If (a_responsibilityrights.ResponsibilityId.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, a_responsibilityrights.ResponsibilityId)
			End If
			End If
			If a_responsibilityrights.CreatedBy.HasValue Then
			If (a_responsibilityrights.CreatedBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, a_responsibilityrights.CreatedBy)
			End If
			End If
			If a_responsibilityrights.CreatedOn.HasValue Then
			If (a_responsibilityrights.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_responsibilityrights.CreatedOn)
			End If
			End If
			If a_responsibilityrights.LastModifyBy.HasValue Then
			If (a_responsibilityrights.LastModifyBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_responsibilityrights.LastModifyBy)
			End If
			End If
			If a_responsibilityrights.LastModifiedOn.HasValue Then
			If (a_responsibilityrights.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_responsibilityrights.LastModifiedOn)
			End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityRightsId"), DbType.Decimal, a_responsibilityrights.ResponsibilityRightsId)
			End If

			Try
				If (transaction Is Nothing) Then
					Update = db.ExecuteNonQuery(cmd)
				Else
					Update = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Function
	#End Region

	#Region "Delete Methods"

''' <summary>
''' Deletes a record from the a_ResponsibilityRights table by its primary key.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be deleted.</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights) As Integer
				Delete = Delete(a_responsibilityrights, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

''' <summary>
''' Deletes a record from the a_ResponsibilityRights table by its primary key.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be deleted.</param>
''' <param name="transaction">Transaction object</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction) As Integer
				Delete = Delete(a_responsibilityrights, DirectCast(Nothing, String), transaction, String.Empty)
		End Function

''' <summary>
''' Deletes a record from the a_ResponsibilityRights table by its primary key.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be deleted.</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Delete = Delete(a_responsibilityrights, DirectCast(Nothing, String), transaction, connectionStringName)
		End Function

''' <summary>
''' Deletes records from the a_ResponsibilityRights table that satisfy the criteria.
''' </summary>
''' <param name="criteria">The criteria to be satisfied for deleting a record</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer
				Delete = Delete(DirectCast(Nothing, Bank.Model.a_ResponsibilityRights), criteria, DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

''' <summary>
''' Deletes records from the a_ResponsibilityRights table that satisfy the criteria.
''' </summary>
''' <param name="criteria">The criteria to be satisfied for deleting a record</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
				Delete = Delete(DirectCast(Nothing, Bank.Model.a_ResponsibilityRights), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
		End Function

''' <summary>
''' Deletes records from the a_ResponsibilityRights table that satisfy the criteria.
''' </summary>
''' <param name="criteria">The criteria to be satisfied for deleting a record</param>
''' <param name="transaction">Transaction object</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
				Delete = Delete(DirectCast(Nothing, Bank.Model.a_ResponsibilityRights), criteria, transaction, String.Empty)
		End Function

''' <summary>
''' Deletes records from the a_ResponsibilityRights table by primary key or by criteria.
''' </summary>
''' <param name="a_responsibilityrights"> Bank.Model.a_ResponsibilityRights object to be deleted.</param>
''' <param name="criteria">The criteria to be satisfied for deleting a record</param>
''' <param name="transaction">Transaction object</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Returns integer</returns>
		Public Shared Function Delete(ByVal a_responsibilityrights As Bank.Model.a_ResponsibilityRights,ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand = Nothing

			Dim sqlCmd As New StringBuilder
			sqlCmd.AppendFormat("delete from a_ResponsibilityRights")

			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat(" where ResponsibilityRightsId =  {0}",  db.BuildParameterName("ResponsibilityRightsId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityRightsId"), DbType.Decimal, a_responsibilityrights.ResponsibilityRightsId)
			End If

			Try
				If (transaction Is Nothing) Then
					Delete = db.ExecuteNonQuery(cmd)
				Else
					Delete = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try

		End Function

	#End Region

	#Region "Retrieve Methods"

''' <summary>
''' Retrieves records from the a_ResponsibilityRights table that satisfy the criteria.
''' </summary>
''' <param name="criteria">The criteria to be satisfied for retrieving a record</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>List of Bank.Model.a_ResponsibilityRights object</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Bank.Model.a_ResponsibilityRights)

			Dim sqlCmd As String = "select * from a_ResponsibilityRights"
			If Not String.IsNullOrEmpty(criteria) Then sqlCmd += " where " & criteria

			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim reader As DbDataReader = Nothing
			Try
				reader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not (reader Is Nothing) AndAlso Not reader.IsClosed Then
					reader.Close()
				End If
			End Try

		End Function

''' <summary>
''' Retrieves all records from the a_ResponsibilityRights table.
''' </summary>
''' <returns>List of Bank.Model.a_ResponsibilityRights object</returns>
		Public Shared Function Retrieve() As List(Of Bank.Model.a_ResponsibilityRights)
			Retrieve = Retrieve(String.Empty, String.Empty)
		End Function

''' <summary>
''' Retrieves records from the a_ResponsibilityRights table that satisfy the criteria.
''' </summary>
''' <param name="criteria">The criteria to be satisfied for retrieving a record</param>
''' <returns>List of Bank.Model.a_ResponsibilityRights object</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Bank.Model.a_ResponsibilityRights)
			Retrieve = Retrieve(criteria, String.Empty)
		End Function

''' <summary>
''' Retrieves a record from the a_ResponsibilityRights table by its primary key.
''' </summary>
''' <param name="responsibilityrightsid">Primary Key</param>
''' <param name="connectionStringName">String value for connectionstring to be used</param>
''' <returns>Bank.Model.a_ResponsibilityRights object</returns>
		Public Shared Function RetrieveByKey(ByVal responsibilityrightsid As Decimal,ByVal connectionStringName As String) As Bank.Model.a_ResponsibilityRights

			Dim coll As List(Of Bank.Model.a_ResponsibilityRights) = Retrieve(String.Format("ResponsibilityRightsId = {0}",  responsibilityrightsid), connectionStringName)
			If coll.Count = 0 Then
				RetrieveByKey = Nothing
			Else
				RetrieveByKey = coll(0)
			End If

		End Function

''' <summary>
''' Retrieves a record from the a_ResponsibilityRights table by its primary key.
''' </summary>
''' <param name="responsibilityrightsid">Primary Key</param>
''' <returns>Bank.Model.a_ResponsibilityRights object</returns>
		Public Shared Function RetrieveByKey(ByVal responsibilityrightsid As Decimal) As Bank.Model.a_ResponsibilityRights
			RetrieveByKey = RetrieveByKey(responsibilityrightsid, String.Empty)
		End Function

#End Region

#Region "Build Methods "

''' <summary>
''' Private method to load a DbDataReader object into a Bank.Model.a_ResponsibilityRights
''' </summary>
''' <param name="dataReader">DbDataReader</param>
''' <returns>List of Bank.Model.a_ResponsibilityRights object</returns>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Bank.Model.a_ResponsibilityRights)

			Dim coll As New List(Of Bank.Model.a_ResponsibilityRights)
			Dim a_responsibilityrights As Bank.Model.a_ResponsibilityRights

			While dataReader.Read()

				a_responsibilityrights = New Bank.Model.a_ResponsibilityRights()

				If Not IsDBNull(dataReader("ResponsibilityRightsId")) Then _
				a_responsibilityrights.ResponsibilityRightsId = CDec(dataReader("ResponsibilityRightsId"))
				If Not IsDBNull(dataReader("MenuId")) Then _
				a_responsibilityrights.MenuId = CDec(dataReader("MenuId"))
				If Not IsDBNull(dataReader("ResponsibilityId")) Then _
				a_responsibilityrights.ResponsibilityId = CInt(dataReader("ResponsibilityId"))
				If Not IsDBNull(dataReader("CreatedBy")) Then _
				a_responsibilityrights.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then _
				a_responsibilityrights.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifyBy")) Then _
				a_responsibilityrights.LastModifyBy = CInt(dataReader("LastModifyBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then _
				a_responsibilityrights.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

				coll.Add(a_responsibilityrights)

			End While

			BuildList = coll

		End Function

''' <summary>
''' Converts a datatable into a list of Bank.Model.a_ResponsibilityRights  object
''' </summary>
''' <param name="dt">DataTable</param>
''' <returns>List of Bank.Model.a_ResponsibilityRights object</returns>
Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Bank.Model.a_ResponsibilityRights)
	If dt.Rows.Count = 0 Then
		Return Nothing
	End If
	Dim _a_responsibilityrightsList As List(Of Bank.Model.a_ResponsibilityRights) = New List(Of Bank.Model.a_ResponsibilityRights)
	Dim _a_responsibilityrights As Bank.Model.a_ResponsibilityRights = New Bank.Model.a_ResponsibilityRights
	Dim pis As System.Reflection.PropertyInfo() = _a_responsibilityrights.GetType().GetProperties()
	Dim dr As DataRow
	For i As Integer = 0 To dt.Rows.Count - 1
		dr = dt.Rows(i)
		_a_responsibilityrights = New Bank.Model.a_ResponsibilityRights()
		For Each p As System.Reflection.PropertyInfo In pis
			If dr(p.Name) Is DBNull.Value Then
				p.SetValue(_a_responsibilityrights, Nothing, Nothing)
			Else
				p.SetValue(_a_responsibilityrights, dr(p.Name), Nothing)
			End If
		Next
		_a_responsibilityrightsList.Add(_a_responsibilityrights)
	Next
	_a_responsibilityrights = Nothing
	pis = Nothing
	Return _a_responsibilityrightsList
End Function

''' <summary>
''' Converts a list of Bank.Model.a_ResponsibilityRights into datatable  object
''' </summary>
''' <param name="a_responsibilityrightsList">List of Bank.Model.a_ResponsibilityRights</param>
''' <returns>DataTable</returns>
Public Shared Function ToDataTable(ByVal a_responsibilityrightsList As List(Of Bank.Model.a_ResponsibilityRights)) As DataTable
	If a_responsibilityrightsList.Count = 0 Then
		Return Nothing
	End If
	Dim _a_responsibilityrights As Bank.Model.a_ResponsibilityRights
	Dim pis As System.Reflection.PropertyInfo() = a_responsibilityrightsList(0).GetType().GetProperties()
	Dim dt As New DataTable()
	For i As Integer = 0 To pis.Length - 1
		Dim pi As System.Reflection.PropertyInfo = pis(i)
		If pi.PropertyType.IsGenericType() Then
			dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
		Else
			dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
		End If
	Next
	For i As Integer = 0 To a_responsibilityrightsList.Count - 1
		_a_responsibilityrights = a_responsibilityrightsList(i)
		Dim dr As DataRow = dt.NewRow()
		For Each pi As System.Reflection.PropertyInfo In pis
			If pi.GetValue(_a_responsibilityrights, Nothing) Is Nothing Then
				dr(pi.Name) = DBNull.Value
			Else
				dr(pi.Name) = pi.GetValue(_a_responsibilityrights, Nothing)
			End If
		Next
		dt.Rows.Add(dr)
	Next
	_a_responsibilityrights = Nothing
	pis = Nothing
	Return dt
End Function
#End Region

End Class
End Namespace
