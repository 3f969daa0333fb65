Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer


	''' <summary>
	''' This class is designed to handle actions to the table 'a_Menus'.
	''' </summary>
Public Class a_MenusDalc

#Region "Insert Functions"

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus)
		Insert(a_menus, Nothing, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal connectionStringName As String)
		Insert(a_menus, Nothing, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="MenuId">Ref parameter for auto increment field.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByRef MenuId As Decimal)
		Insert(a_menus, Nothing, String.Empty, MenuId)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	'''<param name="MenuId">Ref parameter for auto increment field.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal connectionStringName As String, ByRef MenuId As Decimal)
		Insert(a_menus, Nothing, connectionStringName, MenuId)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="MenuId">Ref parameter for auto increment field.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction, ByRef MenuId As Decimal)
		Insert(a_menus, transaction, String.Empty, MenuId)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(a_menus, transaction, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="transaction">Transaction object.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction)
		Insert(a_menus, transaction, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' Add a new record to the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be inserted.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	'''<param name="MenuId">Ref parameter for auto increment field.</param>
	Public Shared Sub Insert(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MenuId As Decimal)
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim o_value As Object

		Dim sql As New StringBuilder()
		sql.Append("insert into a_Menus(")
		sql.Append("[ModuleId], [MenuCaption], [Description], [ParentMenuId], [NavigateURL], [IsActive], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [SequenceNo]")
		sql.Append(") values( ")
		sql.AppendFormat("{0}", db.BuildParameterName("ModuleId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("MenuCaption"))
		sql.AppendFormat(", {0}", db.BuildParameterName("Description"))
		sql.AppendFormat(", {0}", db.BuildParameterName("ParentMenuId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("NavigateURL"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
		sql.Append(")")

		sql.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sql.ToString())

		If a_menus.ModuleId.HasValue Then
			o_value = a_menus.ModuleId
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ModuleId"), DbType.Int32, o_value)

		If Not (a_menus.MenuCaption Is Nothing) Then
			o_value = a_menus.MenuCaption
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("MenuCaption"), DbType.String, o_value)

		If Not (a_menus.Description Is Nothing) Then
			o_value = a_menus.Description
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, o_value)

		If a_menus.ParentMenuId.HasValue Then
			o_value = a_menus.ParentMenuId
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ParentMenuId"), DbType.Decimal, o_value)

		If Not (a_menus.NavigateURL Is Nothing) Then
			o_value = a_menus.NavigateURL
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("NavigateURL"), DbType.String, o_value)

		If a_menus.IsActive.HasValue Then
			o_value = a_menus.IsActive
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsActive"), DbType.Boolean, o_value)

		If a_menus.CreatedBy.HasValue Then
			o_value = a_menus.CreatedBy
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o_value)

		If a_menus.CreatedOn.HasValue AndAlso a_menus.CreatedOn.Value <> DateTime.MinValue Then
			o_value = a_menus.CreatedOn
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_value)

		If a_menus.LastModifyBy.HasValue Then
			o_value = a_menus.LastModifyBy
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, o_value)

		If a_menus.LastModifiedOn.HasValue AndAlso a_menus.LastModifiedOn.Value <> DateTime.MinValue Then
			o_value = a_menus.LastModifiedOn
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_value)

		If a_menus.SequenceNo.HasValue Then
			o_value = a_menus.SequenceNo
		Else
			o_value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Decimal, o_value)


		Try
			If transaction Is Nothing Then
				MenuId = CDec(db.ExecuteScalar(cmd))
			Else
				MenuId = CDec(db.ExecuteScalar(cmd, transaction))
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

