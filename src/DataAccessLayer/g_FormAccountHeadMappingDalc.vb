Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

	Public Class g_FormAccountHeadMappingDalc

#Region "Insert Methods"

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping)
			Dim formaccountheadmappingId As Integer = 0
			Insert(g_formaccountheadmapping, Nothing, String.Empty, formaccountheadmappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, connectionStringName As String)
			Dim formaccountheadmappingId As Integer = 0
			Insert(g_formaccountheadmapping, Nothing, connectionStringName, formaccountheadmappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="FormAccountHeadMappingId">The newly created 'formaccountheadmappingid' value</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, ByRef FormAccountHeadMappingId As Integer)
			Insert(g_formaccountheadmapping, Nothing, String.Empty, FormAccountHeadMappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		''' <param name="FormAccountHeadMappingId">The newly created 'formaccountheadmappingid' value</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, connectionStringName As String, ByRef FormAccountHeadMappingId As Integer)
			Insert(g_formaccountheadmapping, Nothing, connectionStringName, FormAccountHeadMappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="FormAccountHeadMappingId">The newly created 'formaccountheadmappingid' value</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction, ByRef FormAccountHeadMappingId As Integer)
			Insert(g_formaccountheadmapping, transaction, String.Empty, FormAccountHeadMappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table using a new database connection, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction, connectionStringName As String)
			Dim formaccountheadmappingId As Integer = 0
			Insert(g_formaccountheadmapping, transaction, connectionStringName, formaccountheadmappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction)
			Dim formaccountheadmappingId As Integer = 0
			Insert(g_formaccountheadmapping, transaction, String.Empty, formaccountheadmappingId)
		End Sub

		''' <summary>
		''' Inserts a record into the 'g_FormAccountHeadMapping' table, initialized from the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be inserted in the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		''' <param name="FormAccountHeadMappingId">The newly created 'formaccountheadmappingid' value</param>
		Public Shared Sub Insert(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction, connectionStringName As String, ByRef FormAccountHeadMappingId As Integer)
			Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), _
				DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), _
				DatabaseFactory.CreateDatabase(connectionStringName))
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into g_FormAccountHeadMapping(")
			sqlCommand.Append("[MenuId], [AccountHeadId], [AccountCodeType], [IsAllowed], [Tag], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("MenuId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountCodeType"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsAllowed"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Tag"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			Dim objMenuId As Object = If((g_formaccountheadmapping.MenuId IsNot Nothing), CObj(g_formaccountheadmapping.MenuId), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, objMenuId)
			Dim objAccountHeadId As Object = If((g_formaccountheadmapping.AccountHeadId IsNot Nothing), CObj(g_formaccountheadmapping.AccountHeadId), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objAccountHeadId)
			Dim objAccountCodeType As Object = If((g_formaccountheadmapping.AccountCodeType IsNot Nothing), CObj(g_formaccountheadmapping.AccountCodeType), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountCodeType"), DbType.Int32, objAccountCodeType)
			Dim objIsAllowed As Object = If((g_formaccountheadmapping.IsAllowed IsNot Nothing), CObj(g_formaccountheadmapping.IsAllowed), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("IsAllowed"), DbType.Boolean, objIsAllowed)
			Dim objTag As Object = If((g_formaccountheadmapping.Tag IsNot Nothing), CObj(g_formaccountheadmapping.Tag), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("Tag"), DbType.String, objTag)
			Dim objCreatedBy As Object = If((g_formaccountheadmapping.CreatedBy IsNot Nothing), CObj(g_formaccountheadmapping.CreatedBy), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)
			Dim objCreatedOn As Object = If((g_formaccountheadmapping.CreatedOn IsNot Nothing AndAlso g_formaccountheadmapping.CreatedOn.Value <> DateTime.MinValue), CObj(g_formaccountheadmapping.CreatedOn), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)
			Dim objLastModifyBy As Object = If((g_formaccountheadmapping.LastModifyBy IsNot Nothing), CObj(g_formaccountheadmapping.LastModifyBy), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, objLastModifyBy)
			Dim objLastModifiedOn As Object = If((g_formaccountheadmapping.LastModifiedOn IsNot Nothing AndAlso g_formaccountheadmapping.LastModifiedOn.Value <> DateTime.MinValue), CObj(g_formaccountheadmapping.LastModifiedOn), DBNull.Value)
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)
			Try
				If transaction Is Nothing Then
					FormAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand))
				Else
					FormAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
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

#End Region

#Region "UpdateMethods"

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance, utilizing a new database connection.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping) As Integer
			Return Update(g_formaccountheadmapping, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction) As Integer

			Return Update(g_formaccountheadmapping, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(g_formaccountheadmapping, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance, utilizing a new database connection.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of UPDATE sql statement.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, criteria As String) As Integer
			Return Update(g_formaccountheadmapping, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance, utilizing a new database connection.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of UPDATE sql statement.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, criteria As String, connectionStringName As String) As Integer
			Return Update(g_formaccountheadmapping, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of UPDATE sql statement.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, criteria As String, transaction As DbTransaction) As Integer
			Return Update(g_formaccountheadmapping, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the 'g_FormAccountHeadMapping' table using the <paramref name="g_formaccountheadmapping" /> instance.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance containing the data to be updated in the table.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of UPDATE sql statement.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Update(g_formaccountheadmapping As g_FormAccountHeadMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), _
				DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), _
				DatabaseFactory.CreateDatabase(connectionStringName))
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			If g_formaccountheadmapping.MenuId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
			End If
			If g_formaccountheadmapping.AccountHeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If g_formaccountheadmapping.AccountCodeType IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountCodeType = {0}", db.BuildParameterName("AccountCodeType"))
			End If
			If g_formaccountheadmapping.IsAllowed IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("IsAllowed = {0}", db.BuildParameterName("IsAllowed"))
			End If
			If g_formaccountheadmapping.Tag IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Tag = {0}", db.BuildParameterName("Tag"))
			End If
			If g_formaccountheadmapping.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If g_formaccountheadmapping.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If g_formaccountheadmapping.LastModifyBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If g_formaccountheadmapping.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  FormAccountHeadMappingId = {0}", db.BuildParameterName("FormAccountHeadMappingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand.Insert(0, "update g_FormAccountHeadMapping set ")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If g_formaccountheadmapping.MenuId IsNot Nothing Then
				If (g_formaccountheadmapping.MenuId.Value = Decimal.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, g_formaccountheadmapping.MenuId)
				End If
			End If
			If g_formaccountheadmapping.AccountHeadId IsNot Nothing Then
				If (g_formaccountheadmapping.AccountHeadId.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_formaccountheadmapping.AccountHeadId)
				End If
			End If
			If g_formaccountheadmapping.AccountCodeType IsNot Nothing Then
				If (g_formaccountheadmapping.AccountCodeType.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountCodeType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountCodeType"), DbType.Int32, g_formaccountheadmapping.AccountCodeType)
				End If
			End If
			If g_formaccountheadmapping.IsAllowed IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsAllowed"), DbType.Boolean, g_formaccountheadmapping.IsAllowed)
			End If
			If g_formaccountheadmapping.Tag IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Tag"), DbType.String, g_formaccountheadmapping.Tag)
			End If
			If g_formaccountheadmapping.CreatedBy IsNot Nothing Then
				If (g_formaccountheadmapping.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_formaccountheadmapping.CreatedBy)
				End If
			End If
			If g_formaccountheadmapping.CreatedOn IsNot Nothing Then
				If (g_formaccountheadmapping.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_formaccountheadmapping.CreatedOn)
				End If
			End If
			If g_formaccountheadmapping.LastModifyBy IsNot Nothing Then
				If (g_formaccountheadmapping.LastModifyBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, g_formaccountheadmapping.LastModifyBy)
				End If
			End If
			If g_formaccountheadmapping.LastModifiedOn IsNot Nothing Then
				If (g_formaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_formaccountheadmapping.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FormAccountHeadMappingId"), DbType.Int32, g_formaccountheadmapping.FormAccountHeadMappingId)
			End If
			Try
				Dim result As Integer
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(dbCommand)
				Else
					result = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				Return result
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

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes a record from the 'g_FormAccountHeadMapping' table by its primary key.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be deleted from the database.</param>
		Public Shared Function Delete(g_formaccountheadmapping As g_FormAccountHeadMapping) As Integer
			Return Delete(g_formaccountheadmapping, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the 'g_FormAccountHeadMapping' table by its primary key.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be deleted from the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		Public Shared Function Delete(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction) As Integer
			Return Delete(g_formaccountheadmapping, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the 'g_FormAccountHeadMapping' table by its primary key.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be deleted from the database.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Delete(g_formaccountheadmapping As g_FormAccountHeadMapping, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(g_formaccountheadmapping, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the 'g_FormAccountHeadMapping' table that match the given criteria.
		''' </summary>
		''' <param name="criteria">The expression to be used to build the WHERE condition of DELETE sql statement.</param>
		Public Shared Function Delete(criteria As String) As Integer

			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' Deletes records from the 'g_FormAccountHeadMapping' table that match the given criteria.
		''' </summary>
		''' <param name="criteria">The expression to be used to build the WHERE condition of DELETE sql statement.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' Deletes records from the 'g_FormAccountHeadMapping' table that match the given criteria.
		''' </summary>
		''' <param name="criteria">The expression to be used to build the WHERE condition of DELETE sql statement.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' Deletes records from the 'g_FormAccountHeadMapping' table by the primary key or by the given criteria.
		''' </summary>
		''' <param name="g_formaccountheadmapping">The <see cref="g_FormAccountHeadMapping" /> instance to be deleted from the database.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of DELETE sql statement.</param>
		''' <param name="transaction">The <see cref="DbTransaction" /> to be used.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function Delete(g_formaccountheadmapping As g_FormAccountHeadMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), _
				DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), _
				DatabaseFactory.CreateDatabase(connectionStringName))

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from g_FormAccountHeadMapping")

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where FormAccountHeadMappingId =  {0}", db.BuildParameterName("FormAccountHeadMappingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FormAccountHeadMappingId"), DbType.Int32, g_formaccountheadmapping.FormAccountHeadMappingId)
			End If

			Try
				Dim result As Integer
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(dbCommand)
				Else
					result = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				Return result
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

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves records from the 'g_FormAccountHeadMapping' table as a list of <see cref="g_FormAccountHeadMapping" /> instances.
		''' </summary>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		''' <param name="criteria">The expression to be used to build the WHERE condition of SELECT sql statement.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_FormAccountHeadMapping)
			Dim sqlCommand As String = "select * from g_FormAccountHeadMapping"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += (" where " + criteria)
			End If

			Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), _
				DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), _
				DatabaseFactory.CreateDatabase(connectionStringName))

			Dim myReader As DbDataReader = Nothing
			Try
				myReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(myReader)
			Catch ex As Exception
				Throw ex
			Finally
				If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then
					myReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves all records from the 'g_FormAccountHeadMapping' table as a list of <see cref="g_FormAccountHeadMapping" /> instances.
		''' </summary>
		Public Shared Function Retrieve() As List(Of g_FormAccountHeadMapping)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the 'g_FormAccountHeadMapping' table as a list of <see cref="g_FormAccountHeadMapping" /> instances.
		''' </summary>
		''' <param name="criteria">The expression to be used to build the WHERE condition of SELECT sql statement.</param>
		Public Shared Function Retrieve(criteria As String) As List(Of g_FormAccountHeadMapping)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a record from the 'g_FormAccountHeadMapping' table by its primary key as an instance of <see cref="g_FormAccountHeadMapping" /> class.
		''' </summary>
		''' <param name="formaccountheadmappingid">The 'formaccountheadmappingid' value to be used for retrieving the records.</param>
		''' <param name="connectionStringName">The 'connectionStringName' to be used for obtaining database connection.</param>
		Public Shared Function RetrieveByKey(formaccountheadmappingid As Integer, connectionStringName As String) As g_FormAccountHeadMapping
			Dim GFormAccountHeadMappingList As List(Of g_FormAccountHeadMapping) = Retrieve(String.Format("FormAccountHeadMappingId = {0}", formaccountheadmappingid), connectionStringName)
			If GFormAccountHeadMappingList.Count = 0 Then
				Return Nothing
			End If
			Return GFormAccountHeadMappingList(0)
		End Function

		''' <summary>
		''' Retrieves a record from the 'g_FormAccountHeadMapping' table by its primary key as an instance of <see cref="g_FormAccountHeadMapping" /> class.
		''' </summary>
		''' <param name="formaccountheadmappingid">The 'formaccountheadmappingid' value to be used for retrieving the records.</param>
		Public Shared Function RetrieveByKey(formaccountheadmappingid As Integer) As g_FormAccountHeadMapping
			Return RetrieveByKey(formaccountheadmappingid, String.Empty)
		End Function

#Region "BuildList DataReader"

		''' <summary>
		''' Maps a ADO.NET DataReader to a List of <see cref="G_FormAccountHeadMapping" /> class.
		''' </summary>
		''' <param name="dataReader">DataReader to be mapped to List of <see cref="G_FormAccountHeadMapping" /> class.</param>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of g_FormAccountHeadMapping)
			Dim g_formaccountheadmappingList As New List(Of g_FormAccountHeadMapping)()

			While dataReader.Read()

				Dim g_formaccountheadmapping As New g_FormAccountHeadMapping()

				If Not IsDBNull(dataReader("FormAccountHeadMappingId")) Then
					g_formaccountheadmapping.FormAccountHeadMappingId = CInt(dataReader("FormAccountHeadMappingId"))
				End If
				If Not IsDBNull(dataReader("MenuId")) Then
					g_formaccountheadmapping.MenuId = CDec(dataReader("MenuId"))
				End If
				If Not IsDBNull(dataReader("AccountHeadId")) Then
					g_formaccountheadmapping.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If Not IsDBNull(dataReader("AccountCodeType")) Then
					g_formaccountheadmapping.AccountCodeType = CInt(dataReader("AccountCodeType"))
				End If
				If Not IsDBNull(dataReader("IsAllowed")) Then
					g_formaccountheadmapping.IsAllowed = CBool(dataReader("IsAllowed"))
				End If
				If Not IsDBNull(dataReader("Tag")) Then
					g_formaccountheadmapping.Tag = CStr(dataReader("Tag"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					g_formaccountheadmapping.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					g_formaccountheadmapping.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifyBy")) Then
					g_formaccountheadmapping.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					g_formaccountheadmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				g_formaccountheadmappingList.Add(g_formaccountheadmapping)
			End While
			Return g_formaccountheadmappingList
		End Function

#End Region

#Region "BuildList DataTable"

		''' <summary>
		''' Maps a ADO.NET DataTable to a List of <see cref="G_FormAccountHeadMapping" /> class.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_FormAccountHeadMapping)
			Dim g_formaccountheadmappingList As List(Of g_FormAccountHeadMapping)
			Dim g_formaccountheadmapping As g_FormAccountHeadMapping
			Dim dataForTypeColumn As DataRow

			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			g_formaccountheadmappingList = New List(Of g_FormAccountHeadMapping)()
			g_formaccountheadmapping = New g_FormAccountHeadMapping()

			Dim fields As System.Reflection.PropertyInfo() = g_formaccountheadmapping.[GetType]().GetProperties()
			For rowCount As Integer = 0 To dt.Rows.Count - 1
				dataForTypeColumn = dt.Rows(rowCount)
				g_formaccountheadmapping = New g_FormAccountHeadMapping()
				For Each field As System.Reflection.PropertyInfo In fields
					If dataForTypeColumn(field.Name) Is DBNull.Value Then
						field.SetValue(g_formaccountheadmapping, Nothing, Nothing)
					Else
						field.SetValue(g_formaccountheadmapping, dataForTypeColumn(field.Name), Nothing)
					End If
				Next
				g_formaccountheadmappingList.Add(g_formaccountheadmapping)
			Next
			g_formaccountheadmapping = Nothing
			fields = Nothing
			Return g_formaccountheadmappingList
		End Function

		''' <summary>
		''' Maps a List of <see cref="G_FormAccountHeadMapping" /> class to a ADO.NET DataTable.
		''' </summary>
		''' <param name="g_formaccountheadmappingList">List of <see cref="G_FormAccountHeadMapping" /> to be mapped to a DataTable.</param>
		Public Shared Function ToDataTable(g_formaccountheadmappingList As List(Of g_FormAccountHeadMapping)) As DataTable
			Dim dt As DataTable
			Dim dr As DataRow

			Dim g_formaccountheadmapping As g_FormAccountHeadMapping
			Dim propertyCount As Integer = 0
			If g_formaccountheadmappingList.Count = 0 Then
				Return Nothing
			End If

			Dim fields As System.Reflection.PropertyInfo() = g_formaccountheadmappingList(0).[GetType]().GetProperties()
			dt = New DataTable()
			While propertyCount < fields.Length
				Dim field As System.Reflection.PropertyInfo = fields(propertyCount)
				If field.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(field.Name, Type.[GetType](field.PropertyType.ToString().Substring(field.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(field.Name, field.PropertyType))
				End If
				propertyCount += 1
			End While
			propertyCount = 0
			While propertyCount < g_formaccountheadmappingList.Count
				g_formaccountheadmapping = g_formaccountheadmappingList(propertyCount)
				dr = dt.NewRow()
				For Each field As System.Reflection.PropertyInfo In fields
					If field.GetValue(g_formaccountheadmapping, Nothing) Is Nothing Then
						dr(field.Name) = DBNull.Value
					Else
						dr(field.Name) = field.GetValue(g_formaccountheadmapping, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				propertyCount += 1
			End While
			dr = Nothing
			fields = Nothing
			Return dt
		End Function

#End Region

#End Region

	End Class

End Namespace