#Region "Update Functions"

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	Public Shared Function Update(ByVal a_menus As a_Menus) As Integer
		Update = Update(a_menus, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="transaction">Transaction object.</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction) As Integer
		Update = Update(a_menus, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Update = Update(a_menus, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="criteria">Criteria string to add on update query.</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal criteria As String) As Integer
		Update = Update(a_menus, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="criteria">Criteria string to add on update query.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Update = Update(a_menus, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="criteria">Criteria string to add on update query.</param>
	'''<param name="transaction">Transaction object.</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Update = Update(a_menus, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Update an existing record from the 'a_Menus' table.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be updated.</param>
	'''<param name="criteria">Criteria string to add on update query.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Update(ByVal a_menus As a_Menus, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As New StringBuilder()
		If a_menus.ModuleId.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("ModuleId = {0}", db.BuildParameterName("ModuleId"))
		End If
		If Not (a_menus.MenuCaption Is Nothing) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("MenuCaption = {0}", db.BuildParameterName("MenuCaption"))
		End If
		If Not (a_menus.Description Is Nothing) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
		End If
		If a_menus.ParentMenuId.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("ParentMenuId = {0}", db.BuildParameterName("ParentMenuId"))
		End If
		If Not (a_menus.NavigateURL Is Nothing) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("NavigateURL = {0}", db.BuildParameterName("NavigateURL"))
		End If
		If a_menus.IsActive.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
		End If
		If a_menus.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If a_menus.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If a_menus.LastModifyBy.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If a_menus.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		If a_menus.SequenceNo.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
		End If

		If sql.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat("  where  MenuId = {0}", db.BuildParameterName("MenuId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		sql.Insert(0, "update a_Menus set ")
		cmd = db.GetSqlStringCommand(sql.ToString())

		If a_menus.ModuleId.HasValue Then
			If a_menus.ModuleId.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("ModuleId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ModuleId"), DbType.Int32, a_menus.ModuleId)
			End If
		End If
		If Not (a_menus.MenuCaption Is Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("MenuCaption"), DbType.String, a_menus.MenuCaption)
		End If
		If Not (a_menus.Description Is Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, a_menus.Description)
		End If
		If a_menus.ParentMenuId.HasValue Then
			If a_menus.ParentMenuId.Value = Decimal.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("ParentMenuId"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ParentMenuId"), DbType.Decimal, a_menus.ParentMenuId)
			End If
		End If
		If Not (a_menus.NavigateURL Is Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("NavigateURL"), DbType.String, a_menus.NavigateURL)
		End If
		If a_menus.IsActive.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsActive"), DbType.Boolean, a_menus.IsActive)
		End If
		If a_menus.CreatedBy.HasValue Then
			If a_menus.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, a_menus.CreatedBy)
			End If
		End If

		If a_menus.CreatedOn.HasValue Then
			If a_menus.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_menus.CreatedOn)
			End If
		End If
		If a_menus.LastModifyBy.HasValue Then
			If a_menus.LastModifyBy.Value = Int32.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_menus.LastModifyBy)
			End If
		End If

		If a_menus.LastModifiedOn.HasValue Then
			If a_menus.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_menus.LastModifiedOn)
			End If
		End If
		If a_menus.SequenceNo.HasValue Then
			If a_menus.SequenceNo.Value = Decimal.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Decimal, a_menus.SequenceNo)
			End If
		End If
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Decimal, a_menus.MenuId)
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
			If transaction Is Nothing Then
				If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Delete Functions"

	''' <summary>
	''' Deletes an existing record from the 'a_Menus' table by its primary key.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be deleted.</param>
	Public Shared Function Delete(ByVal a_menus As a_Menus) As Integer
		Delete = Delete(a_menus, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes an existing record from the 'a_Menus' table by its primary key.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be deleted.</param>
	'''<param name="transaction">Transaction object.</param>
	Public Shared Function Delete(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(a_menus, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes an existing record from the 'a_Menus' table by its primary key.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be deleted.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Delete(ByVal a_menus As a_Menus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Delete = Delete(a_menus, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes the records from the 'a_Menus' table that match the criteria.
	'''</summary>
	'''<param name="criteria">Criteria string to add on query. You can use <see cref="a_MenusColumn">a_MenusColumn</see> members 
	''' to create the condition.</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Delete = Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes the records from the 'a_Menus' table that match the criteria.
	'''</summary>
	'''<param name="criteria">Criteria string to add on query. You can use <see cref="a_MenusColumn">a_MenusColumn</see> members 
	''' to create the condition.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Deletes the records from the 'a_Menus' table that match the criteria.
	'''</summary>
	'''<param name="criteria">Criteria string to add on query. You can use <see cref="a_MenusColumn">a_MenusColumn</see> members 
	''' to create the condition.</param>
	'''<param name="transaction">Transaction object.</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Delete = Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the 'a_Menus' table by primary key or by criteria.
	'''</summary>
	'''<param name="a_menus">An instance of <see cref="a_Menus"/> class that has to be deleted.</param>
	'''<param name="criteria">Criteria string to add on query. You can use <see cref="a_MenusColumn">a_MenusColumn</see> members 
	''' to create the condition.</param>
	'''<param name="transaction">Transaction object.</param>
	'''<param name="connectionStringName">ConnectionStringName</param>
	Public Shared Function Delete(ByVal a_menus As a_Menus, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand

		Dim sql As New StringBuilder()
		sql.AppendFormat("delete from a_Menus")

		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where MenuId =  {0}", db.BuildParameterName("MenuId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Decimal, a_menus.MenuId)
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
			If transaction Is Nothing Then
				If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Retrieve Functions"


	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_Menus)

		Dim sqlQuery As String = "select * from a_Menus"

		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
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
			If Not (dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves records from the 'a_Menus' table.
	'''</summary>
	Public Shared Function Retrieve() As List(Of a_Menus)
		Retrieve = Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves records from the 'a_Menus' table.
	'''</summary>
	'''<param name="criteria">Criteria string to add on query. You can use <see cref="a_MenusColumn">a_MenusColumn</see> members 
	''' to create the condition.</param>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_Menus)
		Retrieve = Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieves an existing record from the 'a_Menus' table by its primary key.
	'''</summary>
	Public Shared Function RetrieveByKey(ByVal menuid As Decimal, ByVal connectionStringName As String) As a_Menus
		Dim list As List(Of a_Menus)
		list = Retrieve(String.Format("MenuId = {0}", menuid), connectionStringName)

		If list.Count = 0 Then
			Return Nothing
		End If

		Return list(0)
	End Function

	''' <summary>
	''' Retrieves an existing record from the 'a_Menus' table by its primary key.
	'''</summary>
	Public Shared Function RetrieveByKey(ByVal menuid As Decimal) As a_Menus
		Return RetrieveByKey(menuid, String.Empty)
	End Function

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_Menus)
		Dim a_menusList As New List(Of a_Menus)
		Dim a_menus As a_Menus
		While dataReader.Read()
			a_menus = New a_Menus
			If Not (IsDBNull(dataReader("MenuId"))) Then
				a_menus.MenuId = CDec(dataReader("MenuId"))
			End If
			If Not (IsDBNull(dataReader("ModuleId"))) Then
				a_menus.ModuleId = CInt(dataReader("ModuleId"))
			End If
			If Not (IsDBNull(dataReader("MenuCaption"))) Then
				a_menus.MenuCaption = CStr(dataReader("MenuCaption"))
			End If
			If Not (IsDBNull(dataReader("Description"))) Then
				a_menus.Description = CStr(dataReader("Description"))
			End If
			If Not (IsDBNull(dataReader("ParentMenuId"))) Then
				a_menus.ParentMenuId = CDec(dataReader("ParentMenuId"))
			End If
			If Not (IsDBNull(dataReader("NavigateURL"))) Then
				a_menus.NavigateURL = CStr(dataReader("NavigateURL"))
			End If
			If Not (IsDBNull(dataReader("IsActive"))) Then
				a_menus.IsActive = CBool(dataReader("IsActive"))
			End If
			If Not (IsDBNull(dataReader("CreatedBy"))) Then
				a_menus.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not (IsDBNull(dataReader("CreatedOn"))) Then
				a_menus.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not (IsDBNull(dataReader("LastModifyBy"))) Then
				a_menus.LastModifyBy = CInt(dataReader("LastModifyBy"))
			End If
			If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
				a_menus.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			If Not (IsDBNull(dataReader("SequenceNo"))) Then
				a_menus.SequenceNo = CDec(dataReader("SequenceNo"))
			End If
			a_menusList.Add(a_menus)
		End While

		Return a_menusList
	End Function

	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_Menus)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim a_menusList As New List(Of a_Menus)
		Dim a_menus As New a_Menus
		Dim Props() As System.Reflection.PropertyInfo = a_menus.GetType().GetProperties()
		Dim i As Integer = 0
		Do While (i < dt.Rows.Count)
			Dim dr As DataRow = dt.Rows(i)
			a_menus = New a_Menus()
			For Each pr As System.Reflection.PropertyInfo In Props
				If dr.Item(pr.Name) Is DBNull.Value Then
					pr.SetValue(a_menus, Nothing, Nothing)
				Else
					pr.SetValue(a_menus, dr.Item(pr.Name), Nothing)
				End If
			Next
			a_menusList.Add(a_menus)
			i += 1
		Loop
		a_menus = Nothing
		Props = Nothing
		Return a_menusList
	End Function

	Public Shared Function ToDataTable(ByVal a_menusList As List(Of a_Menus)) As DataTable
		If a_menusList.Count = 0 Then
			Return Nothing
		End If

		Dim Props() As System.Reflection.PropertyInfo = a_menusList(0).[GetType]().GetProperties()
		Dim dt As New DataTable
		Dim i As Integer = 0
		Do While i < Props.Length
			Dim prop As System.Reflection.PropertyInfo = Props(i)
			If prop.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType((prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
			Else
				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
			End If
			i += 1
		Loop

		Dim a_menus As a_Menus
		Dim dr As DataRow
		i = 0
		Do While i < a_menusList.Count
			a_menus = a_menusList(i)
			dr = dt.NewRow
			For j As Integer = 0 To Props.Length - 1
				Dim prop As System.Reflection.PropertyInfo = Props(j)
				If prop.GetValue(a_menus, Nothing) Is Nothing Then
					dr.Item(prop.Name) = DBNull.Value
				Else
					dr.Item(prop.Name) = prop.GetValue(a_menus, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			i += 1
		Loop
		dr = Nothing
		Props = Nothing
		Return dt
	End Function

#End Region


End Class

End Namespace
